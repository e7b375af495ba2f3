<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class TunerValues
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TunerValues))
        Me.TunerValFreq = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelDevice = New System.Windows.Forms.Label()
        Me.TunerValDeviceOld = New System.Windows.Forms.TextBox()
        Me.LabelTune = New System.Windows.Forms.Label()
        Me.LabelLoad = New System.Windows.Forms.Label()
        Me.LabelInd = New System.Windows.Forms.Label()
        Me.BtnSaveClose = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.StoredTunerFreq = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TunerValDevice = New System.Windows.Forms.ComboBox()
        Me.TunerValTuneNew = New System.Windows.Forms.NumericUpDown()
        Me.TunerValLoadNew = New System.Windows.Forms.NumericUpDown()
        Me.TunerValIndNew1 = New System.Windows.Forms.NumericUpDown()
        Me.BtnDelete = New System.Windows.Forms.Button()
        CType(Me.TunerValTuneNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TunerValLoadNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TunerValIndNew1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TunerValFreq
        '
        Me.TunerValFreq.Enabled = False
        Me.TunerValFreq.Location = New System.Drawing.Point(76, 6)
        Me.TunerValFreq.Name = "TunerValFreq"
        Me.TunerValFreq.ReadOnly = True
        Me.TunerValFreq.Size = New System.Drawing.Size(59, 20)
        Me.TunerValFreq.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.LightGray
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Frequency"
        '
        'LabelDevice
        '
        Me.LabelDevice.AutoSize = True
        Me.LabelDevice.ForeColor = System.Drawing.Color.LightGray
        Me.LabelDevice.Location = New System.Drawing.Point(12, 39)
        Me.LabelDevice.Name = "LabelDevice"
        Me.LabelDevice.Size = New System.Drawing.Size(41, 13)
        Me.LabelDevice.TabIndex = 2
        Me.LabelDevice.Text = "Device"
        '
        'TunerValDeviceOld
        '
        Me.TunerValDeviceOld.Location = New System.Drawing.Point(331, 168)
        Me.TunerValDeviceOld.Name = "TunerValDeviceOld"
        Me.TunerValDeviceOld.Size = New System.Drawing.Size(222, 20)
        Me.TunerValDeviceOld.TabIndex = 3
        Me.TunerValDeviceOld.Visible = False
        '
        'LabelTune
        '
        Me.LabelTune.AutoSize = True
        Me.LabelTune.ForeColor = System.Drawing.Color.LightGray
        Me.LabelTune.Location = New System.Drawing.Point(12, 68)
        Me.LabelTune.Name = "LabelTune"
        Me.LabelTune.Size = New System.Drawing.Size(32, 13)
        Me.LabelTune.TabIndex = 4
        Me.LabelTune.Text = "Tune"
        '
        'LabelLoad
        '
        Me.LabelLoad.AutoSize = True
        Me.LabelLoad.ForeColor = System.Drawing.Color.LightGray
        Me.LabelLoad.Location = New System.Drawing.Point(12, 97)
        Me.LabelLoad.Name = "LabelLoad"
        Me.LabelLoad.Size = New System.Drawing.Size(31, 13)
        Me.LabelLoad.TabIndex = 5
        Me.LabelLoad.Text = "Load"
        '
        'LabelInd
        '
        Me.LabelInd.AutoSize = True
        Me.LabelInd.ForeColor = System.Drawing.Color.LightGray
        Me.LabelInd.Location = New System.Drawing.Point(12, 127)
        Me.LabelInd.Name = "LabelInd"
        Me.LabelInd.Size = New System.Drawing.Size(61, 13)
        Me.LabelInd.TabIndex = 6
        Me.LabelInd.Text = "Inductance"
        '
        'BtnSaveClose
        '
        Me.BtnSaveClose.BackColor = System.Drawing.Color.Green
        Me.BtnSaveClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSaveClose.FlatAppearance.BorderSize = 0
        Me.BtnSaveClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSaveClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSaveClose.ForeColor = System.Drawing.Color.White
        Me.BtnSaveClose.Location = New System.Drawing.Point(12, 165)
        Me.BtnSaveClose.Name = "BtnSaveClose"
        Me.BtnSaveClose.Size = New System.Drawing.Size(120, 23)
        Me.BtnSaveClose.TabIndex = 10
        Me.BtnSaveClose.Text = "Save + Close"
        Me.BtnSaveClose.UseVisualStyleBackColor = False
        '
        'BtnCancel
        '
        Me.BtnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnCancel.FlatAppearance.BorderSize = 0
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancel.ForeColor = System.Drawing.Color.DimGray
        Me.BtnCancel.Location = New System.Drawing.Point(270, 165)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(55, 23)
        Me.BtnCancel.TabIndex = 11
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.LightGray
        Me.Label6.Location = New System.Drawing.Point(152, 95)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Loaded values for "
        '
        'StoredTunerFreq
        '
        Me.StoredTunerFreq.AutoSize = True
        Me.StoredTunerFreq.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StoredTunerFreq.ForeColor = System.Drawing.Color.LightGray
        Me.StoredTunerFreq.Location = New System.Drawing.Point(251, 96)
        Me.StoredTunerFreq.Name = "StoredTunerFreq"
        Me.StoredTunerFreq.Size = New System.Drawing.Size(22, 13)
        Me.StoredTunerFreq.TabIndex = 13
        Me.StoredTunerFreq.Text = "- - -"
        Me.StoredTunerFreq.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.LightGray
        Me.Label8.Location = New System.Drawing.Point(289, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "kHz"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Gold
        Me.Label9.Location = New System.Drawing.Point(270, 130)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Label9"
        Me.Label9.Visible = False
        '
        'TunerValDevice
        '
        Me.TunerValDevice.FormattingEnabled = True
        Me.TunerValDevice.Location = New System.Drawing.Point(76, 35)
        Me.TunerValDevice.Name = "TunerValDevice"
        Me.TunerValDevice.Size = New System.Drawing.Size(121, 21)
        Me.TunerValDevice.TabIndex = 18
        '
        'TunerValTuneNew
        '
        Me.TunerValTuneNew.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.TunerValTuneNew.DecimalPlaces = 1
        Me.TunerValTuneNew.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.TunerValTuneNew.Location = New System.Drawing.Point(76, 64)
        Me.TunerValTuneNew.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.TunerValTuneNew.Name = "TunerValTuneNew"
        Me.TunerValTuneNew.Size = New System.Drawing.Size(59, 20)
        Me.TunerValTuneNew.TabIndex = 19
        '
        'TunerValLoadNew
        '
        Me.TunerValLoadNew.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.TunerValLoadNew.DecimalPlaces = 1
        Me.TunerValLoadNew.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.TunerValLoadNew.Location = New System.Drawing.Point(75, 93)
        Me.TunerValLoadNew.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.TunerValLoadNew.Name = "TunerValLoadNew"
        Me.TunerValLoadNew.Size = New System.Drawing.Size(60, 20)
        Me.TunerValLoadNew.TabIndex = 20
        '
        'TunerValIndNew1
        '
        Me.TunerValIndNew1.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.TunerValIndNew1.DecimalPlaces = 4
        Me.TunerValIndNew1.Location = New System.Drawing.Point(173, 139)
        Me.TunerValIndNew1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.TunerValIndNew1.Name = "TunerValIndNew1"
        Me.TunerValIndNew1.Size = New System.Drawing.Size(60, 20)
        Me.TunerValIndNew1.TabIndex = 21
        Me.TunerValIndNew1.Visible = False
        '
        'BtnDelete
        '
        Me.BtnDelete.BackColor = System.Drawing.Color.Tomato
        Me.BtnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnDelete.FlatAppearance.BorderSize = 0
        Me.BtnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDelete.ForeColor = System.Drawing.Color.White
        Me.BtnDelete.Location = New System.Drawing.Point(138, 165)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(95, 23)
        Me.BtnDelete.TabIndex = 22
        Me.BtnDelete.Text = "Delete"
        Me.BtnDelete.UseVisualStyleBackColor = False
        Me.BtnDelete.Visible = False
        '
        'TunerValues
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(331, 200)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.TunerValIndNew1)
        Me.Controls.Add(Me.TunerValLoadNew)
        Me.Controls.Add(Me.TunerValTuneNew)
        Me.Controls.Add(Me.TunerValDevice)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.StoredTunerFreq)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnSaveClose)
        Me.Controls.Add(Me.LabelInd)
        Me.Controls.Add(Me.LabelLoad)
        Me.Controls.Add(Me.LabelTune)
        Me.Controls.Add(Me.TunerValDeviceOld)
        Me.Controls.Add(Me.LabelDevice)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TunerValFreq)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(347, 239)
        Me.MinimumSize = New System.Drawing.Size(347, 239)
        Me.Name = "TunerValues"
        Me.Text = "Tuning Values"
        CType(Me.TunerValTuneNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TunerValLoadNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TunerValIndNew1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TunerValFreq As Windows.Forms.TextBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents LabelDevice As Windows.Forms.Label
    Friend WithEvents TunerValDeviceOld As Windows.Forms.TextBox
    Friend WithEvents LabelTune As Windows.Forms.Label
    Friend WithEvents LabelLoad As Windows.Forms.Label
    Friend WithEvents LabelInd As Windows.Forms.Label
    Friend WithEvents BtnSaveClose As Windows.Forms.Button
    Friend WithEvents BtnCancel As Windows.Forms.Button
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents StoredTunerFreq As Windows.Forms.Label
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents Label9 As Windows.Forms.Label
    Friend WithEvents TunerValDevice As Windows.Forms.ComboBox
    Friend WithEvents TunerValTuneNew As Windows.Forms.NumericUpDown
    Friend WithEvents TunerValLoadNew As Windows.Forms.NumericUpDown
    Friend WithEvents TunerValIndNew1 As Windows.Forms.NumericUpDown
    Friend WithEvents BtnDelete As Windows.Forms.Button
End Class
