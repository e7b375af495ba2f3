''' <summary>
''' The stand-in TCI server (stubs/TCIServer) on a free loopback port, with the program connected
''' to it the way Setup restarts the connections.
''' </summary>
Public Class TciServer
    Implements IDisposable

    ''' <summary>
    ''' Picked once in the constructor and reused by every Start, so a restarted server listens on
    ''' the port the program's INI already names.
    ''' </summary>
    Public ReadOnly Port As Integer
    Private server As Process
    ''' <summary>
    ''' Lines the server prints are added by the output handler on another thread and removed by
    ''' WaitForLine, so every access goes under SyncLock.
    ''' </summary>
    Private ReadOnly output As New List(Of String)
    ''' <summary>
    ''' The program's INI path before the fixture replaced it; Dispose puts it back.
    ''' </summary>
    Private ReadOnly savedIni As String

    Public Sub New()
        ' Binding to port 0 makes the OS pick a free loopback port; the listener is stopped at
        ' once so the server process can bind that port.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Start()
        Ui.StartProgram()
        savedIni = Ui.Run(Function() Ui.Main.inifile)
        Dim ini = Path.Combine(Ui.WorkDir, "tci.ini")
        ' Deleting first leaves the file holding only the four entries written below, whatever an
        ' earlier run left there.
        File.Delete(ini)
        helper.INI_WriteValueToFile("Connection", "Type", "TCI", ini)
        helper.INI_WriteValueToFile("Connection", "TCIaddress", "127.0.0.1", ini)
        helper.INI_WriteValueToFile("Connection", "TCIport", Port, ini)
        helper.INI_WriteValueToFile("Connection", "TCIReceiver", "1", ini)
        Ui.Run(Sub() Ui.Main.inifile = ini)
        ' Reconnects from the new INI; the program connects only after Start has already waited
        ' for the server's "listening on" line.
        Ui.Restart()
        ' Failing here fails the whole class, since xUnit builds this fixture once for all
        ' TciTests.
        Assert.True(WaitForLine("client connected"))
    End Sub

    Public Sub Start()
        Dim root = Ui.RepoRoot()
        ' Standard input is redirected so that Send and Stop can write to it, and standard output
        ' so that its lines reach the output list.
        Dim info As New ProcessStartInfo("dotnet", Path.Combine(root, "stubs/TCIServer/bin/Debug/net10.0/TCIServer.dll") & " " & Port) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        server = Process.Start(info)
        ' A Nothing Data marks the end of the stream and is not stored.
        AddHandler server.OutputDataReceived, Sub(s, e)
                                                  If e.Data IsNot Nothing Then SyncLock output : output.Add(e.Data) : End SyncLock
                                              End Sub
        ' The handler is attached before reading starts, so no early line is lost.
        server.BeginOutputReadLine()
        Assert.True(WaitForLine("listening on"))
    End Sub

    ''' <summary>Stops the server as a person does; it closes the link with a close frame.</summary>
    Public Sub [Stop]()
        server.StandardInput.Close()
        If Not server.WaitForExit(5000) Then server.Kill()
        ' Clearing means a line from the old process, such as an earlier "client connected",
        ' cannot satisfy a wait after the next Start.
        SyncLock output : output.Clear() : End SyncLock
    End Sub

    ''' <summary>Kills the server, as a crash or a network loss does: no close frame.</summary>
    Public Sub Kill()
        server.Kill()
        ' Waits for the process to end before dropping its lines, as Stop does.
        server.WaitForExit(5000)
        SyncLock output : output.Clear() : End SyncLock
    End Sub

    ''' <summary>Sends lines as the radio does.</summary>
    Public Sub Send(ParamArray lines As String())
        For Each line In lines
            server.StandardInput.WriteLine(line)
        Next
        ' Flush pushes the lines to the server now instead of leaving them in the stream buffer.
        server.StandardInput.Flush()
    End Sub

    ''' <summary>Waits for a line the server printed that starts with text, and takes it.</summary>
    Public Function WaitForLine(text As String, Optional timeoutMs As Integer = 8000) As Boolean
        Dim sw = Stopwatch.StartNew()
        Do
            SyncLock output
                Dim i = output.FindIndex(Function(l) l.StartsWith(text))
                ' Drops the match and everything before it. For example, with ["a", "<
                ' SPLIT_ENABLE:0,true;", "b"], waiting for "< SPLIT" leaves ["b"]. So two waits in
                ' a row need two printed lines, in the printed order.
                If i >= 0 Then output.RemoveRange(0, i + 1) : Return True
            End SyncLock
            ' The sleep is outside the lock so the handler can add lines meanwhile.
            Thread.Sleep(50)
        Loop While sw.ElapsedMilliseconds < timeoutMs
        Return False
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Restoring the INI and restarting leaves the shared program connected as the next test
        ' class expects.
        [Stop]()
        Ui.Run(Sub() Ui.Main.inifile = savedIni)
        Ui.Restart()
    End Sub
End Class

''' <summary>
''' All tests share one server and one live connection, so each test first sends the state it relies
''' on, such as split_enable false.
''' </summary>
Public Class TciTests
    Implements IClassFixture(Of TciServer)

    Private ReadOnly tci As TciServer

    Public Sub New(server As TciServer)
        tci = server
    End Sub

    <Fact>
    Sub ConnectShowsStatusThenDeviceName()
        tci.Send("device:SunSDR2;")
        ' The device message supplies the name shown before ": connected (TCI)".
        Assert.True(Ui.WaitFor(Function() Ui.Main.LabelConnStatus.Text = "SunSDR2: connected (TCI)"))
        Assert.True(Ui.Run(Function() Ui.Main.commState))
    End Sub

    <Fact>
    Sub VfoMessageUpdatesLabelsAndRunsLookupAfterDebounce()
        ' Frequencies arrive in Hz and show in kHz, so 14100000 becomes "14,100". VFO index 1
        ' fills the VFO B label.
        tci.Send("split_enable:0,false;", "vfo:0,1,7074000;", "vfo:0,0,14100000;")
        Assert.True(Ui.WaitFor(Function() Ui.Main.TXFreqLbl.Text = "14,100" AndAlso Ui.Main.VFOBFreqLbl.Text = "7,074"))
        ' DefaultCsv has the row ATU4,14100, so the lookup for 14100 gives an exact match.
        Assert.True(Ui.WaitFor(Function() Ui.Main.FoundDevice.Text = "ATU4" AndAlso Ui.Main.LabelMatch.Text = "exact match"))
    End Sub

    <Fact>
    Sub SplitFollowsVfoBAndSplitLabelClickSendsSplitEnable()
        ' With split on, filterfreq follows VFO B, so after this sequence it is 14201, not A's
        ' 14060.
        tci.Send("split_enable:0,false;", "vfo:0,0,14060000;", "vfo:0,1,14200000;", "split_enable:0,true;", "vfo:0,1,14201000;")
        Assert.True(Ui.WaitFor(Function() Ui.Main.isSplit AndAlso Ui.Main.filterfreq = 14201))
        Assert.Equal(Drawing.Color.Red, Ui.Run(Function() Ui.Main.LabelSplit.BackColor))
        ' The lookup for 14201 puts the DefaultCsv frequency 14200 in the first result.
        Assert.True(Ui.WaitFor(Function() Ui.Main.foundArr(0, 4) = "14200"))
        Click(Function(f) f.LabelSplit)
        ' The server prints what it receives with "< " in front; both lines are awaited in this
        ' order because each wait drops everything up to its match.
        Assert.True(tci.WaitForLine("< SPLIT_ENABLE:0,true;"))
        Assert.True(tci.WaitForLine("< SPLIT_ENABLE:0,false;"))
        ' After split goes off, the lookup follows VFO A again: 14060.
        Assert.True(Ui.WaitFor(Function() Not Ui.Main.isSplit AndAlso Ui.Main.filterfreq = 14060))
    End Sub

    <Fact>
    Sub TxModeAndPowerMessagesChangeTheWindow()
        ' trx true turns the TX label red, modulation sets the mode text, and start turns power
        ' on, which makes the tune button green.
        tci.Send("split_enable:0,false;", "trx:0,true;", "modulation:0,usb;", "start;")
        Assert.True(Ui.WaitFor(Function() Ui.Main.TXFreqLbl.ForeColor = Drawing.Color.Red AndAlso Ui.Main.ModeA.Text = "USB" AndAlso Ui.Main.TCIPowerOn))
        Assert.Equal(Drawing.Color.Green, Ui.Run(Function() Ui.Main.LblTuneButton.BackColor))
        tci.Send("trx:0,false;", "stop;")
        Assert.True(Ui.WaitFor(Function() Ui.Main.TXFreqLbl.ForeColor = Drawing.Color.Aquamarine AndAlso Not Ui.Main.TCIPowerOn))
        Assert.Equal(Drawing.Color.DarkGray, Ui.Run(Function() Ui.Main.LblTuneButton.BackColor))
    End Sub

    ''' <summary>Clicks a label of the main window; posted, since a click may open a message box.</summary>
    Private Shared Sub Click(pick As Func(Of Form1, Label))
        Ui.Post(Sub()
                    Dim target = pick(Ui.Main)
                    target.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
                End Sub)
    End Sub

    <Fact>
    Sub TuneButtonTunesWhilePoweredAndRefusesWithoutPower()
        tci.Send("stop;")
        Assert.True(Ui.WaitFor(Function() Not Ui.Main.TCIPowerOn))
        Click(Function(f) f.LblTuneButton)
        ' Without power, the click opens a message box, which CloseMessageBox reads and closes.
        Assert.Equal("Tuning not available, TCI not connected or Thetis not powered up!", Ui.CloseMessageBox())
        tci.Send("start;")
        Assert.True(Ui.WaitFor(Function() Ui.Main.TCIPowerOn))
        Click(Function(f) f.LblTuneButton)
        ' Each click toggles: the first sends TUNE true, the second TUNE false.
        Assert.True(tci.WaitForLine("< TUNE:0,true;"))
        Assert.True(Ui.WaitFor(Function() Ui.Main.TCITuning AndAlso Ui.Main.TimerTCITune.Enabled))
        Click(Function(f) f.LblTuneButton)
        Assert.True(tci.WaitForLine("< TUNE:0,false;"))
        Assert.True(Ui.WaitFor(Function() Not Ui.Main.TCITuning AndAlso Not Ui.Main.TimerTCITune.Enabled))
        ' The button returns to green, not dark gray, because power is still on.
        Assert.True(Ui.WaitFor(Function() Ui.Main.LblTuneButton.BackColor = Drawing.Color.Green))
    End Sub

    <Fact>
    Sub LostLinkShowsNoConnectionAndTimer2Reconnects()
        ' Stop ends the link with a close frame and Kill ends it without one; both must show the
        ' lost link and enable Timer2.
        tci.Stop()
        Assert.True(Ui.WaitFor(Function() Ui.Main.LabelConnStatus.Text.Contains("NO CONNECTION! (try reconnect)") AndAlso Ui.Main.Timer2.Enabled))
        tci.Start()
        Assert.True(tci.WaitForLine("client connected", 10000))
        ' Once reconnected, Timer2 is off again.
        Assert.True(Ui.WaitFor(Function() Ui.Main.commState AndAlso Not Ui.Main.Timer2.Enabled))
        ' a link dropped without a close frame is lost and reconnected the same way
        tci.Kill()
        Assert.True(Ui.WaitFor(Function() Ui.Main.LabelConnStatus.Text.Contains("NO CONNECTION! (try reconnect)") AndAlso Ui.Main.Timer2.Enabled))
        tci.Start()
        Assert.True(tci.WaitForLine("client connected", 10000))
        Assert.True(Ui.WaitFor(Function() Ui.Main.commState AndAlso Not Ui.Main.Timer2.Enabled))
    End Sub
