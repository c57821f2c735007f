Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form3_Print
    Inherits System.Windows.Forms.Form

    Private Sub Pic1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic1.MouseDown
        Dim X As Single = e.X
        Dim Y As Single = e.Y

        Call Pic1_MsDown(X, Y)
    End Sub
    Private Sub Pic1_MsDown(ByVal X, ByVal Y)

        Dim CCol(3) As String
        Dim wSts As Integer
        Dim wWK As Long
        Dim px As Integer
        Dim px2 As Integer
        Dim i2 As Integer
        Dim CC As Long
        Dim max As Integer

        ' A pending skip flag swallows exactly one click and is then cleared, so the next click
        ' selects normally.
        If sw_Next_Item = 1 Then
            sw_Next_Item = 0
            Exit Sub
        End If

        If ww_Shape = 0 Or ww_Shape = 16 Then

            If (ww_BodyIX >= 1 And ww_BodyIX < Body_Max_X) Then
                ' A second click with the index unchanged starts the search after the current
                ' item, so repeated clicks on overlapping items cycle through them.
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

            For i = px To max

                If X >= BodyTbl(NOW_POPNo, i).Left And X <= BodyTbl(NOW_POPNo, i).Left + BodyTbl(NOW_POPNo, i).Width And _
                    Y >= BodyTbl(NOW_POPNo, i).Top And Y <= BodyTbl(NOW_POPNo, i).Top + BodyTbl(NOW_POPNo, i).Height Then

                    CC = BodyTbl(NOW_POPNo, i).ItemNo
                    wWK = i
                    wSts = 1

                    Exit For
                End If
            Next
            ' With no hit after the current item, the search wraps to items 1 through the current
            ' index, so this pass can reselect the current item. With no valid current index, i2
            ' is 0 and this loop does not run.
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

            If wWK > 0 Then
                ww_BodyIX = wWK
                ww_ItemNo = CC

                Shape1.Left = BodyTbl(NOW_POPNo, ww_BodyIX).Left
                Shape1.Top = BodyTbl(NOW_POPNo, ww_BodyIX).Top
                Shape1.Height = BodyTbl(NOW_POPNo, ww_BodyIX).Height
                Shape1.Width = BodyTbl(NOW_POPNo, ww_BodyIX).Width
                flgDown = True
                intDirection = 16
                intCursor = 1

                'add str 2/20
                Txt_Font.Text = CNull(BodyTbl(NOW_POPNo, ww_BodyIX).Font, "")
                ww_Pitch = CNull(BodyTbl(NOW_POPNo, ww_BodyIX).Pitch, 0)
                ' A pitch outside 11 to 100 falls back to 10.
                If ww_Pitch <= 10 Or ww_Pitch > 100 Then
                    ww_Pitch = 10
                End If
                Txt_Pitch.Text = ww_Pitch
                ' The scroll bar runs inverted: pitch 10 sets value 90, and pitch 100 sets 0.
                Vsc_Pitch.Value = 100 - ww_Pitch
            End If
        End If

        ' This is saved even when nothing was hit, so the next click compares against it.
        ww_BodyIX_SV = ww_BodyIX

    End Sub
    Private Sub Pic1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic1.MouseUp
        Dim X As Single = e.X
        Dim Y As Single = e.Y

        Call Pic1_MsUp(X, Y)
    End Sub

    Private Sub Pic1_MsUp(ByVal X, ByVal Y)
        Select Case ww_Shape
            Case 2
                ' When dragged left past the stored left edge, the width is measured back from the
                ' stored right edge. For example, left 50, width 100 and X 30 give 120.
                If X < BodyTbl(NOW_POPNo, ww_BodyIX).Left Then
                    Shape1.Width = BodyTbl(NOW_POPNo, ww_BodyIX).Left + BodyTbl(NOW_POPNo, ww_BodyIX).Width - X
                End If
            Case 4
                If Y < BodyTbl(NOW_POPNo, ww_BodyIX).Top Then
                    Shape1.Height = BodyTbl(NOW_POPNo, ww_BodyIX).Top + BodyTbl(NOW_POPNo, ww_BodyIX).Height - Y
                End If
            Case 8
                If Y > BodyTbl(NOW_POPNo, ww_BodyIX).Top Then
                    Shape1.Height = Y - BodyTbl(NOW_POPNo, ww_BodyIX).Top
                End If
        End Select

        ' Any nonzero mode copies the outline back into the table and marks the layout as changed.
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

        ' Only a lone left or right button maps to 1 or 2; any combination reports 0.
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
End Class
