Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Partial Public Class Form3_Print
    Inherits System.Windows.Forms.Form

    Private Sub Form3_Print_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Tik_Date As DataTable                             'データテーブル宣言
        Tik_Date = New DataTable

        Cursor = Cursors.WaitCursor

        Dim ww_Left As Integer = CInt(Val(GetSetting(REG_KEY, "SkPrint", "Left", "0")))
        Dim ww_Top As Integer = CInt(Val(GetSetting(REG_KEY, "SkPrint", "Top", "0")))
        ' A saved position of 0,0 means none was ever stored, and a sum over 2000 is taken as
        ' off-screen; either way the form is centered. Example: Left 1500 and Top 600 sum to 2100,
        ' so it is centered.
        If (ww_Left = 0 And ww_Top = 0) Or (ww_Left + ww_Top) > 2000 Then
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.Left = ww_Left
            Me.Top = ww_Top
        End If
        '
        Me.Width = 1034
        Me.Height = 756
        '
        Cursor = Cursors.Default

        ' 0 means no layout was saved yet, so layout 1 is stored and used.
        Sw_Opt1 = Val(GetSetting(REG_KEY, "SkPrint", "Opt1", "0"))      '0=初期   面付
        If Sw_Opt1 = 0 Then
            SaveSetting(REG_KEY, "SkPrint", "Opt1", "1")
            Sw_Opt1 = 1
        End If
        ' Values above 4 fall back to layout 1.
        If Sw_Opt1 > 4 Then Sw_Opt1 = 1
        Sw_Seal = Val(GetSetting(REG_KEY, "SkPrint", "Seal", "0"))   'シール
        If Sw_Seal = 0 Then
            SaveSetting(REG_KEY, "SkPrint", "Seal", "1")
            Sw_Seal = 1
        End If
        '
        Sw_Ate1 = Val(GetSetting(REG_KEY, "SkPrint", "Ate1", "9"))
        ' The default "9" marks a missing key. The first run stores 0, so the checkbox starts
        ' cleared; any other stored value checks it.
        If Sw_Ate1 = 9 Then
            SaveSetting(REG_KEY, "SkPrint", "Ate1", "0")
            Sw_Ate1 = 0
        End If
        If Sw_Ate1 = 0 Then
            CheckAte1.Checked = False
        Else
            CheckAte1.Checked = True
        End If
        '
        Sw_Ate2 = Val(GetSetting(REG_KEY, "SkPrint", "Ate2", "9"))
        If Sw_Ate2 = 9 Then
            SaveSetting(REG_KEY, "SkPrint", "Ate2", "0")
            Sw_Ate2 = 0
        End If
        If Sw_Ate2 = 0 Then
            CheckAte2.Checked = False
        Else
            CheckAte2.Checked = True
        End If
        '頭の読み
        NOW_POPNo = 1
        ww_BodyIX = 1                                               'ボデーテーブルブロック
        Sw_P_update = 0
        ww_ListNow = 1
        Read_Head_Rtn()

        ' Body, paper and seal tables are read only when the header table has rows.
        If Head_Max > 0 Then
            Read_Body_Rtn()
            ww_BodyIX = 1
            Read_Paper_Rtn()                                        '用紙テーブル
            Read_Seal_Rtn()
            Sw_Preview = 0
        End If
        '
        Select Case Sw_Opt1
            Case Is = 1
                Opt_Zu0.Checked = True
            Case Is = 2
                Opt_Zu1.Checked = True
            Case Is = 3
                Opt_Zu2.Checked = True
            Case Is = 4
                Opt_Zu3.Checked = True
            Case Is = 5
                Opt_Zu0.Checked = True
        End Select
        ' The layout number also selects the BodyTbl row, so font, pitch and shape follow the
        ' chosen option.
        NOW_POPNo = Sw_Opt1

        Txt_Font.Text = CNull(BodyTbl(NOW_POPNo, 1).Font, "")
        ww_Pitch = CNull(BodyTbl(NOW_POPNo, 1).Pitch, 0)
        ' A pitch outside 11 to 100 falls back to 10. The bar runs inverted: pitch 30 gives Value
        ' 70, so moving the bar up raises the pitch.
        If ww_Pitch <= 10 Or ww_Pitch > 100 Then ww_Pitch = 10
        Txt_Pitch.Text = ww_Pitch
        Vsc_Pitch.Value = 100 - ww_Pitch

        Sw_Hani = GetSetting(REG_KEY, "SkPrint", "Hani", "0")
        '範囲
        Select Case Sw_Hani
            Case Is = 1
                Opt_P1.Checked = True
            Case Is = 2
                Opt_P2.Checked = True
            Case Is = 3
                Opt_P3.Checked = True
            Case Is = 4
                Opt_M1.Checked = True
            Case Is = 5
                Opt_M2.Checked = True
            Case Is = 6
                Opt_M3.Checked = True
            Case Is = 7
                Opt_M4.Checked = True
            Case Is = 8
                Opt_M5.Checked = True
            ' A missing or unknown range value selects the first range option.
            Case Else
                Opt_P1.Checked = True
        End Select
        '8/28
        Txt_MrgX.Text = CNull(PaperTbl(Sw_Opt1).MrgX, 0)
        Txt_MrgY.Text = CNull(PaperTbl(Sw_Opt1).MrgY, 0)

        ' Margins are mirrored around 25, so a margin of 5 gives Value 20. The result must lie
        ' within the bar's Minimum and Maximum, or setting Value throws.
        Vsc_MrgX.Value = 25 - CNull(PaperTbl(Sw_Opt1).MrgX, 0)
        Vsc_MrgY.Value = 25 - CNull(PaperTbl(Sw_Opt1).MrgY, 0)

        Shape1.Visible = True
        Shape1.Left = BodyTbl(NOW_POPNo, ww_BodyIX).Left
        Shape1.Top = BodyTbl(NOW_POPNo, ww_BodyIX).Top
        Shape1.Height = BodyTbl(NOW_POPNo, ww_BodyIX).Height
        Shape1.Width = BodyTbl(NOW_POPNo, ww_BodyIX).Width
        'シール
        Read_Tiku_Rtn()  '地区台帳テーブル作成
        Tik_Date.Columns.Add("Display", GetType(String))
        Tik_Date.Columns.Add("Value", GetType(Integer))

        'テーブルにデータを作成します
        Dim row As DataRowCollection = Tik_Date.Rows
        row.Add("－", 0)
        '
        Cbo_Tik.Items.Clear()
        ' The first combo item is the show-all entry, so district row i sits at combo index i + 1.
        Cbo_Tik.Items.Add("全て表示")
        For i = 0 To (datSet2.Tables("地区台帳").Rows.Count - 1)
            Tik_now += 1
            ' Districts are capped at 10000 table slots. Tik_now is not reset in this method, so
            ' it continues from its current value.
            If Tik_now > 10000 Then
                Exit Sub
            End If
            ' TikTbl grows by one slot per district and keeps the earlier entries.
            ReDim Preserve TikTbl(Tik_now)
            row.Add(CNull(datSet2.Tables("地区台帳").Rows(i).Item("地区名"), " "), CNull(datSet2.Tables("地区台帳").Rows(i).Item("地区"), 0))
            Cbo_Tik.Items.Add(CNull(datSet2.Tables("地区台帳").Rows(i).Item("地区名"), " "))

        Next
        Tik_max = Tik_now
        Cbo_Tik.SelectedIndex = -1
        Sw_P_Tiku = 0

        'シール
        Cbo_Label.Items.Clear()
        For i = 1 To Seal_Max
            Cbo_Label.Items.Add(SealTbl(i).Size)
        Next i
        '2009/11/3
        If Sw_Seal = 0 Then
            Cbo_Label.SelectedIndex = -1
        Else
            ' Sw_Seal is 1-based and the combo is 0-based: seal 3 selects index 2. It must not
            ' exceed Seal_Max.
            Cbo_Label.SelectedIndex = Sw_Seal - 1
        End If
        ww_Word1 = ""
        ' Start and end both take the current grid number, so the range defaults to that single
        ' record.
        Sw_P_Sta = ww_Grid_Bango
        Sw_P_End = ww_Grid_Bango
        'テーブルから帳票への編集
        data_to_Table()
        Pic1_Refresh()
    End Sub


    Private Sub Cmd_End_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_End.Click
        ' Settings are saved and the database is written before the form closes. An exception in
        ' any step skips Me.Close, so the form stays open.
        Try
            Put_Reg_Rtn()
            SaveSetting(REG_KEY, "SkPrint", "Top", Me.Top)
            SaveSetting(REG_KEY, "SkPrint", "Left", Me.Left)
            SaveSetting(REG_KEY, "SkPrint", "Opt1", Sw_Opt1)
            SaveSetting(REG_KEY, "SkPrint", "MrgX", Sw_MrgX)
            SaveSetting(REG_KEY, "SkPrint", "MrgY", Sw_MrgY)
            SaveSetting(REG_KEY, "SkPrint", "Seal", Sw_Seal)
            SaveSetting(REG_KEY, "SkPrint", "Hani", Sw_Hani)
            SaveSetting(REG_KEY, "SkPrint", "Ate1", Sw_Ate1)
            SaveSetting(REG_KEY, "SkPrint", "Ate2", Sw_Ate2)
            '8/29
            Mdb_Write_rtn()
            Me.Close()

        Catch ex As Exception
        End Try

    End Sub

End Class
