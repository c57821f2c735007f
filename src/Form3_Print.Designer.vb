<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3_Print
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Cmd_End As System.Windows.Forms.Button
    Friend WithEvents Cmd_PRT As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Tab1 As System.Windows.Forms.TabPage
    Friend WithEvents Tab3 As System.Windows.Forms.TabPage
    Friend WithEvents GrpHyo As System.Windows.Forms.GroupBox
    Friend WithEvents Opt_Zu3 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_Zu2 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_Zu1 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_Zu0 As System.Windows.Forms.RadioButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Pic1 As System.Windows.Forms.Panel
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents Shape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Pic1_Base As System.Windows.Forms.Panel
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Timer_Paint As System.Windows.Forms.Timer
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Cmd_9wa As System.Windows.Forms.Button
    Friend WithEvents Cmd_9ra As System.Windows.Forms.Button
    Friend WithEvents Cmd_8ya As System.Windows.Forms.Button
    Friend WithEvents Cmd_7ma As System.Windows.Forms.Button
    Friend WithEvents Cmd_6ha As System.Windows.Forms.Button
    Friend WithEvents Cmd_5na As System.Windows.Forms.Button
    Friend WithEvents Cmd_4ta As System.Windows.Forms.Button
    Friend WithEvents Cmd_3sa As System.Windows.Forms.Button
    Friend WithEvents Cmd_2ka As System.Windows.Forms.Button
    Friend WithEvents Cmd_1a As System.Windows.Forms.Button
    Friend WithEvents ListBox_aiu As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Opt_P1 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_P2 As System.Windows.Forms.RadioButton
    Friend WithEvents TextEnd As System.Windows.Forms.TextBox
    Friend WithEvents TextSta As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Opt_M5 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_M4 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_M3 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_M2 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_M1 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_P3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnInit As System.Windows.Forms.Button
    Friend WithEvents Opt_Zu4 As System.Windows.Forms.RadioButton
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents Pic2 As System.Windows.Forms.Panel
    Friend WithEvents Viewer1 As DataDynamics.ActiveReports.Viewer.Viewer
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Cmd_PV As System.Windows.Forms.Button
    Friend WithEvents Opt_Zu6 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_Zu5 As System.Windows.Forms.RadioButton
    Friend WithEvents Cbo_Tik As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Tab2 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Vsc_MrgY As System.Windows.Forms.VScrollBar
    Friend WithEvents Txt_MrgY As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Vsc_MrgX As System.Windows.Forms.VScrollBar
    Friend WithEvents Txt_MrgX As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Vsc_Pitch As System.Windows.Forms.VScrollBar
    Friend WithEvents Txt_Pitch As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_Font As System.Windows.Forms.TextBox
    Friend WithEvents btnSyosiki As System.Windows.Forms.Button
    Friend WithEvents Opt_Zu7 As System.Windows.Forms.RadioButton
    Friend WithEvents Cbo_Label As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CheckAte1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAte2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3_Print))
        Me.Cmd_End = New System.Windows.Forms.Button
        Me.Cmd_PRT = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.Tab1 = New System.Windows.Forms.TabPage
        Me.btnInit = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Cbo_Tik = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Opt_M5 = New System.Windows.Forms.RadioButton
        Me.Opt_M4 = New System.Windows.Forms.RadioButton
        Me.Opt_M3 = New System.Windows.Forms.RadioButton
        Me.Opt_M2 = New System.Windows.Forms.RadioButton
        Me.Opt_M1 = New System.Windows.Forms.RadioButton
        Me.Opt_P3 = New System.Windows.Forms.RadioButton
        Me.Opt_P1 = New System.Windows.Forms.RadioButton
        Me.Opt_P2 = New System.Windows.Forms.RadioButton
        Me.TextEnd = New System.Windows.Forms.TextBox
        Me.TextSta = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GrpHyo = New System.Windows.Forms.GroupBox
        Me.Opt_Zu7 = New System.Windows.Forms.RadioButton
        Me.Opt_Zu6 = New System.Windows.Forms.RadioButton
        Me.Opt_Zu5 = New System.Windows.Forms.RadioButton
        Me.Opt_Zu4 = New System.Windows.Forms.RadioButton
        Me.Opt_Zu3 = New System.Windows.Forms.RadioButton
        Me.Opt_Zu2 = New System.Windows.Forms.RadioButton
        Me.Opt_Zu1 = New System.Windows.Forms.RadioButton
        Me.Opt_Zu0 = New System.Windows.Forms.RadioButton
        Me.Tab2 = New System.Windows.Forms.TabPage
        Me.CheckAte2 = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CheckAte1 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Cbo_Label = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Vsc_MrgY = New System.Windows.Forms.VScrollBar
        Me.Txt_MrgY = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Vsc_MrgX = New System.Windows.Forms.VScrollBar
        Me.Txt_MrgX = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Vsc_Pitch = New System.Windows.Forms.VScrollBar
        Me.Txt_Pitch = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Txt_Font = New System.Windows.Forms.TextBox
        Me.btnSyosiki = New System.Windows.Forms.Button
        Me.Tab3 = New System.Windows.Forms.TabPage
        Me.ListBox_aiu = New System.Windows.Forms.ListBox
        Me.Cmd_9wa = New System.Windows.Forms.Button
        Me.Cmd_9ra = New System.Windows.Forms.Button
        Me.Cmd_8ya = New System.Windows.Forms.Button
        Me.Cmd_7ma = New System.Windows.Forms.Button
        Me.Cmd_6ha = New System.Windows.Forms.Button
        Me.Cmd_5na = New System.Windows.Forms.Button
        Me.Cmd_4ta = New System.Windows.Forms.Button
        Me.Cmd_3sa = New System.Windows.Forms.Button
        Me.Cmd_2ka = New System.Windows.Forms.Button
        Me.Cmd_1a = New System.Windows.Forms.Button
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Pic1 = New System.Windows.Forms.Panel
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Shape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.Pic1_Base = New System.Windows.Forms.Panel
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.Timer_Paint = New System.Windows.Forms.Timer(Me.components)
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl
        Me.Pic2 = New System.Windows.Forms.Panel
        Me.Viewer1 = New DataDynamics.ActiveReports.Viewer.Viewer
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Cmd_PV = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.Tab1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GrpHyo.SuspendLayout()
        Me.Tab2.SuspendLayout()
        Me.Tab3.SuspendLayout()
        Me.Pic1.SuspendLayout()
        Me.Pic1_Base.SuspendLayout()
        Me.Pic2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cmd_End
        '
        Me.Cmd_End.Image = CType(resources.GetObject("Cmd_End.Image"), System.Drawing.Image)
        Me.Cmd_End.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_End.Location = New System.Drawing.Point(900, 3)
        Me.Cmd_End.Name = "Cmd_End"
        Me.Cmd_End.Size = New System.Drawing.Size(69, 37)
        Me.Cmd_End.TabIndex = 0
        Me.Cmd_End.Text = "更新・戻る"
        Me.Cmd_End.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_End.UseVisualStyleBackColor = True
        '
        'Cmd_PRT
        '
        Me.Cmd_PRT.Image = CType(resources.GetObject("Cmd_PRT.Image"), System.Drawing.Image)
        Me.Cmd_PRT.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_PRT.Location = New System.Drawing.Point(792, 3)
        Me.Cmd_PRT.Name = "Cmd_PRT"
        Me.Cmd_PRT.Size = New System.Drawing.Size(56, 37)
        Me.Cmd_PRT.TabIndex = 2
        Me.Cmd_PRT.Text = "印刷"
        Me.Cmd_PRT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_PRT.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Tab1)
        Me.TabControl1.Controls.Add(Me.Tab2)
        Me.TabControl1.Controls.Add(Me.Tab3)
        Me.TabControl1.Location = New System.Drawing.Point(725, 46)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(289, 556)
        Me.TabControl1.TabIndex = 2
        '
        'Tab1
        '
        Me.Tab1.Controls.Add(Me.btnInit)
        Me.Tab1.Controls.Add(Me.GroupBox2)
        Me.Tab1.Controls.Add(Me.GrpHyo)
        Me.Tab1.Location = New System.Drawing.Point(4, 21)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab1.Size = New System.Drawing.Size(281, 531)
        Me.Tab1.TabIndex = 0
        Me.Tab1.Text = "用紙"
        Me.Tab1.UseVisualStyleBackColor = True
        '
        'btnInit
        '
        Me.btnInit.Location = New System.Drawing.Point(211, 3)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(64, 19)
        Me.btnInit.TabIndex = 35
        Me.btnInit.Text = "初期値"
        Me.btnInit.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Cbo_Tik)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Opt_M5)
        Me.GroupBox2.Controls.Add(Me.Opt_M4)
        Me.GroupBox2.Controls.Add(Me.Opt_M3)
        Me.GroupBox2.Controls.Add(Me.Opt_M2)
        Me.GroupBox2.Controls.Add(Me.Opt_M1)
        Me.GroupBox2.Controls.Add(Me.Opt_P3)
        Me.GroupBox2.Controls.Add(Me.Opt_P1)
        Me.GroupBox2.Controls.Add(Me.Opt_P2)
        Me.GroupBox2.Controls.Add(Me.TextEnd)
        Me.GroupBox2.Controls.Add(Me.TextSta)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 224)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(231, 239)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "印刷範囲"
        '
        'Cbo_Tik
        '
        Me.Cbo_Tik.FormattingEnabled = True
        Me.Cbo_Tik.Location = New System.Drawing.Point(87, 171)
        Me.Cbo_Tik.Name = "Cbo_Tik"
        Me.Cbo_Tik.Size = New System.Drawing.Size(103, 19)
        Me.Cbo_Tik.TabIndex = 39
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label3.Location = New System.Drawing.Point(6, 174)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 12)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "地区で選択"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label7.Location = New System.Drawing.Point(6, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 12)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "マークで選択"
        '
        'Opt_M5
        '
        Me.Opt_M5.AutoSize = True
        Me.Opt_M5.Location = New System.Drawing.Point(87, 129)
        Me.Opt_M5.Name = "Opt_M5"
        Me.Opt_M5.Size = New System.Drawing.Size(59, 15)
        Me.Opt_M5.TabIndex = 25
        Me.Opt_M5.Text = "マーク5"
        Me.Opt_M5.UseVisualStyleBackColor = True
        '
        'Opt_M4
        '
        Me.Opt_M4.AutoSize = True
        Me.Opt_M4.Location = New System.Drawing.Point(16, 129)
        Me.Opt_M4.Name = "Opt_M4"
        Me.Opt_M4.Size = New System.Drawing.Size(59, 15)
        Me.Opt_M4.TabIndex = 24
        Me.Opt_M4.Text = "マーク4"
        Me.Opt_M4.UseVisualStyleBackColor = True
        '
        'Opt_M3
        '
        Me.Opt_M3.AutoSize = True
        Me.Opt_M3.Location = New System.Drawing.Point(161, 108)
        Me.Opt_M3.Name = "Opt_M3"
        Me.Opt_M3.Size = New System.Drawing.Size(59, 15)
        Me.Opt_M3.TabIndex = 23
        Me.Opt_M3.Text = "マーク3"
        Me.Opt_M3.UseVisualStyleBackColor = True
        '
        'Opt_M2
        '
        Me.Opt_M2.AutoSize = True
        Me.Opt_M2.Location = New System.Drawing.Point(87, 108)
        Me.Opt_M2.Name = "Opt_M2"
        Me.Opt_M2.Size = New System.Drawing.Size(59, 15)
        Me.Opt_M2.TabIndex = 22
        Me.Opt_M2.Text = "マーク2"
        Me.Opt_M2.UseVisualStyleBackColor = True
        '
        'Opt_M1
        '
        Me.Opt_M1.AutoSize = True
        Me.Opt_M1.Location = New System.Drawing.Point(16, 108)
        Me.Opt_M1.Name = "Opt_M1"
        Me.Opt_M1.Size = New System.Drawing.Size(59, 15)
        Me.Opt_M1.TabIndex = 21
        Me.Opt_M1.Text = "マーク1"
        Me.Opt_M1.UseVisualStyleBackColor = True
        '
        'Opt_P3
        '
        Me.Opt_P3.AutoSize = True
        Me.Opt_P3.Location = New System.Drawing.Point(16, 59)
        Me.Opt_P3.Name = "Opt_P3"
        Me.Opt_P3.Size = New System.Drawing.Size(78, 15)
        Me.Opt_P3.TabIndex = 20
        Me.Opt_P3.Text = "番号の範囲"
        Me.Opt_P3.UseVisualStyleBackColor = True
        '
        'Opt_P1
        '
        Me.Opt_P1.AutoSize = True
        Me.Opt_P1.Location = New System.Drawing.Point(16, 17)
        Me.Opt_P1.Name = "Opt_P1"
        Me.Opt_P1.Size = New System.Drawing.Size(64, 15)
        Me.Opt_P1.TabIndex = 19
        Me.Opt_P1.Text = "現データ"
        Me.Opt_P1.UseVisualStyleBackColor = True
        '
        'Opt_P2
        '
        Me.Opt_P2.AutoSize = True
        Me.Opt_P2.Checked = True
        Me.Opt_P2.Location = New System.Drawing.Point(16, 38)
        Me.Opt_P2.Name = "Opt_P2"
        Me.Opt_P2.Size = New System.Drawing.Size(55, 15)
        Me.Opt_P2.TabIndex = 18
        Me.Opt_P2.TabStop = True
        Me.Opt_P2.Text = "すべて"
        Me.Opt_P2.UseVisualStyleBackColor = True
        '
        'TextEnd
        '
        Me.TextEnd.Location = New System.Drawing.Point(164, 59)
        Me.TextEnd.Name = "TextEnd"
        Me.TextEnd.Size = New System.Drawing.Size(45, 18)
        Me.TextEnd.TabIndex = 17
        '
        'TextSta
        '
        Me.TextSta.Location = New System.Drawing.Point(100, 60)
        Me.TextSta.Name = "TextSta"
        Me.TextSta.Size = New System.Drawing.Size(39, 18)
        Me.TextSta.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(142, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 11)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "～"
        '
        'GrpHyo
        '
        Me.GrpHyo.Controls.Add(Me.Opt_Zu7)
        Me.GrpHyo.Controls.Add(Me.Opt_Zu6)
        Me.GrpHyo.Controls.Add(Me.Opt_Zu5)
        Me.GrpHyo.Controls.Add(Me.Opt_Zu4)
        Me.GrpHyo.Controls.Add(Me.Opt_Zu3)
        Me.GrpHyo.Controls.Add(Me.Opt_Zu2)
        Me.GrpHyo.Controls.Add(Me.Opt_Zu1)
        Me.GrpHyo.Controls.Add(Me.Opt_Zu0)
        Me.GrpHyo.Location = New System.Drawing.Point(17, 28)
        Me.GrpHyo.Name = "GrpHyo"
        Me.GrpHyo.Size = New System.Drawing.Size(231, 136)
        Me.GrpHyo.TabIndex = 0
        Me.GrpHyo.TabStop = False
        Me.GrpHyo.Text = "帳票の種類"
        '
        'Opt_Zu7
        '
        Me.Opt_Zu7.AutoSize = True
        Me.Opt_Zu7.Location = New System.Drawing.Point(120, 78)
        Me.Opt_Zu7.Name = "Opt_Zu7"
        Me.Opt_Zu7.Size = New System.Drawing.Size(85, 15)
        Me.Opt_Zu7.TabIndex = 39
        Me.Opt_Zu7.Text = "ラベルシール"
        Me.Opt_Zu7.UseVisualStyleBackColor = True
        '
        'Opt_Zu6
        '
        Me.Opt_Zu6.AutoSize = True
        Me.Opt_Zu6.Location = New System.Drawing.Point(119, 57)
        Me.Opt_Zu6.Name = "Opt_Zu6"
        Me.Opt_Zu6.Size = New System.Drawing.Size(89, 15)
        Me.Opt_Zu6.TabIndex = 38
        Me.Opt_Zu6.Text = "地区別集計表"
        Me.Opt_Zu6.UseVisualStyleBackColor = True
        '
        'Opt_Zu5
        '
        Me.Opt_Zu5.AutoSize = True
        Me.Opt_Zu5.Location = New System.Drawing.Point(119, 36)
        Me.Opt_Zu5.Name = "Opt_Zu5"
        Me.Opt_Zu5.Size = New System.Drawing.Size(83, 15)
        Me.Opt_Zu5.TabIndex = 37
        Me.Opt_Zu5.Text = "チェックリスト"
        Me.Opt_Zu5.UseVisualStyleBackColor = True
        '
        'Opt_Zu4
        '
        Me.Opt_Zu4.AutoSize = True
        Me.Opt_Zu4.Location = New System.Drawing.Point(119, 17)
        Me.Opt_Zu4.Name = "Opt_Zu4"
        Me.Opt_Zu4.Size = New System.Drawing.Size(67, 15)
        Me.Opt_Zu4.TabIndex = 36
        Me.Opt_Zu4.Text = "名簿一覧"
        Me.Opt_Zu4.UseVisualStyleBackColor = True
        '
        'Opt_Zu3
        '
        Me.Opt_Zu3.AutoSize = True
        Me.Opt_Zu3.Location = New System.Drawing.Point(16, 77)
        Me.Opt_Zu3.Name = "Opt_Zu3"
        Me.Opt_Zu3.Size = New System.Drawing.Size(76, 15)
        Me.Opt_Zu3.TabIndex = 3
        Me.Opt_Zu3.Text = "往復はがき"
        Me.Opt_Zu3.UseVisualStyleBackColor = True
        '
        'Opt_Zu2
        '
        Me.Opt_Zu2.AutoSize = True
        Me.Opt_Zu2.Location = New System.Drawing.Point(16, 57)
        Me.Opt_Zu2.Name = "Opt_Zu2"
        Me.Opt_Zu2.Size = New System.Drawing.Size(86, 15)
        Me.Opt_Zu2.TabIndex = 2
        Me.Opt_Zu2.Text = "長形４号封筒"
        Me.Opt_Zu2.UseVisualStyleBackColor = True
        '
        'Opt_Zu1
        '
        Me.Opt_Zu1.AutoSize = True
        Me.Opt_Zu1.Location = New System.Drawing.Point(16, 36)
        Me.Opt_Zu1.Name = "Opt_Zu1"
        Me.Opt_Zu1.Size = New System.Drawing.Size(86, 15)
        Me.Opt_Zu1.TabIndex = 1
        Me.Opt_Zu1.Text = "長形３号封筒"
        Me.Opt_Zu1.UseVisualStyleBackColor = True
        '
        'Opt_Zu0
        '
        Me.Opt_Zu0.AutoSize = True
        Me.Opt_Zu0.Checked = True
        Me.Opt_Zu0.Location = New System.Drawing.Point(16, 17)
        Me.Opt_Zu0.Name = "Opt_Zu0"
        Me.Opt_Zu0.Size = New System.Drawing.Size(54, 15)
        Me.Opt_Zu0.TabIndex = 0
        Me.Opt_Zu0.TabStop = True
        Me.Opt_Zu0.Text = "はがき"
        Me.Opt_Zu0.UseVisualStyleBackColor = True
        '
        'Tab2
        '
        Me.Tab2.Controls.Add(Me.Label11)
        Me.Tab2.Controls.Add(Me.Label10)
        Me.Tab2.Controls.Add(Me.CheckAte2)
        Me.Tab2.Controls.Add(Me.Label8)
        Me.Tab2.Controls.Add(Me.CheckAte1)
        Me.Tab2.Controls.Add(Me.Label9)
        Me.Tab2.Controls.Add(Me.Cbo_Label)
        Me.Tab2.Controls.Add(Me.Label2)
        Me.Tab2.Controls.Add(Me.Vsc_MrgY)
        Me.Tab2.Controls.Add(Me.Txt_MrgY)
        Me.Tab2.Controls.Add(Me.Label18)
        Me.Tab2.Controls.Add(Me.Vsc_MrgX)
        Me.Tab2.Controls.Add(Me.Txt_MrgX)
        Me.Tab2.Controls.Add(Me.Label5)
        Me.Tab2.Controls.Add(Me.Vsc_Pitch)
        Me.Tab2.Controls.Add(Me.Txt_Pitch)
        Me.Tab2.Controls.Add(Me.Label4)
        Me.Tab2.Controls.Add(Me.Label1)
        Me.Tab2.Controls.Add(Me.Txt_Font)
        Me.Tab2.Controls.Add(Me.btnSyosiki)
        Me.Tab2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Tab2.Location = New System.Drawing.Point(4, 21)
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Size = New System.Drawing.Size(281, 531)
        Me.Tab2.TabIndex = 2
        Me.Tab2.Text = "ページ設定"
        Me.Tab2.UseVisualStyleBackColor = True
        '
        'CheckAte2
        '
        Me.CheckAte2.AutoSize = True
        Me.CheckAte2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckAte2.Location = New System.Drawing.Point(38, 209)
        Me.CheckAte2.Name = "CheckAte2"
        Me.CheckAte2.Size = New System.Drawing.Size(184, 15)
        Me.CheckAte2.TabIndex = 155
        Me.CheckAte2.Text = "家族1印字、家族2は御一同を印字"
        Me.CheckAte2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label8.Location = New System.Drawing.Point(12, 164)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(122, 12)
        Me.Label8.TabIndex = 154
        Me.Label8.Text = "※宛名の氏名の追加"
        '
        'CheckAte1
        '
        Me.CheckAte1.AutoSize = True
        Me.CheckAte1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckAte1.Location = New System.Drawing.Point(38, 188)
        Me.CheckAte1.Name = "CheckAte1"
        Me.CheckAte1.Size = New System.Drawing.Size(74, 15)
        Me.CheckAte1.TabIndex = 153
        Me.CheckAte1.Text = "家族1印字"
        Me.CheckAte1.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label9.Location = New System.Drawing.Point(12, 116)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(131, 12)
        Me.Label9.TabIndex = 152
        Me.Label9.Text = "※ラベルシールの種類"
        '
        'Cbo_Label
        '
        Me.Cbo_Label.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cbo_Label.FormattingEnabled = True
        Me.Cbo_Label.Location = New System.Drawing.Point(38, 130)
        Me.Cbo_Label.Name = "Cbo_Label"
        Me.Cbo_Label.Size = New System.Drawing.Size(221, 21)
        Me.Cbo_Label.TabIndex = 151
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(36, 300)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 11)
        Me.Label2.TabIndex = 149
        Me.Label2.Text = "上余白(0～25mm)"
        '
        'Vsc_MrgY
        '
        Me.Vsc_MrgY.LargeChange = 1
        Me.Vsc_MrgY.Location = New System.Drawing.Point(184, 298)
        Me.Vsc_MrgY.Maximum = 25
        Me.Vsc_MrgY.Name = "Vsc_MrgY"
        Me.Vsc_MrgY.Size = New System.Drawing.Size(17, 28)
        Me.Vsc_MrgY.TabIndex = 148
        '
        'Txt_MrgY
        '
        Me.Txt_MrgY.AcceptsTab = True
        Me.Txt_MrgY.Location = New System.Drawing.Point(141, 298)
        Me.Txt_MrgY.Name = "Txt_MrgY"
        Me.Txt_MrgY.Size = New System.Drawing.Size(40, 18)
        Me.Txt_MrgY.TabIndex = 147
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(36, 263)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(89, 11)
        Me.Label18.TabIndex = 146
        Me.Label18.Text = "左余白(0～25mm)"
        '
        'Vsc_MrgX
        '
        Me.Vsc_MrgX.LargeChange = 1
        Me.Vsc_MrgX.Location = New System.Drawing.Point(184, 261)
        Me.Vsc_MrgX.Maximum = 25
        Me.Vsc_MrgX.Name = "Vsc_MrgX"
        Me.Vsc_MrgX.Size = New System.Drawing.Size(17, 28)
        Me.Vsc_MrgX.TabIndex = 145
        '
        'Txt_MrgX
        '
        Me.Txt_MrgX.AcceptsTab = True
        Me.Txt_MrgX.Location = New System.Drawing.Point(141, 261)
        Me.Txt_MrgX.Name = "Txt_MrgX"
        Me.Txt_MrgX.Size = New System.Drawing.Size(40, 18)
        Me.Txt_MrgX.TabIndex = 144
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(43, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 11)
        Me.Label5.TabIndex = 143
        Me.Label5.Text = "(mm)"
        '
        'Vsc_Pitch
        '
        Me.Vsc_Pitch.LargeChange = 1
        Me.Vsc_Pitch.Location = New System.Drawing.Point(133, 61)
        Me.Vsc_Pitch.Name = "Vsc_Pitch"
        Me.Vsc_Pitch.Size = New System.Drawing.Size(17, 28)
        Me.Vsc_Pitch.TabIndex = 142
        Me.Vsc_Pitch.Value = 100
        '
        'Txt_Pitch
        '
        Me.Txt_Pitch.AcceptsTab = True
        Me.Txt_Pitch.Location = New System.Drawing.Point(90, 61)
        Me.Txt_Pitch.Name = "Txt_Pitch"
        Me.Txt_Pitch.Size = New System.Drawing.Size(40, 18)
        Me.Txt_Pitch.TabIndex = 141
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(43, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 11)
        Me.Label4.TabIndex = 140
        Me.Label4.Text = "文字間"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(147, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 11)
        Me.Label1.TabIndex = 139
        Me.Label1.Text = "書体変更用ラベル"
        Me.Label1.Visible = False
        '
        'Txt_Font
        '
        Me.Txt_Font.AcceptsTab = True
        Me.Txt_Font.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Txt_Font.Location = New System.Drawing.Point(90, 37)
        Me.Txt_Font.Name = "Txt_Font"
        Me.Txt_Font.ReadOnly = True
        Me.Txt_Font.Size = New System.Drawing.Size(150, 18)
        Me.Txt_Font.TabIndex = 138
        '
        'btnSyosiki
        '
        Me.btnSyosiki.Location = New System.Drawing.Point(17, 36)
        Me.btnSyosiki.Name = "btnSyosiki"
        Me.btnSyosiki.Size = New System.Drawing.Size(64, 19)
        Me.btnSyosiki.TabIndex = 137
        Me.btnSyosiki.Text = "フォント"
        Me.btnSyosiki.UseVisualStyleBackColor = True
        '
        'Tab3
        '
        Me.Tab3.Controls.Add(Me.ListBox_aiu)
        Me.Tab3.Controls.Add(Me.Cmd_9wa)
        Me.Tab3.Controls.Add(Me.Cmd_9ra)
        Me.Tab3.Controls.Add(Me.Cmd_8ya)
        Me.Tab3.Controls.Add(Me.Cmd_7ma)
        Me.Tab3.Controls.Add(Me.Cmd_6ha)
        Me.Tab3.Controls.Add(Me.Cmd_5na)
        Me.Tab3.Controls.Add(Me.Cmd_4ta)
        Me.Tab3.Controls.Add(Me.Cmd_3sa)
        Me.Tab3.Controls.Add(Me.Cmd_2ka)
        Me.Tab3.Controls.Add(Me.Cmd_1a)
        Me.Tab3.Location = New System.Drawing.Point(4, 21)
        Me.Tab3.Name = "Tab3"
        Me.Tab3.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab3.Size = New System.Drawing.Size(281, 531)
        Me.Tab3.TabIndex = 1
        Me.Tab3.Text = "五十音"
        Me.Tab3.UseVisualStyleBackColor = True
        '
        'ListBox_aiu
        '
        Me.ListBox_aiu.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox_aiu.FormattingEnabled = True
        Me.ListBox_aiu.Location = New System.Drawing.Point(50, 27)
        Me.ListBox_aiu.Name = "ListBox_aiu"
        Me.ListBox_aiu.Size = New System.Drawing.Size(222, 498)
        Me.ListBox_aiu.TabIndex = 10
        '
        'Cmd_9wa
        '
        Me.Cmd_9wa.Location = New System.Drawing.Point(9, 333)
        Me.Cmd_9wa.Name = "Cmd_9wa"
        Me.Cmd_9wa.Size = New System.Drawing.Size(28, 28)
        Me.Cmd_9wa.TabIndex = 9
        Me.Cmd_9wa.Text = "ワ"
        Me.Cmd_9wa.UseVisualStyleBackColor = True
        '
        'Cmd_9ra
        '
        Me.Cmd_9ra.Location = New System.Drawing.Point(9, 299)
        Me.Cmd_9ra.Name = "Cmd_9ra"
        Me.Cmd_9ra.Size = New System.Drawing.Size(28, 28)
        Me.Cmd_9ra.TabIndex = 8
        Me.Cmd_9ra.Text = "ラ"
        Me.Cmd_9ra.UseVisualStyleBackColor = True
        '
        'Cmd_8ya
        '
        Me.Cmd_8ya.Location = New System.Drawing.Point(9, 265)
        Me.Cmd_8ya.Name = "Cmd_8ya"
        Me.Cmd_8ya.Size = New System.Drawing.Size(28, 28)
        Me.Cmd_8ya.TabIndex = 7
        Me.Cmd_8ya.Text = "ヤ"
        Me.Cmd_8ya.UseVisualStyleBackColor = True
        '
        'Cmd_7ma
        '
        Me.Cmd_7ma.Location = New System.Drawing.Point(9, 231)
        Me.Cmd_7ma.Name = "Cmd_7ma"
        Me.Cmd_7ma.Size = New System.Drawing.Size(28, 28)
        Me.Cmd_7ma.TabIndex = 6
        Me.Cmd_7ma.Text = "マ"
        Me.Cmd_7ma.UseVisualStyleBackColor = True
        '
        'Cmd_6ha
        '
        Me.Cmd_6ha.Location = New System.Drawing.Point(9, 197)
        Me.Cmd_6ha.Name = "Cmd_6ha"
        Me.Cmd_6ha.Size = New System.Drawing.Size(28, 28)
        Me.Cmd_6ha.TabIndex = 5
        Me.Cmd_6ha.Text = "ハ"
        Me.Cmd_6ha.UseVisualStyleBackColor = True
        '
        'Cmd_5na
        '
        Me.Cmd_5na.Location = New System.Drawing.Point(9, 163)
        Me.Cmd_5na.Name = "Cmd_5na"
        Me.Cmd_5na.Size = New System.Drawing.Size(28, 28)
        Me.Cmd_5na.TabIndex = 4
        Me.Cmd_5na.Text = "ナ"
        Me.Cmd_5na.UseVisualStyleBackColor = True
        '
        'Cmd_4ta
        '
        Me.Cmd_4ta.Location = New System.Drawing.Point(9, 129)
        Me.Cmd_4ta.Name = "Cmd_4ta"
        Me.Cmd_4ta.Size = New System.Drawing.Size(28, 28)
        Me.Cmd_4ta.TabIndex = 3
        Me.Cmd_4ta.Text = "タ"
        Me.Cmd_4ta.UseVisualStyleBackColor = True
        '
        'Cmd_3sa
        '
        Me.Cmd_3sa.Location = New System.Drawing.Point(9, 95)
        Me.Cmd_3sa.Name = "Cmd_3sa"
        Me.Cmd_3sa.Size = New System.Drawing.Size(28, 28)
        Me.Cmd_3sa.TabIndex = 2
        Me.Cmd_3sa.Text = "サ"
        Me.Cmd_3sa.UseVisualStyleBackColor = True
        '
        'Cmd_2ka
        '
        Me.Cmd_2ka.Location = New System.Drawing.Point(9, 61)
        Me.Cmd_2ka.Name = "Cmd_2ka"
        Me.Cmd_2ka.Size = New System.Drawing.Size(28, 28)
        Me.Cmd_2ka.TabIndex = 1
        Me.Cmd_2ka.Text = "カ"
        Me.Cmd_2ka.UseVisualStyleBackColor = True
        '
        'Cmd_1a
        '
        Me.Cmd_1a.Location = New System.Drawing.Point(9, 27)
        Me.Cmd_1a.Name = "Cmd_1a"
        Me.Cmd_1a.Size = New System.Drawing.Size(28, 28)
        Me.Cmd_1a.TabIndex = 0
        Me.Cmd_1a.Text = "ア"
        Me.Cmd_1a.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Pic1
        '
        Me.Pic1.AllowDrop = True
        Me.Pic1.AutoScroll = True
        Me.Pic1.BackColor = System.Drawing.Color.White
        Me.Pic1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Pic1.Controls.Add(Me.ShapeContainer1)
        Me.Pic1.Location = New System.Drawing.Point(3, 3)
        Me.Pic1.Name = "Pic1"
        Me.Pic1.Size = New System.Drawing.Size(710, 600)
        Me.Pic1.TabIndex = 0
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Shape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(710, 600)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'Shape1
        '
        Me.Shape1.BorderColor = System.Drawing.Color.Red
        Me.Shape1.BorderWidth = 2
        Me.Shape1.FillColor = System.Drawing.Color.Transparent
        Me.Shape1.FillGradientColor = System.Drawing.Color.Transparent
        Me.Shape1.Location = New System.Drawing.Point(21, 366)
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Size = New System.Drawing.Size(81, 22)
        Me.Shape1.Visible = False
        '
        'Pic1_Base
        '
        Me.Pic1_Base.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Pic1_Base.Controls.Add(Me.Pic1)
        Me.Pic1_Base.Controls.Add(Me.ShapeContainer2)
        Me.Pic1_Base.Location = New System.Drawing.Point(0, 0)
        Me.Pic1_Base.Name = "Pic1_Base"
        Me.Pic1_Base.Size = New System.Drawing.Size(716, 608)
        Me.Pic1_Base.TabIndex = 110
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1, Me.LineShape2})
        Me.ShapeContainer2.Size = New System.Drawing.Size(716, 608)
        Me.ShapeContainer2.TabIndex = 1
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.Color.Silver
        Me.LineShape1.BorderWidth = 10
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 5
        Me.LineShape1.X2 = 296
        Me.LineShape1.Y1 = 568
        Me.LineShape1.Y2 = 568
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.Color.Silver
        Me.LineShape2.BorderWidth = 10
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 301
        Me.LineShape2.X2 = 592
        Me.LineShape2.Y1 = 568
        Me.LineShape2.Y2 = 568
        '
        'Timer_Paint
        '
        Me.Timer_Paint.Enabled = True
        Me.Timer_Paint.Interval = 600
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.AutoZoom = False
        Me.PrintPreviewControl1.Document = Me.PrintDocument1
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(3, 10)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(655, 552)
        Me.PrintPreviewControl1.TabIndex = 111
        Me.PrintPreviewControl1.Zoom = 0.47476475620188197
        '
        'Pic2
        '
        Me.Pic2.Controls.Add(Me.Viewer1)
        Me.Pic2.Controls.Add(Me.PrintPreviewControl1)
        Me.Pic2.Location = New System.Drawing.Point(6, 6)
        Me.Pic2.Name = "Pic2"
        Me.Pic2.Size = New System.Drawing.Size(706, 585)
        Me.Pic2.TabIndex = 124
        Me.Pic2.Visible = False
        '
        'Viewer1
        '
        Me.Viewer1.BackColor = System.Drawing.SystemColors.Control
        Me.Viewer1.Document = New DataDynamics.ActiveReports.Document.Document("ARNet Document")
        Me.Viewer1.Location = New System.Drawing.Point(16, 19)
        Me.Viewer1.Name = "Viewer1"
        Me.Viewer1.ReportViewer.CurrentPage = 0
        Me.Viewer1.ReportViewer.MultiplePageCols = 3
        Me.Viewer1.ReportViewer.MultiplePageRows = 2
        Me.Viewer1.ReportViewer.ViewType = DataDynamics.ActiveReports.Viewer.ViewType.Normal
        Me.Viewer1.Size = New System.Drawing.Size(167, 66)
        Me.Viewer1.TabIndex = 0
        Me.Viewer1.TableOfContents.Text = "Table Of Contents"
        Me.Viewer1.TableOfContents.Width = 200
        Me.Viewer1.TabTitleLength = 35
        Me.Viewer1.Toolbar.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Viewer1.Visible = False
        '
        'TabControl2
        '
        Me.TabControl2.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(723, 622)
        Me.TabControl2.TabIndex = 125
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Pic1_Base)
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(715, 597)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "宛名"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Pic2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(715, 597)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "一覧"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Cmd_PV
        '
        Me.Cmd_PV.Image = CType(resources.GetObject("Cmd_PV.Image"), System.Drawing.Image)
        Me.Cmd_PV.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_PV.Location = New System.Drawing.Point(729, 3)
        Me.Cmd_PV.Name = "Cmd_PV"
        Me.Cmd_PV.Size = New System.Drawing.Size(56, 37)
        Me.Cmd_PV.TabIndex = 126
        Me.Cmd_PV.Text = "ﾌﾟﾚﾋﾞｭｰ"
        Me.Cmd_PV.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_PV.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label10.Location = New System.Drawing.Point(12, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 12)
        Me.Label10.TabIndex = 156
        Me.Label10.Text = "※はがき封筒書体"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label11.Location = New System.Drawing.Point(12, 241)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(109, 12)
        Me.Label11.TabIndex = 157
        Me.Label11.Text = "※宛名の余白調整"
        '
        'Form3_Print
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 657)
        Me.Controls.Add(Me.Cmd_PV)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Cmd_PRT)
        Me.Controls.Add(Me.Cmd_End)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form3_Print"
        Me.Text = "印刷とﾌﾟﾚﾋﾞｭｰ"
        Me.TabControl1.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GrpHyo.ResumeLayout(False)
        Me.GrpHyo.PerformLayout()
        Me.Tab2.ResumeLayout(False)
        Me.Tab2.PerformLayout()
        Me.Tab3.ResumeLayout(False)
        Me.Pic1.ResumeLayout(False)
        Me.Pic1_Base.ResumeLayout(False)
        Me.Pic2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
