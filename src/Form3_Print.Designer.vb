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
End Class
