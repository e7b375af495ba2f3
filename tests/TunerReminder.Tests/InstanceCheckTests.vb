''' <summary>
''' Runs the built program as separate processes, started as the README says, to check that a
''' second instance from the same folder is refused and one from another folder is not.
''' </summary>
Public Class InstanceCheckTests
    Private ReadOnly started As New List(Of Process)

    Private Shared Function CopyProgram(name As String) As String
        Dim root = Ui.RepoRoot()
        Dim source = Path.Combine(root, "src/bin/Debug/net48")
        Dim target = Path.Combine(Ui.WorkDir, name)
        Directory.CreateDirectory(target)
        For Each f In Directory.GetFiles(source)
            File.Copy(f, Path.Combine(target, Path.GetFileName(f)), True)
        Next
        File.WriteAllText(Path.Combine(target, "TunerReminder.ini"), "[Misc]" & vbLf & "Debug=1" & vbLf)
        Return target
    End Function

    ''' <summary>Starts the program in folder and waits for its new debug log to hold text.</summary>
    Private Function StartAndWaitForLog(folder As String, text As String) As Boolean
        Dim before = Directory.GetFiles(folder, "TunerReminder_*.log")
        Thread.Sleep(1100) ' log files are named by the second
        Dim info As New ProcessStartInfo(Path.Combine(folder, "tunerreminder-mono"), Path.Combine(folder, "TunerReminder.exe")) With {
            .UseShellExecute = False, .WorkingDirectory = Ui.WorkDir}
        started.Add(Process.Start(info))
        Dim sw = Stopwatch.StartNew()
        Do
            For Each log In Directory.GetFiles(folder, "TunerReminder_*.log").Except(before)
                Using reader As New StreamReader(New FileStream(log, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                    If reader.ReadToEnd().Contains(text) Then Return True
                End Using
            Next
            Thread.Sleep(200)
        Loop While sw.ElapsedMilliseconds < 30000
        Return False
    End Function

    <Fact>
    Sub SecondInstanceFromTheSameFolderIsRefused()
        Ui.StartProgram()
        Dim first = CopyProgram("first")
        Dim other = CopyProgram("other")
        Try
            Assert.True(StartAndWaitForLog(first, "loading data from csv completed"))
            Assert.True(StartAndWaitForLog(first, "Process-check: found file=" & Path.Combine(first, "TunerReminder.exe")))
            Assert.True(StartAndWaitForLog(other, "loading data from csv completed"))
        Finally
            For Each p In started
                If Not p.HasExited Then p.Kill()
            Next
        End Try
    End Sub
End Class
