Imports System.Reflection
Imports System.Text
Imports NPOI.SS.UserModel

''' <summary>インポート, エクスポート and エクセル作成 (the import, export and Excel issue).</summary>
Public Class ImportExportTests
    ''' <summary>
    ''' The CSV files that these tests write for import and read back from export are in Shift_JIS.
    ''' </summary>
    Private Shared ReadOnly SJis As Encoding = Encoding.GetEncoding("Shift_JIS")

    ''' <summary>Opens a copy of the sample ledger as the open screen does and returns its path.</summary>
    Private Function OpenCopy(ByVal name As String) As String
        ' CopySample starts the program and copies the sample, then OpenLedger restarts and opens
        ' the copy. Reset then drops the messages and answers left from that start, so Seen holds
        ' only the test's own dialogs.
        OpenLedger(CopySample(name))
        Dialogs.Reset()
        Return C_DataDir & name
    End Function

    ''' <summary>Sets the import screen's boxes and presses 実行, answering its closing message.</summary>
    Private Function Import(ByVal kind As Integer, ByVal file As String, ByVal emptyFirst As Boolean) As List(Of String)
        Dim f = Forms.Form7_Imp
        f.Show()
        f.Cbo_imp.SelectedIndex = kind
        f.Txt_imp_file.Text = file
        ' Checked means the ledger is emptied before the rows are read, as the 個人 import test
        ' shows: only the imported people remain.
        f.Opt_Add2.Checked = emptyFirst
        ' The OK is queued before the click, because the closing message is modal and PerformClick
        ' returns only after it is answered.
        Dialogs.Answer(DialogResult.OK)
        f.Cmd_imp_Text.PerformClick()
        ' List1 holds the import log: each line read, with a heading note or a fault message
        ' placed before the line it concerns.
        Return f.List1.Items.Cast(Of String).ToList()
    End Function

    ''' <summary>Runs an Excel routine of エクセル作成 behind the trial check, as its 実行 would.</summary>
    Private Function MakeExcel(ByVal routine As String, ByVal kind As Integer, ByVal heading As Boolean) As ISheet
        Dim f = Forms.Form61_Excel
        f.Show()
        f.Cbo_exp.SelectedIndex = kind
        Sw_Head = If(heading, 1, 0)
        ' Sets the private FileName1 from the text box and invokes the routine by name, so
        ' Cmd_exp_Text and its trial message are never reached.
        f.GetType().GetField("FileName1", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, f.Txt_exp_file.Text)
        f.GetType().GetMethod(routine, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
        Using fs As New FileStream(f.Txt_exp_file.Text, FileMode.Open, FileAccess.Read)
            Return WorkbookFactory.Create(fs).GetSheetAt(0)
        End Using
    End Function

    <Fact>
    Public Sub ExportWritesShiftJisCsvAndRefusesMissingChoicesAndAFileItCannotWrite()
        ' A double quote and a comma in 備考 test the CSV quoting further down.
        Query(OpenCopy("出力.mdb"), "UPDATE 選挙台帳 SET 備考 = '19"" テレビ, 2台' WHERE 番号 = 1")
        Dim f = Forms.Form6_Exp
        f.Show()
        ' One OK for each of the five messages checked at the end of the test.
        Dialogs.Answer(DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        ' The empty file name gives the first message; then a file with no kind chosen gives the
        ' second.
        f.Txt_exp_file.Text = ""
        f.Cmd_exp_Text.PerformClick()
        f.Txt_exp_file.Text = C_DataDir & "x.csv"
        f.Cmd_exp_Text.PerformClick()
        f.Cbo_exp.SelectedIndex = 0
        f.Cmd_exp_Text.PerformClick()
        ' With kind 0 the output lands in Tiku.CSV in the data folder, whatever name the box
        ' holds. Codes are unquoted and names are quoted.
        Assert.Equal({"""地区"",""地区名""", "1,""中央町""", "2,""東町""", "3,""西町"""}, File.ReadAllLines(C_DataDir & "Tiku.CSV", SJis))
        f.Cbo_exp.SelectedIndex = 1
        ' Without a heading line, the line count equals the ledger's row count.
        f.Check_Head.Checked = False
        f.Cmd_exp_Text.PerformClick()
        Dim lines = File.ReadAllLines(C_DataDir & "Kojin.CSV", SJis)
        Assert.Equal(Query(C_DataDir & "出力.mdb", "SELECT * FROM 選挙台帳").Rows.Count, lines.Length)
        Assert.StartsWith("1,""青木 一郎"",""アオキ イチロウ"",""1"",""100-0001"",""中央町1-2-3""", lines(0))
        ' a quote in a text is doubled, so the row keeps its 31 fields
        Using parser As New FileIO.TextFieldParser(New StringReader(lines(0))) With {.Delimiters = {","}, .HasFieldsEnclosedInQuotes = True}
            Dim fields = parser.ReadFields()
            Assert.Equal(31, fields.Length)
            Assert.Equal("19"" テレビ, 2台", fields(23))
        End Using
        ' The folder "ない" does not exist, so writing fails with the last message.
        f.Txt_exp_file.Text = C_DataDir & "ない" & C_Sep & "x.csv"
        f.Cmd_exp_Text.PerformClick()
        Assert.Equal({"テキストファイルが指定されていません。", "データの種類が指定されていません。", "正常終了しました｡", "正常終了しました｡", "エクスポートに失敗しました！"}, Dialogs.Seen)
        CloseAll()
    End Sub

    <Fact>
    Public Sub ImportCsvUpdatesAddsEmptiesAndListsFaults()
        Dim ledger = OpenCopy("取込.mdb")
        Dim tiku = C_DataDir & "地区.csv"
        ' Row 2 renames district 2, row 3 adds district 7 unquoted, and row 4's nine-digit code is
        ' longer than the 8 allowed.
        File.WriteAllLines(tiku, {"""地区"",""地区名""", "2,""東町二丁目""", "7,南町", "123456789,遠い町"}, SJis)
        Assert.Equal({"第1行目 見出し項目です", """地区"",""地区名""", "2,""東町二丁目""", "7,南町",
                      "第4行目[地区コード]""123456789""桁数の誤り", "123456789,遠い町"}, Import(0, tiku, False))
        Assert.Equal({"中央町", "東町二丁目", "西町", "南町"}, Query(ledger, "SELECT 地区名 FROM 地区台帳 ORDER BY 地区").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        Dim kojin = C_DataDir & "個人.csv"
        ' Row 11's name of 51 characters is too long. The 21 commas make TRUE the 25th field of
        ' row 12, which lands in マーク1; row 10 leaves it False.
        File.WriteAllLines(kojin, {"10,山田 太郎,ヤマダ タロウ,7", "11," & New String("長"c, 51), "12,鈴木 花子,スズキ ハナコ,7" & New String(","c, 21) & "TRUE"}, SJis)
        Assert.Contains("第2行目[氏名]""" & New String("長"c, 51) & """桁数の誤り", Import(1, kojin, True))
        Dim people = Query(ledger, "SELECT 番号, 氏名, 地区, マーク1 FROM 選挙台帳 ORDER BY 番号")
        Assert.Equal({"10 山田 太郎 7 False", "12 鈴木 花子 7 True"}, people.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
        Dialogs.Answer(DialogResult.OK)
        Forms.Form7_Imp.Txt_imp_file.Text = C_DataDir & "ない.csv"
        Forms.Form7_Imp.Cmd_imp_Text.PerformClick()
        ' Seen was not reset after the two imports, so their 終了 messages come first.
        Assert.Equal({"終了しました｡", "終了しました｡", "テキストファイルが存在しません。"}, Dialogs.Seen)
        CloseAll()
    End Sub

    <Fact>
    Public Sub ImportButtonsWaitUntilTheLastRowIsRead()
        Dim ledger = OpenCopy("長い.mdb")
        Dim file = C_DataDir & "長い.csv"
        ' Range(100, 200) gives codes 100 to 299, 200 rows. Together with the sample's rows that
        ' makes the 205 checked below.
        IO.File.WriteAllLines(file, Enumerable.Range(100, 200).Select(Function(n) n & ",人" & n), SJis)
        Dim f = Forms.Form7_Imp
        ' OK pressed while the rows are read
        Dim press As New Timer With {.Interval = 10}
        AddHandler press.Tick, Sub()
                                   press.Stop()
                                   f.Cmd_OK.PerformClick()
                               End Sub
        press.Start()
        Import(1, file, False)
        Assert.False(f.IsDisposed)
        Assert.Equal(205, Query(ledger, "SELECT * FROM 選挙台帳").Rows.Count)
        Assert.True(f.Cmd_OK.Enabled)
        CloseAll()
    End Sub

    <Fact>
    Public Sub ExcelImportReportsARowThatFails()
        OpenCopy("表誤.mdb")
        Dim file = C_DataDir & "誤り.xlsx"
        ' a district code 1.5 and a 番号 A12 are no numbers that the ledger can store
        For Each kind In {0, 1}
            Dim book As New NPOI.XSSF.UserModel.XSSFWorkbook()
            Dim row = book.CreateSheet("誤り").CreateRow(0)
            row.CreateCell(0).SetCellValue(If(kind = 0, "1.5", "A12"))
            row.CreateCell(1).SetCellValue("誤り")
            Using fs As New FileStream(file, FileMode.Create)
                book.Write(fs)
            End Using
            Import(kind, file, False)
        Next
        Assert.Equal({"エラーがありました！", "エラーがありました！"}, Dialogs.Seen)
        CloseAll()
    End Sub

    <Fact>
    Public Sub ExcelCreationAnswersTheTrialMessage()
        OpenCopy("試用.mdb")
        Dim f = Forms.Form61_Excel
        f.Show()
        f.Cbo_exp.SelectedIndex = 0
        Dialogs.Answer(DialogResult.OK)
        f.Cmd_exp_Text.PerformClick()
        Assert.Equal({"この機能は試用版ではできません！"}, Dialogs.Seen)
        ' The trial check refuses before any file is written.
        Assert.False(File.Exists(f.Txt_exp_file.Text))
        CloseAll()
    End Sub

    <Fact>
    Public Sub ExcelFilesAreWrittenAndImportedThroughTheStandIn()
        Dim ledger = OpenCopy("表.mdb")
        ' Sw_Excel is shared program state, so it is restored in Finally for later tests.
        Dim excelKind = Sw_Excel
        Try
            ' With 3 the district sheet is written as 地区.xlsx, which the import after the Finally
            ' reads back. With 9 the people are written to 選挙名簿.xls.
            Sw_Excel = 3
            Dim sheet = MakeExcel("Excel_Tiku_Rtn", 0, True)
            Assert.Equal("地区", sheet.SheetName)
            Assert.Equal({"地区", "地区名"}, sheet.GetRow(0).Cells.Select(Function(c) c.StringCellValue))
            ' Row index 3 is the third district after the heading row: 3, 西町.
            Assert.Equal(3.0, sheet.GetRow(3).GetCell(0).NumericCellValue)
            Assert.Equal("西町", sheet.GetRow(3).GetCell(1).StringCellValue)
            ' The export leaves datSet1 Nothing for the next routine.
            Dialogs.Answer(DialogResult.OK)
            Forms.Form6_Exp.Show()
            Forms.Form6_Exp.Cbo_exp.SelectedIndex = 1
            Forms.Form6_Exp.Cmd_exp_Text.PerformClick()
            Sw_Excel = 9
            sheet = MakeExcel("Excel_Kojin_Rtn", 1, False)
            Assert.EndsWith("選挙名簿.xls", Forms.Form61_Excel.Txt_exp_file.Text)
            Assert.Equal("選挙台帳", sheet.SheetName)
            ' ToString compares a numeric 番号 and a text name alike.
            Assert.Equal({"1", "青木 一郎", "アオキ イチロウ", "1"}, sheet.GetRow(0).Cells.Take(4).Select(Function(c) c.ToString()))
            Assert.True(sheet.GetRow(0).GetCell(23).BooleanCellValue)
            ' No heading was asked for, so the last row index plus 1 equals the ledger's row
            ' count.
            Assert.Equal(Query(ledger, "SELECT * FROM 選挙台帳").Rows.Count, sheet.LastRowNum + 1)
        Finally
            Sw_Excel = excelKind
        End Try
        Assert.Equal({"第1行目 見出し項目です", "地区,地区名", "1,中央町", "2,東町", "3,西町"}, Import(0, C_DataDir & "地区.xlsx", True))
        Assert.Equal(3, Query(ledger, "SELECT * FROM 地区台帳").Rows.Count)
        Dim before = Query(ledger, "SELECT 番号, 氏名, フリガナ, 地区 FROM 選挙台帳 ORDER BY 番号").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).ToList()
        ' Importing the exported people again, with the ledger emptied first, must leave 番号, 氏名,
        ' フリガナ and 地区 unchanged.
        Import(1, C_DataDir & "選挙名簿.xls", True)
        Assert.Equal(before, Query(ledger, "SELECT 番号, 氏名, フリガナ, 地区 FROM 選挙台帳 ORDER BY 番号").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
        ' The export's success message, then the two import endings.
        Assert.Equal({"正常終了しました｡", "終了しました｡", "終了しました｡"}, Dialogs.Seen)
        CloseAll()
    End Sub
End Class
