''' <summary>
''' Starts the program as its start does (Form1_Open, the main form) and opens ledger files
''' through the open screen, so that tests run behind the same start and trial check.
''' </summary>
Public Module App
    Public ReadOnly Property ExeDir As String = Path.GetDirectoryName(GetType(Senkyonv.Form1_Open).Assembly.Location)

    Friend ReadOnly Property Forms As Senkyonv.My.MyProject.MyForms
        Get
            Return Senkyonv.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Shows the open screen; on a first start the data-folder message is answered OK.</summary>
    Public Function Start() As Form1_Open
        If Not Directory.Exists(C_DataDir) Then Dialogs.Answer(DialogResult.OK)
        Sw_Kidou_Menu = 0 ' as in a new process, not brought back from the main screen
        Dim open = Forms.Form1_Open
        open.Show()
        Dialogs.Pump(100)
        Return open
    End Function

    ''' <summary>Copies the sample ledger to a new file in the data folder and returns its name.</summary>
    Public Function CopySample(ByVal name As String) As String
        Start()
        File.Copy(Path.Combine(ExeDir, "せんきょ見本.mdb"), C_DataDir & name, True)
        Return name
    End Function

    ''' <summary>Starts the program anew, chooses a file of the data folder on the open screen and presses 次へ.</summary>
    Public Function OpenLedger(ByVal name As String) As Form2_Main
        CloseAll()
        Dim open = Start()
        open.ListView1.Items.Cast(Of ListViewItem).First(Function(it) it.Text = name).Selected = True
        open.Cmd_Next.PerformClick()
        Dialogs.Pump(800)
        Return Forms.Form2_Main
    End Function

    ''' <summary>Closes every open form, as a test leaves the program.</summary>
    Public Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Dialogs.Pump(50)
    End Sub

    ''' <summary>Answers a file dialog with the given path, as a person types it and presses its button.</summary>
    Public Function ChooseFile(ByVal fullPath As String) As Func(Of Form, DialogResult)
        Return Function(f)
                   Dim box = AllControls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   box.Text = fullPath
                   CType(f.AcceptButton, Button).PerformClick()
                   Return DialogResult.None
               End Function
    End Function

    Public Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Runs a query on a ledger file.</summary>
    Public Function Query(ByVal file As String, ByVal sql As String) As DataTable
        Dim db As New MDBDB.MDBDB(0, file)
        Dim ds = db.datasetFetch(0, sql, New DataSet, "t")
        db.close(0)
        Return ds.Tables("t")
    End Function
End Module
