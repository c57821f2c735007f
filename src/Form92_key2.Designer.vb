<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form92_key2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form92_key2))
        Me.Cmd_OK = New System.Windows.Forms.Button
        Me.Cmd_Web = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Cmd_OK
        '
        Me.Cmd_OK.Location = New System.Drawing.Point(294, 135)
        Me.Cmd_OK.Name = "Cmd_OK"
        Me.Cmd_OK.Size = New System.Drawing.Size(155, 36)
        Me.Cmd_OK.TabIndex = 58
        Me.Cmd_OK.Text = "戻る"
        Me.Cmd_OK.UseVisualStyleBackColor = True
        '
        'Cmd_Web
        '
        Me.Cmd_Web.Location = New System.Drawing.Point(77, 135)
        Me.Cmd_Web.Name = "Cmd_Web"
        Me.Cmd_Web.Size = New System.Drawing.Size(155, 35)
        Me.Cmd_Web.TabIndex = 59
        Me.Cmd_Web.Text = "ｵﾝﾗｲﾝﾕｰｻﾞｰ登録"
        Me.Cmd_Web.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label6.Location = New System.Drawing.Point(75, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(179, 11)
        Me.Label6.TabIndex = 60
        Me.Label6.Text = "※オンラインユーザー登録をすれば、"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(89, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(189, 11)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "メールサポートを受けることができます。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label2.Location = New System.Drawing.Point(89, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(364, 11)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "ご担当者名・ご住所の変更がなければ、２回以上登録する必要はありません。"
        '
        'Form92_key2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 243)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Cmd_Web)
        Me.Controls.Add(Me.Cmd_OK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form92_key2"
        Me.Text = "ｵﾝﾗｲﾝﾕｰｻﾞｰ登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cmd_OK As System.Windows.Forms.Button
    Friend WithEvents Cmd_Web As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
