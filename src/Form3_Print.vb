' Lays out and prints address forms (postcard, two envelope sizes and return postcard) for the
' people held in typLine3, and prints name lists, check lists, district totals and label sheets
' from the same data. On load the form restores its settings from the registry, reads the head,
' body, paper and seal tables, and places Shape1 over the first field frame of the current paper
' in the Pic1 preview. Mouse events from Pic1, ShapeContainer1 and Shape1 all go to Pic1_MsDown,
' Pic1_MsMove and Pic1_MsUp, which pick, drag and resize that frame and copy it into BodyTbl.
' Every edit sets Sw_P_update, and Mdb_Write_rtn writes BodyTbl and PaperTbl back only while that
' flag is 1. Printing and preview first copy the controls into globals with Put_Reg_Rtn and
' rebuild typLine3 with data_to_Table; the PrintDocument1 events then step ww_Page through people,
' list rows or label cells.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Partial Public Class Form3_Print
    Inherits System.Windows.Forms.Form

    Private Sub Form3_Print_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Tik_Data As DataTable                             'データテーブル宣言
        Tik_Data = New DataTable

        Cursor = Cursors.WaitCursor

        ' The saved window position is used only when it looks plausible: both values 0 (never
        ' saved) or a sum above 2000, such as Left 1800 and Top 400, centre the form instead.
        Dim ww_Left As Integer = CInt(Val(GetSetting(REG_KEY, "SkPrint", "Left", "0")))
        Dim ww_Top As Integer = CInt(Val(GetSetting(REG_KEY, "SkPrint", "Top", "0")))
        If (ww_Left = 0 And ww_Top = 0) Or (ww_Left + ww_Top) > 2000 Then
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.Left = ww_Left
            Me.Top = ww_Top
        End If
        '
        Me.Width = C_FRM_WIDTH1
        Me.Height = C_FRM_HEIGHT1
        '
        Cursor = Cursors.Default

        ' On first run the default 0 is written back as 1. Any value above 4 is forced to 1, so
        ' the list and label types are never restored and the form always opens on one of the four
        ' paper layouts.
        Sw_Opt1 = Val(GetSetting(REG_KEY, "SkPrint", "Opt1", "0"))      '0=初期   面付
        If Sw_Opt1 = 0 Then
            SaveSetting(REG_KEY, "SkPrint", "Opt1", "1")
            Sw_Opt1 = 1
        End If
        If Sw_Opt1 > 4 Then Sw_Opt1 = 1
        ' A missing or 0 label setting becomes 1, so the first label sheet in Cbo_Label is
        ' selected further down.
        Sw_Seal = Val(GetSetting(REG_KEY, "SkPrint", "Seal", "0"))   'シール
        If Sw_Seal = 0 Then
            SaveSetting(REG_KEY, "SkPrint", "Seal", "1")
            Sw_Seal = 1
        End If
        '
        Sw_Ate1 = Val(GetSetting(REG_KEY, "SkPrint", "Ate1", "9"))
        ' The default 9 marks a missing key; it is stored as 0 so the box starts unchecked, and
        ' any other saved value checks it.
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
        ' The first field of the paper is selected at start; ww_BodyIX indexes the second
        ' dimension of BodyTbl.
        ww_BodyIX = 1                                               'ボデーテーブルブロック
        ' Cleared so that nothing read during load counts as an edit for Mdb_Write_rtn.
        Sw_P_update = 0
        ww_ListNow = 1
        Read_Head_Rtn()

        ' The body, paper and seal tables are read only when the head table has rows; otherwise
        ' the later BodyTbl and PaperTbl reads use whatever those arrays already hold.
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
        ' NOW_POPNo is the paper whose layout is edited; because Sw_Opt1 is 1 to 4 here, it always
        ' names a paper layout.
        NOW_POPNo = Sw_Opt1

        Txt_Font.Text = CNull(BodyTbl(NOW_POPNo, 1).Font, "")
        ww_Pitch = CNull(BodyTbl(NOW_POPNo, 1).Pitch, 0)
        ' Pitch is kept only within 11 to 100; 0, 5 or 150 all become 10. The bar runs the other
        ' way, so a pitch of 30 gives Vsc_Pitch.Value 70.
        If ww_Pitch <= 10 Or ww_Pitch > 100 Then ww_Pitch = 10
        Txt_Pitch.Text = ww_Pitch
        Vsc_Pitch.Value = 100 - ww_Pitch

        ' An unknown or missing range falls to Case Else and selects the current record (Opt_P1).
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
            Case Else
                Opt_P1.Checked = True
        End Select
        '8/28
        Txt_MrgX.Text = CNull(PaperTbl(Sw_Opt1).MrgX, 0)
        Txt_MrgY.Text = CNull(PaperTbl(Sw_Opt1).MrgY, 0)

        ' The margin bars are inverted like the pitch bar: a margin of 5 gives a bar value of 20.
        Vsc_MrgX.Value = 25 - CNull(PaperTbl(Sw_Opt1).MrgX, 0)
        Vsc_MrgY.Value = 25 - CNull(PaperTbl(Sw_Opt1).MrgY, 0)

        Shape1.Visible = True
        Shape1.Left = BodyTbl(NOW_POPNo, ww_BodyIX).Left
        Shape1.Top = BodyTbl(NOW_POPNo, ww_BodyIX).Top
        Shape1.Height = BodyTbl(NOW_POPNo, ww_BodyIX).Height
        Shape1.Width = BodyTbl(NOW_POPNo, ww_BodyIX).Width
        'シール
        Read_Tiku_Rtn()  '地区台帳テーブル作成
        Tik_Data.Columns.Add("Display", GetType(String))
        Tik_Data.Columns.Add("Value", GetType(Integer))

        'テーブルにデータを作成します
        Dim rows As DataRowCollection = Tik_Data.Rows
        ' Placeholder row with value 0 ahead of the district rows.
        rows.Add("－", 0)
        '
        Cbo_Tik.Items.Clear()
        ' Putting this entry first makes combo index n match the nth district added in the loop,
        ' which Cbo_Tik_SelectedIndexChanged relies on.
        Cbo_Tik.Items.Add("全て表示")
        For i = 0 To (datSet2.Tables("地区台帳").Rows.Count - 1)
            ' Tik_now is not reset in this method. Past 10000 entries the whole load method
            ' returns, which also skips the label combo, the print range, data_to_Table and the
            ' first paint.
            Tik_now += 1
            If Tik_now > 10000 Then
                Exit Sub
            End If
            ReDim Preserve TikTbl(Tik_now)
            rows.Add(CNull(datSet2.Tables("地区台帳").Rows(i).Item("地区名"), " "), CNull(datSet2.Tables("地区台帳").Rows(i).Item("地区"), 0))
            Cbo_Tik.Items.Add(CNull(datSet2.Tables("地区台帳").Rows(i).Item("地区名"), " "))

        Next
        ' Tik_max bounds the district loops in PrintDocument1_BeginPrint and List_Page_Rtn.
        Tik_max = Tik_now
        ' No district is chosen at start, so Sw_P_Tiku 0 keeps every person when printing.
        Cbo_Tik.SelectedIndex = -1
        Sw_P_Tiku = 0

        'シール
        Cbo_Label.Items.Clear()
        ' SealTbl is 1-based, so sheet i lands at combo index i - 1, and Sw_Seal is always index +
        ' 1.
        For i = 1 To Seal_Max
            Cbo_Label.Items.Add(SealTbl(i).Size)
        Next i
        '2009/11/3
        If Sw_Seal = 0 Then
            Cbo_Label.SelectedIndex = -1
        Else
            Cbo_Label.SelectedIndex = Sw_Seal - 1
        End If
        ww_Word1 = ""
        ' The print range starts and ends at the record currently shown in the grid.
        Sw_P_Sta = ww_Grid_Bango
        Sw_P_End = ww_Grid_Bango
        'テーブルから帳票への編集
        data_to_Table()
        ' The first paint draws typLine3(ww_ListNow), so typLine3 must already have been rebuilt
        ' by data_to_Table with ww_Word1 cleared.
        Pic1_Refresh()
    End Sub


    Private Sub Cmd_End_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_End.Click
        ' Settings are saved and the database is written before the form closes. An exception in
        ' any step is shown and skips Me.Close, so the form stays open.
        Try
            ' Put_Reg_Rtn runs first so that the Sw_ values written to the registry match the
            ' controls; Mdb_Write_rtn writes the database only if a layout edit set Sw_P_update.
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
            MessageBox.Show(ErrorMessage(ex), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Pic1 and ShapeContainer1 report coordinates in the preview's own space, so they are passed
    ''' on unchanged; the Shape1 handlers add Shape1's offset to reach the same space.
    ''' </summary>
    Private Sub Pic1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic1.MouseDown, ShapeContainer1.MouseDown
        Dim X As Single = e.X
        Dim Y As Single = e.Y

        Call Pic1_MsDown(X, Y)
    End Sub
    ''' <summary>
    ''' Picks the field frame under the pointer. Repeated clicks on the same spot step through
    ''' overlapping frames: the search starts just after the selected item when the last click also
    ''' selected it, then wraps to the start.
    ''' </summary>
    Private Sub Pic1_MsDown(ByVal X, ByVal Y)

        Dim wSts As Integer
        Dim wWK As Long
        Dim px As Integer
        Dim px2 As Integer
        Dim i2 As Integer
        Dim CC As Long
        Dim max As Integer

        ' A pending sw_Next_Item flag swallows exactly one click and is cleared.
        If sw_Next_Item = 1 Then
            sw_Next_Item = 0
            Exit Sub
        End If

        ' Selection runs only when the last move left the pointer off every edge (0) or inside the
        ' frame (16); a press on an edge or corner is handled by Pic1_MsMove as a resize.
        If ww_Shape = 0 Or ww_Shape = 16 Then

            ' The last item, or an index outside 1 to Body_Max_X - 1, restarts the search at item
            ' 1 with no wrap, because i2 is 0.
            If (ww_BodyIX >= 1 And ww_BodyIX < Body_Max_X) Then
                If ww_BodyIX_SV = ww_BodyIX Then
                    px = ww_BodyIX + 1
                Else
                    px = ww_BodyIX
                End If

                max = Body_Max_X
                px2 = 1

                i2 = ww_BodyIX
            Else
                px = 1
                max = Body_Max_X
                px2 = 1
                i2 = 0
            End If

            wWK = 0
            wSts = 0

            ' The first frame whose rectangle, edges included, holds the point wins.
            For i = px To max

                If X >= BodyTbl(NOW_POPNo, i).Left And X <= BodyTbl(NOW_POPNo, i).Left + BodyTbl(NOW_POPNo, i).Width And _
                    Y >= BodyTbl(NOW_POPNo, i).Top And Y <= BodyTbl(NOW_POPNo, i).Top + BodyTbl(NOW_POPNo, i).Height Then

                    CC = BodyTbl(NOW_POPNo, i).ItemNo
                    wWK = i
                    wSts = 1

                    Exit For
                End If
            Next
            ' Wrap-around. For example, with items 3 and 5 overlapping and item 5 selected twice
            ' in a row, the first loop scans 6 to Body_Max_X without a hit and this loop scans 1
            ' to 5, finding 3.
            If wSts = 0 Then
                For i = px2 To i2

                    If X >= BodyTbl(NOW_POPNo, i).Left And X <= BodyTbl(NOW_POPNo, i).Left + BodyTbl(NOW_POPNo, i).Width And _
                        Y >= BodyTbl(NOW_POPNo, i).Top And Y <= BodyTbl(NOW_POPNo, i).Top + BodyTbl(NOW_POPNo, i).Height Then

                        CC = BodyTbl(NOW_POPNo, i).ItemNo
                        wWK = i

                        Exit For
                    End If
                Next
            End If

            ' wWK stays 0 when no frame contains the point, and the selection does not change.
            If wWK > 0 Then
                ww_BodyIX = wWK
                ww_ItemNo = CC

                Shape1.Left = BodyTbl(NOW_POPNo, ww_BodyIX).Left
                Shape1.Top = BodyTbl(NOW_POPNo, ww_BodyIX).Top
                Shape1.Height = BodyTbl(NOW_POPNo, ww_BodyIX).Height
                Shape1.Width = BodyTbl(NOW_POPNo, ww_BodyIX).Width
                ' flgDown with direction 16 makes the following left-button moves drag the whole
                ' newly chosen frame.
                flgDown = True
                intDirection = 16
                intCursor = 1

                'add str 2/20
                Txt_Font.Text = CNull(BodyTbl(NOW_POPNo, ww_BodyIX).Font, "")
                ww_Pitch = CNull(BodyTbl(NOW_POPNo, ww_BodyIX).Pitch, 0)
                If ww_Pitch <= 10 Or ww_Pitch > 100 Then
                    ww_Pitch = 10
                End If
                Txt_Pitch.Text = ww_Pitch
                Vsc_Pitch.Value = 100 - ww_Pitch
            End If
        End If

        ' Saved even when nothing was hit, so the next click can tell whether it repeats a
        ' selection.
        ww_BodyIX_SV = ww_BodyIX

    End Sub
    Private Sub Pic1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic1.MouseUp, ShapeContainer1.MouseUp
        Dim X As Single = e.X
        Dim Y As Single = e.Y

        Call Pic1_MsUp(X, Y)
    End Sub

    ''' <summary>
    ''' Ends a drag: ww_Shape holds the direction from the last Pic1_MsMove, and the stored BodyTbl
    ''' frame is still the one from before the drag.
    ''' </summary>
    Private Sub Pic1_MsUp(ByVal X, ByVal Y)
        Select Case ww_Shape
            ' Right edge: when released left of the stored left side, the width becomes the
            ' distance from X to the stored right side.
            Case 2
                If X < BodyTbl(NOW_POPNo, ww_BodyIX).Left Then
                    Shape1.Width = BodyTbl(NOW_POPNo, ww_BodyIX).Left + BodyTbl(NOW_POPNo, ww_BodyIX).Width - X
                End If
            ' Top edge: when released above the stored top, the height reaches from Y to the
            ' stored bottom.
            Case 4
                If Y < BodyTbl(NOW_POPNo, ww_BodyIX).Top Then
                    Shape1.Height = BodyTbl(NOW_POPNo, ww_BodyIX).Top + BodyTbl(NOW_POPNo, ww_BodyIX).Height - Y
                End If
            ' Bottom edge: when released below the stored top, the height becomes Y minus that
            ' top.
            Case 8
                If Y > BodyTbl(NOW_POPNo, ww_BodyIX).Top Then
                    Shape1.Height = Y - BodyTbl(NOW_POPNo, ww_BodyIX).Top
                End If
        End Select

        ' Every non-zero direction, whole-frame moves (16) included, copies Shape1 into BodyTbl,
        ' redraws and marks the layout as changed.
        If ww_Shape > 0 Then
            i = ww_BodyIX
            BodyTbl(NOW_POPNo, i).Left = Shape1.Left
            BodyTbl(NOW_POPNo, i).Top = Shape1.Top
            BodyTbl(NOW_POPNo, i).Width = Shape1.Width
            BodyTbl(NOW_POPNo, i).Height = Shape1.Height
            Call Pic1_Refresh()

            Sw_P_update = 1
        End If
    End Sub
    Private Sub Pic1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic1.MouseMove
        Dim X As Single = e.X
        Dim Y As Single = e.Y

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                sw_Button = 1
            Case Windows.Forms.MouseButtons.Right
                sw_Button = 2
            Case Else
                sw_Button = 0
        End Select

        Call Pic1_MsMove(X, Y, sw_Button)
    End Sub

    ''' <summary>
    ''' Tracks the pointer over the selected frame: when no button is down it picks the edge, corner
    ''' or inside zone under the pointer and sets the cursor; with the left button held it resizes
    ''' or moves Shape1 by the distance from the last position (sngX, sngY).
    ''' </summary>
    Private Sub Pic1_MsMove(ByVal X As Object, ByVal Y As Object, ByVal sw_Button As Object)

        ' Bit flags, one per edge and combined with Or for corners; ww_ALL moves the whole frame.
        Const ww_EdgeL As Integer = 1
        Const ww_EdgeR As Integer = 2
        Const ww_EdgeT As Integer = 4
        Const ww_EdgeB As Integer = 8
        Const ww_ALL As Integer = &H10


        ' During a drag the first Case matches and keeps intDirection, so a quick move that leaves
        ' the 4-pixel zone keeps resizing the same edge.
        Select Case True
            Case flgDown

            ' The zones reach 4 pixels either side of each edge. Corners are tested before edges,
            ' so a point near both counts as the corner; the inside zone is the frame shrunk by 4
            ' on every side.
            Case X >= Shape1.Left - 4 And X <= Shape1.Left + 4 _
                 And Y >= Shape1.Top - 4 And Y <= Shape1.Top + 4
                intDirection = ww_EdgeL Or ww_EdgeT
                intCursor = 8

            Case X >= Shape1.Left - 4 And X <= Shape1.Left + 4 _
                 And Y >= Shape1.Top + Shape1.Height - 4 _
                 And Y <= Shape1.Top + Shape1.Height + 4
                intDirection = ww_EdgeL Or ww_EdgeB
                intCursor = 6

            Case X >= Shape1.Left + Shape1.Width - 4 _
                 And X <= Shape1.Left + Shape1.Width + 4 _
                 And Y >= Shape1.Top - 4 And Y <= Shape1.Top + 4
                intDirection = ww_EdgeR Or ww_EdgeT
                intCursor = 6

            Case X >= Shape1.Left + Shape1.Width - 4 _
                 And X <= Shape1.Left + Shape1.Width + 4 _
                 And Y >= Shape1.Top + Shape1.Height - 4 _
                 And Y <= Shape1.Top + Shape1.Height + 4
                intDirection = ww_EdgeR Or ww_EdgeB
                intCursor = 8

            Case X >= Shape1.Left - 4 And X <= Shape1.Left + 4 _
                 And Y >= Shape1.Top + 4 _
                 And Y <= Shape1.Top + Shape1.Height - 4
                intDirection = ww_EdgeL
                intCursor = 9

            Case X >= Shape1.Left + 4 _
                 And X <= Shape1.Left + Shape1.Width - 4 _
                 And Y >= Shape1.Top - 4 And Y <= Shape1.Top + 4
                intDirection = ww_EdgeT
                intCursor = 7

            Case X >= Shape1.Left + Shape1.Width - 4 _
                 And X <= Shape1.Left + Shape1.Width + 4 _
                 And Y >= Shape1.Top + 4 _
                 And Y <= Shape1.Top + Shape1.Height - 4
                intDirection = ww_EdgeR
                intCursor = 9

            Case X >= Shape1.Left + 4 _
                 And X <= Shape1.Left + Shape1.Width - 4 _
                 And Y >= Shape1.Top + Shape1.Height - 4 _
                 And Y <= Shape1.Top + Shape1.Height + 4
                intDirection = ww_EdgeB
                intCursor = 7

            Case X >= Shape1.Left + 4 _
                 And X <= Shape1.Left + Shape1.Width - 4 _
                 And Y >= Shape1.Top + 4 _
                 And Y <= Shape1.Top + Shape1.Height - 4
                intDirection = ww_ALL
                intCursor = 1

            Case Else
                intDirection = 0
                intCursor = 1
        End Select

        ' The cursor is changed only while not dragging, so it keeps its shape for the whole
        ' resize.
        If Not flgDown Then
            Select Case intCursor
                Case 6
                    Me.Cursor = Cursors.SizeNESW
                Case 7
                    Me.Cursor = Cursors.SizeNS
                Case 8
                    Me.Cursor = Cursors.SizeNWSE
                Case 9
                    Me.Cursor = Cursors.SizeWE
                Case Else
                    Me.Cursor = Cursors.Default
            End Select
        End If


        Select Case sw_Button

            ' With no button held, any drag ends.
            Case 0
                flgDown = False

            Case 1
                If flgDown Then

                    ' A step that would give a negative left, top, width or height is dropped.
                    ' Exit Sub also skips the anchor update below, so the next move measures from
                    ' the old anchor.
                    If Shape1.Left + (X - sngX) < 0 Or _
                       Shape1.Top + (Y - sngY) < 0 Or _
                       Shape1.Width - (X - sngX) < 0 Or _
                       Shape1.Height + (Y - sngY) < 0 Or _
                       Shape1.Width + (X - sngX) < 0 Then
                        Exit Sub
                    End If

                    ' The left edge moves while the right edge stays fixed: Left 50 and Width 100
                    ' dragged 10 to the right become Left 60 and Width 90, still ending at 150.
                    If (intDirection And ww_EdgeL) > 0 Then
                        Shape1.Left += (X - sngX)
                        Shape1.Width -= (X - sngX)
                    End If

                    If (intDirection And ww_EdgeT) > 0 Then
                        Shape1.Top += Y - sngY
                        Shape1.Height -= Y - sngY
                    End If

                    ' Right and bottom edges change only the size, because Left and Top stay.
                    If (intDirection And ww_EdgeR) > 0 Then
                        Shape1.Width += (X - sngX)
                        sngX = X
                    End If

                    If (intDirection And ww_EdgeB) > 0 Then
                        Shape1.Height += Y - sngY
                        sngY = Y
                    End If

                    If (intDirection And ww_ALL) > 0 Then
                        Shape1.Left += (X - sngX)
                        Shape1.Top += Y - sngY
                        sngX = X
                        sngY = Y
                    End If

                    ' Frames never shrink below 10 by 10.
                    If Shape1.Width < 10 Then Shape1.Width = 10
                    If Shape1.Height < 10 Then Shape1.Height = 10

                Else
                    ' The first left-button move starts a drag and sets the anchor; the frame
                    ' moves from the next event on.
                    flgDown = True
                    sngX = X
                    sngY = Y

                End If

        End Select

        ' The anchor follows every processed move, so each step adds only the distance since the
        ' previous event.
        sngX = X
        sngY = Y

        ' ww_Shape passes the last zone to Pic1_MsDown (select or not) and Pic1_MsUp (which edge
        ' to finish and whether to commit).
        ww_Shape = intDirection

    End Sub

    ''' <summary>
    ''' Shape1 reports positions relative to itself; adding its Left and Top turns them into preview
    ''' coordinates for the shared handlers.
    ''' </summary>
    Private Sub Shape1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Shape1.MouseDown
        Dim X As Single
        Dim Y As Single
        X = e.X + Shape1.Left
        Y = e.Y + Shape1.Top

        Pic1_MsDown(X, Y)

    End Sub

    Private Sub Shape1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Shape1.MouseMove
        Dim X As Single
        Dim Y As Single
        X = e.X + Shape1.Left
        Y = e.Y + Shape1.Top
        Select Case e.Button
            Case MouseButtons.Left
                sw_Button = 1
            Case MouseButtons.Right
                sw_Button = 2
            Case Else
                sw_Button = 0
        End Select
        Pic1_MsMove(X, Y, sw_Button)
    End Sub

    Private Sub Shape1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Shape1.MouseUp
        Dim X As Single
        Dim Y As Single
        X = e.X + Shape1.Left
        Y = e.Y + Shape1.Top
        Pic1_MsUp(X, Y)
    End Sub

    ''' <summary>
    ''' Only the font name chosen in the dialog is stored in the selected item; the size and style
    ''' picked there are not kept. The dialog opens on the item's font at size 9, and any exception
    ''' inside the Try is ignored.
    ''' </summary>
    Private Sub btnSyosiki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyosiki.Click

        i = ww_BodyIX

        Label1.Font = New System.Drawing.Font(BodyTbl(NOW_POPNo, ww_BodyIX).Font, 9, System.Drawing.FontStyle.Regular)

        Try

            FontDialog1.Font = Label1.Font

            Dim result As System.Windows.Forms.DialogResult

            result = FontDialog1.ShowDialog()

            If result = Windows.Forms.DialogResult.OK Then

                i = ww_BodyIX

                BodyTbl(NOW_POPNo, i).Font = FontDialog1.Font.Name
                Txt_Font.Text = CNull(BodyTbl(NOW_POPNo, ww_BodyIX).Font, "")

                Paint1_Rtn()

                Sw_P_update = 1

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Restores the normal cursor once the pointer leaves the preview and reaches the form itself.
    ''' </summary>
    Private Sub Form3_Print_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Moves over ShapeContainer1 are shifted by the container's own Left and Top before the shared
    ''' move logic runs.
    ''' </summary>
    Private Sub ShapeContainer1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShapeContainer1.MouseMove
        Dim X As Single
        Dim Y As Single
        X = e.X + ShapeContainer1.Left
        Y = e.Y + ShapeContainer1.Top
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                sw_Button = 1
            Case Windows.Forms.MouseButtons.Right
                sw_Button = 2
            Case Else
                sw_Button = 0
        End Select
        Pic1_MsMove(X, Y, sw_Button)
    End Sub

    ''' <summary>
    ''' Each kana-row button sets ww_Word1 to the row's first kana and ww_Word2 to the first kana of
    ''' the next row (ワ pairs with ン) and rebuilds typLine3 with data_to_Table. A sender that
    ''' matches no case leaves ww_Word1 empty and ww_Word2 unchanged.
    ''' </summary>
    Private Sub Cmd_1a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_1a.Click, Cmd_2ka.Click, Cmd_3sa.Click, Cmd_4ta.Click, Cmd_5na.Click, Cmd_6ha.Click, Cmd_7ma.Click, Cmd_8ya.Click, Cmd_9ra.Click, Cmd_9wa.Click


        ww_Word1 = ""
        Select Case sender.name

            Case "Cmd_1a"
                ww_Word1 = "ア"
                ww_Word2 = "カ"

            Case "Cmd_2ka"
                ww_Word1 = "カ"
                ww_Word2 = "サ"

            Case "Cmd_3sa"
                ww_Word1 = "サ"
                ww_Word2 = "タ"

            Case "Cmd_4ta"
                ww_Word1 = "タ"
                ww_Word2 = "ナ"

            Case "Cmd_5na"
                ww_Word1 = "ナ"
                ww_Word2 = "ハ"

            Case "Cmd_6ha"
                ww_Word1 = "ハ"
                ww_Word2 = "マ"

            Case "Cmd_7ma"
                ww_Word1 = "マ"
                ww_Word2 = "ヤ"

            Case "Cmd_8ya"
                ww_Word1 = "ヤ"
                ww_Word2 = "ラ"

            Case "Cmd_9ra"
                ww_Word1 = "ラ"
                ww_Word2 = "ワ"

            Case "Cmd_9wa"
                ww_Word1 = "ワ"
                ww_Word2 = "ン"

        End Select

        data_to_Table()

        ListBox_aiu.Items.Clear()
        ListBox_aiu.BeginUpdate()

        ' The list is filled in typLine3 order, so list index n - 1 is entry n, which
        ' ListBox_aiu_SelectedIndexChanged relies on.
        If typ_Max3 > 0 Then
            For j = 1 To typ_Max3
                ListBox_aiu.Items.Add(typLine3(j).Simei)
            Next

        End If

        ListBox_aiu.EndUpdate()

    End Sub

    ''' <summary>
    ''' Previews the picked person, but only for the paper layouts 1 to 4. A cleared selection (-1)
    ''' gives ww_ListNow 0.
    ''' </summary>
    Private Sub ListBox_aiu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_aiu.SelectedIndexChanged

        If Sw_Opt1 > 4 Then
            Exit Sub
        End If

        ww_ListNow = ListBox_aiu.SelectedIndex + 1
        Pic1_Refresh()

    End Sub


    ''' <summary>
    ''' Prints the paper layouts one person per page after a print dialog, and hands list and label
    ''' types to Print_List_Rtn. Controls are copied to globals and any layout change is saved
    ''' before printing.
    ''' </summary>
    Private Sub Cmd_PRT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_PRT.Click

        Me.Cursor = Cursors.WaitCursor

        Sw_Preview = 1

        Dim ps As Printing.PaperSize


        ' If the printer offers no A4 size, the default paper is left unchanged. If several sizes
        ' are A4, the last one wins.
        ' 順番に、すべての用紙サイズを調べる
        For Each ps In Me.PrintDocument1.PrinterSettings.PaperSizes
            ' 用紙の種類を調べる
            If ps.Kind = Drawing.Printing.PaperKind.A4 Then
                PrintDocument1.DefaultPageSettings.PaperSize = ps
            End If

        Next

        Put_Reg_Rtn()

        Mdb_Write_rtn()

        ' Types 1 to 4 are the paper layouts; 5 to 8 go to Print_List_Rtn.
        If Sw_Opt1 < 5 Then

            ww_Word1 = ""

            ' For a number range the start and end are read again from the boxes through CNull,
            ' replacing the Val results stored by Put_Reg_Rtn.
            If Sw_Hani = 3 Then
                Sw_P_Sta = CNull(TextSta.Text, 0)
                Sw_P_End = CNull(TextEnd.Text, 0)
            End If

            ' typLine3 is rebuilt with no kana row, because PrintDocument1_BeginPrint may shrink
            ' it in place for a district filter.
            data_to_Table()
            Dim result As DialogResult

            PrintDialog1.Document = PrintDocument1
            PrintDialog1.Document.PrinterSettings.Copies = 1
            PrintDialog1.AllowCurrentPage = False
            PrintDialog1.AllowPrintToFile = False
            PrintDialog1.AllowSelection = False
            PrintDialog1.AllowSomePages = False

            result = PrintDialog1.ShowDialog()

            If result = Windows.Forms.DialogResult.OK Then
                PrintDocument1.Print()
            End If

            ' Whether printed or cancelled, the screen is left on entry 0 afterwards, overriding
            ' the value PrintDocument1_EndPrint restored.
            ww_ListNow = 0

        Else
            Sw_Preview = 0
            Print_List_Rtn()

        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' 宛名の画面を今の人 (typLine3(ww_ListNow)) で描き直します。Paint1_Rtn と同じ仕事です。
    ''' </summary>
    Private Sub Pic1_Refresh()
        Call Paint1_Rtn()
    End Sub

    ''' <summary>
    ''' 画面用 (Sw_Preview 0) に Pic1 の背景へ描き、Shape1 を選んだ項目 (ww_BodyIX) の枠に合わせます。
    ''' Paint12_Moji は Shape1 を郵便番号の枠に置くので、そのあとで合わせます。
    ''' </summary>
    Private Sub Paint1_Rtn()
        Sw_Preview = 0
        Paint11_Ritu()
        Paint12_Moji(Nothing, Nothing)
        Shape1.Left = BodyTbl(NOW_POPNo, ww_BodyIX).Left
        Shape1.Top = BodyTbl(NOW_POPNo, ww_BodyIX).Top
        Shape1.Height = BodyTbl(NOW_POPNo, ww_BodyIX).Height
        Shape1.Width = BodyTbl(NOW_POPNo, ww_BodyIX).Width
    End Sub

    ''' <summary>
    ''' 画面の選択をグローバルへ: 帳票の種類 (Timer_Paint_Tick が Sw_Opt1 と NOW_POPNo を合わせる)、
    ''' 印刷範囲、宛名の追加、余白、ラベルシール。
    ''' </summary>
    Private Sub Put_Reg_Rtn()
        ' Updates Sw_Opt1, and NOW_POPNo for paper layouts, from the option buttons before the
        ' range, address and label settings are read.
        Call Timer_Paint_Tick(Timer_Paint, EventArgs.Empty)
        '範囲 1=現データ 2=すべて 3=番号の範囲 4～8=マーク1～5
        If Opt_P1.Checked = True Then
            Sw_Hani = 1
            Sw_P_Sta = ww_Grid_Bango
            Sw_P_End = ww_Grid_Bango
        ElseIf Opt_P2.Checked = True Then
            Sw_Hani = 2
        ElseIf Opt_P3.Checked = True Then
            Sw_Hani = 3
            Sw_P_Sta = Val(TextSta.Text)
            Sw_P_End = Val(TextEnd.Text)
        ElseIf Opt_M1.Checked = True Then
            Sw_Hani = 4
        ElseIf Opt_M2.Checked = True Then
            Sw_Hani = 5
        ElseIf Opt_M3.Checked = True Then
            Sw_Hani = 6
        ElseIf Opt_M4.Checked = True Then
            Sw_Hani = 7
        ElseIf Opt_M5.Checked = True Then
            Sw_Hani = 8
        End If
        ' Marks 1 to 5 follow from the range: Sw_Hani 6 gives Sw_P_Mark 3. If no range option is
        ' checked, Sw_Hani keeps its earlier value.
        If Sw_Hani >= 4 Then
            Sw_P_Mark = Sw_Hani - 3
        End If
        If CheckAte1.Checked = True Then
            Sw_Ate1 = 1
        Else
            Sw_Ate1 = 0
        End If
        If CheckAte2.Checked = True Then
            Sw_Ate2 = 1
        Else
            Sw_Ate2 = 0
        End If
        Sw_MrgX = Val(Txt_MrgX.Text)
        Sw_MrgY = Val(Txt_MrgY.Text)
        ' No label sheet selected (index -1) gives Sw_Seal 0.
        Sw_Seal = Cbo_Label.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' 変更があったとき (Sw_P_update 1)、枠・フォント・文字間と余白を senkyo.mdb へ書き戻します。
    ''' </summary>
    Private Sub Mdb_Write_rtn()
        Dim ww_Pop As Integer
        Dim ww_Item As Integer

        ' Nothing is written unless a layout, font, pitch or margin edit set the flag. An
        ' exception before the end leaves the flag at 1, so a later call writes everything again.
        If Sw_P_update <> 1 Then
            Exit Sub
        End If

        ' All updates run inside one transaction, committed only after every row is sent.
        sqlDb(1).BeginTransaction(1)
        For ww_Pop = 1 To Body_Max_Y
            For ww_Item = 1 To Body_Max_X
                ' Every item of every paper, Body_Max_Y by Body_Max_X rows, is written, not only
                ' the edited ones; values go in as parameters and the font is sent as an empty
                ' string when it is Nothing.
                strSQL = "UPDATE ボディファイル SET 枠左 = @Left, 枠上 = @Top, 枠幅 = @Width, 枠高 = @Height, フォント = @Font, 文字間 = @Pitch WHERE 用紙番号 = @POPNo AND 項目番号 = @ItemNo"
                sqlCmd = sqlDb(1).sqlExecute(1, strSQL)
                sqlCmd.Parameters.AddWithValue("@Left", BodyTbl(ww_Pop, ww_Item).Left)
                sqlCmd.Parameters.AddWithValue("@Top", BodyTbl(ww_Pop, ww_Item).Top)
                sqlCmd.Parameters.AddWithValue("@Width", BodyTbl(ww_Pop, ww_Item).Width)
                sqlCmd.Parameters.AddWithValue("@Height", BodyTbl(ww_Pop, ww_Item).Height)
                sqlCmd.Parameters.AddWithValue("@Font", CNull(BodyTbl(ww_Pop, ww_Item).Font, ""))
                sqlCmd.Parameters.AddWithValue("@Pitch", BodyTbl(ww_Pop, ww_Item).Pitch)
                sqlCmd.Parameters.AddWithValue("@POPNo", ww_Pop)
                sqlCmd.Parameters.AddWithValue("@ItemNo", ww_Item)
                sqlCmd.ExecuteNonQuery()
            Next
        Next
        ' Margins are matched on the POPNo stored in each PaperTbl entry, not on the loop index.
        For ww_Pop = 1 To Paper_Max
            strSQL = "UPDATE 用紙ファイル SET 左余白 = @MrgX, 上余白 = @MrgY WHERE 用紙番号 = @POPNo"
            sqlCmd = sqlDb(1).sqlExecute(1, strSQL)
            sqlCmd.Parameters.AddWithValue("@MrgX", PaperTbl(ww_Pop).MrgX)
            sqlCmd.Parameters.AddWithValue("@MrgY", PaperTbl(ww_Pop).MrgY)
            sqlCmd.Parameters.AddWithValue("@POPNo", PaperTbl(ww_Pop).POPNo)
            sqlCmd.ExecuteNonQuery()
        Next
        sqlDb(1).CommitTransaction(1)
        sqlDb(1).close(0)
        Sw_P_update = 0
    End Sub

    ''' <summary>
    ''' 帳票の種類に従います: はがき 1、長形３号封筒 2、長形４号封筒 3、往復はがき 4、名簿一覧 5、
    ''' チェックリスト 6、地区別集計表 7、ラベルシール 8。はがき・封筒・往復はがきが変わったら
    ''' その用紙 (NOW_POPNo) に切り替え、フォント・文字間・余白の欄を合わせて描き直します。
    ''' </summary>
    Private Sub Timer_Paint_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Paint.Tick
        ' The option buttons give 1 to 8; when Opt_Zu1 to Opt_Zu7 are all unchecked the postcard
        ' (1) is assumed.
        If Opt_Zu1.Checked = True Then
            Sw_Opt1 = 2
        ElseIf Opt_Zu2.Checked = True Then
            Sw_Opt1 = 3
        ElseIf Opt_Zu3.Checked = True Then
            Sw_Opt1 = 4
        ElseIf Opt_Zu4.Checked = True Then
            Sw_Opt1 = 5
        ElseIf Opt_Zu5.Checked = True Then
            Sw_Opt1 = 6
        ElseIf Opt_Zu6.Checked = True Then
            Sw_Opt1 = 7
        ElseIf Opt_Zu7.Checked = True Then
            Sw_Opt1 = 8
        Else
            Sw_Opt1 = 1
        End If
        ' List types and the paper already shown return at once, so repeated ticks do nothing
        ' until the choice changes.
        If Sw_Opt1 > 4 Or Sw_Opt1 = NOW_POPNo Then
            Exit Sub
        End If

        NOW_POPNo = Sw_Opt1
        ' A new paper starts with its first field selected, and the font, pitch and margin boxes
        ' follow it.
        ww_BodyIX = 1
        Txt_Font.Text = CNull(BodyTbl(NOW_POPNo, ww_BodyIX).Font, "")
        ww_Pitch = CNull(BodyTbl(NOW_POPNo, ww_BodyIX).Pitch, 0)
        If ww_Pitch <= 10 Or ww_Pitch > 100 Then ww_Pitch = 10
        Txt_Pitch.Text = ww_Pitch
        Vsc_Pitch.Value = 100 - ww_Pitch
        Sw_MrgX = CNull(PaperTbl(NOW_POPNo).MrgX, 0)
        Sw_MrgY = CNull(PaperTbl(NOW_POPNo).MrgY, 0)
        Txt_MrgX.Text = Sw_MrgX
        Txt_MrgY.Text = Sw_MrgY
        ' The margin bars are inverted: a margin of 3 gives a bar value of 22.
        Vsc_MrgX.Value = 25 - Sw_MrgX
        Vsc_MrgY.Value = 25 - Sw_MrgY
        Pic1_Refresh()
    End Sub

    ''' <summary>
    ''' 一覧 (Sw_Opt1 5～8) を PrintDocument1 で印刷します。PrintDialog1 は Cmd_PRT_Click と同じ使い方です。
    ''' </summary>
    Private Sub Print_List_Rtn()
        Dim result As DialogResult

        ' typLine3 is rebuilt without a kana row before printing.
        ww_Word1 = ""
        data_to_Table()

        PrintDialog1.Document = PrintDocument1
        PrintDialog1.Document.PrinterSettings.Copies = 1
        PrintDialog1.AllowCurrentPage = False
        PrintDialog1.AllowPrintToFile = False
        PrintDialog1.AllowSelection = False
        PrintDialog1.AllowSomePages = False

        result = PrintDialog1.ShowDialog()

        If result = Windows.Forms.DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

    Private ww_Page As Integer          '次に印刷する人 (地区別集計表では行)
    Private ww_ListSv As Integer        '印刷の間、画面の人 (ww_ListNow) を覚えておく

    ''' <summary>
    ''' 地区で選択: 全て表示は 0、ほかは選んだ地区の番号 (TikTbl は地区順、コンボの 1 番目からに当たる)。
    ''' </summary>
    Private Sub Cbo_Tik_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbo_Tik.SelectedIndexChanged
        ' Index 0 is 全て表示 and -1 means nothing is chosen; both give 0, which
        ' PrintDocument1_BeginPrint reads as "no district filter".
        If Cbo_Tik.SelectedIndex > 0 Then
            Sw_P_Tiku = TikTbl(Cbo_Tik.SelectedIndex).code
        Else
            Sw_P_Tiku = 0
        End If
    End Sub

    Private Sub Cbo_Label_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbo_Label.SelectedIndexChanged
        ' Kept in step with the combo at once, so the label sheet used by Seal_Page_Rtn follows
        ' the selection before Put_Reg_Rtn runs.
        Sw_Seal = Cbo_Label.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' 選んだ項目の文字間: バーは逆向きで、文字間 = 100 - Value。
    ''' </summary>
    Private Sub Vsc_Pitch_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Vsc_Pitch.Scroll
        ' A bar value of 75 gives a pitch of 25, stored in the selected item of the current paper.
        ww_Pitch = 100 - e.NewValue
        Txt_Pitch.Text = ww_Pitch
        BodyTbl(NOW_POPNo, ww_BodyIX).Pitch = ww_Pitch
        Sw_P_update = 1
        Pic1_Refresh()
    End Sub

    ''' <summary>
    ''' 左余白と上余白 (mm): 余白 = 25 - Value。今の用紙の PaperTbl と Sw_MrgX/Sw_MrgY に入れます。
    ''' </summary>
    Private Sub Vsc_MrgX_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Vsc_MrgX.Scroll, Vsc_MrgY.Scroll
        If sender Is Vsc_MrgX Then
            ' A bar value of 20 gives a 5 mm margin on the current paper.
            Sw_MrgX = 25 - e.NewValue
            Txt_MrgX.Text = Sw_MrgX
            PaperTbl(NOW_POPNo).MrgX = Sw_MrgX
        Else
            Sw_MrgY = 25 - e.NewValue
            Txt_MrgY.Text = Sw_MrgY
            PaperTbl(NOW_POPNo).MrgY = Sw_MrgY
        End If
        Sw_P_update = 1
        Pic1_Refresh()
    End Sub

    ''' <summary>
    ''' 初期値: 今の用紙の枠を 初枠* に、文字間を 初文字間 に戻します。
    ''' </summary>
    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click
        Dim ww_Item As Integer
        ' Only the current paper is reset, every item on it; fonts are not touched.
        For ww_Item = 1 To Body_Max_X
            BodyTbl(NOW_POPNo, ww_Item).Left = BodyTbl(NOW_POPNo, ww_Item).Left_S
            BodyTbl(NOW_POPNo, ww_Item).Top = BodyTbl(NOW_POPNo, ww_Item).Top_S
            BodyTbl(NOW_POPNo, ww_Item).Width = BodyTbl(NOW_POPNo, ww_Item).Width_S
            BodyTbl(NOW_POPNo, ww_Item).Height = BodyTbl(NOW_POPNo, ww_Item).Height_S
            BodyTbl(NOW_POPNo, ww_Item).Pitch = BodyTbl(NOW_POPNo, ww_Item).Pitch_S
        Next
        ' The boxes show the restored pitch clamped to 11 to 100, while the table keeps the raw
        ' Pitch_S value.
        ww_Pitch = CNull(BodyTbl(NOW_POPNo, ww_BodyIX).Pitch, 0)
        If ww_Pitch <= 10 Or ww_Pitch > 100 Then ww_Pitch = 10
        Txt_Pitch.Text = ww_Pitch
        Vsc_Pitch.Value = 100 - ww_Pitch
        Sw_P_update = 1
        Pic1_Refresh()
    End Sub

    ''' <summary>
    ''' ﾌﾟﾚﾋﾞｭｰ: 印刷と同じページを 一覧 のタブ (Pic2) の PrintPreviewControl1 に出します。
    ''' </summary>
    Private Sub Cmd_PV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_PV.Click
        Dim ww_Ctl As System.Drawing.Printing.PrintController
        ' Controls are copied to globals, but unlike printing nothing is written to the database.
        Put_Reg_Rtn()
        ww_Word1 = ""
        data_to_Table()
        Pic2.Visible = True
        TabControl2.SelectedTab = TabPage2
        ' Mono の PrintPreviewControl は PrintController を戻さない (そのあとの印刷が紙に出ない) ので、描かせてから戻す
        ww_Ctl = PrintDocument1.PrintController
        ' 印刷ダイアログが置いた PrintControllerWithStatusDialog のままだと、プレビューは自分の controller を使わずにプリンタへ出す
        PrintDocument1.PrintController = Nothing
        PrintPreviewControl1.InvalidatePreview()
        PrintPreviewControl1.Refresh()
        PrintDocument1.PrintController = ww_Ctl
    End Sub

    ''' <summary>
    ''' 印刷とﾌﾟﾚﾋﾞｭｰの始め: 地区が選ばれていればその地区の人だけを残し、地区別集計表では地区ごとの人数を数えます。
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Dim ww_Ix As Integer
        Dim ww_Tik As Integer
        Dim ww_Cnt As Integer = 0
        ' Keeps only people of the chosen district by packing them to the front of typLine3 in
        ' their original order. For example, districts 2, 1, 2 with filter 2 leave the first and
        ' third people in slots 1 and 2, and typ_Max3 becomes 2.
        If Sw_P_Tiku > 0 Then
            For ww_Ix = 1 To typ_Max3
                If typLine3(ww_Ix).Tiku = Sw_P_Tiku Then
                    ww_Cnt += 1
                    typLine3(ww_Cnt) = typLine3(ww_Ix)
                End If
            Next
            typ_Max3 = ww_Cnt
        End If
        ' For district totals each district's count is rebuilt from typLine3, after any district
        ' filter, so with a filter every other district shows 0.
        If Sw_Opt1 = 7 Then
            Read_Tiku_Rtn()
            For ww_Tik = 1 To Tik_max
                TikTbl(ww_Tik).kensuu = 0
                For ww_Ix = 1 To typ_Max3
                    If typLine3(ww_Ix).Tiku = TikTbl(ww_Tik).code Then
                        TikTbl(ww_Tik).kensuu += 1
                    End If
                Next
            Next
        End If
        ' The person on screen is saved because the per-page loop uses ww_ListNow as its cursor;
        ' PrintDocument1_EndPrint puts it back.
        ww_ListSv = ww_ListNow
        ww_Page = 1
    End Sub

    Private Sub PrintDocument1_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        ww_ListNow = ww_ListSv
    End Sub

    ''' <summary>
    ''' 1ページ: はがき・封筒・往復はがきは1人1ページ (Paint12_Moji を Sw_Preview 1 で)、一覧とラベルシールは
    ''' 入るだけの行。最後の人 (行) までページが続きます。
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' libgdiplus はプリンタの文字を PageUnit によらずポイントで置く: 図形もポイントにし、0.72 倍の変換で両方を 1/100 インチにそろえる
        ' (Graphics はページをまたいで同じものなので、変換は掛け足さずに置く)
        e.Graphics.PageUnit = GraphicsUnit.Point
        ' With this scale 100 units of 1/100 inch become 72 points, exactly one inch.
        e.Graphics.Transform = New Drawing2D.Matrix(0.72, 0, 0, 0.72, 0, 0)
        Select Case Sw_Opt1
            Case 5, 6, 7
                List_Page_Rtn(e)
            Case 8
                Seal_Page_Rtn(e)
            Case Else
                ' One person per page: ww_ListNow tells Paint12_Moji whom to draw, and Sw_Preview
                ' 1 selects printer output. With typ_Max3 3 the pages are people 1, 2, 3, and
                ' after the third ww_Page is 4, so printing stops.
                ww_ListNow = ww_Page
                Sw_Preview = 1
                Paint11_Ritu()
                Paint12_Moji(e.Graphics, Nothing)
                ww_Page += 1
                e.HasMorePages = (ww_Page <= typ_Max3)
        End Select
    End Sub

    ''' <summary>
    ''' 名簿一覧 (1人2行)、チェックリスト (番号・氏名・チェック欄)、地区別集計表 (地区名・人数、最後に合計) の1ページ。
    ''' </summary>
    Private Sub List_Page_Rtn(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim grph As Graphics = e.Graphics
        Dim ww_X As Single = e.MarginBounds.Left
        Dim ww_Y As Single = e.MarginBounds.Top
        ' Row heights come from the 9-point font: a font height of 12 gives ww_H 14 and a row of
        ' 21.
        Dim ww_H As Single = fnt9.GetHeight(grph) + 2
        Dim ww_Max As Integer = typ_Max3
        Dim ww_Row As Single = ww_H * 1.5
        Select Case Sw_Opt1
            Case 5
                grph.DrawString("名簿一覧", fnt14, Brushes.Black, ww_X, ww_Y)
                ww_Y += ww_H * 3
                grph.DrawString("番号", fnt9, Brushes.Black, ww_X, ww_Y)
                grph.DrawString("氏名／フリガナ", fnt9, Brushes.Black, ww_X + 30, ww_Y)
                grph.DrawString("郵便番号", fnt9, Brushes.Black, ww_X + 160, ww_Y)
                grph.DrawString("住所1／住所2", fnt9, Brushes.Black, ww_X + 220, ww_Y)
                grph.DrawString("電話番号／携帯番号", fnt9, Brushes.Black, ww_X + 390, ww_Y)
                ' Name-list rows hold two text lines, so they are 2.5 font lines high instead of
                ' 1.5.
                ww_Row = ww_H * 2.5
            Case 6
                grph.DrawString("チェックリスト", fnt14, Brushes.Black, ww_X, ww_Y)
                ww_Y += ww_H * 3
                grph.DrawString("番号", fnt9, Brushes.Black, ww_X, ww_Y)
                grph.DrawString("氏名", fnt9, Brushes.Black, ww_X + 30, ww_Y)
            Case 7
                grph.DrawString("地区別集計表", fnt14, Brushes.Black, ww_X, ww_Y)
                ww_Y += ww_H * 3
                grph.DrawString("地区名", fnt9, Brushes.Black, ww_X, ww_Y)
                grph.DrawString("人数", fnt9, Brushes.Black, ww_X + 150, ww_Y)
                ' District totals print one row per district plus a final total row, so three
                ' districts give four rows.
                ww_Max = Tik_max + 1
        End Select
        ww_Y += ww_H * 1.5
        ' The title and column heads are drawn on every page; rows follow until the data runs out
        ' or the next row would cross the bottom margin, and ww_Page carries on across pages.
        Do While ww_Page <= ww_Max And ww_Y + ww_Row <= e.MarginBounds.Bottom
            Select Case Sw_Opt1
                Case 5
                    With typLine3(ww_Page)
                        grph.DrawString(.Bango, fnt9, Brushes.Black, ww_X, ww_Y)
                        grph.DrawString(.Simei, fnt9, Brushes.Black, ww_X + 30, ww_Y)
                        grph.DrawString(.kana, fnt9, Brushes.Black, ww_X + 30, ww_Y + ww_H)
                        grph.DrawString(.Post, fnt9, Brushes.Black, ww_X + 160, ww_Y)
                        grph.DrawString(.Add1, fnt9, Brushes.Black, ww_X + 220, ww_Y)
                        grph.DrawString(.Add2, fnt9, Brushes.Black, ww_X + 220, ww_Y + ww_H)
                        grph.DrawString(.Tel, fnt9, Brushes.Black, ww_X + 390, ww_Y)
                        grph.DrawString(.Ktai, fnt9, Brushes.Black, ww_X + 390, ww_Y + ww_H)
                    End With
                Case 6
                    grph.DrawString(typLine3(ww_Page).Bango, fnt9, Brushes.Black, ww_X, ww_Y)
                    grph.DrawString(typLine3(ww_Page).Simei, fnt9, Brushes.Black, ww_X + 30, ww_Y)
                    grph.DrawRectangle(Pens.Black, ww_X + 200, ww_Y, ww_H, ww_H)
                Case 7
                    If ww_Page <= Tik_max Then
                        grph.DrawString(TikTbl(ww_Page).Tikmei, fnt9, Brushes.Black, ww_X, ww_Y)
                        grph.DrawString(TikTbl(ww_Page).kensuu, fnt9, Brushes.Black, ww_X + 150, ww_Y)
                    Else
                        grph.DrawString("合計", fnt9, Brushes.Black, ww_X, ww_Y)
                        ' The total is typ_Max3, the number of people after any district filter.
                        grph.DrawString(typ_Max3, fnt9, Brushes.Black, ww_X + 150, ww_Y)
                    End If
            End Select
            ww_Y += ww_Row
            ww_Page += 1
        Loop
        ' Another page is asked for while rows remain.
        e.HasMorePages = (ww_Page <= ww_Max)
    End Sub

    ''' <summary>
    ''' ラベルシールの1ページ: Cbo_Label で選んだ用紙 (SealTbl(Sw_Seal)) の面に、1人ずつ 〒・住所・氏名。
    ''' 面の数は 型番 (Kbn)、列の数は 用紙サイズ の「(2列×6段)」の列、段はその商です。
    ''' </summary>
    Private Sub Seal_Page_Rtn(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim grph As Graphics = e.Graphics
        ' The column count is the number right after the first "(" of the sheet's size text:
        ' "(2列×6段)" gives 2. It must be at least 1, since it divides the face count and the page
        ' width.
        Dim ww_Col As Integer = Val(Mid(SealTbl(Sw_Seal).Size, InStr(SealTbl(Sw_Seal).Size, "(") + 1))
        ' Rows are the face count divided by the columns, dropping any remainder: 12 faces in 2
        ' columns give 6 rows.
        Dim ww_Dan As Integer = SealTbl(Sw_Seal).Kbn \ ww_Col
        ' Cells divide the whole page, not the margin area.
        Dim ww_W As Single = e.PageBounds.Width / ww_Col
        Dim ww_Hc As Single = e.PageBounds.Height / ww_Dan
        Dim ww_H As Single = fnt9.GetHeight(grph) + 2
        Dim ww_X As Single
        Dim ww_Y As Single
        Dim ww_Ix As Integer
        ' Faces are filled across and then down; the loop stops early when the people run out.
        For ww_Ix = 0 To SealTbl(Sw_Seal).Kbn - 1
            If ww_Page > typ_Max3 Then
                Exit For
            End If
            ' Face 5 with 2 columns is in column 1, row 2; text starts 20 in and 15 down from the
            ' cell's corner.
            ww_X = (ww_Ix Mod ww_Col) * ww_W + 20
            ww_Y = (ww_Ix \ ww_Col) * ww_Hc + 15
            With typLine3(ww_Page)
                grph.DrawString("〒" & .Post, fnt9, Brushes.Black, ww_X, ww_Y)
                grph.DrawString(.Add1, fnt9, Brushes.Black, ww_X, ww_Y + ww_H)
                grph.DrawString(.Add2, fnt9, Brushes.Black, ww_X, ww_Y + ww_H * 2)
                ' The name goes below the three address lines, indented, in the 11-point font with
                ' a 様 suffix.
                grph.DrawString(.Simei & "　様", fnt11, Brushes.Black, ww_X + 20, ww_Y + ww_H * 3.5)
            End With
            ww_Page += 1
        Next
        ' Another sheet is asked for while people remain.
        e.HasMorePages = (ww_Page <= typ_Max3)
    End Sub

End Class
