''' <summary>The lookup: the rules of FilterData.</summary>
Public Class LookupRulesTests

    ''' <summary>Looks freq up after a move (on the UI thread) and returns the rows found, as "ATU2 14080 exact|ATU1 14074|".</summary>
    Friend Shared Function Lookup(freq As Integer, closest As String) As String
        Dim f = Ui.Main
        f.useClosest = closest
        f.freqOld = 1
        f.FilterData(freq)
        Return String.Join("|", Enumerable.Range(0, 3).Select(Function(i) Trim(f.foundArr(i, 0) & " " & f.foundArr(i, 4) & " " & f.foundArr(i, 5))))
    End Function

    <Fact>
    Sub RangeIs20kHzOr100kHzWithClosestBoundsExclusiveThreeDevicesAtMost()
        Ui.StartProgram()
        Ui.Run(Sub()
                   ' nothing within 20 kHz (and a lookup after No match still works)
                   Assert.Equal("||", Lookup(14160, ""))
                   Assert.Equal("No match", Ui.Main.LabelMatch.Text)
                   Assert.Equal("- - -", Ui.Main.FoundDevice.Text)
                   Assert.Equal("- - -", Ui.Main.FoundDevice2.Text)
                   ' 14060 and 14100 lie on the 20 kHz bounds of 14080; ATU2's closer row wins
                   Assert.Equal("ATU2 14080 exact|ATU1 14074|", Lookup(14080, ""))
                   ' 14060 lies on the 100 kHz bound of 14160
                   Assert.Equal("ATU1 14200|ATU4 14100|ATU2 14080", Lookup(14160, "1"))
                   ' four devices in range: the three closest
                   Assert.Equal("ATU2 14080|ATU1 14074|ATU4 14100", Lookup(14085, "1"))
                   Assert.Equal("( found 14,100 )", Ui.Main.LabelMatch3.Text)
               End Sub)
    End Sub

    <Fact>
    Sub NoLookupWhenTheFrequencyHasNotMoved()
        Ui.StartProgram()
        Ui.Run(Sub()
                   Lookup(14074, "")
                   Ui.Main.LabelMatch.Text = "kept"
                   Ui.Main.FilterData(14074)
                   Assert.Equal("kept", Ui.Main.LabelMatch.Text)
                   Ui.Main.FilterData(14075)
                   Assert.Equal("( found 14,074 )", Ui.Main.LabelMatch.Text)
               End Sub)
    End Sub
End Class
