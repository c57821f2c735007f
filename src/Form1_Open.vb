Imports MdbDb
Imports System.Data.OleDb

''' <summary>
''' Startup form that lists the .mdb files under the stored data folder and lets the user open one
''' or create a new one. Opening a file loads it together with the bundled senkyo.mdb, reads the
''' header, body and font data, and then shows Form2_Main.
''' </summary>
Public Class Form1_Open
    ''' <summary>
    ''' Counts Timer1 ticks. It is reset to 0 on load so the timer re-runs the selection handler on
    ''' the first three ticks and then stops itself.
    ''' </summary>
    Dim sw_Init1 As Integer

    '---- ｵｰﾌﾟﾝ時 
    Friend Sub Form1_Open_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' The Finally block restores the default cursor even when InitForm or AllRefresh
            ' throws.
            Me.Cursor = Cursors.AppStarting
            '---- InitForm時の画面位置を固定
            Me.StartPosition = FormStartPosition.CenterScreen
            Sw_Init = 0

            sw_Init1 = 0
            ' Started before the list is filled. Its ticks re-read the selected row, so
            ' DB_File_Name_Nm and DB_File_Name pick up the row that Open_Disp_Rtn preselects
            ' without a user click.
            Timer1.Enabled = True

            '---- フォーム等 初期処理
            Call InitForm()

            '---- 画面項目を初期設定
            Call AllRefresh()

        Catch ex As Exception
            ' Errors in InitForm or AllRefresh are only reported in a message box, and the form
            ' stays open.
            MessageBox.Show(ErrorMessage(ex), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub InitForm()
        'フォーム等 初期処理
        Me.ListView1.HoverSelection = False
        Me.ListView1.Activation = ItemActivation.OneClick
        Me.ListView1.View = View.Details

        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.MultiSelect = False

        ' Clear removes the columns as well as the items; Open_Disp_Rtn adds the single file-name
        ' column back.
        Me.ListView1.Clear()
    End Sub

    '---- ***初期表示時　データ再表示****
    Private Sub AllRefresh()
        Dim nyuryoku As Object
        Dim vTargetProcessName As String

        ' Created up front but shown only when the trial has expired and the user answers Yes.
        nyuryoku = New Form91_key
        vTargetProcessName = Process.GetCurrentProcess.ProcessName
        ' The count includes this process, so a result above 1 means another copy with the same
        ' process name is already running.
        If Process.GetProcessesByName(vTargetProcessName).Length > 1 Then
            MsgBox("このソフトを複数起動することはできません。", MsgBoxStyle.Exclamation Or MsgBoxStyle.SystemModal Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
            Me.Close()
            Exit Sub
        End If
        Me.Width = 640
        Me.Height = 448

        Label_Version.Text = "Ver." & C_Version
        ' A value of 0 enables Init_rtn, the trial check and the direct jump to the main form
        ' further down. Any other value skips all three.
        If Sw_Kidou_Menu = 0 Then
            Call Init_rtn()

            'システム日付が1ヶ月経過で警告表示 
            If SW_Otameshi = "Yes" Then        '---- 試用の場合
                ' Trial days in SV_DATE3: 25 to 31 only warns, and 32 or more forces the
                ' register-or-quit choice. For example, 28 warns with 32 - 28 = 4 days left.
                If SV_DATE3 > 31 Then     '---- 試用期間を１ヶ月を越えた場合
                    rc = MsgBox("試用期間が過ぎました。ﾕｰｻﾞｰ登録しますか？", MsgBoxStyle.YesNo, "選挙ｎ＠ｖｉ")
                    If rc = MsgBoxResult.Yes Then

                        ' Leaving here skips the registry path, the file list and the trial label,
                        ' so this form is left only partly set up behind the key form.
                        nyuryoku.Show()
                        Exit Sub
                    Else
                        Me.Close()
                        Exit Sub
                    End If                             '---- 使用期間の警告のみ
                ElseIf SV_DATE3 > 24 Then
                    MsgBox("試用期間が残り少なくなりました。(あと、" & 32 - SV_DATE3 & "日)", MsgBoxStyle.Exclamation Or MsgBoxStyle.SystemModal Or MsgBoxStyle.MsgBoxSetForeground, "選挙ｎ＠ｖｉ")
                End If
            End If
        End If


        ' On first run the registry holds no path, so C_DataDir is stored and used as the data
        ' folder.
        Sw_Path = GetSetting(REG_KEY, "SkMain", "DPath", "")
        If Sw_Path = "" Then
            SaveSetting(REG_KEY, "SkMain", "DPath", C_DataDir)
            Sw_Path = C_DataDir
        End If

        ' A trailing separator is needed because later code builds file paths as Sw_Path & name.
        If Microsoft.VisualBasic.Right(Sw_Path, 1) <> C_Sep Then
            Sw_Path = Sw_Path & C_Sep
        End If
        ' The default "9" makes a missing value count as checked. Any value other than "0" is
        ' normalised to "1" in the registry.
        Sw_Jikai = GetSetting(REG_KEY, "SkMain", "NextDisp", "9")
        If Sw_Jikai = "0" Then
            SaveSetting(REG_KEY, "SkMain", "NextDisp", "0")
            Chk_Jikai.Checked = False
        Else
            SaveSetting(REG_KEY, "SkMain", "NextDisp", "1")
            Chk_Jikai.Checked = True
            Sw_Jikai = 1
        End If

        Call Open_Disp_Rtn()


        ' When "show next time" was unchecked, the main form opens at once and this form is
        ' minimised. This path does not run the database open steps of Cmd_Next_Click.
        If Sw_Kidou_Menu = 0 Then
            If Sw_Jikai = "0" Then
                Call ToMainForm()
                Me.WindowState = FormWindowState.Minimized
                Exit Sub
            End If
        End If

        If SW_Otameshi = "Yes" Then
            Label_Siyo.Text = " === 試用中 ===（機能制限があります） "

        Else
            Label_Siyo.Text = " "
        End If

    End Sub

    Private Sub ComboBox_Set()

    End Sub

    '******************************
    '***  表示
    '***************************************************
    Private Sub Open_Disp_Rtn()
        Dim vFile_On_Path As String
        Dim files() As String
        Dim Temp1 As String
        Dim wk_Flag As Integer


        ' If Sw_Path names an .mdb file, the loop below turns it into its folder. For example,
        ' "C:\d\x.mdb" becomes "C:\d\" once RTrim removes the blanked characters.
        If UCase(Microsoft.VisualBasic.Right(Sw_Path, 4)) = ".MDB" Then
        Else
            vFile_On_Path = RTrim(Sw_Path)
            GoTo L_0100
        End If
        '--- 最後のパスを残し、他を削除(最後の￥まで)

        Temp1 = Sw_Path

        vFile_On_Path = Temp1
        wk_Flag = 0
        i = Len(Temp1)
        ' Works from the right end, blanking characters until the first separator is met. That
        ' separator is kept.
        Do While i <> 0 And wk_Flag <> 1
            If Mid(vFile_On_Path, i, 1) <> C_Sep Then
                Mid(vFile_On_Path, i, 1) = " "
            Else
                wk_Flag = 1
            End If
            i = i - 1
        Loop

L_0100:

        vFile_On_Path = RTrim(vFile_On_Path)
        If Microsoft.VisualBasic.Right(vFile_On_Path, 1) = C_Sep Then
        Else
            vFile_On_Path = vFile_On_Path & C_Sep
        End If
        ' AllDirectories includes subfolders, so a file at "C:\d\sub\a.mdb" under "C:\d\" is
        ' listed as "sub\a.mdb".
        files = System.IO.Directory.GetFiles(vFile_On_Path, "*", IO.SearchOption.AllDirectories)

        ' MdbTbl is used from index 1. Index 0 is left unused, and ReDim Preserve grows the array
        ' by one for each match.
        Mdb_Max = 0
        For i = 0 To files.Length - 1
            ' Skips files without an .mdb extension and any name ending in SENKDB.MDB, compared
            ' case-insensitively.
            If UCase(Microsoft.VisualBasic.Right(files(i), 10)) = "SENKDB.MDB" Or UCase(Microsoft.VisualBasic.Right(files(i), 4)) <> ".MDB" Then
            Else
                Try
                    Mdb_Max = Mdb_Max + 1
                    ReDim Preserve MdbTbl(Mdb_Max)

                    ' Mid from Len + 1 strips the folder prefix, leaving the path relative to
                    ' vFile_On_Path.
                    MdbTbl(Mdb_Max).FileN = Mid(files(i), Len(vFile_On_Path) + 1)

                Catch ex As Exception
                End Try
            End If
        Next i
        ListView1.Items.Clear()

        With ListView1
            .BeginUpdate()
            .Columns.Clear()
            For i = 1 To Mdb_Max
                .Items.Add(New ListViewItem(New String() {CNull(MdbTbl(i).FileN, "")}))
            Next

            ' The header shows Sw_Path as stored, which can still end in a file name when Sw_Path
            ' pointed at an .mdb.
            .Columns.Add(Sw_Path & "(ファイル名)", 472, HorizontalAlignment.Left)
            .EndUpdate()
        End With

        If Mdb_Max > 0 Then
            ' The first row is preselected so that Next works without a click. Timer1 copies this
            ' selection into DB_File_Name_Nm.
            ListView1.Items(0).Selected = True
        End If
    End Sub

    '-----

    Private Sub Cmd_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Next.Click
        Dim w_path1 As String
        Dim FileName As String
        Dim item As System.Windows.Forms.ListViewItem

        ' Opt_File2 means open an existing file, which needs a selected row. Opt_File1 means
        ' create a new file.
        If Opt_File2.Checked = True Then
            If DB_File_Name_Nm = "" Then
                MsgBox("ファイルの一覧表を選択してください。", 48, "オープン")
                Exit Sub
            End If
        End If


        Me.TopMost = False
        If Opt_File1.Checked = True Then
            ' New_Click sets rc to 0 on cancel or when the template is missing. On success it sets
            ' rc to -1 and replaces Sw_Path and DB_File_Name_Nm with the new file's folder and
            ' name.
            Call New_Click()
            If rc = 0 Then
                Exit Sub
            End If
        Else
            ' The database that is opened comes from DB_File_Name_Nm, which the selection handler
            ' set, not from FileName.
            For Each item In ListView1.SelectedItems
                FileName = item.SubItems.Item(0).Text
            Next
        End If

        ' Stores the folder, which New_Click may have changed, for the next start.
        SaveSetting(REG_KEY, "SkMain", "DPath", Sw_Path)
        Me.Cursor = Cursors.WaitCursor

        '----レジストリー更新
        Call Reg_Set_Rtn()

        '----OPEN済みパスの保存
        Call Path_Set_Rtn()

        '----DBファイル　オープン（初期設定・全て開く・ＤB初期化（０件）
        sqlDb(0) = New MDBDB.MDBDB(0, Sw_Path & DB_File_Name_Nm)
        ' Slot 0 holds the user's data file and slot 1 holds senkyo.mdb beside the executable.
        ' Both are opened with the slot number as their argument.
        Call sqlDb(0).open(0)
        DB_File_Name = Sw_Path & DB_File_Name_Nm
        NOW_FileName = DB_File_Name
        w_path1 = ""
        ' w_path1 is reset at every separator, so only the text after the last one survives. For
        ' example, "C:\d\sub\a.mdb" gives "a.mdb".
        For i = 1 To Len(NOW_FileName)
            If Mid(NOW_FileName, i, 1) = C_Sep Then
                w_path1 = ""
            Else
                w_path1 = w_path1 & Mid(NOW_FileName, i, 1)
            End If
        Next i
        NOW_FileName = w_path1

        '2005/09/27追加
        Sw_INV = 0
        ' Sw_INV 1 means the test query on 選挙台帳 failed. In either failure case the user stays on
        ' this form.
        Call Check_DB_Rtn()
        If Sw_INV = 1 Then
            Me.Cursor = Cursors.Default
            MsgBox("ファイルが壊れているか、誤っています。正しいファイルを選択してください。", 48, "オープン")
            Exit Sub
        ElseIf Sw_INV = 2 Then  '   古い形式のを弾く
            Me.Cursor = Cursors.Default
            MsgBox("古い形式のファイルです。「旧ﾃﾞｰﾀ変換」を実行してください。", 48, "オープン")
            Exit Sub
        End If

        FileName1 = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        FileName1 = FileName1 & C_Sep & "senkyo.mdb"
        sqlDb(1) = New MDBDB.MDBDB(1, FileName1)
        Call sqlDb(1).open(1)

        '---- ヘッダー読込
        Call Read_Head_Rtn()
        ' Print settings come from the first header row, because the table is used from index 1.
        ' Body and paper data are read only when header rows exist.
        If Head_Max > 0 Then
            Sw_Opt1 = HeadTbl(1).PaperSize
            Sw_Opt2 = HeadTbl(1).PaperTate
            Call Read_Body_Rtn()    '---- プリントデータを読み込む
            ww_BodyIX = 1
            Call Read_Paper_Rtn()
            Sw_Preview = 0

        End If
        ' The saved value decides on the next start whether this form is shown or the main form
        ' opens directly.
        If Chk_Jikai.Checked = True Then
            SaveSetting(REG_KEY, "SkMain", "NextDisp", "1")
        Else
            SaveSetting(REG_KEY, "SkMain", "NextDisp", "0")
        End If

        Me.Cursor = Cursors.WaitCursor
        ww_Font_Max = 0
        Call Read_Font_Rtn()
        '---- フォーム表示
        Call ToMainForm()


        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Shows the default Form2_Main instance without a taskbar entry, then sets Sw_Read to 1.
    ''' </summary>
    Private Sub ToMainForm()
        My.Forms.Form2_Main.ShowInTaskbar = False
        My.Forms.Form2_Main.Show()
        My.Forms.Form2_Main.WindowState = FormWindowState.Normal
        Sw_Read = 1

    End Sub
    ''' <summary>
    ''' Keeps a most-recent list of four paths in MyPath(0..3). A new path E turns {A,B,C,D} into
    ''' {E,A,B,C}. Reopening C swaps it with slot 0, giving {C,B,A,D}.
    ''' </summary>
    Private Sub Reg_Set_Rtn()
        Dim w_cnt1 As Integer
        Dim w_path1 As String

        ' Any error in this routine is skipped, and execution continues with the next statement.
        On Error Resume Next    '0525
        w_cnt1 = 99
        For i = 0 To 3
            If DB_File_Name = MyPath(i) Then
                w_cnt1 = i     '同一情報あり
            End If
        Next i
        If w_cnt1 = 99 Then   '同一なし
            MyPath(3) = MyPath(2)
            MyPath(2) = MyPath(1)
            MyPath(1) = MyPath(0)
            MyPath(0) = DB_File_Name
        Else
            If w_cnt1 = 0 Then    'すでに先頭にある
                'そのまま更新なし
            Else     '同一を先頭に
                For i = 3 To 1 Step -1  '同一のを出す
                    If i = w_cnt1 Then
                        w_path1 = MyPath(0)     'No.0と入れ換え
                        MyPath(0) = MyPath(i)
                        MyPath(i) = w_path1
                    End If
                Next i
            End If
        End If
        ' A blank entry pulls the later entries up by one and clears slot 3. For example,
        ' {A,"",C,""} becomes {A,C,"",""}.
        For i = 0 To 3
            If Trim(MyPath(i)) = "" Then
                w_cnt1 = i
                For j = i + 1 To 3
                    MyPath(w_cnt1) = MyPath(j)
                    w_cnt1 = w_cnt1 + 1
                Next
                MyPath(3) = ""
            End If
        Next
        ' The list is written to the registry values Path, Path1, Path2 and Path3.
        SaveSetting(REG_KEY, "SkMain", "Path3", MyPath(3))
        SaveSetting(REG_KEY, "SkMain", "Path2", MyPath(2))
        SaveSetting(REG_KEY, "SkMain", "Path1", MyPath(1))
        SaveSetting(REG_KEY, "SkMain", "Path", MyPath(0))
    End Sub
    Private Sub Path_Set_Rtn()
    End Sub

    ''' <summary>
    ''' A double-click behaves exactly like pressing Next.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call Cmd_Next_Click(sender, e)


    End Sub

    ''' <summary>
    ''' MultiSelect is off, so at most one row is read. Empty text is ignored, and any exception is
    ''' swallowed.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Dim str As String
        Dim item As System.Windows.Forms.ListViewItem

        Try
            For Each item In ListView1.SelectedItems
                str = item.SubItems.Item(0).Text
                If Len(str) >= 1 Then
                    DB_File_Name_Nm = CNull(str, "")
                    DB_File_Name = Sw_Path & CNull(str, "")
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Creates a new data file by copying the ORGDB.MDB template from the executable's folder to a
    ''' name chosen in a save dialog.
    ''' </summary>
    Private Sub New_Click()
        Dim w_path As String
        Dim new_path As String
        Dim org_path1 As String
        Dim read_flg As Integer
        Dim dlgResult As System.Windows.Forms.DialogResult
        Dim w_cnt1 As Integer
        Dim w_Path1 As String
        Dim w_file1 As String
        Dim w_OrgFile As String
        '---- dbの初期化用ね
        w_OrgFile = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        w_OrgFile = w_OrgFile & C_Sep & "ORGDB.MDB"
        org_path1 = ""
        new_path = ""
        w_cnt1 = 0
        If Microsoft.VisualBasic.Right(Sw_Path, 1) = C_Sep Then
            w_Path1 = Sw_Path
        Else
            w_Path1 = Sw_Path & C_Sep
        End If
        ' Proposes the first name that does not exist among 新規.mdb and 新規1.mdb through 新規20.mdb.
        ' If all 21 exist, 新規20.mdb is proposed.
        For i = 0 To 20
            If i = 0 Then
                org_path1 = w_Path1 & "新規.mdb"
            Else
                org_path1 = w_Path1 & "新規" & i & ".mdb"
            End If
            If FileSystem.Dir(org_path1) = "" And w_cnt1 = 0 Then
                new_path = org_path1
                w_cnt1 = 1
                Exit For
            End If

        Next

        Me.SaveFileDialog1.Filter = "データベース(.mdb)|*.MDB"
        Me.SaveFileDialog1.FilterIndex = 1
        Me.SaveFileDialog1.FileName = org_path1
        dlgResult = SaveFileDialog1.ShowDialog

        If dlgResult = System.Windows.Forms.DialogResult.OK Then
            w_file1 = SaveFileDialog1.FileName
            If FileSystem.Dir(w_OrgFile) = "" Then
                MsgBox("ファイルが壊れているか、誤っています。ORGDB.MDB", 48, "オープン")
                rc = 0
                Exit Sub
            End If
            ' The overwrite flag is true, so an existing file picked in the dialog is replaced by
            ' the blank template.
            System.IO.File.Copy(w_OrgFile, w_file1, True) '上書きtrue
            DB_File_Name = w_file1
            i = Len(w_file1)
            w_path = w_file1
            read_flg = 0
            ' Blanks the last separator and everything before it, leaving only the file name. For
            ' example, "D:\x\y.mdb" gives "y.mdb" and a Sw_Path of "D:\x\".
            While i <> 0
                If Mid(w_path, i, 1) = C_Sep Then
                    read_flg = 1    'ﾍｯﾄﾞｰと思われたら/
                    Mid(w_path, i, 1) = " "
                ElseIf read_flg = 1 Then
                    Mid(w_path, i, 1) = " "
                End If
                i = i - 1
            End While
            DB_File_Name_Nm = Trim(w_path)
            Sw_Path = Microsoft.VisualBasic.Left(w_file1, Len(w_file1) - Len(DB_File_Name_Nm))

            rc = -1
        Else
            rc = 0
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Offers to create the standard folder only when the sample file is absent from C_DataDir,
    ''' then rebuilds the list.
    ''' </summary>
    Private Sub Cmd_Syoki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim w_Path As String
        Dim w_sw As Integer
        w_Path = C_DataDir & "せんきょ見本.mdb"
        If FileSystem.Dir(w_Path) = "" Then
            w_sw = 0
        Else
            w_sw = 1
        End If
        If w_sw = 0 Then
            rc = MsgBox("""C:\選挙n@vi""を作成しますか？", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "標準フォルダ作成")
            If rc = MsgBoxResult.Yes Then
                Call MkDir_rtn()
                Call Open_Disp_Rtn()
            End If
        End If



    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            sw_Init1 = sw_Init1 + 1
            ' The fourth tick disables the timer, so the selection is re-read at most three times.
            If sw_Init1 > 3 Then
                Timer1.Enabled = False
            Else
                Call ListView1_SelectedIndexChanged(sender, e)

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lets the user choose a different data folder and reloads the list from it.
    ''' </summary>
    Private Sub Cmd_Ref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Ref.Click
        Dim dlgResult As System.Windows.Forms.DialogResult
        Dim w_Path As String = Sw_Path
        Try
            If Sw_Path <> "" Then
                Me.FolderBrowserDialog1.SelectedPath = Sw_Path
            Else
                Me.FolderBrowserDialog1.SelectedPath = ""
            End If
            Me.FolderBrowserDialog1.Description = "データファイルの参照先を指定してください。"
            Me.FolderBrowserDialog1.ShowNewFolderButton = False

            dlgResult = FolderBrowserDialog1.ShowDialog()

            If dlgResult = System.Windows.Forms.DialogResult.OK Then
                If Microsoft.VisualBasic.Right(FolderBrowserDialog1.SelectedPath, 1) <> C_Sep Then
                    Sw_Path = FolderBrowserDialog1.SelectedPath & C_Sep
                Else
                    Sw_Path = FolderBrowserDialog1.SelectedPath
                End If
                Open_Disp_Rtn()
            End If
        Catch ex As Exception
            ' Restores the previous folder so that a failed reload does not leave the new folder
            ' stored in Sw_Path.
            Sw_Path = w_Path
            MessageBox.Show(ErrorMessage(ex), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
    ''' <summary>
    ''' Validates the opened file by selecting four columns from 選挙台帳. Any exception, such as a
    ''' missing table or column, sets Sw_INV to 1. The rows are kept in the shared datSet1.
    ''' </summary>
    Private Sub Check_DB_Rtn()

        Sw_INV = 0

        Try
            '--- DB定義
            strSQL = "SELECT 番号,氏名,フリガナ,地区 FROM 選挙台帳 ORDER BY 番号"
            datSet1 = New DataSet("選挙台帳")
            datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "選挙台帳")
        Catch ex As Exception
            Sw_INV = 1
        End Try

    End Sub
End Class
