' Imports district records (地区台帳) or personal records (選挙台帳) into the database reached through
' sqlDb(0). The source is either a Shift_JIS CSV file or the first worksheet of an Excel workbook.
' The user picks a file and a data type, and the import button then checks the inputs, picks one
' of four readers by type and file extension, and reports the outcome through Sw_Rc. Each reader
' can first empty its target table, then checks each row's key and name lengths, looks the key up,
' and issues an UPDATE or an INSERT built as SQL text through SqlText and SqlNumber, echoing the
' row into List1. The handler and the readers share Sw_Csv, Sw_Rc, ON_text, Buf, strSQL and
' datSet1/datSet2, so the handler must set Sw_Csv and clear Sw_Rc before it calls a reader.
Imports System.IO
Imports System.Text
Imports MDBDB
Imports System.Data

''' <summary>
''' Form holding the import controls. Its screen position is kept between runs under the SkImp
''' section of REG_KEY.
''' </summary>
Public Class Form7_Imp

    ''' <summary>
    ''' Restores the saved position and fills the type list. The item order matters: index 0 selects
    ''' the district readers and default file name, and index 1 the personal ones, both here and in
    ''' Cbo_imp_SelectedIndexChanged.
    ''' </summary>
    Private Sub Form7_Imp_Load(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles MyBase.Load
        '
        Me.Cursor = Cursors.WaitCursor
        '
        Dim LLeft, LTop As Integer
        '
        LLeft = Val(GetSetting(REG_KEY, "SkImp", "Left", "0"))
        ' Val turns a missing or non-numeric setting into 0, so a damaged value falls into the
        ' centering case below instead of failing.
        LTop = Val(GetSetting(REG_KEY, "SkImp", "Top", "0"))
        ' Nothing saved (both 0) or a sum over 2000 centers the form instead, e.g. 1500 + 600 = 2100.
        If (LLeft = 0 And LTop = 0) Or (LLeft + LTop > 2000) Then
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.Left = LLeft
            Me.Top = LTop
        End If
        '
        Cbo_imp.Items.Clear()
        ' Index 0 is district data and index 1 is personal data. The Select Case blocks test these
        ' numbers directly, so new items belong after index 1.
        Cbo_imp.Items.Add("地区データ")
        Cbo_imp.Items.Add("個人データ")
        '
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' 
    End Sub

    ''' <summary>
    ''' Lets the user browse for the import file, starting from the path already typed in
    ''' Txt_imp_file. Cancelling leaves the text box unchanged.
    ''' </summary>
    Private Sub Cmd_imp_open_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles Cmd_imp_open.Click
        '
        OpenFileDialog1.Filter = "ﾃｷｽﾄ(.csv)/Excel表(.xls)(.xlsx)|*.csv;*.xls;*.xlsx"
        OpenFileDialog1.FilterIndex = 1
        ' A blank or space-only box opens the dialog with no file name rather than a string of
        ' spaces.
        If Not Trim(Txt_imp_file.Text) = "" Then
            OpenFileDialog1.FileName = Trim(Txt_imp_file.Text)
        Else
            OpenFileDialog1.FileName = ""
        End If
        OpenFileDialog1.Multiselect = False
        '
        Dim result As DialogResult
        ' Only an OK result copies the chosen path back into the text box.
        result = OpenFileDialog1.ShowDialog()
        '
        If result = Windows.Forms.DialogResult.OK Then
            Txt_imp_file.Text = OpenFileDialog1.FileName
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
        '
    End Sub

    ''' <summary>
    ''' Runs one import: it checks the inputs, chooses the mode and the reader, disables the buttons
    ''' while rows are read, then reports from Sw_Rc. Row validation errors are only listed in List1
    ''' and leave Sw_Rc unchanged, so the final message can be 終了 even when some rows were skipped.
    ''' </summary>
    Private Sub Cmd_imp_Text_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles Cmd_imp_Text.Click
        ' テキストファイルを読み込む
        If Txt_imp_file.Text = "" Then
            MsgBox("テキストファイルが指定されていません。", MsgBoxStyle.Exclamation, "インポート")
            Exit Sub
        End If
        If Dir(Txt_imp_file.Text) = "" Then
            MsgBox("テキストファイルが存在しません。", MsgBoxStyle.Exclamation, "インポート")
            Exit Sub
        End If
        ' -1 means no type is chosen. Picking a type also fills in a default path, so this case
        ' arises when a path was typed or browsed first.
        If Cbo_imp.SelectedIndex = -1 Then
            MsgBox("データの種類が指定されていません。", MsgBoxStyle.Exclamation, "インポート")
            Exit Sub
        End If
        '
        If Opt_Add1.Checked Then
            Sw_Csv = 0
        Else
            Sw_Csv = 1
        End If
        '
        Dim sw_ExcelFile As Integer
        ' Excel is recognised by the last letters of the path, ignoring case. For example,
        ' 'list.xlsx' fails the three-letter test (LSX) but passes the four-letter one, 'list.XLS'
        ' passes the first test, and 'list.csv' passes neither and goes to a text reader.
        If UCase(Microsoft.VisualBasic.Right(Txt_imp_file.Text, 3)) = "XLS" Or UCase(Microsoft.VisualBasic.Right(Txt_imp_file.Text, 4)) = "XLSX" Then
            sw_ExcelFile = 1
        Else
            sw_ExcelFile = 0
        End If
        '
        Me.Cursor = Cursors.WaitCursor
        Me.Cursor = System.Windows.Forms.Cursors.Default
        '
        List1.Items.Clear()
        ' Both buttons wait while the rows are read, since the readers let events run.
        Cmd_imp_Text.Enabled = False
        Cmd_OK.Enabled = False
        ' Must be cleared before each run. The CSV readers set it to 2 when they stop early, the
        ' Excel readers to 1 when a row throws.
        Sw_Rc = 0
        ' Index 0 goes to the district readers and index 1 to the personal ones. Within each,
        ' sw_ExcelFile picks the CSV reader or the worksheet reader whose name ends in 2.
        Select Case Cbo_imp.SelectedIndex

            Case 0
                If sw_ExcelFile = 0 Then
                    Call Csv_Tiku_Rtn()
                Else
                    Call Csv_Tiku_Rtn2()
                End If
                ' After the reader returns, Sleep is called with ww_MdbTime multiplied by 1000,
                ' and only then are the buttons enabled again.
                Sleep(ww_MdbTime * 1000)
            Case 1
                If sw_ExcelFile = 0 Then
                    Call Csv_Kojin_Rtn()
                Else
                    Call Csv_Kojin_Rtn2()
                End If
                Sleep(ww_MdbTime * 1000)

        End Select
        ' Re-enabled only after both the reader and the pause have finished.
        Cmd_imp_Text.Enabled = True
        Cmd_OK.Enabled = True
        '
        Me.Cursor = System.Windows.Forms.Cursors.Default
        '
        If Sw_Rc = 0 Then
            ' Excel imports reach this message unless a row threw, which sets Sw_Rc to 1.
            MsgBox("終了しました｡", MsgBoxStyle.Information, "インポート")
        Else
            ' Reached when a CSV reader stopped at a single-space key (Sw_Rc 2) or an Excel reader
            ' caught an exception (Sw_Rc 1).
            MsgBox("エラーがありました！", MsgBoxStyle.Exclamation, "インポート")
        End If
        '
    End Sub

    ''' <summary>
    ''' Saves the current Top and Left under SkImp, the values Form7_Imp_Load reads back, then
    ''' closes the form.
    ''' </summary>
    Private Sub Cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click
        SaveSetting(REG_KEY, "SkImp", "Top", Me.Top)
        SaveSetting(REG_KEY, "SkImp", "Left", Me.Left)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills in a default path for the chosen type, replacing any path already in the box. C_Sep is
    ''' appended to Sw_Path itself when it is missing, so it is added once and later calls find it
    ''' already there.
    ''' </summary>
    Private Sub Cbo_imp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbo_imp.SelectedIndexChanged
        If Microsoft.VisualBasic.Right(Sw_Path, 1) <> C_Sep Then Sw_Path = Sw_Path & C_Sep

        Select Case Cbo_imp.SelectedIndex

            Case 0
                ' For example, a Sw_Path ending in C_Sep gives that folder plus Tiku.CSV.
                Txt_imp_file.Text = Sw_Path & "Tiku.CSV"
            Case 1
                Txt_imp_file.Text = Sw_Path & "Kojin.CSV"

        End Select
    End Sub

    ''' <summary>
    ''' Reads district rows from a CSV file. Each line goes into Buf, Csv_Henkan is called, and
    ''' ON_text(1) and ON_text(2) are checked as the code and the name. Valid rows with a code from
    ''' 1 to 99999999 are upserted into 地区台帳 by code, and every line read, valid or not, is echoed
    ''' into List1. The reader is opened before the optional delete, so an error opening the file is
    ''' raised before the table is emptied.
    ''' </summary>
    Private Sub Csv_Tiku_Rtn()
        '
        Dim ww_Sumidx As Integer
        Dim Smfn As String
        '
        Smfn = Txt_imp_file.Text
        ' Read as Shift_JIS, the encoding that the export writes, whatever the system code
        ' page is.
        Dim sr As StreamReader = New StreamReader(Smfn, Encoding.GetEncoding("shift_jis"))  '新しいsr を 追加
        '
        If Sw_Csv = 0 Then
        Else
            ' In replace mode, every district row is deleted and committed in its own transaction
            ' before the first line is read. The row writes below are issued one at a time,
            ' outside that transaction.
            sqlDb(0).BeginTransaction(0)
            strSQL = "DELETE FROM 地区台帳 "
            sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
            sqlCmd.ExecuteNonQuery()
            sqlDb(0).CommitTransaction(0)
            List1.Items.Clear()
            ww_Sumidx = 0
        End If
        '
        While (sr.Peek >= 0)
            '
            Dim errkbn As Integer
            ' ww_Sumidx numbers the lines from 1 for the messages. Heading and rejected lines are
            ' counted too, so the number matches the line's position in the file.
            ww_Sumidx = ww_Sumidx + 1
            errkbn = 0
            ' ReadLine strips the line ending, and the loop above stops once Peek finds no more
            ' characters.
            Buf = sr.ReadLine

            ' Csv_Henkan is called on each new line before any ON_text field is read below.
            Call Csv_Henkan()
            '
            System.Console.WriteLine("■read_csv■" & Buf & ON_text(1))
            '
            If ON_text(1) = " " Then
                Sw_Rc = 2
                Exit While
            End If
            '
            Dim msg As String
            '' エラーチェック
            If Encoding.GetEncoding("Shift_JIS").GetByteCount(ON_text(1)) <> Len(ON_text(1)) Then
                msg = "第" & ww_Sumidx & "行目 見出し項目です"
                List1.Items.Add(msg)
                errkbn = 3
            Else
                ' The code must be 1 to 8 characters and the name 1 to 50. An empty or longer
                ' field logs a message and sets errkbn to 1. Both checks always run, so one row
                ' can log two messages.
                If Len(ON_text(1)) > 0 And Len(ON_text(1)) <= 8 Then
                Else
                    msg = "第" & ww_Sumidx & "行目[地区コード]""" & ON_text(1) & """桁数の誤り"
                    List1.Items.Add(msg)
                    errkbn = 1
                End If
                '
                If Len(ON_text(2)) > 0 And Len(ON_text(2)) <= 50 Then
                Else
                    msg = "第" & ww_Sumidx & "行目[地区名]""" & ON_text(2) & """桁数の誤り"
                    List1.Items.Add(msg)
                    errkbn = 1
                End If
            End If
            '
            If errkbn = 0 And Val(ON_text(1)) >= 1 And Val(ON_text(1)) < 100000000 Then
                ' Looks the code up to choose between UPDATE and INSERT. The code is formatted by
                ' Val here and by SqlNumber in the statements, which give the same number, so
                ' '0012' finds and stores 12.
                strSQL = "SELECT * FROM 地区台帳 WHERE 地区 = " & Val(ON_text(1))
                datSet2 = New DataSet("地区台帳")
                datSet2 = sqlDb(0).datasetFetch(0, strSQL, datSet2, "地区台帳")
                ' Any existing row with this code is updated in place. The name is the only column
                ' changed.
                If datSet2.Tables("地区台帳").Rows.Count > 0 Then
                    strSQL = "UPDATE 地区台帳 SET "
                    ' SqlText doubles quotes inside the name, so a name such as O'Hara stays
                    ' inside the single-quoted literal.
                    strSQL = strSQL & " 地区名 = '" & SqlText(CNull(ON_text(2), " ")) & "'"
                    strSQL = strSQL & "  WHERE 地区 = " & SqlNumber(CNull(ON_text(1), 0))
                Else
                    strSQL = "INSERT INTO 地区台帳 ("
                    strSQL = strSQL & "地区,"
                    strSQL = strSQL & "地区名"
                    strSQL = strSQL & ") VALUES ("
                    strSQL = strSQL & SqlNumber(CNull(ON_text(1), 0)) & ","
                    strSQL = strSQL & "'" & SqlText(CNull(ON_text(2), " ")) & "'"
                    strSQL = strSQL & ")"
                End If
                ' Each row's statement runs immediately, so rows written before a later failure
                ' remain in the table.
                sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
                sqlCmd.ExecuteNonQuery()
                ' The fetched dataset is dropped on each row, and the next row creates a new one.
                datSet2 = Nothing
            End If
            '
            List1.Items.Add(Buf)
            ' Lets the list repaint during a long import. 実行 and OK are disabled meanwhile.
            Application.DoEvents()
            '
        End While
        sr.Close()
        '
    End Sub

    ''' <summary>
    ''' Reads personal rows from a CSV file into 選挙台帳, keyed by 番号, with the same per-line flow as
    ''' Csv_Tiku_Rtn: single-space stop, heading check, length checks, lookup, then UPDATE or
    ''' INSERT. The number may be 1 to 13 characters and has no numeric range check. Text fields are
    ''' cut with Left to fixed widths before quoting.
    ''' </summary>
    Private Sub Csv_Kojin_Rtn()
        '
        Dim ww_Sumidx As Integer
        Dim Smfn As String
        '
        If Sw_Csv = 0 Then
        Else
            ' Replace mode empties 選挙台帳 and commits before the file is opened, unlike the district
            ' CSV reader.
            sqlDb(0).BeginTransaction(0)
            strSQL = "DELETE FROM 選挙台帳 "
            sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
            sqlCmd.ExecuteNonQuery()
            sqlDb(0).CommitTransaction(0)
            List1.Items.Clear()
            ww_Sumidx = 0
        End If
        '
        Smfn = Txt_imp_file.Text
        ' Shift_JIS is the encoding used for reading here too, whatever the system code page is.
        Dim sr As StreamReader = New StreamReader(Smfn, Encoding.GetEncoding("shift_jis"))  '新しいsr を 追加
        '
        While (sr.Peek >= 0)
            '
            Dim errkbn As Integer
            ww_Sumidx = ww_Sumidx + 1
            errkbn = 0
            Buf = sr.ReadLine

            Call Csv_Henkan()
            '
            If ON_text(1) = " " Then
                Sw_Rc = 2
                Exit While
            End If
            '
            Dim msg As String
            '' エラーチェック
            If Encoding.GetEncoding("Shift_JIS").GetByteCount(ON_text(1)) <> Len(ON_text(1)) Then
                msg = "第" & ww_Sumidx & "行目 見出し項目です"
                List1.Items.Add(msg)
                errkbn = 3
            Else
                ' The number may be up to 13 characters and the name up to 50. Both checks run, so
                ' one row can log two messages.
                If Len(ON_text(1)) > 0 And Len(ON_text(1)) <= 13 Then
                Else
                    msg = "第" & ww_Sumidx & "行目[番号]""" & ON_text(1) & """桁数の誤り"
                    List1.Items.Add(msg)
                    errkbn = 1
                End If
                '
                If Len(ON_text(2)) > 0 And Len(ON_text(2)) <= 50 Then
                Else
                    msg = "第" & ww_Sumidx & "行目[氏名]""" & ON_text(2) & """桁数の誤り"
                    List1.Items.Add(msg)
                    errkbn = 1
                End If
            End If
            '
            If errkbn = 0 Then
                '
                strSQL = "SELECT * FROM 選挙台帳 WHERE 番号 = " & SqlNumber(ON_text(1))
                datSet1 = New DataSet("選挙台帳")
                datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "選挙台帳")
                ' An existing 番号 gets every listed column overwritten from this line, blanks
                ' included.
                If datSet1.Tables("選挙台帳").Rows.Count > 0 Then
                    strSQL = "UPDATE 選挙台帳 SET "
                    ' Each text field is cut with Left to a fixed width before CNull and quoting,
                    ' so a 120-character name keeps its first 100. The same widths appear in the
                    ' INSERT and in Csv_Kojin_Rtn2 and must be changed together.
                    strSQL = strSQL & " 氏名 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(2), 100), " ")) & "',"
                    strSQL = strSQL & " フリガナ = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(3), 100), " ")) & "',"
                    ' 地区 and 家族数 are numeric. SqlNumber keeps the leading number, so '3人' gives 3
                    ' and a blank field gives 0.
                    strSQL = strSQL & " 地区 = " & SqlNumber(CNull(ON_text(4), 0)) & ","
                    strSQL = strSQL & " 郵便番号 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(5), 15), " ")) & "',"
                    strSQL = strSQL & " 住所1 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(6), 255), " ")) & "',"
                    strSQL = strSQL & " 住所2 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(7), 255), " ")) & "',"
                    strSQL = strSQL & " 電話番号 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(8), 15), " ")) & "',"
                    strSQL = strSQL & " 携帯番号 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(9), 15), " ")) & "',"
                    strSQL = strSQL & " 家族1 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(10), 50), " ")) & "',"
                    strSQL = strSQL & " 家族2 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(11), 50), " ")) & "',"
                    strSQL = strSQL & " 家族3 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(12), 50), " ")) & "',"
                    strSQL = strSQL & " 家族4 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(13), 50), " ")) & "',"
                    strSQL = strSQL & " 家族5 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(14), 50), " ")) & "',"
                    strSQL = strSQL & " 家族数 = " & SqlNumber(CNull(ON_text(15), 0)) & ","
                    strSQL = strSQL & " 紹介者1 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(16), 50), " ")) & "',"
                    strSQL = strSQL & " 紹介者2 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(17), 50), " ")) & "',"
                    strSQL = strSQL & " 紹介者3 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(18), 50), " ")) & "',"
                    strSQL = strSQL & " グループ1 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(19), 50), " ")) & "',"
                    strSQL = strSQL & " グループ2 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(20), 50), " ")) & "',"
                    strSQL = strSQL & " グループ3 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(21), 50), " ")) & "',"
                    strSQL = strSQL & " メール = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(22), 255), " ")) & "',"
                    strSQL = strSQL & " 趣味 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(23), 50), " ")) & "',"
                    strSQL = strSQL & " 備考 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(24), 50), " ")) & "',"
                    ' Each mark is True only when its field reads TRUE in any letter case, such as
                    ' 'true'. Values like '1', 'yes' or a blank give False.
                    If UCase(ON_text(25)) = "TRUE" Then strSQL = strSQL & " マーク1 = True," Else strSQL = strSQL & " マーク1 = False,"
                    If UCase(ON_text(26)) = "TRUE" Then strSQL = strSQL & " マーク2 = True," Else strSQL = strSQL & " マーク2 = False,"
                    If UCase(ON_text(27)) = "TRUE" Then strSQL = strSQL & " マーク3 = True," Else strSQL = strSQL & " マーク3 = False,"
                    If UCase(ON_text(28)) = "TRUE" Then strSQL = strSQL & " マーク4 = True," Else strSQL = strSQL & " マーク4 = False,"
                    If UCase(ON_text(29)) = "TRUE" Then strSQL = strSQL & " マーク5 = True," Else strSQL = strSQL & " マーク5 = False,"
                    ' Fields 31 and 32 fill 登録日 and 変更日, each cut to 10 characters. This CSV
                    ' reader does not use fields 30 and 33.
                    strSQL = strSQL & " 登録日 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(31), 10), " ")) & "',"
                    strSQL = strSQL & " 変更日 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(32), 10), " ")) & "'"
                    ' The key is formatted the same way as in the lookup, so the row found is the
                    ' row updated.
                    strSQL = strSQL & "  WHERE 番号 = " & SqlNumber(ON_text(1))
                Else
                    ' Columns are listed in the same order as the values below. A new column must
                    ' be added to both lists at the same position.
                    strSQL = "INSERT INTO 選挙台帳 ("
                    strSQL = strSQL & "番号,"
                    strSQL = strSQL & "氏名,"
                    strSQL = strSQL & "フリガナ,"
                    strSQL = strSQL & "地区,"
                    strSQL = strSQL & "郵便番号,"
                    strSQL = strSQL & "住所1,"
                    strSQL = strSQL & "住所2,"
                    strSQL = strSQL & "電話番号,"
                    strSQL = strSQL & "携帯番号,"
                    strSQL = strSQL & "家族1,"
                    strSQL = strSQL & "家族2,"
                    strSQL = strSQL & "家族3,"
                    strSQL = strSQL & "家族4,"
                    strSQL = strSQL & "家族5,"
                    strSQL = strSQL & "家族数,"
                    strSQL = strSQL & "紹介者1,"
                    strSQL = strSQL & "紹介者2,"
                    strSQL = strSQL & "紹介者3,"
                    strSQL = strSQL & "グループ1,"
                    strSQL = strSQL & "グループ2,"
                    strSQL = strSQL & "グループ3,"
                    strSQL = strSQL & "メール,"
                    strSQL = strSQL & "趣味,"
                    strSQL = strSQL & "備考,"
                    strSQL = strSQL & "マーク1,"
                    strSQL = strSQL & "マーク2,"
                    strSQL = strSQL & "マーク3,"
                    strSQL = strSQL & "マーク4,"
                    strSQL = strSQL & "マーク5,"
                    strSQL = strSQL & "登録日,"
                    strSQL = strSQL & "変更日"
                    strSQL = strSQL & ") VALUES ('"
                    ' 番号 is written as a quoted literal here, unlike the numeric form used in the
                    ' lookup and in the UPDATE.
                    strSQL = strSQL & SqlText(ON_text(1)) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(2), 100), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(3), 100), " ")) & "',"
                    strSQL = strSQL & SqlNumber(CNull(ON_text(4), 0)) & ","
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(5), 15), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(6), 255), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(7), 255), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(8), 15), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(9), 15), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(10), 50), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(11), 50), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(12), 50), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(13), 50), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(14), 50), " ")) & "',"
                    strSQL = strSQL & SqlNumber(CNull(ON_text(15), 0)) & ","
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(16), 50), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(17), 50), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(18), 50), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(19), 50), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(20), 50), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(21), 50), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(22), 255), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(23), 50), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(24), 50), " ")) & "',"
                    If UCase(ON_text(25)) = "TRUE" Then strSQL = strSQL & " True," Else strSQL = strSQL & " False,"
                    If UCase(ON_text(26)) = "TRUE" Then strSQL = strSQL & " True," Else strSQL = strSQL & " False,"
                    If UCase(ON_text(27)) = "TRUE" Then strSQL = strSQL & " True," Else strSQL = strSQL & " False,"
                    If UCase(ON_text(28)) = "TRUE" Then strSQL = strSQL & " True," Else strSQL = strSQL & " False,"
                    If UCase(ON_text(29)) = "TRUE" Then strSQL = strSQL & " True," Else strSQL = strSQL & " False,"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(31), 10), " ")) & "',"
                    strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(32), 10), " ")) & "'"
                    strSQL = strSQL & ")"
                End If
                ' Runs the UPDATE or INSERT built above, one statement per valid row.
                sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
                sqlCmd.ExecuteNonQuery()
                datSet1 = Nothing
            End If
            '
            List1.Items.Add(Buf)
            ' Lets the list repaint between lines. The handler keeps both buttons disabled until
            ' this loop ends.
            Application.DoEvents()
            '
        End While
        sr.Close()
    End Sub

    ''' <summary>
    ''' Reads district rows from the first worksheet of an Excel workbook, one row per pass starting
    ''' at row 1, using column A as the code and column B as the name. The loop ends at the first
    ''' row whose column A is blank after trimming. The checks and the upsert match Csv_Tiku_Rtn.
    ''' </summary>
    Private Sub Csv_Tiku_Rtn2()
        '
        Dim Smfn As String
        Dim ww_Sumidx As Integer
        Dim r As Integer
        Dim msg As String
        '
        If Sw_Csv = 0 Then
        Else
            ' Replace mode empties 地区台帳 before the workbook is opened.
            sqlDb(0).BeginTransaction(0)
            strSQL = "DELETE FROM 地区台帳 "
            sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
            sqlCmd.ExecuteNonQuery()
            sqlDb(0).CommitTransaction(0)
        End If
        '
        Smfn = Txt_imp_file.Text
        '
        List1.Items.Clear()
        '
        Dim obj As Object
        ' GetObject with a file path returns the workbook as a COM object. Its worksheets and
        ' cells are then reached late-bound through obj.
        obj = GetObject(Smfn)
        ww_Sumidx = 0
        '
        Dim Sheetidx As Integer
        ' Cleared here as well as in the caller.
        Sw_Rc = 0
        '
        r = 0
        ' Any exception inside the loop ends the import at that row and sets Sw_Rc to 1, so the
        ' error message is shown.
        Try
            ' r holds the row state: 0 is valid, 1 is a length error, 3 is a heading, and 9 is the
            ' end of data. It is reset to 0 at the start of each pass.
            While r <> 9
                '
                r = 0
                ' Sheetidx starts at 0, so the first pass reads row 1, matching Excel's 1-based
                ' rows. ww_Sumidx counts the same rows for the messages.
                Sheetidx = Sheetidx + 1
                ww_Sumidx = ww_Sumidx + 1
                '
                ON_text(1) = obj.Worksheets(1).Cells(Sheetidx, 1).Value
                ON_text(2) = obj.Worksheets(1).Cells(Sheetidx, 2).Value
                '
                If Trim(ON_text(1)) = "" Then
                    r = 9
                    Exit While
                End If
                '
                Buf = ON_text(1)
                Buf = Buf & "," & ON_text(2)
                '
                If Encoding.GetEncoding("Shift_JIS").GetByteCount(ON_text(1)) <> Len(ON_text(1)) Then
                    msg = "第" & ww_Sumidx & "行目 見出し項目です"
                    List1.Items.Add(msg)
                    r = 3
                Else
                    ' Same limits as the CSV reader: a code of 1 to 8 characters and a name of 1
                    ' to 50.
                    If Len(ON_text(1)) > 0 And Len(ON_text(1)) <= 8 Then
                    Else
                        msg = "第" & ww_Sumidx & "行目[地区コード]""" & ON_text(1) & """桁数の誤り"
                        List1.Items.Add(msg)
                        r = 1
                    End If
                    If Len(ON_text(2)) > 0 And Len(ON_text(2)) <= 50 Then
                    Else
                        msg = "第" & ww_Sumidx & "行目[地区名]""" & ON_text(2) & """桁数の誤り"
                        List1.Items.Add(msg)
                        r = 1
                    End If
                End If
                '
                If r = 0 And Val(ON_text(1)) >= 1 And Val(ON_text(1)) < 100000000 Then
                    strSQL = "SELECT * FROM 地区台帳 WHERE 地区 = " & Val(ON_text(1))
                    datSet2 = New DataSet("地区台帳")
                    datSet2 = sqlDb(0).datasetFetch(0, strSQL, datSet2, "地区台帳")
                    ' An existing code gets its name overwritten. Otherwise a new row is inserted.
                    If datSet2.Tables("地区台帳").Rows.Count > 0 Then
                        strSQL = "UPDATE 地区台帳 SET "
                        strSQL = strSQL & " 地区名 = '" & SqlText(CNull(ON_text(2), " ")) & "'"
                        strSQL = strSQL & "  WHERE 地区 = " & SqlNumber(CNull(ON_text(1), 0))
                    Else
                        strSQL = "INSERT INTO 地区台帳 ("
                        strSQL = strSQL & "地区,"
                        strSQL = strSQL & "地区名"
                        strSQL = strSQL & ") VALUES ("
                        strSQL = strSQL & SqlNumber(CNull(ON_text(1), 0)) & ","
                        strSQL = strSQL & "'" & SqlText(CNull(ON_text(2), " ")) & "'"
                        strSQL = strSQL & ")"
                    End If
                    sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
                    sqlCmd.ExecuteNonQuery()
                    datSet2 = Nothing
                End If
                '
                List1.Items.Add(Buf)
                Application.DoEvents()
                '
            End While
        Catch ex As Exception
            Sw_Rc = 1
        End Try
        ' The workbook reference is dropped after the loop ends or fails.
        obj = Nothing

    End Sub

    ''' <summary>
    ''' Reads personal rows from the first worksheet, copying columns 1 to 33 into ON_text(1..33),
    ''' and upserts them into 選挙台帳 by 番号 with the same checks as Csv_Kojin_Rtn. Unlike the CSV
    ''' reader, it also writes 選挙期 from column 30 and 削除日 from column 33. The loop stops at the
    ''' first blank column A, and an exception sets Sw_Rc to 1.
    ''' </summary>
    Private Sub Csv_Kojin_Rtn2()
        '
        Dim Smfn As String
        Dim ww_Sumidx As Integer
        Dim r As Integer
        Dim msg As String
        '
        If Sw_Csv = 0 Then
        Else
            ' Replace mode empties 選挙台帳 and commits before the workbook is opened.
            sqlDb(0).BeginTransaction(0)
            strSQL = "DELETE FROM 選挙台帳 "
            sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
            sqlCmd.ExecuteNonQuery()
            sqlDb(0).CommitTransaction(0)
        End If
        '
        Smfn = Txt_imp_file.Text
        List1.Items.Clear()
        Dim obj As Object
        obj = GetObject(Smfn)
        ww_Sumidx = 0
        '
        Dim Sheetidx As Integer
        Sw_Rc = 0
        '
        r = 0
        Try
            ' The loop ends through the blank-row exit below or through an exception. r is reset
            ' at the top of each pass.
            While r <> 9
                '
                r = 0
                Sheetidx = Sheetidx + 1
                ww_Sumidx = ww_Sumidx + 1
                '
                ON_text(1) = obj.Worksheets(1).Cells(Sheetidx, 1).Value
                ON_text(2) = obj.Worksheets(1).Cells(Sheetidx, 2).Value
                ON_text(3) = obj.Worksheets(1).Cells(Sheetidx, 3).Value
                ON_text(4) = obj.Worksheets(1).Cells(Sheetidx, 4).Value
                ON_text(5) = obj.Worksheets(1).Cells(Sheetidx, 5).Value
                ON_text(6) = obj.Worksheets(1).Cells(Sheetidx, 6).Value
                ON_text(7) = obj.Worksheets(1).Cells(Sheetidx, 7).Value
                ON_text(8) = obj.Worksheets(1).Cells(Sheetidx, 8).Value
                ON_text(9) = obj.Worksheets(1).Cells(Sheetidx, 9).Value
                ON_text(10) = obj.Worksheets(1).Cells(Sheetidx, 10).Value
                ON_text(11) = obj.Worksheets(1).Cells(Sheetidx, 11).Value
                ON_text(12) = obj.Worksheets(1).Cells(Sheetidx, 12).Value
                ON_text(13) = obj.Worksheets(1).Cells(Sheetidx, 13).Value
                ON_text(14) = obj.Worksheets(1).Cells(Sheetidx, 14).Value
                ON_text(15) = obj.Worksheets(1).Cells(Sheetidx, 15).Value
                ON_text(16) = obj.Worksheets(1).Cells(Sheetidx, 16).Value
                ON_text(17) = obj.Worksheets(1).Cells(Sheetidx, 17).Value
                ON_text(18) = obj.Worksheets(1).Cells(Sheetidx, 18).Value
                ON_text(19) = obj.Worksheets(1).Cells(Sheetidx, 19).Value
                ON_text(20) = obj.Worksheets(1).Cells(Sheetidx, 20).Value
                ON_text(21) = obj.Worksheets(1).Cells(Sheetidx, 21).Value
                ON_text(22) = obj.Worksheets(1).Cells(Sheetidx, 22).Value
                ON_text(23) = obj.Worksheets(1).Cells(Sheetidx, 23).Value
                ON_text(24) = obj.Worksheets(1).Cells(Sheetidx, 24).Value
                ON_text(25) = obj.Worksheets(1).Cells(Sheetidx, 25).Value
                ON_text(26) = obj.Worksheets(1).Cells(Sheetidx, 26).Value
                ON_text(27) = obj.Worksheets(1).Cells(Sheetidx, 27).Value
                ON_text(28) = obj.Worksheets(1).Cells(Sheetidx, 28).Value
                ON_text(29) = obj.Worksheets(1).Cells(Sheetidx, 29).Value
                ON_text(30) = obj.Worksheets(1).Cells(Sheetidx, 30).Value
                ON_text(31) = obj.Worksheets(1).Cells(Sheetidx, 31).Value
                ON_text(32) = obj.Worksheets(1).Cells(Sheetidx, 32).Value
                ON_text(33) = obj.Worksheets(1).Cells(Sheetidx, 33).Value
                '
                If Trim(ON_text(1)) = "" Then
                    r = 9
                    Exit While
                End If
                '
                Buf = ON_text(1)
                Buf = Buf & "," & ON_text(2)
                Buf = Buf & "," & ON_text(3)
                Buf = Buf & "," & ON_text(4)
                Buf = Buf & "," & ON_text(5)
                Buf = Buf & "," & ON_text(6)
                Buf = Buf & "," & ON_text(7)
                Buf = Buf & "," & ON_text(8)
                Buf = Buf & "," & ON_text(9)
                Buf = Buf & "," & ON_text(10)
                Buf = Buf & "," & ON_text(11)
                Buf = Buf & "," & ON_text(12)
                Buf = Buf & "," & ON_text(13)
                Buf = Buf & "," & ON_text(14)
                Buf = Buf & "," & ON_text(15)
                ' A double-byte first column marks a heading row, which is skipped without length
                ' checks.
                If Encoding.GetEncoding("Shift_JIS").GetByteCount(ON_text(1)) <> Len(ON_text(1)) Then
                    msg = "第" & ww_Sumidx & "行目 見出し項目です"
                    List1.Items.Add(msg)
                    r = 3
                Else
                    ' The number may be up to 13 characters and the name up to 50, as in the CSV
                    ' reader.
                    If Len(ON_text(1)) > 0 And Len(ON_text(1)) <= 13 Then
                    Else
                        msg = "第" & ww_Sumidx & "行目[番号]""" & ON_text(1) & """桁数の誤り"
                        List1.Items.Add(msg)
                        r = 1
                    End If
                    If Len(ON_text(2)) > 0 And Len(ON_text(2)) <= 50 Then
                    Else
                        msg = "第" & ww_Sumidx & "行目[氏名]""" & ON_text(2) & """桁数の誤り"
                        List1.Items.Add(msg)
                        r = 1
                    End If
                End If
                '
                If r = 0 Then
                    ' The SqlNumber lookup treats '000123' and '123' as the same key, while the
                    ' INSERT stores the text as given.
                    strSQL = "SELECT * FROM 選挙台帳 WHERE 番号 = " & SqlNumber(ON_text(1))
                    datSet1 = New DataSet("選挙台帳")
                    datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "選挙台帳")
                    ' An existing 番号 has all 33 mapped columns overwritten from this worksheet
                    ' row.
                    If datSet1.Tables("選挙台帳").Rows.Count > 0 Then
                        strSQL = "UPDATE 選挙台帳 SET "
                        strSQL = strSQL & " 氏名 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(2), 100), " ")) & "',"
                        strSQL = strSQL & " フリガナ = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(3), 100), " ")) & "',"
                        strSQL = strSQL & " 地区 = " & SqlNumber(CNull(ON_text(4), 0)) & ","
                        strSQL = strSQL & " 郵便番号 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(5), 15), " ")) & "',"
                        strSQL = strSQL & " 住所1 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(6), 255), " ")) & "',"
                        strSQL = strSQL & " 住所2 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(7), 255), " ")) & "',"
                        strSQL = strSQL & " 電話番号 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(8), 15), " ")) & "',"
                        strSQL = strSQL & " 携帯番号 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(9), 15), " ")) & "',"
                        strSQL = strSQL & " 家族1 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(10), 50), " ")) & "',"
                        strSQL = strSQL & " 家族2 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(11), 50), " ")) & "',"
                        strSQL = strSQL & " 家族3 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(12), 50), " ")) & "',"
                        strSQL = strSQL & " 家族4 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(13), 50), " ")) & "',"
                        strSQL = strSQL & " 家族5 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(14), 50), " ")) & "',"
                        strSQL = strSQL & " 家族数 = " & SqlNumber(CNull(ON_text(15), 0)) & ","
                        strSQL = strSQL & " 紹介者1 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(16), 50), " ")) & "',"
                        strSQL = strSQL & " 紹介者2 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(17), 50), " ")) & "',"
                        strSQL = strSQL & " 紹介者3 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(18), 50), " ")) & "',"
                        strSQL = strSQL & " グループ1 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(19), 50), " ")) & "',"
                        strSQL = strSQL & " グループ2 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(20), 50), " ")) & "',"
                        strSQL = strSQL & " グループ3 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(21), 50), " ")) & "',"
                        strSQL = strSQL & " メール = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(22), 255), " ")) & "',"
                        strSQL = strSQL & " 趣味 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(23), 50), " ")) & "',"
                        strSQL = strSQL & " 備考 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(24), 50), " ")) & "',"
                        ' Marks are True only for TRUE in any letter case. Excel boolean cells
                        ' become TRUE or FALSE text when they reach ON_text.
                        If UCase(ON_text(25)) = "TRUE" Then strSQL = strSQL & " マーク1 = True," Else strSQL = strSQL & " マーク1 = False,"
                        If UCase(ON_text(26)) = "TRUE" Then strSQL = strSQL & " マーク2 = True," Else strSQL = strSQL & " マーク2 = False,"
                        If UCase(ON_text(27)) = "TRUE" Then strSQL = strSQL & " マーク3 = True," Else strSQL = strSQL & " マーク3 = False,"
                        If UCase(ON_text(28)) = "TRUE" Then strSQL = strSQL & " マーク4 = True," Else strSQL = strSQL & " マーク4 = False,"
                        If UCase(ON_text(29)) = "TRUE" Then strSQL = strSQL & " マーク5 = True," Else strSQL = strSQL & " マーク5 = False,"
                        ' 選挙期 comes from column 30 through SqlNumber. The three dates are each cut
                        ' to 10 characters in this UPDATE.
                        strSQL = strSQL & " 選挙期 = " & SqlNumber(CNull(ON_text(30), 0)) & ","
                        strSQL = strSQL & " 登録日 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(31), 10), " ")) & "',"
                        strSQL = strSQL & " 変更日 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(32), 10), " ")) & "',"
                        strSQL = strSQL & " 削除日 = '" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(33), 10), " ")) & "'"
                        strSQL = strSQL & "  WHERE 番号 = " & SqlNumber(ON_text(1))
                    Else
                        strSQL = "INSERT INTO 選挙台帳 ("
                        strSQL = strSQL & "番号,"
                        strSQL = strSQL & "氏名,"
                        strSQL = strSQL & "フリガナ,"
                        strSQL = strSQL & "地区,"
                        strSQL = strSQL & "郵便番号,"
                        strSQL = strSQL & "住所1,"
                        strSQL = strSQL & "住所2,"
                        strSQL = strSQL & "電話番号,"
                        strSQL = strSQL & "携帯番号,"
                        strSQL = strSQL & "家族1,"
                        strSQL = strSQL & "家族2,"
                        strSQL = strSQL & "家族3,"
                        strSQL = strSQL & "家族4,"
                        strSQL = strSQL & "家族5,"
                        strSQL = strSQL & "家族数,"
                        strSQL = strSQL & "紹介者1,"
                        strSQL = strSQL & "紹介者2,"
                        strSQL = strSQL & "紹介者3,"
                        strSQL = strSQL & "グループ1,"
                        strSQL = strSQL & "グループ2,"
                        strSQL = strSQL & "グループ3,"
                        strSQL = strSQL & "メール,"
                        strSQL = strSQL & "趣味,"
                        strSQL = strSQL & "備考,"
                        strSQL = strSQL & "マーク1,"
                        strSQL = strSQL & "マーク2,"
                        strSQL = strSQL & "マーク3,"
                        strSQL = strSQL & "マーク4,"
                        strSQL = strSQL & "マーク5,"
                        strSQL = strSQL & "選挙期,"
                        strSQL = strSQL & "登録日,"
                        strSQL = strSQL & "変更日,"
                        strSQL = strSQL & "削除日"
                        strSQL = strSQL & ") VALUES ('"
                        strSQL = strSQL & SqlText(ON_text(1)) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(2), 100), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(3), 100), " ")) & "',"
                        strSQL = strSQL & SqlNumber(CNull(ON_text(4), 0)) & ","
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(5), 15), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(6), 255), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(7), 255), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(8), 15), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(9), 15), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(10), 50), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(11), 50), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(12), 50), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(13), 50), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(14), 50), " ")) & "',"
                        strSQL = strSQL & SqlNumber(CNull(ON_text(15), 0)) & ","
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(16), 50), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(17), 50), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(18), 50), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(19), 50), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(20), 50), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(21), 50), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(22), 255), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(23), 50), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(Microsoft.VisualBasic.Left(ON_text(24), 50), " ")) & "',"
                        If UCase(ON_text(25)) = "TRUE" Then strSQL = strSQL & " True," Else strSQL = strSQL & " False,"
                        If UCase(ON_text(26)) = "TRUE" Then strSQL = strSQL & " True," Else strSQL = strSQL & " False,"
                        If UCase(ON_text(27)) = "TRUE" Then strSQL = strSQL & " True," Else strSQL = strSQL & " False,"
                        If UCase(ON_text(28)) = "TRUE" Then strSQL = strSQL & " True," Else strSQL = strSQL & " False,"
                        If UCase(ON_text(29)) = "TRUE" Then strSQL = strSQL & " True," Else strSQL = strSQL & " False,"
                        ' In the INSERT, 選挙期 goes through Val directly, and the three dates are
                        ' not cut to 10 characters as they are in the UPDATE.
                        strSQL = strSQL & Val(ON_text(30)) & ","
                        strSQL = strSQL & "'" & SqlText(CNull(ON_text(31), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(ON_text(32), " ")) & "',"
                        strSQL = strSQL & "'" & SqlText(CNull(ON_text(33), " ")) & "'"
                        strSQL = strSQL & ")"
                    End If
                    ' Each statement runs as soon as it is built, so rows before a failing row
                    ' remain written.
                    sqlCmd = sqlDb(0).sqlExecute(0, strSQL)
                    sqlCmd.ExecuteNonQuery()
                    datSet1 = Nothing
                End If
                '
                List1.Items.Add(Buf)
                Application.DoEvents()
                '
            End While
        Catch ex As Exception
            ' Sets the flag the handler reads to show the error message. The failing row and all
            ' rows after it are not imported.
            Sw_Rc = 1
        End Try
        obj = Nothing
        '
    End Sub

    ''' <summary>
    ''' Prepares any value for a single-quoted SQL literal by doubling each quote, so O'Hara becomes
    ''' O''Hara. Convert.ToString gives an empty string for Nothing. The caller adds the surrounding
    ''' quotes.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function

    ''' <summary>
    ''' Formats a value as a number for SQL. Val reads leading digits and skips spaces, so '12abc'
    ''' gives 12, ' 1 2' gives 12, and '' or 'abc' give 0. The result is always a number's text,
    ''' never an empty string, so a numeric column always receives a value.
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        Return CStr(Val(Convert.ToString(value)))
    End Function

End Class
