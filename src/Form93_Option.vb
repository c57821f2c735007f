''' <summary>
''' Shows and edits three persisted options: an auto-size flag, a next-display flag and an
''' executable path, each held in a shared Sw_ variable and stored with GetSetting/SaveSetting under
''' REG_KEY. Load reads each value, writes normalized defaults back and fills the controls. OK
''' writes the control states to both the settings and the shared variables before closing. Cancel
''' closes without saving. The defaults button and the browse button only change the controls, so
''' nothing is stored until OK is pressed.
''' </summary>
Public Class Form93_Option
    Private Sub Form93_Option_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor

        ' "9" is a sentinel for a missing key; a first run stores "0", so auto-size starts off.
        Sw_Autosize = GetSetting(REG_KEY, "SkOpt", "Autosize", "9")
        If Sw_Autosize = "9" Then
            SaveSetting(REG_KEY, "SkOpt", "Autosize", "0")
            Sw_Autosize = 0
        End If
        ' Any stored value other than 0 checks the box.
        If Sw_Autosize = 0 Then
            Chk_AutoSize.Checked = False
        Else
            Chk_AutoSize.Checked = True
        End If

        Sw_Jikai = GetSetting(REG_KEY, "SkMain", "NextDisp", "9")
        ' Only an exact "0" turns the option off; any other stored value, including the
        ' missing-key sentinel "9", is rewritten as "1".
        If Sw_Jikai = "0" Then
            SaveSetting(REG_KEY, "SkMain", "NextDisp", "0")
            Chk_Jikai.Checked = False
        Else
            SaveSetting(REG_KEY, "SkMain", "NextDisp", "1")
            Chk_Jikai.Checked = True
            Sw_Jikai = 1
        End If

        ' An empty path is written back so the key exists afterwards.
        Sw_Tuku = GetSetting(REG_KEY, "SkOpt", "Tuku", "")
        If Sw_Tuku = "" Then
            SaveSetting(REG_KEY, "SkOpt", "Tuku", "")
            Sw_Tuku = ""
        End If
        If Sw_Tuku = "" Then
            TextTuku.Text = ""
        Else
            TextTuku.Text = Sw_Tuku
        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click
        If Chk_AutoSize.Checked = True Then
            SaveSetting(REG_KEY, "SkOpt", "Autosize", "1")
            Sw_Autosize = 1
        Else
            SaveSetting(REG_KEY, "SkOpt", "Autosize", "0")
            Sw_Autosize = 0
        End If

        If Chk_Jikai.Checked = True Then
            Sw_Jikai = 1
        Else
            Sw_Jikai = 0
        End If
        ' Unlike the other two options, this one is saved once after the branch, as "0" or "1".
        SaveSetting(REG_KEY, "SkMain", "NextDisp", CStr(Sw_Jikai))

        Sw_Tuku = TextTuku.Text
        If TextTuku.Text = "" Then
            SaveSetting(REG_KEY, "SkOpt", "Tuku", "")
            Sw_Tuku = ""
        Else
            SaveSetting(REG_KEY, "SkOpt", "Tuku", Sw_Tuku)
        End If
        Me.Close()
    End Sub

    Private Sub Cmd_CAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_CAN.Click

        Me.Close()

    End Sub


    '---- 初期値: 初回起動時の値に戻す（保存は更新・戻る）
    Private Sub Cmd_Syoki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Syoki.Click
        ' These match the values Load writes on a first run: auto-size off, next display on, empty
        ' path.
        Chk_AutoSize.Checked = False
        Chk_Jikai.Checked = True
        TextTuku.Text = ""
    End Sub

    Private Sub Cmd_Ref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Ref.Click
        Try
            Dim filename As String

            Dim defpath As String
            Dim dres As DialogResult

            ' Only the folder the dialog opens in; the user may browse elsewhere.
            defpath = "C:\Program Files\Tuku14Trial\"

            'フィルタを設定する
            OpenFileDialog1.Filter = _
                "実行ファイル(.exe)|*.EXE"
            '[ファイルの種類]ではじめに選択されるものを指定する
            '1番目のものが選択されるようになる
            OpenFileDialog1.FilterIndex = 1
            'はじめに表示されるフォルダを指定する
            '指定しない（空の文字列）の時は、現在のディレクトリが表示される
            OpenFileDialog1.InitialDirectory = _
                defpath
            '複数のファイルを選択できないようにする
            'Defaultは＝Boolean false
            OpenFileDialog1.Multiselect = False
            '[ファイル名]に初期で表示される名前を null
            OpenFileDialog1.FileName = ""
            'Dialogを表示
            dres = OpenFileDialog1.ShowDialog()
            'OK button (System.Windows.Forms.DialogResult.OK) was clicked.
            If dres = System.Windows.Forms.DialogResult.OK Then

                'OKボタンがクリックされたとき、選択されたファイル名を表示する
                filename = OpenFileDialog1.FileName

                ' Dir returns an empty string when no file matches, so the textbox stays
                ' unchanged.
                If Dir(filename) = "" Then
                    MsgBox("ファイルが壊れているか、誤っています。", MsgBoxStyle.Exclamation, "オープン")
                    Exit Sub
                End If

                Me.Cursor = Cursors.WaitCursor

                ' Only the textbox changes here; the path is saved when OK is pressed.
                TextTuku.Text = filename

                Me.Cursor = Cursors.Default
            End If

        Catch ex As Exception
        End Try
    End Sub


End Class
