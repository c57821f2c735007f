''' <summary>
''' Exports either the district table or the roster table from the database into a new Excel
''' workbook, driving Excel through late-bound COM automation. Picking a data type in Cbo_exp
''' proposes a default file name, the open button lets the user choose another, and the export
''' button stores the heading flag in Sw_Head and the path in FileName1 before calling
''' Exp_Excel_Rtn, which hands off to one of two writer routines. Each writer fills a freshly
''' inserted first sheet, saves it to FileName1 and reports success or failure through the shared
''' Sw_Rc flag. The form's position is read from the registry on load and saved when OK closes it.
''' </summary>
Public Class Form61_Excel
    ''' <summary>
    ''' Target workbook path, set by Cmd_exp_Text_Click just before an export and read by both
    ''' writers in SaveAs; it is empty until the first export.
    ''' </summary>
    Dim FileName1 As String

    Private Sub Form61_Excel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim LLeft, LTop As Integer

        Me.Cursor = Cursors.WaitCursor

        ' Position saved by Cmd_OK_Click under the SkExcel section; "0" is the default when no
        ' value has been stored yet.
        LLeft = Val(GetSetting(REG_KEY, "SkExcel", "Left", "0"))
        LTop = Val(GetSetting(REG_KEY, "SkExcel", "Top", "0"))
        ' And binds tighter than Or, so this reads as (both zero) Or (sum over 2000). For example,
        ' Left 0 and Top 0 centres the form, and Left 1500 with Top 600 (sum 2100) also centres
        ' it, keeping a saved spot far off-screen from hiding the form.
        If LLeft = 0 And LTop = 0 Or LLeft + LTop > 2000 Then
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.Left = LLeft
            Me.Top = LTop
        End If

        ' Item order matters: SelectedIndex 0 and 1 are matched against these two entries in the
        ' file-name handler and in Exp_Excel_Rtn.
        Cbo_exp.Items.Clear()
        Cbo_exp.Items.Add("地区データ")
        Cbo_exp.Items.Add("個人データ")

        Me.Cursor = Cursors.Default

    End Sub
    Private Sub Exp_Excel_Rtn()
        '   エクセル作成処理
        If Sw_Otameshi = "Yes" Then
            MsgBox("この機能は試用版ではできません！")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' Reset before dispatch; a writer sets Sw_Rc to 1 only when SaveAs fails, so the success
        ' box below appears only after a clean save.
        Sw_Rc = 0

        Select Case Cbo_exp.SelectedIndex       '   データの種類
            Case 0      '   地区
                Excel_Tiku_Rtn()
            Case 1      '   個人
                Excel_Kojin_Rtn()
        End Select

        Me.Cursor = Cursors.Default

        If Sw_Rc = 0 Then MsgBox("正常終了しました｡", MsgBoxStyle.Information, "エクセル作成")

    End Sub
    Private Sub Cbo_exp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbo_exp.SelectedIndexChanged
        '   ファイル名
        If Microsoft.VisualBasic.Right(Sw_Path, 1) <> C_Sep Then
            Sw_Path = Sw_Path & C_Sep
        End If

        ' Sw_Excel 3 selects the .xlsx extension; every other value falls back to .xls, so the
        ' default name follows the Excel format option.
        Select Case Sw_Excel
            Case 3      '   xlsx
                Select Case Cbo_exp.SelectedIndex       '   データの種類
                    Case 0      '   地区
                        Txt_exp_file.Text = Sw_Path & "地区" & ".xlsx"
                    Case 1      '   個人
                        Txt_exp_file.Text = Sw_Path & "選挙名簿" & ".xlsx"
                End Select
            Case Else     '   xls
                Select Case Cbo_exp.SelectedIndex       '   データの種類
                    Case 0      '   地区
                        Txt_exp_file.Text = Sw_Path & "地区" & ".xls"
                    Case 1      '   個人
                        Txt_exp_file.Text = Sw_Path & "選挙名簿" & ".xls"
                End Select
        End Select

    End Sub

    Private Sub Cmd_exp_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_exp_open.Click
        Dim Result As DialogResult

        ' A single filter entry covers both extensions, so FilterIndex 1 is the only choice.
        OpenFileDialog1.Filter = "Excel表(.xls)(.xlsx)|*.xls;*.xlsx"              ' ファイルの種類をExcelへ
        OpenFileDialog1.FilterIndex = 1
        ' Opens the dialog at the current text, so the proposed default name is shown when the
        ' text box is filled.
        If Trim(Txt_exp_file.Text) <> "" Then
            OpenFileDialog1.FileName = Trim(Txt_exp_file.Text)
        Else
            OpenFileDialog1.FileName = ""
        End If
        OpenFileDialog1.Multiselect = False
        Result = OpenFileDialog1.ShowDialog()
        If Result = DialogResult.OK Then
            Txt_exp_file.Text = OpenFileDialog1.FileName
        End If

        Me.Cursor = Cursors.Default

    End Sub
    Private Sub Cmd_exp_Text_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_exp_Text.Click

        ' Both checks run before Sw_Head and FileName1 are touched, so a rejected click leaves the
        ' previous settings in place.
        If Txt_exp_file.Text = "" Then
            MsgBox("テキストファイルが指定されていません。", MsgBoxStyle.Exclamation, "エクスポート")
            Exit Sub
        End If
        If Cbo_exp.SelectedIndex = -1 Then
            MsgBox("データの種類が指定されていません。", MsgBoxStyle.Exclamation, "エクスポート")
            Exit Sub
        End If

        ' Sw_Head is cleared on every run, so a heading row is written only when Check_Head is
        ' ticked for this export.
        Sw_Head = 0     '   見出し
        If Txt_exp_file.Text <> "" Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            If Check_Head.Checked = True Then
                Sw_Head = 1     '   見出しあり
            End If
            ' FileName1 must be set before Exp_Excel_Rtn, because the writers save to it and take
            ' no parameter.
            FileName1 = Txt_exp_file.Text   '   テキストファイル
            Exp_Excel_Rtn()
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub Cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_OK.Click

        ' Saved only through this button; closing the form any other way keeps the previously
        ' stored position.
        SaveSetting(REG_KEY, "SkExcel", "Top", Me.Top)
        SaveSetting(REG_KEY, "SkExcel", "Left", Me.Left)
        Me.Close()

    End Sub

    Private Sub Excel_Tiku_Rtn()
        '   エクセル作成処理（地区）
        '   Bind
        Dim Col As Integer
        Dim M As Integer
        Dim objEX As Object
        Dim objBook As Object
        Dim objSheet As Object
        Dim ex As System.Exception

        ' A new Excel instance is started for each export and shut down with Quit once the
        ' workbook is saved or closed.
        objEX = CreateObject("Excel.Application")
        If objEX Is Nothing Then
            MsgBox("Microsoft Excel がインストールされていないか、バージョンが最新ではありません。", MsgBoxStyle.Exclamation, "エクセル作成")
            Exit Sub
        End If

        objBook = objEX.Workbooks.Add
        ' The new sheet goes in front of the existing first sheet, so Worksheets(1) below refers
        ' to it.
        objBook.Worksheets.Add(Count:=1, before:=objBook.Worksheets(1))       ' 新しいシートを追加する
        '
        '   地区台帳の作成
        '
        strSQL = "SELECT * FROM 地区台帳 ORDER BY 地区"
        ' Replaces the shared datSet2 with the district rows ordered by 地区, fetched through
        ' sqlDb(0).
        datSet2 = New DataSet("地区台帳")
        datSet2 = sqlDb(0).datasetFetch(0, strSQL, datSet2, "地区台帳")

        objSheet = objBook.Worksheets(1)
        objSheet.Name = "地区"
        ' Widths are set on column 1 and 2 through a first-row cell, which sizes the whole column
        ' whether or not a heading is written.
        objSheet.Cells(1, 1).ColumnWidth = 8
        objSheet.Cells(1, 2).ColumnWidth = 16

        ' M is the row to write next, less one: with a heading, data starts at row 2, so three
        ' records fill rows 2 to 4; without one they fill rows 1 to 3.
        M = 0
        If Sw_Head = 1 Then
            objSheet.Cells(1, 1) = "地区"
            objSheet.Cells(1, 2) = "地区名"
            M = M + 1
        End If

        For j = 0 To datSet2.Tables("地区台帳").Rows.Count - 1
            M = M + 1
            Col = 1
            ' The code column is right-aligned and given a digits-only number format before its
            ' value is written.
            objSheet.Cells(M, Col).HorizontalAlignment = xlHAlignRight                  '   右詰め
            objSheet.Cells(M, Col).NumberFormatLocal = "#############"                  '   文字列
            objSheet.Cells(M, Col).Value = CNull(datSet2.Tables("地区台帳").Rows(j).Item("地区"), 0)
            Col = 2
            objSheet.Cells(M, Col) = CNull(datSet2.Tables("地区台帳").Rows(j).Item("地区名"), "")
        Next j
        '
        '       保存＆終了
        '
        objSheet = Nothing
        Try
            ' SaveAs takes whatever extension FileName1 has; on failure the message points the
            ' user to the Excel format option.
            objBook.SaveAs(filename:=FileName1)
            objBook.Close()
            objEX.Quit()
            objBook = Nothing
            objEX = Nothing
            Sw_Rc = 0
        Catch ex
            MsgBox("保存に失敗しました(Excelのバージョンが違います。オプションで指定してください。)", MsgBoxStyle.Exclamation, "エラー")
            ' On failure the book is discarded unsaved and Excel is still shut down, and Sw_Rc 1
            ' suppresses the success message in Exp_Excel_Rtn.
            objBook.Close(SaveChanges:=False)
            objEX.Quit()
            Sw_Rc = 1
        End Try

    End Sub

    Private Sub Excel_Kojin_Rtn()
        '   エクセル作成処理（個人）
        '   Bind
        Dim Col As Integer
        Dim M As Integer
        Dim objEX As Object
        Dim objBook As Object
        Dim objSheet As Object
        Dim ex As System.Exception

        objEX = CreateObject("Excel.Application")
        If objEX Is Nothing Then
            MsgBox("Microsoft Excel がインストールされていないか、バージョンが最新ではありません。", MsgBoxStyle.Exclamation, "エクセル作成")
            Exit Sub
        End If

        objBook = objEX.Workbooks.Add
        objBook.Worksheets.Add(Count:=1, before:=objBook.Worksheets(1))       ' 新しいシートを追加する
        '
        '   選挙台帳の作成
        '
        If Not IsNothing(datSet1) AndAlso Not IsNothing(datSet1.Tables("選挙台帳")) Then
            datSet1.Tables.Remove("選挙台帳")
        End If
        strSQL = "SELECT * FROM 選挙台帳 ORDER BY 番号"
        datSet1 = New DataSet("選挙台帳")
        datSet1 = sqlDb(0).datasetFetch(0, strSQL, datSet1, "選挙台帳")

        objSheet = objBook.Worksheets(1)
        objSheet.Name = "選挙台帳"
        ' Only the first two columns are widened; columns 3 to 30 keep Excel's default width.
        objSheet.Cells(1, 1).ColumnWidth = 16
        objSheet.Cells(1, 2).ColumnWidth = 26

        M = 0
        ' The heading texts line up one-for-one with the 30 columns written in the loop below, so
        ' adding or moving a field means changing both lists together.
        If Sw_Head = 1 Then
            objSheet.Cells(1, 1) = "番号"
            objSheet.Cells(1, 2) = "氏名"
            objSheet.Cells(1, 3) = "フリガナ"
            objSheet.Cells(1, 4) = "地区"
            objSheet.Cells(1, 5) = "郵便番号"
            objSheet.Cells(1, 6) = "住所1"
            objSheet.Cells(1, 7) = "住所2"
            objSheet.Cells(1, 8) = "電話番号"
            objSheet.Cells(1, 9) = "携帯番号"
            objSheet.Cells(1, 10) = "家族1"
            objSheet.Cells(1, 11) = "家族2"
            objSheet.Cells(1, 12) = "家族3"
            objSheet.Cells(1, 13) = "家族4"
            objSheet.Cells(1, 14) = "家族5"
            objSheet.Cells(1, 15) = "家族数"
            objSheet.Cells(1, 16) = "紹介者1"
            objSheet.Cells(1, 17) = "紹介者2"
            objSheet.Cells(1, 18) = "紹介者3"
            objSheet.Cells(1, 19) = "グループ1"
            objSheet.Cells(1, 20) = "グループ2"
            objSheet.Cells(1, 21) = "グループ3"
            objSheet.Cells(1, 22) = "趣味"
            objSheet.Cells(1, 23) = "備考"
            objSheet.Cells(1, 24) = "マーク1"
            objSheet.Cells(1, 25) = "マーク2"
            objSheet.Cells(1, 26) = "マーク3"
            objSheet.Cells(1, 27) = "マーク4"
            objSheet.Cells(1, 28) = "マーク5"
            objSheet.Cells(1, 29) = "登録日"
            objSheet.Cells(1, 30) = "変更日"
            M = M + 1
        End If

        For j = 0 To datSet1.Tables("選挙台帳").Rows.Count - 1
            M = M + 1
            Col = 1
            ' Column 1 gets the same right alignment and digits-only format as the district code
            ' in Excel_Tiku_Rtn.
            objSheet.Cells(M, Col).HorizontalAlignment = xlHAlignRight                  '   右詰め
            objSheet.Cells(M, Col).NumberFormatLocal = "#############"                  '   文字列
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("番号"), 0)
            Col = 2
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("氏名"), "")
            Col = 3
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("フリガナ"), "")
            Col = 4
            ' 地区, the マーク fields in columns 24 to 28 and 番号 pass 0 as CNull's second argument; the
            ' text fields, 家族数 and the two dates pass "".
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("地区"), 0)
            Col = 5
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("郵便番号"), "")
            Col = 6
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("住所1"), "")
            Col = 7
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("住所2"), "")
            Col = 8
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("電話番号"), "")
            Col = 9
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("携帯番号"), "")
            Col = 10
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("家族1"), "")
            Col = 11
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("家族2"), "")
            Col = 12
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("家族3"), "")
            Col = 13
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("家族4"), "")
            Col = 14
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("家族5"), "")
            Col = 15
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("家族数"), "")
            Col = 16
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("紹介者1"), "")
            Col = 17
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("紹介者2"), "")
            Col = 18
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("紹介者3"), "")
            Col = 19
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("グループ1"), "")
            Col = 20
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("グループ2"), "")
            Col = 21
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("グループ3"), "")
            Col = 22
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("趣味"), "")
            Col = 23
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("備考"), "")
            Col = 24
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("マーク1"), 0)
            Col = 25
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("マーク2"), 0)
            Col = 26
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("マーク3"), 0)
            Col = 27
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("マーク4"), 0)
            Col = 28
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("マーク5"), 0)
            Col = 29
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("登録日"), "")
            Col = 30
            objSheet.Cells(M, Col).Value = CNull(datSet1.Tables("選挙台帳").Rows(j).Item("変更日"), "")
        Next j
        '
        '       保存＆終了
        '
        objSheet = Nothing
        ' Save and clean-up match Excel_Tiku_Rtn: Sw_Rc is 0 after a successful save and 1 after a
        ' failure, and Excel is quit either way.
        Try
            objBook.SaveAs(filename:=FileName1)
            objBook.Close()
            objEX.Quit()
            objBook = Nothing
            objEX = Nothing
            Sw_Rc = 0
        Catch ex
            MsgBox("保存に失敗しました(Excelのバージョンが違います。オプションで指定してください。)", MsgBoxStyle.Exclamation, "エラー")
            objBook.Close(SaveChanges:=False)
            objEX.Quit()
            Sw_Rc = 1
        End Try

    End Sub

End Class
