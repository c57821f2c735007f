''' <summary>The district screen (Form4_Tiku), opened from the main screen's データ > 地区登録.</summary>
Public Class TikuTests
    ''' <summary>Opens 地区登録 and runs the work inside it, from its own modal loop, so that its messages can be answered.</summary>
    Private Shared Sub OnTiku(ByVal main As Form2_Main, ByVal work As Action(Of Form4_Tiku), ByVal ParamArray answers As DialogResult())
        ' Clearing Seen first means the list starts with the district screen's own title, 地区登録.
        Dialogs.Reset()
        Dialogs.Queue(Function(f)
                          ' BeginInvoke posts the work, so it runs once Form4_Tiku's modal loop is
                          ' pumping. Message boxes raised inside the work can then take the queued
                          ' answers.
                          f.BeginInvoke(Sub() work(CType(f, Form4_Tiku)))
                          Return DialogResult.None
                      End Function)
        ' The answers are queued after the screen's handler, so they serve the message boxes shown
        ' inside it, in order.
        Dialogs.Answer(answers)
        main.Menu_Tiku.PerformClick()
    End Sub

    <Fact>
    Public Sub DistrictsAreAddedRenamedAndRemoved()
        Dim file = C_DataDir & CopySample("台帳.mdb")
        Dim main = OpenLedger("台帳.mdb")
        OnTiku(main, Sub(t)
                         t.DataGridView1.Rows(0).Cells(1).Value = "中央町一丁目"
                         ' Removing row 2 drops district 3 (西町).
                         t.DataGridView1.Rows.RemoveAt(2)
                         t.DataGridView1.Rows.Add("4", "北町")
                         t.Cmd_OK.PerformClick()
                     End Sub)
        Dim t1 = Query(file, "SELECT 地区, 地区名 FROM 地区台帳 ORDER BY 地区")
        Assert.Equal({"1中央町一丁目", "2東町", "4北町"}, t1.Rows.Cast(Of DataRow).Select(Function(r) r(0) & r(1)).ToArray())
        Assert.Equal({"中央町一丁目", "東町", "北町"}, main.ComboTiku.Items.Cast(Of String).ToArray())
        Assert.Equal("中央町一丁目", main.DataGridViewEx1.Rows(0).Cells(main.Column16.Index).Value)
        ' 佐藤 三恵, in the removed district, is left with no district name on the main grid.
        Assert.Null(main.DataGridViewEx1.Rows(2).Cells(main.Column16.Index).Value)
        CloseAll()
    End Sub

    <Fact>
    Public Sub DuplicateCodeAndEmptyNameAreRefused()
        Dim file = C_DataDir & CopySample("台帳.mdb")
        Dim main = OpenLedger("台帳.mdb")
        OnTiku(main, Sub(t)
                         Dim grid = t.DataGridView1
                         grid.Rows.Add("2", "二重")
                         ' Each OK is refused in turn: duplicate code 2, then an empty name under
                         ' code 5, then the non-numeric "12a". Cancel then leaves the three
                         ' districts unsaved.
                         t.Cmd_OK.PerformClick()
                         grid.Rows(3).Cells(0).Value = "5"
                         grid.Rows(3).Cells(1).Value = ""
                         t.Cmd_OK.PerformClick()
                         grid.Rows(3).Cells(0).Value = "12a"
                         t.Cmd_OK.PerformClick()
                         t.Cmd_CAN.PerformClick()
                     End Sub, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        Assert.Equal({"地区登録", "地区「2」が重複しています。", "地区名を入力してください。", "地区は1～99999999の数字で入力してください。"}, Dialogs.Seen)
        Assert.Equal(3, Query(file, "SELECT * FROM 地区台帳").Rows.Count)
        CloseAll()
    End Sub
End Class
