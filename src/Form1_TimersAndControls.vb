' Part of the main window that runs timed background work and shows connection status. Frequency
' changes are debounced through Timer1: timerRestart resets its counter, and FilterData runs only
' after five quiet ticks and only if the frequency differs from the last filtered one. The TCI
' link is opened or reopened from the address and port stored in the ini file. It is probed every
' second Timer2 tick, and a watchdog restarts its listener when the websocket is open but idle.
' writeConnStatus and setTuneButtonState show the result on the status label and the tune button,
' while UDP output is set up from the same ini file and shown by a fading indicator and an
' owner-drawn tooltip.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Counts ticks since the last timerRestart or the last completed cycle; the label mirrors
        ' the count for display.
        counterTimer += 1
        Label13.Text = counterTimer
        'reset
        If (counterTimer >= 5) Then
            'stop timer
            Timer1.Stop()

            ' filterfreqOld holds the frequency used at the end of the previous five-tick cycle,
            ' so an unchanged frequency skips FilterData.
            If (filterfreq <> filterfreqOld) Then
                Label12.Text = "timer stopped at " & counterTimer & " freq IS changed - now filter"
                FilterData(filterfreq)
            Else
                Label12.Text = "timer stopped - freq is NOT changed - no filter"
            End If
            ' The current frequency becomes the baseline whatever branch ran, so the next cycle
            ' filters only on a new change.
            filterfreqOld = filterfreq
            counterTimer = 0
            ' Restarting keeps the check periodic: with no further changes, one cycle is five
            ' ticks long.
            Timer1.Start()
        Else
            Label12.Text = "timer running - NO FILTERING"
        End If
    End Sub

    ''' <summary>
    ''' Called on each frequency change: resetting the count to 0 delays filtering until five ticks
    ''' pass with no further change, so bursts of changes cause one FilterData call.
    ''' </summary>
    Public Sub timerRestart()
        '---collect if freq has been changed more than one time a second
        'stop timer, reset to 0
        Timer1.Stop()
        counterTimer = 0
        'and start again
        Timer1.Start()
    End Sub


    Private Sub AddChangeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddChangeToolStripMenuItem.Click
        TunerValues.Show()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        SplashScreen2.Show()
        SplashScreen2.TopMost = True
        SplashScreen2.Button1.Visible = True
        SplashScreen2.btnEnterKey.Visible = True

        SplashScreen2.BringToFront()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    End Sub


    ''' <summary>
    ''' Periodic liveness probe of the TCI link; the counter makes the probe run on every second
    ''' tick.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        'this is after forcing disconnect buttonclick to force recon to tcic after 2 ticks
        helper.writeDebug("Form1: Timer2.Tick() connect timer init")
        timer2seconds += 1
        Label17.Text = timer2seconds
        If timer2seconds >= 2 Then
            helper.writeDebug("Form1: Timer2.Tick() connect timer > 2 ticks")
            helper.writeDebug("Form1: Timer2.Tick() connect timer send isalive?")

            ' The boolean only reports whether the send worked locally; a False result is taken as
            ' a broken link.
            Dim SendStatus As Boolean = TCI.sendTci("ISALIVE? (TUNERREMINDER)")
            If Not SendStatus Then
                'ok, we've got a problem...
                debug.AppendText("sendtci=False, call reconnect" & vbCrLf)
                helper.writeDebug("Form1: Timer2.Tick() connect timer - got false - calling reConnectTCI()")
                reconnectTCI()
            End If
            ' The counter is reset whether or not the probe failed, so the next probe comes two
            ' ticks later.
            timer2seconds = 0
        End If
    End Sub

    Private Sub disconnectTCI()
        TCI.CloseConnection()
    End Sub

    ''' <summary>
    ''' Reads the TCI address and port from the ini file and opens a fresh connection; empty values
    ''' stop here with a red status instead of calling OpenConnection.
    ''' </summary>
    Private Sub connectToTCI()
        Dim tcipstr As String
        Dim tciportstr As String
        tcipstr = helper.INI_ReadValueFromFile("Connection", "TCIaddress", "", inifile)
        tciportstr = helper.INI_ReadValueFromFile("Connection", "TCIport", "", inifile)
        helper.writeDebug("Form1: connectToTCI() read data from ini: ip=" & tcipstr & " port=" & tciportstr)

        ' Or evaluates both sides; either value being empty is enough to abort.
        If tcipstr = "" Or tciportstr = "" Then
            MsgBox("Missing ip/port for TCI. Please check settings!")
            writeConnStatus(True, "Missing ip/port. Please check settings!", "TCI")
            Exit Sub
        End If


        helper.writeDebug("Form1: connectToTCI() call TCI.openConnection()")
        TCI.OpenConnection(tcipstr, tciportstr)
    End Sub
    ''' <summary>
    ''' Same ini lookup and empty-value check as connectToTCI, but calls TCI.reConnect, the path
    ''' used after a failed Timer2 probe.
    ''' </summary>
    Private Sub reconnectTCI()
        Dim tcipstr As String
        Dim tciportstr As String
        tcipstr = helper.INI_ReadValueFromFile("Connection", "TCIaddress", "", inifile)
        tciportstr = helper.INI_ReadValueFromFile("Connection", "TCIport", "", inifile)
        helper.writeDebug("Form1: reconnectToTCI() read data from ini: ip=" & tcipstr & " port=" & tciportstr)
        If tcipstr = "" Or tciportstr = "" Then
            MsgBox("Missing ip/port for TCI. Please check settings!")
            writeConnStatus(True, "Missing ip/port. Please check settings!", "TCI")
            Exit Sub
        End If


        helper.writeDebug("Form1: reconnectTCI() calling TCI.reConnect()")
        TCI.reConnect(tcipstr, tciportstr)
    End Sub

    Private Sub Button3_Click_1(sender As Object, e As EventArgs)
        'call the connection function
        connectToTCI()
    End Sub

    ''' <summary>
    ''' Builds the status text from the connection type and colours it by Err: an error shows white
    ''' on red, disables the tune button and hides the UDP label. Without an error it shows lime
    ''' text, and the tune button's look follows TCIPowerOn.
    ''' </summary>
    Public Sub writeConnStatus(ByVal Err As Boolean, ByVal txt As String, ByVal conntype As String)
        Dim str As String
        Select Case conntype
            Case "TCI"
                ' When no device name is known yet the text is prefixed with "TCI"; otherwise the
                ' device name leads and "(TCI)" is appended.
                If TCIinterface.tcidevice = "" Then
                    str = "TCI: " & txt
                Else
                    str = TCIinterface.tcidevice & ": " & txt & " (TCI)"
                End If

            Case "OmniRig"
                str = "OmniRig: " & txt
                ' With OmniRig the tune button is hidden, since tuning here is sent only as TCI
                ' commands.
                LblTuneButton.Visible = False
            Case Else
                ' Any other type shows the text unchanged.
                str = txt
        End Select

        LabelConnStatus.Text = str
        If Err Then
            setTuneButtonState(False)
            lblUDPOut.Visible = False
            LabelConnStatus.ForeColor = Color.White
            LabelConnStatus.BackColor = Color.Red
        Else
            If TCIPowerOn Then
                setTuneButtonState(True)
            Else
                setTuneButtonState(False)
            End If
            lblUDPOut.Visible = True
            LabelConnStatus.ForeColor = Color.Lime
            LabelConnStatus.BackColor = Color.Transparent
        End If
    End Sub

    Private Sub PicEditTunerValues_Click(sender As Object, e As EventArgs) Handles PicEditTunerValues.Click
        'Fine Tune edit
        'show setup window for tuner values
        editArrayNumber = 0
        ' editArrayNumber tells TunerValues which value set to edit: 0 here, 1 and 2 from the
        ' other edit pictures, which also pass bs as its filtered source.
        TunerValues.Show()
    End Sub

    ''' <summary>
    ''' Blinks the tune button by swapping Red and DarkRed on each tick while TCITuning is set.
    ''' </summary>
    Private Sub TimerTCITune_Tick(sender As Object, e As EventArgs) Handles TimerTCITune.Tick
        'format button blink?
        timerTCITuneSeconds += 1
        If LblTuneButton.BackColor = Color.Red Then
            LblTuneButton.BackColor = Color.DarkRed
        Else
            LblTuneButton.BackColor = Color.Red
        End If
        ' TCITuning is cleared elsewhere when tuning ends; the timer then stops itself and
        ' restores the green or grey look that matches the power state.
        If Not TCITuning Then
            TimerTCITune.Stop()
            If TCIPowerOn Then
                setTuneButtonState(True)
            Else
                setTuneButtonState(False)
            End If

        End If
    End Sub

    Private Sub PicEditTunerValues2_Click(sender As Object, e As EventArgs) Handles PicEditTunerValues2.Click
        'Coarse Tune edit

        editArrayNumber = 1
        TunerValues.bsFiltered = bs
        TunerValues.Show()

    End Sub

    ''' <summary>
    ''' Toggles split: with OmniRig it reads the rig's split state and switches between simplex on
    ''' VFO A and split on A/B; otherwise it sends SPLIT_ENABLE commands for TCIReceiver over TCI.
    ''' </summary>
    Private Sub LabelSplit_Click(sender As Object, e As EventArgs) Handles LabelSplit.Click
        'set SPLIT ON/OFF
        If commType = "OmniRig" Then
            Try
                ' Rig calls can throw when the rig is not reachable, so the error is shown instead
                ' of being propagated.
                If Rig.Split = OmniRig.RigParamX.PM_SPLITON Then
                    Rig.SetSimplexMode(Rig.FreqA)
                Else
                    Rig.SetSplitMode(Rig.FreqA, Rig.FreqB)

                End If
            Catch ex As Exception
                MsgBox("Split could not be set: " & ex.Message)
            End Try
        Else
            'TCI mode
            If isSplit Then
                TCI.sendTci("SPLIT_ENABLE:" & TCIReceiver & ",true;")
                TCI.sendTci("SPLIT_ENABLE:" & TCIReceiver & ",false;")
            Else
                TCI.sendTci("SPLIT_ENABLE:" & TCIReceiver & ",true;")
            End If
        End If


    End Sub

    ''' <summary>
    ''' Toggles tuning over TCI; both a live connection (commState) and power-on are required before
    ''' any command is sent.
    ''' </summary>
    Private Sub LblTuneButton_Click(sender As Object, e As EventArgs) Handles LblTuneButton.Click
        'Tune button
        helper.writeDebug("Form1: buttonTune.click")
        If Not commState Or Not TCIPowerOn Then
            MsgBox("Tuning not available, TCI not connected or Thetis not powered up!")
            helper.writeDebug("Form1: buttonTune: TCI not connected - no tuning")
            Exit Sub
        End If

        'TCI mode

        If TCITuning Then
            '-----stop tuning
            helper.writeDebug("Form1: buttonTune: already tuning. stop tuning. sendTCI=TUNE:" & TCIReceiver & ",false;")
            TCI.sendTci("TUNE:" & TCIReceiver & ",false;")
            ' The flag is cleared here as well, so the next click starts tuning again.
            TCITuning = False
            helper.writeDebug("Form1: buttonTune: stop TimerTCITune")
            TimerTCITune.Stop()
        Else
            ' ----start tuning
            helper.writeDebug("Form1: buttonTune: start tuning. sendTCI=TUNE:" & TCIReceiver & ",true;")
            TCI.sendTci("TUNE:" & TCIReceiver & ",true;")
            ' A True flag here means the TUNE reply has already changed TCITuning, and the blink
            ' timer starts; otherwise nothing more happens and the button stays as it is.
            If TCITuning Then
                ' we have to check, if got fune=true (TCI) back from TCIListener. sendTci will return true, if sendTCI proc worked internally, but we must check if we got the TUNE true on websocket. TTR will change the variable TCITuning, if we receive the "TUNE" cmd
                TimerTCITune.Enabled = True
                helper.writeDebug("Form1: buttonTune: start TimerTCITune")
                TimerTCITune.Start()
            Else
                ' we dont get the "TUNE-TRUE" cmd from TCIListener, maybe Thetis is not powered up?
                helper.writeDebug("Form1: buttonTune: we got fune=false from TCI. maybe Thetis not powered on")
            End If
        End If
    End Sub

    Private Sub VFOBFreqLbl_Click(sender As Object, e As EventArgs) Handles VFOBFreqLbl.Click
        'add new device
        TunerValues.Show()
    End Sub

    Private Sub PicEditTunerValues3_Click(sender As Object, e As EventArgs) Handles PicEditTunerValues3.Click


        editArrayNumber = 2
        TunerValues.bsFiltered = bs
        TunerValues.Show()

    End Sub


    ''' <summary>
    ''' Watchdog: if the websocket is open but the listener is not running, the listener is started
    ''' again.
    ''' </summary>
    Private Sub ListenerWatchDog_Tick(sender As Object, e As EventArgs) Handles ListenerWatchDog.Tick
        watchDogTicks += 1
        If TCI.getWSState = Net.WebSockets.WebSocketState.Open And Not TCI.listenerRunning Then
            'we have an open websocket, but have to start/restart listener
            helper.writeDebug("Form1: ListenerWatchDog() websockt open! (re)starting Listener")
            ' Wait(1000) blocks this UI tick for up to one second while the listener starts.
            TCI.StartListen().Wait(1000)

        End If

    End Sub
    ''' <summary>
    ''' Green on white marks tuning as available, dark grey on light grey marks it unavailable;
    ''' callers pass TCIPowerOn or False.
    ''' </summary>
    Public Sub setTuneButtonState(ByVal state)
        If state Then
            'TCI connected
            LblTuneButton.BackColor = Color.Green
            LblTuneButton.ForeColor = Color.White

        Else
            'tci NOT connected

            LblTuneButton.BackColor = Color.DarkGray
            LblTuneButton.ForeColor = Color.LightGray
        End If


    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        helper.writeDebug("Form1: Application exit. Bye & 73 de Max, XX0ABC")

    End Sub

    Private Sub Button3_Click_2(sender As Object, e As EventArgs)
        Dim x As New FullOC
        x.commState = True
    End Sub


    ''' <summary>
    ''' Any exception from disconnect is swallowed, so stopping works even if the sender was never
    ''' connected.
    ''' </summary>
    Private Sub StopUDPSender()
        helper.writeDebug("Form1: Stop UDPSender")
        Try
            UDPSend.disconnect()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the UDP target from the ini file, sets up the tooltip, and connects the sender only
    ''' when both address and port pass validation; UDPSendActive ends True only on success.
    ''' </summary>
    Private Sub StartUDPSender()
        helper.writeDebug("Form1: Start UDPSender")
        Dim ipaddr As String
        Dim udpport As String
        ipaddr = ""
        udpport = ""

        Try

            ' Set first and then cleared by validation or by the Catch block, so any failure
            ' leaves it False.
            UDPSendActive = True

            ipaddr = helper.INI_ReadValueFromFile("Connection", "UDPaddress", "", inifile)
            udpport = helper.INI_ReadValueFromFile("Connection", "UDPport", "", inifile)
            ToolTipUDP.SetToolTip(lblUDPOut, "UDP-Output configured: " & ipaddr & ":" & udpport & vbCrLf & "Click, to open setup")
            'Set OwnerDraw to True And add a handler For the Draw event
            'and for the tooltip background color
            ToolTipUDP.OwnerDraw = True
            ' Removing before adding keeps a single Draw handler when this method runs more than
            ' once.
            RemoveHandler ToolTipUDP.Draw, AddressOf OnToolTipDraw
            AddHandler ToolTipUDP.Draw, AddressOf OnToolTipDraw

            'check if ini contains valid ip/port?
            If Not helper.IsIPAddressValid(ipaddr) Or Not helper.isValidPort(udpport) Then
                UDPSendActive = False
            End If

            'start udp Sender
            If UDPSendActive Then
                ' Parse and CInt run only after validation; if they or connect still throw, the
                ' Catch turns output off.
                UDPIPSend = System.Net.IPAddress.Parse(ipaddr)
                UDPPortSend = CInt(udpport)
                UDPSend.connect(UDPIPSend, UDPPortSend)
                helper.writeDebug("Form1: UDPSender started")
            End If


        Catch ex As Exception
            UDPSendActive = False
            helper.writeDebug("Form1: ERROR starting UDPSender")
        End Try
    End Sub

    ''' <summary>
    ''' Fades the UDP indicator from LimeGreen to Black after each send: the elapsed time grows by
    ''' TimerInterval per tick, and fadeAmount is its share of FadeDuration, capped at 1.
    ''' </summary>
    Private Sub TimerUDPLed_Tick(sender As Object, e As EventArgs) Handles TimerUDPLed.Tick
        counterTimerLED += TimerInterval

        Dim fadeAmount As Double = Math.Min((counterTimerLED Mod TotalDuration) / FadeDuration, 1.0)
        Dim color1 As System.Drawing.Color = System.Drawing.Color.LimeGreen
        Dim color2 As System.Drawing.Color = System.Drawing.Color.Black

        Dim faded As System.Drawing.Color = interPolateColor(color1, color2, fadeAmount)
        lblUDPOut.BackColor = faded
        ' Once elapsed time reaches FadeDuration the label is fully black; the timer stops and the
        ' counter resets for the next send.
        If counterTimerLED >= FadeDuration Then
            TimerUDPLed.Stop()
            counterTimerLED = 0
        End If
    End Sub

    ''' <summary>
    ''' Linear blend per channel: alpha 0 gives firstcolor and 1 gives secondcolor. For example,
    ''' LimeGreen (50,205,50) to Black at 0.5 gives red 25, and green 102.5, which Convert.ToByte
    ''' rounds to even, giving 102.
    ''' </summary>
    Public Function interPolateColor(ByVal firstcolor As Color, ByVal secondcolor As Color, ByVal alpha As Double) As Color
        Dim red As Double
        Dim blue As Double
        Dim green As Double

        ' Clamping keeps every channel within 0 to 255, so Convert.ToByte cannot overflow.
        alpha = Math.Max(0, Math.Min(1, alpha))

        red = (1 - alpha) * firstcolor.R + alpha * secondcolor.R
        blue = (1 - alpha) * firstcolor.B + alpha * secondcolor.B
        green = (1 - alpha) * firstcolor.G + alpha * secondcolor.G

        Return System.Drawing.Color.FromArgb(255, System.Convert.ToByte(red), System.Convert.ToByte(green), System.Convert.ToByte(blue))
    End Function

    Private Sub lblUDPOut_Click(sender As Object, e As EventArgs) Handles lblUDPOut.Click
        'open udp out config
        settings.Show()
    End Sub

    ''' <summary>
    ''' Toggles always-on-top and saves it: "1" means on, and an empty value means off.
    ''' </summary>
    Private Sub ToolStripMenuItemOnTop_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemOnTop.Click
        If Me.TopMost = True Then
            Me.TopMost = False
            helper.INI_WriteValueToFile("Misc", "OnTop", "", inifile)
        Else
            Me.TopMost = True
            helper.INI_WriteValueToFile("Misc", "OnTop", "1", inifile)
        End If


    End Sub

    Private Sub Button3_Click_3(sender As Object, e As EventArgs)
        ToolStripMenuItemOnTop.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Counts down the message panel: the label drops by one per tick, and on the third tick the
    ''' panel is hidden and the counter reset.
    ''' </summary>
    Private Sub TimerCloseMsg_Tick(sender As Object, e As EventArgs) Handles TimerCloseMsg.Tick
        timerCloseMsgTick += 1
        lblCountDown.Text = (CInt(lblCountDown.Text) - 1)
        If timerCloseMsgTick > 2 Then
            lblMsg.Text = ""
            pnlMsg.Visible = False
            TimerCloseMsg.Stop()
            timerCloseMsgTick = 0
        End If
    End Sub

    Private Sub Button3_Click_4(sender As Object, e As EventArgs)
        helper.showMsg("1234567890 1234567890 1234567890 1234567890 1234567890 1234567890 1234567890 1234567890 1234567890 1234567890 1234567890  ")
    End Sub

    ''' <summary>
    ''' Owner-drawn tooltip: black background, lime border and lime text.
    ''' </summary>
    Private Sub OnToolTipDraw(ByVal sender As Object, ByVal e As DrawToolTipEventArgs)
        Dim grf As Graphics = e.Graphics
        grf.FillRectangle(Brushes.Black, e.Bounds)

        'Draws a border
        grf.DrawRectangle(Pens.Lime, New Rectangle(e.Bounds.X, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height - 1))

        'Draws the text
        grf.DrawString(e.ToolTipText, e.Font, Brushes.Lime, e.Bounds)
    End Sub

    Private Sub pbDonate_Click(sender As Object, e As EventArgs) Handles pbDonate.Click
        Dim paypalUrl As String = "https://www.paypal.com/donate/?business=DONATION_ACCOUNT_ID&no_recurring=0&item_name=TunerReminder&currency_code=EUR"
        Try
            ' UseShellExecute is needed so the donation URL opens in the default browser rather
            ' than being run as a file.
            Process.Start(New ProcessStartInfo(paypalUrl) With {.UseShellExecute = True})
        Catch ex As Exception
            MessageBox.Show("Error opening URL: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if disposing the component container
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
