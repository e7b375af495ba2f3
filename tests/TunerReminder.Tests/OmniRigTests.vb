''' <summary>
''' The OmniRig link and the OmniRig split toggle. The program makes stubs/OmniRig's
''' engine itself (INI Connection/Type=OmniRig); the test drives the rig it selected.
''' </summary>
Public Class OmniRigTests
    ''' <summary>
    ''' Reaches Form1's private fields and its private click handler by reflection.
    ''' </summary>
    Private Const Flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>The engine that StartOmniRig made (on a pool thread), once Form1 has selected a rig (its private Rig).</summary>
    Private Shared Function Engine() As Global.OmniRig.OmniRigX
        ' The engine is made on a pool thread, so the test waits up to 5000 ms for the private Rig
        ' to be set. It then reads _OmniRigEngine on the UI thread.
        Assert.True(Ui.WaitFor(Function() GetType(Form1).GetField("Rig", Flags).GetValue(Ui.Main) IsNot Nothing, 5000))
        Return Ui.Run(Function() CType(GetType(Form1).GetField("_OmniRigEngine", Flags).GetValue(Ui.Main), Global.OmniRig.OmniRigX))
    End Function

    Private Shared Function Omni(rigNo As String, useVfo As String) As String()
        ' INI seeds in "Section/Key=Value" form; an empty useVfo stores UseVFOFreq as empty.
        Return {"Connection/Type=OmniRig", "Connection/OmniRigNr=" & rigNo, "Connection/UseVFOFreq=" & useVfo}
    End Function

    <Fact>
    Sub RigChangesReachTheLabelsAndTheLookup()
        Ui.WithIni(Sub()
                       Dim rig = Engine().Rig1
                       ' Clears the device label, so the wait at 400 can only pass after a new
                       ' lookup fills it.
                       Ui.Run(Sub() Ui.Main.FoundDevice.Text = "")
                       ' each change raises ParamsChange here, off the UI thread, as OmniRig does
                       rig.Mode = Global.OmniRig.RigParamX.PM_SSB_L
                       ' 14074000 Hz arrives as 14074 kHz, shown as "14,074" and used as the
                       ' lookup frequency.
                       rig.FreqA = 14074000
                       Ui.Run(Sub()
                                  Assert.Equal("OmniRig: On-line (Stand-in)", Ui.Main.LabelConnStatus.Text)
                                  Assert.Equal("LSB", Ui.Main.ModeA.Text)
                                  Assert.Equal("14,074", Ui.Main.TXFreqLbl.Text)
                                  Assert.Equal(14074, Ui.Main.filterfreq)
                              End Sub)
                       ' The lookup result may come after the labels, so the test waits up to 5000
                       ' ms.
                       Assert.True(Ui.WaitFor(Function() Ui.Main.FoundDevice.Text = "ATU1" AndAlso Ui.Main.LabelMatch.Text = "exact match", 5000))
                   End Sub, Omni("1", ""))
    End Sub

    <Fact>
    Sub SplitFollowsVfoBOrTheTxFrequencyAndOnlyTheChosenRigCounts()
        ' Runs the same checks with UseVFOFreq on and off. Both expect 14100 while split is on, so
        ' split follows VFO B either way.
        For Each useVfo In {"1", ""}
            Ui.WithIni(Sub()
                           Dim eng = Engine(), rig = eng.Rig2
                           ' Rig 2 was chosen, so a change on Rig 1 must leave rawfreqa at "0".
                           eng.Rig1.FreqA = 7074000
                           Ui.Run(Sub() Assert.Equal("0", Ui.Main.rawfreqa.Text))
                           rig.FreqA = 14074000
                           rig.FreqB = 14100000
                           rig.Split = Global.OmniRig.RigParamX.PM_SPLITON
                           rig.Tx = Global.OmniRig.RigParamX.PM_TX
                           Ui.Run(Sub()
                                      ' With split on and transmitting, the lookup uses VFO B,
                                      ' 14100000 Hz giving 14100 kHz.
                                      Assert.Equal(14100, Ui.Main.filterfreq)
                                      Assert.Equal("14,100", Ui.Main.VFOBFreqLbl.Text)
                                      Assert.Equal(Drawing.Color.Red, Ui.Main.LabelSplit.BackColor)
                                      Assert.Equal(Drawing.Color.Red, Ui.Main.VFOBFreqLbl.ForeColor)
                                  End Sub)
                           rig.Split = Global.OmniRig.RigParamX.PM_SPLITOFF
                           Ui.Run(Sub()
                                      ' With split off, the lookup goes back to VFO A's 14074 kHz.
                                      Assert.Equal(14074, Ui.Main.filterfreq)
                                      Assert.Equal(Drawing.Color.Gray, Ui.Main.LabelSplit.BackColor)
                                      Assert.Equal(Drawing.Color.Red, Ui.Main.TXFreqLbl.ForeColor)
                                  End Sub)
                       End Sub, Omni("2", useVfo))
        Next
    End Sub

    <Fact>
    Sub ClickOnTheSplitLabelTogglesTheRigsSplit()
        Ui.WithIni(Sub()
                       Dim rig = Engine().Rig1
                       rig.FreqA = 14074000
                       rig.FreqB = 14100000
                       Dim click = GetType(Form1).GetMethod("LabelSplit_Click", Flags)
                       Ui.Run(Sub()
                                  click.Invoke(Ui.Main, {Ui.Main.LabelSplit, EventArgs.Empty})
                                  ' The first click switches the rig's split on and leaves FreqB
                                  ' as it was.
                                  Assert.Equal(Global.OmniRig.RigParamX.PM_SPLITON, rig.Split)
                                  Assert.Equal(14100000, rig.FreqB)
                                  Assert.Equal(Drawing.Color.Red, Ui.Main.LabelSplit.BackColor)
                                  click.Invoke(Ui.Main, {Ui.Main.LabelSplit, EventArgs.Empty})
                                  ' The second click switches split off again and keeps FreqA.
                                  Assert.Equal(Global.OmniRig.RigParamX.PM_SPLITOFF, rig.Split)
                                  Assert.Equal(14074000, rig.FreqA)
                                  Assert.Equal(Drawing.Color.Gray, Ui.Main.LabelSplit.BackColor)
                              End Sub)
                   End Sub, Omni("1", "1"))
    End Sub
End Class
