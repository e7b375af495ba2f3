' Builds an XML report of up to three matched tuner records, shows the same records in the form's
' three result panels, and sends the report over UDP when sending is enabled. The caller passes a
' two-dimensional array whose rows 0 to 2 are candidate matches: column 0 holds the device name, 1
' tune, 2 load, 3 inductance, 4 frequency and 5 the match kind. The report and the panels are
' filled in one pass, row by row. Every name in devicesList that was not matched is then added
' with placeholder values. The rest of the file saves the window geometry to the ini file on close
' and handles the tray, menu and button events.
Imports System.IO
Imports System.Xml
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rows are read in fixed order, and row 0 gates the rest: when its name is Nothing, no device
    ''' element is written for any row and all three panels are blanked. XML text collects in the
    ''' StringWriter and is read only after the writer is disposed. The GUI is updated even when UDP
    ''' sending is off; only the send is skipped.
    ''' </summary>
    Private Sub writeFoundInfoNew(arr As Array)
        Dim output As StringWriter = New StringWriter()
        Dim settings As XmlWriterSettings = New XmlWriterSettings()
        settings.Indent = True

        ' Indent only changes layout; the receiver gets the same elements either way.
        Dim writer As XmlWriter = XmlWriter.Create(output, settings)
        Try
            writer.WriteStartDocument()
            writer.WriteStartElement("Devices")
            ' These two header elements come before any device element, so they always appear
            ' first under the root.
            writer.WriteElementString("Sender", "TunerReminder")
            writer.WriteElementString("Author", "Jane Doe, N0CALL")

            ' add devices to list
            Dim devicesFound As New HashSet(Of String)
            ' The names from all three rows are gathered before anything is written. The later
            ' placeholder loop uses them to skip matched devices, and the HashSet removes a name
            ' that appears in more than one row.
            If arr(0, 0) IsNot Nothing Then
                devicesFound.Add(arr(0, 0))
            End If
            If arr(1, 0) IsNot Nothing Then
                devicesFound.Add(arr(1, 0))
            End If
            If arr(2, 0) IsNot Nothing Then
                devicesFound.Add(arr(2, 0))
            End If
            '--------------------------------------------------------------------------------
            ' update LEDs
            PicEditTunerValues.Visible = False
            ' Rows 2 and 3 start with empty match labels and hidden edit icons, so nothing from
            ' the previous call remains if their branches below don't set them again.
            LabelMatch2.Text = ""
            LabelMatch2.ForeColor = Color.GreenYellow
            PicEditTunerValues2.Visible = False
            LabelMatch3.Text = ""
            LabelMatch3.ForeColor = Color.GreenYellow
            PicEditTunerValues3.Visible = False
            '--------------------------------------------------------------------------------
            ' update GUI 
            If arr(0, 0) Is Nothing Then
                ' With no first match, all three panels get "- - -" text and the placeholder loop
                ' alone fills the report.
                LabelMatch.Text = "No match"
                LabelMatch.ForeColor = Color.Coral
                FoundTune.Text = "- - -"
                FoundLoad.Text = "- - -"
                FoundInductance.Text = "- - -"
                FoundDevice.Text = "- - -"
                FoundTune.ForeColor = Color.LawnGreen
                FoundLoad.ForeColor = Color.LawnGreen
                FoundInductance.ForeColor = Color.LawnGreen
                FoundDevice.ForeColor = Color.LawnGreen
                PicEditTunerValues.Visible = False
                LabelMatch2.ForeColor = Color.Coral
                FoundTune2.Text = "- - -"
                FoundLoad2.Text = "- - -"
                FoundInductance2.Text = "- - -"
                FoundDevice2.Text = "- - -"
                FoundTune3.Text = "- - -"
                FoundLoad3.Text = "- - -"
                FoundInductance3.Text = "- - -"
                FoundDevice3.Text = "- - -"
                FoundTune2.ForeColor = Color.LawnGreen
                FoundLoad2.ForeColor = Color.LawnGreen
                FoundInductance2.ForeColor = Color.LawnGreen
                FoundDevice2.ForeColor = Color.LawnGreen
                PicEditTunerValues2.Visible = False
                FoundTune3.ForeColor = Color.LawnGreen
                FoundLoad3.ForeColor = Color.LawnGreen
                FoundInductance3.ForeColor = Color.LawnGreen
                FoundDevice3.ForeColor = Color.LawnGreen
                PicEditTunerValues3.Visible = False
            Else
                ' try to convert to number and format, catch exceptions
                Dim devicefw_load As String
                ' These four strings are reused for rows 2 and 3, and each of those rows assigns
                ' all four before writing.
                Dim devicefw_inductance As String
                Dim devicefw_tune As String
                Dim devicefw_freq As String
                ' For the first row, a value that CDbl can parse is written with three decimals,
                ' for example "2.5" becomes "2.500" (the decimal separator follows the current
                ' culture). A value that fails to parse is written unchanged as text.
                Try
                    Dim valueLoad = CDbl(arr(0, 2))
                    devicefw_load = valueLoad.ToString("F3")
                Catch e As Exception
                    devicefw_load = CStr(arr(0, 2))
                End Try
                Try
                    Dim valueInductance = CDbl(arr(0, 3))
                    devicefw_inductance = valueInductance.ToString("F3")
                Catch e As Exception
                    devicefw_inductance = CStr(arr(0, 3))
                End Try
                Try
                    Dim valueTune = CDbl(arr(0, 1))
                    devicefw_tune = valueTune.ToString("F3")
                Catch e As Exception
                    devicefw_tune = CStr(arr(0, 1))
                End Try
                Try
                    Dim valueFreq = CDbl(arr(0, 4))
                    devicefw_freq = valueFreq.ToString("F3")
                Catch e As Exception
                    devicefw_freq = CStr(arr(0, 4))
                End Try
                ' --------------------------------------------------------------------------------
                writer.WriteStartElement(helper.ToValidXmlTag(arr(0, 0)))
                ' Each device element has Load, Inductance, Tune and Freq children, and each child
                ' holds the same string in both Text and Value. Match then holds a single exact
                ' flag.
                writer.WriteStartElement("Load")
                writer.WriteElementString("Text", devicefw_load)
                writer.WriteElementString("Value", devicefw_load)
                writer.WriteEndElement()
                writer.WriteStartElement("Inductance")
                writer.WriteElementString("Text", devicefw_inductance)
                writer.WriteElementString("Value", devicefw_inductance)
                writer.WriteEndElement()
                writer.WriteStartElement("Tune")
                writer.WriteElementString("Text", devicefw_tune)
                writer.WriteElementString("Value", devicefw_tune)
                writer.WriteEndElement()
                writer.WriteStartElement("Freq")
                writer.WriteElementString("Text", devicefw_freq)
                writer.WriteElementString("Value", devicefw_freq)
                writer.WriteEndElement()
                writer.WriteStartElement("Match")
                ' Only the string "exact" gives True. Any other kind, including Nothing, writes
                ' False, which the writer emits as the text "False".
                If arr(0, 5) = "exact" Then
                    writer.WriteElementString("exact", CStr(True))
                Else
                    writer.WriteElementString("exact", CStr(False))
                End If
                writer.WriteEndElement()
                writer.WriteEndElement() ' device
                '--------------------------------------------------------------------------------
                ' update GUI 
                FoundLoad.Text = arr(0, 2)
                ' The panel shows the raw array values, not the three-decimal strings sent in the
                ' report.
                FoundInductance.Text = arr(0, 3)
                FoundDevice.Text = arr(0, 0)
                FoundTune.Text = arr(0, 1)
                FoundTune.ForeColor = Color.LawnGreen
                FoundLoad.ForeColor = Color.LawnGreen
                FoundInductance.ForeColor = Color.LawnGreen
                FoundDevice.ForeColor = Color.LawnGreen
                PicEditTunerValues.Visible = True
                ' Both branches use the same colour. Only the label text tells an exact match from
                ' an approximate one.
                If arr(0, 5) = "exact" Then
                    LabelMatch.Text = "exact match"
                    LabelMatch.ForeColor = Color.GreenYellow
                Else
                    ' A non-exact match shows the stored frequency as a whole number with group
                    ' separators. For example, 14074.6 becomes "( found 14,075 )". A frequency that
                    ' is not a number shows as stored.
                    LabelMatch.Text = "( found " & If(IsNumeric(arr(0, 4)), String.Format("{0:#,##0}", CInt(arr(0, 4))), arr(0, 4)) & " )"
                    LabelMatch.ForeColor = Color.GreenYellow
                End If
                '--------------------------------------------------------------------------------
                '--------------------------------------------------------------------------------
                If arr(1, 0) = Nothing Then
                    ' A missing second match blanks rows 2 and 3 and hides both edit icons. The
                    ' third-row check below still runs on its own, so a third match can still be
                    ' shown and reported even when the second row is empty.
                    LabelMatch2.Text = ""
                    LabelMatch2.ForeColor = Color.Coral
                    LabelMatch3.Text = ""
                    LabelMatch3.ForeColor = Color.Coral
                    FoundTune2.Text = "- - -"
                    FoundLoad2.Text = "- - -"
                    FoundInductance2.Text = "- - -"
                    FoundDevice2.Text = "- - -"
                    FoundTune3.Text = "- - -"
                    FoundLoad3.Text = "- - -"
                    FoundInductance3.Text = "- - -"
                    FoundDevice3.Text = "- - -"
                    FoundTune2.ForeColor = Color.LawnGreen
                    FoundLoad2.ForeColor = Color.LawnGreen
                    FoundInductance2.ForeColor = Color.LawnGreen
                    FoundDevice2.ForeColor = Color.LawnGreen
                    PicEditTunerValues2.Visible = False
                    FoundTune3.ForeColor = Color.LawnGreen
                    FoundLoad3.ForeColor = Color.LawnGreen
                    FoundInductance3.ForeColor = Color.LawnGreen
                    FoundDevice3.ForeColor = Color.LawnGreen
                    PicEditTunerValues3.Visible = False
                Else
                    ' The element name is passed through helper.ToValidXmlTag before the values
                    ' are converted, so the same naming rule applies as for the first row.
                    writer.WriteStartElement(helper.ToValidXmlTag(arr(1, 0)))
                    ' try to convert to number and format, catch exceptions
                    Try
                        ' Unlike the first row, a value that fails to convert is written as an
                        ' empty string rather than as its raw text.
                        Dim valueLoad = CDbl(arr(1, 2))
                        devicefw_load = valueLoad.ToString("F3")
                    Catch ex As Exception
                        devicefw_load = ""
                    End Try
                    Try
                        Dim valueInductance = CDbl(arr(1, 3))
                        devicefw_inductance = valueInductance.ToString("F3")
                    Catch ex As Exception
                        devicefw_inductance = ""
                    End Try
                    Try
                        Dim valueTune = CDbl(arr(1, 1))
                        devicefw_tune = valueTune.ToString("F3")
                    Catch ex As Exception
                        devicefw_tune = ""
                    End Try
                    Try
                        Dim valueFreq = CDbl(arr(1, 4))
                        devicefw_freq = valueFreq.ToString("F3")
                    Catch ex As Exception
                        devicefw_freq = ""
                    End Try
                    ' --------------------------------------------------------------------------------
                    writer.WriteStartElement("Load")
                    writer.WriteElementString("Text", devicefw_load)
                    writer.WriteElementString("Value", devicefw_load)
                    writer.WriteEndElement()
                    writer.WriteStartElement("Inductance")
                    writer.WriteElementString("Text", devicefw_inductance)
                    writer.WriteElementString("Value", devicefw_inductance)
                    writer.WriteEndElement()
                    writer.WriteStartElement("Tune")
                    writer.WriteElementString("Text", devicefw_tune)
                    writer.WriteElementString("Value", devicefw_tune)
                    writer.WriteEndElement()
                    writer.WriteStartElement("Freq")
                    writer.WriteElementString("Text", devicefw_freq)
                    writer.WriteElementString("Value", devicefw_freq)
                    writer.WriteEndElement()
                    writer.WriteStartElement("Match")
                    ' The same rule as the first row applies: only "exact" gives True.
                    If arr(1, 5) = "exact" Then
                        writer.WriteElementString("exact", CStr(True))
                    Else
                        writer.WriteElementString("exact", CStr(False))
                    End If
                    writer.WriteEndElement()
                    writer.WriteEndElement() ' device
                    '--------------------------------------------------------------------------------
                    ' update GUI
                    LabelMatch2.Text = ""
                    ' The panel shows the raw values of the second row.
                    FoundTune2.Text = arr(1, 1)
                    FoundLoad2.Text = arr(1, 2)
                    FoundInductance2.Text = arr(1, 3)
                    FoundDevice2.Text = arr(1, 0)
                    FoundTune2.ForeColor = Color.LawnGreen
                    FoundLoad2.ForeColor = Color.LawnGreen
                    FoundInductance2.ForeColor = Color.LawnGreen
                    FoundDevice2.ForeColor = Color.LawnGreen
                    PicEditTunerValues2.Visible = True
                    If arr(1, 5) = "exact" Then
                        LabelMatch2.Text = "exact match"
                        LabelMatch2.ForeColor = Color.GreenYellow
                    Else
                        ' This builds the same "( found n )" text as the first row, with the
                        ' frequency rounded to a whole number and grouped; text that is not
                        ' numeric is shown as stored.
                        LabelMatch2.Text = "( found " & If(IsNumeric(arr(1, 4)), String.Format("{0:#,##0}", CInt(arr(1, 4))), arr(1, 4)) & " )"
                        LabelMatch2.ForeColor = Color.GreenYellow
                    End If
                End If
                '--------------------------------------------------------------------------------
                '--------------------------------------------------------------------------------
                If arr(2, 0) = Nothing Then
                    ' Only row 3 is blanked here, because rows 1 and 2 were already handled above.
                    LabelMatch3.Text = ""
                    LabelMatch3.ForeColor = Color.Coral
                    FoundTune3.Text = "- - -"
                    FoundLoad3.Text = "- - -"
                    FoundInductance3.Text = "- - -"
                    FoundDevice3.Text = "- - -"
                    FoundTune3.ForeColor = Color.LawnGreen
                    FoundLoad3.ForeColor = Color.LawnGreen
                    FoundInductance3.ForeColor = Color.LawnGreen
                    FoundDevice3.ForeColor = Color.LawnGreen
                    PicEditTunerValues3.Visible = False
                Else
                    ' The third row follows the same steps as the second: the element is started
                    ' first, values convert to three decimals or to an empty string on failure,
                    ' and then the same child elements are written.
                    writer.WriteStartElement(helper.ToValidXmlTag(arr(2, 0)))
                    ' try to convert to number and format, catch exceptions
                    Try
                        Dim valueLoad = CDbl(arr(2, 2))
                        devicefw_load = valueLoad.ToString("F3")
                    Catch ex As Exception
                        devicefw_load = ""
                    End Try
                    Try
                        Dim valueInductance = CDbl(arr(2, 3))
                        devicefw_inductance = valueInductance.ToString("F3")
                    Catch ex As Exception
                        devicefw_inductance = ""
                    End Try
                    Try
                        Dim valueTune = CDbl(arr(2, 1))
                        devicefw_tune = valueTune.ToString("F3")
                    Catch ex As Exception
                        devicefw_tune = ""
                    End Try
                    Try
                        Dim valueFreq = CDbl(arr(2, 4))
                        devicefw_freq = valueFreq.ToString("F3")
                    Catch ex As Exception
                        devicefw_freq = ""
                    End Try
                    ' --------------------------------------------------------------------------------
                    writer.WriteStartElement("Load")
                    writer.WriteElementString("Text", devicefw_load)
                    writer.WriteElementString("Value", devicefw_load)
                    writer.WriteEndElement()
                    writer.WriteStartElement("Inductance")
                    writer.WriteElementString("Text", devicefw_inductance)
                    writer.WriteElementString("Value", devicefw_inductance)
                    writer.WriteEndElement()
                    writer.WriteStartElement("Tune")
                    writer.WriteElementString("Text", devicefw_tune)
                    writer.WriteElementString("Value", devicefw_tune)
                    writer.WriteEndElement()
                    writer.WriteStartElement("Freq")
                    writer.WriteElementString("Text", devicefw_freq)
                    writer.WriteElementString("Value", devicefw_freq)
                    writer.WriteEndElement()
                    writer.WriteStartElement("Match")
                    If arr(2, 5) = "exact" Then
                        writer.WriteElementString("exact", CStr(True))
                    Else
                        writer.WriteElementString("exact", CStr(False))
                    End If
                    writer.WriteEndElement()
                    writer.WriteEndElement() ' device
                    '--------------------------------------------------------------------------------
                    ' update GUI
                    LabelMatch3.Text = ""
                    ' The panel shows the raw values of the third row.
                    FoundTune3.Text = arr(2, 1)
                    FoundLoad3.Text = arr(2, 2)
                    FoundInductance3.Text = arr(2, 3)
                    FoundDevice3.Text = arr(2, 0)
                    FoundTune3.ForeColor = Color.LawnGreen
                    FoundLoad3.ForeColor = Color.LawnGreen
                    FoundInductance3.ForeColor = Color.LawnGreen
                    FoundDevice3.ForeColor = Color.LawnGreen
                    PicEditTunerValues3.Visible = True
                    If arr(2, 5) = "exact" Then
                        LabelMatch3.Text = "exact match"
                        LabelMatch3.ForeColor = Color.GreenYellow
                    Else
                        ' This builds the same "( found n )" text as the other rows.
                        LabelMatch3.Text = "( found " & If(IsNumeric(arr(2, 4)), String.Format("{0:#,##0}", CInt(arr(2, 4))), arr(2, 4)) & " )"
                        LabelMatch3.ForeColor = Color.GreenYellow
                    End If
                End If
            End If
            '--------------------------------------------------------------------------------
            ' send other config device notifications
            For Each dvc In devicesList
                ' Each configured device that did not match still gets an element, so the receiver
                ' sees the full device list on every report. An unmatched device shows "---" as
                ' Text and -1 as Value in all four measurements, with exact set to False.
                If Not devicesFound.Contains(dvc) Or devicesFound.Count = 0 Then
                    writer.WriteStartElement(helper.ToValidXmlTag(dvc))
                    Dim unavailable = "---"
                    writer.WriteStartElement("Load")
                    writer.WriteElementString("Text", unavailable)
                    ' The integer -1 is passed where a string is expected and is written as the
                    ' text "-1".
                    writer.WriteElementString("Value", -1)
                    writer.WriteEndElement()
                    writer.WriteStartElement("Inductance")
                    writer.WriteElementString("Text", unavailable)
                    writer.WriteElementString("Value", -1)
                    writer.WriteEndElement()
                    writer.WriteStartElement("Tune")
                    writer.WriteElementString("Text", unavailable)
                    writer.WriteElementString("Value", -1)
                    writer.WriteEndElement()
                    writer.WriteStartElement("Freq")
                    writer.WriteElementString("Text", unavailable)
                    writer.WriteElementString("Value", -1)
                    writer.WriteEndElement()
                    writer.WriteStartElement("Match")
                    writer.WriteElementString("exact", CStr(False))
                    writer.WriteEndElement()
                    writer.WriteEndElement() ' device
                End If
            Next
            ' This closes the root element after the matched devices and the placeholders.
            writer.WriteEndElement() ' devices
            writer.WriteEndDocument()

        Finally
            ' Disposing in Finally closes the writer even when a step above throws. The exception
            ' then leaves the method, so neither the timer code nor the send below runs.
            If writer IsNot Nothing Then
                writer.Dispose()
            End If
        End Try

        ' The text is read after Dispose, so any XML still buffered in the writer has been flushed
        ' into the StringWriter and the report is complete.
        Dim txt As String = output.ToString()
        ' When UDP sending is inactive, the built report is discarded and the LED timer is
        ' stopped.
        If Not UDPSendActive Then
            TimerUDPLed.Stop()
            Exit Sub
        End If
        ' Calling Stop and then Start restarts the timer's countdown from zero on each report that
        ' is sent.
        TimerUDPLed.Stop()
        TimerUDPLed.Start()

        ' The whole indented XML document goes out as one text payload.
        UDPSend.sendTxt(txt)
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' This saves the form's geometry under a "Geometry-" section named after the form, each time
    ''' the form closes.
    ''' </summary>
    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SavePosition(Me, "TunerReminder")
    End Sub

    ''' <summary>
    ''' Each value is written as its own key under the section "Geometry-" plus the form's Name, in
    ''' the file held by inifile. WindowState is stored as its integer value.
    ''' </summary>
    Public Sub SavePosition(frm As Form, app_name As String)
        ' Save this window's location and state
        helper.INI_WriteValueToFile("Geometry-" & frm.Name, "WindowState", CInt(frm.WindowState), inifile)
        ' For a maximized or minimized window, Left, Top, Width and Height would not describe its
        ' normal placement. RestoreBounds gives the normal-state rectangle instead, so the saved
        ' keys always hold normal-state geometry.
        If frm.WindowState = FormWindowState.Normal Then
            ' The window is normal. Save its location.
            helper.INI_WriteValueToFile("Geometry-" & frm.Name, "Left", frm.Left, inifile)
            helper.INI_WriteValueToFile("Geometry-" & frm.Name, "Top", frm.Top, inifile)
            helper.INI_WriteValueToFile("Geometry-" & frm.Name, "Width", frm.Width, inifile)
            helper.INI_WriteValueToFile("Geometry-" & frm.Name, "Height", frm.Height, inifile)
        Else
            ' The window is maximized or minimized.
            ' Save the restore bounds.
            helper.INI_WriteValueToFile("Geometry-" & frm.Name, "Left", frm.RestoreBounds.Left, inifile)
            helper.INI_WriteValueToFile("Geometry-" & frm.Name, "Top", frm.RestoreBounds.Top, inifile)
            helper.INI_WriteValueToFile("Geometry-" & frm.Name, "Width", frm.RestoreBounds.Width, inifile)
            helper.INI_WriteValueToFile("Geometry-" & frm.Name, "Height", frm.RestoreBounds.Height, inifile)
        End If
    End Sub

    ''' <summary>
    ''' This reads the four keys written by SavePosition and applies them with one SetBounds call.
    ''' Each read is given this form's RestoreBounds value as its third argument.
    ''' </summary>
    Public Sub RestorePosition(frm As Form, app_name As String)
        Try
            ' All four arguments are read and converted before SetBounds runs. If any read or CInt
            ' throws, for example on a non-numeric value in the ini file, the empty Catch leaves
            ' the window where it is.
            frm.SetBounds(
                CInt(helper.INI_ReadValueFromFile("Geometry-" & frm.Name, "Left",
                  RestoreBounds.Left, inifile)),
                CInt(helper.INI_ReadValueFromFile("Geometry-" & frm.Name, "Top",
                  RestoreBounds.Top, inifile)),
                CInt(helper.INI_ReadValueFromFile("Geometry-" & frm.Name, "Width",
                  RestoreBounds.Width, inifile)),
                CInt(helper.INI_ReadValueFromFile("Geometry-" & frm.Name, "Height",
                  RestoreBounds.Height, inifile)))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only the right mouse button acts. The tray form is shown and activated first and only then
    ''' set to a width and height of 1.
    ''' </summary>
    Private Sub tray_MouseClick(sender As Object, e As MouseEventArgs) Handles tray.MouseClick
        If (e.Button = MouseButtons.Right) Then
            trayform.Show()
            trayform.Activate()
            trayform.Width = 1
            trayform.Height = 1
        End If
    End Sub

    ''' <summary>
    ''' Clicking the transmit frequency label shows the TunerValues form.
    ''' </summary>
    Private Sub TXFreqLbl_Click(sender As Object, e As EventArgs) Handles TXFreqLbl.Click
        TunerValues.Show()
    End Sub

    ''' <summary>
    ''' OpenLocation is set before Show, so it holds the cursor position at the moment the settings
    ''' form is shown.
    ''' </summary>
    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsToolStripMenuItem.Click
        settings.OpenLocation = Cursor.Position
        settings.Show()
    End Sub

    ''' <summary>
    ''' Close raises FormClosed, so leaving through this menu item also saves the window geometry.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub


    ''' <summary>
    ''' This empties the receivedTxt control.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        receivedTxt.Clear()
    End Sub
End Class
