''' <summary>
''' Runs test steps on one STA thread with a message loop, where the program's default form
''' instances live, and closes the modal message boxes that a step opens.
''' </summary>
Public Module Ui
    Public ReadOnly WorkDir As String = Path.Combine(Path.GetTempPath(), "TunerReminderTests" & Process.GetCurrentProcess().Id)
    Public Const DefaultCsv As String = "Device,Frequency,Tune,Load,Inductance" & vbLf &
        "ATU1,14074,12,34,1.5" & vbLf & "ATU1,14200,13,35,1.6" & vbLf & "ATU2,14080,22,44,2.5" & vbLf &
        "ATU2,14065,21,43,2.4" & vbLf & "ATU3,14060,32,54,3.5" & vbLf & "ATU4,14100,42,64,4.5" & vbLf & "ATU1,7074,5,6,0.7" & vbLf
    Private started As Boolean
    Private updateMessage As String
    Private ReadOnly context As Control = StartUiThread()

    Private Function StartUiThread() As Control
        Dim created As Control = Nothing
        Dim ready As New ManualResetEventSlim()
        Dim uiThread As New Thread(Sub()
                                       created = New Control()
                                       Dim handle As IntPtr = created.Handle
                                       ready.Set()
                                       Application.Run()
                                   End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.Wait()
        Return created
    End Function

    ''' <summary>Form1's default instance; use it only inside Run, on the UI thread.</summary>
    Public ReadOnly Property Main As Form1
        Get
            Return Global.TunerReminder.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>The repository's top folder, found upwards from the test binaries.</summary>
    Public Function RepoRoot() As String
        Dim root = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(root, "stubs"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        End While
        Return root
    End Function

    ''' <summary>
    ''' Starts the program once as its start-up does: a new INI beside the executable, tuner.csv in
    ''' the working directory, Form1 shown. Returns the update check's message.
    ''' </summary>
    Public Function StartProgram() As String
        If started Then Return updateMessage
        started = True
        Directory.CreateDirectory(WorkDir)
        Environment.CurrentDirectory = WorkDir
        File.WriteAllText(Path.Combine(WorkDir, "tuner.csv"), DefaultCsv)
        File.Delete(Path.Combine(Application.StartupPath, "TunerReminder.ini"))
        Post(Sub() Main.Show())
        WaitFor(Function() Main.Visible, 20000)
        updateMessage = CloseMessageBox(10000)
        Return updateMessage
    End Function

    ''' <summary>Runs a step on the UI thread; a step stuck behind a dialog fails instead of hanging.</summary>
    Public Function Run(Of T)(f As Func(Of T)) As T
        Dim pending = context.BeginInvoke(f)
        If Not pending.AsyncWaitHandle.WaitOne(30000) Then Throw New TimeoutException("UI step stuck")
        Return CType(context.EndInvoke(pending), T)
    End Function

    Public Sub Run(a As Action)
        Run(Function()
                a()
                Return True
            End Function)
    End Sub

    ''' <summary>Starts a step that may open a modal dialog, without waiting for it.</summary>
    Public Sub Post(a As Action)
        context.BeginInvoke(a)
    End Sub

    ''' <summary>Waits up to timeoutMs for the condition, checked on the UI thread.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional timeoutMs As Integer = 5000) As Boolean
        Dim sw = Diagnostics.Stopwatch.StartNew()
        Do
            If Run(condition) Then Return True
            Thread.Sleep(50)
        Loop While sw.ElapsedMilliseconds < timeoutMs
        Return False
    End Function

    ''' <summary>Waits for a message box, closes it and returns its text ("" if none came).</summary>
    Public Function CloseMessageBox(Optional timeoutMs As Integer = 5000) As String
        Dim text As String = ""
        WaitFor(Function()
                    For Each f As Form In Application.OpenForms
                        If f.GetType().Name = "MessageBoxForm" Then
                            text = CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                            f.Close()
                            Return True
                        End If
                    Next
                    Return False
                End Function, timeoutMs)
        Return text
    End Function

    ''' <summary>
    ''' Waits for an InputBox (under Mono's VB runtime a plain Form with a Label, a TextBox and OK as
    ''' its AcceptButton), types the answer, presses OK and returns the prompt ("" if none came).
    ''' </summary>
    Public Function AnswerInputBox(answer As String, Optional timeoutMs As Integer = 5000) As String
        Dim prompt As String = ""
        WaitFor(Function()
                    For Each f As Form In Application.OpenForms
                        If f.GetType() Is GetType(Form) AndAlso f.AcceptButton IsNot Nothing Then
                            prompt = f.Controls.OfType(Of Label)().First().Text
                            f.Controls.OfType(Of TextBox)().First().Text = answer
                            f.AcceptButton.PerformClick()
                            Return True
                        End If
                    Next
                    Return False
                End Function, timeoutMs)
        Return prompt
    End Function

    ''' <summary>Restarts the connections from Form1.inifile as Setup does.</summary>
    Public Sub Restart()
        Run(Sub()
                Main.fromSetup = True
                Main.restartTCI = True
                Main.stopAllConnections()
                Main.InitApplication()
            End Sub)
    End Sub

    ''' <summary>
    ''' Runs body with Form1.inifile pointed at a new INI in WorkDir holding the entries
    ''' ("Section/Key=Value") and the connections restarted from it; then closes the other open
    ''' windows, points inifile back and restarts from the real INI.
    ''' </summary>
    Public Sub WithIni(body As Action, ParamArray entries As String())
        StartProgram()
        Dim ini = Path.Combine(WorkDir, "test.ini"), saved = Run(Function() Main.inifile)
        File.Delete(ini)
        For Each e In entries
            Dim i = e.IndexOf("/"c), j = e.IndexOf("="c)
            helper.INI_WriteValueToFile(e.Substring(0, i), e.Substring(i + 1, j - i - 1), e.Substring(j + 1), ini)
        Next
        Run(Sub() Main.inifile = ini)
        Try
            Restart()
            body()
        Finally
            Run(Sub()
                    For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot Main AndAlso x.Visible).ToList()
                        f.Close()
                    Next
                    Main.inifile = saved
                End Sub)
            Restart()
        End Try
    End Sub
End Module
