''' <summary>
''' Adds, changes or deletes one tuner setting (device, frequency, tune, load, inductance) in the
''' shared table Form1.dt, then writes the whole table back to tuner.csv. On load it fills its
''' controls from row Form1.editArrayNumber of Form1.foundArr. It builds the inductance input as
''' either a NumericUpDown or a TextBox, both named "TunerValIndNew", and the save code later finds
''' that control by this name. Saving either appends a new row or edits the row chosen by filtering
''' Form1.bs, then calls SaveToCSV and Form1.FilterData. The wheel handlers share nudWheel, lv, fv,
''' direction and wheelCT so that one wheel notch on the tune or load field ends one increment from
''' where it started.
''' </summary>
Public Class TunerValues
    Dim bs As New BindingSource
    ''' <summary>
    ''' Points at Form1.dt from load on, so rows added or edited here change the main form's table,
    ''' and SaveToCSV writes that same table.
    ''' </summary>
    Dim dt As DataTable
    Public bsFiltered As BindingSource

    Public usetextind As String 'method of enter for inductance
    ''' <summary>
    ''' Untyped, so it is used late-bound; it is set only when UseTextInd is empty, and otherwise
    ''' inductanceText is set instead.
    ''' </summary>
    Public inductanceUpDown

    Public inductanceText

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Close()
    End Sub
    Private Sub TunerValues_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Location = Cursor.Position


        ' Any non-empty value builds a TextBox for inductance; only an empty or missing entry
        ' builds the NumericUpDown.
        usetextind = helper.INI_ReadValueFromFile("Misc", "UseTextInd", "", Form1.inifile)
        If usetextind = "" Then ' inludes not set, not 0 or 1
            inductanceUpDown = New NumericUpDown
            With inductanceUpDown
                .Location = New Point(26, 12)
                .Size = New Size(228, 20)
                .TabIndex = 21
                Me.Controls.Add(inductanceUpDown)
                .Name = "TunerValIndNew"
                ' This replaces the location set above.
                .Location = New Point(75, 123)
                .Width = 60
                .Height = 20
                .Minimum = 0
                .Maximum = 9999D
                .Cursor = Cursors.NoMoveVert
                .DecimalPlaces = 3
                ' Each wheel line moves the value by 1/lines, so a notch that steps once per
                ' scroll line totals about one unit; with 3 lines each step is about 0.333.
                .Increment = 1D / SystemInformation.MouseWheelScrollLines
            End With
        Else
            inductanceText = New TextBox
            With inductanceText
                .Location = New Point(26, 12)
                .Size = New Size(228, 20)
                .TabIndex = 21
                Me.Controls.Add(inductanceText)
                .Name = "TunerValIndNew"
                .Location = New Point(75, 123)
                .Width = 60
                .Height = 20
            End With
        End If

        If Form1.AllowDecimals = True Then
            TunerValLoadNew.DecimalPlaces = 1
            ' This constructor gives 1 with a scale of 1, which is 0.1, matching the single
            ' decimal place.
            TunerValLoadNew.Increment = New Decimal(1, 0, 0, False, 1)
            TunerValTuneNew.DecimalPlaces = 1
            TunerValTuneNew.Increment = New Decimal(1, 0, 0, False, 1)
        Else
            TunerValLoadNew.DecimalPlaces = 0
            TunerValLoadNew.Increment = 1
            TunerValTuneNew.DecimalPlaces = 0
            TunerValTuneNew.Increment = 1
        End If

        Me.TopMost = True

        If Form1.isSplit Then

            TunerValFreq.Text = CInt(Form1.VFOBFreqLbl.Text)  'remove decimal part
        Else
            TunerValFreq.Text = CInt(Form1.TXFreqLbl.Text)  'remove decimal part

        End If
        ' Columns of foundArr as read here: 0 device, 1 tune, 2 load, 3 inductance, 4 stored
        ' frequency, 5 match kind.
        StoredTunerFreq.Text = Form1.foundArr(Form1.editArrayNumber, 4) 'Frequenz
        Dim loadValue As Decimal
        ' Stored values are parsed with the invariant culture because they are saved that way;
        ' text that does not parse shows as 0.
        If Decimal.TryParse(Form1.foundArr(Form1.editArrayNumber, 2), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, loadValue) Then
            TunerValLoadNew.Value = loadValue
        Else
            TunerValLoadNew.Value = 0

        End If
        Dim tuneValue As Decimal
        If Decimal.TryParse(Form1.foundArr(Form1.editArrayNumber, 1), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, tuneValue) Then
            TunerValTuneNew.Value = tuneValue
        Else
            TunerValTuneNew.Value = 0
        End If

        If usetextind <> "" Then
            Dim tmp As Decimal
            If Decimal.TryParse(Form1.foundArr(Form1.editArrayNumber, 3), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, tmp) Then
                ' Shown in the invariant culture, as stored, since it is saved later as typed.
                inductanceText.Text = tmp.ToString(Globalization.CultureInfo.InvariantCulture)
            Else
                inductanceText.Text = "0"
            End If
        Else
            ' The catch covers a parsed value the control rejects, such as a value above the 9999
            ' maximum or below zero, which falls back to 0.
            Try
                Dim tmp As Decimal
                If Decimal.TryParse(Form1.foundArr(Form1.editArrayNumber, 3), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, tmp) Then
                    inductanceUpDown.Value = tmp
                Else
                    inductanceUpDown.Value = 0D
                End If
            Catch ex As Exception
                inductanceUpDown.Value = 0
            End Try

        End If

        ' The combo box text is cleared first so that SelectedText puts in only the stored device
        ' name.
        TunerValDevice.ResetText()

        TunerValDevice.SelectedText = Form1.foundArr(Form1.editArrayNumber, 0)
        ' Deleting is offered only when the found record is marked "exact", since BtnDelete_Click
        ' removes the row by the stored frequency and device.
        If Form1.foundArr(Form1.editArrayNumber, 5) = "exact" Then BtnDelete.Visible = True

        dt = Form1.dt

        ' Get Distinct Values from DataTable Column
        Dim dataList = (From d In dt
                        Select deviceName = d(0).ToString() Distinct).ToArray()
        ' Each device name from column 0 appears once, sorted, as a choice in the combo box.
        Array.Sort(dataList)

        '' Assign to ComboBox Object
        TunerValDevice.Items.AddRange(dataList)

    End Sub

    Private Sub BtnSaveClose_Click(sender As Object, e As EventArgs) Handles BtnSaveClose.Click
        If TunerValDevice.Text = "" Then
            MsgBox("Sorry, but we need a device.")
            Exit Sub
        End If

        ' Device names may not contain commas, because SaveToCSV joins fields with commas and adds
        ' no quoting.
        If TunerValDevice.Text.IndexOf(",") >= 0 Then
            MsgBox("Sorry, but ',' (commata) are not possible.")
            Exit Sub
        End If

        Dim row As DataRow
        Dim inductanceValue As String = ""

        If (usetextind = "") Then
            ' inludes not set, not 0 or 1
            Dim tmp = Controls("TunerValIndNew")
            If tmp IsNot Nothing AndAlso TypeOf tmp Is NumericUpDown Then
                ' If the control is not found or is not a NumericUpDown, inductance is saved as an
                ' empty string.
                inductanceValue = CType(tmp, NumericUpDown).Value.ToString(Globalization.CultureInfo.InvariantCulture)
            End If
        Else
            Dim tmp = Controls("TunerValIndNew").Text()
            If tmp.Contains(",") Then
                MsgBox("Comma is not allowed in Inductance (CSV restriction).")
                Exit Sub
            End If
            inductanceValue = tmp
        End If

        ' properties for new entry 

        If Form1.foundArr(0, 0) = Nothing Or Form1.foundArr(Form1.editArrayNumber, 0) <> TunerValDevice.Text Or Form1.foundArr(Form1.editArrayNumber, 4) <> TunerValFreq.Text Then

            row = dt.NewRow()

            row("Device") = TunerValDevice.Text
            row("Frequency") = TunerValFreq.Text
            If Form1.AllowDecimals Then
                row("Tune") = TunerValTuneNew.Value.ToString(Globalization.CultureInfo.InvariantCulture)
                row("Load") = TunerValLoadNew.Value.ToString(Globalization.CultureInfo.InvariantCulture)
            Else
                ' Convert.ToInt32 rounds to the nearest integer with halves to even, so 12.5 is
                ' saved as 12.
                row("Tune") = Convert.ToInt32(TunerValTuneNew.Value).ToString(Globalization.CultureInfo.InvariantCulture)
                row("Load") = Convert.ToInt32(TunerValLoadNew.Value).ToString(Globalization.CultureInfo.InvariantCulture)
            End If
            row("Inductance") = inductanceValue


            dt.Rows.Add(row)
            SaveToCSV()
            ' The add path reloads the CSV into the main form; the update path below does not.
            Form1.LoadCSVData()
            helper.showMsg("Record for " & TunerValFreq.Text & " (" & TunerValDevice.Text & ") added.")

        Else
            ' Single quotes in the device name are doubled for the filter expression, so O'Neil
            ' becomes 'O''Neil'. The frequency is inserted unquoted, as a number.
            Dim filter As String = "Frequency = " & Form1.foundArr(Form1.editArrayNumber, 4) & " AND device = '" & Replace(Form1.foundArr(Form1.editArrayNumber, 0), "'", "''") & "'"
            Form1.bs.Filter = filter

            If Form1.AllowDecimals Then
                ' The edits go to whichever row Form1.bs has as current after the filter is
                ' applied.
                Form1.bs.Current("Tune") = TunerValTuneNew.Value.ToString(Globalization.CultureInfo.InvariantCulture)
                Form1.bs.Current("Load") = TunerValLoadNew.Value.ToString(Globalization.CultureInfo.InvariantCulture)
            Else
                Form1.bs.Current("Tune") = Convert.ToInt32(TunerValTuneNew.Value).ToString(Globalization.CultureInfo.InvariantCulture)
                Form1.bs.Current("Load") = Convert.ToInt32(TunerValLoadNew.Value).ToString(Globalization.CultureInfo.InvariantCulture)
            End If


            If usetextind = "" Then
                ' inludes not set, not 0 or 1
                Dim tmp = CType(Me.Controls("TunerValIndNew"), NumericUpDown)
                Form1.bs.Current("Inductance") = tmp.Value.ToString(Globalization.CultureInfo.InvariantCulture)
            Else
                Dim tmp = Controls("TunerValIndNew").Text()
                If tmp.Contains(",") Then
                    MsgBox("Comma is not allowed in Inductance (CSV restriction).")
                    Exit Sub
                End If
                Form1.bs.Current("Inductance") = tmp
            End If

            SaveToCSV()
            helper.showMsg("Record for " & TunerValFreq.Text & " (" & TunerValDevice.Text & ") updated.")
        End If

        ' A newly typed device name is added to the main form's device list once.
        If Form1.devicesList.Contains(TunerValDevice.Text) = False Then
            Form1.devicesList.Add(TunerValDevice.Text) 'update list of availbale tunerents in config
        End If

        Form1.freqOld = 1 ' because usually we won´t tune to this frequency so we can prevent this frequnecy is changing back to /0  => stop timer
        Form1.FilterData(CInt(TunerValFreq.Text))
        Close()
    End Sub

    ''' <summary>
    ''' Returns Nothing as an empty string and otherwise the text unchanged, so a comma inside a
    ''' value would split it into two fields; the save paths reject commas for this reason.
    ''' </summary>
    Shared Function WriteCSVLine(ByVal input As String) As String
        If input Is Nothing Then
            Return String.Empty
        End If

        Dim containsQuote As Boolean = False
        Dim containsComma As Boolean = False
        Dim charCount As Integer = input.Length

        For i As Integer = 0 To charCount - 1
            Dim ch As Char = input(i)
            If ch = """"c Then
                containsQuote = True
            ElseIf ch = ","c Then
                containsComma = True
            End If
            If containsQuote AndAlso containsComma Then
                Exit For
            End If
        Next

        Return input

    End Function

    ''' <summary>
    ''' Overwrites tuner.csv in the process's current directory with a fixed header and then one
    ''' line per row. Each line holds the row's columns in table column order, joined by commas. An
    ''' empty table writes only the header.
    ''' </summary>
    Private Sub SaveToCSV()
        Dim CurrentExecDirectory As String = System.Environment.CurrentDirectory
        Dim sb As New System.Text.StringBuilder

        With sb.AppendLine("Device,Frequency,Tune,Load,Inductance")

            For Each curr As DataRow In dt.Rows
                For Each col As DataColumn In dt.Columns
                    .Append(WriteCSVLine(curr(col.ColumnName).ToString) & ",")
                Next
                ' Each field is followed by a comma, so the last one is taken off before the line
                ' break.
                .Remove(sb.Length - 1, 1) 'remove the last comma
                .AppendLine()
            Next
        End With
        IO.File.WriteAllText(CurrentExecDirectory & "\tuner.csv", sb.ToString)

    End Sub

    Private Sub StoredTunerFreq_Click(sender As Object, e As EventArgs) Handles StoredTunerFreq.Click

    End Sub


    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs)

    End Sub

    ' Mouse Wheel Manipulation

    Private nudWheel As Boolean = False
    ''' <summary>
    ''' Wheel state shared by the tune and load handlers: lv is the value before the notch, fv the
    ''' value after the first step, direction whether that step went up, and wheelCT how many steps
    ''' of this notch have been seen.
    ''' </summary>
    Private lv As Decimal
    Private fv As Decimal
    Private direction As Boolean = False
    Private wheelCT As Integer = 0

    Private Sub TunerValTuneNew_MouseWheel(sender As Object, e As MouseEventArgs) Handles TunerValTuneNew.MouseWheel
        ' Set only when the notch can move the value; at the limit no ValueChanged would clear it.
        nudWheel = If(e.Delta > 0, TunerValTuneNew.Value < TunerValTuneNew.Maximum, TunerValTuneNew.Value > TunerValTuneNew.Minimum)
        wheelCT = 0
        lv = TunerValTuneNew.Value
    End Sub

    Private Sub TunerValLoadNew_MouseWheel(sender As Object, e As MouseEventArgs) Handles TunerValLoadNew.MouseWheel
        ' Set only when the notch can move the value; at the limit no ValueChanged would clear it.
        nudWheel = If(e.Delta > 0, TunerValLoadNew.Value < TunerValLoadNew.Maximum, TunerValLoadNew.Value > TunerValLoadNew.Minimum)
        wheelCT = 0
        lv = TunerValLoadNew.Value
    End Sub


    Private Sub TunerValTuneNew_ValueChanged(sender As Object, e As EventArgs) Handles TunerValTuneNew.ValueChanged
        ' Static, so it keeps its value between calls; it is set while this handler changes Value
        ' itself, so the ValueChanged events raised by those changes are ignored.
        Static blockA As Boolean = False

        If blockA = False Then
            If nudWheel = True Then
                ' The first step of a notch records fv and whether it went up or down.
                If wheelCT = 0 Then
                    fv = TunerValTuneNew.Value
                    If fv > lv Then
                        direction = True
                    Else
                        direction = False
                    End If
                End If
                wheelCT += 1
                blockA = True
                ' Each step is undone at once. With 3 scroll lines, increment 1 and value 10, an
                ' up notch steps to 11, back to 10, and so on three times.
                If direction = True Then
                    TunerValTuneNew.Value -= TunerValTuneNew.Increment
                Else
                    TunerValTuneNew.Value += TunerValTuneNew.Increment
                End If
                blockA = False
                ' After the last expected step the value is set to fv, 11 in that example, and
                ' nudWheel is cleared, so the notch moves by one increment only.
                If wheelCT = SystemInformation.MouseWheelScrollLines Then
                    blockA = True
                    TunerValTuneNew.Value = fv
                    blockA = False
                    nudWheel = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same wheel handling as the tune field, with its own static blockA; both handlers share lv,
    ''' fv, direction and wheelCT.
    ''' </summary>
    Private Sub TunerValLoadNew_ValueChanged(sender As Object, e As EventArgs) Handles TunerValLoadNew.ValueChanged
        Static blockA As Boolean = False
        If blockA = False Then
            If nudWheel = True Then
                If wheelCT = 0 Then
                    fv = TunerValLoadNew.Value
                    If fv > lv Then
                        direction = True
                    Else
                        direction = False
                    End If
                End If
                wheelCT += 1
                blockA = True
                If direction = True Then
                    TunerValLoadNew.Value -= TunerValLoadNew.Increment
                Else
                    TunerValLoadNew.Value += TunerValLoadNew.Increment
                End If
                blockA = False
                If wheelCT = SystemInformation.MouseWheelScrollLines Then
                    blockA = True
                    TunerValLoadNew.Value = fv
                    blockA = False
                    nudWheel = False
                End If
            End If
        End If
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        ' The old filter is removed first, so the new filter is built on the full table before
        ' RemoveCurrent deletes the current matching row.
        Form1.bs.RemoveFilter()
        Dim filter As String = "Frequency = " & Form1.foundArr(Form1.editArrayNumber, 4) & " AND device = '" & Replace(Form1.foundArr(Form1.editArrayNumber, 0), "'", "''") & "'"
        Form1.bs.Filter = filter
        Form1.bs.RemoveCurrent()
        SaveToCSV()
        helper.showMsg("Record for " & Form1.foundArr(Form1.editArrayNumber, 4) & " (" & Form1.foundArr(Form1.editArrayNumber, 0) & ") deleted.")
        Form1.freqOld = 1 ' because usually we won´t tune to this frequency so we can prevent this frequnecy is changing back to /0  => stop timer
        ' Refreshes the main form's view for the frequency shown in this dialog before the dialog
        ' closes.
        Form1.FilterData(CInt(TunerValFreq.Text))
        Close()
    End Sub
End Class
