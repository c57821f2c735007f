Imports System.Reflection

''' <summary>The print screen (印刷とﾌﾟﾚﾋﾞｭｰ): pages on the PDF printer, the ranges, the lists, the layout editor.</summary>
Public Class PrintTests
    ''' <summary>Opens the print screen on a copy of the sample (changed by sql) as the main screen's 印刷 does.</summary>
    Private Function OpenPrint(Optional ByVal sql As String = Nothing) As Form3_Print
        OpenLedger(CopySample("印刷.mdb"))
        If sql IsNot Nothing Then Query(C_DataDir & "印刷.mdb", sql)
        Forms.Form3_Print.Show()
        Dialogs.Pump(100)
        Return Forms.Form3_Print
    End Function

    ''' <summary>cups-pdf's Out folder for this user (its ${HOME} is the user's home in /etc/passwd, not $HOME).</summary>
    Private Function PdfDir() As String
        Dim home = File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(f) f(0) = Environment.UserName)(5)
        Dim out = File.ReadAllLines("/etc/cups/cups-pdf.conf").First(Function(l) l.StartsWith("Out ")).Substring(4).Trim()
        Return out.Replace("${HOME}", home)
    End Function

    ''' <summary>Presses 印刷, presses the print dialog's OK as a person does and returns the PDF that the printer made.</summary>
    Private Function PrintPdf(ByVal f As Form3_Print) As String
        Dim since = DateTime.Now.AddSeconds(-1)
        Dialogs.Reset() ' Mono's PrintDialog shows the same form each time, which Dialogs counts as answered
        Dialogs.Queue(Function(d)
                          CType(d.AcceptButton, Button).PerformClick()
                          Return DialogResult.None
                      End Function)
        f.Cmd_PRT.PerformClick()
        Dim pdf As String = Nothing
        For n = 1 To 300
            Dialogs.Pump(100)
            pdf = If(Directory.Exists(PdfDir()), Directory.GetFiles(PdfDir(), "*.pdf").FirstOrDefault(Function(p) File.GetLastWriteTime(p) > since), Nothing)
            If pdf IsNot Nothing AndAlso Run("lpstat", "-o").Trim() = "" Then Exit For
        Next
        Assert.NotNull(pdf)
        Return pdf
    End Function

    ''' <summary>Prints and returns the text of each page of the PDF.</summary>
    Private Function PrintPages(ByVal f As Form3_Print) As String()
        Dim pdf = PrintPdf(f)
        ' -raw keeps the order of drawing, so a vertical column reads top to bottom
        Dim text = Run("pdftotext", "-raw """ & pdf & """ -").Replace(" ", "").Replace(vbLf, "")
        File.Delete(pdf)
        Return text.Split(ChrW(12)).Where(Function(p) p <> "").ToArray()
    End Function

    ''' <summary>Asserts that a page holds each text (ordinal: the culture's comparison skips some marks).</summary>
    Private Sub Has(ByVal page As String, ByVal ParamArray texts As String())
        For Each t In texts
            Assert.Contains(t, page, StringComparison.Ordinal)
        Next
    End Sub

    Private Function Run(ByVal exe As String, ByVal args As String) As String
        Dim p = Process.Start(New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim s = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return s
    End Function

    <Fact>
    Public Sub HagakiForAllPrintsOnePagePerPersonWithTheirName()
        ' a person with no 家族数 is read with the others
        Dim f = OpenPrint("UPDATE 選挙台帳 SET 家族数 = NULL WHERE 番号 = 1")
        f.Opt_Zu0.Checked = True
        f.Opt_P2.Checked = True
        Dim pages = PrintPages(f)
        Assert.Equal(5, pages.Length)
        Has(pages(0), "1000001中央町一ー二ー三みどり荘", "青木一郎様")
        Has(pages(4), "株式会社中央商事御中")
        ' ﾌﾟﾚﾋﾞｭｰ after 印刷 holds the same pages: the control keeps StartPage within them
        f.Cmd_PV.PerformClick()
        f.PrintPreviewControl1.StartPage = 99
        Assert.Equal(4, f.PrintPreviewControl1.StartPage)
        CloseAll()
    End Sub

    <Fact>
    Public Sub PrintedTextLandsWhereTheLayoutPutsIt()
        Dim f = OpenPrint()
        f.Opt_Zu3.Checked = True
        Dim pdf = PrintPdf(f)
        Dim words = Run("pdftotext", "-bbox """ & pdf & """ -")
        File.Delete(pdf)
        ' 往復はがき's 住所1 (中央町一ー二ー三) has its frame at 712 of the layout, 30 wide; printing scales
        ' the layout by 2.6 * 0.38 and a unit is 1/100 inch, 0.72 point, on the 595-point-wide A4 page.
        Dim m = Text.RegularExpressions.Regex.Match(words, "xMin=""([0-9.]+)"" yMin=""[0-9.]+"" xMax=""([0-9.]+)""[^>]*>町<")
        Assert.True(m.Success)
        Assert.InRange(CDbl(m.Groups(1).Value), 712 * 0.988 * 0.72 - 2, 742 * 0.988 * 0.72)
        Assert.InRange(CDbl(m.Groups(2).Value), 0, 595)
        CloseAll()
    End Sub

    <Fact>
    Public Sub FieldSizeIsTheLargestThatFitsItsFrame()
        Dim f = OpenPrint()
        f.Opt_Zu0.Checked = True
        Dialogs.Pump(100)
        ' はがき's 住所1 (中央町一ー二ー三) on the screen: no 30-point column fits its 30-wide frame
        Using g = Graphics.FromImage(f.Pic1.BackgroundImage)
            lab_ix = 2
            Paint12_DotSet(g, FontStyle.Regular)
            Dim format As New StringFormat With {.FormatFlags = StringFormatFlags.DirectionVertical}
            Dim width = Function(size As Single) g.MeasureString(Moji_Tate(typLine3(ww_ListNow).Add1), New Font(C_Font, size), 30000, format).Width
            Assert.InRange(width(ww_dot), 0, BodyTbl(1, 2).Width * C_Pix)
            Assert.True(width(ww_dot + 1) > BodyTbl(1, 2).Width * C_Pix)
        End Using
        CloseAll()
    End Sub

    <Fact>
    Public Sub MarkRangeAndDistrictChooseThePeople()
        Dim f = OpenPrint()
        f.Opt_M1.Checked = True
        Dim pages = PrintPages(f)
        Assert.Equal(2, pages.Length)
        Has(pages(0), "青木一郎")
        Has(pages(1), "佐藤三恵")
        f.Opt_P3.Checked = True
        f.TextSta.Text = "2"
        f.TextEnd.Text = "3"
        pages = PrintPages(f)
        Assert.Equal(2, pages.Length)
        Has(pages(0), "加藤次郎")
        Has(pages(1), "佐藤三恵")
        f.Opt_P2.Checked = True
        f.Cbo_Tik.SelectedIndex = 2
        pages = PrintPages(f)
        Assert.Equal(2, pages.Length)
        Has(pages(0), "加藤次郎")
        Has(pages(1), "株式会社中央商事")
        CloseAll()
    End Sub

    <Fact>
    Public Sub ListsPrintTheirRowsAndTheDistrictCounts()
        Dim f = OpenPrint()
        f.Opt_P2.Checked = True
        f.Opt_Zu4.Checked = True
        Has(PrintPages(f)(0), "1青木一郎アオキイチロウ100-0001中央町1-2-3みどり荘10103-1111-2222090-1111-2222")
        f.Opt_Zu5.Checked = True
        Has(PrintPages(f)(0), "1青木一郎2加藤次郎3佐藤三恵4田中四郎5株式会社中央商事")
        f.Opt_Zu6.Checked = True
        Has(PrintPages(f)(0), "中央町2東町2西町1合計5")
        f.Opt_Zu7.Checked = True
        f.Cbo_Label.SelectedIndex = 0
        Dim pages = PrintPages(f)
        Assert.Equal(1, pages.Length)
        Has(pages(0), "〒100-0001中央町1-2-3みどり荘101青木一郎", "株式会社中央商事")
        CloseAll()
    End Sub

    ''' <summary>Raises a mouse event on a control as the pointer would (the ShapeContainer hands it on to Shape1 or raises its own).</summary>
    Private Sub Mouse(ByVal c As Control, ByVal name As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        c.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    Private Sub Scroll(ByVal bar As ScrollBar, ByVal value As Integer)
        GetType(ScrollBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, {New ScrollEventArgs(ScrollEventType.ThumbPosition, value)})
    End Sub

    <Fact>
    Public Sub MovedFramePitchAndMarginsAreKeptAndInitialValuesRestoreFramesAndPitch()
        Dim layouts = Path.Combine(ExeDir, "senkyo.mdb")
        Dim saved = Path.GetTempFileName()
        File.Copy(layouts, saved, True)
        Try
            Dim f = OpenPrint()
            ' 氏名 (item 4, frame 162,138 42x328 on はがき): a click selects it, a drag moves it by 10,20
            Mouse(f.ShapeContainer1, "OnMouseMove", MouseButtons.None, 180, 300)
            Mouse(f.ShapeContainer1, "OnMouseDown", MouseButtons.Left, 180, 300)
            Assert.Equal(162, f.Shape1.Left)
            Mouse(f.ShapeContainer1, "OnMouseMove", MouseButtons.Left, 190, 320)
            Mouse(f.ShapeContainer1, "OnMouseUp", MouseButtons.Left, 190, 320)
            Scroll(f.Vsc_Pitch, 60)
            Scroll(f.Vsc_MrgX, 20)
            Scroll(f.Vsc_MrgY, 22)
            Assert.Equal("40", f.Txt_Pitch.Text)
            ' 終了 with the layout file gone says why and stays open
            File.Move(layouts, layouts & ".away")
            Dialogs.Reset()
            Dialogs.Answer(DialogResult.OK)
            f.Cmd_End.PerformClick()
            File.Move(layouts & ".away", layouts)
            Assert.Equal(1, Dialogs.Seen.Count)
            Assert.True(f.Visible)
            f.Cmd_End.PerformClick()
            Dim item = Query(layouts, "SELECT * FROM ボディファイル WHERE 用紙番号 = 1 AND 項目番号 = 4").Rows(0)
            Assert.Equal({172L, 158L, 40L}, {item("枠左"), item("枠上"), item("文字間")})
            Dim paper = Query(layouts, "SELECT * FROM 用紙ファイル WHERE 用紙番号 = 1").Rows(0)
            Assert.Equal({5.0, 3.0}, {CDbl(paper("左余白")), CDbl(paper("上余白"))})
            Forms.Form3_Print.Show()
            Assert.Equal("5", Forms.Form3_Print.Txt_MrgX.Text)
            Forms.Form3_Print.btnInit.PerformClick()
            Forms.Form3_Print.Cmd_End.PerformClick()
            item = Query(layouts, "SELECT * FROM ボディファイル WHERE 用紙番号 = 1 AND 項目番号 = 4").Rows(0)
            Assert.Equal({162L, 0L}, {item("枠左"), item("文字間")})
        Finally
            CloseAll()
            File.Copy(saved, layouts, True)
        End Try
    End Sub

    <Fact>
    Public Sub GojuonListsOnlyThePeopleOfThatRow()
        Dim f = OpenPrint()
        f.TabControl1.SelectedTab = f.Tab3
        f.Cmd_2ka.PerformClick()
        Assert.Equal({"加藤 次郎"}, f.ListBox_aiu.Items.Cast(Of String).ToArray())
        f.Cmd_4ta.PerformClick()
        Assert.Equal({"田中 四郎", "株式会社 中央商事"}, f.ListBox_aiu.Items.Cast(Of String).ToArray())
        f.ListBox_aiu.SelectedIndex = 1
        Assert.Equal("株式会社 中央商事", typLine3(ww_ListNow).Simei)
        CloseAll()
    End Sub
End Class
