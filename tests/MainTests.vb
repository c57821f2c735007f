Imports System.Reflection

''' <summary>The main screen (Form2_Main): grid, tabs, saving, 削除, searches, recent files, leaving.
''' Each test takes a fresh copy of the sample under one name: the open screen fails under Mono past 11 files.</summary>
Public Class MainTests
    ''' <summary>
    ''' Names reads the first cell of each row that is visible and not the new row, in grid order.
    ''' Rows hidden by a search drop out, and the blank new row at the bottom never counts.
    ''' </summary>
    Private Shared Function Names(ByVal main As Form2_Main) As List(Of String)
        Return main.DataGridViewEx1.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible AndAlso Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToList()
    End Function

    ''' <summary>Types a value into a cell as a person does (the new row becomes a row).</summary>
    Private Shared Sub Type(ByVal grid As DataGridView, ByVal row As Integer, ByVal col As Integer, ByVal text As String)
        ' Selecting the cell first makes the edit open on it. BeginEdit(True) selects the whole
        ' text, so the editing control's text replaces the old value.
        grid.CurrentCell = grid.Rows(row).Cells(col)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        ' Marking the cell dirty before EndEdit makes the grid commit the typed value through its
        ' normal handlers. Typing into the new row this way turns it into a real row.
        grid.NotifyCurrentCellDirty(True)
        grid.EndEdit()
    End Sub

    <Fact>
    Public Sub GridAndTabsShowTheLedger()
        Dim main = OpenLedger(CopySample("台帳.mdb"))
        Dim grid = main.DataGridViewEx1
        Assert.Contains("台帳.mdb", main.Text)
        ' The five people come in 番号 order. The grid row at index 5 is the empty new row.
        Assert.Equal({"青木 一郎", "加藤 次郎", "佐藤 三恵", "田中 四郎", "株式会社 中央商事"}, Names(main))
        Assert.True(grid.Rows(5).IsNewRow)
        Assert.Equal("東町", grid.Rows(1).Cells(main.Column16.Index).Value)
        Assert.Equal(2L, CLng(grid.Rows(1).Cells(main.Column29.Index).Value))
        ' The district list starts with an empty entry, then the names.
        Assert.Equal({"", "中央町", "東町", "西町"}, main.Cbo_Tik.Items.Cast(Of String).ToArray())
        ' Selecting row 1 is expected to fill the detail controls from 加藤 次郎's row and set
        ' ww_Grid_Bango to that row's Column29 value, 2.
        grid.CurrentCell = grid.Rows(1).Cells(0)
        Assert.Equal("加藤 次郎", main.TextSimei.Text)
        Assert.Equal("東町", main.ComboTiku.Text)
        Assert.True(main.CheckMk2.Checked)
        Assert.Equal(2L, ww_Grid_Bango)
        CloseAll()
    End Sub

    <Fact>
    Public Sub EditedAndNewPeopleAreSaved()
        ' The full path is kept for direct queries. OpenLedger takes only the name of the same
        ' copy.
        Dim file = C_DataDir & CopySample("台帳.mdb")
        Dim main = OpenLedger("台帳.mdb")
        Dim grid = main.DataGridViewEx1
        ' Seen is cleared before editing, so the later assertion counts only the message raised by
        ' saving.
        Dialogs.Reset()
        Type(grid, 0, 0, "青木 一朗")
        ' Moving to row 2 first makes the district and mark controls below apply to 佐藤 三恵, whose
        ' saved 地区 then reads 2.
        grid.CurrentCell = grid.Rows(2).Cells(0)
        main.ComboTiku.SelectedItem = "東町"
        main.CheckMk5.Checked = True
        ' Typing a name into new row 5 adds 新井 五郎. A value typed into Column4 of the next new row,
        ' 6, leaves a row with no name.
        Type(grid, 5, 0, "新井 五郎")
        Type(grid, 6, main.Column4.Index, "名前のない人の住所")
        Dialogs.Answer(DialogResult.OK)
        main.Menu_Hozon1.PerformClick()
        ' The nameless row is refused with one message and is not written, so the table holds 5 +
        ' 1 = 6 people.
        Assert.Equal({"氏名のない新しい行は保存しません。氏名を入力してください。"}, Dialogs.Seen)
        Dim t = Query(file, "SELECT 番号, 氏名, 地区, マーク5, 登録日, 変更日 FROM 選挙台帳 ORDER BY 番号")
        Dim today = Format(Now, "yyyy/MM/dd")
        Assert.Equal(6, t.Rows.Count)
        Assert.Equal({"青木 一朗", today}, {t.Rows(0)("氏名"), t.Rows(0)("変更日")})
        Assert.Equal(2L, CLng(t.Rows(2)("地区")))
        Assert.True(CBool(t.Rows(2)("マーク5")))
        ' The added person gets 番号 6, one past the sample's highest. Both dates are today's.
        Assert.Equal({6L, "新井 五郎", today, today}, {CLng(t.Rows(5)("番号")), t.Rows(5)("氏名"), t.Rows(5)("登録日"), t.Rows(5)("変更日")})
        Assert.Equal(6L, CLng(grid.Rows(5).Cells(main.Column29.Index).Value))
        CloseAll()
    End Sub

    <Fact>
    Public Sub DeleteAsksAndRemovesThePerson()
        Dim file = C_DataDir & CopySample("台帳.mdb")
        Dim main = OpenLedger("台帳.mdb")
        ' OnCellContentClick is protected, so reflection calls it as if Column28 of row 1 (加藤 次郎)
        ' were clicked.
        Dim click = Sub() GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.DataGridViewEx1, {New DataGridViewCellEventArgs(main.Column28.Index, 1)})
        Dialogs.Reset()
        ' The first click is answered No and the second Yes. The same question appears twice, and
        ' only the second removes the row.
        Dialogs.Answer(DialogResult.No, DialogResult.Yes)
        click()
        Assert.Equal(5, Query(file, "SELECT * FROM 選挙台帳").Rows.Count)
        click()
        Assert.Equal({"「加藤 次郎」を削除しますか？", "「加藤 次郎」を削除しますか？"}, Dialogs.Seen)
        Assert.Equal(0, Query(file, "SELECT * FROM 選挙台帳 WHERE 番号 = 2").Rows.Count)
        Assert.Equal(4, Names(main).Count)
        Assert.DoesNotContain("加藤 次郎", Names(main))
        CloseAll()
    End Sub

    <Fact>
    Public Sub EachSearchNarrowsTheRows()
        Dim main = OpenLedger(CopySample("台帳.mdb"))
        main.Cbo_Tik.SelectedItem = "東町"
        ' The district filter alone leaves 東町's two rows.
        main.Cmd_Srch.PerformClick()
        Assert.Equal({"加藤 次郎", "株式会社 中央商事"}, Names(main))
        main.TextSrch1.Text = "サトウ"
        ' サトウ finds 佐藤 三恵 even though she is not in 東町. Each search replaces the previous
        ' narrowing instead of adding to it.
        main.Cmd_Srch1.PerformClick()
        Assert.Equal({"佐藤 三恵"}, Names(main))
        main.TextSrch2.Text = "中央"
        main.Cmd_Srch2.PerformClick()
        Assert.Equal({"青木 一郎", "田中 四郎", "株式会社 中央商事"}, Names(main))
        main.TextSrch2.Text = ""
        ' An empty search text shows all five rows again.
        main.Cmd_Srch2.PerformClick()
        Assert.Equal(5, Names(main).Count)
        CloseAll()
    End Sub

    <Fact>
    Public Sub RecentFileOpensAndABrokenOneIsRefused()
        Dim first = C_DataDir & CopySample("台帳2.mdb")
        Dim other As New MDBDB.MDBDB(0, first)
        ' The second copy is trimmed to 番号 1 before it is opened, so opening it from the recent
        ' list can be told apart by its single row.
        other.sqlExecute(0, "DELETE FROM 選挙台帳 WHERE 番号 > 1").ExecuteNonQuery()
        other.close(0)
        OpenLedger("台帳2.mdb")
        Dim main = OpenLedger(CopySample("台帳.mdb"))
        ' After 台帳.mdb is opened, Menu_File2 shows the full path of the file opened before it.
        Assert.Equal(first, main.Menu_File2.Text)
        main.Menu_File2.PerformClick()
        Assert.Equal({"青木 一郎"}, Names(main))
        Assert.Contains("台帳2.mdb", main.Text)
        File.WriteAllText(C_DataDir & "壊れた台帳.txt", "台帳ではない")
        ' The recent path is set directly to a non-ledger text file, which Menu_File3 is expected
        ' to open.
        MyPath(2) = C_DataDir & "壊れた台帳.txt"
        Dialogs.Reset()
        Dialogs.Answer(DialogResult.OK)
        main.Menu_File3.PerformClick()
        Assert.Equal({"ファイルが壊れているか、誤っています。正しいファイルを選択してください。"}, Dialogs.Seen)
        ' The refused file leaves the current ledger, 台帳2.mdb with its one row, in place.
        Assert.Contains("台帳2.mdb", main.Text)
        Assert.Single(Names(main))
        CloseAll()
    End Sub

    <Fact>
    Public Sub LeavingWithUnsavedChangesAsks()
        Dim file = C_DataDir & CopySample("台帳.mdb")
        Dim main = OpenLedger("台帳.mdb")
        Dialogs.Reset()
        Type(main.DataGridViewEx1, 0, 0, "変更した人")
        Dialogs.Answer(DialogResult.Cancel)
        ' Cancel on the unsaved-change question keeps the screen open.
        main.Menu_End.PerformClick()
        Assert.True(main.Visible)
        Dialogs.Answer(DialogResult.No)
        ' No leaves without saving: the open screen shows with Opt_File2 checked, and the database
        ' keeps 青木 一郎.
        main.Menu_Open1.PerformClick()
        Assert.False(main.Visible)
        Assert.True(Forms.Form1_Open.Visible)
        Assert.True(Forms.Form1_Open.Opt_File2.Checked)
        Assert.Equal("青木 一郎", Query(file, "SELECT 氏名 FROM 選挙台帳 WHERE 番号 = 1").Rows(0)(0))
        main.Show()
        Type(main.DataGridViewEx1, 0, 0, "保存した人")
        Dialogs.Answer(DialogResult.Yes)
        ' Yes saves before closing. That is the third question counted, after Cancel and No.
        main.Menu_End2.PerformClick()
        Assert.True(main.IsDisposed)
        Assert.Equal(3, Dialogs.Seen.Count)
        Assert.Equal("保存した人", Query(file, "SELECT 氏名 FROM 選挙台帳 WHERE 番号 = 1").Rows(0)(0))
        CloseAll()
    End Sub
End Class
