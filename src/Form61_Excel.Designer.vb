<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form61_Excel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form61_Excel))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Cbo_exp = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Check_Head = New System.Windows.Forms.CheckBox
        Me.Txt_exp_file = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Cmd_exp_open = New System.Windows.Forms.Button
        Me.Cmd_exp_Text = New System.Windows.Forms.Button
        Me.Cmd_OK = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(89, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 11)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "データの種類"
        '
        'Cbo_exp
        '
        Me.Cbo_exp.FormattingEnabled = True
        Me.Cbo_exp.Location = New System.Drawing.Point(91, 53)
        Me.Cbo_exp.MaxDropDownItems = 10
        Me.Cbo_exp.Name = "Cbo_exp"
        Me.Cbo_exp.Size = New System.Drawing.Size(161, 19)
        Me.Cbo_exp.TabIndex = 9
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Check_Head)
        Me.GroupBox1.Location = New System.Drawing.Point(162, 144)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(162, 46)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'Check_Head
        '
        Me.Check_Head.AutoSize = True
        Me.Check_Head.Checked = True
        Me.Check_Head.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_Head.Location = New System.Drawing.Point(35, 17)
        Me.Check_Head.Name = "Check_Head"
        Me.Check_Head.Size = New System.Drawing.Size(74, 15)
        Me.Check_Head.TabIndex = 0
        Me.Check_Head.Text = "見出し付き"
        Me.Check_Head.UseVisualStyleBackColor = True
        '
        'Txt_exp_file
        '
        Me.Txt_exp_file.AcceptsTab = True
        Me.Txt_exp_file.Location = New System.Drawing.Point(91, 107)
        Me.Txt_exp_file.Name = "Txt_exp_file"
        Me.Txt_exp_file.Size = New System.Drawing.Size(298, 18)
        Me.Txt_exp_file.TabIndex = 57
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label2.Location = New System.Drawing.Point(89, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 11)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "出力エクセルファイル名"
        '
        'Cmd_exp_open
        '
        Me.Cmd_exp_open.Image = CType(resources.GetObject("Cmd_exp_open.Image"), System.Drawing.Image)
        Me.Cmd_exp_open.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_exp_open.Location = New System.Drawing.Point(395, 92)
        Me.Cmd_exp_open.Name = "Cmd_exp_open"
        Me.Cmd_exp_open.Size = New System.Drawing.Size(56, 37)
        Me.Cmd_exp_open.TabIndex = 59
        Me.Cmd_exp_open.Text = "開く"
        Me.Cmd_exp_open.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_exp_open.UseVisualStyleBackColor = True
        '
        'Cmd_exp_Text
        '
        Me.Cmd_exp_Text.Image = CType(resources.GetObject("Cmd_exp_Text.Image"), System.Drawing.Image)
        Me.Cmd_exp_Text.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_exp_Text.Location = New System.Drawing.Point(395, 152)
        Me.Cmd_exp_Text.Name = "Cmd_exp_Text"
        Me.Cmd_exp_Text.Size = New System.Drawing.Size(56, 37)
        Me.Cmd_exp_Text.TabIndex = 60
        Me.Cmd_exp_Text.Text = "実行"
        Me.Cmd_exp_Text.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_exp_Text.UseVisualStyleBackColor = True
        '
        'Cmd_OK
        '
        Me.Cmd_OK.Image = CType(resources.GetObject("Cmd_OK.Image"), System.Drawing.Image)
        Me.Cmd_OK.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_OK.Location = New System.Drawing.Point(454, 35)
        Me.Cmd_OK.Name = "Cmd_OK"
        Me.Cmd_OK.Size = New System.Drawing.Size(56, 37)
        Me.Cmd_OK.TabIndex = 61
        Me.Cmd_OK.Text = "戻る"
        Me.Cmd_OK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_OK.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(89, 316)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(307, 11)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "※棚割表の出力項目は「印刷のページ設定」画面で選択できます"
        '
        'Form61_Excel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(524, 336)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Cmd_OK)
        Me.Controls.Add(Me.Cmd_exp_Text)
        Me.Controls.Add(Me.Cmd_exp_open)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Txt_exp_file)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Cbo_exp)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form61_Excel"
        Me.Text = "エクセル作成"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Cbo_exp As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Check_Head As System.Windows.Forms.CheckBox
    Friend WithEvents Txt_exp_file As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Cmd_exp_open As System.Windows.Forms.Button
    Friend WithEvents Cmd_exp_Text As System.Windows.Forms.Button
    Friend WithEvents Cmd_OK As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
