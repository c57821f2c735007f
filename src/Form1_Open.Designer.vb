<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1_Open
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1_Open))
        Me.Cmd_Next = New System.Windows.Forms.Button
        Me.grpSijyo = New System.Windows.Forms.GroupBox
        Me.Opt_File2 = New System.Windows.Forms.RadioButton
        Me.Opt_File1 = New System.Windows.Forms.RadioButton
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Chk_Jikai = New System.Windows.Forms.CheckBox
        Me.Label_Siyo = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cmd_Ref = New System.Windows.Forms.Button
        Me.Label_Version = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.grpSijyo.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cmd_Next
        '
        Me.Cmd_Next.Image = CType(resources.GetObject("Cmd_Next.Image"), System.Drawing.Image)
        Me.Cmd_Next.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_Next.Location = New System.Drawing.Point(513, 182)
        Me.Cmd_Next.Name = "Cmd_Next"
        Me.Cmd_Next.Size = New System.Drawing.Size(73, 41)
        Me.Cmd_Next.TabIndex = 1
        Me.Cmd_Next.Text = "次へ"
        Me.Cmd_Next.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Cmd_Next, "選択したファイルを開きます")
        Me.Cmd_Next.UseVisualStyleBackColor = True
        '
        'grpSijyo
        '
        Me.grpSijyo.BackColor = System.Drawing.Color.White
        Me.grpSijyo.Controls.Add(Me.Opt_File2)
        Me.grpSijyo.Controls.Add(Me.Opt_File1)
        Me.grpSijyo.Location = New System.Drawing.Point(406, 24)
        Me.grpSijyo.Name = "grpSijyo"
        Me.grpSijyo.Size = New System.Drawing.Size(191, 65)
        Me.grpSijyo.TabIndex = 8
        Me.grpSijyo.TabStop = False
        '
        'Opt_File2
        '
        Me.Opt_File2.AutoSize = True
        Me.Opt_File2.Checked = True
        Me.Opt_File2.Location = New System.Drawing.Point(16, 40)
        Me.Opt_File2.Name = "Opt_File2"
        Me.Opt_File2.Size = New System.Drawing.Size(118, 16)
        Me.Opt_File2.TabIndex = 1
        Me.Opt_File2.TabStop = True
        Me.Opt_File2.Text = "既存のファイルを開く"
        Me.Opt_File2.UseVisualStyleBackColor = True
        '
        'Opt_File1
        '
        Me.Opt_File1.AutoSize = True
        Me.Opt_File1.Location = New System.Drawing.Point(16, 18)
        Me.Opt_File1.Name = "Opt_File1"
        Me.Opt_File1.Size = New System.Drawing.Size(140, 16)
        Me.Opt_File1.TabIndex = 0
        Me.Opt_File1.Text = "新しいファイルを作成する"
        Me.Opt_File1.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView1.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.HoverSelection = True
        Me.ListView1.Location = New System.Drawing.Point(12, 123)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(476, 250)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Chk_Jikai
        '
        Me.Chk_Jikai.AutoSize = True
        Me.Chk_Jikai.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Chk_Jikai.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk_Jikai.ForeColor = System.Drawing.Color.White
        Me.Chk_Jikai.Location = New System.Drawing.Point(18, 387)
        Me.Chk_Jikai.Name = "Chk_Jikai"
        Me.Chk_Jikai.Size = New System.Drawing.Size(167, 16)
        Me.Chk_Jikai.TabIndex = 35
        Me.Chk_Jikai.Text = "次回の起動時にも表示する"
        Me.Chk_Jikai.UseVisualStyleBackColor = False
        '
        'Label_Siyo
        '
        Me.Label_Siyo.AutoSize = True
        Me.Label_Siyo.BackColor = System.Drawing.Color.Transparent
        Me.Label_Siyo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Siyo.Location = New System.Drawing.Point(48, 96)
        Me.Label_Siyo.Name = "Label_Siyo"
        Me.Label_Siyo.Size = New System.Drawing.Size(44, 12)
        Me.Label_Siyo.TabIndex = 37
        Me.Label_Siyo.Text = "試用版"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Cmd_Ref
        '
        Me.Cmd_Ref.Image = CType(resources.GetObject("Cmd_Ref.Image"), System.Drawing.Image)
        Me.Cmd_Ref.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cmd_Ref.Location = New System.Drawing.Point(513, 296)
        Me.Cmd_Ref.Name = "Cmd_Ref"
        Me.Cmd_Ref.Size = New System.Drawing.Size(73, 41)
        Me.Cmd_Ref.TabIndex = 69
        Me.Cmd_Ref.Text = "ﾌｫﾙﾀﾞ参照"
        Me.Cmd_Ref.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Cmd_Ref, "選択したファイルを開きます")
        Me.Cmd_Ref.UseVisualStyleBackColor = True
        '
        'Label_Version
        '
        Me.Label_Version.AutoSize = True
        Me.Label_Version.BackColor = System.Drawing.Color.Transparent
        Me.Label_Version.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Version.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Version.Location = New System.Drawing.Point(169, 74)
        Me.Label_Version.Name = "Label_Version"
        Me.Label_Version.Size = New System.Drawing.Size(62, 15)
        Me.Label_Version.TabIndex = 68
        Me.Label_Version.Text = "Version"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Form1_Open
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(633, 660)
        Me.Controls.Add(Me.Cmd_Ref)
        Me.Controls.Add(Me.Label_Version)
        Me.Controls.Add(Me.Label_Siyo)
        Me.Controls.Add(Me.Chk_Jikai)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.grpSijyo)
        Me.Controls.Add(Me.Cmd_Next)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1_Open"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "選挙ｎ＠ｖｉ"
        Me.grpSijyo.ResumeLayout(False)
        Me.grpSijyo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cmd_Next As System.Windows.Forms.Button
    Friend WithEvents grpSijyo As System.Windows.Forms.GroupBox
    Friend WithEvents Opt_File2 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_File1 As System.Windows.Forms.RadioButton
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Chk_Jikai As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Siyo As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label_Version As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Cmd_Ref As System.Windows.Forms.Button
End Class
