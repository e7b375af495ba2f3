''' <summary>
''' The INI as the program uses it: window position, On top, the donation key (refusal only: no
''' key is made) and the debug log.
''' </summary>
Public Class IniWindowKeyTests

    ''' <summary>A value from Form1's INI ("missing" when absent); on the UI thread.</summary>
    Private Shared Function Ini(section As String, ParamArray keys As String()) As String
        ' Each key is read with INI_ReadValueFromFile in turn and the values are joined with "|",
        ' so three keys give three fields, for example "0||" when KeyValid is "0" and the other
        ' two are empty. An absent key reads as "missing" rather than as an empty string, which
        ' lets the asserts tell an absent key from an empty one.
        Return String.Join("|", keys.Select(Function(k) helper.INI_ReadValueFromFile(section, k, "missing", Ui.Main.inifile)))
    End Function

    <Fact>
    Sub IniGivesTheDefaultForAMissingKeyRewritesKeysAndAddsSections()
        ' Uses its own file in the work folder, not Form1's INI, and deletes it first so that the
        ' first read finds no file at all.
        Dim ini = Ui.WorkDir & "\rw.ini"
        Directory.CreateDirectory(Ui.WorkDir)
        File.Delete(Path.Combine(Ui.WorkDir, "rw.ini"))
        ' With no file yet, the read returns the default passed in.
        Assert.Equal("dflt", helper.INI_ReadValueFromFile("Misc", "OnTop", "dflt", ini))
        ' The first write creates both the file and the Misc section, and reports success.
        Assert.True(helper.INI_WriteValueToFile("Misc", "OnTop", "1", ini))
        helper.INI_WriteValueToFile("Misc", "LblTune", "Tune", ini)
        helper.INI_WriteValueToFile("misc", "ONTOP", "", ini)
        helper.INI_WriteValueToFile("Connection", "Type", "OmniRig", ini)
        ' A key written with an empty value reads back as "", not as the default, so writing ""
        ' does not remove the key.
        Assert.Equal("", helper.INI_ReadValueFromFile("Misc", "OnTop", "dflt", ini))
        ' Section and key names are matched regardless of letter case when reading.
        Assert.Equal("Tune", helper.INI_ReadValueFromFile("MISC", "lbltune", "dflt", ini))
        Assert.Equal("OmniRig", helper.INI_ReadValueFromFile("Connection", "Type", "dflt", ini))
        ' A missing key in a section that does exist still gives the default.
        Assert.Equal("dflt", helper.INI_ReadValueFromFile("Connection", "UDP", "dflt", ini))
        ' Checks the raw file rather than the reader: exactly one line starts with "ontop" in any
        ' case, so the case-changed write replaced the line.
        Assert.Single(File.ReadAllLines(Path.Combine(Ui.WorkDir, "rw.ini")).Where(Function(l) l.ToLower().StartsWith("ontop")))
    End Sub

    <Fact>
    Sub FirstStartCopiesTheRegistrySettingsIntoTheNewIni()
        ' A fresh file name, deleted first, so checkINIExists sees a first start.
        Dim ini = Path.Combine(Ui.WorkDir, "first.ini")
        Directory.CreateDirectory(Ui.WorkDir)
        File.Delete(ini)
        Dim read = Function(s As String, k As String) helper.INI_ReadValueFromFile(s, k, "missing", ini)
        ' SaveSetting stores these under the "TunerReminder" application name, which is where the
        ' first start reads the earlier settings from.
        SaveSetting("TunerReminder", "Connection", "Type", "OmniRig")
        SaveSetting("TunerReminder", "Connection", "TCIport", "50001")
        SaveSetting("TunerReminder", "Misc", "LblTune", "Tn")
        SaveSetting("TunerReminder", "Geometry", "Left", "77")
        Try
            helper.checkINIExists(ini)
            ' TCIaddress was never saved, yet it reads "" and not "missing", so the key is written
            ' even without a stored value. The registry's Geometry section ends up under
            ' "Geometry-Form1".
            Assert.Equal({Application.ProductVersion, "OmniRig", "50001", "", "Tn", "77"},
                         {read("General", "Version"), read("Connection", "Type"), read("Connection", "TCIport"), read("Connection", "TCIaddress"),
                          read("Misc", "LblTune"), read("Geometry-Form1", "Left")})
            ' an INI that is there already is left as it is
            SaveSetting("TunerReminder", "Connection", "Type", "TCI")
            ' The registry now says TCI, but the file already exists, so nothing is copied again
            ' and Type stays OmniRig.
            helper.checkINIExists(ini)
            Assert.Equal("OmniRig", read("Connection", "Type"))
        Finally
            ' DeleteSetting with only the application name removes all of its sections, so later
            ' tests find no stored registry settings.
            DeleteSetting("TunerReminder")
        End Try
    End Sub

    <Fact>
    Sub PositionSavedOnCloseIsRestoredAtStart()
        Ui.WithIni(Sub()
                       Ui.Run(Sub()
                                  Dim f = Ui.Main
                                  Dim was = f.Bounds
                                  f.Location = New Drawing.Point(123, 77)
                                  ' Calls the private close handler by reflection, so the position
                                  ' is saved without actually closing the main form.
                                  GetType(Form1).GetMethod("Form1_FormClosed", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, New FormClosedEventArgs(CloseReason.UserClosing)})
                                  ' WindowState "0" is the normal state; Left and Top come from
                                  ' the move just made, and the size is unchanged.
                                  Assert.Equal("0|123|77|" & was.Width & "|" & was.Height, Ini("Geometry-Form1", "WindowState", "Left", "Top", "Width", "Height"))
                                  ' Moves the window away first, so the restore below can be seen
                                  ' to work.
                                  f.Location = New Drawing.Point(5, 5)
                                  f.RestorePosition(f, f.appname)
                                  Assert.Equal(New Drawing.Rectangle(123, 77, was.Width, was.Height), f.Bounds)
                                  ' Puts the window back, so later tests start from the same
                                  ' bounds.
                                  f.Bounds = was
                              End Sub)
                   End Sub)
    End Sub

    <Fact>
    Sub OnTopIsToggledSavedAndReadAtStart()
        Ui.WithIni(Sub()
                       Ui.Run(Sub()
                                  Assert.False(Ui.Main.TopMost)
                                  Ui.Main.ToolStripMenuItemOnTop.PerformClick()
                                  ' Switching On top on saves "1".
                                  Assert.Equal("1", Ini("Misc", "OnTop"))
                              End Sub)
                       Ui.Restart()
                       Ui.Run(Sub()
                                  ' After the restart, the stored "1" makes the window top-most.
                                  Assert.True(Ui.Main.TopMost)
                                  Ui.Main.ToolStripMenuItemOnTop.PerformClick()
                                  Assert.False(Ui.Main.TopMost)
                                  ' Switching it off saves an empty value, not "0".
                                  Assert.Equal("", Ini("Misc", "OnTop"))
                              End Sub)
                   End Sub)
    End Sub

    <Fact>
    Sub EnterKeyRefusesAnEmptyCallsignAndAWrongKey()
        Ui.WithIni(Sub()
                       Dim about = Ui.Run(Function()
                                              Ui.Main.AboutToolStripMenuItem.PerformClick()
                                              Return Global.TunerReminder.My.MyProject.Forms.SplashScreen2
                                          End Function)
                       ' Post rather than Run: the click opens a modal input box that blocks the
                       ' UI thread. AnswerInputBox then answers it from this thread and returns
                       ' its prompt.
                       Ui.Post(Sub() about.btnEnterKey.PerformClick())
                       Assert.Equal("Please enter your callsign:", Ui.AnswerInputBox(""))
                       Assert.Equal("Callsign cannot be empty. Please try again.", Ui.CloseMessageBox())
                       ' After the empty callsign, KeyValid is still absent and the seeded
                       ' callsign "OLD" is kept, so the refusal wrote nothing.
                       Ui.Run(Sub() Assert.Equal("missing|OLD", Ini("General", "KeyValid", "KeyCallsign")))
                       Ui.Post(Sub() about.btnEnterKey.PerformClick())
                       Assert.Equal("Please enter your callsign:", Ui.AnswerInputBox("N0CALL"))
                       Assert.Equal("Please enter or paste key:", Ui.AnswerInputBox("WRONGKEY"))
                       Assert.Equal("Sorry the entered key is not valid!", Ui.CloseMessageBox())
                       ' After a wrong key the About window closes itself, which can happen a
                       ' moment later, so the test waits for it.
                       Assert.True(Ui.WaitFor(Function() Not about.Visible))
                       Ui.Run(Sub()
                                  ' A wrong key clears all three key entries, KeyValid becoming
                                  ' "0", and the donate button stays visible.
                                  Assert.Equal("0||", Ini("General", "KeyValid", "KeyCallsign", "KeyValue"))
                                  Assert.True(Ui.Main.pbDonate.Visible)
                              End Sub)
                   End Sub, "General/KeyCallsign=OLD")
    End Sub

    <Fact>
    Sub AStoredWrongKeyIsResetAtStartAndTheDonateButtonShown()
        Ui.WithIni(Sub()
                       Ui.Run(Sub()
                                  For Each kv In {"KeyValid=1", "KeyCallsign=N0CALL", "KeyValue=WRONGKEY"}
                                      ' Each "Key=Value" pair is split at "=" and written into
                                      ' Form1's INI, storing a key marked valid that cannot pass
                                      ' the check.
                                      helper.INI_WriteValueToFile("General", kv.Split("="c)(0), kv.Split("="c)(1), Ui.Main.inifile)
                                  Next
                                  Ui.Main.pbDonate.Visible = False
                                  Ui.Main.lblCallsign.Visible = True
                              End Sub)
                       Ui.Restart()
                       Ui.Run(Sub()
                                  ' At start the stored key is checked again; it fails, so the
                                  ' entries are reset to the same "0||" that a refused entry
                                  ' gives.
                                  Assert.Equal("0||", Ini("General", "KeyValid", "KeyCallsign", "KeyValue"))
                                  Assert.True(Ui.Main.pbDonate.Visible)
                                  Assert.False(Ui.Main.lblCallsign.Visible)
                              End Sub)
                   End Sub)
    End Sub

    <Fact>
    Sub DebugOnWritesTheLogBesideTheProgram()
        ' A GUID makes the marker unique, so this run's log can be told apart from other logs in
        ' the same folder.
        Dim marker = "marker " & Guid.NewGuid().ToString()
        ' Writes once while the seeded Debug=1 is in force.
        Ui.WithIni(Sub() Ui.Run(Sub() helper.writeDebug(marker & " on")), "Misc/Debug=1")
        ' Writes again after WithIni has returned. The assert at 265 shows this second line does
        ' not reach the log.
        Ui.Run(Sub() helper.writeDebug(marker & " off"))
        Dim read = Function(p As String)
                       ' Opens with FileShare.ReadWrite, so reading does not fail while the log is
                       ' still open for writing.
                       Using r As New StreamReader(New FileStream(p, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                           Return r.ReadToEnd()
                       End Using
                   End Function
        ' Logs lie beside the program, in Application.StartupPath. Only the one holding this run's
        ' marker is kept.
        Dim log = Directory.GetFiles(Application.StartupPath, "TunerReminder_*.log").Where(Function(p) read(p).Contains(marker)).ToList()
        Assert.Single(log)
        Dim text = read(log(0))
        ' The log is deleted before the asserts, so it is removed even when one of them fails.
        File.Delete(log(0))
        Assert.Contains("Form1: InitApplication() Start Debug", text)
        Assert.Contains(marker & " on", text)
        Assert.DoesNotContain(marker & " off", text)
    End Sub
End Class
