<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The assembly attribute above runs tests one at a time. They all share Ui.Main and files in the
''' working folder, such as tuner.csv.
''' </summary>
Public Class StartAndLookupTests

    <Fact>
    Sub StartLoadsTheCsvAndCreatesTheIni()
        ' The start message returned contains "Version".
        Dim message = Ui.StartProgram()
        Assert.Contains("Version", message)
        Ui.Run(Sub()
                   Assert.True(Ui.Main.csvloaded)
                   ' The default CSV holds seven rows.
                   Assert.Equal(7, Ui.Main.dt.Rows.Count)
                   Assert.Contains("ATU4", Ui.Main.devicesList)
                   Assert.Equal(Application.ProductVersion, helper.INI_ReadValueFromFile("General", "Version", "", Ui.Main.inifile))
                   Assert.Equal("Check settings - no connection configured", Ui.Main.LabelConnStatus.Text)
               End Sub)
    End Sub

    <Fact>
    Sub BrokenCsvMakesLoadCsvDataFail()
        Ui.StartProgram()
        Try
            ' The row has two of the five columns, which makes LoadCSVData return False.
            File.WriteAllText("tuner.csv", "Device,Frequency,Tune,Load,Inductance" & vbLf & "ATU1,14074" & vbLf)
            Assert.False(Ui.Run(Function() Ui.Main.LoadCSVData()))
        Finally
            ' Restores the default CSV and loads it again, so later tests see the seven rows.
            File.WriteAllText("tuner.csv", Ui.DefaultCsv)
            Ui.Run(Sub() Ui.Main.LoadCSVData())
        End Try
    End Sub

    <Fact>
    Sub LookupShowsClosestRowOfEachDeviceWithinRange()
        Ui.StartProgram()
        Ui.Run(Sub()
                   Dim f = Ui.Main
                   f.useClosest = ""
                   ' freqOld = 1 makes 14074 count as a move; a lookup at an unchanged frequency
                   ' does nothing.
                   f.freqOld = 1
                   f.FilterData(14074)
                   Assert.Equal("ATU1", f.foundArr(0, 0))
                   ' Column 5 of foundArr holds "exact" for an exact hit, and column 4 holds the
                   ' row's frequency.
                   Assert.Equal("exact", f.foundArr(0, 5))
                   Assert.Equal("exact match", f.LabelMatch.Text)
                   Assert.Equal("12", f.FoundTune.Text)
                   Assert.Equal("ATU2", f.FoundDevice2.Text)
                   Assert.Equal("14080", f.foundArr(1, 4))
                   Assert.Equal("( found 14,080 )", f.LabelMatch2.Text)
                   Assert.Equal("ATU3", f.FoundDevice3.Text)
               End Sub)
    End Sub
End Class
