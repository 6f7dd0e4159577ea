' Stand-in for the external sync tool that formMain starts as fsync\fsync.exe; it is not that tool.
' It takes only what StartSynchronization sends: "SOURCE" "TARGET", then /C /F /K /AC, /P and /LA<n>.
Imports System.IO

Module fsync

    Dim Conservative As Boolean
    Dim Forced As Boolean
    Dim IgnoreErrors As Boolean
    Dim NoAttributes As Boolean
    Dim Copied As Integer
    Dim Removed As Integer
    Dim Failed As Integer
    Dim LogWriter As StreamWriter

    Function Main(ByVal args() As String) As Integer
        ' fsync.exe gives fsync.log beside it, also when started by a path with backslashes.
        LogWriter = New StreamWriter(Path.ChangeExtension(Reflection.Assembly.GetExecutingAssembly().Location, ".log"), False)
        Try
            ' The folders come first, so a Linux path that starts with / is not taken for a switch.
            If args.Length < 2 Then Return BadParameters("Source and target folders are required")
            If Not Directory.Exists(args(0)) Then Return BadParameters("Source folder not found: " & args(0))
            For Each Switch As String In args.Skip(2)
                Select Case Switch.ToUpper
                    Case "/C" : Conservative = True
                    Case "/F" : Forced = True
                    Case "/K" : IgnoreErrors = True
                    Case "/AC" : NoAttributes = True
                    Case "/P"
                    Case Else
                        If Not Switch.ToUpper Like "/LA#" Then Return BadParameters("Unknown switch: " & Switch)
                End Select
            Next

            Try
                SyncFolder(args(0), args(1))
            Catch ex As OperationCanceledException
                ' Without /K the first failure, already logged by Attempt, stops the run.
            Catch ex As Exception
                Failed += 1
                Log("Failed: " & ex.Message)
            End Try
            Log("Copied: " & Copied & ", removed: " & Removed & ", failed: " & Failed)
            Return If(Failed = 0, 0, 1)
        Finally
            LogWriter.Close()
        End Try
    End Function

    Private Function BadParameters(ByVal Message As String) As Integer
        Log("Bad parameters: " & Message)
        Return -1
    End Function

    Private Sub Log(ByVal Message As String)
        Console.WriteLine(Message)
        LogWriter.WriteLine(Message)
    End Sub

    ''' <summary>
    ''' Runs one step on an item; a failure is logged and, without /K, stops the run.
    ''' </summary>
    Private Function Attempt(ByVal Item As String, ByVal Work As Action) As Boolean
        Try
            Work()
            Return True
        Catch ex As Exception
            Failed += 1
            Log("Failed: " & Item & " - " & ex.Message)
            If Not IgnoreErrors Then Throw New OperationCanceledException()
            Return False
        End Try
    End Function

    Private Sub SyncFolder(ByVal Source As String, ByVal Target As String)
        If Not Attempt(Target, Sub() Directory.CreateDirectory(Target)) Then Exit Sub

        For Each SourceFile As String In Directory.GetFiles(Source)
            Dim TargetFile As String = Path.Combine(Target, Path.GetFileName(SourceFile))
            If Forced OrElse Not Unchanged(SourceFile, TargetFile) Then
                If Attempt(SourceFile, Sub() CopyFile(SourceFile, TargetFile)) Then
                    Copied += 1
                    Log("Copied: " & SourceFile)
                End If
            End If
        Next

        For Each SourceFolder As String In Directory.GetDirectories(Source)
            SyncFolder(SourceFolder, Path.Combine(Target, Path.GetFileName(SourceFolder)))
        Next

        If Conservative Then Exit Sub
        For Each TargetFile As String In Directory.GetFiles(Target)
            If Not File.Exists(Path.Combine(Source, Path.GetFileName(TargetFile))) AndAlso
                Attempt(TargetFile, Sub() File.Delete(TargetFile)) Then
                Removed += 1
                Log("Removed: " & TargetFile)
            End If
        Next
        For Each TargetFolder As String In Directory.GetDirectories(Target)
            If Not Directory.Exists(Path.Combine(Source, Path.GetFileName(TargetFolder))) AndAlso
                Attempt(TargetFolder, Sub() Directory.Delete(TargetFolder, True)) Then
                Removed += 1
                Log("Removed: " & TargetFolder)
            End If
        Next
    End Sub

    Private Function Unchanged(ByVal SourceFile As String, ByVal TargetFile As String) As Boolean
        ' Times are compared to the second, since a file system may keep them less finely.
        Return File.Exists(TargetFile) AndAlso
            New FileInfo(SourceFile).Length = New FileInfo(TargetFile).Length AndAlso
            Math.Abs((File.GetLastWriteTimeUtc(SourceFile) - File.GetLastWriteTimeUtc(TargetFile)).TotalSeconds) < 1
    End Function

    Private Sub CopyFile(ByVal SourceFile As String, ByVal TargetFile As String)
        ' Bytes only, so that /AC leaves the target's attributes as they were.
        Using Reader As FileStream = File.OpenRead(SourceFile), Writer As FileStream = File.Create(TargetFile)
            Reader.CopyTo(Writer)
        End Using
        File.SetLastWriteTimeUtc(TargetFile, File.GetLastWriteTimeUtc(SourceFile))
        If Not NoAttributes Then File.SetAttributes(TargetFile, File.GetAttributes(SourceFile))
    End Sub

End Module
