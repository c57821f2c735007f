''' <summary>The options dialog (Form93_Option): 起動画面を表示する and 初期値.</summary>
Public Class OptionTests
    ''' <summary>設定 > オプション on the main screen, the dialog handled by the action.</summary>
    Private Shared Sub Options(ByVal action As Action(Of Form93_Option))
        ' The handler receives the modal dialog. Returning None leaves the closing to the buttons
        ' the action presses.
        Dialogs.Queue(Function(f)
                          action(CType(f, Form93_Option))
                          Return DialogResult.None
                      End Function)
        Forms.Form2_Main.Menu_Opt.PerformClick()
    End Sub

    <Fact>
    Public Sub StartScreenSettingIsTheOneTheOpenScreenReads()
        OpenLedger(CopySample("起動.mdb"))
        Options(Sub(f)
                    f.Chk_Jikai.Checked = False
                    f.Cmd_OK.PerformClick()
                End Sub)
        Try
            ' Unchecking Chk_Jikai and pressing OK stores NextDisp as "0".
            Assert.Equal("0", GetSetting(REG_KEY, "SkMain", "NextDisp", ""))
            CloseAll()
            Dim open = Start()
            ' With NextDisp at "0", the restarted program is expected to go straight to the main
            ' screen within the pumped time, with the box still unchecked.
            Dialogs.Pump(800)
            Assert.True(Forms.Form2_Main.Visible)
            Assert.False(open.Chk_Jikai.Checked)
        Finally
            ' The setting is put back to "1" even on failure, so later tests see the open screen
            ' again.
            SaveSetting(REG_KEY, "SkMain", "NextDisp", "1")
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub InitialValuesAreSavedByOkAndDroppedByCancel()
        OpenLedger(CopySample("起動.mdb"))
        ' Values other than the initial ones are stored first, so the effect of Cmd_Syoki can be
        ' seen.
        SaveSetting(REG_KEY, "SkOpt", "Autosize", "1")
        SaveSetting(REG_KEY, "SkOpt", "Tuku", "/usr/bin/true")
        SaveSetting(REG_KEY, "SkMain", "NextDisp", "0")
        Options(Sub(f)
                    f.Cmd_Syoki.PerformClick()
                    Assert.False(f.Chk_AutoSize.Checked)
                    Assert.True(f.Chk_Jikai.Checked)
                    Assert.Equal("", f.TextTuku.Text)
                    f.Cmd_CAN.PerformClick()
                End Sub)
        ' Cancel drops the initial values shown in the dialog, and the stored settings stay as
        ' they were.
        Assert.Equal("1", GetSetting(REG_KEY, "SkOpt", "Autosize", ""))
        Assert.Equal("/usr/bin/true", GetSetting(REG_KEY, "SkOpt", "Tuku", ""))
        Options(Sub(f)
                    f.Cmd_Syoki.PerformClick()
                    f.Cmd_OK.PerformClick()
                End Sub)
        Assert.Equal("0", GetSetting(REG_KEY, "SkOpt", "Autosize", ""))
        ' The "x" default shows that OK writes an empty Tuku rather than leaving the key unset.
        ' Sw_Autosize also follows in memory.
        Assert.Equal("", GetSetting(REG_KEY, "SkOpt", "Tuku", "x"))
        Assert.Equal("1", GetSetting(REG_KEY, "SkMain", "NextDisp", ""))
        Assert.Equal(0, Sw_Autosize)
        CloseAll()
    End Sub

    <Fact>
    Public Sub ReferenceSetsTheMapProgram()
        OpenLedger(CopySample("起動.mdb"))
        Options(Sub(f)
                    ' This is queued inside the open options dialog, so the file chooser raised by
                    ' Cmd_Ref is answered with /bin/ls.
                    Dialogs.Queue(ChooseFile("/bin/ls"))
                    f.Cmd_Ref.PerformClick()
                    Assert.Equal("/bin/ls", f.TextTuku.Text)
                    f.Cmd_OK.PerformClick()
                End Sub)
        Assert.Equal("/bin/ls", Sw_Tuku)
        Assert.Equal("/bin/ls", GetSetting(REG_KEY, "SkOpt", "Tuku", ""))
        ' Tuku is emptied so later tests do not inherit the chosen program.
        SaveSetting(REG_KEY, "SkOpt", "Tuku", "")
        CloseAll()
    End Sub
End Class
