Imports System.Reflection

''' <summary>
''' Runs every public Shared Sub of Tests on this STA thread, as Windows Forms wants, and ends
''' with the count line. The program's language and fsync folders are copied beside this exe,
''' which My.Application.Info.DirectoryPath names.
''' </summary>
Module Program

    <STAThread>
    Function Main() As Integer
        Dim Passed As Integer = 0
        Dim Failed As Integer = 0
        For Each Test As MethodInfo In GetType(Tests).GetMethods(BindingFlags.Public Or BindingFlags.Static Or BindingFlags.DeclaredOnly)
            Try
                Test.Invoke(Nothing, Nothing)
                Passed += 1
                Console.WriteLine("PASS " & Test.Name)
            Catch ex As TargetInvocationException
                Failed += 1
                Console.WriteLine("FAIL " & Test.Name & ": " & ex.InnerException.ToString)
            End Try
        Next
        Console.WriteLine(Passed & " passed, " & Failed & " failed")
        Return If(Failed = 0, 0, 1)
    End Function

    Public Sub Expect(ByVal Expected As Object, ByVal Actual As Object, ByVal What As String)
        If Not Object.Equals(Expected, Actual) Then
            Throw New Exception(What & ": expected <" & CStr(Expected) & ">, got <" & CStr(Actual) & ">")
        End If
    End Sub

    ''' <summary>
    ''' Starts the program as its own Main does and runs Work on the main window once it shows;
    ''' closing that window then ends the program. Each modal dialog that opens meanwhile is
    ''' answered with Answer, and the dialogs' titles are returned. A failure in Work is thrown here.
    ''' A window closed while loading stays in Mono's OpenForms and leaves a quit message behind,
    ''' so disposed windows are skipped and DoEvents takes that message.
    ''' </summary>
    Public Function RunProgram(ByVal Work As Action(Of formMain), Optional ByVal Answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim Titles As New List(Of String)
        Dim Failure As Exception = Nothing
        Using Look As New Timer With {.Interval = 200}, Dialogs As New Timer With {.Interval = 100}
            AddHandler Look.Tick, Sub()
                                      Look.Stop()
                                      Dim Main As formMain = Application.OpenForms.OfType(Of formMain).First(Function(F) Not F.IsDisposed)
                                      Try
                                          Work(Main)
                                      Catch ex As Exception
                                          Failure = ex
                                      End Try
                                      Main.Close()
                                  End Sub
            AddHandler Dialogs.Tick, Sub()
                                         For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                                             If Dialog.Modal AndAlso Dialog.DialogResult = DialogResult.None Then
                                                 Titles.Add(Dialog.Text)
                                                 Dialog.DialogResult = Answer
                                             End If
                                         Next
                                     End Sub
            Look.Start()
            Dialogs.Start()
            Global.SincroFF.My.MyProject.Application.Run(New String() {})
            Application.DoEvents()
        End Using
        If Failure IsNot Nothing Then Throw Failure
        Return Titles
    End Function

End Module
