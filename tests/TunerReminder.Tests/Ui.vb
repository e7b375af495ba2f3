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

    Public Function Run(Of T)(f As Func(Of T)) As T
        Return CType(context.Invoke(f), T)
    End Function

    Public Sub Run(a As Action)
        context.Invoke(a)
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
End Module
