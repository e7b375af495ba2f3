' Reads the INI settings that drive the main form, connects to the rig and shows its state, and
' looks up tuner settings for a frequency. InitApplication lays the form out for two or three
' device panels and copies caption texts onto this form and TunerValues. It then starts either
' OmniRig or TCI, the UDP sender and Timer1. OmniRig events are marshalled to the UI thread with
' Invoke and land in ShowRigStatus and ShowRigParams, which refresh the mode, frequency, split and
' TX displays and leave the lookup frequency in filterfreq. LoadCSVData fills the table behind bs
' from tuner.csv, and FilterData narrows bs around a frequency and hands up to three nearest rows,
' one per device, to writeFoundInfoNew.
Imports System.IO
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions


Partial Public Class Form1
    Inherits Form

    Public Sub InitApplication()

        ' When coming back from setup, the shared state is reset first so the settings below are
        ' read onto a clean slate.
        If fromSetup = True Then
            ResetVariables()
        End If


        ' commState starts True here and is set False further down only when no connection type is
        ' configured.
        commState = True
        ' Every on/off flag read this way is on only for the exact value "1"; any other value,
        ' including the empty default, leaves it off.
        If INI_ReadValueFromFile("Misc", "Debug", "", inifile) = "1" Then
            debugLog = True
            writeDebug("Form1: InitApplication() Start Debug")
            writeDebug("Form1: InitApplication() Version: " & Application.ProductVersion)
        End If


        If INI_ReadValueFromFile("Misc", "AllowDecimals", "", inifile) = "1" Then
            AllowDecimals = True
        Else
            AllowDecimals = False
        End If

        If INI_ReadValueFromFile("Connection", "UseVFOFreq", "", inifile) = "1" Then
            useVFOFreq = True
        Else
            useVFOFreq = False

        End If
        ' A blank caption setting falls back to a built-in default, so the labels never end up
        ' empty.
        lblTune = INI_ReadValueFromFile("Misc", "LblTune", "", inifile)
        If lblTune = "" Then lblTune = "Tune"
        lblLoad = INI_ReadValueFromFile("Misc", "LblLoad", "", inifile)
        If lblLoad = "" Then lblLoad = "Load"
        lblInd = INI_ReadValueFromFile("Misc", "LblInd", "", inifile)
        If lblInd = "" Then lblInd = "Ind."
        lblDevice = INI_ReadValueFromFile("Misc", "LblDevice1", "", inifile)
        If lblDevice = "" Then lblDevice = "Device"
        lblDevice2 = INI_ReadValueFromFile("Misc", "LblDevice2", "", inifile)
        If lblDevice2 = "" Then lblDevice2 = "Device"
        lblDevice3 = INI_ReadValueFromFile("Misc", "LblDevice3", "", inifile)
        If lblDevice3 = "" Then lblDevice3 = "Device"

        ' The raw string is kept in showthirddevice; only "1" shows the third panel.
        showthirddevice = INI_ReadValueFromFile("Misc", "ShowThirdDevice", "", inifile)

        If showthirddevice = "1" Then
            PanelThirdDevice.Visible = True
            ' Size, MaximumSize and MinimumSize all get the same value, which fixes the form size;
            ' the three-device layout is 50 pixels taller than the two-device one (305 against
            ' 255).
            Me.Size = New Size(283, 305)
            Me.MaximumSize = New Size(283, 305)
            Me.MinimumSize = New Size(283, 305)
            ' The status row is placed 5 pixels under the lowest visible panel. For example, a
            ' panel with Top 180 and Height 60 puts the status labels at 245, the tune and UDP
            ' buttons at 260, and the donate image and callsign at 262.
            Dim third As Int16 = PanelThirdDevice.Height + PanelThirdDevice.Top + 5
            LabelConnStatus.Top = third
            LabelSearching.Top = third
            LblTuneButton.Top = third + 15
            lblUDPOut.Top = third + 15
            pbDonate.Top = third + 17
            lblCallsign.Top = third + 17
            writeDebug("Form1: InitApplication() show third device: true")
        Else
            Me.Size = New Size(283, 255)
            Me.MaximumSize = New Size(283, 255)
            Me.MinimumSize = New Size(283, 255)
            PanelThirdDevice.Visible = False
            Dim second As Int16 = PanelSecondDevice.Height + PanelSecondDevice.Top + 5
            LabelConnStatus.Top = second
            LabelSearching.Top = second
            LblTuneButton.Top = second + 15
            lblUDPOut.Top = second + 15
            pbDonate.Top = second + 17
            lblCallsign.Top = second + 17
            writeDebug("Form1: InitApplication() show third device: false")
        End If

        writeDebug("Form1: InitApplication() setting labels for tune, load, inductance and device")
        LabelTune1.Text = lblTune
        LabelTune2.Text = lblTune
        LabelTune3.Text = lblTune

        ' TunerValues gets the same captions as this form, but only the first device name.
        TunerValues.LabelTune.Text = lblTune

        LabelLoad1.Text = lblLoad
        LabelLoad2.Text = lblLoad
        LabelLoad3.Text = lblLoad

        TunerValues.LabelLoad.Text = lblLoad
        LabelInd1.Text = lblInd
        LabelInd2.Text = lblInd
        LabelInd3.Text = lblInd
        TunerValues.LabelInd.Text = lblInd

        LabelDevice1.Text = lblDevice
        LabelDevice2.Text = lblDevice2
        LabelDevice3.Text = lblDevice3
        TunerValues.LabelDevice.Text = lblDevice

        ' The region clips the label to a rounded rectangle sized from its current Width and
        ' Height, so a later size change would not reshape it.
        With LblTuneButton
            .Padding = New Padding(5, 2, 5, 4)
            .Region = System.Drawing.Region.FromHrgn(CreateRoundRectRgn(2, 2,
            .Width - 2, .Height - 2, 5, 1))
        End With
        With lblUDPOut
            .Padding = New Padding(5, 2, 5, 4)
            .Region = System.Drawing.Region.FromHrgn(CreateRoundRectRgn(2, 2,
            .Width - 2, .Height - 2, 5, 1))
        End With

        ' Kept as text; FilterData compares it with "1" to choose the wider search window.
        useClosest = INI_ReadValueFromFile("Misc", "UseClosest", "", inifile)
        writeDebug("Form1: InitApplication() use closest match: " & useClosest)

        Dim CommTypeSettings As String = INI_ReadValueFromFile("Connection", "Type", "", inifile)
        writeDebug("Form1: InitApplication() read connection type: " & CommTypeSettings)
        ' An empty type clears commState and falls through to the "Check settings" message in the
        ' Else branch below.
        If CommTypeSettings = "" Then commState = False
        commType = CommTypeSettings

        If commType = "OmniRig" Then
            Dim ORNrs As String = INI_ReadValueFromFile("Connection", "OmniRigNr", "", inifile)
            ' A missing rig number defaults to rig 1; otherwise the INI text is converted to the
            ' number that OmniRig events are matched against.
            If ORNrs = "" Then OurRigNo = 1 Else OurRigNo = ORNrs
            StartOmniRig()

        ElseIf commType = "TCI" Then

            ' When restartTCI is False this branch does nothing, so no connection attempt is made
            ' and the watchdog is not started here.
            If restartTCI = True Then

                recnrStr = INI_ReadValueFromFile("Connection", "TCIReceiver", "", inifile)
                writeDebug("Form1: InitApplication() TCI receiver nr: " & recnrStr)
                ' Receiver setting "2" maps to 1, and any other value, including empty, maps to 0.
                If recnrStr = "2" Then
                    TCIReceiver = 1
                Else
                    TCIReceiver = 0
                End If
                TCIPowerOn = False
                writeDebug("Form1: InitApplication() attempt to connect to TCI...")
                connectToTCI()
                writeDebug("Form1: InitApplication() startListener() start ListenerWatchDog (TCI)")
                ListenerWatchDog.Start()
                LblTuneButton.Visible = True

            End If

        Else
            writeConnStatus(True, "Check settings - no connection configured", "")
        End If
        ' Starting freqOld at 1 instead of 0 makes the first FilterData call run a search rather
        ' than only record the frequency and return.
        freqOld = 1

        ' The UDP label shows green text when output is on and dim gray when it is off, with a
        ' tooltip that points to setup.
        If INI_ReadValueFromFile("Connection", "UDP", "", inifile) = "1" Then
            StartUDPSender()
            lblUDPOut.BackColor = Color.Black
            lblUDPOut.ForeColor = Color.LimeGreen
        Else
            StopUDPSender()
            lblUDPOut.BackColor = Color.Black
            lblUDPOut.ForeColor = Color.DimGray
            ToolTipUDP.SetToolTip(lblUDPOut, "UDP-Output not enabled in setup." + vbCrLf + "Click to open setup")
            ToolTipUDP.OwnerDraw = True
            ' RemoveHandler before AddHandler keeps exactly one Draw handler attached when
            ' InitApplication runs again, because removing a handler that is not attached does
            ' nothing.
            RemoveHandler ToolTipUDP.Draw, AddressOf OnToolTipDraw
            AddHandler ToolTipUDP.Draw, AddressOf OnToolTipDraw
        End If

        CheckDonationKey()

        Timer1.Start()

        If INI_ReadValueFromFile("Misc", "OnTop", "", inifile) = "1" Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If

        Me.MenuStrip1.Renderer = New MyRenderer

    End Sub

    Private Sub CloseMe()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Setting the WithEvents field OmniRigEngine to Nothing also detaches its Handles methods, so
    ''' no more status or parameter events reach this form.
    ''' </summary>
    Private Sub StopOmniRig()
        Rig = Nothing
        OmniRigEngine = Nothing
        commState = False
    End Sub

    ''' <summary>
    ''' Without an engine only commState is cleared. A number other than 1 or 2 updates OurRigNo but
    ''' keeps the previous Rig object, and both displays are refreshed either way.
    ''' </summary>
    Private Sub SelectRig(NewRigNo As Integer)
        If OmniRigEngine Is Nothing Then
            commState = False
            Exit Sub
        End If
        OurRigNo = NewRigNo
        Select Case NewRigNo
            Case 1
                Rig = OmniRigEngine.Rig1
            Case 2
                Rig = OmniRigEngine.Rig2
        End Select
        ShowRigStatus()
        ShowRigParams()
    End Sub

    ''' <summary>
    ''' Events for other rig numbers are ignored. Invoke runs ShowRigStatus on the form's UI thread
    ''' and waits for it to finish.
    ''' </summary>
    Private Sub OmniRigEngine_StatusChange(RigNumber As Long) Handles OmniRigEngine.StatusChange
        If RigNumber = OurRigNo Then
            Me.Invoke(New ShowRigStatusDelegate(AddressOf ShowRigStatus))
        End If
    End Sub

    ''' <summary>
    ''' The Params bitmask is not examined; any change on our rig redraws every parameter.
    ''' </summary>
    Private Sub OmniRigEngine_ParamsChange(RigNumber As Long, Params As Long) Handles OmniRigEngine.ParamsChange
        If RigNumber = OurRigNo Then
            Me.Invoke(New ShowRigParamsDelegate(AddressOf ShowRigParams))
        End If
    End Sub

    ''' <summary>
    ''' Without a Rig object only commState is cleared. Status texts containing "not configured" or
    ''' "Port is not available" pass True as the first argument, the same value InitApplication uses
    ''' for its "Check settings" message; all other statuses pass False.
    ''' </summary>
    Private Sub ShowRigStatus()
        If Rig Is Nothing Then
            commState = False
            Exit Sub
        End If
        RigStatus.Text = Rig.StatusStr
        If InStr(Rig.StatusStr, "not configured") > 0 Then

            writeConnStatus(True, Rig.StatusStr & " (" & Rig.RigType & ")", "OmniRig")

        ElseIf InStr(Rig.StatusStr, "Port is not available") > 0 Then
            writeConnStatus(True, Rig.StatusStr & " (" & Rig.RigType & ")", "OmniRig")

        Else
            writeConnStatus(False, Rig.StatusStr & " (" & Rig.RigType & ")", "OmniRig")


        End If

    End Sub

    ''' <summary>
    ''' Split on makes VFO B the highlighted side (bold label, border on PanelB, A dimmed) and split
    ''' off does the reverse. Only the split-off branch resets the RX indicators; ShowRigParams sets
    ''' them again right after calling this.
    ''' </summary>
    Public Sub formatSplit(splitOn As Boolean)
        If splitOn Then
            isSplit = True
            LabelSplit.BackColor = Color.Red
            LabelSplit.ForeColor = Color.White
            TXIndB.ForeColor = Color.Black
            TXIndB.BackColor = Color.Red

            TXIndA.ForeColor = Color.Black
            TXIndA.BackColor = Color.DarkRed

            VFOBFreqLbl.ForeColor = Color.Aqua ' Color.Aquamarine
            TXFreqLbl.ForeColor = Color.CadetBlue

            VFOLabel.Font = New Font(VFOLabel.Font, FontStyle.Regular)
            VFOBLbl.Font = New Font(VFOBLbl.Font, FontStyle.Bold)
            VFOLabel.ForeColor = Color.CadetBlue ' dim
            VFOBLbl.ForeColor = Color.Aquamarine

            PanelB.BorderStyle = BorderStyle.FixedSingle
            PanelA.BorderStyle = BorderStyle.None

            ModeA.ForeColor = Color.CadetBlue
        Else
            isSplit = False
            LabelSplit.BackColor = Color.Gray
            LabelSplit.ForeColor = Color.Black

            RXIndB.ForeColor = Color.Gray
            RXIndB.BackColor = Color.DarkGreen

            RXIndA.ForeColor = Color.White
            RXIndA.BackColor = Color.Green

            TXIndB.ForeColor = Color.Black
            TXIndB.BackColor = Color.DarkRed

            TXIndA.ForeColor = Color.Black
            TXIndA.BackColor = Color.Red

            VFOBFreqLbl.ForeColor = Color.CadetBlue
            TXFreqLbl.ForeColor = Color.Aqua

            VFOLabel.Font = New Font(VFOLabel.Font, FontStyle.Bold)
            VFOBLbl.Font = New Font(VFOBLbl.Font, FontStyle.Regular)
            VFOLabel.ForeColor = Color.Aquamarine
            VFOBLbl.ForeColor = Color.CadetBlue

            PanelA.BorderStyle = BorderStyle.FixedSingle
            PanelB.BorderStyle = BorderStyle.None

            ModeA.ForeColor = Color.Aquamarine
        End If
    End Sub

    ''' <summary>
    ''' Red marks the transmitting side: VFO B when split, VFO A otherwise. On receive both sides
    ''' are repainted, because an earlier TX call may have turned either one red.
    ''' </summary>
    Public Sub formatTX(txon As Boolean, splitOn As Boolean)


        If txon Then
            If splitOn Then
                VFOBLbl.ForeColor = Color.Red
                VFOBFreqLbl.ForeColor = Color.Red
                TXIndB.ForeColor = Color.White
                TXIndB.BackColor = Color.Red
            Else
                VFOLabel.ForeColor = Color.Red
                TXFreqLbl.ForeColor = Color.Red
                TXIndA.ForeColor = Color.White
                TXIndA.BackColor = Color.Red
            End If
        Else
            If splitOn Then
                VFOBLbl.ForeColor = Color.Aquamarine
                VFOBFreqLbl.ForeColor = Color.Aquamarine
                VFOLabel.ForeColor = Color.CadetBlue
                TXFreqLbl.ForeColor = Color.CadetBlue
                TXIndB.ForeColor = Color.Black
                TXIndB.BackColor = Color.Red
                TXIndA.ForeColor = Color.Black
                TXIndA.BackColor = Color.DarkRed
            Else
                VFOLabel.ForeColor = Color.Aquamarine
                VFOBLbl.ForeColor = Color.CadetBlue
                TXFreqLbl.ForeColor = Color.Aquamarine
                VFOBFreqLbl.ForeColor = Color.CadetBlue
                TXIndB.ForeColor = Color.Black
                TXIndB.BackColor = Color.DarkRed
                TXIndA.ForeColor = Color.Black
                TXIndA.BackColor = Color.Red
            End If
        End If

    End Sub

    Private Sub ShowRigParams()
        If Rig Is Nothing Then
            LblOmniRig.Text = "Omnirig"
            commState = False
            Exit Sub
        End If

        ' A mode not listed here leaves ModeA showing the previous mode; both CW sidebands show as
        ' "CW" and both digital sidebands as "Data".
        If Rig.Mode = OmniRig.RigParamX.PM_SSB_U Then
            ModeA.Text = "USB"
        ElseIf Rig.Mode = OmniRig.RigParamX.PM_SSB_L Then
            ModeA.Text = "LSB"
        ElseIf Rig.Mode = OmniRig.RigParamX.PM_FM Then
            ModeA.Text = "FM"
        ElseIf Rig.Mode = OmniRig.RigParamX.PM_CW_L Or Rig.Mode = OmniRig.RigParamX.PM_CW_U Then
            ModeA.Text = "CW"
        ElseIf Rig.Mode = OmniRig.RigParamX.PM_DIG_L Or Rig.Mode = OmniRig.RigParamX.PM_DIG_U Then
            ModeA.Text = "Data"
        ElseIf Rig.Mode = OmniRig.RigParamX.PM_AM Then
            ModeA.Text = "AM"
        End If

        ' A receive frequency of zero shows the "Omnirig" placeholder. Otherwise the value is
        ' divided by 1000 and shown unformatted, e.g. 3705500 becomes 3705.5.
        If Rig.GetRxFrequency = 0 Then
            LblOmniRig.Text = "Omnirig"
        Else
            LblOmniRig.Text = Rig.GetRxFrequency() / 1000
        End If
        ' "#,##0" rounds to a whole number with group separators, e.g. 14074000 / 1000 shows as
        ' 14,074 (separator depends on culture).
        VFOBFreqLbl.Text = String.Format("{0:#,##0}", (Rig.FreqB / 1000))
        TXFreqLbl.Text = String.Format("{0:#,##0}", (Rig.FreqA / 1000))

        If Rig.Split = OmniRig.RigParamX.PM_SPLITON Then
            formatSplit(True)
        Else
            formatSplit(False)
        End If

        'hack??
        If Rig.FreqB = Rig.GetRxFrequency Then

            RXIndA.ForeColor = Color.Gray
            RXIndA.BackColor = Color.DarkGreen

            RXIndB.ForeColor = Color.White
            RXIndB.BackColor = Color.Green
        Else

            RXIndB.ForeColor = Color.Gray
            RXIndB.BackColor = Color.DarkGreen

            RXIndA.ForeColor = Color.White
            RXIndA.BackColor = Color.Green
        End If

        Dim filterfreqtmp As Double
        ' With useVFOFreq the lookup frequency comes straight from a VFO, B when split and A
        ' otherwise; without it the rig's transmit frequency is used. The value is divided by 1000
        ' and may have a fraction.
        If useVFOFreq Then
            If Rig.Split = OmniRig.RigParamX.PM_SPLITON Then
                filterfreqtmp = Rig.FreqB / 1000
            Else
                filterfreqtmp = Rig.FreqA / 1000
            End If
        Else
            filterfreqtmp = Rig.GetTxFrequency / 1000
        End If


        ' Called after formatSplit so the TX colors overwrite the split colors for the same
        ' labels.
        If Rig.Tx = OmniRig.RigParamX.PM_TX Then

            formatTX(True, Rig.Split = OmniRig.RigParamX.PM_SPLITON)

        Else
            formatTX(False, Rig.Split = OmniRig.RigParamX.PM_SPLITON)

        End If
        rawfreqTX.Text = Rig.GetTxFrequency
        rawfreqRX.Text = Rig.GetRxFrequency
        rawfreqa.Text = Rig.FreqA
        rawfreqb.Text = Rig.FreqB


        ' filterfreq is written only after all display updates, from the value chosen above.
        filterfreq = filterfreqtmp

    End Sub
    Private Sub load_Click(sender As Object, e As EventArgs) Handles load.Click

        If Not LoadCSVData() Then MsgBox("There is a problem with the tuner.csv. Please check the file in the application directory")
    End Sub

    ''' <summary>
    ''' Returns False only when an exception occurs, such as a line with fewer than five fields; a
    ''' missing tuner.csv still returns True and leaves the grid's data source unchanged.
    ''' </summary>
    Public Function LoadCSVData() As Boolean
        LoadCSVData = True
        Try
            Dim strFilePath As String = ""
            Dim celt() As String
            Dim strCurrentDir As String = Environment.CurrentDirectory

            ' The old filter is removed so the reloaded data is not shown through a stale
            ' frequency window.
            bs.RemoveFilter()

            dt = New DataTable("Tuner")
            dt.Columns.Add("Device")
            dt.Columns.Add("Frequency")
            dt.Columns.Add("Tune")
            dt.Columns.Add("Load")
            dt.Columns.Add("Inductance")

            strFilePath = strCurrentDir & "\tuner.csv"
            ' rowCnt skips the first line as a header. Fields are split on every comma, and
            ' anything after the fifth field is ignored.
            Dim rowCnt As Integer = 0
            If System.IO.File.Exists(strFilePath) Then
                For Each line As String In System.IO.File.ReadAllLines(strFilePath)
                    If rowCnt <> 0 Then
                        celt = Split(line, ",")
                        dt.Rows.Add(celt(0), celt(1), celt(2), celt(3), celt(4))
                        ' devicesList is not cleared on reload; the Contains check keeps each
                        ' device name once, and names dropped from the file stay in the list.
                        If Not devicesList.Contains(celt(0)) Then
                            devicesList.Add(celt(0))
                        End If
                    End If
                    rowCnt = rowCnt + 1
                Next

                bs.DataSource = dt
                DataGridView1.DataSource = bs
            End If
        Catch ex As Exception
            LoadCSVData = False
        End Try
    End Function

    Private Sub clear_Click(sender As Object, e As EventArgs) Handles clear.Click

        bs.RemoveFilter()

    End Sub

    Private Sub filter_Click(sender As Object, e As EventArgs) Handles filter.Click

        ' Fixed test window: rows strictly between 3700 and 3731, with the match count shown in a
        ' message box.
        Dim result As String = "Frequency < " & 3731 & " AND " & "Frequency > " & 3700

        bs.Filter = result
        MsgBox(bs.Count)

    End Sub


    Public Sub FilterData(ByVal newfreq As Integer)


        ' A stored frequency of 0 only records the new value and returns without searching.
        If freqOld = 0 Then
            freqOld = newfreq
            Exit Sub
        End If

        Dim delta As Long
        ' Both branches skip only when delta is 0 and search on any other change. For example, old
        ' 3705 and new 3705 returns; old 3705 and new 3704 gives delta 1 and searches.
        delta = freqOld - newfreq
        If delta < 0 Then
            If delta > -1 Then Exit Sub
            freqOld = newfreq
        ElseIf delta >= 0 Then
            If delta < 1 Then Exit Sub
            freqOld = newfreq
        End If

        Flash()

        Dim range As Long

        ' The window is newfreq plus or minus range, with exclusive bounds. For example, 3705 with
        ' useClosest off gives 3685 < Frequency < 3725.
        If useClosest = "1" Then
            range = 100 '0.1Mhz
        Else
            range = 20 '0.02Mhz
        End If

        Dim tmpLower As Long
        Dim tmpUpper As Long

        tmpUpper = newfreq + range
        tmpLower = newfreq - range

        ' Clearing foundArr leaves unfilled slots as Nothing, so writeFoundInfoNew gets an
        ' all-empty array when no row matches.
        Array.Clear(foundArr, 0, foundArr.Length)

        Dim result As String = "Frequency < " & tmpUpper & " AND " & "Frequency > " & tmpLower
        bs.Filter = result

        If bs.Count = 0 Then
            writeFoundInfoNew(foundArr)
        Else

            'selection check
            Dim dta As New DataTable()
            ' The column order here (device, tune, load, inductance, frequency) fixes foundArr
            ' slots 0 to 4, and slot 5 holds the "exact" marker.
            dta.Columns.Add("device")
            dta.Columns.Add("tune")
            dta.Columns.Add("load")
            dta.Columns.Add("inductance")
            dta.Columns.Add("frequency")
            dta.Columns.Add("diff", GetType(Integer))

            ' Each matching row is read by moving bs.Position, which leaves the binding source on
            ' the last matching row. diff is the absolute distance from newfreq.
            For i As Integer = 0 To bs.Count - 1 Step 1
                bs.Position = i

                Dim dvc As String = bs.Current("device")
                Dim frq As String = bs.Current("frequency")
                Dim tun As String = bs.Current("tune")
                Dim lod As String = bs.Current("load")
                Dim ind As String = bs.Current("inductance")

                Dim difference As Integer

                difference = CInt(frq) - newfreq
                If difference < 0 Then difference = (difference) * -1

                dta.Rows.Add(dvc, tun, lod, ind, frq, difference)


            Next

            Dim view As DataView = dta.DefaultView
            ' After sorting by ascending diff, row 0 is the closest entry of any device.
            view.Sort = "diff ASC"

            foundArr(0, 0) = view(0)(0).ToString
            foundArr(0, 1) = view(0)(1).ToString
            foundArr(0, 2) = view(0)(2).ToString
            foundArr(0, 3) = view(0)(3).ToString
            foundArr(0, 4) = view(0)(4).ToString
            ' "exact" marks a row whose frequency equals the requested one.
            If view(0)(4).ToString = newfreq Then foundArr(0, 5) = "exact" Else foundArr(0, 5) = ""

            Dim foundDevice As String = view(0)(0).ToString
            ' Later slots exclude devices already chosen, so each slot is a different device;
            ' quotes are doubled to keep the filter literal valid. For example, at 3703 with A at
            ' 3700, A at 3702 and B at 3710, slot 0 is A at 3702, slot 1 is B at 3710, and slot 2
            ' stays empty.
            dta.DefaultView.RowFilter = "device <> '" + foundDevice.Replace("'", "''") + "'"
            view = dta.DefaultView
            view.Sort = "diff ASC"

            If view.Count > 0 Then
                foundArr(1, 0) = view(0)(0).ToString
                foundArr(1, 1) = view(0)(1).ToString
                foundArr(1, 2) = view(0)(2).ToString
                foundArr(1, 3) = view(0)(3).ToString
                foundArr(1, 4) = view(0)(4).ToString
                If view(0)(4).ToString = newfreq Then foundArr(1, 5) = "exact" Else foundArr(1, 5) = ""

                Dim foundDevice2 As String = view(0)(0).ToString
                dta.DefaultView.RowFilter = "device <> '" + foundDevice.Replace("'", "''") + "' AND device <> '" + foundDevice2.Replace("'", "''") + "'"
                view = dta.DefaultView
                view.Sort = "diff ASC"

                If view.Count > 0 Then
                    foundArr(2, 0) = view(0)(0).ToString
                    foundArr(2, 1) = view(0)(1).ToString
                    foundArr(2, 2) = view(0)(2).ToString
                    foundArr(2, 3) = view(0)(3).ToString
                    foundArr(2, 4) = view(0)(4).ToString
                    If view(0)(4).ToString = newfreq Then foundArr(2, 5) = "exact" Else foundArr(2, 5) = ""

                End If

            End If

            writeFoundInfoNew(foundArr)

        End If

    End Sub


    ''' <summary>
    ''' Shows the yellow "searching ..." label for a moment without blocking the UI thread.
    ''' </summary>
    Private Async Sub Flash()
        LabelSearching.Visible = True
        LabelSearching.BringToFront()
        ' Await hands the UI thread back while waiting. If Flash runs again within 300 ms, the
        ' first call still hides the label, so the second flash can be shorter.
        Await Task.Delay(300)
        LabelSearching.Visible = False
    End Sub

End Class