End Class

''' <summary>
''' Feeds messages straight to parseTCI with no server, on the program instance shared by every test
''' class.
''' </summary>
Public Class ParseTciRuleTests

    Private Shared Sub Parse(ParamArray messages As String())
        ' All messages are parsed in one UI step, so no timer or other UI event runs between them.
        Ui.Run(Sub()
                   For Each m In messages
                       TCIinterface.parseTCI(m)
                   Next
               End Sub)
    End Sub

    <Fact>
    Sub OnlyTheConfiguredReceiverCountsAndVfoIndexPicksTheLabel()
        Ui.StartProgram()
        Ui.Run(Sub() Ui.Main.TCIReceiver = 1)
        Parse("split_enable:1,false;", "vfo:1,0,7074000;", "vfo:1,1,7080000;", "modulation:1,cw;")
        ' These are for receiver 0, so they must change nothing. The asserts show the labels kept
        ' receiver 1's values and split stayed off.
        Parse("vfo:0,0,3700000;", "vfo:0,1,3710000;", "modulation:0,usb;", "split_enable:0,true;")
        Ui.Run(Sub()
                   Dim f = Ui.Main
                   Assert.Equal("7,074", f.TXFreqLbl.Text)
                   Assert.Equal(7074, f.TCIFreqA)
                   Assert.Equal("7,080", f.VFOBFreqLbl.Text)
                   Assert.Equal(7080, f.TCIFreqB)
                   Assert.Equal("CW", f.ModeA.Text)
                   Assert.False(f.isSplit)
                   Assert.Equal(7074, f.filterfreq)
                   ' Set back to 0 because later tests share this program instance.
                   f.TCIReceiver = 0
               End Sub)
    End Sub

    <Fact>
    Sub DuringSplitTheLookupFollowsVfoBOnly()
        Ui.StartProgram()
        Ui.Run(Sub() Ui.Main.TCIReceiver = 0)
        Parse("split_enable:0,false;", "vfo:0,0,14074000;", "vfo:0,1,14080000;", "split_enable:0,true;")
        ' With split on, the lookup follows VFO B: 14080.
        Assert.Equal(14080, Ui.Run(Function() Ui.Main.filterfreq))
        Parse("vfo:0,0,14100000;")
        ' A change of VFO A during split leaves filterfreq alone.
        Assert.Equal(14080, Ui.Run(Function() Ui.Main.filterfreq))
        Parse("vfo:0,1,14200000;")
        Assert.Equal(14200, Ui.Run(Function() Ui.Main.filterfreq))
        Parse("split_enable:0,false;")
        ' Split off switches to VFO A's newest value, 14100, which arrived while split was on.
        Assert.Equal(14100, Ui.Run(Function() Ui.Main.filterfreq))
    End Sub

    <Fact>
    Sub TuneOnStartsBlinkingAndTuneOffRestoresTheButtonByPower()
        Ui.StartProgram()
        Ui.Run(Sub()
                   Dim f = Ui.Main
                   f.TCIReceiver = 0
                   ' Power is set directly instead of by "start;"; after tune off, the button
                   ' colour follows it: green with power, dark gray without.
                   f.TCIPowerOn = True
                   TCIinterface.parseTCI("tune:0,true;")
                   Assert.True(f.TCITuning)
                   Assert.True(f.TimerTCITune.Enabled)
                   TCIinterface.parseTCI("tune:0,false;")
                   Assert.False(f.TCITuning)
                   Assert.False(f.TimerTCITune.Enabled)
                   Assert.Equal(Drawing.Color.Green, f.LblTuneButton.BackColor)
                   f.TCIPowerOn = False
                   TCIinterface.parseTCI("tune:0,false;")
                   Assert.Equal(Drawing.Color.DarkGray, f.LblTuneButton.BackColor)
               End Sub)
    End Sub
End Class
