' Exports either the district table or the personal table from the database into a Shift-JIS CSV
' file, and remembers the window position between runs. Load restores the position and fills the
' combo box; choosing an item proposes a default file name under Senkcom.Sw_Path, which the browse
' button can replace. The export button checks the inputs, turns the header checkbox into Sw_Head
' and calls Exp_Text_Rtn, which runs one of the two writer routines and reports the result through
' Sw_Rc. The writers build each line in the shared Buf and read rows through the shared datSet1.
Option Explicit On
Imports System.IO
Imports System.Text
Imports MDBDB
Imports System.Data
Imports System.Data.OleDb


Public Class Form6_Exp
    ''' <summary>
    ''' The position is read from the SkExp section that Cmd_OK_Click writes, with "0" as the
    ''' default when nothing is stored yet.
    ''' </summary>
    Private Sub Form6_Exp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        'フォームの位置を設定する
        Dim LLeft As Integer
        Dim LTop As Integer

        LLeft = Val(GetSetting(Senkcom.REG_KEY, "SkExp", "Left", "0"))
        LTop = Val(GetSetting(Senkcom.REG_KEY, "SkExp", "Top", "0"))

        ' A stored 0,0 means nothing was saved, and a sum over 2000 is treated as off screen; for
        ' example Left 1500 and Top 600 give 2100, so the form is centred instead. Val also turns
        ' a non-numeric value into 0.
        If (LLeft = 0 And LTop = 0) Or (LLeft + LTop) > 2000 Then
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Else
            Me.Left = LLeft
            Me.Top = LTop
        End If
        ' The item order fixes the indexes used elsewhere: 0 is 地区データ and 1 is 個人データ.
        Cbo_exp.Items.Clear()
        Cbo_exp.Items.Add("地区データ")
        Cbo_exp.Items.Add("個人データ")
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
   
    Private Sub Cbo_exp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbo_exp.SelectedIndexChanged
        ' The separator is added to the shared Sw_Path itself, so later selections find it already
        ' there and do not add a second one.
        If Microsoft.VisualBasic.Right(Senkcom.Sw_Path, 1) <> C_Sep Then
            Senkcom.Sw_Path = Senkcom.Sw_Path & C_Sep
        End If
        ' Picking an item overwrites whatever is in the text box with the default name for that
        ' table, e.g. Sw_Path plus Tiku.CSV for index 0.
        Select Case Cbo_exp.SelectedIndex
            Case 0
                Txt_exp_file.Text = Senkcom.Sw_Path & "Tiku.CSV"
            Case 1
                Txt_exp_file.Text = Senkcom.Sw_Path & "Kojin.CSV"
        End Select
    End Sub

    Private Sub Cmd_exp_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_exp_open.Click
        '･出力テキストを指定します。(CSV)
        OpenFileDialog1.Filter = "テキスト(.csv)|*.csv"
        OpenFileDialog1.FilterIndex = 1
        ' The current text, trimmed, seeds the dialog so it opens on the proposed file.
        If Trim(Txt_exp_file.Text) <> "" Then
            OpenFileDialog1.FileName = Trim(Txt_exp_file.Text)
        Else
            OpenFileDialog1.FileName = ""
        End If
        OpenFileDialog1.Multiselect = False
        Dim btn As System.Windows.Forms.DialogResult = OpenFileDialog1.ShowDialog()
        ' Cancel leaves the text box as it was; a chosen name only fills the box, and nothing is
        ' written until the export button is pressed.
        If btn = Windows.Forms.DialogResult.OK Then
            Txt_exp_file.Text = OpenFileDialog1.FileName

        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub Cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click
        ' Top and Left are stored as text and read back with Val in Form6_Exp_Load; closing the
        ' form any other way does not save the position.
        SaveSetting(Senkcom.REG_KEY, "SkExp", "Top", Me.Top)
        SaveSetting(Senkcom.REG_KEY, "SkExp", "Left", Me.Left)
        Me.Close()
    End Sub

    Private Sub Exp_Tiku_Rtn()
        ' Rows come sorted by 地区, so the CSV is in district order; the table name passed to
        ' datasetFetch is the one the loop below reads rows from.
        strSQL = "SELECT * FROM 地区台帳 ORDER BY 地区"
        datSet1 = New DataSet("地区台帳")
        datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "地区台帳")

        Dim sFile As String = Txt_exp_file.Text
        ' False makes an existing file be overwritten rather than appended to.
        Dim sw As StreamWriter = New StreamWriter(sFile, False, Encoding.GetEncoding("shift_jis"))

        ' Sw_Head is set from the header checkbox by Cmd_exp_Text_Click just before this runs.
        If Sw_Head = 1 Then
            Buf = "" & Chr(34) & "地区" & Chr(34) & "," & Chr(34) & "地区名" & Chr(34) & ""
            sw.WriteLine(Buf)
        End If

        With datSet1
            For j = 0 To .Tables("地区台帳").Rows.Count - 1
                ' The district code is written unquoted as a number, and null becomes 0. The name
                ' is quoted with its own quotes doubled, and null becomes an empty string.
                Buf = CNull(.Tables("地区台帳").Rows(j)("地区"), 0)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("地区台帳").Rows(j)("地区名"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34) & ""
                sw.WriteLine(Buf)
            Next
        End With

        ' Closing flushes the buffered text, so the file is only complete after this call.
        sw.Close()
        datSet1 = Nothing
    End Sub
    Private Sub Exp_Kojin_Rtn()
        ' Same pattern as Exp_Tiku_Rtn, but over 選挙台帳 sorted by 番号.
        strSQL = "SELECT * FROM 選挙台帳 ORDER BY 番号"
        datSet1 = New DataSet("選挙台帳")
        datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "選挙台帳")

        Dim sFile As String = Txt_exp_file.Text
        Dim sw As StreamWriter = New StreamWriter(sFile, False, Encoding.GetEncoding("shift_jis"))

        If Sw_Head = 1 Then
            ' The header names 31 columns in the same order the loop below writes its fields; a
            ' field added to one must go at the same position in the other, or the columns shift.
            Buf = "" & Chr(34) & "番号" & Chr(34) _
                  & "," & Chr(34) & "氏名" & Chr(34) _
                  & "," & Chr(34) & "フリガナ" & Chr(34) _
                  & "," & Chr(34) & "地区" & Chr(34) _
                  & "," & Chr(34) & "郵便番号" & Chr(34) _
                  & "," & Chr(34) & "住所1" & Chr(34) & "," & Chr(34) & "住所2" & Chr(34) _
                  & "," & Chr(34) & "電話番号" & Chr(34) _
                  & "," & Chr(34) & "携帯番号" & Chr(34) _
                  & "," & Chr(34) & "家族1" & Chr(34) _
                  & "," & Chr(34) & "家族2" & Chr(34) _
                  & "," & Chr(34) & "家族3" & Chr(34) _
                  & "," & Chr(34) & "家族4" & Chr(34) _
                  & "," & Chr(34) & "家族5" & Chr(34) & "," & "" _
                  & "" & Chr(34) & "家族数" & Chr(34) _
                  & "," & Chr(34) & "紹介者1" & Chr(34) _
                  & "," & Chr(34) & "紹介者2" & Chr(34) _
                  & "," & Chr(34) & "紹介者3" & Chr(34) _
                  & "," & Chr(34) & "グループ1" & Chr(34) _
                  & "," & Chr(34) & "グループ2" & Chr(34) _
                  & "," & Chr(34) & "グループ3" & Chr(34) _
                  & "," & Chr(34) & "メール" & Chr(34) _
                  & "," & Chr(34) & "趣味" & Chr(34) _
                  & "," & Chr(34) & "備考" & Chr(34) _
                  & "," & Chr(34) & "マーク1" & Chr(34) _
                  & "," & Chr(34) & "マーク2" & Chr(34) _
                  & "," & Chr(34) & "マーク3" & Chr(34) _
                  & "," & Chr(34) & "マーク4" & Chr(34) _
                  & "," & Chr(34) & "マーク5" & Chr(34) _
                  & "," & Chr(34) & "登録日" & Chr(34) _
                  & "," & Chr(34) & "変更日" & Chr(34) & ""
            sw.WriteLine(Buf)
        End If

        With datSet1
            For j = 0 To .Tables("選挙台帳").Rows.Count - 1
                ' Only 番号 and 家族数 are written unquoted, with null as 0. Every other field is
                ' quoted, with null as an empty string; quotes in a text are doubled.
                Buf = CNull(.Tables("選挙台帳").Rows(j)("番号"), 0)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("氏名"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("フリガナ"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                ' 地区 is quoted like the text fields but is not passed through Replace, and the
                ' same holds for マーク1 to マーク5 below.
                Buf = Buf & "," & Chr(34) & CNull(.Tables("選挙台帳").Rows(j)("地区"), "") & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("郵便番号"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("住所1"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("住所2"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("電話番号"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("携帯番号"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("家族1"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("家族2"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("家族3"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("家族4"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("家族5"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                ' 家族数 sits between 家族5 and 紹介者1, so its position must match the header.
                Buf = Buf & "," & CNull(.Tables("選挙台帳").Rows(j)("家族数"), 0)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("紹介者1"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("紹介者2"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("紹介者3"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("グループ1"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("グループ2"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("グループ3"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("メール"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("趣味"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("備考"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & CNull(.Tables("選挙台帳").Rows(j)("マーク1"), "") & Chr(34)
                Buf = Buf & "," & Chr(34) & CNull(.Tables("選挙台帳").Rows(j)("マーク2"), "") & Chr(34)
                Buf = Buf & "," & Chr(34) & CNull(.Tables("選挙台帳").Rows(j)("マーク3"), "") & Chr(34)
                Buf = Buf & "," & Chr(34) & CNull(.Tables("選挙台帳").Rows(j)("マーク4"), "") & Chr(34)
                Buf = Buf & "," & Chr(34) & CNull(.Tables("選挙台帳").Rows(j)("マーク5"), "") & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("登録日"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                Buf = Buf & "," & Chr(34) & Replace(CNull(.Tables("選挙台帳").Rows(j)("変更日"), ""), Chr(34), Chr(34) & Chr(34)) & Chr(34)
                sw.WriteLine(Buf)
            Next
        End With

        sw.Close()
        datSet1 = Nothing
    End Sub

    Private Sub Exp_Text_Rtn()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Cleared on every run so a failure from an earlier export does not carry into this
        ' report.
        Sw_Rc = 0
        ' Index -1 never reaches this point, because the click handler rejects it first.
        ' A file that cannot be written (open elsewhere, read-only, no such folder) sets Sw_Rc to 1.
        Try
            Select Case Cbo_exp.SelectedIndex
                Case 0
                    Exp_Tiku_Rtn()
                Case 1
                    Exp_Kojin_Rtn()
            End Select
        Catch ex As Exception
            ' An exception from either writer, whether from the fetch or from the StreamWriter,
            ' ends the export here and the message below reports failure.
            Sw_Rc = 1
        End Try


        ' The cursor is reset before the message box so it does not stay busy while the dialog
        ' waits.
        Me.Cursor = System.Windows.Forms.Cursors.Default

        If Sw_Rc = 0 Then
            MsgBox("正常終了しました｡", MsgBoxStyle.Information, "エクスポート")
        Else
            MsgBox("エクスポートに失敗しました！", MsgBoxStyle.Exclamation, "エクスポート")
        End If
    End Sub

    ''' <summary>
    ''' The file name is checked before the data type, so with both missing only the file message
    ''' appears.
    ''' </summary>
    Private Sub Cmd_exp_Text_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_exp_Text.Click
        ' テキストデータ指定チェック
        If Txt_exp_file.Text = "" Then
            MsgBox("テキストファイルが指定されていません。", MsgBoxStyle.Exclamation, "エクスポート")
            Exit Sub
        End If
        If Cbo_exp.SelectedIndex = -1 Then
            MsgBox("データの種類が指定されていません。", MsgBoxStyle.Exclamation, "エクスポート")
            Exit Sub
        End If

        ' Reset on every click, so clearing the checkbox after an earlier export with headers
        ' gives a file without a header row.
        Sw_Head = 0
        If Txt_exp_file.Text <> "" Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            If Check_Head.Checked = True Then
                Sw_Head = 1
            End If
            ' Exp_Text_Rtn shows the result message itself; this handler only restores the cursor
            ' afterwards.
            Exp_Text_Rtn()
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

End Class
