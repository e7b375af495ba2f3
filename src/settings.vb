''' <summary>
''' Settings dialog that loads connection and display options from Form1's INI file into its
''' controls, checks the user's edits, writes them back and then restarts the main form's
''' connections. On load, restoreSavedValues fills the controls, and Settings_Load then records the
''' TCI-related values in the old* fields. saveMySettings compares the current controls with those
''' records to decide Form1.restartTCI, closes the dialog and calls Form1.stopAllConnections
''' followed by Form1.InitApplication. Both the Save button and the menu item go through
''' saveMySettings. The two connection radio buttons switch which of the TCI and OmniRig group boxes
''' is enabled.
''' </summary>
Public Class settings

    Public OpenLocation As Point
    ''' <summary>
    ''' Set once in Settings_Load, after restoreSavedValues, and read only in saveMySettings. If
    ''' neither option was checked at load, the field stays Nothing, which VB compares as an empty
    ''' string, so picking TCI later counts as a change.
    ''' </summary>
    Private oldCommType As String
    Private oldTCIAddress As String
    Private oldTCIPort As String
    Private oldTCIReceiver As String

    'connection type selection
    Private Sub RbUseTCI_CheckedChanged(sender As Object, e As EventArgs) Handles rbUseTCI.CheckedChanged
        ' The event also fires when the button becomes unchecked, and that case is ignored.
        ' Clearing rbUseOmniRig raises its handler, which then does nothing because it is
        ' unchecked.
        If rbUseTCI.Checked Then
            rbUseOmniRig.Checked = False
            gbTCI.Enabled = True
            gbOmniRig.Enabled = False
        End If
    End Sub

    Private Sub RbUseOmniRig_CheckedChanged(sender As Object, e As EventArgs) Handles rbUseOmniRig.CheckedChanged
        If rbUseOmniRig.Checked Then
            rbUseTCI.Checked = False
            gbTCI.Enabled = False
            gbOmniRig.Enabled = True
        End If
    End Sub

    Private Sub saveMySettings()
        Dim commType As String = ""
        Dim OmniRigNr As String = ""
        Dim onTop As String = ""
        Dim useVfoFreq As String = ""
        ' If both radios were somehow checked, TCI wins because it is tested second.
        If rbUseOmniRig.Checked Then commType = "OmniRig"
        If rbUseTCI.Checked Then commType = "TCI"

        If commType = "" Then
            MessageBox.Show("Please select a connection-type (OmniRig or TCI)")
            Exit Sub
        End If
        ' Address and port are required only for TCI. OmniRig mode saves whatever the boxes hold.
        If commType = "TCI" And (ipaddress.Text = "" Or port.Text = "") Then
            MsgBox("Please enter IP address and port for TCI connection")
            Exit Sub
        End If

        If commType = "TCI" And (rbTCIReceiver1.Checked = False) And (rbTCIReceiver2.Checked = False) Then
            MsgBox("Please select a receiver for TCI")
            Exit Sub
        End If
        Dim receiver As String
        ' Any state other than receiver 1, including neither being checked in OmniRig mode, yields
        ' "2", and that value is still written to the file.
        If rbTCIReceiver1.Checked Then receiver = "1" Else receiver = "2"

        If commType = "OmniRig" And (rbOmniRigNr1.Checked = False) And (rbOmniRigNr2.Checked = False) Then
            MsgBox("Please select the rig number for OmniRig")
            Exit Sub
        End If


        ' As with the receiver, OmniRigNr falls back to "2" whenever rig 1 is not checked, even in
        ' TCI mode.
        If rbOmniRigNr1.Checked Then OmniRigNr = "1" Else OmniRigNr = "2"

        ' Unchecked flags are stored as "0" here and as "" elsewhere. restoreSavedValues tests
        ' only for "1", so both forms read back as unchecked.
        If cbUseVFOFreq.Checked Then useVfoFreq = "1" Else useVfoFreq = "0"




        Dim showThirdDevice As String
        If cbThirdDevice.Checked Then showThirdDevice = "1" Else showThirdDevice = ""
        Dim useTextInductance As String
        If cbUseTextInd.Checked Then useTextInductance = "1" Else useTextInductance = ""
        Dim udpOut As String
        If cbUDPOut.Checked Then udpOut = "1" Else udpOut = ""
        Dim udpOutAddress As String = tbUDPOutAddress.Text
        Dim udpOutPort As String = tbUDPOutPort.Text
        ' The UDP port and address are checked even when cbUDPOut is off, so a bad value in those
        ' boxes blocks the whole save.
        If helper.isValidPort(udpOutPort) = False Then
            MsgBox("Port UDP " & udpOutPort & " is not valid!")
            Exit Sub
        End If
        If helper.IsIPAddressValid(udpOutAddress) = False Then
            MsgBox("IP for UDP " & udpOutAddress & " is not valid!")
            Exit Sub
        End If

        ' TopMost is applied to the main form immediately. onTop keeps its initial "" when the box
        ' is unchecked.
        If cbOnTop.Checked Then
            onTop = "1"
            Form1.TopMost = True
        Else
            Form1.TopMost = False
        End If

        ' Writing starts only after every check has passed, so a failed check leaves the INI file
        ' untouched.
        helper.INI_WriteValueToFile("Connection", "Type", commType, Form1.inifile)
        helper.INI_WriteValueToFile("Connection", "TCIaddress", ipaddress.Text, Form1.inifile)
        helper.INI_WriteValueToFile("Connection", "TCIport", port.Text, Form1.inifile)
        helper.INI_WriteValueToFile("Connection", "TCIReceiver", receiver, Form1.inifile)
        helper.INI_WriteValueToFile("Connection", "OmniRigNr", OmniRigNr, Form1.inifile)
        helper.INI_WriteValueToFile("Connection", "UseVFOFreq", useVfoFreq, Form1.inifile)
        helper.INI_WriteValueToFile("Misc", "OnTop", onTop, Form1.inifile)
        helper.INI_WriteValueToFile("Misc", "LblTune", tbLabelTune.Text, Form1.inifile)
        helper.INI_WriteValueToFile("Misc", "LblLoad", tbLabelLoad.Text, Form1.inifile)
        helper.INI_WriteValueToFile("Misc", "LblInd", tbLabelInd.Text, Form1.inifile)
        helper.INI_WriteValueToFile("Misc", "LblDevice1", tbLabelDevice.Text, Form1.inifile)
        helper.INI_WriteValueToFile("Misc", "LblDevice2", tbLabelDevice2.Text, Form1.inifile)
        helper.INI_WriteValueToFile("Misc", "LblDevice3", tbLabelDevice3.Text, Form1.inifile)
        helper.INI_WriteValueToFile("Misc", "ShowThirdDevice", showThirdDevice, Form1.inifile)
        helper.INI_WriteValueToFile("Misc", "UseTextInd", useTextInductance, Form1.inifile)
        helper.INI_WriteValueToFile("Connection", "UDP", udpOut, Form1.inifile)
        helper.INI_WriteValueToFile("Connection", "UDPaddress", udpOutAddress, Form1.inifile)
        helper.INI_WriteValueToFile("Connection", "UDPport", udpOutPort, Form1.inifile)
        ' AllowDecimals is stored as "1"/"0", while UseClosest and Debug below use "1"/"".
        If cbDecimals.Checked Then
            helper.INI_WriteValueToFile("Misc", "AllowDecimals", "1", Form1.inifile)
        Else
            helper.INI_WriteValueToFile("Misc", "AllowDecimals", "0", Form1.inifile)
        End If


        If cbUseClosest.Checked Then
            helper.INI_WriteValueToFile("Misc", "UseClosest", "1", Form1.inifile)
        Else
            helper.INI_WriteValueToFile("Misc", "UseClosest", "", Form1.inifile)
        End If
        If cbDebug.Checked Then
            helper.INI_WriteValueToFile("Misc", "Debug", "1", Form1.inifile)
        Else
            helper.INI_WriteValueToFile("Misc", "Debug", "", Form1.inifile)
        End If

        ' Reset first, then set by any TCI-relevant difference from the load-time records.
        ' Example: loaded with port 40001 and saved with 40002 gives True. Switching from TCI to
        ' OmniRig does not set it, because only a move into TCI is tested.
        Form1.restartTCI = False
        If ipaddress.Text <> oldTCIAddress Then Form1.restartTCI = True
        If port.Text <> oldTCIPort Then Form1.restartTCI = True
        If rbUseTCI.Checked And oldCommType <> "TCI" Then Form1.restartTCI = True
        If rbTCIReceiver1.Checked And oldTCIReceiver <> "1" Then Form1.restartTCI = True
        If rbTCIReceiver2.Checked And oldTCIReceiver <> "2" Then Form1.restartTCI = True
        ' fromSetup is set before the restart so the main form can tell this reinitialisation
        ' comes from setup. The code keeps running after Close, so the connections restart with
        ' the newly written file.
        Form1.fromSetup = True
        Me.Close()
        Form1.stopAllConnections()
        Form1.InitApplication()

    End Sub

    ''' <summary>
    ''' restoreSavedValues must run before the records below, so they reflect the saved file and not
    ''' the designer defaults.
    ''' </summary>
    Private Sub Settings_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = "Setup for " & Form1.appname & " V " & Application.ProductVersion
        restoreSavedValues()

        If rbUseTCI.Checked Then
            oldCommType = "TCI"
        ElseIf rbUseOmniRig.Checked Then
            oldCommType = "OmniRig"
        End If
        oldTCIAddress = ipaddress.Text
        oldTCIPort = port.Text
        If rbTCIReceiver1.Checked Then
            oldTCIReceiver = "1"
        ElseIf rbTCIReceiver2.Checked Then
            oldTCIReceiver = "2"
        End If

        ' This repeats the radio handlers' enabling. Restoring a radio that was already checked
        ' raises no CheckedChanged event, so without this the group boxes could be left in the
        ' wrong state.
        If rbUseTCI.Checked Then
            gbTCI.Enabled = True
            gbOmniRig.Enabled = False
        End If
        If rbUseOmniRig.Checked Then
            gbOmniRig.Enabled = True
            gbTCI.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Every key defaults to "" when missing and matches a key written by saveMySettings. Only the
    ''' UDP address and port get non-empty fallbacks.
    ''' </summary>
    Private Sub restoreSavedValues()

        Dim commtype As String = helper.INI_ReadValueFromFile("Connection", "Type", "", Form1.inifile)
        Dim tcia As String = helper.INI_ReadValueFromFile("Connection", "TCIaddress", "", Form1.inifile)
        Dim tcip As String = helper.INI_ReadValueFromFile("Connection", "TCIport", "", Form1.inifile)
        Dim tcir As String = helper.INI_ReadValueFromFile("Connection", "TCIReceiver", "", Form1.inifile)
        Dim omnirigN As String = helper.INI_ReadValueFromFile("Connection", "OmniRigNr", "", Form1.inifile)
        Dim usevfo As String = helper.INI_ReadValueFromFile("Connection", "UseVFOFreq", "", Form1.inifile)
        Dim ontop As String = helper.INI_ReadValueFromFile("Misc", "OnTop", "", Form1.inifile)
        Dim lbltune As String = helper.INI_ReadValueFromFile("Misc", "LblTune", "", Form1.inifile)
        Dim lblload As String = helper.INI_ReadValueFromFile("Misc", "LblLoad", "", Form1.inifile)
        Dim lblind As String = helper.INI_ReadValueFromFile("Misc", "LblInd", "", Form1.inifile)
        Dim lbldevice1 As String = helper.INI_ReadValueFromFile("Misc", "LblDevice1", "", Form1.inifile)
        Dim lbldevice2 As String = helper.INI_ReadValueFromFile("Misc", "LblDevice2", "", Form1.inifile)
        Dim lbldevice3 As String = helper.INI_ReadValueFromFile("Misc", "LblDevice3", "", Form1.inifile)
        Dim showThirdDevice As String = helper.INI_ReadValueFromFile("Misc", "ShowThirdDevice", "", Form1.inifile)
        Dim useTextInd As String = helper.INI_ReadValueFromFile("Misc", "UseTextInd", "", Form1.inifile)
        Dim useClosest As String = helper.INI_ReadValueFromFile("Misc", "UseClosest", "", Form1.inifile)
        Dim debug As String = helper.INI_ReadValueFromFile("Misc", "Debug", "", Form1.inifile)
        Dim udpAddress As String = helper.INI_ReadValueFromFile("Connection", "UDPaddress", "", Form1.inifile)
        Dim udpPort As String = helper.INI_ReadValueFromFile("Connection", "UDPport", "", Form1.inifile)
        Dim udp As String = helper.INI_ReadValueFromFile("Connection", "UDP", "", Form1.inifile)
        Dim allowDecimals As String = helper.INI_ReadValueFromFile("Misc", "AllowDecimals", "", Form1.inifile)

        tbLabelTune.Text = lbltune
        tbLabelLoad.Text = lblload
        tbLabelInd.Text = lblind
        tbLabelDevice.Text = lbldevice1
        tbLabelDevice2.Text = lbldevice2
        tbLabelDevice3.Text = lbldevice3

        ' Only the exact text "1" checks the box; anything else, including "0" or a missing key,
        ' unchecks it.
        If allowDecimals = "1" Then cbDecimals.Checked = True Else cbDecimals.Checked = False

        ' In a single-line If, both colon-separated statements belong to the condition. An unknown
        ' or empty Type leaves both radios as they were.
        If commtype = "OmniRig" Then rbUseOmniRig.Checked = True : rbUseTCI.Checked = False
        If commtype = "TCI" Then rbUseOmniRig.Checked = False : rbUseTCI.Checked = True
        ipaddress.Text = tcia
        port.Text = tcip
        ' A value other than "1" or "2" leaves both rig radios untouched, so saveMySettings will
        ' later refuse an OmniRig save until one is picked.
        If omnirigN = "1" Then rbOmniRigNr1.Checked = True : rbOmniRigNr2.Checked = False
        If omnirigN = "2" Then rbOmniRigNr1.Checked = False : rbOmniRigNr2.Checked = True
        ' Same rule for the TCI receiver: only "1" or "2" changes the radios.
        If tcir = "1" Then rbTCIReceiver1.Checked = True : rbTCIReceiver2.Checked = False
        If tcir = "2" Then rbTCIReceiver2.Checked = True : rbTCIReceiver1.Checked = False
        If usevfo = "1" Then cbUseVFOFreq.Checked = True Else cbUseVFOFreq.Checked = False
        If ontop = "1" Then cbOnTop.Checked = True Else cbOnTop.Checked = False
        If showThirdDevice = "1" Then cbThirdDevice.Checked = True Else cbThirdDevice.Checked = False
        If useTextInd = "1" Then cbUseTextInd.Checked = True Else cbUseTextInd.Checked = False
        If useClosest = "1" Then cbUseClosest.Checked = True Else cbUseClosest.Checked = False
        If debug = "1" Then cbDebug.Checked = True Else cbDebug.Checked = False
        If udp = "1" Then cbUDPOut.Checked = True Else cbUDPOut.Checked = False
        If udpAddress = "" Then tbUDPOutAddress.Text = "127.0.0.1" Else tbUDPOutAddress.Text = udpAddress
        If udpPort = "" Then tbUDPOutPort.Text = "9120" Else tbUDPOutPort.Text = udpPort
    End Sub


    ''' <summary>
    ''' The menu item and the button share saveMySettings, so validation, writing and restart behave
    ''' the same from either.
    ''' </summary>
    Private Sub SaveCloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveCloseToolStripMenuItem.Click
        saveMySettings()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        saveMySettings()
    End Sub
End Class
