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
    Friend WithEvents DataGridViewEx1 As DataGridViewEx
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
    Friend WithEvents CheckMk2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMk1 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboTiku As System.Windows.Forms.ComboBox
    Friend WithEvents TextBango As System.Windows.Forms.TextBox
    Friend WithEvents TextUpddate As System.Windows.Forms.TextBox
    Friend WithEvents TextAdddate As System.Windows.Forms.TextBox
    Friend WithEvents CheckMk5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMk4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMk3 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TextBango1 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TextSimei1 As System.Windows.Forms.TextBox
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

    Dim blnDisplay As Boolean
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

End Class
