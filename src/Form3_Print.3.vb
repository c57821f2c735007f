Partial Public Class Form3_Print
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hit-tests the pointer against Shape1 with a 4-pixel band on each side of every edge and
    ''' corner, then drags or resizes it. X and Y must be in the same coordinates as Shape1.Left and
    ''' Top.
    ''' </summary>
    Private Sub Pic1_MsMove(ByVal X As Object, ByVal Y As Object, ByVal sw_Button As Object)

        ' Bit flags, combined with Or for corners: ww_Line moves the left edge, ww_Move the top
        ' edge, ww_Len the right edge, ww_Edit the bottom edge, ww_ALL the whole frame.
        Const ww_Line As Integer = 1
        Const ww_Len As Integer = 2
        Const ww_Move As Integer = 4
        Const ww_Edit As Integer = 8
        Const ww_ALL As Integer = &H10


        Select Case True
            ' While a drag is in progress the zone is not re-tested, so intDirection stays fixed
            ' even when the pointer leaves the 4-pixel band.
            Case flgDown

            ' Corners are tested before edges. Edge bands start 4 pixels in from each corner, so
            ' the zones do not overlap.
            Case X >= Shape1.Left - 4 And X <= Shape1.Left + 4 _
                 And Y >= Shape1.Top - 4 And Y <= Shape1.Top + 4
                intDirection = ww_Line Or ww_Move
                intCursor = 8

            Case X >= Shape1.Left - 4 And X <= Shape1.Left + 4 _
                 And Y >= Shape1.Top + Shape1.Height - 4 _
                 And Y <= Shape1.Top + Shape1.Height + 4
                intDirection = ww_Line Or ww_Edit
                intCursor = 6

            Case X >= Shape1.Left + Shape1.Width - 4 _
                 And X <= Shape1.Left + Shape1.Width + 4 _
                 And Y >= Shape1.Top - 4 And Y <= Shape1.Top + 4
                intDirection = ww_Len Or ww_Move
                intCursor = 6

            Case X >= Shape1.Left + Shape1.Width - 4 _
                 And X <= Shape1.Left + Shape1.Width + 4 _
                 And Y >= Shape1.Top + Shape1.Height - 4 _
                 And Y <= Shape1.Top + Shape1.Height + 4
                intDirection = ww_Len Or ww_Edit
                intCursor = 8

            Case X >= Shape1.Left - 4 And X <= Shape1.Left + 4 _
                 And Y >= Shape1.Top + 4 _
                 And Y <= Shape1.Top + Shape1.Height - 4
                intDirection = ww_Line
                intCursor = 9

            Case X >= Shape1.Left + 4 _
                 And X <= Shape1.Left + Shape1.Width - 4 _
                 And Y >= Shape1.Top - 4 And Y <= Shape1.Top + 4
                intDirection = ww_Move
                intCursor = 7

            Case X >= Shape1.Left + Shape1.Width - 4 _
                 And X <= Shape1.Left + Shape1.Width + 4 _
                 And Y >= Shape1.Top + 4 _
                 And Y <= Shape1.Top + Shape1.Height - 4
                intDirection = ww_Len
                intCursor = 9

            Case X >= Shape1.Left + 4 _
                 And X <= Shape1.Left + Shape1.Width - 4 _
                 And Y >= Shape1.Top + Shape1.Height - 4 _
                 And Y <= Shape1.Top + Shape1.Height + 4
                intDirection = ww_Edit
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

        ' The cursor changes only while no button is held, so it keeps the shape chosen when the
        ' drag began.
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

            ' Releasing the button ends the drag. Code 2 (right button) matches no branch, so it
            ' neither starts nor ends one.
            Case 0
                flgDown = False

            Case 1
                If flgDown Then

                    ' A step that would put the left or top edge below zero, or make one of the
                    ' tested sizes negative, is dropped. Exit Sub also skips the anchor update at
                    ' the end, so the next move is measured from the last accepted point.
                    If Shape1.Left + (X - sngX) < 0 Or _
                       Shape1.Top + (Y - sngY) < 0 Or _
                       Shape1.Width - (X - sngX) < 0 Or _
                       Shape1.Height + (Y - sngY) < 0 Or _
                       Shape1.Width + (X - sngX) < 0 Then
                        Exit Sub
                    End If

                    ' Left moves and Width shrinks by the same amount so the right edge stays put.
                    ' For example, Left 100 and Width 200 with the pointer moving from 100 to 110
                    ' gives Left 110 and Width 190.
                    If (intDirection And ww_Line) > 0 Then
                        Shape1.Left += (X - sngX)
                        Shape1.Width -= (X - sngX)
                    End If

                    If (intDirection And ww_Move) > 0 Then
                        Shape1.Top += Y - sngY
                        Shape1.Height -= Y - sngY
                    End If

                    If (intDirection And ww_Len) > 0 Then
                        Shape1.Width += (X - sngX)
                        sngX = X
                    End If

                    If (intDirection And ww_Edit) > 0 Then
                        Shape1.Height += Y - sngY
                        sngY = Y
                    End If

                    If (intDirection And ww_ALL) > 0 Then
                        Shape1.Left += (X - sngX)
                        Shape1.Top += Y - sngY
                        sngX = X
                        sngY = Y
                    End If

                    ' With at least 10 by 10, the inner edge of the left band (Left+4) stays below
                    ' the inner edge of the right band (Left+Width-4), and the same holds for top
                    ' and bottom.
                    If Shape1.Width < 10 Then Shape1.Width = 10
                    If Shape1.Height < 10 Then Shape1.Height = 10

                Else
                    ' The first move with the button down only arms the drag and records the
                    ' anchor. The frame does not move until the next event.
                    flgDown = True
                    sngX = X
                    sngY = Y

                End If

        End Select

        ' The anchor follows every accepted event, so each step applies only the movement since
        ' the previous one.
        sngX = X
        sngY = Y

        ww_Shape = intDirection

    End Sub

    Private Sub Shape1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Shape1.MouseDown
        Dim Button As Integer
        Dim Shift As Integer
        Dim X As Single
        Dim Y As Single
        ' Shape events report coordinates relative to the shape. Adding its Left and Top makes
        ' them comparable with Shape1's bounds.
        X = e.X + Shape1.Left
        Y = e.Y + Shape1.Top
        Button = e.Button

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

    Private Sub btnSyosiki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        i = ww_BodyIX

        Dim style As System.Drawing.FontStyle
        style = System.Drawing.FontStyle.Regular
        Label1.Font = New System.Drawing.Font(BodyTbl(NOW_POPNo, ww_BodyIX).Font, 9, style)

        Try

            FontDialog1.Font = Label1.Font

            Dim result As System.Windows.Forms.DialogResult

            result = FontDialog1.ShowDialog()

            If result = Windows.Forms.DialogResult.OK Then

                i = ww_BodyIX

                ' Only the font name is stored. The size and style picked in the dialog are not
                ' kept.
                BodyTbl(NOW_POPNo, i).Font = FontDialog1.Font.Name
                Txt_Font.Text = CNull(BodyTbl(NOW_POPNo, ww_BodyIX).Font, "")

                Paint1_Rtn()

                Sw_P_update = 1

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Form3_Print_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Moves over the container outside the shape reach the same routine, so the outer half of each
    ''' band can be hit.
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

    Private Sub Cmd_1a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_1a.Click, Cmd_2ka.Click, Cmd_3sa.Click, Cmd_4ta.Click, Cmd_5na.Click, Cmd_6ha.Click, Cmd_7ma.Click, Cmd_8ya.Click, Cmd_9ra.Click, Cmd_9wa.Click


        ' Cleared first so an unmatched sender leaves no row set. In that case ww_Word2 keeps its
        ' previous value.
        ww_Word1 = ""
        Select Case sender.name

            ' Each button sets its row's first kana and the first kana of the next row. The last
            ' row, ワ, pairs with ン.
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

        ' typLine3 is read 1-based, from 1 to typ_Max3. With no entries the list stays empty.
        If typ_Max3 > 0 Then
            For j = 1 To typ_Max3
                ListBox_aiu.Items.Add(typLine3(j).Simei)
            Next

        End If

        ListBox_aiu.EndUpdate()

    End Sub

    Private Sub ListBox_aiu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_aiu.SelectedIndexChanged

        If Sw_Opt1 > 4 Then
            Exit Sub
        End If

        ' Converts to the 1-based index used for typLine3. No selection (-1) gives 0.
        ww_ListNow = ListBox_aiu.SelectedIndex + 1
        Pic1_Refresh()

    End Sub


    Private Sub Cmd_PRT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_PRT.Click

        Me.Cursor = Cursors.WaitCursor

        Sw_Preview = 1

        Dim ps As Printing.PaperSize
        Dim _kind As System.Drawing.Printing.PaperKind
        Dim s As String = ""


        ' If the printer offers no A4 size, the default paper is left unchanged. If several sizes
        ' are A4, the last one wins.
        _kind = Drawing.Printing.PaperKind.A4

        ' 順番に、すべての用紙サイズを調べる
        For Each ps In Me.PrintDocument1.PrinterSettings.PaperSizes
            ' 用紙の種類を調べる
            If ps.Kind = _kind Then
                PrintDocument1.DefaultPageSettings.PaperSize = ps
            End If

        Next

        ' Settings are saved before the print dialog, so they are kept even if printing is
        ' cancelled.
        Put_Reg_Rtn()

        Mdb_Write_rtn()

        If Sw_Opt1 < 5 Then

            ww_Word1 = ""

            ' Range mode 3 takes the range from the two text boxes. Blank entries become 0.
            If Sw_Hani = 3 Then
                Sw_P_Sta = CNull(TextSta.Text, 0)
                Sw_P_End = CNull(TextEnd.Text, 0)
            End If

            data_to_Table()
            Dim result As DialogResult

            PrintDialog1.Document = PrintDocument1
            ' Page choices are turned off in the dialog because the range comes from TextSta and
            ' TextEnd.
            PrintDialog1.Document.PrinterSettings.Copies = 1
            PrintDialog1.AllowCurrentPage = False
            PrintDialog1.AllowPrintToFile = False
            PrintDialog1.AllowSelection = False
            PrintDialog1.AllowSomePages = False

            result = PrintDialog1.ShowDialog()

            If result = Windows.Forms.DialogResult.OK Then
                PrintDocument1.Print()
            End If

            ' Reset whether printing ran or was cancelled.
            ww_ListNow = 0

        Else
            Sw_Preview = 0
            Print_List_Rtn()

        End If

        Me.Cursor = Cursors.Default

    End Sub

End Class
