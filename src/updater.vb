' Reads the latest version string from a remote text file and shows this form as an update notice
' when that string differs from the running product version. The notice opens at the main form's
' position. While it is shown, the main form's TopMost value is saved and switched off.
' TimerAutoClose counts down, then closes the notice and restores the saved value, while the OK
' button sets TopMost from the INI "OnTop" setting instead.
Imports System.Net
Imports System.Net.Http
Public Class updater

    ''' <summary>
    ''' Main form's TopMost value, captured when the notice appears and restored by the timer on
    ''' auto-close.
    ''' </summary>
    Private mainTopMost As Boolean

    Private Declare Auto Function ShellExecute Lib "shell32.dll" (ByVal hWnd As IntPtr,
        ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String,
        ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    Const SW_SHOWNORMAL As Integer = 1

    ''' <summary>
    ''' Number displayed on the OK button, reset to 6 each time the notice is shown.
    ''' </summary>
    Private closecounter As Short
    ''' <summary>
    ''' Timer ticks since the notice was shown; the seventh tick closes it.
    ''' </summary>
    Private timerCount As Short


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Only the INI value "1" makes the main form topmost; any other value, including a missing
        ' key read as "", clears it.
        If (INI_ReadValueFromFile("Misc", "OnTop", "", Form1.inifile) = "1") Then
            Form1.TopMost = True
        Else
            Form1.TopMost = False
        End If
        Me.Close()
    End Sub

    Private Sub LinkLabel1_Click(sender As Object, e As EventArgs) Handles LinkLabel1.Click
        ' The "open" verb on a URL lets the shell open it with the default browser.
        ShellExecute(Me.Handle, "open", "https://www.tuner-site.example/tunerreminder/", "", "", SW_SHOWNORMAL)
    End Sub

    Private Sub updater_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Public Async Function CheckVersionAsync() As Task
        Try
            Dim thisVersionStr = Application.ProductVersion
            Dim versionUrl As String = "https://www.tuner-site.example/wordp/wp-content/uploads/tunerreminder-version.txt"

            Using client As New HttpClient()
                ' This sets the protocol process-wide, so it also affects every later connection
                ' in the application.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                Dim latestVersion As String = (Await client.GetStringAsync(versionUrl)).Trim()
                ' Exact comparison of the trimmed text, so any difference, not only a higher
                ' number, shows the notice.
                If latestVersion = thisVersionStr Then

                Else
                    ' Use Invoke to update UI elements from a background thread
                    If InvokeRequired Then
                        ' Invoke runs the lambda synchronously on the form's UI thread.
                        Invoke(Sub()
                                   lblThisVersion.Text = thisVersionStr
                                   lblLatestVersion.Text = latestVersion

                                   ' Read before Show so the notice opens over the main form's
                                   ' top-left corner.
                                   Dim FormLeft As Integer = Form1.Left
                                   Dim FormTop As Integer = Form1.Top
                                   mainTopMost = Form1.TopMost

                                   lblTitle.Text = Application.ProductName & " - Update available"
                                   closecounter = 6
                                   timerCount = 0
                                   Button1.Text = "OK (" & closecounter & ")"
                                   ' Stop then Start restarts the timer, so a repeated check
                                   ' begins a fresh countdown.
                                   TimerAutoClose.Stop()
                                   TimerAutoClose.Start()
                                   ' The main form drops TopMost so the topmost notice stays above
                                   ' it.
                                   Form1.TopMost = False
                                   Me.TopMost = True
                                   Me.Show()
                                   Me.Location = New Point(FormLeft, FormTop)
                                   Me.BringToFront()
                               End Sub)
                    Else
                        ' Direct update if already on the GUI thread
                        lblThisVersion.Text = thisVersionStr
                        lblLatestVersion.Text = latestVersion

                        Dim FormLeft As Integer = Form1.Left
                        Dim FormTop As Integer = Form1.Top
                        mainTopMost = Form1.TopMost

                        lblTitle.Text = Application.ProductName & " - Update available"
                        closecounter = 6
                        timerCount = 0
                        Button1.Text = "OK (" & closecounter & ")"
                        TimerAutoClose.Stop()
                        TimerAutoClose.Start()
                        Form1.TopMost = False
                        Me.TopMost = True
                        Me.Show()
                        Me.Location = New Point(FormLeft, FormTop)
                        Me.BringToFront()
                    End If
                End If
            End Using
        Catch ex As Exception
            ' Any failure, such as a network error or an HTTP error status, ends in a message box
            ' with the exception text.
            MessageBox.Show("Fehler beim Überprüfen der Version: " & ex.Message)
        End Try
    End Function


    Private Sub TimerAutoClose_Tick(sender As Object, e As EventArgs) Handles TimerAutoClose.Tick
        ' The label is set before the decrement, so tick 1 repeats "OK (6)" and ticks 2 to 6 show
        ' 5 down to 1. Tick 7 reaches the limit and closes the notice.
        timerCount += 1
        Button1.Text = "OK (" & closecounter & ")"
        closecounter -= 1

        If timerCount >= 7 Then
            timerCount = 0
            TimerAutoClose.Stop()
            Button1.Text = "OK"
            Me.Close()
            ' Restored after Close, putting back the value captured when the notice was shown.
            Form1.TopMost = mainTopMost
        End If

    End Sub
End Class
