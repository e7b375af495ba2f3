<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class settings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(settings))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbUseTCI = New System.Windows.Forms.RadioButton()
        Me.rbUseOmniRig = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ipaddress = New System.Windows.Forms.TextBox()
        Me.port = New System.Windows.Forms.TextBox()
        Me.LabelTCIIPInfo = New System.Windows.Forms.Label()
        Me.rbOmniRigNr1 = New System.Windows.Forms.RadioButton()
        Me.rbOmniRigNr2 = New System.Windows.Forms.RadioButton()
        Me.gbTCI = New System.Windows.Forms.GroupBox()
        Me.rbTCIReceiver2 = New System.Windows.Forms.RadioButton()
        Me.rbTCIReceiver1 = New System.Windows.Forms.RadioButton()
        Me.LabelTCIPortInfo = New System.Windows.Forms.Label()
        Me.gbOmniRig = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbUseVFOFreq = New System.Windows.Forms.CheckBox()
        Me.LabelOmniRigInfo = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SaveCloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cbDebug = New System.Windows.Forms.CheckBox()
        Me.cbUseClosest = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cbUseTextInd = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbLabelDevice3 = New System.Windows.Forms.TextBox()
        Me.cbThirdDevice = New System.Windows.Forms.CheckBox()
        Me.tbLabelDevice2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbLabelDevice = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbLabelInd = New System.Windows.Forms.TextBox()
        Me.tbLabelLoad = New System.Windows.Forms.TextBox()
        Me.tbLabelTune = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbOnTop = New System.Windows.Forms.CheckBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.tbUDPOutPort = New System.Windows.Forms.TextBox()
        Me.tbUDPOutAddress = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.cbUDPOut = New System.Windows.Forms.CheckBox()
        Me.cbDecimals = New System.Windows.Forms.CheckBox()
        Me.gbTCI.SuspendLayout()
        Me.gbOmniRig.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(21, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please select the connection type"
        '
        'rbUseTCI
        '
        Me.rbUseTCI.AutoSize = True
        Me.rbUseTCI.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbUseTCI.Location = New System.Drawing.Point(37, 42)
        Me.rbUseTCI.Name = "rbUseTCI"
        Me.rbUseTCI.Size = New System.Drawing.Size(42, 17)
        Me.rbUseTCI.TabIndex = 0
        Me.rbUseTCI.TabStop = True
        Me.rbUseTCI.Text = "TCI"
        Me.rbUseTCI.UseVisualStyleBackColor = True
        '
        'rbUseOmniRig
        '
        Me.rbUseOmniRig.AutoSize = True
        Me.rbUseOmniRig.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbUseOmniRig.Location = New System.Drawing.Point(37, 61)
        Me.rbUseOmniRig.Name = "rbUseOmniRig"
        Me.rbUseOmniRig.Size = New System.Drawing.Size(65, 17)
        Me.rbUseOmniRig.TabIndex = 1
        Me.rbUseOmniRig.TabStop = True
        Me.rbUseOmniRig.Text = "OmniRig"
        Me.rbUseOmniRig.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(21, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "IP-Address"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Location = New System.Drawing.Point(21, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Port"
        '
        'ipaddress
        '
        Me.ipaddress.ForeColor = System.Drawing.Color.DimGray
        Me.ipaddress.Location = New System.Drawing.Point(99, 28)
        Me.ipaddress.Name = "ipaddress"
        Me.ipaddress.Size = New System.Drawing.Size(100, 20)
        Me.ipaddress.TabIndex = 2
        Me.ipaddress.Text = "127.0.0.1"
        '
        'port
        '
        Me.port.ForeColor = System.Drawing.Color.DimGray
        Me.port.Location = New System.Drawing.Point(99, 62)
        Me.port.Name = "port"
        Me.port.Size = New System.Drawing.Size(100, 20)
        Me.port.TabIndex = 3
        Me.port.Text = "40001"
        '
        'LabelTCIIPInfo
        '
        Me.LabelTCIIPInfo.AutoSize = True
        Me.LabelTCIIPInfo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTCIIPInfo.Location = New System.Drawing.Point(206, 25)
        Me.LabelTCIIPInfo.Name = "LabelTCIIPInfo"
        Me.LabelTCIIPInfo.Size = New System.Drawing.Size(319, 26)
        Me.LabelTCIIPInfo.TabIndex = 4
        Me.LabelTCIIPInfo.Text = "The IP-Address of the computer where ExpertSDR2 is running on." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You can use 'localhost' or '1" &
    "27.0.0.1' if its running on this machine."
        '
        'rbOmniRigNr1
        '
        Me.rbOmniRigNr1.AutoSize = True
        Me.rbOmniRigNr1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbOmniRigNr1.Location = New System.Drawing.Point(24, 26)
        Me.rbOmniRigNr1.Name = "rbOmniRigNr1"
        Me.rbOmniRigNr1.Size = New System.Drawing.Size(50, 17)
        Me.rbOmniRigNr1.TabIndex = 0
        Me.rbOmniRigNr1.TabStop = True
        Me.rbOmniRigNr1.Text = "Rig 1"
        Me.rbOmniRigNr1.UseVisualStyleBackColor = True
        '
        'rbOmniRigNr2
        '
        Me.rbOmniRigNr2.AutoSize = True
        Me.rbOmniRigNr2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbOmniRigNr2.Location = New System.Drawing.Point(24, 50)
        Me.rbOmniRigNr2.Name = "rbOmniRigNr2"
        Me.rbOmniRigNr2.Size = New System.Drawing.Size(50, 17)
        Me.rbOmniRigNr2.TabIndex = 1
        Me.rbOmniRigNr2.TabStop = True
        Me.rbOmniRigNr2.Text = "Rig 2"
        Me.rbOmniRigNr2.UseVisualStyleBackColor = True
        '
        'gbTCI
        '
        Me.gbTCI.Controls.Add(Me.rbTCIReceiver2)
        Me.gbTCI.Controls.Add(Me.rbTCIReceiver1)
        Me.gbTCI.Controls.Add(Me.LabelTCIPortInfo)
        Me.gbTCI.Controls.Add(Me.LabelTCIIPInfo)
        Me.gbTCI.Controls.Add(Me.port)
        Me.gbTCI.Controls.Add(Me.Label2)
        Me.gbTCI.Controls.Add(Me.ipaddress)
        Me.gbTCI.Controls.Add(Me.Label3)
        Me.gbTCI.Enabled = False
        Me.gbTCI.ForeColor = System.Drawing.Color.Cyan
        Me.gbTCI.Location = New System.Drawing.Point(12, 142)
        Me.gbTCI.Name = "gbTCI"
        Me.gbTCI.Size = New System.Drawing.Size(561, 148)
        Me.gbTCI.TabIndex = 5
        Me.gbTCI.TabStop = False
        Me.gbTCI.Text = "TCI Settings"
        '
        'rbTCIReceiver2
        '
        Me.rbTCIReceiver2.AutoSize = True
        Me.rbTCIReceiver2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbTCIReceiver2.Location = New System.Drawing.Point(24, 113)
        Me.rbTCIReceiver2.Name = "rbTCIReceiver2"
        Me.rbTCIReceiver2.Size = New System.Drawing.Size(77, 17)
        Me.rbTCIReceiver2.TabIndex = 7
        Me.rbTCIReceiver2.TabStop = True
        Me.rbTCIReceiver2.Text = "Receiver 2"
        Me.rbTCIReceiver2.UseVisualStyleBackColor = True
        '
        'rbTCIReceiver1
        '
        Me.rbTCIReceiver1.AutoSize = True
        Me.rbTCIReceiver1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbTCIReceiver1.Location = New System.Drawing.Point(24, 89)
        Me.rbTCIReceiver1.Name = "rbTCIReceiver1"
        Me.rbTCIReceiver1.Size = New System.Drawing.Size(77, 17)
        Me.rbTCIReceiver1.TabIndex = 6
        Me.rbTCIReceiver1.TabStop = True
        Me.rbTCIReceiver1.Text = "Receiver 1"
        Me.rbTCIReceiver1.UseVisualStyleBackColor = True
        '
        'LabelTCIPortInfo
        '
        Me.LabelTCIPortInfo.AutoSize = True
        Me.LabelTCIPortInfo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTCIPortInfo.Location = New System.Drawing.Point(206, 65)
        Me.LabelTCIPortInfo.Name = "LabelTCIPortInfo"
        Me.LabelTCIPortInfo.Size = New System.Drawing.Size(107, 52)
        Me.LabelTCIPortInfo.TabIndex = 5
        Me.LabelTCIPortInfo.Text = "Default ports:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Thetis:  55001" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SunSDR2 V3: 50" &
    "001" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SunSDR2 V2: 40001"
        '
        'gbOmniRig
        '
        Me.gbOmniRig.Controls.Add(Me.Label4)
        Me.gbOmniRig.Controls.Add(Me.cbUseVFOFreq)
        Me.gbOmniRig.Controls.Add(Me.LabelOmniRigInfo)
        Me.gbOmniRig.Controls.Add(Me.rbOmniRigNr2)
        Me.gbOmniRig.Controls.Add(Me.rbOmniRigNr1)
        Me.gbOmniRig.ForeColor = System.Drawing.Color.PaleGreen
        Me.gbOmniRig.Location = New System.Drawing.Point(12, 296)
        Me.gbOmniRig.Name = "gbOmniRig"
        Me.gbOmniRig.Size = New System.Drawing.Size(561, 160)
        Me.gbOmniRig.TabIndex = 6
        Me.gbOmniRig.TabStop = False
        Me.gbOmniRig.Text = "OmniRig Settings"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(110, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(362, 26)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Notice:" & Global.Microsoft.VisualBasic.ChrW(13) & "If you have the problem, that the frequency readout shows 0, try this option."
        '
        'cbUseVFOFreq
        '
        Me.cbUseVFOFreq.AutoSize = True
        Me.cbUseVFOFreq.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.cbUseVFOFreq.Location = New System.Drawing.Point(37, 97)
        Me.cbUseVFOFreq.Name = "cbUseVFOFreq"
        Me.cbUseVFOFreq.Size = New System.Drawing.Size(178, 17)
        Me.cbUseVFOFreq.TabIndex = 3
        Me.cbUseVFOFreq.Text = "use VFO-Freq instead of TXFreq"
        Me.cbUseVFOFreq.UseVisualStyleBackColor = True
        '
        'LabelOmniRigInfo
        '
        Me.LabelOmniRigInfo.AutoSize = True
        Me.LabelOmniRigInfo.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelOmniRigInfo.Location = New System.Drawing.Point(110, 16)
        Me.LabelOmniRigInfo.Name = "LabelOmniRigInfo"
        Me.LabelOmniRigInfo.Size = New System.Drawing.Size(445, 65)
        Me.LabelOmniRigInfo.TabIndex = 2
        Me.LabelOmniRigInfo.Text = resources.GetString("LabelOmniRigInfo.Text")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbUseTCI)
        Me.GroupBox1.Controls.Add(Me.rbUseOmniRig)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Gainsboro
        Me.GroupBox1.Location = New System.Drawing.Point(12, 36)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(561, 100)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select communication"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Black
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveCloseToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SaveCloseToolStripMenuItem
        '
        Me.SaveCloseToolStripMenuItem.ForeColor = System.Drawing.Color.Gainsboro
        Me.SaveCloseToolStripMenuItem.Name = "SaveCloseToolStripMenuItem"
        Me.SaveCloseToolStripMenuItem.Size = New System.Drawing.Size(98, 20)
        Me.SaveCloseToolStripMenuItem.Text = "Save and Close"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbDecimals)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.cbUseClosest)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.cbUseTextInd)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.tbLabelDevice3)
        Me.GroupBox2.Controls.Add(Me.cbThirdDevice)
        Me.GroupBox2.Controls.Add(Me.tbLabelDevice2)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.tbLabelDevice)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.tbLabelInd)
        Me.GroupBox2.Controls.Add(Me.tbLabelLoad)
        Me.GroupBox2.Controls.Add(Me.tbLabelTune)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cbOnTop)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Gainsboro
        Me.GroupBox2.Location = New System.Drawing.Point(11, 471)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(562, 192)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Misc"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(252, 132)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(284, 52)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Notice for Device 2 and 3:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Since TunerReminder sorts the entries found by frequency," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "n" &
    "aming devices 2 and 3 may not make sense in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "some situations."
        '
        'cbDebug
        '
        Me.cbDebug.AutoSize = True
        Me.cbDebug.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.cbDebug.Location = New System.Drawing.Point(303, 676)
        Me.cbDebug.Name = "cbDebug"
        Me.cbDebug.Size = New System.Drawing.Size(106, 17)
        Me.cbDebug.TabIndex = 19
        Me.cbDebug.Text = "create debug log"
        Me.cbDebug.UseVisualStyleBackColor = True
        '
        'cbUseClosest
        '
        Me.cbUseClosest.AutoSize = True
        Me.cbUseClosest.Location = New System.Drawing.Point(313, 64)
        Me.cbUseClosest.Name = "cbUseClosest"
        Me.cbUseClosest.Size = New System.Drawing.Size(111, 17)
        Me.cbUseClosest.TabIndex = 18
        Me.cbUseClosest.Text = "use closest match"
        Me.cbUseClosest.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(333, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(209, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "this ignores the span (+/- 20khz) on lookup"
        '
        'cbUseTextInd
        '
        Me.cbUseTextInd.AutoSize = True
        Me.cbUseTextInd.Location = New System.Drawing.Point(313, 42)
        Me.cbUseTextInd.Name = "cbUseTextInd"
        Me.cbUseTextInd.Size = New System.Drawing.Size(168, 17)
        Me.cbUseTextInd.TabIndex = 14
        Me.cbUseTextInd.Text = "use text values for inductance"
        Me.cbUseTextInd.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(28, 167)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Label for Device 3"
        '
        'tbLabelDevice3
        '
        Me.tbLabelDevice3.Location = New System.Drawing.Point(146, 164)
        Me.tbLabelDevice3.Name = "tbLabelDevice3"
        Me.tbLabelDevice3.Size = New System.Drawing.Size(100, 20)
        Me.tbLabelDevice3.TabIndex = 12
        '
        'cbThirdDevice
        '
        Me.cbThirdDevice.AutoSize = True
        Me.cbThirdDevice.Location = New System.Drawing.Point(313, 20)
        Me.cbThirdDevice.Name = "cbThirdDevice"
        Me.cbThirdDevice.Size = New System.Drawing.Size(104, 17)
        Me.cbThirdDevice.TabIndex = 11
        Me.cbThirdDevice.Text = "show 3rd device"
        Me.cbThirdDevice.UseVisualStyleBackColor = True
        '
        'tbLabelDevice2
        '
        Me.tbLabelDevice2.Location = New System.Drawing.Point(146, 140)
        Me.tbLabelDevice2.Name = "tbLabelDevice2"
        Me.tbLabelDevice2.Size = New System.Drawing.Size(100, 20)
        Me.tbLabelDevice2.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(28, 143)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(94, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Label for Device 2"
        '
        'tbLabelDevice
        '
        Me.tbLabelDevice.Location = New System.Drawing.Point(146, 116)
        Me.tbLabelDevice.Name = "tbLabelDevice"
        Me.tbLabelDevice.Size = New System.Drawing.Size(100, 20)
        Me.tbLabelDevice.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(28, 119)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Label for Device"
        '
        'tbLabelInd
        '
        Me.tbLabelInd.Location = New System.Drawing.Point(146, 92)
        Me.tbLabelInd.Name = "tbLabelInd"
        Me.tbLabelInd.Size = New System.Drawing.Size(100, 20)
        Me.tbLabelInd.TabIndex = 6
        '
        'tbLabelLoad
        '
        Me.tbLabelLoad.Location = New System.Drawing.Point(146, 68)
        Me.tbLabelLoad.Name = "tbLabelLoad"
        Me.tbLabelLoad.Size = New System.Drawing.Size(100, 20)
        Me.tbLabelLoad.TabIndex = 5
        '
        'tbLabelTune
        '
        Me.tbLabelTune.Location = New System.Drawing.Point(146, 44)
        Me.tbLabelTune.Name = "tbLabelTune"
        Me.tbLabelTune.Size = New System.Drawing.Size(100, 20)
        Me.tbLabelTune.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(28, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Label for Load"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(28, 95)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Label for Inductance"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(28, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Label for Tune"
        '
        'cbOnTop
        '
        Me.cbOnTop.AutoSize = True
        Me.cbOnTop.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.cbOnTop.Location = New System.Drawing.Point(25, 20)
        Me.cbOnTop.Name = "cbOnTop"
        Me.cbOnTop.Size = New System.Drawing.Size(91, 17)
        Me.cbOnTop.TabIndex = 0
        Me.cbOnTop.Text = "always on top"
        Me.cbOnTop.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Green
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.FlatAppearance.BorderColor = System.Drawing.Color.Green
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(433, 669)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(140, 28)
        Me.btnSave.TabIndex = 10
        Me.btnSave.Text = "save and close"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label61)
        Me.GroupBox3.Controls.Add(Me.Label60)
        Me.GroupBox3.Controls.Add(Me.Label57)
        Me.GroupBox3.Controls.Add(Me.tbUDPOutPort)
        Me.GroupBox3.Controls.Add(Me.tbUDPOutAddress)
        Me.GroupBox3.Controls.Add(Me.Label58)
        Me.GroupBox3.Controls.Add(Me.Label59)
        Me.GroupBox3.Controls.Add(Me.cbUDPOut)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Gainsboro
        Me.GroupBox3.Location = New System.Drawing.Point(579, 36)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(193, 254)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "UDP Output"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(79, 141)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(92, 13)
        Me.Label61.TabIndex = 93
        Me.Label61.Text = "Default  127.0.0.1"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(30, 42)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(160, 52)
        Me.Label60.TabIndex = 92
        Me.Label60.Text = "With this option TunerReminder" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "broadcasts all data via UDP to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " the gi" &
    "ven UDP-Port. The output" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "format is XML."
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(79, 205)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(71, 13)
        Me.Label57.TabIndex = 91
        Me.Label57.Text = "Default  9120"
        '
        'tbUDPOutPort
        '
        Me.tbUDPOutPort.Location = New System.Drawing.Point(82, 180)
        Me.tbUDPOutPort.Name = "tbUDPOutPort"
        Me.tbUDPOutPort.Size = New System.Drawing.Size(100, 20)
        Me.tbUDPOutPort.TabIndex = 90
        '
        'tbUDPOutAddress
        '
        Me.tbUDPOutAddress.Location = New System.Drawing.Point(82, 118)
        Me.tbUDPOutAddress.Name = "tbUDPOutAddress"
        Me.tbUDPOutAddress.Size = New System.Drawing.Size(100, 20)
        Me.tbUDPOutAddress.TabIndex = 89
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(3, 183)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(34, 17)
        Me.Label58.TabIndex = 88
        Me.Label58.Text = "Port"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(3, 118)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(76, 17)
        Me.Label59.TabIndex = 87
        Me.Label59.Text = "IP Address"
        '
        'cbUDPOut
        '
        Me.cbUDPOut.AutoSize = True
        Me.cbUDPOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUDPOut.Location = New System.Drawing.Point(6, 19)
        Me.cbUDPOut.Name = "cbUDPOut"
        Me.cbUDPOut.Size = New System.Drawing.Size(150, 20)
        Me.cbUDPOut.TabIndex = 86
        Me.cbUDPOut.Text = "Output Data via UDP"
        Me.cbUDPOut.UseVisualStyleBackColor = True
        '
        'cbDecimals
        '
        Me.cbDecimals.AutoSize = True
        Me.cbDecimals.Location = New System.Drawing.Point(313, 107)
        Me.cbDecimals.Name = "cbDecimals"
        Me.cbDecimals.Size = New System.Drawing.Size(172, 17)
        Me.cbDecimals.TabIndex = 21
        Me.cbDecimals.Text = "allow decimal on tune and load"
        Me.cbDecimals.UseVisualStyleBackColor = True
        '
        'settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(784, 711)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cbDebug)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbOmniRig)
        Me.Controls.Add(Me.gbTCI)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(800, 750)
        Me.MinimumSize = New System.Drawing.Size(800, 750)
        Me.Name = "settings"
        Me.Text = "Setup"
        Me.gbTCI.ResumeLayout(False)
        Me.gbTCI.PerformLayout()
        Me.gbOmniRig.ResumeLayout(False)
        Me.gbOmniRig.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents rbUseTCI As RadioButton
    Friend WithEvents rbUseOmniRig As RadioButton
    Friend WithEvents LabelTCIIPInfo As Label
    Friend WithEvents port As TextBox
    Friend WithEvents ipaddress As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents rbOmniRigNr2 As RadioButton
    Friend WithEvents rbOmniRigNr1 As RadioButton
    Friend WithEvents gbTCI As GroupBox
    Friend WithEvents gbOmniRig As GroupBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents LabelOmniRigInfo As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SaveCloseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LabelTCIPortInfo As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents cbOnTop As CheckBox
    Friend WithEvents cbUseVFOFreq As CheckBox
    Friend WithEvents btnSave As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents rbTCIReceiver2 As RadioButton
    Friend WithEvents rbTCIReceiver1 As RadioButton
    Friend WithEvents Label5 As Label
    Friend WithEvents tbLabelInd As TextBox
    Friend WithEvents tbLabelLoad As TextBox
    Friend WithEvents tbLabelTune As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents tbLabelDevice As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents tbLabelDevice2 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents cbThirdDevice As CheckBox
    Friend WithEvents Label10 As Label
    Friend WithEvents tbLabelDevice3 As TextBox
    Friend WithEvents cbUseTextInd As CheckBox
    Friend WithEvents Label12 As Label
    Friend WithEvents cbUseClosest As CheckBox
    Friend WithEvents cbDebug As CheckBox
    Friend WithEvents Label11 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label61 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents tbUDPOutPort As TextBox
    Friend WithEvents tbUDPOutAddress As TextBox
    Friend WithEvents Label58 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents cbUDPOut As CheckBox
    Friend WithEvents cbDecimals As CheckBox
End Class
