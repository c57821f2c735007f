Partial Class Form2_Main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2_Main))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Menu_FileX = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Syoki = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Hozon = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_HozonN = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Insatu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Map = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Tel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_File1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_File2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_File3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_File4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_End2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Data = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Tiku = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Import = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Export = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Excel = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Settei = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Opt = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Helpx = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_User = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_User2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Version = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_End = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Menu_New1 = New System.Windows.Forms.ToolStripButton()
        Me.Menu_Open1 = New System.Windows.Forms.ToolStripButton()
        Me.Menu_Hozon1 = New System.Windows.Forms.ToolStripButton()
        Me.Menu_Insatu1 = New System.Windows.Forms.ToolStripButton()
        Me.Menu_Map1 = New System.Windows.Forms.ToolStripButton()
        Me.Menu_Tel1 = New System.Windows.Forms.ToolStripButton()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextAdd2 = New System.Windows.Forms.TextBox()
        Me.ComboTiku = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBango = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextSimei = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextKana = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextPost = New System.Windows.Forms.TextBox()
        Me.TextAdd1 = New System.Windows.Forms.TextBox()
        Me.TextTel = New System.Windows.Forms.TextBox()
        Me.TextKtai = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextKazk1 = New System.Windows.Forms.TextBox()
        Me.TextKazk2 = New System.Windows.Forms.TextBox()
        Me.TextKazk3 = New System.Windows.Forms.TextBox()
        Me.TextKazk4 = New System.Windows.Forms.TextBox()
        Me.TextKazk5 = New System.Windows.Forms.TextBox()
        Me.TextKazks = New System.Windows.Forms.TextBox()
        Me.TextSyok1 = New System.Windows.Forms.TextBox()
        Me.TextSyok2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextSyok3 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TextBango1 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextSimei1 = New System.Windows.Forms.TextBox()
        Me.TextUpddate = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextAdddate = New System.Windows.Forms.TextBox()
        Me.TextGrp1 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CheckMk5 = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CheckMk4 = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CheckMk3 = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CheckMk2 = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CheckMk1 = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBiko = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextSyum = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextMail = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextGrp3 = New System.Windows.Forms.TextBox()
        Me.TextGrp2 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Cmd_Srch = New System.Windows.Forms.Button()
        Me.Cbo_Tik = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Tree1 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu_Face1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Face0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Dan = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Danms = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_s1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Del = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Del_L = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Del_R = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_s2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Men1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Men2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Men3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Column101 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column102 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column103 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column104 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column105 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column106 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column107 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column108 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column109 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column110 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column111 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column112 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column113 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column114 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column115 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column116 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column117 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column118 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column119 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextSrch1 = New System.Windows.Forms.TextBox()
        Me.Cmd_Srch1 = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Cmd_Srch2 = New System.Windows.Forms.Button()
        Me.TextSrch2 = New System.Windows.Forms.TextBox()
        Me.DataGridViewEx1 = New Senkyonv.DataGridViewEx()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataGridViewEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_FileX, Me.Menu_Data, Me.Menu_Settei, Me.Menu_Helpx, Me.Menu_End})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 26)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Menu_FileX
        '
        Me.Menu_FileX.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_New, Me.Menu_Open, Me.Menu_Syoki, Me.Menu_Hozon, Me.Menu_HozonN, Me.ToolStripSeparator1, Me.Menu_Insatu, Me.Menu_Map, Me.Menu_Tel, Me.ToolStripSeparator2, Me.Menu_File1, Me.Menu_File2, Me.Menu_File3, Me.Menu_File4, Me.ToolStripSeparator3, Me.Menu_End2})
        Me.Menu_FileX.Name = "Menu_FileX"
        Me.Menu_FileX.Size = New System.Drawing.Size(85, 22)
        Me.Menu_FileX.Text = "ファイル(&F)"
        '
        'Menu_New
        '
        Me.Menu_New.Image = CType(resources.GetObject("Menu_New.Image"), System.Drawing.Image)
        Me.Menu_New.Name = "Menu_New"
        Me.Menu_New.Size = New System.Drawing.Size(192, 22)
        Me.Menu_New.Text = "新規作成(&N)"
        '
        'Menu_Open
        '
        Me.Menu_Open.Image = CType(resources.GetObject("Menu_Open.Image"), System.Drawing.Image)
        Me.Menu_Open.Name = "Menu_Open"
        Me.Menu_Open.Size = New System.Drawing.Size(192, 22)
        Me.Menu_Open.Text = "開く(&O)"
        '
        'Menu_Syoki
        '
        Me.Menu_Syoki.Name = "Menu_Syoki"
        Me.Menu_Syoki.Size = New System.Drawing.Size(192, 22)
        Me.Menu_Syoki.Text = "初期画面表示(&S)"
        '
        'Menu_Hozon
        '
        Me.Menu_Hozon.Image = CType(resources.GetObject("Menu_Hozon.Image"), System.Drawing.Image)
        Me.Menu_Hozon.Name = "Menu_Hozon"
        Me.Menu_Hozon.Size = New System.Drawing.Size(192, 22)
        Me.Menu_Hozon.Text = "上書き保存(&W)"
        '
        'Menu_HozonN
        '
        Me.Menu_HozonN.Name = "Menu_HozonN"
        Me.Menu_HozonN.Size = New System.Drawing.Size(192, 22)
        Me.Menu_HozonN.Text = "名前を付けて保存(&M)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(189, 6)
        '
        'Menu_Insatu
        '
        Me.Menu_Insatu.Image = CType(resources.GetObject("Menu_Insatu.Image"), System.Drawing.Image)
        Me.Menu_Insatu.Name = "Menu_Insatu"
        Me.Menu_Insatu.Size = New System.Drawing.Size(192, 22)
        Me.Menu_Insatu.Text = "印刷(&P)"
        '
        'Menu_Map
        '
        Me.Menu_Map.Name = "Menu_Map"
        Me.Menu_Map.Size = New System.Drawing.Size(192, 22)
        Me.Menu_Map.Text = "地図"
        '
        'Menu_Tel
        '
        Me.Menu_Tel.Name = "Menu_Tel"
        Me.Menu_Tel.Size = New System.Drawing.Size(192, 22)
        Me.Menu_Tel.Text = "電話帳"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(189, 6)
        '
        'Menu_File1
        '
        Me.Menu_File1.Name = "Menu_File1"
        Me.Menu_File1.Size = New System.Drawing.Size(192, 22)
        Me.Menu_File1.Tag = "0"
        Me.Menu_File1.Text = "ファイル1"
        '
        'Menu_File2
        '
        Me.Menu_File2.Name = "Menu_File2"
        Me.Menu_File2.Size = New System.Drawing.Size(192, 22)
        Me.Menu_File2.Tag = "1"
        Me.Menu_File2.Text = "ファイル2"
        '
        'Menu_File3
        '
        Me.Menu_File3.Name = "Menu_File3"
        Me.Menu_File3.Size = New System.Drawing.Size(192, 22)
        Me.Menu_File3.Tag = "2"
        Me.Menu_File3.Text = "ファイル3"
        '
        'Menu_File4
        '
        Me.Menu_File4.Name = "Menu_File4"
        Me.Menu_File4.Size = New System.Drawing.Size(192, 22)
        Me.Menu_File4.Tag = "3"
        Me.Menu_File4.Text = "ファイル4"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(189, 6)
        '
        'Menu_End2
        '
        Me.Menu_End2.Name = "Menu_End2"
        Me.Menu_End2.Size = New System.Drawing.Size(192, 22)
        Me.Menu_End2.Text = "終了"
        '
        'Menu_Data
        '
        Me.Menu_Data.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Tiku, Me.ToolStripSeparator6, Me.Menu_Import, Me.Menu_Export, Me.Menu_Excel})
        Me.Menu_Data.Name = "Menu_Data"
        Me.Menu_Data.Size = New System.Drawing.Size(75, 22)
        Me.Menu_Data.Text = "データ(&D)"
        '
        'Menu_Tiku
        '
        Me.Menu_Tiku.Name = "Menu_Tiku"
        Me.Menu_Tiku.Size = New System.Drawing.Size(148, 22)
        Me.Menu_Tiku.Text = "地区登録"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(145, 6)
        '
        'Menu_Import
        '
        Me.Menu_Import.Name = "Menu_Import"
        Me.Menu_Import.Size = New System.Drawing.Size(148, 22)
        Me.Menu_Import.Text = "インポート"
        '
        'Menu_Export
        '
        Me.Menu_Export.Name = "Menu_Export"
        Me.Menu_Export.Size = New System.Drawing.Size(148, 22)
        Me.Menu_Export.Text = "エクスポート"
        '
        'Menu_Excel
        '
        Me.Menu_Excel.Name = "Menu_Excel"
        Me.Menu_Excel.Size = New System.Drawing.Size(148, 22)
        Me.Menu_Excel.Text = "エクセル作成"
        '
        'Menu_Settei
        '
        Me.Menu_Settei.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Opt})
        Me.Menu_Settei.Name = "Menu_Settei"
        Me.Menu_Settei.Size = New System.Drawing.Size(62, 22)
        Me.Menu_Settei.Text = "設定(&S)"
        '
        'Menu_Opt
        '
        Me.Menu_Opt.Name = "Menu_Opt"
        Me.Menu_Opt.Size = New System.Drawing.Size(136, 22)
        Me.Menu_Opt.Text = "オプション"
        '
        'Menu_Helpx
        '
        Me.Menu_Helpx.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Help, Me.ToolStripSeparator9, Me.Menu_User, Me.Menu_User2, Me.ToolStripSeparator10, Me.Menu_Version})
        Me.Menu_Helpx.Name = "Menu_Helpx"
        Me.Menu_Helpx.Size = New System.Drawing.Size(75, 22)
        Me.Menu_Helpx.Text = "ヘルプ(&H)"
        '
        'Menu_Help
        '
        Me.Menu_Help.Image = CType(resources.GetObject("Menu_Help.Image"), System.Drawing.Image)
        Me.Menu_Help.Name = "Menu_Help"
        Me.Menu_Help.Size = New System.Drawing.Size(160, 22)
        Me.Menu_Help.Text = "ヘルプ"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(157, 6)
        '
        'Menu_User
        '
        Me.Menu_User.Name = "Menu_User"
        Me.Menu_User.Size = New System.Drawing.Size(160, 22)
        Me.Menu_User.Text = "ユーザー登録"
        '
        'Menu_User2
        '
        Me.Menu_User2.Name = "Menu_User2"
        Me.Menu_User2.Size = New System.Drawing.Size(160, 22)
        Me.Menu_User2.Text = "ｵﾝﾗｲﾝﾕｰｻﾞｰ登録"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(157, 6)
        '
        'Menu_Version
        '
        Me.Menu_Version.Name = "Menu_Version"
        Me.Menu_Version.Size = New System.Drawing.Size(160, 22)
        Me.Menu_Version.Text = "ﾊﾞｰｼﾞｮﾝ情報"
        '
        'Menu_End
        '
        Me.Menu_End.Name = "Menu_End"
        Me.Menu_End.Size = New System.Drawing.Size(62, 22)
        Me.Menu_End.Text = "終了(&X)"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_New1, Me.Menu_Open1, Me.Menu_Hozon1, Me.Menu_Insatu1, Me.Menu_Map1, Me.Menu_Tel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 26)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1016, 55)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Menu_New1
        '
        Me.Menu_New1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Menu_New1.Image = CType(resources.GetObject("Menu_New1.Image"), System.Drawing.Image)
        Me.Menu_New1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Menu_New1.Name = "Menu_New1"
        Me.Menu_New1.Size = New System.Drawing.Size(52, 52)
        Me.Menu_New1.Text = "新規作成"
        '
        'Menu_Open1
        '
        Me.Menu_Open1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Menu_Open1.Image = CType(resources.GetObject("Menu_Open1.Image"), System.Drawing.Image)
        Me.Menu_Open1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Menu_Open1.Name = "Menu_Open1"
        Me.Menu_Open1.Size = New System.Drawing.Size(52, 52)
        Me.Menu_Open1.Text = "開く"
        '
        'Menu_Hozon1
        '
        Me.Menu_Hozon1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Menu_Hozon1.Image = CType(resources.GetObject("Menu_Hozon1.Image"), System.Drawing.Image)
        Me.Menu_Hozon1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Menu_Hozon1.Name = "Menu_Hozon1"
        Me.Menu_Hozon1.Size = New System.Drawing.Size(52, 52)
        Me.Menu_Hozon1.Text = "上書き保存"
        '
        'Menu_Insatu1
        '
        Me.Menu_Insatu1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Menu_Insatu1.Image = CType(resources.GetObject("Menu_Insatu1.Image"), System.Drawing.Image)
        Me.Menu_Insatu1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Menu_Insatu1.Name = "Menu_Insatu1"
        Me.Menu_Insatu1.Size = New System.Drawing.Size(52, 52)
        Me.Menu_Insatu1.Text = "印刷"
        '
        'Menu_Map1
        '
        Me.Menu_Map1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Menu_Map1.Image = CType(resources.GetObject("Menu_Map1.Image"), System.Drawing.Image)
        Me.Menu_Map1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Menu_Map1.Name = "Menu_Map1"
        Me.Menu_Map1.Size = New System.Drawing.Size(52, 52)
        Me.Menu_Map1.Text = "地図"
        '
        'Menu_Tel1
        '
        Me.Menu_Tel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Menu_Tel1.Image = CType(resources.GetObject("Menu_Tel1.Image"), System.Drawing.Image)
        Me.Menu_Tel1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Menu_Tel1.Name = "Menu_Tel1"
        Me.Menu_Tel1.Size = New System.Drawing.Size(52, 52)
        Me.Menu_Tel1.Text = "電話帳"
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.TabPage1)
        Me.SSTab1.Controls.Add(Me.TabPage2)
        Me.SSTab1.Location = New System.Drawing.Point(727, 84)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(289, 630)
        Me.SSTab1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.TextAdd2)
        Me.TabPage1.Controls.Add(Me.ComboTiku)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.TextBango)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.TextSimei)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.TextKana)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.TextPost)
        Me.TabPage1.Controls.Add(Me.TextAdd1)
        Me.TabPage1.Controls.Add(Me.TextTel)
        Me.TabPage1.Controls.Add(Me.TextKtai)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.TextKazk1)
        Me.TabPage1.Controls.Add(Me.TextKazk2)
        Me.TabPage1.Controls.Add(Me.TextKazk3)
        Me.TabPage1.Controls.Add(Me.TextKazk4)
        Me.TabPage1.Controls.Add(Me.TextKazk5)
        Me.TabPage1.Controls.Add(Me.TextKazks)
        Me.TabPage1.Controls.Add(Me.TextSyok1)
        Me.TabPage1.Controls.Add(Me.TextSyok2)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.TextSyok3)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(281, 605)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "基本"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label37.Location = New System.Drawing.Point(26, 141)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(33, 11)
        Me.Label37.TabIndex = 68
        Me.Label37.Text = "住所2"
        '
        'TextAdd2
        '
        Me.TextAdd2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextAdd2.Location = New System.Drawing.Point(65, 138)
        Me.TextAdd2.Name = "TextAdd2"
        Me.TextAdd2.ReadOnly = True
        Me.TextAdd2.Size = New System.Drawing.Size(205, 18)
        Me.TextAdd2.TabIndex = 11
        '
        'ComboTiku
        '
        Me.ComboTiku.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboTiku.FormattingEnabled = True
        Me.ComboTiku.Location = New System.Drawing.Point(65, 379)
        Me.ComboTiku.Name = "ComboTiku"
        Me.ComboTiku.Size = New System.Drawing.Size(196, 19)
        Me.ComboTiku.TabIndex = 23
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label17.Location = New System.Drawing.Point(32, 382)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 11)
        Me.Label17.TabIndex = 35
        Me.Label17.Text = "地区"
        '
        'TextBango
        '
        Me.TextBango.Location = New System.Drawing.Point(65, 19)
        Me.TextBango.Name = "TextBango"
        Me.TextBango.ReadOnly = True
        Me.TextBango.Size = New System.Drawing.Size(54, 18)
        Me.TextBango.TabIndex = 67
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label32.Location = New System.Drawing.Point(32, 22)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(27, 11)
        Me.Label32.TabIndex = 52
        Me.Label32.Text = "番号"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label2.Location = New System.Drawing.Point(32, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 11)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "氏名"
        '
        'TextSimei
        '
        Me.TextSimei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextSimei.Location = New System.Drawing.Point(65, 43)
        Me.TextSimei.Name = "TextSimei"
        Me.TextSimei.ReadOnly = True
        Me.TextSimei.Size = New System.Drawing.Size(205, 18)
        Me.TextSimei.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label4.Location = New System.Drawing.Point(10, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 11)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "郵便番号"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label3.Location = New System.Drawing.Point(17, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 11)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "フリガナ"
        '
        'TextKana
        '
        Me.TextKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.TextKana.Location = New System.Drawing.Point(65, 67)
        Me.TextKana.Name = "TextKana"
        Me.TextKana.ReadOnly = True
        Me.TextKana.Size = New System.Drawing.Size(205, 18)
        Me.TextKana.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label5.Location = New System.Drawing.Point(26, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 11)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "住所1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label6.Location = New System.Drawing.Point(10, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 11)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "電話番号"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label7.Location = New System.Drawing.Point(155, 165)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 11)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "携帯"
        '
        'TextPost
        '
        Me.TextPost.Location = New System.Drawing.Point(65, 91)
        Me.TextPost.Name = "TextPost"
        Me.TextPost.ReadOnly = True
        Me.TextPost.Size = New System.Drawing.Size(56, 18)
        Me.TextPost.TabIndex = 9
        '
        'TextAdd1
        '
        Me.TextAdd1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextAdd1.Location = New System.Drawing.Point(65, 114)
        Me.TextAdd1.Name = "TextAdd1"
        Me.TextAdd1.ReadOnly = True
        Me.TextAdd1.Size = New System.Drawing.Size(205, 18)
        Me.TextAdd1.TabIndex = 10
        '
        'TextTel
        '
        Me.TextTel.Location = New System.Drawing.Point(65, 162)
        Me.TextTel.Name = "TextTel"
        Me.TextTel.ReadOnly = True
        Me.TextTel.Size = New System.Drawing.Size(84, 18)
        Me.TextTel.TabIndex = 12
        '
        'TextKtai
        '
        Me.TextKtai.Location = New System.Drawing.Point(186, 162)
        Me.TextKtai.Name = "TextKtai"
        Me.TextKtai.ReadOnly = True
        Me.TextKtai.Size = New System.Drawing.Size(84, 18)
        Me.TextKtai.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label8.Location = New System.Drawing.Point(26, 189)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 11)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "家族1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label9.Location = New System.Drawing.Point(26, 213)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 11)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "家族2"
        '
        'TextKazk1
        '
        Me.TextKazk1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextKazk1.Location = New System.Drawing.Point(65, 187)
        Me.TextKazk1.Name = "TextKazk1"
        Me.TextKazk1.ReadOnly = True
        Me.TextKazk1.Size = New System.Drawing.Size(60, 18)
        Me.TextKazk1.TabIndex = 14
        '
        'TextKazk2
        '
        Me.TextKazk2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextKazk2.Location = New System.Drawing.Point(65, 210)
        Me.TextKazk2.Name = "TextKazk2"
        Me.TextKazk2.ReadOnly = True
        Me.TextKazk2.Size = New System.Drawing.Size(60, 18)
        Me.TextKazk2.TabIndex = 15
        '
        'TextKazk3
        '
        Me.TextKazk3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextKazk3.Location = New System.Drawing.Point(65, 234)
        Me.TextKazk3.Name = "TextKazk3"
        Me.TextKazk3.ReadOnly = True
        Me.TextKazk3.Size = New System.Drawing.Size(60, 18)
        Me.TextKazk3.TabIndex = 16
        '
        'TextKazk4
        '
        Me.TextKazk4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextKazk4.Location = New System.Drawing.Point(65, 258)
        Me.TextKazk4.Name = "TextKazk4"
        Me.TextKazk4.ReadOnly = True
        Me.TextKazk4.Size = New System.Drawing.Size(60, 18)
        Me.TextKazk4.TabIndex = 17
        '
        'TextKazk5
        '
        Me.TextKazk5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextKazk5.Location = New System.Drawing.Point(65, 283)
        Me.TextKazk5.Name = "TextKazk5"
        Me.TextKazk5.ReadOnly = True
        Me.TextKazk5.Size = New System.Drawing.Size(60, 18)
        Me.TextKazk5.TabIndex = 18
        '
        'TextKazks
        '
        Me.TextKazks.Location = New System.Drawing.Point(201, 284)
        Me.TextKazks.Name = "TextKazks"
        Me.TextKazks.ReadOnly = True
        Me.TextKazks.Size = New System.Drawing.Size(60, 18)
        Me.TextKazks.TabIndex = 19
        '
        'TextSyok1
        '
        Me.TextSyok1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextSyok1.Location = New System.Drawing.Point(65, 307)
        Me.TextSyok1.Name = "TextSyok1"
        Me.TextSyok1.ReadOnly = True
        Me.TextSyok1.Size = New System.Drawing.Size(60, 18)
        Me.TextSyok1.TabIndex = 20
        '
        'TextSyok2
        '
        Me.TextSyok2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextSyok2.Location = New System.Drawing.Point(65, 331)
        Me.TextSyok2.Name = "TextSyok2"
        Me.TextSyok2.ReadOnly = True
        Me.TextSyok2.Size = New System.Drawing.Size(60, 18)
        Me.TextSyok2.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label10.Location = New System.Drawing.Point(26, 237)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 11)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "家族3"
        '
        'TextSyok3
        '
        Me.TextSyok3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextSyok3.Location = New System.Drawing.Point(65, 355)
        Me.TextSyok3.Name = "TextSyok3"
        Me.TextSyok3.ReadOnly = True
        Me.TextSyok3.Size = New System.Drawing.Size(60, 18)
        Me.TextSyok3.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label11.Location = New System.Drawing.Point(26, 261)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 11)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "家族4"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label12.Location = New System.Drawing.Point(26, 287)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 11)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "家族5"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label16.Location = New System.Drawing.Point(15, 358)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 11)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "紹介者3"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label13.Location = New System.Drawing.Point(155, 287)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 11)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "家族数"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label15.Location = New System.Drawing.Point(15, 334)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 11)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "紹介者2"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label14.Location = New System.Drawing.Point(15, 310)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 11)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "紹介者1"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.TabPage2.Controls.Add(Me.TextBango1)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.TextSimei1)
        Me.TabPage2.Controls.Add(Me.TextUpddate)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.TextAdddate)
        Me.TabPage2.Controls.Add(Me.TextGrp1)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.CheckMk5)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.CheckMk4)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.CheckMk3)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.CheckMk2)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.CheckMk1)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.TextBiko)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.TextSyum)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.TextMail)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.TextGrp3)
        Me.TabPage2.Controls.Add(Me.TextGrp2)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(281, 605)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "拡張"
        '
        'TextBango1
        '
        Me.TextBango1.AcceptsReturn = True
        Me.TextBango1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBango1.Location = New System.Drawing.Point(64, 20)
        Me.TextBango1.Name = "TextBango1"
        Me.TextBango1.ReadOnly = True
        Me.TextBango1.Size = New System.Drawing.Size(54, 18)
        Me.TextBango1.TabIndex = 71
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label33.Location = New System.Drawing.Point(31, 23)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(27, 11)
        Me.Label33.TabIndex = 70
        Me.Label33.Text = "番号"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label34.Location = New System.Drawing.Point(31, 47)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(27, 11)
        Me.Label34.TabIndex = 68
        Me.Label34.Text = "氏名"
        '
        'TextSimei1
        '
        Me.TextSimei1.BackColor = System.Drawing.SystemColors.Control
        Me.TextSimei1.Location = New System.Drawing.Point(64, 44)
        Me.TextSimei1.Name = "TextSimei1"
        Me.TextSimei1.ReadOnly = True
        Me.TextSimei1.Size = New System.Drawing.Size(203, 18)
        Me.TextSimei1.TabIndex = 69
        '
        'TextUpddate
        '
        Me.TextUpddate.Location = New System.Drawing.Point(64, 345)
        Me.TextUpddate.Name = "TextUpddate"
        Me.TextUpddate.ReadOnly = True
        Me.TextUpddate.Size = New System.Drawing.Size(60, 18)
        Me.TextUpddate.TabIndex = 66
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label18.Location = New System.Drawing.Point(15, 71)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 11)
        Me.Label18.TabIndex = 38
        Me.Label18.Text = "ｸﾞﾙｰﾌﾟ1"
        '
        'TextAdddate
        '
        Me.TextAdddate.Location = New System.Drawing.Point(64, 321)
        Me.TextAdddate.Name = "TextAdddate"
        Me.TextAdddate.ReadOnly = True
        Me.TextAdddate.Size = New System.Drawing.Size(60, 18)
        Me.TextAdddate.TabIndex = 65
        '
        'TextGrp1
        '
        Me.TextGrp1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextGrp1.Location = New System.Drawing.Point(64, 68)
        Me.TextGrp1.Name = "TextGrp1"
        Me.TextGrp1.ReadOnly = True
        Me.TextGrp1.Size = New System.Drawing.Size(203, 18)
        Me.TextGrp1.TabIndex = 37
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label19.Location = New System.Drawing.Point(15, 95)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(43, 11)
        Me.Label19.TabIndex = 39
        Me.Label19.Text = "ｸﾞﾙｰﾌﾟ2"
        '
        'CheckMk5
        '
        Me.CheckMk5.AutoSize = True
        Me.CheckMk5.Location = New System.Drawing.Point(64, 301)
        Me.CheckMk5.Name = "CheckMk5"
        Me.CheckMk5.Size = New System.Drawing.Size(15, 14)
        Me.CheckMk5.TabIndex = 63
        Me.CheckMk5.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label20.Location = New System.Drawing.Point(15, 119)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 11)
        Me.Label20.TabIndex = 40
        Me.Label20.Text = "ｸﾞﾙｰﾌﾟ3"
        '
        'CheckMk4
        '
        Me.CheckMk4.AutoSize = True
        Me.CheckMk4.Location = New System.Drawing.Point(64, 283)
        Me.CheckMk4.Name = "CheckMk4"
        Me.CheckMk4.Size = New System.Drawing.Size(15, 14)
        Me.CheckMk4.TabIndex = 62
        Me.CheckMk4.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label21.Location = New System.Drawing.Point(23, 143)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 11)
        Me.Label21.TabIndex = 41
        Me.Label21.Text = "メール"
        '
        'CheckMk3
        '
        Me.CheckMk3.AutoSize = True
        Me.CheckMk3.Location = New System.Drawing.Point(64, 263)
        Me.CheckMk3.Name = "CheckMk3"
        Me.CheckMk3.Size = New System.Drawing.Size(15, 14)
        Me.CheckMk3.TabIndex = 61
        Me.CheckMk3.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label22.Location = New System.Drawing.Point(31, 167)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(27, 11)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "趣味"
        '
        'CheckMk2
        '
        Me.CheckMk2.AutoSize = True
        Me.CheckMk2.Location = New System.Drawing.Point(64, 243)
        Me.CheckMk2.Name = "CheckMk2"
        Me.CheckMk2.Size = New System.Drawing.Size(15, 14)
        Me.CheckMk2.TabIndex = 60
        Me.CheckMk2.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label23.Location = New System.Drawing.Point(31, 191)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 11)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "備考"
        '
        'CheckMk1
        '
        Me.CheckMk1.AutoSize = True
        Me.CheckMk1.Location = New System.Drawing.Point(64, 223)
        Me.CheckMk1.Name = "CheckMk1"
        Me.CheckMk1.Size = New System.Drawing.Size(15, 14)
        Me.CheckMk1.TabIndex = 59
        Me.CheckMk1.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label24.Location = New System.Drawing.Point(17, 226)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 11)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "マーク1"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label25.Location = New System.Drawing.Point(17, 246)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 11)
        Me.Label25.TabIndex = 45
        Me.Label25.Text = "マーク2"
        '
        'TextBiko
        '
        Me.TextBiko.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextBiko.Location = New System.Drawing.Point(64, 188)
        Me.TextBiko.Name = "TextBiko"
        Me.TextBiko.ReadOnly = True
        Me.TextBiko.Size = New System.Drawing.Size(203, 18)
        Me.TextBiko.TabIndex = 57
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label26.Location = New System.Drawing.Point(17, 264)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 11)
        Me.Label26.TabIndex = 46
        Me.Label26.Text = "マーク3"
        '
        'TextSyum
        '
        Me.TextSyum.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextSyum.Location = New System.Drawing.Point(64, 164)
        Me.TextSyum.Name = "TextSyum"
        Me.TextSyum.ReadOnly = True
        Me.TextSyum.Size = New System.Drawing.Size(203, 18)
        Me.TextSyum.TabIndex = 56
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label27.Location = New System.Drawing.Point(17, 284)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 11)
        Me.Label27.TabIndex = 47
        Me.Label27.Text = "マーク4"
        '
        'TextMail
        '
        Me.TextMail.Location = New System.Drawing.Point(64, 140)
        Me.TextMail.Name = "TextMail"
        Me.TextMail.ReadOnly = True
        Me.TextMail.Size = New System.Drawing.Size(203, 18)
        Me.TextMail.TabIndex = 55
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label28.Location = New System.Drawing.Point(17, 302)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(41, 11)
        Me.Label28.TabIndex = 48
        Me.Label28.Text = "マーク5"
        '
        'TextGrp3
        '
        Me.TextGrp3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextGrp3.Location = New System.Drawing.Point(64, 116)
        Me.TextGrp3.Name = "TextGrp3"
        Me.TextGrp3.ReadOnly = True
        Me.TextGrp3.Size = New System.Drawing.Size(203, 18)
        Me.TextGrp3.TabIndex = 54
        '
        'TextGrp2
        '
        Me.TextGrp2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextGrp2.Location = New System.Drawing.Point(64, 92)
        Me.TextGrp2.Name = "TextGrp2"
        Me.TextGrp2.ReadOnly = True
        Me.TextGrp2.Size = New System.Drawing.Size(203, 18)
        Me.TextGrp2.TabIndex = 53
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label30.Location = New System.Drawing.Point(20, 324)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(38, 11)
        Me.Label30.TabIndex = 50
        Me.Label30.Text = "登録日"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label31.Location = New System.Drawing.Point(20, 348)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(38, 11)
        Me.Label31.TabIndex = 51
        Me.Label31.Text = "変更日"
        '
        'Cmd_Srch
        '
        Me.Cmd_Srch.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_Srch.Location = New System.Drawing.Point(170, 84)
        Me.Cmd_Srch.Name = "Cmd_Srch"
        Me.Cmd_Srch.Size = New System.Drawing.Size(48, 19)
        Me.Cmd_Srch.TabIndex = 12
        Me.Cmd_Srch.Text = "検索"
        Me.Cmd_Srch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Srch.UseVisualStyleBackColor = True
        '
        'Cbo_Tik
        '
        Me.Cbo_Tik.FormattingEnabled = True
        Me.Cbo_Tik.Location = New System.Drawing.Point(61, 84)
        Me.Cbo_Tik.Name = "Cbo_Tik"
        Me.Cbo_Tik.Size = New System.Drawing.Size(103, 19)
        Me.Cbo_Tik.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(28, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 11)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "地区"
        '
        'Timer1
        '
        Me.Timer1.Interval = 600
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Face1, Me.Menu_Face0, Me.Menu_Dan, Me.Menu_Danms, Me.Menu_s1, Me.Menu_Del, Me.Menu_Del_L, Me.Menu_Del_R, Me.Menu_s2, Me.Menu_Men1, Me.Menu_Men2, Me.Menu_Men3})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(137, 236)
        '
        'Menu_Face1
        '
        Me.Menu_Face1.Name = "Menu_Face1"
        Me.Menu_Face1.Size = New System.Drawing.Size(136, 22)
        Me.Menu_Face1.Text = "フェイス＋"
        '
        'Menu_Face0
        '
        Me.Menu_Face0.Name = "Menu_Face0"
        Me.Menu_Face0.Size = New System.Drawing.Size(136, 22)
        Me.Menu_Face0.Text = "フェイス－"
        '
        'Menu_Dan
        '
        Me.Menu_Dan.Name = "Menu_Dan"
        Me.Menu_Dan.Size = New System.Drawing.Size(136, 22)
        Me.Menu_Dan.Text = "積段＋"
        '
        'Menu_Danms
        '
        Me.Menu_Danms.Name = "Menu_Danms"
        Me.Menu_Danms.Size = New System.Drawing.Size(136, 22)
        Me.Menu_Danms.Text = "積段－"
        '
        'Menu_s1
        '
        Me.Menu_s1.Name = "Menu_s1"
        Me.Menu_s1.Size = New System.Drawing.Size(133, 6)
        '
        'Menu_Del
        '
        Me.Menu_Del.Name = "Menu_Del"
        Me.Menu_Del.Size = New System.Drawing.Size(136, 22)
        Me.Menu_Del.Text = "削除"
        '
        'Menu_Del_L
        '
        Me.Menu_Del_L.Name = "Menu_Del_L"
        Me.Menu_Del_L.Size = New System.Drawing.Size(136, 22)
        Me.Menu_Del_L.Text = "削除左"
        '
        'Menu_Del_R
        '
        Me.Menu_Del_R.Name = "Menu_Del_R"
        Me.Menu_Del_R.Size = New System.Drawing.Size(136, 22)
        Me.Menu_Del_R.Text = "削除右"
        '
        'Menu_s2
        '
        Me.Menu_s2.Name = "Menu_s2"
        Me.Menu_s2.Size = New System.Drawing.Size(133, 6)
        '
        'Menu_Men1
        '
        Me.Menu_Men1.Name = "Menu_Men1"
        Me.Menu_Men1.Size = New System.Drawing.Size(136, 22)
        Me.Menu_Men1.Text = "横-陳列"
        '
        'Menu_Men2
        '
        Me.Menu_Men2.Name = "Menu_Men2"
        Me.Menu_Men2.Size = New System.Drawing.Size(136, 22)
        Me.Menu_Men2.Text = "縦-陳列"
        '
        'Menu_Men3
        '
        Me.Menu_Men3.Name = "Menu_Men3"
        Me.Menu_Men3.Size = New System.Drawing.Size(136, 22)
        Me.Menu_Men3.Text = "奥-陳列"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 707)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 20)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 60000
        '
        'Column101
        '
        Me.Column101.HeaderText = "ｶﾅ"
        Me.Column101.MinimumWidth = 51
        Me.Column101.Name = "Column101"
        Me.Column101.ReadOnly = True
        Me.Column101.Width = 51
        '
        'Column102
        '
        Me.Column102.HeaderText = "ｺｰﾄﾞ"
        Me.Column102.Name = "Column102"
        Me.Column102.ReadOnly = True
        Me.Column102.Width = 51
        '
        'Column103
        '
        Me.Column103.HeaderText = "製品名"
        Me.Column103.Name = "Column103"
        Me.Column103.ReadOnly = True
        Me.Column103.Width = 250
        '
        'Column104
        '
        Me.Column104.HeaderText = "得意先"
        Me.Column104.Name = "Column104"
        Me.Column104.ReadOnly = True
        Me.Column104.Width = 135
        '
        'Column105
        '
        Me.Column105.HeaderText = "10/11"
        Me.Column105.Name = "Column105"
        Me.Column105.Width = 48
        '
        'Column106
        '
        Me.Column106.HeaderText = "10/12"
        Me.Column106.Name = "Column106"
        Me.Column106.Width = 48
        '
        'Column107
        '
        Me.Column107.HeaderText = "10/13"
        Me.Column107.Name = "Column107"
        Me.Column107.Width = 48
        '
        'Column108
        '
        Me.Column108.HeaderText = "10/14"
        Me.Column108.Name = "Column108"
        Me.Column108.Width = 48
        '
        'Column109
        '
        Me.Column109.HeaderText = "10/15"
        Me.Column109.Name = "Column109"
        Me.Column109.Width = 48
        '
        'Column110
        '
        Me.Column110.HeaderText = "10/16"
        Me.Column110.Name = "Column110"
        Me.Column110.Width = 48
        '
        'Column111
        '
        Me.Column111.HeaderText = "10/17"
        Me.Column111.Name = "Column111"
        Me.Column111.Width = 48
        '
        'Column112
        '
        Me.Column112.HeaderText = "10/18"
        Me.Column112.Name = "Column112"
        Me.Column112.Width = 48
        '
        'Column113
        '
        Me.Column113.HeaderText = "10/19"
        Me.Column113.Name = "Column113"
        Me.Column113.Width = 48
        '
        'Column114
        '
        Me.Column114.HeaderText = "10/20"
        Me.Column114.Name = "Column114"
        Me.Column114.Width = 48
        '
        'Column115
        '
        Me.Column115.HeaderText = "10/21"
        Me.Column115.Name = "Column115"
        Me.Column115.Width = 48
        '
        'Column116
        '
        Me.Column116.HeaderText = "10/22"
        Me.Column116.Name = "Column116"
        Me.Column116.Width = 48
        '
        'Column117
        '
        Me.Column117.HeaderText = "10/23"
        Me.Column117.Name = "Column117"
        Me.Column117.Width = 48
        '
        'Column118
        '
        Me.Column118.HeaderText = "10/24"
        Me.Column118.Name = "Column118"
        Me.Column118.Width = 48
        '
        'Column119
        '
        Me.Column119.HeaderText = "合計"
        Me.Column119.Name = "Column119"
        Me.Column119.ReadOnly = True
        Me.Column119.Width = 48
        '
        'TextSrch1
        '
        Me.TextSrch1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextSrch1.Location = New System.Drawing.Point(269, 84)
        Me.TextSrch1.Name = "TextSrch1"
        Me.TextSrch1.Size = New System.Drawing.Size(100, 18)
        Me.TextSrch1.TabIndex = 38
        '
        'Cmd_Srch1
        '
        Me.Cmd_Srch1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_Srch1.Location = New System.Drawing.Point(375, 83)
        Me.Cmd_Srch1.Name = "Cmd_Srch1"
        Me.Cmd_Srch1.Size = New System.Drawing.Size(48, 19)
        Me.Cmd_Srch1.TabIndex = 39
        Me.Cmd_Srch1.Text = "検索"
        Me.Cmd_Srch1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Srch1.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label35.Location = New System.Drawing.Point(236, 87)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(27, 11)
        Me.Label35.TabIndex = 40
        Me.Label35.Text = "氏名"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label36.Location = New System.Drawing.Point(436, 87)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(27, 11)
        Me.Label36.TabIndex = 43
        Me.Label36.Text = "住所"
        '
        'Cmd_Srch2
        '
        Me.Cmd_Srch2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_Srch2.Location = New System.Drawing.Point(575, 83)
        Me.Cmd_Srch2.Name = "Cmd_Srch2"
        Me.Cmd_Srch2.Size = New System.Drawing.Size(48, 19)
        Me.Cmd_Srch2.TabIndex = 42
        Me.Cmd_Srch2.Text = "検索"
        Me.Cmd_Srch2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Srch2.UseVisualStyleBackColor = True
        '
        'TextSrch2
        '
        Me.TextSrch2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextSrch2.Location = New System.Drawing.Point(469, 84)
        Me.TextSrch2.Name = "TextSrch2"
        Me.TextSrch2.Size = New System.Drawing.Size(100, 18)
        Me.TextSrch2.TabIndex = 41
        '
        'DataGridViewEx1
        '
        Me.DataGridViewEx1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewEx1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column30, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17, Me.Column18, Me.Column19, Me.Column20, Me.Column21, Me.Column22, Me.Column23, Me.Column24, Me.Column25, Me.Column26, Me.Column27, Me.Column29, Me.Column28})
        Me.DataGridViewEx1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridViewEx1.Location = New System.Drawing.Point(4, 109)
        Me.DataGridViewEx1.Name = "DataGridViewEx1"
        Me.DataGridViewEx1.RowTemplate.Height = 20
        Me.DataGridViewEx1.Size = New System.Drawing.Size(717, 594)
        Me.DataGridViewEx1.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "氏名"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 80
        '
        'Column2
        '
        Me.Column2.HeaderText = "カナ"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 120
        '
        'Column3
        '
        Me.Column3.HeaderText = "〒"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 56
        '
        'Column4
        '
        Me.Column4.HeaderText = "住所1"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 150
        '
        'Column30
        '
        Me.Column30.HeaderText = "住所2"
        Me.Column30.Name = "Column30"
        Me.Column30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        Me.Column5.HeaderText = "電話番号"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 84
        '
        'Column6
        '
        Me.Column6.HeaderText = "携帯番号"
        Me.Column6.Name = "Column6"
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 84
        '
        'Column7
        '
        Me.Column7.HeaderText = "家族1"
        Me.Column7.Name = "Column7"
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 60
        '
        'Column8
        '
        Me.Column8.HeaderText = "家族2"
        Me.Column8.Name = "Column8"
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 60
        '
        'Column9
        '
        Me.Column9.HeaderText = "家族3"
        Me.Column9.Name = "Column9"
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 60
        '
        'Column10
        '
        Me.Column10.HeaderText = "家族4"
        Me.Column10.Name = "Column10"
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 60
        '
        'Column11
        '
        Me.Column11.HeaderText = "家族5"
        Me.Column11.Name = "Column11"
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 60
        '
        'Column12
        '
        Me.Column12.HeaderText = "家族数"
        Me.Column12.Name = "Column12"
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Width = 60
        '
        'Column13
        '
        Me.Column13.HeaderText = "紹介者1"
        Me.Column13.Name = "Column13"
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.Width = 60
        '
        'Column14
        '
        Me.Column14.HeaderText = "紹介者2"
        Me.Column14.Name = "Column14"
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.Width = 60
        '
        'Column15
        '
        Me.Column15.HeaderText = "紹介者3"
        Me.Column15.Name = "Column15"
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column15.Width = 60
        '
        'Column16
        '
        Me.Column16.HeaderText = "地区"
        Me.Column16.Name = "Column16"
        Me.Column16.Width = 150
        '
        'Column17
        '
        Me.Column17.HeaderText = "ｸﾞﾙｰﾌﾟ1"
        Me.Column17.Name = "Column17"
        Me.Column17.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column17.Width = 60
        '
        'Column18
        '
        Me.Column18.HeaderText = "ｸﾞﾙｰﾌﾟ2"
        Me.Column18.Name = "Column18"
        Me.Column18.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column18.Width = 60
        '
        'Column19
        '
        Me.Column19.HeaderText = "ｸﾞﾙｰﾌﾟ3"
        Me.Column19.Name = "Column19"
        Me.Column19.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column19.Width = 60
        '
        'Column20
        '
        Me.Column20.HeaderText = "メール"
        Me.Column20.Name = "Column20"
        Me.Column20.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column21
        '
        Me.Column21.HeaderText = "趣味"
        Me.Column21.Name = "Column21"
        Me.Column21.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column22
        '
        Me.Column22.HeaderText = "備考"
        Me.Column22.Name = "Column22"
        Me.Column22.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column23
        '
        Me.Column23.HeaderText = "マーク1"
        Me.Column23.Name = "Column23"
        Me.Column23.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column23.Width = 50
        '
        'Column24
        '
        Me.Column24.HeaderText = "マーク2"
        Me.Column24.Name = "Column24"
        Me.Column24.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column24.Width = 50
        '
        'Column25
        '
        Me.Column25.HeaderText = "マーク3"
        Me.Column25.Name = "Column25"
        Me.Column25.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column25.Width = 50
        '
        'Column26
        '
        Me.Column26.HeaderText = "マーク4"
        Me.Column26.Name = "Column26"
        Me.Column26.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column26.Width = 50
        '
        'Column27
        '
        Me.Column27.HeaderText = "マーク5"
        Me.Column27.Name = "Column27"
        Me.Column27.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column27.Width = 50
        '
        'Column29
        '
        Me.Column29.HeaderText = "番号"
        Me.Column29.Name = "Column29"
        Me.Column29.ReadOnly = True
        Me.Column29.Width = 60
        '
        'Column28
        '
        Me.Column28.HeaderText = "削除"
        Me.Column28.Name = "Column28"
        Me.Column28.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column28.Width = 50
        '
        'Form2_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 657)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Cmd_Srch2)
        Me.Controls.Add(Me.TextSrch2)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Cmd_Srch1)
        Me.Controls.Add(Me.TextSrch1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGridViewEx1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Cbo_Tik)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Cmd_Srch)
        Me.Controls.Add(Me.SSTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form2_Main"
        Me.Text = "選挙ｎ＠ｖｉ（未読込み）"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SSTab1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataGridViewEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
