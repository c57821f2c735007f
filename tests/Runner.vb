Imports System.Reflection
Imports System.Threading

''' <summary>Marks a test for the runner below.</summary>
<AttributeUsage(AttributeTargets.Method)>
Public Class FactAttribute
    Inherits Attribute
End Class

''' <summary>
''' Runs every Fact of this assembly on one STA thread, as the program's own forms run, and ends
''' with the line "N passed, N failed". An argument keeps only the tests whose name contains it.
''' Run it with HOME set to an empty folder: the program's settings and data folder live there.
''' </summary>
Public Module Runner
    <STAThread>
    Public Function Main(ByVal args As String()) As Integer
        AddHandler Application.ThreadException, Sub(s, e) Dialogs.Fail(e.Exception)
        Dim passed As Integer = 0
        Dim failed As Integer = 0
        Dim tests = From t In GetType(Runner).Assembly.GetTypes()
                    From m In t.GetMethods()
                    Where m.GetCustomAttributes(GetType(FactAttribute), False).Length > 0
                    Let name = t.Name & "." & m.Name
                    Where args.Length = 0 OrElse args.Any(Function(a) name.Contains(a))
                    Order By name
                    Select m, name
        For Each test In tests
            Try
                Dim target As Object = If(test.m.IsStatic, Nothing, Activator.CreateInstance(test.m.DeclaringType))
                test.m.Invoke(target, Nothing)
                If Dialogs.Failure IsNot Nothing Then Throw New TargetInvocationException(Dialogs.Failure)
                passed += 1
                Console.WriteLine("PASS " & test.name)
            Catch ex As TargetInvocationException
                failed += 1
                Console.WriteLine("FAIL " & test.name & ": " & ex.InnerException.ToString())
            Finally
                Dialogs.Reset()
            End Try
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0, 0, 1)
    End Function
End Module
