''' <summary>The Setup window: it saves the settings after its checks, then restarts the connections.</summary>
Public Class SetupTests

    Private Shared Function Setup() As settings
        ' The default instance from My.Forms, which is the same window the menu item opens.
        Return Global.TunerReminder.My.MyProject.Forms.settings
    End Function

    ''' <summary>Opens Setup from the menu, changes it and presses its save button.</summary>
    Private Shared Sub Save(change As Action(Of settings))
        ' A separate Run, so the window is open before it is changed.
        Ui.Run(Sub() Ui.Main.SettingsToolStripMenuItem.PerformClick())
        Ui.Run(Sub()
                   change(Setup())
                   Setup().btnSave.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Sub SaveWritesEveryKeyAndRestartsTheConnections()
        Ui.WithIni(Sub()
                       Save(Sub(s)
                                s.rbUseOmniRig.Checked = True
                                s.rbOmniRigNr2.Checked = True
                                s.ipaddress.Text = "127.0.0.2"
                                s.port.Text = "40002"
                                s.rbTCIReceiver2.Checked = True
                                s.tbLabelTune.Text = "T"
                                s.tbLabelLoad.Text = "L"
                                s.tbLabelInd.Text = "I"
                                s.tbLabelDevice.Text = "D1"
                                s.tbLabelDevice2.Text = "D2"
                                s.tbLabelDevice3.Text = "D3"
                                ' Every check box is ticked; each one is stored as "1".
                                For Each c In {s.cbUseVFOFreq, s.cbOnTop, s.cbThirdDevice, s.cbUseTextInd, s.cbDecimals, s.cbUseClosest, s.cbDebug, s.cbUDPOut}
                                    c.Checked = True
                                Next
                                s.tbUDPOutPort.Text = "9121"
                            End Sub)
                       Ui.Run(Sub()
                                  Dim f = Ui.Main
                                  Dim keys = {"Connection/Type", "Connection/TCIaddress", "Connection/TCIport", "Connection/TCIReceiver", "Connection/OmniRigNr",
                                              "Connection/UseVFOFreq", "Connection/UDP", "Connection/UDPaddress", "Connection/UDPport", "Misc/OnTop", "Misc/LblTune",
                                              "Misc/LblLoad", "Misc/LblInd", "Misc/LblDevice1", "Misc/LblDevice2", "Misc/LblDevice3", "Misc/ShowThirdDevice",
                                              "Misc/UseTextInd", "Misc/AllowDecimals", "Misc/UseClosest", "Misc/Debug"}
                                  ' Rig number 2 and TCI receiver 2 give "2". UDPaddress was not
                                  ' touched and still reads 127.0.0.1. Each ticked box gives "1".
                                  Assert.Equal("OmniRig|127.0.0.2|40002|2|2|1|1|127.0.0.1|9121|1|T|L|I|D1|D2|D3|1|1|1|1|1",
                                               String.Join("|", keys.Select(Function(k) helper.INI_ReadValueFromFile(k.Split("/"c)(0), k.Split("/"c)(1), "missing", f.inifile))))
                                  ' The label texts reach the main window and also the TunerValues
                                  ' window's LabelTune.
                                  Assert.Equal("T L I D1 D2 D3 T", String.Join(" ", {f.LabelTune1.Text, f.LabelLoad1.Text, f.LabelInd1.Text, f.LabelDevice1.Text,
                                                                                 f.LabelDevice2.Text, f.LabelDevice3.Text, Global.TunerReminder.My.MyProject.Forms.TunerValues.LabelTune.Text}))
                                  Assert.True(f.PanelThirdDevice.Visible AndAlso f.TopMost AndAlso f.AllowDecimals AndAlso f.debugLog AndAlso f.UDPSendActive AndAlso f.useVFOFreq)
                                  ' useClosest is kept as the string "1", not as a Boolean.
                                  Assert.Equal("1", f.useClosest)
                              End Sub)
                       ' The connections restart after the save, so the test waits for the OmniRig
                       ' status.
                       Assert.True(Ui.WaitFor(Function() Ui.Main.LabelConnStatus.Text = "OmniRig: On-line (Stand-in)"))
                   End Sub)
    End Sub

    ''' <summary>Presses save after the change; the check must refuse with the message, write nothing and keep Setup open.</summary>
    Private Shared Sub Refused(change As Action(Of settings), message As String)
        Dim ini = Ui.Run(Function() Ui.Main.inifile)
        ' The whole file text is kept, so any write at all would make the compare at 512 fail.
        Dim before = File.ReadAllText(ini)
        Ui.Run(Sub() change(Setup()))
        ' Post, because the refused save shows a modal message box that would block Run.
        Ui.Post(Sub() Setup().btnSave.PerformClick())
        Assert.Equal(message, Ui.CloseMessageBox())
        Assert.Equal(before, File.ReadAllText(ini))
        Ui.Run(Sub() Assert.True(Setup().Visible))
    End Sub

    <Fact>
    Sub EachCheckRefusesWithItsMessageAndWritesNothing()
        Ui.WithIni(Sub()
                       Ui.Run(Sub() Ui.Main.SettingsToolStripMenuItem.PerformClick())
                       Refused(Sub(s) s.tbLabelTune.Text = "T", "Please select a connection-type (OmniRig or TCI)")
                       ' Choosing TCI while address and port are still empty.
                       Refused(Sub(s) s.rbUseTCI.Checked = True, "Please enter IP address and port for TCI connection")
                       Refused(Sub(s)
                                   s.ipaddress.Text = "127.0.0.1"
                                   s.port.Text = "40001"
                               End Sub, "Please select a receiver for TCI")
                       Refused(Sub(s)
                                   s.rbUseOmniRig.Checked = True
                                   s.rbOmniRigNr1.Checked = False ' Mono checks it when Setup gets the focus
                                   s.rbOmniRigNr2.Checked = False
                               End Sub, "Please select the rig number for OmniRig")
                       Refused(Sub(s)
                                   s.rbOmniRigNr1.Checked = True
                                   ' The UDP port is the next check reached once a rig number is
                                   ' selected.
                                   s.tbUDPOutPort.Text = "x"
                               End Sub, "Port UDP x is not valid!")
                       Refused(Sub(s)
                                   s.tbUDPOutPort.Text = "9120"
                                   s.tbUDPOutAddress.Text = "1.2.3"
                               End Sub, "IP for UDP 1.2.3 is not valid!")
                   End Sub, "Misc/LblTune=Kept")
    End Sub

    <Fact>
    Sub ChangingTciTypeAddressPortOrReceiverSetsRestartTci()
        Ui.WithIni(Sub()
                       ' Saves the change through Setup, then reads Form1's restartTCI flag on the
                       ' UI thread.
                       Dim restarts = Function(change As Action(Of settings))
                                          Save(change)
                                          Return Ui.Run(Function() Ui.Main.restartTCI)
                                      End Function
                       ' The seeds set a TCI address, port and receiver. Each save starts from the
                       ' values the last one stored, so every step changes only one thing.
                       Assert.True(restarts(Sub(s) s.rbUseTCI.Checked = True))
                       ' Changing only a label text leaves restartTCI false.
                       Assert.False(restarts(Sub(s) s.tbLabelTune.Text = "T"))
                       Assert.True(restarts(Sub(s) s.ipaddress.Text = "localhost"))
                       Assert.True(restarts(Sub(s) s.port.Text = "2"))
                       Assert.True(restarts(Sub(s) s.rbTCIReceiver2.Checked = True))
                   End Sub, "Connection/TCIaddress=127.0.0.1", "Connection/TCIport=1", "Connection/TCIReceiver=1")
    End Sub
End Class
