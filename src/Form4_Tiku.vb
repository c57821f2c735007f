''' <summary>
''' 地区登録: 地区台帳 の 地区 と 地区名 を一覧で追加・変更・削除する。更新・戻る で地区台帳を書き換えて閉じ、
''' 取消 は書かずに閉じる。位置はレジストリ SkTiku の Left, Top に残す。
''' </summary>
Public Class Form4_Tiku

    ''' <summary>
    ''' Restores the window position saved by FormClosing. Both values default to "0", so 0 and 0
    ''' means nothing was saved yet. A sum over 2000 is treated as off screen: for example, Left
    ''' 1500 and Top 600 give 2100, so the form is centred instead.
    ''' </summary>
    Private Sub Form4_Tiku_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim LLeft As Int32
        Dim LTop As Int32
        Dim idx As Integer

        Me.Cursor = Cursors.WaitCursor
        '前回保存されたレジストリからフォーム位置を読み出す
        LLeft = Val(GetSetting(REG_KEY, "SkTiku", "Left", "0"))
        LTop = Val(GetSetting(REG_KEY, "SkTiku", "Top", "0"))
        If (LLeft = 0 And LTop = 0) Or (LLeft + LTop) > 2000 Then
            StartPosition = FormStartPosition.CenterScreen
        Else
            Me.Left = LLeft
            Me.Top = LTop
        End If

        '---- 地区台帳を地区順に
        Call Read_Tiku_Rtn()
        DataGridView1.Rows.Clear()
        ' Rows 1 to Tik_max of Tik_code and Tik_mei become grid rows in that order, so the arrays
        ' are read from index 1.
        For idx = 1 To Tik_max
            DataGridView1.Rows.Add(Tik_code(idx), Tik_mei(idx))
        Next
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click
        Dim w_row As DataGridViewRow
        Dim w_code As String
        Dim w_ix As Integer
        Dim w_iy As Integer
        Dim w_sw As Integer

        ' Commits the cell still being edited, so its typed value is checked and saved below.
        DataGridView1.EndEdit()
        '---- チェック：地区は 1～99999999 の整数で重複なし、地区名は必須
        For w_ix = 0 To DataGridView1.Rows.Count - 1
            w_row = DataGridView1.Rows(w_ix)
            If w_row.IsNewRow = False Then
                '---- 数字だけ（符号・小数点・空白は不可）
                w_code = Trim(CNull(w_row.Cells(0).Value, ""))
                w_sw = 0
                ' Any character outside 0–9 marks the code as bad, so "-5", "1.0" and "12a" are
                ' all refused. Trim has only removed outer spaces, so "1 2" is refused too.
                For w_iy = 1 To Len(w_code)
                    If Mid(w_code, w_iy, 1) < "0" Or Mid(w_code, w_iy, 1) > "9" Then
                        w_sw = 1
                    End If
                Next
                ' Only Val catches these ranges. "0000" gives 0 and is below 1; "123456789" has
                ' nine digits and is above 99999999.
                If w_code = "" Or w_sw = 1 Or Val(w_code) < 1 Or Val(w_code) > 99999999 Then
                    MsgBox("地区は1～99999999の数字で入力してください。", 48, "地区登録")
                    Exit Sub
                End If
                ' Compares numeric values, so "007" and "7" count as duplicates. Only earlier rows
                ' are scanned, so the message names the later row's code.
                For w_iy = 0 To w_ix - 1
                    If Val(CNull(DataGridView1.Rows(w_iy).Cells(0).Value, "")) = Val(w_code) Then
                        MsgBox("地区「" & Val(w_code) & "」が重複しています。", 48, "地区登録")
                        Exit Sub
                    End If
                Next
                ' The first bad row stops the whole save before anything is written.
                If Trim(CNull(w_row.Cells(1).Value, "")) = "" Then
                    MsgBox("地区名を入力してください。", 48, "地区登録")
                    Exit Sub
                End If
            End If
        Next

        '---- 地区台帳を一覧の内容に入れ替える
        sqlDb(0).BeginTransaction(0)
        ' The ledger is emptied and rebuilt from the grid inside one transaction, so the deletes
        ' and inserts are committed together.
        strSQL = "DELETE FROM 地区台帳"
        sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
        sqlCmd.ExecuteNonQuery()
        For Each w_row In DataGridView1.Rows
            If Not w_row.IsNewRow Then
                strSQL = "INSERT INTO 地区台帳 (地区, 地区名) VALUES (@code, @name)"
                sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
                ' CLng cannot fail here, because every row that is not the new row passed the
                ' digit and range check above.
                sqlCmd.Parameters.AddWithValue("@code", CLng(Trim(w_row.Cells(0).Value)))
                sqlCmd.Parameters.AddWithValue("@name", CStr(w_row.Cells(1).Value))
                sqlCmd.ExecuteNonQuery()
            End If
        Next
        sqlDb(0).CommitTransaction(0)
        Me.Close()
    End Sub

    Private Sub Cmd_CAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_CAN.Click
        Me.Close()
    End Sub

    Private Sub Form4_Tiku_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether from 更新・戻る, 取消 or the window's close box, so the position
        ' is always kept.
        SaveSetting(REG_KEY, "SkTiku", "Left", Me.Left)
        SaveSetting(REG_KEY, "SkTiku", "Top", Me.Top)
    End Sub
End Class
