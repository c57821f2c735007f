Public Class Form92_key2

    Private Sub Cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click
        Me.Close()
    End Sub

    Private Sub Cmd_Web_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Web.Click
        ' Opens the online registration page in the default browser. This dialog stays open.
        System.Diagnostics.Process.Start("http://www.vendor.example/torokus.htm")
    End Sub
End Class
