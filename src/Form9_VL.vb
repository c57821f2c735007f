' Shows a fixed-size window that restores its previous position from the registry and labels it
' with either the user's name or a trial countdown, plus a version string; OK closes it and the
' other button passes a web address to Process.Start.
Option Strict Off
Option Explicit On
#Disable Warning BC42105 ' 関数は、すべてのコード パスで値を返すわけではありません。
Imports System.Math
#Enable Warning BC42105 ' 関数は、すべてのコード パスで値を返すわけではありません。

Public Class Form9_VL
    Inherits System.Windows.Forms.Form
#Region " Windows フォーム デザイナで生成されたコード "

    Private Sub Form9_VL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        'フォームの初期化
        Me.Cursor = Cursors.Default

        '前回保存されたレジストリからフォーム位置，サイズを読み出す
        Dim LLeft As Int32
        Dim LTop As Int32

        LLeft = Val(GetSetting(REG_KEY, "SkTiku", "Left", "0"))
        LTop = Val(GetSetting(REG_KEY, "SkTiku", "Top", "0"))
        ' Centers instead when both values are 0, which is also the default when nothing was
        ' saved, or when Left plus Top exceeds 2000, e.g. 1500 + 600 = 2100 is discarded.
        If (LLeft = 0 And LTop = 0) Or (LLeft + LTop) > 2000 Then
            StartPosition = FormStartPosition.CenterScreen
        Else
            Me.Left = LLeft
            Me.Top = LTop
        End If

        Me.Cursor = Cursors.Default
        '
        If SW_Otameshi = "Yes" Then
            ' Remaining days are 32 minus SV_DATE3, e.g. SV_DATE3 = 10 shows 22.
            LabelUser.Text = "=== 試用版 ===(あと、" & 32 - SV_DATE3 & "日)"
        Else
            LabelUser.Text = MyUser & "　様"
        End If
        Label_Version.Text = C_Version
        '
        Me.Height = 485
        Me.Width = 530

    End Sub

    Private Sub Cmd_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click
        '２　ウィンドウを閉じる
        Me.Close()
    End Sub

    Private Sub Cmd_Web_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Web.Click
        System.Diagnostics.Process.Start("http://www.cynevan.example/")
    End Sub
#End Region
End Class
