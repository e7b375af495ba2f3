''' <summary>Add, change and delete tuner values in the TunerValues window; tuner.csv is rewritten.</summary>
Public Class TunerValuesTests

    ''' <summary>Looks freq up and opens TunerValues on the first row, as its edit icon does.</summary>
    Private Shared Function Open(freq As Integer) As TunerValues
        ' Runs as one UI step. Split is turned off so the lookup uses the TX label's frequency,
        ' and the private click handler is invoked by reflection.
        Return Ui.Run(Function()
                          Dim f = Ui.Main
                          f.isSplit = False
                          f.TXFreqLbl.Text = freq
                          LookupRulesTests.Lookup(freq, "")
                          GetType(Form1).GetMethod("PicEditTunerValues_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.PicEditTunerValues, EventArgs.Empty})
                          Return Global.TunerReminder.My.MyProject.Forms.TunerValues
                      End Function)
    End Function

    Private Shared Function Csv() As String
        ' Line endings are turned into LF so the file compares with DefaultCsv whichever ending
        ' the program writes.
        Return File.ReadAllText("tuner.csv").Replace(vbCrLf, vbLf)
    End Function

    ''' <summary>
    ''' Writes DefaultCsv back, closes TunerValues, removes ATU9 and reloads, so the next test
    ''' starts from the seven default rows.
    ''' </summary>
    Private Shared Sub Restore()
        File.WriteAllText("tuner.csv", Ui.DefaultCsv)
        Ui.Run(Sub()
                   Dim tv = Global.TunerReminder.My.MyProject.Forms.TunerValues
                   If tv.Visible Then tv.Close()
                   Ui.Main.devicesList.Remove("ATU9")
                   Ui.Main.LoadCSVData()
               End Sub)
    End Sub

    <Fact>
    Sub NewDeviceAddsARowToTunerCsvAndTheMessageCountsDown()
        Ui.StartProgram()
        Try
            Dim tv = Open(14074)
            Ui.Run(Sub()
                       tv.TunerValDevice.Text = "ATU9"
                       tv.TunerValTuneNew.Value = 17
                       tv.TunerValLoadNew.Value = 27
                       CType(tv.Controls("TunerValIndNew"), NumericUpDown).Value = 2.25D
                       tv.BtnSaveClose.PerformClick()
                       Assert.False(tv.Visible)
                       ' The new device's row is added at the end of the file.
                       Assert.Equal(Ui.DefaultCsv & "ATU9,14074,17,27,2.25" & vbLf, Csv())
                       ' 8 rows: the seven DefaultCsv data rows plus ATU9.
                       Assert.Equal(8, Ui.Main.dt.Rows.Count)
                       Assert.Contains("ATU9", Ui.Main.devicesList)
                       Assert.Equal("Record for 14074 (ATU9) added.", Ui.Main.lblMsg.Text)
                       Assert.Equal("3", Ui.Main.lblCountDown.Text)
                   End Sub)
            ' The countdown starts at "3" and must reach "2" within 2 seconds.
            Assert.True(Ui.WaitFor(Function() Ui.Main.lblCountDown.Text = "2", 2000))
            Assert.True(Ui.WaitFor(Function() Not Ui.Main.pnlMsg.Visible, 5000))
            Ui.Run(Sub() Assert.Equal("0", Ui.Main.lblCountDown.Text))
        Finally
            Restore()
        End Try
    End Sub

    <Fact>
    Sub SameDeviceAndFrequencyUpdatesTheRow()
        Ui.StartProgram()
        Try
            Dim tv = Open(14074)
            Ui.Run(Sub()
                       Assert.Equal("ATU1", tv.TunerValDevice.Text)
                       tv.TunerValTuneNew.Value = 99
                       tv.BtnSaveClose.PerformClick()
                       ' ATU1 already has a row at 14074 with tune 12, so saving changes that row
                       ' in place and adds none.
                       Assert.Equal(Ui.DefaultCsv.Replace("ATU1,14074,12,", "ATU1,14074,99,"), Csv())
                       Assert.Equal("Record for 14074 (ATU1) updated.", Ui.Main.lblMsg.Text)
                   End Sub)
        Finally
            Restore()
        End Try
    End Sub

    <Fact>
    Sub EmptyDeviceAndCommasInDeviceOrTextInductanceAreRefused()
        Try
            ' With Misc/UseTextInd=1, inductance is typed as text, so a comma can reach the check.
            Ui.WithIni(Sub()
                           Dim tv = Open(14074)
                           ' Each case gives the device, the inductance text and the expected
                           ' message. Commas are refused because tuner.csv is comma-separated.
                           For Each c In {({"", "1.5", "Sorry, but we need a device."}),
                                          ({"AT,U9", "1.5", "Sorry, but ',' (commata) are not possible."}),
                                          ({"ATU9", "1,5", "Comma is not allowed in Inductance (CSV restriction)."})}
                               Ui.Run(Sub()
                                          tv.TunerValDevice.Text = c(0)
                                          tv.Controls("TunerValIndNew").Text = c(1)
                                      End Sub)
                               ' Posted, because saving opens a message box that would block Run.
                               ' The window stays open and tuner.csv is unchanged.
                               Ui.Post(Sub() tv.BtnSaveClose.PerformClick())
                               Assert.Equal(c(2), Ui.CloseMessageBox())
                               Ui.Run(Sub() Assert.True(tv.Visible))
                               Assert.Equal(Ui.DefaultCsv, Csv())
                           Next
                           ' where the decimal separator is a comma, a stored 1.5 still shows as 1.5 and saves
                           Ui.Run(Sub() tv.Close())
                           ' (UI steps run in the calling thread's culture)
                           Dim culture = Thread.CurrentThread.CurrentCulture
                           Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                           Try
                               tv = Open(14074)
                               Ui.Run(Sub() Assert.Equal("1.5", tv.Controls("TunerValIndNew").Text))
                               Ui.Post(Sub() tv.BtnSaveClose.PerformClick())
                               ' "" means no message box appeared within 1 second, so the save
                               ' went through.
                               Assert.Equal("", Ui.CloseMessageBox(1000))
                               Assert.True(Ui.WaitFor(Function() Not tv.Visible))
                               Assert.Equal("Record for 14074 (ATU1) updated.", Ui.Run(Function() Ui.Main.lblMsg.Text))
                               Assert.True(Ui.WaitFor(Function() Not Ui.Main.pnlMsg.Visible, 5000))
                           Finally
                               Thread.CurrentThread.CurrentCulture = culture
                           End Try
                       End Sub, "Misc/UseTextInd=1")
        Finally
            Restore()
        End Try
    End Sub

    <Fact>
    Sub DeleteIsOfferedOnlyOnAnExactMatchAndRemovesTheRow()
        Ui.StartProgram()
        Try
            ' No DefaultCsv row has 14070, yet ATU1 is offered; without an exact match, Delete
            ' stays hidden.
            Dim tv = Open(14070)
            Ui.Run(Sub()
                       Assert.Equal("ATU1", tv.TunerValDevice.Text)
                       Assert.False(tv.BtnDelete.Visible)
                       tv.BtnCancel.PerformClick()
                   End Sub)
            tv = Open(14074)
            Ui.Run(Sub()
                       Assert.True(tv.BtnDelete.Visible)
                       tv.BtnDelete.PerformClick()
                       ' Only the ATU1,14074 line is removed.
                       Assert.Equal(Ui.DefaultCsv.Replace("ATU1,14074,12,34,1.5" & vbLf, ""), Csv())
                       Assert.Equal("Record for 14074 (ATU1) deleted.", Ui.Main.lblMsg.Text)
                   End Sub)
        Finally
            Restore()
        End Try
    End Sub
End Class
