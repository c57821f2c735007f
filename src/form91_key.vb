Option Explicit On

Imports Microsoft.VisualBasic

Public Class Form91_key

    Private Sub Form91_key_Load(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.Default
        '****************************************************
        '                                                   *
        '      『 Form_Load 』
        '                                                   *
        '                     入力 :
        '                     出力 :
        '                                                   *
        '****************************************************

        '前回位置取得
        Dim intPX As Integer = Val(GetSetting$(REG_KEY, "SkTiku", "Left", "0"))
        Dim intPY As Integer = Val(GetSetting$(REG_KEY, "SkTiku", "Top", "0"))

        'ポジション設定
        If (intPX = 0 And intPY = 0) Or intPX + intPY > 2000 Then ' 初回起動時
            Me.StartPosition = FormStartPosition.CenterScreen ' デフォルトの前回位置を画面中央にする
        Else                  ' 前回位置が設定してある場合
            Me.Left = intPX    '位置をレジストリから取得した情報で移動
            Me.Top = intPY
        End If


        Me.Cursor = Cursors.Default

        Me.Height = 280
        Me.Width = 465

        '他に優先させる
        Me.TopMost = Not Me.TopMost
    End Sub

    ''' <summary>
    ''' Runs under On Error Resume Next, so runtime errors are skipped silently. Both name boxes
    ''' must be filled; Txt3 then selects one of three outcomes: matching password, empty password,
    ''' or any other text.
    ''' </summary>
    Private Sub Cmd_OK_Click(ByVal sender As System.Object, _
                         ByVal e As System.EventArgs) Handles Cmd_OK.Click
        '**************************************
        '                                     *
        '      『 Cmd_OK_Click 』
        '                                     *
        '            登録
        '
        '**************************************

        On Error Resume Next

        Dim intResult_cd_w As Integer
        Dim strMsg_w As String
        Dim strUser_w As String
        Dim dblDate_w As Long
        Dim dblDate31_w As Long
        Dim strKey_w As String
        Dim strCompany_cd_w As String
        Dim strResult_w As String
        Dim intResult2_w As Integer

        Dim strMoji1, strMoji2, strMoji3, strMoji4 As String
        Dim strMoji5, strMoji6, strMoji7, strMoji8 As String

        'キー (密)
        strMsg_w = "試用版から正式版になりました！再起動してください。"

        'チェック
        If Txt1.Text = "" Or Txt2.Text = "" Then
            ' The name check runs before any registry write, so an empty name box leaves every
            ' setting unchanged.
            MsgBox("未入力の項目があります。", vbExclamation, "ﾕｰｻﾞｰ登録")
            Exit Sub
        End If

        'キー使用 (密)
        strUser_w = Txt1.Text & " " & Txt2.Text

        dblDate_w = Val(Strings.Left(Format$(Now, "yyyymm"), 4))
        dblDate31_w = Val(Strings.Right(Format$(Now, "yyyymm"), 2))
        '
        strKey_w = ""
        '
        strMoji1 = "@"
        strMoji2 = "i"
        strMoji3 = "n"
        strMoji4 = "w"
        '
        SV_MOJI1 = ""
        SV_MOJI1 = SV_MOJI1 & strMoji4
        SV_MOJI1 = SV_MOJI1 & strMoji2
        SV_MOJI1 = SV_MOJI1 & strMoji3
        SV_MOJI1 = SV_MOJI1 & "n"
        SV_MOJI1 = SV_MOJI1 & strMoji1
        SV_MOJI1 = SV_MOJI1 & "v"
        SV_MOJI1 = SV_MOJI1 & strMoji2
        SV_MOJI1 = SV_MOJI1 & "2"

        intResult2_w = 0
        ' The expected password is assembled character by character into SV_MOJI1 and compared
        ' exactly with Txt3.
        If SV_MOJI1 = Txt3.Text Then
            intResult2_w = 1
        End If

        If intResult2_w = 1 Then

        ElseIf Txt3.Text = vbNullString Then

            ' An empty password stores the current time formatted with the pattern as Date1 and
            ' resets Index to "0". It then closes the main forms and ends the program.
            SV_DATE2 = Format$(Now, "yyyymmdd")
            '
            SaveSetting(REG_KEY, "SkMain", "Date1", SV_DATE2)
            SaveSetting(REG_KEY, "SkMain", "Index", "0")
            '
            Form1_Open.Close()
            Form2_Main.Close()
            Me.Close()
            End

        Else
            ' A wrong password shows a message and ends the whole program, not just this dialog.
            MsgBox("パスワードが無効です。", vbExclamation, "ﾕｰｻﾞｰ登録")
            Me.Close()
            End

            Me.Close()
            '
            Exit Sub
        End If

        If intResult2_w = 1 Then

            ' On success the combined "first second" name is saved as User and then read back into
            ' MyUser. The saved value then goes into the main window title along with
            ' DB_File_Name.
            SaveSetting(REG_KEY, "SkMain", "User", strUser_w)

            Call Regist_Seihin_Rtn("1000", strKey_w)

            SW_Otameshi = "No"
            MyUser = GetSetting$(REG_KEY, "SkMain", "User", " ")


            Form2_Main.Text = "選挙ｎ＠ｖｉ  " & DB_File_Name & "　" & MyUser

            '
            Me.TopMost = False
            ' The second dialog is modal, so the restart message appears only after it is closed.
            Form92_key2.ShowInTaskbar = False
            Form92_key2.ShowDialog()

            MsgBox(strMsg_w, vbExclamation, "ﾕｰｻﾞｰ登録")
            '
            Form1_Open.Close()
            Form2_Main.Close()
            Me.Close()
            End

        Else

        End If

    End Sub

    ''' <summary>
    ''' The strText argument is replaced by a fixed string before use, so lngTotal is the same on
    ''' every call. The routine exits early unless the adjusted count passes the digit checks.
    ''' </summary>
    Private Sub Regist_Seihin_Rtn(ByVal strCount As String, ByVal strText As String)
        On Error Resume Next
        strText = "HappyLifeTanaNavixEYFaABxYe"
        Dim lngTotal As Long
        Dim lngNum As Long
        Dim lngDiv1 As Long
        Dim lngCount As Long
        Dim strCount2 As String
        Dim strKey_Org As String

        '****************************************************
        '                                                   *
        '      『 Regist_Seihin_Rtn    』
        '          製品登録                                 *
        '                     入力 :
        '                     出力 :
        '                                                   *
        '****************************************************

        Dim strOrg() As String

        ' vbTextCompare makes the split case-insensitive, so both "a" and "A" act as separators.
        strOrg = Split(strText, "a", 20, vbTextCompare)

        '
        lngTotal = 0

        lngTotal = lngTotal + Len(strOrg(0)) + Len(strOrg(1)) - Len(strOrg(2)) + Len(strOrg(3))

        '
        strCount2 = strCount
        ' Passed ByRef, so strCount2 comes back raised by 10 and zero-padded. For example, "1000"
        ' becomes "1010".
        Call Regist_Seihin1_Rtn(strCount2)
        '******************
        'チェック
        If strCount2 <= "0999" Then

            ' Both sides are strings, so this is a text comparison. For four-digit zero-padded
            ' values that matches numeric order.
            Exit Sub

        End If
        '
        If strCount2 >= "9999" Then

            Exit Sub

        End If
        '****************
        '1～2けた目と3～4けた目
        If Mid(strCount2, 1, 2) = Mid(strCount2, 3, 2) Then

        Else

            ' The first digit pair must equal the second, as in "1010". The two single-digit
            ' checks that follow test positions the pair check already covers.
            Exit Sub

        End If

        '
        If Mid(strCount2, 1, 1) = Mid(strCount2, 3, 1) Then

        Else

            Exit Sub

        End If

        '2けた目と４けた目
        If Mid(strCount2, 2, 1) = Mid(strCount2, 4, 1) Then

        Else

            Exit Sub

        End If

        '
        lngDiv1 = 0
        lngNum = 0
TYPE_NUM_Label1:
        lngDiv1 = lngDiv1 + 1

        lngDiv1 = lngDiv1 - 1
        lngDiv1 = lngDiv1 + 111
        lngDiv1 = lngDiv1 - 77
        lngDiv1 = lngDiv1 - 22
        lngDiv1 = lngDiv1 - 11

        lngNum = lngNum + 1

        If lngNum <= 100 Then GoTo TYPE_NUM_Label1
        '
        lngNum = 1
        ' lngNum goes 1 → 2 → 5.
        lngNum = lngNum + lngNum
        lngNum = lngNum + lngNum + 1

        ' Doubling four times gives 16, and subtracting lngNum and 2 gives 9.
        lngDiv1 = 1
        lngDiv1 = lngDiv1 + lngDiv1
        lngDiv1 = lngDiv1 + lngDiv1
        lngDiv1 = lngDiv1 + lngDiv1
        lngDiv1 = lngDiv1 + lngDiv1

        lngDiv1 = lngDiv1 - lngNum - 2

        ' 9 / 5 = 1.8 is stored in a Long and rounds to 2. Halving then gives 1, so lngTotal grows
        ' by 1.
        lngDiv1 = lngDiv1 / lngNum
        lngDiv1 = lngDiv1 / 2

        lngTotal = lngTotal + lngDiv1

        '
        lngCount = strCount2

        ' The stored code is 9 × (count − lngTotal) − 2949, formatted to at least four digits and
        ' saved under "Width".
        lngCount = lngCount - lngTotal

        lngCount = lngCount + lngCount + lngCount + lngCount + lngCount + lngCount + lngCount + lngCount + lngCount

        lngCount = lngCount + 100
        lngCount = lngCount - 3049

        '
        strKey_Org = Format$(lngCount, "0000")
        '
        SaveSetting(REG_KEY, "SkMain", "Width", strKey_Org)

    End Sub

    ''' <summary>
    ''' Adds 1+2+3+4 = 10 to the numeric value of strCount1 and writes it back as at least four
    ''' digits.
    ''' </summary>
    Private Sub Regist_Seihin1_Rtn(ByRef strCount1 As String)
        '**************************************
        '                                     *
        '      『 Regist_Seihin1_Rtn 』
        '                                     *
        '
        '
        '**************************************

        Dim lngCount1 As Long

        lngCount1 = strCount1
        '
        lngCount1 = lngCount1 + 1
        lngCount1 = lngCount1 + 2
        lngCount1 = lngCount1 + 3
        lngCount1 = lngCount1 + 4

        '
        strCount1 = Format$(lngCount1, "0000")

    End Sub

End Class
