<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form2_Main
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call (disposing is True). On the
        ' finalizer path, other managed objects may already be finalized and must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Form still runs on both paths and even when components is Nothing, so its
        ' window handle and the controls it owns are always released.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are Friend WithEvents. Any handler using a Handles clause is unhooked from the
    ''' old object and hooked to the new one whenever a field is reassigned, so replacing a control
    ''' in code keeps its events wired.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Menu_FileX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Hozon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_HozonN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_Insatu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Menu_File1 to Menu_File4 are the four recent-file entries. Menu_File_Set_Rtn fills their
    ''' text from MyPath(0) to MyPath(3), and Menu_File1_Click maps a clicked item back to the same
    ''' index, so both arrays must list them in this order.
    ''' </summary>
    Friend WithEvents Menu_File1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_File2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_File3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_File4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_End2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Data As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Tiku As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_Export As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Settei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Opt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Helpx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_User As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_User2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_Version As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_End As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SSTab1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the district filter for the search. Read_All_Rtn puts a blank entry first, and
    ''' choosing that entry makes Cmd_Srch_Click show every row.
    ''' </summary>
    Friend WithEvents Cbo_Tik As System.Windows.Forms.ComboBox
    Friend WithEvents Cmd_Srch As System.Windows.Forms.Button
    ''' <summary>
    ''' These are Windows Forms timers, so Tick runs on the UI thread. Handlers can touch controls
    ''' directly, and a new tick is not processed while a handler is still running.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer_Tree1 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Menu_Face1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Face0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Dan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Danms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_s1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_Del As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Del_L As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Del_R As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_s2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_Men1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Men2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Men3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Menu_New1, Menu_Open1, Menu_Hozon1 and Menu_Insatu1 share handlers with the matching menu
    ''' items through multi-event Handles clauses, so the toolbar and the menu always run the same
    ''' code.
    ''' </summary>
    Friend WithEvents Menu_New1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Menu_Open1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Menu_Hozon1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Menu_Insatu1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Menu_Syoki As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The order of these declarations has no effect on where the columns appear in the grid.
    ''' Display order comes from how the columns are added and from each column's DisplayIndex.
    ''' </summary>
    Friend WithEvents Column101 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column102 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column103 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column104 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column105 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column106 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column107 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column108 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column109 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column110 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column111 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column112 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column113 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column114 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column115 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column116 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column117 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column118 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column119 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Menu_Import As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each grid row except the new-row slot carries in its Tag the index of its person record in
    ''' typLine. Read_All_Rtn or Line_Set_Rtn sets that Tag, and every handler below reaches the
    ''' record through it rather than through the row position.
    ''' </summary>
    Friend WithEvents DataGridViewEx1 As DataGridViewEx
    ''' <summary>
    ''' Disp_Tab_Rtn fills the tab text boxes from the record. In this file only ComboTiku and the
    ''' check boxes have change handlers, so values reach the record through grid editing or
    ''' Tab_Changed.
    ''' </summary>
    Friend WithEvents TextSimei As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextKazk2 As System.Windows.Forms.TextBox
    Friend WithEvents TextKazk1 As System.Windows.Forms.TextBox
    Friend WithEvents TextKtai As System.Windows.Forms.TextBox
    Friend WithEvents TextTel As System.Windows.Forms.TextBox
    Friend WithEvents TextAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents TextPost As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextKana As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextGrp1 As System.Windows.Forms.TextBox
    Friend WithEvents TextSyok3 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextSyok2 As System.Windows.Forms.TextBox
    Friend WithEvents TextSyok1 As System.Windows.Forms.TextBox
    Friend WithEvents TextKazks As System.Windows.Forms.TextBox
    Friend WithEvents TextKazk5 As System.Windows.Forms.TextBox
    Friend WithEvents TextKazk4 As System.Windows.Forms.TextBox
    Friend WithEvents TextKazk3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBiko As System.Windows.Forms.TextBox
    Friend WithEvents TextSyum As System.Windows.Forms.TextBox
    Friend WithEvents TextMail As System.Windows.Forms.TextBox
    Friend WithEvents TextGrp3 As System.Windows.Forms.TextBox
    Friend WithEvents TextGrp2 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckMk1 to CheckMk5 mirror Mark1 to Mark5 and grid columns Column23 to Column27.
    ''' Tab_Changed writes all five back whenever any one of them changes.
    ''' </summary>
    Friend WithEvents CheckMk2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMk1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This list holds the same district names as Column16, in the same order. Tab_Changed copies
    ''' its SelectedItem into the grid's district cell.
    ''' </summary>
    Friend WithEvents ComboTiku As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' TextBango shows the record's number, or stays blank when the number is 0, meaning an unsaved
    ''' person.
    ''' </summary>
    Friend WithEvents TextBango As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Disp_Tab_Rtn fills TextAdddate and TextUpddate with the stored dates as text. The record's
    ''' dates themselves are set by Save_Rtn.
    ''' </summary>
    Friend WithEvents TextUpddate As System.Windows.Forms.TextBox
    Friend WithEvents TextAdddate As System.Windows.Forms.TextBox
    Friend WithEvents CheckMk5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMk4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMk3 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' TextBango1 and TextSimei1 repeat the number and name from the first tab. Disp_Tab_Rtn fills
    ''' them from the same record.
    ''' </summary>
    Friend WithEvents TextBango1 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TextSimei1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' TextSrch1 is matched against both the name and its reading. TextSrch2 is matched against
    ''' both address lines.
    ''' </summary>
    Friend WithEvents TextSrch1 As System.Windows.Forms.TextBox
    Friend WithEvents Cmd_Srch1 As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Cmd_Srch2 As System.Windows.Forms.Button
    Friend WithEvents TextSrch2 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TextAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents Menu_Map1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Menu_Map As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The numbering does not follow the declaration order (Column30 sits after Column4, and
    ''' Column29 after Column27), so do not infer column positions from these names.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Column30 holds the second address line (Add2). It sits between the first address and the
    ''' phone columns, matching the value order passed to Rows.Add in Read_All_Rtn and the cell
    ''' reads in Line_Set_Rtn.
    ''' </summary>
    Friend WithEvents Column30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This combo box column only accepts a cell value that is present in its item list. Any other
    ''' value makes the grid raise its DataError event when the cell is painted or edited.
    ''' </summary>
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These check box columns hold Boolean cell values. A new or unset cell can hold Nothing
    ''' instead of False, so reading code must allow for that before converting.
    ''' </summary>
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column25 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column26 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column27 As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' Column29 shows the record number. Save_Rtn writes the numbers assigned on insert back into
    ''' it, so a row added in the grid shows nothing here until it is saved.
    ''' </summary>
    Friend WithEvents Column29 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A button column has no Click event of its own. Presses arrive through the grid's
    ''' CellContentClick or CellClick with the column index, so the index is what identifies this
    ''' column in handlers.
    ''' </summary>
    Friend WithEvents Column28 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Menu_Tel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Tel1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Menu_Excel As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level declares a Private field. These values persist across event handlers for
    ''' the life of the form and start at 0, False or Nothing until first assigned.
    ''' </summary>
    Dim Row As Integer '行
    Dim Col As Integer '列
    ''' <summary>
    ''' strCell starts as Nothing rather than an empty string, so code reading it before any
    ''' assignment must handle Nothing.
    ''' </summary>
    Dim strCell As String
    Dim blnCell As Boolean
    Dim intCell As Integer

    ''' <summary>
    ''' blnDisplay is True while code itself rebuilds or changes the grid: loading, the write-back
    ''' after a save, and removing a row. While it is True, CurrentCellChanged, CellEndEdit and
    ''' Tab_Changed ignore the events those changes raise.
    ''' </summary>
    Dim blnDisplay As Boolean
    ''' <summary>
    ''' blnUpdate is True only while Disp_Tab_Rtn fills the tab controls. This stops Tab_Changed
    ''' from treating the programmatic ComboTiku and CheckMk changes as user edits and writing them
    ''' back to the row.
    ''' </summary>
    Dim blnUpdate As Boolean
    ''' <summary>
    ''' intSuu and intRcnt are Integer, so counts above 2,147,483,647 would overflow.
    ''' </summary>
    Dim intSuu As Integer '全件数
    Dim intRcnt As Integer '読込レコード数
    Dim intMaxGyo As Integer
    ''' <summary>
    ''' intSrch is 0 before any search is chosen, so any branch on it must treat 0 as the initial
    ''' state.
    ''' </summary>
    Dim intSrch As Integer '検索区分

    '---- ｵｰﾌﾟﾝ時
    Private Sub Form2_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This runs once when the form first loads. It prepares the grid and starts Timer1,
        ' leaving the actual file loading to Timer1_Tick, which acts only after another form sets
        ' Sw_Read.
        Dim idx As Integer
        '---- デザイナの列幅を控える（列幅自動表示を外した時に戻す）
        For idx = 0 To DataGridViewEx1.Columns.Count - 1
            ' The width is stored by the column's position in the Columns collection, the same
            ' index Col_Width_Rtn uses to restore it. Sw_ColWidth therefore needs at least
            ' Columns.Count slots.
            Sw_ColWidth(idx) = DataGridViewEx1.Columns(idx).Width
        Next
        '---- 行の削除は削除ボタンだけ
        DataGridViewEx1.AllowUserToDeleteRows = False
        ' With UseColumnTextForButtonValue set, every button cell in Column28 shows this Text
        ' instead of a cell value. That is why Rows.Add in Read_All_Rtn supplies no value for this
        ' column.
        Column28.Text = "削除"
        Column28.UseColumnTextForButtonValue = True
        ' Sw_update is the unsaved-changes flag. Line_Set_Rtn sets it to 1, a load clears it, and
        ' Ask_Save_Rtn reads it before anything that would discard edits.
        Sw_update = 0
        '---- Form1_Open が Sw_Read = 1 にしたらファイルを読む
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Timer1_Tick polls on every tick. Sw_Read is reset to 0 before any work, so one request
    ''' causes one load attempt, even if the load fails or shows a message box while the timer keeps
    ''' running.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Sw_Read <> 1 Then
            Exit Sub
        End If
        Sw_Read = 0
        Try
            ' sqlDb(0) is Nothing only when no ledger file is open yet. In that case the path
            ' saved by GetSetting under REG_KEY, section SkMain, key Path is tried first.
            If sqlDb(0) Is Nothing Then
                '---- 初期画面を出さずに起動した時は前回のファイルを開く
                If Open_File_Rtn(GetSetting(REG_KEY, "SkMain", "Path", "")) = False Then
                    ' If that file cannot be opened, the user is sent back to the opening screen
                    ' with option 0, and Read_All_Rtn is skipped because there is no database to
                    ' read.
                    Call Form1_Back_Rtn(0)
                    Exit Sub
                End If
            End If
            Call Read_All_Rtn()
        Catch ex As Exception
            ' Any exception from opening or reading is shown through ErrorMessage and then
            ' swallowed. The timer keeps running, so a later Sw_Read = 1 can try again.
            MessageBox.Show(ErrorMessage(ex), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '******************************
    '***  ファイルを開く（台帳でないファイルは断る）
    '***************************************************
    Private Function Open_File_Rtn(ByVal w_file As String) As Boolean
        ' Open_File_Rtn opens the file on a new connection and checks it by querying 選挙台帳. Only
        ' after that succeeds is the connection in sqlDb(0) replaced, so a rejected file leaves
        ' the current one open and in use. It returns True on success.
        Dim w_db As MDBDB.MDBDB

        ' The 0 passed here and to open, datasetFetch and close matches the slot index in sqlDb.
        ' The print-layout connection below passes 1 in the same places.
        w_db = New MDBDB.MDBDB(0, w_file)
        ' open is called before the Try block. An exception thrown while opening is therefore not
        ' turned into False here; it propagates to the caller.
        Call w_db.open(0)
        Try
            strSQL = "SELECT 番号,氏名,フリガナ,地区 FROM 選挙台帳 ORDER BY 番号"
            datSet1 = New DataSet("選挙台帳")
            ' The fetched rows are not used; only the success of the query matters. Any exception
            ' from it counts as a wrong or damaged file: the new connection is closed and False is
            ' returned, leaving sqlDb(0) as it was.
            datSet1 = w_db.datasetFetch(0, strSQL, datSet1, "選挙台帳")
        Catch ex As Exception
            w_db.close(0)
            MsgBox("ファイルが壊れているか、誤っています。正しいファイルを選択してください。", 48, "オープン")
            Return False
        End Try
        ' The previous connection is closed only now, after the new file has passed the check.
        If Not sqlDb(0) Is Nothing Then
            sqlDb(0).close(0)
        End If
        sqlDb(0) = w_db
        DB_File_Name = w_file
        NOW_FileName = System.IO.Path.GetFileName(w_file)
        Me.Text = "選挙ｎ＠ｖｉ  " & DB_File_Name & " - " & NOW_POPName

        ' The print-layout database is opened once per run. Later file switches skip this block
        ' because sqlDb(1) is already set.
        If sqlDb(1) Is Nothing Then
            '---- 印刷レイアウト（Form1_Open の次へと同じ）
            FileName1 = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
            ' senkyo.mdb is looked up in the folder of the running executable, joined with C_Sep.
            FileName1 = FileName1 & C_Sep & "senkyo.mdb"
            sqlDb(1) = New MDBDB.MDBDB(1, FileName1)
            Call sqlDb(1).open(1)
            Call Read_Head_Rtn()
            ' Head_Max is the number of layouts Read_Head_Rtn found. When it is 0, the paper
            ' options and the body and paper tables are left as they were.
            If Head_Max > 0 Then
                ' Paper size and orientation are taken from the first layout, HeadTbl(1), so these
                ' tables are used 1-based, like typLine.
                Sw_Opt1 = HeadTbl(1).PaperSize
                Sw_Opt2 = HeadTbl(1).PaperTate
                Call Read_Body_Rtn()
                ww_BodyIX = 1
                Call Read_Paper_Rtn()
                Sw_Preview = 0
            End If
            ww_Font_Max = 0
            Call Read_Font_Rtn()
        End If
        Return True
    End Function

    '******************************
    '***  地区と選挙台帳を読み、表に出す
    '***************************************************
    Private Sub Read_All_Rtn()
        ' Read_All_Rtn rebuilds everything from the database: the district lists, then the typLine
        ' array, then the grid. This order is required because Tiku_Mei_Rtn needs Column16's items
        ' before any row is added. blnDisplay stays True throughout, so the grid events raised
        ' here neither refresh the tab nor mark edits.
        Dim idx As Integer
        Dim w_ix As Integer
        Dim w_dr As DataRow

        Me.Cursor = Cursors.WaitCursor
        blnDisplay = True
        ' Clearing the rows first ensures no old Tag, which indexes the old typLine, outlives the
        ' array rebuilt below.
        DataGridViewEx1.Rows.Clear()

        '---- 地区（Column16, ComboTiku, Cbo_Tik）
        Call Read_Tiku_Rtn()
        ' All three district lists receive the names of Tik_mei(1) to Tik_mei(Tik_max) in the same
        ' order. Afterwards Column16.Items.Count equals Tik_max, which Tiku_Mei_Rtn and
        ' Tiku_Code_Rtn use as their loop bound.
        Column16.Items.Clear()
        ComboTiku.Items.Clear()
        Cbo_Tik.Items.Clear()
        ' Because of this blank first entry, position k in Cbo_Tik holds Tik_mei(k), while
        ' position k in Column16 and ComboTiku holds Tik_mei(k + 1).
        Cbo_Tik.Items.Add("")
        For idx = 1 To Tik_max
            Column16.Items.Add(Tik_mei(idx))
            ComboTiku.Items.Add(Tik_mei(idx))
            Cbo_Tik.Items.Add(Tik_mei(idx))
        Next

        '---- 選挙台帳（typLine(1)～typLine(typ_Max)、typLine(0) は空）
        strSQL = "SELECT * FROM 選挙台帳 ORDER BY 番号"
        datSet1 = New DataSet("選挙台帳")
        datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "選挙台帳")
        ' ReDim typLine(typ_Max) gives indexes 0 to typ_Max, and slot 0 stays a default record
        ' that Disp_Tab_Rtn falls back to. For example, 3 table rows give typLine(0 to 3), with
        ' slots 1, 2 and 3 filled from table rows 0, 1 and 2.
        typ_Max = datSet1.Tables("選挙台帳").Rows.Count
        ReDim typLine(typ_Max)
        For idx = 1 To typ_Max
            w_dr = datSet1.Tables("選挙台帳").Rows(idx - 1)
            With typLine(idx)
                .intIndex = idx
                ' Each field goes through CNull with a default of the field's kind: 0 for numbers,
                ' empty text for strings, and False for the marks.
                .Bango = CNull(w_dr("番号"), 0)
                .Simei = CNull(w_dr("氏名"), "")
                .kana = CNull(w_dr("フリガナ"), "")
                .Tiku = CNull(w_dr("地区"), 0)
                .Post = CNull(w_dr("郵便番号"), "")
                .Add1 = CNull(w_dr("住所1"), "")
                .Add2 = CNull(w_dr("住所2"), "")
                .Tel = CNull(w_dr("電話番号"), "")
                .Ktai = CNull(w_dr("携帯番号"), "")
                .Kazk1 = CNull(w_dr("家族1"), "")
                .Kazk2 = CNull(w_dr("家族2"), "")
                .Kazk3 = CNull(w_dr("家族3"), "")
                .Kazk4 = CNull(w_dr("家族4"), "")
                .Kazk5 = CNull(w_dr("家族5"), "")
                .Kazks = CNull(w_dr("家族数"), 0)
                .Syok1 = CNull(w_dr("紹介者1"), "")
                .Syok2 = CNull(w_dr("紹介者2"), "")
                .Syok3 = CNull(w_dr("紹介者3"), "")
                .Grp1 = CNull(w_dr("グループ1"), "")
                .Grp2 = CNull(w_dr("グループ2"), "")
                .Grp3 = CNull(w_dr("グループ3"), "")
                .Mail = CNull(w_dr("メール"), "")
                .Syum = CNull(w_dr("趣味"), "")
                .Biko = CNull(w_dr("備考"), "")
                .Mark1 = CNull(w_dr("マーク1"), False)
                .Mark2 = CNull(w_dr("マーク2"), False)
                .Mark3 = CNull(w_dr("マーク3"), False)
                .Mark4 = CNull(w_dr("マーク4"), False)
                .Mark5 = CNull(w_dr("マーク5"), False)
                .Adddate = CNull(w_dr("登録日"), "")
                .Upddate = CNull(w_dr("変更日"), "")
                ' blnUpd = False marks the record as matching the database. Save_Rtn writes only
                ' records where it is True.
                .blnUpd = False
                '---- 列の順：氏名～備考、マーク1～5、番号、削除
                w_ix = DataGridViewEx1.Rows.Add(.Simei, .kana, .Post, .Add1, .Add2, .Tel, .Ktai, _
                    .Kazk1, .Kazk2, .Kazk3, .Kazk4, .Kazk5, .Kazks, .Syok1, .Syok2, .Syok3, Tiku_Mei_Rtn(.Tiku), _
                    .Grp1, .Grp2, .Grp3, .Mail, .Syum, .Biko, .Mark1, .Mark2, .Mark3, .Mark4, .Mark5, .Bango)
                ' The Tag holds the record index, not the row position, so hiding rows in the
                ' search leaves every link intact.
                DataGridViewEx1.Rows(w_ix).Tag = idx
            End With
        Next
        Call Col_Width_Rtn()
        '---- 行の追加で始まった編集（空の値）を捨て、先頭から選び直す
        DataGridViewEx1.CancelEdit()
        DataGridViewEx1.CurrentCell = Nothing
        ' CurrentCell is cleared first so that the next assignment is a real change. Because
        ' blnDisplay is still True, the CurrentCellChanged raised here does not call Disp_Tab_Rtn;
        ' it is called explicitly once the flag is cleared.
        DataGridViewEx1.CurrentCell = DataGridViewEx1.Rows(0).Cells(0)
        blnDisplay = False
        ' A fresh load has no unsaved edits, so the flag is cleared even if the previous file had
        ' pending changes.
        Sw_update = 0
        Call Disp_Tab_Rtn()
        Call Menu_File_Set_Rtn()
        Me.Cursor = Cursors.Default
    End Sub

    '---- 地区の件数は表を読んだ時の数（印刷画面の Load は Tik_max を数え足す）
    Private Function Tiku_Mei_Rtn(ByVal w_code As Integer) As Object
        ' Tiku_Mei_Rtn maps a district code to its name by scanning Tik_code(1) up to Items.Count.
        ' For example, with Tik_code(1) = 5 and Tik_code(2) = 7, code 7 returns Tik_mei(2). A code
        ' not in the list returns Nothing, which leaves the grid's district cell empty.
        Dim idx As Integer
        For idx = 1 To Column16.Items.Count
            If Tik_code(idx) = w_code Then
                Return Tik_mei(idx)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Tiku_Code_Rtn is the reverse lookup, from name to code. Nothing is compared as an empty
    ''' string. A name not in the list returns 0, and if two districts share a name, the first one's
    ''' code wins.
    ''' </summary>
    Private Function Tiku_Code_Rtn(ByVal w_mei As Object) As Integer
        Dim idx As Integer
        For idx = 1 To Column16.Items.Count
            If Tik_mei(idx) = CNull(w_mei, "") Then
                Return Tik_code(idx)
            End If
        Next
        Return 0
    End Function

    '---- 列幅：デザイナの幅、または列幅自動表示（オプション）
    Private Sub Col_Width_Rtn()
        ' AutoResizeColumns with AllCells sizes each column once, to fit its header and every cell
        ' currently in the grid. Rows added later do not widen columns until this runs again,
        ' which happens after each load and after the options dialog.
        Dim idx As Integer
        If Sw_Autosize = 1 Then
            DataGridViewEx1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Else
            For idx = 0 To DataGridViewEx1.Columns.Count - 1
                ' This restores the widths captured in Form2_Main_Load, indexed by column
                ' position.
                DataGridViewEx1.Columns(idx).Width = Sw_ColWidth(idx)
            Next
        End If
    End Sub

    '---- 最近のファイル（空きは隠す）
    Private Sub Menu_File_Set_Rtn()
        ' The array order ties each menu item to MyPath(0) to MyPath(3). Menu_File1_Click uses the
        ' same order to map a click back to a path.
        Dim w_menu() As ToolStripMenuItem = {Menu_File1, Menu_File2, Menu_File3, Menu_File4}
        Dim idx As Integer
        For idx = 0 To 3
            w_menu(idx).Text = MyPath(idx)
            w_menu(idx).Visible = (Trim(MyPath(idx)) <> "")
        Next
    End Sub

    '******************************
    '***  選んだ行を基本・拡張タブに出す
    '***************************************************
    Private Sub Disp_Tab_Rtn()
        ' Disp_Tab_Rtn copies the current row's record from typLine into both tabs. The record
        ' comes from the row's Tag. With no current row, or a row without a Tag (the new-row slot
        ' or a row not yet passed through Line_Set_Rtn), it shows typLine(0), which clears the
        ' tabs.
        Dim idx As Integer
        Dim w_row As DataGridViewRow = DataGridViewEx1.CurrentRow

        ' typLine is Nothing until Read_All_Rtn first runs, for example when the grid raises
        ' CurrentCellChanged during startup.
        If typLine Is Nothing Then
            Exit Sub
        End If
        idx = 0
        If Not w_row Is Nothing Then
            If Not w_row.Tag Is Nothing Then
                ' The Tag holds the Integer index set by Read_All_Rtn or Line_Set_Rtn, and this
                ' assignment converts it back from Object.
                idx = w_row.Tag
            End If
        End If
        ' The assignments below raise SelectedIndexChanged and CheckedChanged. Without this flag,
        ' Tab_Changed would write the tab values back into the row and mark the record as changed
        ' just for being shown.
        blnUpdate = True
        With typLine(idx)
            ' A number of 0 means the person has not been saved yet, so the box is left blank
            ' instead of showing 0.
            TextBango.Text = IIf(.Bango = 0, "", .Bango)
            TextSimei.Text = .Simei
            TextKana.Text = .kana
            TextPost.Text = .Post
            TextAdd1.Text = .Add1
            TextAdd2.Text = .Add2
            TextTel.Text = .Tel
            TextKtai.Text = .Ktai
            TextKazk1.Text = .Kazk1
            TextKazk2.Text = .Kazk2
            TextKazk3.Text = .Kazk3
            TextKazk4.Text = .Kazk4
            TextKazk5.Text = .Kazk5
            TextKazks.Text = .Kazks
            TextSyok1.Text = .Syok1
            TextSyok2.Text = .Syok2
            TextSyok3.Text = .Syok3
            ' When the district name is not in the list, or the name is Nothing and so becomes
            ' empty text, IndexOf returns -1. Setting SelectedIndex to -1 clears the selection.
            ComboTiku.SelectedIndex = ComboTiku.Items.IndexOf(CNull(Tiku_Mei_Rtn(.Tiku), ""))
            TextBango1.Text = TextBango.Text
            TextSimei1.Text = .Simei
            TextGrp1.Text = .Grp1
            TextGrp2.Text = .Grp2
            TextGrp3.Text = .Grp3
            TextMail.Text = .Mail
            TextSyum.Text = .Syum
            TextBiko.Text = .Biko
            CheckMk1.Checked = .Mark1
            CheckMk2.Checked = .Mark2
            CheckMk3.Checked = .Mark3
            CheckMk4.Checked = .Mark4
            CheckMk5.Checked = .Mark5
            TextAdddate.Text = .Adddate
            TextUpddate.Text = .Upddate
            '---- 印刷画面の 現データ
            ww_Grid_Bango = .Bango
        End With
        blnUpdate = False
    End Sub

    ''' <summary>
    ''' The tabs refresh whenever the current cell moves, even within the same row. Code that moves
    ''' the current cell itself sets blnDisplay first.
    ''' </summary>
    Private Sub DataGridViewEx1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEx1.CurrentCellChanged
        If blnDisplay = False Then
            Call Disp_Tab_Rtn()
        End If
    End Sub

    '******************************
    '***  セルの変更をその人に（新しい行は新しい人）
    '***************************************************
    Private Sub DataGridViewEx1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridViewEx1.CellBeginEdit
        ' The cell's text is remembered before editing so CellEndEdit can tell a real change from
        ' simply leaving the cell. Values are compared as strings, so a check box cell compares
        ' the texts True and False.
        strCell = CStr(CNull(DataGridViewEx1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, ""))
    End Sub

    Private Sub DataGridViewEx1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEx1.CellEndEdit
        ' Edits that end while code is filling the grid are ignored, as are events for a header
        ' row (RowIndex below 0).
        If blnDisplay = True Or e.RowIndex < 0 Then
            Exit Sub
        End If
        '---- 編集を終えただけで値が変わっていない
        If CStr(CNull(DataGridViewEx1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "")) = strCell Then
            Exit Sub
        End If
        ' The whole row, not just the edited cell, is copied into the record. A row without a Tag
        ' becomes a new record there.
        Call Line_Set_Rtn(DataGridViewEx1.Rows(e.RowIndex))
    End Sub

    '---- 編集を終え、新しく加わった行（Mono は最初の入力を新しい行の外で入れる）も人にする
    Private Sub Grid_End_Rtn()
        ' Grid_End_Rtn commits any cell still in edit mode, which passes through CellEndEdit. It
        ' then turns every row that has no Tag into a record. Save_Rtn and Ask_Save_Rtn call it
        ' first, so typed but uncommitted input is neither lost nor missed by the change flag.
        Dim w_row As DataGridViewRow
        DataGridViewEx1.EndEdit()
        For Each w_row In DataGridViewEx1.Rows
            ' The new-row slot is skipped. A row that already has a Tag has its record kept
            ' current by CellEndEdit or Tab_Changed.
            If Not w_row.IsNewRow And w_row.Tag Is Nothing Then
                Call Line_Set_Rtn(w_row)
            End If
        Next
    End Sub

    Private Sub Line_Set_Rtn(ByVal w_row As DataGridViewRow)
        ' Line_Set_Rtn writes every cell of one row into its typLine record, creating the record
        ' first if needed, and marks it for saving. For example, with typ_Max = 10, an untagged
        ' row grows typLine to 0 to 11 and gets Tag 11 and Bango 0, so Save_Rtn will INSERT it
        ' under the next free number.
        Dim idx As Integer

        If w_row.Tag Is Nothing Then
            typ_Max = typ_Max + 1
            ' ReDim Preserve keeps the existing records but copies the whole array, so each new
            ' record costs one full copy.
            ReDim Preserve typLine(typ_Max)
            typLine(typ_Max).intIndex = typ_Max
            ' Bango = 0 is the not-yet-saved marker that Save_Rtn uses to choose INSERT over
            ' UPDATE.
            typLine(typ_Max).Bango = 0
            w_row.Tag = typ_Max
        End If
        idx = w_row.Tag
        With typLine(idx)
            .Simei = CNull(w_row.Cells(Column1.Index).Value, "")
            .kana = CNull(w_row.Cells(Column2.Index).Value, "")
            .Post = CNull(w_row.Cells(Column3.Index).Value, "")
            .Add1 = CNull(w_row.Cells(Column4.Index).Value, "")
            .Add2 = CNull(w_row.Cells(Column30.Index).Value, "")
            .Tel = CNull(w_row.Cells(Column5.Index).Value, "")
            .Ktai = CNull(w_row.Cells(Column6.Index).Value, "")
            .Kazk1 = CNull(w_row.Cells(Column7.Index).Value, "")
            .Kazk2 = CNull(w_row.Cells(Column8.Index).Value, "")
            .Kazk3 = CNull(w_row.Cells(Column9.Index).Value, "")
            .Kazk4 = CNull(w_row.Cells(Column10.Index).Value, "")
            .Kazk5 = CNull(w_row.Cells(Column11.Index).Value, "")
            ' Val reads the leading number of the typed text. For example, "3人" gives 3 and "abc"
            ' gives 0.
            .Kazks = Val(CNull(w_row.Cells(Column12.Index).Value, 0))
            .Syok1 = CNull(w_row.Cells(Column13.Index).Value, "")
            .Syok2 = CNull(w_row.Cells(Column14.Index).Value, "")
            .Syok3 = CNull(w_row.Cells(Column15.Index).Value, "")
            ' The district cell holds a name from Column16's list. It is stored as the code
            ' Tiku_Code_Rtn finds, or 0 if the name is not found.
            .Tiku = Tiku_Code_Rtn(w_row.Cells(Column16.Index).Value)
            .Grp1 = CNull(w_row.Cells(Column17.Index).Value, "")
            .Grp2 = CNull(w_row.Cells(Column18.Index).Value, "")
            .Grp3 = CNull(w_row.Cells(Column19.Index).Value, "")
            .Mail = CNull(w_row.Cells(Column20.Index).Value, "")
            .Syum = CNull(w_row.Cells(Column21.Index).Value, "")
            .Biko = CNull(w_row.Cells(Column22.Index).Value, "")
            ' A check box cell that was never set holds Nothing, and here it falls back to False.
            .Mark1 = CNull(w_row.Cells(Column23.Index).Value, False)
            .Mark2 = CNull(w_row.Cells(Column24.Index).Value, False)
            .Mark3 = CNull(w_row.Cells(Column25.Index).Value, False)
            .Mark4 = CNull(w_row.Cells(Column26.Index).Value, False)
            .Mark5 = CNull(w_row.Cells(Column27.Index).Value, False)
            .blnUpd = True
        End With
        Sw_update = 1
        ' The tab is refreshed only when the changed row is the one shown there. That refresh sets
        ' blnUpdate, so it does not re-enter Tab_Changed when Tab_Changed is the caller.
        If w_row Is DataGridViewEx1.CurrentRow Then
            Call Disp_Tab_Rtn()
        End If
    End Sub

    '---- タブの地区・マークの変更を表に
    Private Sub Tab_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboTiku.SelectedIndexChanged, CheckMk1.CheckedChanged, CheckMk2.CheckedChanged, CheckMk3.CheckedChanged, CheckMk4.CheckedChanged, CheckMk5.CheckedChanged
        ' Tab_Changed pushes the tab's district and all five marks into the current row, then into
        ' the record through Line_Set_Rtn. All six cells are written on any single change, so the
        ' row always mirrors the full set of tab controls.
        Dim w_row As DataGridViewRow = DataGridViewEx1.CurrentRow

        If blnUpdate = True Or blnDisplay = True Or w_row Is Nothing Then
            Exit Sub
        End If
        ' Changes made while the new-row slot is current are not applied to the grid.
        If w_row.IsNewRow Then
            Exit Sub
        End If
        ' When no district is selected, SelectedItem is Nothing and the district cell is cleared.
        w_row.Cells(Column16.Index).Value = ComboTiku.SelectedItem
        w_row.Cells(Column23.Index).Value = CheckMk1.Checked
        w_row.Cells(Column24.Index).Value = CheckMk2.Checked
        w_row.Cells(Column25.Index).Value = CheckMk3.Checked
        w_row.Cells(Column26.Index).Value = CheckMk4.Checked
        w_row.Cells(Column27.Index).Value = CheckMk5.Checked
        Call Line_Set_Rtn(w_row)
    End Sub

    '******************************
    '***  上書き保存（変更した人を UPDATE、新しい人を INSERT）
    '***************************************************
    Private Sub Menu_Hozon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Hozon.Click, Menu_Hozon1.Click
        Call Save_Rtn()
    End Sub

    Private Sub Save_Rtn()
        ' Save_Rtn saves every changed record inside one transaction. Records with Bango = 0 are
        ' inserted under numbers after the current table maximum; the rest are updated by number.
        ' Afterwards the new numbers are written into the grid.
        Dim idx As Integer
        Dim w_bango As Long
        Dim w_skip As Integer
        Dim w_row As DataGridViewRow

        Call Grid_End_Rtn()
        w_skip = 0
        strSQL = "SELECT MAX(番号) AS 最大 FROM 選挙台帳"
        datSet1 = New DataSet("選挙台帳")
        datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "選挙台帳")
        ' The maximum is read once before the loop and then counted up locally, so new people get
        ' consecutive numbers. For example, with a maximum of 120 and two new rows, they get 121
        ' and 122. An empty table gives a null maximum, which CNull turns into 0, so the first
        ' person gets 1.
        w_bango = CNull(datSet1.Tables("選挙台帳").Rows(0)("最大"), 0)

        ' Every INSERT and UPDATE issued by the loop runs after this call, and the transaction is
        ' committed once, after the loop.
        sqlDb(0).BeginTransaction(0)
        For idx = 1 To typ_Max
            With typLine(idx)
                If .blnUpd = True Then
                    ' A new row with a blank name keeps blnUpd = True and Bango = 0, so it is
                    ' tried again on the next save. Setting w_skip also leaves Sw_update at 1
                    ' afterwards.
                    If .Bango = 0 And Trim(.Simei) = "" Then
                        '---- 氏名のない新しい行は書かない
                        w_skip = 1
                    Else
                        If .Bango = 0 Then
                            w_bango = w_bango + 1
                            .Bango = w_bango
                            ' 登録日 is set only on insert. An update leaves the stored value
                            ' untouched because the UPDATE text never assigns it.
                            .Adddate = Format(Now, "yyyy/MM/dd")
                            strSQL = "INSERT INTO 選挙台帳 (番号, 氏名, フリガナ, 地区, 郵便番号, 住所1, 住所2, 電話番号, 携帯番号, " _
                                & "家族1, 家族2, 家族3, 家族4, 家族5, 家族数, 紹介者1, 紹介者2, 紹介者3, グループ1, グループ2, グループ3, " _
                                & "メール, 趣味, 備考, マーク1, マーク2, マーク3, マーク4, マーク5, 登録日, 変更日) VALUES (" _
                                & "@bango, @simei, @kana, @tiku, @post, @add1, @add2, @tel, @ktai, " _
                                & "@kazk1, @kazk2, @kazk3, @kazk4, @kazk5, @kazks, @syok1, @syok2, @syok3, @grp1, @grp2, @grp3, " _
                                & "@mail, @syum, @biko, @mark1, @mark2, @mark3, @mark4, @mark5, @adddate, @upddate)"
                        Else
                            strSQL = "UPDATE 選挙台帳 SET 氏名 = @simei, フリガナ = @kana, 地区 = @tiku, 郵便番号 = @post, " _
                                & "住所1 = @add1, 住所2 = @add2, 電話番号 = @tel, 携帯番号 = @ktai, " _
                                & "家族1 = @kazk1, 家族2 = @kazk2, 家族3 = @kazk3, 家族4 = @kazk4, 家族5 = @kazk5, 家族数 = @kazks, " _
                                & "紹介者1 = @syok1, 紹介者2 = @syok2, 紹介者3 = @syok3, グループ1 = @grp1, グループ2 = @grp2, グループ3 = @grp3, " _
                                & "メール = @mail, 趣味 = @syum, 備考 = @biko, " _
                                & "マーク1 = @mark1, マーク2 = @mark2, マーク3 = @mark3, マーク4 = @mark4, マーク5 = @mark5, " _
                                & "変更日 = @upddate WHERE 番号 = @bango"
                        End If
                        ' Both dates are stored as text in yyyy/MM/dd form, the same form that
                        ' Read_All_Rtn reads back into Adddate and Upddate. On insert, 変更日 equals
                        ' 登録日.
                        .Upddate = Format(Now, "yyyy/MM/dd")
                        ' AddWithValue infers each parameter's type from the runtime type of the
                        ' value, so the record's field types decide what is sent for each column.
                        sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
                        sqlCmd.Parameters.AddWithValue("@bango", .Bango)
                        sqlCmd.Parameters.AddWithValue("@simei", .Simei)
                        sqlCmd.Parameters.AddWithValue("@kana", .kana)
                        sqlCmd.Parameters.AddWithValue("@tiku", .Tiku)
                        sqlCmd.Parameters.AddWithValue("@post", .Post)
                        sqlCmd.Parameters.AddWithValue("@add1", .Add1)
                        sqlCmd.Parameters.AddWithValue("@add2", .Add2)
                        sqlCmd.Parameters.AddWithValue("@tel", .Tel)
                        sqlCmd.Parameters.AddWithValue("@ktai", .Ktai)
                        sqlCmd.Parameters.AddWithValue("@kazk1", .Kazk1)
                        sqlCmd.Parameters.AddWithValue("@kazk2", .Kazk2)
                        sqlCmd.Parameters.AddWithValue("@kazk3", .Kazk3)
                        sqlCmd.Parameters.AddWithValue("@kazk4", .Kazk4)
                        sqlCmd.Parameters.AddWithValue("@kazk5", .Kazk5)
                        sqlCmd.Parameters.AddWithValue("@kazks", .Kazks)
                        sqlCmd.Parameters.AddWithValue("@syok1", .Syok1)
                        sqlCmd.Parameters.AddWithValue("@syok2", .Syok2)
                        sqlCmd.Parameters.AddWithValue("@syok3", .Syok3)
                        sqlCmd.Parameters.AddWithValue("@grp1", .Grp1)
                        sqlCmd.Parameters.AddWithValue("@grp2", .Grp2)
                        sqlCmd.Parameters.AddWithValue("@grp3", .Grp3)
                        sqlCmd.Parameters.AddWithValue("@mail", .Mail)
                        sqlCmd.Parameters.AddWithValue("@syum", .Syum)
                        sqlCmd.Parameters.AddWithValue("@biko", .Biko)
                        sqlCmd.Parameters.AddWithValue("@mark1", .Mark1)
                        sqlCmd.Parameters.AddWithValue("@mark2", .Mark2)
                        sqlCmd.Parameters.AddWithValue("@mark3", .Mark3)
                        sqlCmd.Parameters.AddWithValue("@mark4", .Mark4)
                        sqlCmd.Parameters.AddWithValue("@mark5", .Mark5)
                        sqlCmd.Parameters.AddWithValue("@adddate", .Adddate)
                        sqlCmd.Parameters.AddWithValue("@upddate", .Upddate)
                        sqlCmd.ExecuteNonQuery()
                        ' blnUpd is cleared only after the statement has run, so a record whose
                        ' write throws stays marked for the next save.
                        .blnUpd = False
                    End If
                End If
            End With
        Next
        sqlDb(0).CommitTransaction(0)

        '---- 新しい人の番号を表に
        blnDisplay = True
        ' Rows are matched to records through their Tags, so the numbers land on the right rows
        ' even when the search has hidden some.
        For Each w_row In DataGridViewEx1.Rows
            If Not w_row.Tag Is Nothing Then
                w_row.Cells(Column29.Index).Value = typLine(w_row.Tag).Bango
            End If
        Next
        blnDisplay = False
        Call Disp_Tab_Rtn()
        ' Sw_update stays 1 when a blank new row was skipped, so leaving still prompts about it;
        ' otherwise it becomes 0.
        Sw_update = w_skip
        If w_skip = 1 Then
            MsgBox("氏名のない新しい行は保存しません。氏名を入力してください。", 48, "上書き保存")
        End If
    End Sub

    '---- 変更があれば保存するか聞く（キャンセルは False）
    Private Function Ask_Save_Rtn() As Boolean
        ' Ask_Save_Rtn returns True when the caller may go on and replace the current data:
        ' nothing changed, the user saved, or the user chose not to save. Only Cancel returns
        ' False, and it leaves Sw_update as it was. Grid_End_Rtn runs first so an edit still in
        ' progress counts as a change.
        Call Grid_End_Rtn()
        If Sw_update = 0 Then
            Return True
        End If
        rc = MsgBox("データが変更されています。保存しますか？", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "選挙ｎ＠ｖｉ")
        If rc = MsgBoxResult.Cancel Then
            Return False
        End If
        If rc = MsgBoxResult.Yes Then
            Call Save_Rtn()
        End If
        ' After No, or after a save, the flag is cleared so the same changes are not asked about
        ' twice. This also resets the 1 that Save_Rtn leaves behind when it skipped a blank row.
        Sw_update = 0
        Return True
    End Function

    '******************************
    '***  削除ボタン（Column28）
    '***************************************************
    Private Sub DataGridViewEx1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEx1.CellContentClick
        ' This handler acts only on Column28's delete buttons. A saved person (Bango not 0) is
        ' deleted from the table immediately, without waiting for a save; an unsaved one only
        ' loses its grid row. In both cases blnUpd is cleared so Save_Rtn will not write the
        ' record back.
        Dim idx As Integer
        Dim w_row As DataGridViewRow

        If e.RowIndex < 0 Or e.ColumnIndex <> Column28.Index Then
            Exit Sub
        End If
        w_row = DataGridViewEx1.Rows(e.RowIndex)
        If w_row.IsNewRow Then
            Exit Sub
        End If
        rc = MsgBox("「" & CNull(w_row.Cells(Column1.Index).Value, "") & "」を削除しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "削除")
        If rc <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        If Not w_row.Tag Is Nothing Then
            idx = w_row.Tag
            ' Records never saved have Bango = 0 and no table row, so no DELETE is sent for them.
            If typLine(idx).Bango <> 0 Then
                strSQL = "DELETE FROM 選挙台帳 WHERE 番号 = @bango"
                sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
                sqlCmd.Parameters.AddWithValue("@bango", typLine(idx).Bango)
                sqlCmd.ExecuteNonQuery()
            End If
            ' The typLine slot itself stays in the array, so typ_Max and the indexes held in other
            ' rows' Tags remain valid.
            typLine(idx).blnUpd = False
        End If
        blnDisplay = True
        ' blnDisplay keeps the CurrentCellChanged raised by the removal from refreshing the tab
        ' partway through. Disp_Tab_Rtn then runs once for the new current row.
        DataGridViewEx1.Rows.Remove(w_row)
        blnDisplay = False
        Call Disp_Tab_Rtn()
    End Sub

    '******************************
    '***  検索（地区・氏名・住所、空なら全員）
    '***************************************************
    Private Sub Cmd_Srch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Srch.Click, Cmd_Srch1.Click, Cmd_Srch2.Click
        ' Three buttons share this handler, and the sender decides the search kind stored in
        ' intSrch. Rows are only hidden, never removed, so typLine and the Tags stay unchanged and
        ' saving still covers hidden rows.
        Dim w_row As DataGridViewRow
        Dim w_on As Boolean

        If sender Is Cmd_Srch Then
            intSrch = 1
        ElseIf sender Is Cmd_Srch1 Then
            intSrch = 2
        Else
            intSrch = 3
        End If
        ' EndEdit commits any edit in progress. Clearing CurrentCell is needed because the grid
        ' refuses to hide the row that holds the current cell.
        DataGridViewEx1.EndEdit()
        DataGridViewEx1.CurrentCell = Nothing
        For Each w_row In DataGridViewEx1.Rows
            If Not w_row.IsNewRow Then
                Select Case intSrch
                    Case 1
                        ' An empty district choice matches every row; a chosen district needs an
                        ' exact name match.
                        w_on = (Cbo_Tik.Text = "" Or CNull(w_row.Cells(Column16.Index).Value, "") = Cbo_Tik.Text)
                    Case 2
                        ' InStr returns the 1-based position of the search text, or 0 when it is
                        ' absent, so > 0 means it occurs anywhere in the name or its reading. For
                        ' example, 山 in 山田 gives 1.
                        w_on = (InStr(CNull(w_row.Cells(Column1.Index).Value, ""), TextSrch1.Text) > 0 Or _
                                InStr(CNull(w_row.Cells(Column2.Index).Value, ""), TextSrch1.Text) > 0)
                    Case Else
                        ' The address search checks both Add1 (Column4) and Add2 (Column30).
                        w_on = (InStr(CNull(w_row.Cells(Column4.Index).Value, ""), TextSrch2.Text) > 0 Or _
                                InStr(CNull(w_row.Cells(Column30.Index).Value, ""), TextSrch2.Text) > 0)
                End Select
                w_row.Visible = w_on
            End If
        Next
        ' CurrentCell is now Nothing, so the tabs show the empty record until the user picks a
        ' row.
        Call Disp_Tab_Rtn()
    End Sub

    '******************************
    '***  ファイルメニュー
    '***************************************************
    Private Sub Menu_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_New.Click, Menu_New1.Click
        ' New, Open and Syoki differ only in the option passed. All three go through
        ' Form1_Back_Rtn and its save prompt.
        Call Form1_Back_Rtn(1)
    End Sub

    Private Sub Menu_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Open.Click, Menu_Open1.Click
        Call Form1_Back_Rtn(2)
    End Sub

    Private Sub Menu_Syoki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Syoki.Click
        Call Form1_Back_Rtn(0)
    End Sub

    '---- 初期画面（Form1_Open）に戻る　1=新規作成 2=開く
    Private Sub Form1_Back_Rtn(ByVal w_opt As Integer)
        ' This form is hidden, not closed, so its FormClosing prompt does not run; the save
        ' question is asked here instead.
        If Ask_Save_Rtn() = False Then
            Exit Sub
        End If
        Me.Hide()
        '---- 明細画面から戻る: 初期画面は Load と同じく今のフォルダを一覧し、選び直す
        Sw_Kidou_Menu = 1
        ' A form's Load event fires only once per instance, so calling the handler directly is
        ' what reruns its setup on return. Sw_Kidou_Menu is set before the call, so it is already
        ' 1 when that code runs.
        My.Forms.Form1_Open.Form1_Open_Load(Me, EventArgs.Empty)
        My.Forms.Form1_Open.Show()
        ' Setting WindowState to Normal restores the opening screen if it had been minimized.
        My.Forms.Form1_Open.WindowState = FormWindowState.Normal
        If w_opt = 1 Then
            ' The preselection is set after Show and after the Load handler has run, so that
            ' handler does not overwrite it.
            My.Forms.Form1_Open.Opt_File1.Checked = True
        ElseIf w_opt = 2 Then
            My.Forms.Form1_Open.Opt_File2.Checked = True
        End If
    End Sub

    Private Sub Menu_HozonN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_HozonN.Click
        ' This is save-as. The current file is saved in place first, then copied to the chosen
        ' name, and the connection is reopened on the copy. Later edits go to the new file, while
        ' the old one keeps its state at the time of the copy.
        Dim dlgResult As System.Windows.Forms.DialogResult
        Dim w_file As String

        Me.SaveFileDialog1.Filter = "データベース(.mdb)|*.MDB"
        Me.SaveFileDialog1.FilterIndex = 1
        Me.SaveFileDialog1.FileName = DB_File_Name
        dlgResult = SaveFileDialog1.ShowDialog()
        If dlgResult <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        w_file = SaveFileDialog1.FileName
        Call Save_Rtn()
        If w_file <> DB_File_Name Then
            ' After this block, sqlDb(0), DB_File_Name, NOW_FileName and the title all point at
            ' the copy, matching what Open_File_Rtn sets when it opens a file.
            sqlDb(0).close(0)
            System.IO.File.Copy(DB_File_Name, w_file, True) '上書きtrue
            sqlDb(0) = New MDBDB.MDBDB(0, w_file)
            Call sqlDb(0).open(0)
            DB_File_Name = w_file
            NOW_FileName = System.IO.Path.GetFileName(w_file)
            Me.Text = "選挙ｎ＠ｖｉ  " & DB_File_Name & " - " & NOW_POPName
        End If
    End Sub

    Private Sub Menu_File1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_File1.Click, Menu_File2.Click, Menu_File3.Click, Menu_File4.Click
        ' Array.IndexOf finds which of the four items raised the click (0 to 3), and that index
        ' picks the path from MyPath in the same order Menu_File_Set_Rtn uses.
        Dim w_file As String

        w_file = MyPath(Array.IndexOf(New Object() {Menu_File1, Menu_File2, Menu_File3, Menu_File4}, sender))
        ' The grid is reloaded only after a successful open. If the open fails, Open_File_Rtn
        ' keeps the current connection.
        If Ask_Save_Rtn() = False Then
            Exit Sub
        End If
        If Open_File_Rtn(w_file) = True Then
            Call Read_All_Rtn()
        End If
    End Sub

    Private Sub Menu_Insatu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Insatu.Click, Menu_Insatu1.Click
        ' Show on the default instance brings up the single print form; a second click shows the
        ' same instance again.
        My.Forms.Form3_Print.Show()
    End Sub

    '---- 電話帳：印刷画面を名簿一覧で
    Private Sub Menu_Tel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Tel.Click, Menu_Tel1.Click
        My.Forms.Form3_Print.Show()
        ' Opt_Zu4 is checked after Show, so the print form's Load has already run by the time the
        ' option is set.
        My.Forms.Form3_Print.Opt_Zu4.Checked = True
    End Sub

    '---- 地図：オプションの つくつく住所 を起動
    Private Sub Menu_Map_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Map.Click, Menu_Map1.Click
        If Sw_Tuku = "" Then
            MsgBox("つくつく住所が設定されていません。オプションで設定してください。", 48, "地図")
            Exit Sub
        End If
        Try
            ' Process.Start runs the configured path. A failure, such as a missing file, is shown
            ' as a warning instead of stopping the form.
            Process.Start(Sw_Tuku)
        Catch ex As Exception
            MsgBox(ex.Message, 48, "地図")
        End Try
    End Sub

    Private Sub Menu_End_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_End.Click, Menu_End2.Click
        ' Close goes through FormClosing, so the menu exit gets the same save prompt as the
        ' window's close button.
        Me.Close()
    End Sub

    '---- 終了：変更を聞いてから、初期画面（メインフォーム）も閉じてプログラムを終える
    Private Sub Form2_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling the save question sets e.Cancel, which keeps this form open.
        If Ask_Save_Rtn() = False Then
            e.Cancel = True
            Exit Sub
        End If
        My.Forms.Form1_Open.Close()
    End Sub

    '******************************
    '***  データ・設定・ヘルプメニュー
    '***************************************************
    Private Sub Menu_Tiku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Tiku.Click
        ' Read_All_Rtn runs after the dialog and rebuilds the district lists and rows from the
        ' database, which would drop unsaved grid edits. That is why changes are offered for
        ' saving before the dialog opens. Menu_Import_Click follows the same sequence.
        Dim frm As New Form4_Tiku
        If Ask_Save_Rtn() = False Then
            Exit Sub
        End If
        frm.ShowDialog()
        frm.Dispose()
        Call Read_All_Rtn()
    End Sub

    Private Sub Menu_Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Import.Click
        Dim frm As New Form7_Imp
        If Ask_Save_Rtn() = False Then
            Exit Sub
        End If
        frm.ShowDialog()
        frm.Dispose()
        Call Read_All_Rtn()
    End Sub

    Private Sub Menu_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Export.Click
        ' The dialog is modal and is disposed as soon as it closes. This form's data is not
        ' reloaded afterwards.
        Dim frm As New Form6_Exp
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub Menu_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Excel.Click
        Dim frm As New Form61_Excel
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub Menu_Opt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Opt.Click
        Dim frm As New Form93_Option
        frm.ShowDialog()
        frm.Dispose()
        ' Col_Width_Rtn reapplies the width mode, since the options dialog may have changed
        ' Sw_Autosize.
        Call Col_Width_Rtn()
    End Sub

    Private Sub Menu_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Help.Click
        ' The help file is looked up next to the executable, in the same way Open_File_Rtn locates
        ' the print-layout database.
        Help.ShowHelp(Me, System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & C_Sep & "senkyo.chm")
    End Sub

    Private Sub Menu_User_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_User.Click
        Dim frm As New Form91_key
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub Menu_User2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_User2.Click
        Dim frm As New Form92_key2
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub Menu_Version_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Version.Click
        Dim frm As New Form9_VL
        frm.ShowDialog()
        frm.Dispose()
    End Sub

End Class
