Imports System.Reflection

''' <summary>
''' Answers the program's modal dialogs (MsgBox, MessageBox, forms shown with ShowDialog) in
''' order: a WinForms timer, which still ticks inside a modal loop, finds each new modal form,
''' records its message and closes it with the next queued answer (or its own action).
''' </summary>
Public Module Dialogs
    Private ReadOnly answers As New Queue(Of Func(Of Form, DialogResult))
    Private ReadOnly handled As New HashSet(Of Form)
    Private ReadOnly shown As New HashSet(Of Form)
    Private WithEvents watch As Timer

    ''' <summary>The messages (MessageBox text, or a form's caption) in the order they came.</summary>
    Public ReadOnly Property Seen As New List(Of String)

    ''' <summary>Queues a plain answer for the next modal dialog.</summary>
    Public Sub Answer(ByVal ParamArray results As DialogResult())
        For Each r In results
            Dim result = r
            Queue(Function(f) result)
        Next
    End Sub

    ''' <summary>Queues an action for the next modal form (fill its boxes, press its buttons); it returns the result to close it with, or None to leave it to close itself.</summary>
    Public Sub Queue(ByVal action As Func(Of Form, DialogResult))
        answers.Enqueue(action)
        If watch Is Nothing Then
            watch = New Timer With {.Interval = 50}
        End If
        watch.Start()
    End Sub

    ''' <summary>The first exception thrown in an event of a form or in a queued action, if any.</summary>
    Public Property Failure As Exception

    ''' <summary>Keeps the exception and closes the modal forms, so that a failing test ends instead of waiting.</summary>
    Public Sub Fail(ByVal ex As Exception)
        If Failure Is Nothing Then Failure = ex
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal Then f.DialogResult = DialogResult.Cancel
        Next
    End Sub

    Public Sub Reset()
        Failure = Nothing
        answers.Clear()
        handled.Clear()
        shown.Clear()
        Seen.Clear()
        If watch IsNot Nothing Then watch.Stop()
    End Sub

    ''' <summary>True once every queued answer was used.</summary>
    Public ReadOnly Property AllAnswered As Boolean
        Get
            Return answers.Count = 0
        End Get
    End Property

    ''' <summary>The text a MessageBox shows, else the form's caption.</summary>
    Public Function MessageOf(ByVal f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
    End Function

    Private Sub watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles watch.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' A form is answered on the tick after the one that first finds it, once it has finished showing.
            If f.Modal AndAlso f.Visible AndAlso Not shown.Add(f) AndAlso Not handled.Contains(f) AndAlso answers.Count > 0 Then
                handled.Add(f)
                ' Once closed, the same instance shown again is a new dialog.
                AddHandler f.VisibleChanged, AddressOf Forget
                Seen.Add(MessageOf(f))
                ' A timer does not tick again inside its own Tick: a new one answers the dialogs that this action opens.
                watch.Stop()
                watch = New Timer With {.Interval = 50}
                watch.Start()
                Try
                    Dim result = answers.Dequeue()(f)
                    If result <> DialogResult.None Then f.DialogResult = result
                Catch ex As Exception
                    Fail(ex)
                End Try
            End If
        Next
        If answers.Count = 0 Then watch.Stop()
    End Sub

    Private Sub Forget(ByVal sender As Object, ByVal e As EventArgs)
        Dim f = CType(sender, Form)
        If Not f.Visible Then
            handled.Remove(f)
            shown.Remove(f)
            RemoveHandler f.VisibleChanged, AddressOf Forget
        End If
    End Sub

    ''' <summary>Lets queued events and timers run for the given time.</summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < until
    End Sub
End Module
