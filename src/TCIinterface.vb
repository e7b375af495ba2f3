''' <summary>
''' Turns one whole TCI text message into state and display changes on Form1. parseTCI strips
''' semicolons, handles the bare words "start" and "stop", and splits "name:args" messages into a
''' name and comma-separated arguments. Most handlers act only when the first argument equals the
''' receiver number read from Form1.TCIReceiver. The module fields keep state between calls, so a
''' split_enable message changes how later vfo messages set filterfreq.
''' </summary>
Public Module TCIinterface
    'TCI interface according to TCI protocol version 1.3a released Nov 2020. https://github.com/ExpertSDR3/TCI/blob/master/TCI1.3a_protocol.pdf

    Dim arr(1) As String
    Dim typ, content() As String
    Dim freqStr As String
    Dim formatFreq As String = "{0.00}"
    Dim freqDbl As Double
    Dim freqInt As Integer
    ''' <summary>
    ''' Kept between calls. Only split_enable for the chosen receiver sets it; the vfo, trx and tune
    ''' handlers read it.
    ''' </summary>
    Dim splitactive As Boolean
    Dim vfo As Integer
    ''' <summary>
    ''' Set from a "device" message and cleared to empty by TCICore whenever the link is found
    ''' closed.
    ''' </summary>
    Public tcidevice As String
    Dim freqA, freqB As Integer
    Dim recnr As Integer

    Public Sub parseTCI(txt As String)
        recnr = My.Forms.Form1.TCIReceiver
        ' Removes semicolons at both ends, so "vfo:0,0,7074000;" becomes "vfo:0,0,7074000".
        txt = txt.Trim(";")

        If txt = "stop" Then 'stop transmit
            helper.writeDebug("TCIInterface() received 'stop'")
            ' A stop also ends a running tune timer, and TCIPowerOn records it for the tune-off
            ' handling below.
            If My.Forms.Form1.TimerTCITune.Enabled = True Then
                My.Forms.Form1.TimerTCITune.Stop()
            End If
            My.Forms.Form1.setTuneButtonState(False)
            My.Forms.Form1.TCIPowerOn = False
        End If

        If txt = "start" Then 'start transmit
            helper.writeDebug("TCIInterface() received 'start'")
            My.Forms.Form1.setTuneButtonState(True)
            My.Forms.Form1.TCIPowerOn = True
        End If

        If txt.IndexOf(":") >= 0 Then 'data is in TCI format (xxx:yyy)
            arr = txt.Split(":")
            typ = arr(0)
            ' Only the text between the first and second colon is split into arguments.
            content = Split(arr(1), ",")

            If typ = "split_enable" Then 'handles splitted state and vfo
                ' The string arguments are converted for comparison, so "split_enable:0,true"
                ' matches receiver 0 and a true flag.
                If content(1) = True And content(0) = recnr Then
                    My.Forms.Form1.formatSplit(True)
                    splitactive = True
                    ' While split is on, the filter follows VFO B; otherwise it follows VFO A.
                    My.Forms.Form1.filterfreq = My.Forms.Form1.TCIFreqB
                ElseIf content(1) = False And content(0) = recnr Then
                    My.Forms.Form1.formatSplit(False)
                    splitactive = False
                    My.Forms.Form1.filterfreq = My.Forms.Form1.TCIFreqA
                End If
            End If

            Select Case typ 'handles vfo frequencies

                Case "vfo"
                    If content.Length = 3 Then
                        If content(0) = recnr Then

                            ' Hz to kHz: "7074000" gives 7074.0, which is stored as the Integer
                            ' 7074 and shown as "7,074". Argument 1 "0" means VFO A; any other
                            ' value means VFO B.
                            freqDbl = content(2)
                            freqDbl = freqDbl / 1000
                            freqInt = freqDbl
                            freqStr = String.Format("{0:#,##0}", freqInt)
                            If content(1) = "0" Then
                                My.Forms.Form1.TXFreqLbl.Text = freqStr
                                My.Forms.Form1.TCIFreqA = freqInt
                            Else
                                My.Forms.Form1.VFOBFreqLbl.Text = freqStr
                                My.Forms.Form1.TCIFreqB = freqInt
                            End If
                        End If

                        ' Only the VFO that matches the split state may move filterfreq: VFO A
                        ' while split is off, VFO B while split is on.
                        If content(0) = recnr And content(1) = "0" Then
                            If splitactive = False Then
                                freqDbl = content(2)
                                freqDbl = freqDbl / 1000
                                freqInt = freqDbl
                                My.Forms.Form1.filterfreq = freqInt
                            End If
                        ElseIf content(0) = recnr And content(1) = "1" Then
                            If splitactive = True Then
                                freqDbl = content(2)
                                freqDbl = freqDbl / 1000
                                freqInt = freqDbl
                                My.Forms.Form1.TCIFreqB = freqInt
                                My.Forms.Form1.filterfreq = freqInt
                            End If
                        End If

                        ' Comparing with filterfreqOld keeps repeated vfo messages for the same
                        ' frequency from restarting the timer.
                        If My.Forms.Form1.filterfreq <> My.Forms.Form1.filterfreqOld Then 'refresh filter if change occurs
                            My.Forms.Form1.timerRestart()
                        End If

                        ' These are scratch values and are cleared so nothing carries over to the
                        ' next message.
                        freqDbl = 0
                        freqInt = 0
                        freqStr = ""
                    End If

                Case "device"
                    ' No receiver check here; the first argument is stored as given.
                    tcidevice = content(0)
                    My.Forms.Form1.writeConnStatus(False, "connected", "TCI") 'set green light (connected)

                Case "trx"
                    If content(0) = recnr Then
                        If content(1) = True Then
                            My.Forms.Form1.formatTX(True, splitactive)
                        Else
                            My.Forms.Form1.formatTX(False, splitactive)
                        End If
                    End If

                Case "tune"
                    If content(0) = recnr Then
                        If content(1) = True Then
                            My.Forms.Form1.formatTX(True, splitactive)
                            My.Forms.Form1.TCITuning = True

                            ' The tune timer runs only while tuning, and the "tune" false branch
                            ' or a "stop" message stops it.
                            My.Forms.Form1.TimerTCITune.Enabled = True
                            My.Forms.Form1.TimerTCITune.Start()
                        Else
                            My.Forms.Form1.formatTX(False, splitactive)
                            My.Forms.Form1.TCITuning = False ' set we now are no longer tunring
                            My.Forms.Form1.TimerTCITune.Stop()
                            ' After tuning, the button returns to enabled only if a "start"
                            ' without a later "stop" left TCIPowerOn true.
                            If My.Forms.Form1.TCIPowerOn = True Then ' did we come back from TX?
                                My.Forms.Form1.setTuneButtonState(True) 'turn tune button back to enabled
                            Else
                                My.Forms.Form1.setTuneButtonState(False)
                            End If
                        End If
                    End If

                Case "modulation"
                    If content(0) = recnr Then
                        My.Forms.Form1.ModeA.Text = UCase(content(1))
                    End If

            End Select

        End If
    End Sub


End Module
