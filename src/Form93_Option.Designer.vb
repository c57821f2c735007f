<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form93_Option
    Inherits System.Windows.Forms.Form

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

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form93_Option))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Cmd_Ref = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextTuku = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Chk_AutoSize = New System.Windows.Forms.CheckBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Chk_Jikai = New System.Windows.Forms.CheckBox
        Me.Cmd_OK = New System.Windows.Forms.Button
        Me.Cmd_Syoki = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Cmd_CAN = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(29, 23)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(559, 360)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Cmd_Ref)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.TextTuku)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Chk_AutoSize)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(551, 335)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "表示"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Cmd_Ref
        '
        Me.Cmd_Ref.Image = CType(resources.GetObject("Cmd_Ref.Image"), System.Drawing.Image)
        Me.Cmd_Ref.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_Ref.Location = New System.Drawing.Point(456, 77)
        Me.Cmd_Ref.Name = "Cmd_Ref"
        Me.Cmd_Ref.Size = New System.Drawing.Size(52, 41)
        Me.Cmd_Ref.TabIndex = 114
        Me.Cmd_Ref.Text = "参照"
        Me.Cmd_Ref.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Ref.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(34, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 11)
        Me.Label2.TabIndex = 113
        Me.Label2.Text = "つくつく住所(*.exeを指定)"
        '
        'TextTuku
        '
        Me.TextTuku.AcceptsReturn = True
        Me.TextTuku.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextTuku.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TextTuku.Location = New System.Drawing.Point(36, 91)
        Me.TextTuku.Name = "TextTuku"
        Me.TextTuku.Size = New System.Drawing.Size(414, 21)
        Me.TextTuku.TabIndex = 112
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(52, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(223, 11)
        Me.Label1.TabIndex = 111
        Me.Label1.Text = "（チェックすると起動が遅くなる場合があります）"
        '
        'Chk_AutoSize
        '
        Me.Chk_AutoSize.AutoSize = True
        Me.Chk_AutoSize.BackColor = System.Drawing.Color.Transparent
        Me.Chk_AutoSize.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk_AutoSize.ForeColor = System.Drawing.Color.Black
        Me.Chk_AutoSize.Location = New System.Drawing.Point(36, 23)
        Me.Chk_AutoSize.Name = "Chk_AutoSize"
        Me.Chk_AutoSize.Size = New System.Drawing.Size(96, 16)
        Me.Chk_AutoSize.TabIndex = 110
        Me.Chk_AutoSize.Text = "列幅自動表示"
        Me.Chk_AutoSize.UseVisualStyleBackColor = False
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Chk_Jikai)
        Me.TabPage6.Location = New System.Drawing.Point(4, 21)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(551, 335)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "その他"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Chk_Jikai
        '
        Me.Chk_Jikai.AutoSize = True
        Me.Chk_Jikai.Location = New System.Drawing.Point(36, 23)
        Me.Chk_Jikai.Name = "Chk_Jikai"
        Me.Chk_Jikai.Size = New System.Drawing.Size(120, 15)
        Me.Chk_Jikai.TabIndex = 128
        Me.Chk_Jikai.Text = "起動画面を表示する"
        Me.Chk_Jikai.UseVisualStyleBackColor = True
        '
        'Cmd_OK
        '
        Me.Cmd_OK.Image = CType(resources.GetObject("Cmd_OK.Image"), System.Drawing.Image)
        Me.Cmd_OK.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_OK.Location = New System.Drawing.Point(594, 42)
        Me.Cmd_OK.Name = "Cmd_OK"
        Me.Cmd_OK.Size = New System.Drawing.Size(71, 41)
        Me.Cmd_OK.TabIndex = 112
        Me.Cmd_OK.Text = "更新・戻る"
        Me.Cmd_OK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_OK.UseVisualStyleBackColor = True
        '
        'Cmd_Syoki
        '
        Me.Cmd_Syoki.Image = CType(resources.GetObject("Cmd_Syoki.Image"), System.Drawing.Image)
        Me.Cmd_Syoki.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_Syoki.Location = New System.Drawing.Point(594, 322)
        Me.Cmd_Syoki.Name = "Cmd_Syoki"
        Me.Cmd_Syoki.Size = New System.Drawing.Size(71, 37)
        Me.Cmd_Syoki.TabIndex = 113
        Me.Cmd_Syoki.Text = "初期値"
        Me.Cmd_Syoki.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_Syoki.UseVisualStyleBackColor = True
        '
        'Cmd_CAN
        '
        Me.Cmd_CAN.Image = CType(resources.GetObject("Cmd_CAN.Image"), System.Drawing.Image)
        Me.Cmd_CAN.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_CAN.Location = New System.Drawing.Point(594, 102)
        Me.Cmd_CAN.Name = "Cmd_CAN"
        Me.Cmd_CAN.Size = New System.Drawing.Size(71, 41)
        Me.Cmd_CAN.TabIndex = 114
        Me.Cmd_CAN.Text = "取消"
        Me.Cmd_CAN.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cmd_CAN.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Form93_Option
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(671, 406)
        Me.Controls.Add(Me.Cmd_CAN)
        Me.Controls.Add(Me.Cmd_Syoki)
        Me.Controls.Add(Me.Cmd_OK)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form93_Option"
        Me.Text = "オプション"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Cmd_OK As System.Windows.Forms.Button
    Friend WithEvents Cmd_Syoki As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Cmd_CAN As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Chk_Jikai As System.Windows.Forms.CheckBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Chk_AutoSize As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextTuku As System.Windows.Forms.TextBox
    Friend WithEvents Cmd_Ref As System.Windows.Forms.Button
End Class
