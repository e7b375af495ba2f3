Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Management
Imports System.Security.Cryptography

Module helper
    ''' <summary>
    ''' Make a string valid to use in tags in INI-file, MainModule
    ''' </summary>
    Public Function ToValidXmlTag(input As String) As String
        ' Replace all invalid characters
        Dim result = input.Trim()
        result = Text.RegularExpressions.Regex.Replace(result, "[^\w\-]", "_")

        ' If the first character is a digit, prefix an underscore
        If Char.IsDigit(result(0)) Then result = "_" & result

        Return result
    End Function

    ''' <summary>
    ''' Check if the INI-file exists
    ''' </summary>
    Public Sub checkINIExists(inifile)
        ' Migration only runs when the file is missing, so later registry changes are never picked
        ' up.
        If Not File.Exists(inifile) Then
            'Copy settings from registry
            migrateSettings(inifile)
        End If
    End Sub


    ''' <summary>
    ''' See http://msdn.microsoft.com/en-us/library/ms943451.aspx
    ''' </summary>
    ''' <param name="strSection">eg. "General"</param>
    ''' <param name="strKey">Keyname, eg. "Debug"</param>
    ''' <param name="strDefault">Defaultvalue if there is no value for the keystring, MainModule</param>
    ''' <returns>Value of the keystring</returns>
    Private Declare Function GetPrivateProfileString Lib "kernel32.dll" _
    Alias "GetPrivateProfileStringA" ( _
    ByVal lpApplicationName As String, ByVal lpKeyName As String, _
    ByVal lpDefault As String, ByVal lpReturnedString As String, _
    ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Public Function INI_ReadValueFromFile(
        ByVal strSection As String, ByVal strKey As String, _
        ByVal strDefault As String, ByVal strFile As String) As String
        ' The API writes into this string in place, so it must be pre-filled to the buffer length
        ' passed as nSize.
        Dim strTemp As String = Space(1024)
        Dim nLength As Integer = GetPrivateProfileString(strSection, strKey, _
        strDefault, strTemp, strTemp.Length, strFile)
        ' The return value is the count of characters copied, without the terminator. Values
        ' longer than the 1024-character buffer come back cut to 1023 characters.
        INI_ReadValueFromFile = strTemp.Substring(0, nLength)
    End Function

    ''' <summary>
    ''' Write a keyvalue to INIfile
    ''' </summary>
    ''' <param name="strSection">eg. "General"</param>
    ''' <param name="strKey">Keyname, eg. "Debug"</param>
    ''' <param name="strValue">Value of the keystring</param>
    ''' <param name="strFile">Name of the inifile</param>
    ''' <returns>True if successfull, false otherwise</returns>
    Private Declare Function WritePrivateProfileString Lib "kernel32.dll" _
    Alias "WritePrivateProfileStringA" (
    ByVal lpApplicationName As String, ByVal lpKeyName As String, _
    ByVal lpString As String, ByVal lpFileName As String) As Integer
    Public Function INI_WriteValueToFile(
        ByVal strSection As String, ByVal strKey As String, _
        ByVal strValue As String, ByVal strFile As String) As Boolean
        Dim result As Integer =
        WritePrivateProfileString(strSection, strKey, strValue, strFile)
        ' The API returns nonzero on success and zero on failure.
        If 0 <> result Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' If there is no INIFile, then create one with settings from the registry
    ''' (Converting, will be executed only once).
    ''' </summary>
    Public Sub migrateSettings(inifile)
        Try

            ' Writing this first creates the INI file. After that, checkINIExists never calls
            ' migrateSettings again, even if a later step throws into the empty Catch.
            INI_WriteValueToFile("General", "Version", Application.ProductVersion,
                                 inifile)


            'Copy settings to INIFile
            Dim optType As String = GetSetting("TunerReminder", "Connection", "Type", "")
            ' The registry names TCIaddress and TCIport are kept unchanged as INI key names.
            ' Missing registry values are written as empty strings.
            Dim optUDPAddress As String = GetSetting("TunerReminder", "Connection", "TCIaddress", "")
            Dim optUDPPort As String = GetSetting("TunerReminder", "Connection", "TCIport", "")
            Dim optTciReceiver As String = GetSetting("TunerReminder", "Connection", "TCIReceiver", "")
            Dim optOmniRigNr As String = GetSetting("TunerReminder", "Connection", "OmniRigNr", "")

            Dim optOnTop As String = GetSetting("TunerReminder", "Misc", "OnTop", "")
            Dim optUseVFO As String = GetSetting("TunerReminder", "Connection", "UseVFOFreq", "")

            Dim optLblTune As String = GetSetting("TunerReminder", "Misc", "LblTune", "")
            Dim optLblLoad As String = GetSetting("TunerReminder", "Misc", "LblLoad", "")
            Dim optLblInd As String = GetSetting("TunerReminder", "Misc", "LblInd", "")
            Dim optLblDevice1 As String = GetSetting("TunerReminder", "Misc", "LblDevice1", "")
            Dim optShowThirdDevice As String = GetSetting("TunerReminder", "Misc", "ShowThirdDevice", "")

            Dim optHeight As String = GetSetting("TunerReminder", "Geometry", "Height", "")
            Dim optLeft As String = GetSetting("TunerReminder", "Geometry", "Left", "")
            Dim optTop As String = GetSetting("TunerReminder", "Geometry", "Top", "")
            Dim optWidth As String = GetSetting("TunerReminder", "Geometry", "Width", "")
            Dim optWinState As String = GetSetting("TunerReminder", "Geometry", "WindowState", "")

            INI_WriteValueToFile("Connection", "Type", optType, inifile)
            INI_WriteValueToFile("Connection", "TCIaddress", optUDPAddress, inifile)
            INI_WriteValueToFile("Connection", "TCIport", optUDPPort, inifile)
            INI_WriteValueToFile("Connection", "TCIReceiver", optTciReceiver, inifile)
            INI_WriteValueToFile("Connection", "OmniRigNr", optOmniRigNr, inifile)
            INI_WriteValueToFile("Connection", "UseVFOFreq", optUseVFO, inifile)

            INI_WriteValueToFile("Misc", "OnTop", optOnTop, inifile)
            INI_WriteValueToFile("Misc", "LblTune", optLblTune, inifile)
            INI_WriteValueToFile("Misc", "LblLoad", optLblLoad, inifile)
            INI_WriteValueToFile("Misc", "LblInd", optLblInd, inifile)
            INI_WriteValueToFile("Misc", "LblDevice1", optLblDevice1, inifile)
            INI_WriteValueToFile("Misc", "ShowThirdDevice", optShowThirdDevice, inifile)

            ' Registry section "Geometry" is written to INI section "Geometry-Form1".
            INI_WriteValueToFile("Geometry-Form1", "Height", optHeight, inifile)
            INI_WriteValueToFile("Geometry-Form1", "Left", optLeft, inifile)
            INI_WriteValueToFile("Geometry-Form1", "Top", optTop, inifile)
            INI_WriteValueToFile("Geometry-Form1", "Width", optWidth, inifile)
            INI_WriteValueToFile("Geometry-Form1", "WindowState", optWinState, inifile)


        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Write a debug-txt to a debug-file. If no debugfile is opened,
    ''' then open a new one.
    ''' </summary>
    Private debugfile As String
    Private fs As FileStream
    Private debugAbort As Boolean = False
    Public Sub writeDebug(ByVal txt As String)

        'Return if not in debug-mode
        If Form1.debugLog = False Then Exit Sub

        Try
            If debugAbort Then Exit Sub

            'On first call, create new debug-file
            If Not Directory.Exists(Application.StartupPath) Then
                Throw New Exception("Folder '" & Application.StartupPath & "' does not exist!")
            End If
            ' The file name is set only on the first call, so each run writes to one file named
            ' after its start time (ddMMyyyy_HHmmss).
            If debugfile = "" Then

                Dim timestamp As String = DateTime.Now.ToString("ddMMyyyy_HHmmss")
                Dim startupPath As String = Application.StartupPath
                If startupPath = "" Then startupPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                debugfile = startupPath & "\TunerReminder_" & timestamp & ".log"
                ' File number 1 stays open for the rest of the run, and Print below writes to it.
                ' No other FileOpen may use number 1.
                FileOpen(1, debugfile, OpenMode.Output, OpenAccess.Write,
                    OpenShare.Shared)

            End If

            'Compile message
            Dim timestamp1 As String = DateTime.Now.ToString("dd.MM.yyyy HH:mm:ss")
            ' Lines end with LF only, not CR LF.
            Dim Msg As String = timestamp1 & ": " & txt & vbLf

            ' write a line of text to the file

            Print(1, Msg)

        Catch ex As Exception
            MsgBox("Error writing debug-file. Exception:" & ex.Message)
            ' After the first failure, every later call returns at once, so the message box is
            ' shown only once.
            debugAbort = True
        End Try
    End Sub


    ''' <summary>
    ''' Check if an instance of the program is already running from the same
    ''' directory (comparing full pathnames)
    ''' </summary>
    Public Sub checkRunningInstance()
        Dim myProcess As Process
        Dim foundFile As String

        Dim myProcID As Double = Process.GetCurrentProcess().Id 'Check procid in task-manager
        Dim myProcess2() As Process = Process.GetProcesses()
        Dim thisFileName As String = Application.ExecutablePath

        Try

            writeDebug("Process-check: checking if an instance of the program is already running from the same directory")
            For Each myProcess In myProcess2

                'Only analyze TunerReminder-processes
                If InStr(myProcess.ProcessName.ToLower, "tunerreminder") > 0 Then

                    ' Matching is a case-insensitive substring test on the process name, so this
                    ' process itself matches too.
                    writeDebug("Process-check: We found a running instance")

                    'Get the commandline of the process
                    Using searcher As New ManagementObjectSearcher("SELECT CommandLine FROM Win32_Process WHERE ProcessId = " & myProcess.Id)
                        For Each obj As ManagementObject In searcher.Get()
                            Dim pid As Double = myProcess.Id
                            ' Quotes are stripped so a quoted path can equal ExecutablePath. A
                            ' command line that carries arguments does not match.
                            foundFile = Replace(CStr(obj("CommandLine")), """", "")

                            ' The current process is skipped by its Id. Both Ids are held as
                            ' Double so they compare directly.
                            If pid <> myProcID Then 'Exclude this instance of the process
                                writeDebug("Process-check: found ProcID=" & pid & " this ProcID=" & myProcID)

                                'Check if filename is equal
                                If Trim(LCase(foundFile)) = Trim(LCase(thisFileName)) Then
                                    'Another instance of the same file is already running, so exit this instance
                                    SplashScreen2.Visible = False
                                    writeDebug("Process-check: found file=" & foundFile & " thisfile=" & thisFileName)
                                    MsgBox("An instance of " & Form1.appname & " is already running from this directory. Exiting now!")
                                    writeDebug("Process-check: An instance of " & Form1.appname & " is already running from this directory. Exiting now!")
                                    ' The tray icon is hidden before exiting so it does not stay
                                    ' in the notification area.
                                    Form1.tray.Visible = False
                                    ' Application.Exit does not stop the calling code. Exit Sub
                                    ' returns to the caller, which keeps running until the message
                                    ' loop ends.
                                    Application.Exit()
                                    Exit Sub
                                End If
                            End If
                        Next
                    End Using

                End If
            Next
        Catch ex As Exception
            writeDebug("ERROR: check running processes. Ex=" & ex.Message)
            writeDebug("ERROR: check running processes ex=" & ex.StackTrace)
        End Try
    End Sub


    ''' <summary>
    ''' Check if string is a valid ipaddress
    ''' </summary>
    Public Function IsIPAddressValid(addrString As String) As Boolean

        Try
            Dim addr1 As String() = addrString.Split(".")
            If addr1.Length <> 4 Then
                Return False
            End If
            For Each rank In addr1
                Dim i As Integer = 1
                If Not Integer.TryParse(rank, i) Then
                    Return False
                End If
                ' The part is a String here and is converted to a number for the comparison.
                If rank > 255 Or rank < 0 Then Return False
            Next

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function isValidPort(portStr) As Boolean
        Try
            Dim tstVal As Integer = 0
            ' Only a whole number from 1 to 65535 is accepted, e.g. "7300" but not "1.5" or "0".
            If Integer.TryParse(portStr, tstVal) = False OrElse tstVal < 1 OrElse tstVal > 65535 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Display a msg in a panel
    ''' </summary>
    ''' <param name="txt">Text to be displayed</param>
    Public Sub showMsg(txt)
        Form1.lblMsg.Text = txt
        ' The countdown text starts at 3. The timer is started only after the panel is placed and
        ' shown.
        Form1.lblCountDown.Text = 3
        Form1.pnlMsg.Location = New Point(4, 27)
        Form1.pnlMsg.Visible = True
        Form1.pnlMsg.BringToFront()
        Form1.TimerCloseMsg.Start()

    End Sub

    Public Sub EnterDonationKey()
        ' Request callsign
        Dim paramvalue As String = InputBox("Please enter your callsign:", "Callsign")

        ' An empty callsign returns before the key is asked for, and nothing is written to the INI
        ' file.
        If String.IsNullOrWhiteSpace(paramvalue) Then
            MessageBox.Show("Callsign cannot be empty. Please try again.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Request key
        Dim paramkey As String = InputBox("Please enter or paste key:", "Key")

        'Check key
        If String.IsNullOrWhiteSpace(paramkey) Then
            MessageBox.Show("Key cannot be empty. Please try again.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' validate key
        Dim generatedKey As String = GenerateKey(paramvalue, Application.ProductName)

        If paramkey <> generatedKey Then
            MsgBox("Sorry the entered key is not valid!")
            ' All three values are cleared and KeyValid is set to "0" before re-initialising, so
            ' CheckDonationKey shows the donate button again.
            INI_WriteValueToFile("General", "KeyValue", "", Form1.inifile)
            INI_WriteValueToFile("General", "KeyCallsign", "", Form1.inifile)
            INI_WriteValueToFile("General", "KeyValid", "0", Form1.inifile)

            'Key is not ok, so restart application
            SplashScreen2.Close()
            Form1.InitApplication()
            Exit Sub
        Else
            MsgBox("Key is valid. Donate-Button will be hidden! Thank you very much! 73 de Max, N0CALL")
            INI_WriteValueToFile("General", "KeyValue", paramkey, Form1.inifile)
            INI_WriteValueToFile("General", "KeyCallsign", paramvalue, Form1.inifile)
            INI_WriteValueToFile("General", "KeyValid", "1", Form1.inifile)

            'Key is ok, so restart application
            SplashScreen2.Close()
            ' restartTCI is cleared before stopAllConnections is called. The invalid-key branch
            ' does neither.
            Form1.restartTCI = False : Form1.stopAllConnections()
            Form1.InitApplication()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' MultiTUI: Generates an key from a given callsign that matches a given applicationname
    ''' </summary>
    Public Function GenerateKey(callsign As String, applicationName As String) As String
        Dim secretSalt As String = "SECRET_SALT_PLACEHOLDER"

        ' Only the callsign is upper-cased, so the callsign's case does not matter. A change to
        ' Application.ProductName or to the salt makes every stored key fail.
        Dim rawKey As String = $"{callsign.ToUpper()}|{applicationName}|{secretSalt}"

        Using sha As SHA256 = SHA256.Create()
            Dim bytes = System.Text.Encoding.UTF8.GetBytes(rawKey)
            Dim hash = sha.ComputeHash(bytes)

            ' The key is the first 8 hex digits, i.e. the first 4 bytes of the SHA-256 hash, in
            ' upper case. The comparison against it is case-sensitive.
            Dim key = BitConverter.ToString(hash).Replace("-", "").Substring(0, 8).ToUpper()
            Return key
        End Using
    End Function


    ''' <summary>
    ''' MultiTUI: Check if an entered donation key matches the application
    ''' </summary>
    Public Sub CheckDonationKey()
        ' execute validation
        If INI_ReadValueFromFile("General", "KeyValid", "", Form1.inifile) = "1" Then
            ' Retrieve parameters from INI
            Dim paramvalue As String = INI_ReadValueFromFile("General", "KeyCallsign", "", Form1.inifile)
            ' The stored key is recomputed from the stored callsign on every check, so an edited
            ' callsign or a new product name resets the key below.
            Dim paramkey As String = INI_ReadValueFromFile("General", "KeyValue", "", Form1.inifile)
            Dim generatedKey As String = GenerateKey(paramvalue, Application.ProductName)

            ' On a mismatch, all three stored values are reset together, so a partial key is never
            ' left behind.
            If paramkey <> generatedKey Then
                'Reset key values
                INI_WriteValueToFile("General", "KeyValue", "", Form1.inifile)
                INI_WriteValueToFile("General", "KeyCallsign", "", Form1.inifile)
                INI_WriteValueToFile("General", "KeyValid", "0", Form1.inifile)

                'Show original donate button
                Form1.pbDonate.Visible = True
                Form1.lblCallsign.Visible = False
            Else
                Form1.lblCallsign.Visible = True
                Form1.lblCallsign.Text = paramvalue.ToUpper

                'Hide original donate button
                Form1.pbDonate.Visible = False

            End If
        Else
            ' Any KeyValid other than "1", including a missing entry, shows the donate button.
            Form1.pbDonate.Visible = True
            Form1.lblCallsign.Visible = False
        End If

    End Sub


End Module
