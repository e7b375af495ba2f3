Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.load = New System.Windows.Forms.Button()
        Me.clear = New System.Windows.Forms.Button()
        Me.filter = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.tray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.LblOmniRig = New System.Windows.Forms.Label()
        Me.VFOBFreqLbl = New System.Windows.Forms.Label()
        Me.RigStatus = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolTipUDP = New System.Windows.Forms.ToolTip(Me.components)
        Me.TXFreqLbl = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddChangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemOnTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.receivedTxt = New System.Windows.Forms.RichTextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PanelB = New System.Windows.Forms.Panel()
        Me.TXIndB = New System.Windows.Forms.Label()
        Me.VFOBLbl = New System.Windows.Forms.Label()
        Me.RXIndB = New System.Windows.Forms.Label()
        Me.LblTuneButton = New System.Windows.Forms.Label()
        Me.LabelSearching = New System.Windows.Forms.Label()
        Me.PanelA = New System.Windows.Forms.Panel()
        Me.ModeA = New System.Windows.Forms.Label()
        Me.VFOLabel = New System.Windows.Forms.Label()
        Me.TXIndA = New System.Windows.Forms.Label()
        Me.RXIndA = New System.Windows.Forms.Label()
        Me.LabelSplit = New System.Windows.Forms.Label()
        Me.LabelTXRX = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelConnStatus = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TimerTCITune = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipbtnTCI = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rawfreqTX = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.rawfreqRX = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.rawfreqa = New System.Windows.Forms.Label()
        Me.rawfreqb = New System.Windows.Forms.Label()
        Me.debug = New System.Windows.Forms.RichTextBox()
        Me.PanelSecondDevice = New System.Windows.Forms.Panel()
        Me.LabelMatch2 = New System.Windows.Forms.Label()
        Me.PicEditTunerValues2 = New System.Windows.Forms.PictureBox()
        Me.LabelTune2 = New System.Windows.Forms.Label()
        Me.FoundTune2 = New System.Windows.Forms.Label()
        Me.LabelLoad2 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.FoundLoad2 = New System.Windows.Forms.Label()
        Me.LabelInd2 = New System.Windows.Forms.Label()
        Me.FoundInductance2 = New System.Windows.Forms.Label()
        Me.LabelDevice2 = New System.Windows.Forms.Label()
        Me.FoundDevice2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PicEditTunerValues = New System.Windows.Forms.PictureBox()
        Me.LabelTune1 = New System.Windows.Forms.Label()
        Me.FoundTune = New System.Windows.Forms.Label()
        Me.LabelLoad1 = New System.Windows.Forms.Label()
        Me.LabelMatch = New System.Windows.Forms.Label()
        Me.FoundLoad = New System.Windows.Forms.Label()
        Me.LabelInd1 = New System.Windows.Forms.Label()
        Me.FoundInductance = New System.Windows.Forms.Label()
        Me.LabelDevice1 = New System.Windows.Forms.Label()
        Me.FoundDevice = New System.Windows.Forms.Label()
        Me.PanelThirdDevice = New System.Windows.Forms.Panel()
        Me.LabelMatch3 = New System.Windows.Forms.Label()
        Me.PicEditTunerValues3 = New System.Windows.Forms.PictureBox()
        Me.LabelTune3 = New System.Windows.Forms.Label()
        Me.FoundTune3 = New System.Windows.Forms.Label()
        Me.LabelLoad3 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.FoundLoad3 = New System.Windows.Forms.Label()
        Me.LabelInd3 = New System.Windows.Forms.Label()
        Me.FoundInductance3 = New System.Windows.Forms.Label()
        Me.LabelDevice3 = New System.Windows.Forms.Label()
        Me.FoundDevice3 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ListenerWatchDog = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.lblUDPOut = New System.Windows.Forms.Label()
        Me.TimerUDPLed = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.lblCountDown = New System.Windows.Forms.Label()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.TimerCloseMsg = New System.Windows.Forms.Timer(Me.components)
        Me.pbDonate = New System.Windows.Forms.PictureBox()
        Me.lblCallsign = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.PanelSecondDevice.SuspendLayout()
        CType(Me.PicEditTunerValues2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PicEditTunerValues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelThirdDevice.SuspendLayout()
        CType(Me.PicEditTunerValues3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMsg.SuspendLayout()
        CType(Me.pbDonate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'load
        '
        Me.load.AutoSize = True
        Me.load.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.load.Location = New System.Drawing.Point(396, 368)
        Me.load.Name = "load"
        Me.load.Size = New System.Drawing.Size(41, 23)
        Me.load.TabIndex = 1
        Me.load.Text = "Load"
        Me.load.UseVisualStyleBackColor = True
        Me.load.Visible = False
        '
        'clear
        '
        Me.clear.Location = New System.Drawing.Point(396, 397)
        Me.clear.Name = "clear"
        Me.clear.Size = New System.Drawing.Size(75, 23)
        Me.clear.TabIndex = 2
        Me.clear.Text = "Clear"
        Me.clear.UseVisualStyleBackColor = True
        Me.clear.Visible = False
        '
        'filter
        '
        Me.filter.Location = New System.Drawing.Point(396, 426)
        Me.filter.Name = "filter"
        Me.filter.Size = New System.Drawing.Size(75, 23)
        Me.filter.TabIndex = 3
        Me.filter.Text = "Filter"
        Me.filter.UseVisualStyleBackColor = True
        Me.filter.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(410, 281)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(27, 20)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(239, 466)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(444, 157)
        Me.DataGridView1.TabIndex = 6
        Me.DataGridView1.Visible = False
        Me.DataGridView1.AllowUserToAddRows = False
        '
        'tray
        '
        Me.tray.Icon = CType(resources.GetObject("tray.Icon"), System.Drawing.Icon)
        Me.tray.Text = "TunerReminder (right-Click for menu)"
        Me.tray.Visible = True
        '
        'LblOmniRig
        '
        Me.LblOmniRig.AutoSize = True
        Me.LblOmniRig.ForeColor = System.Drawing.Color.Lime
        Me.LblOmniRig.Location = New System.Drawing.Point(408, 62)
        Me.LblOmniRig.Name = "LblOmniRig"
        Me.LblOmniRig.Size = New System.Drawing.Size(39, 13)
        Me.LblOmniRig.TabIndex = 14
        Me.LblOmniRig.Text = "Label4"
        Me.LblOmniRig.Visible = False
        '
        'VFOBFreqLbl
        '
        Me.VFOBFreqLbl.BackColor = System.Drawing.Color.Transparent
        Me.VFOBFreqLbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VFOBFreqLbl.ForeColor = System.Drawing.Color.CadetBlue
        Me.VFOBFreqLbl.Location = New System.Drawing.Point(18, 3)
        Me.VFOBFreqLbl.Name = "VFOBFreqLbl"
        Me.VFOBFreqLbl.Size = New System.Drawing.Size(102, 20)
        Me.VFOBFreqLbl.TabIndex = 15
        Me.VFOBFreqLbl.Text = "0"
        Me.VFOBFreqLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.VFOBFreqLbl.UseCompatibleTextRendering = True
        '
        'RigStatus
        '
        Me.RigStatus.AutoSize = True
        Me.RigStatus.ForeColor = System.Drawing.Color.Lime
        Me.RigStatus.Location = New System.Drawing.Point(355, 26)
        Me.RigStatus.Name = "RigStatus"
        Me.RigStatus.Size = New System.Drawing.Size(39, 13)
        Me.RigStatus.TabIndex = 17
        Me.RigStatus.Text = "Label4"
        Me.RigStatus.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Yellow
        Me.Label6.Location = New System.Drawing.Point(536, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Label6"
        Me.Label6.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(255, PM_VFOAA, 255)
        Me.Label7.Location = New System.Drawing.Point(501, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Label7"
        Me.Label7.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.Label8.Location = New System.Drawing.Point(140, 98)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Label8"
        Me.Label8.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(255, PM_VFOAA, PM_VFOAA)
        Me.Label9.Location = New System.Drawing.Point(408, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Label9"
        Me.Label9.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(325, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Label10"
        Me.Label10.Visible = False
        '
        'ToolTipUDP
        '
        Me.ToolTipUDP.BackColor = System.Drawing.Color.Black
        Me.ToolTipUDP.ForeColor = System.Drawing.Color.PaleGreen
        '
        'TXFreqLbl
        '
        Me.TXFreqLbl.BackColor = System.Drawing.Color.Transparent
        Me.TXFreqLbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TXFreqLbl.ForeColor = System.Drawing.Color.CadetBlue
        Me.TXFreqLbl.Location = New System.Drawing.Point(19, 3)
        Me.TXFreqLbl.Name = "TXFreqLbl"
        Me.TXFreqLbl.Size = New System.Drawing.Size(101, 20)
        Me.TXFreqLbl.TabIndex = 16
        Me.TXFreqLbl.Text = "Freq"
        Me.TXFreqLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipUDP.SetToolTip(Me.TXFreqLbl, "Click here, to add, edit or remove the record")
        Me.TXFreqLbl.UseCompatibleTextRendering = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Black
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.AddChangeToolStripMenuItem, Me.ToolStripMenuItemOnTop, Me.ExitToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(465, 24)
        Me.MenuStrip1.TabIndex = 27
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.ForeColor = System.Drawing.Color.Gainsboro
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.SettingsToolStripMenuItem.Text = "Setup"
        '
        'AddChangeToolStripMenuItem
        '
        Me.AddChangeToolStripMenuItem.ForeColor = System.Drawing.Color.Gainsboro
        Me.AddChangeToolStripMenuItem.Name = "AddChangeToolStripMenuItem"
        Me.AddChangeToolStripMenuItem.Size = New System.Drawing.Size(87, 20)
        Me.AddChangeToolStripMenuItem.Text = "Add/Change"
        '
        'ToolStripMenuItemOnTop
        '
        Me.ToolStripMenuItemOnTop.BackColor = System.Drawing.Color.Black
        Me.ToolStripMenuItemOnTop.ForeColor = System.Drawing.Color.Gainsboro
        Me.ToolStripMenuItemOnTop.Name = "ToolStripMenuItemOnTop"
        Me.ToolStripMenuItemOnTop.Size = New System.Drawing.Size(56, 20)
        Me.ToolStripMenuItemOnTop.Text = "On top"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.ForeColor = System.Drawing.Color.Gainsboro
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(38, 20)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.ForeColor = System.Drawing.Color.Gainsboro
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(24, 20)
        Me.AboutToolStripMenuItem.Text = "?"
        '
        'receivedTxt
        '
        Me.receivedTxt.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.receivedTxt.Location = New System.Drawing.Point(6, 404)
        Me.receivedTxt.Name = "receivedTxt"
        Me.receivedTxt.Size = New System.Drawing.Size(711, 203)
        Me.receivedTxt.TabIndex = 28
        Me.receivedTxt.Text = ""
        Me.receivedTxt.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(372, 575)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 29
        Me.Button2.Text = "clear"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Gold
        Me.Label12.Location = New System.Drawing.Point(19, 605)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "Label12"
        Me.Label12.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Chartreuse
        Me.Label13.Location = New System.Drawing.Point(19, 629)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 13)
        Me.Label13.TabIndex = PM_RITOFFSET
        Me.Label13.Text = "Label13"
        Me.Label13.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(255, PM_VFOAA, PM_VFOAA)
        Me.Label11.Location = New System.Drawing.Point(408, 124)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 13)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "Label11"
        Me.Label11.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(255, PM_VFOAA, PM_VFOAA)
        Me.Label14.Location = New System.Drawing.Point(408, 137)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Label14"
        Me.Label14.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(471, 230)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "custom font"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'PanelB
        '
        Me.PanelB.BackColor = System.Drawing.Color.Black
        Me.PanelB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PanelB.Controls.Add(Me.TXIndB)
        Me.PanelB.Controls.Add(Me.VFOBLbl)
        Me.PanelB.Controls.Add(Me.RXIndB)
        Me.PanelB.Controls.Add(Me.VFOBFreqLbl)
        Me.PanelB.Location = New System.Drawing.Point(137, 27)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(127, 44)
        Me.PanelB.TabIndex = 40
        '
        'TXIndB
        '
        Me.TXIndB.AutoSize = True
        Me.TXIndB.BackColor = System.Drawing.Color.DarkRed
        Me.TXIndB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXIndB.ForeColor = System.Drawing.Color.Gray
        Me.TXIndB.Location = New System.Drawing.Point(30, 25)
        Me.TXIndB.Name = "TXIndB"
        Me.TXIndB.Size = New System.Drawing.Size(23, 13)
        Me.TXIndB.TabIndex = 55
        Me.TXIndB.Text = "TX"
        '
        'VFOBLbl
        '
        Me.VFOBLbl.AutoSize = True
        Me.VFOBLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VFOBLbl.ForeColor = System.Drawing.Color.CadetBlue
        Me.VFOBLbl.Location = New System.Drawing.Point(1, 1)
        Me.VFOBLbl.Name = "VFOBLbl"
        Me.VFOBLbl.Size = New System.Drawing.Size(38, 13)
        Me.VFOBLbl.TabIndex = 55
        Me.VFOBLbl.Text = "VFO B"
        '
        'RXIndB
        '
        Me.RXIndB.AutoSize = True
        Me.RXIndB.BackColor = System.Drawing.Color.DarkGreen
        Me.RXIndB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RXIndB.ForeColor = System.Drawing.Color.Gray
        Me.RXIndB.Location = New System.Drawing.Point(5, 25)
        Me.RXIndB.Name = "RXIndB"
        Me.RXIndB.Size = New System.Drawing.Size(24, 13)
        Me.RXIndB.TabIndex = 37
        Me.RXIndB.Text = "RX"
        '
        'LblTuneButton
        '
        Me.LblTuneButton.AutoSize = True
        Me.LblTuneButton.BackColor = System.Drawing.Color.Green
        Me.LblTuneButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblTuneButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTuneButton.ForeColor = System.Drawing.Color.White
        Me.LblTuneButton.Location = New System.Drawing.Point(213, 242)
        Me.LblTuneButton.Name = "LblTuneButton"
        Me.LblTuneButton.Size = New System.Drawing.Size(45, 17)
        Me.LblTuneButton.TabIndex = 54
        Me.LblTuneButton.Text = "Tune"
        Me.LblTuneButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblTuneButton.Visible = False
        '
        'LabelSearching
        '
        Me.LabelSearching.AutoSize = True
        Me.LabelSearching.BackColor = System.Drawing.Color.Yellow
        Me.LabelSearching.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSearching.ForeColor = System.Drawing.Color.Black
        Me.LabelSearching.Location = New System.Drawing.Point(196, 224)
        Me.LabelSearching.MinimumSize = New System.Drawing.Size(65, 15)
        Me.LabelSearching.Name = "LabelSearching"
        Me.LabelSearching.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.LabelSearching.Size = New System.Drawing.Size(67, 15)
        Me.LabelSearching.TabIndex = 36
        Me.LabelSearching.Text = "searching ..."
        Me.LabelSearching.Visible = False
        '
        'PanelA
        '
        Me.PanelA.BackColor = System.Drawing.Color.Black
        Me.PanelA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PanelA.Controls.Add(Me.ModeA)
        Me.PanelA.Controls.Add(Me.VFOLabel)
        Me.PanelA.Controls.Add(Me.TXIndA)
        Me.PanelA.Controls.Add(Me.RXIndA)
        Me.PanelA.Controls.Add(Me.TXFreqLbl)
        Me.PanelA.Controls.Add(Me.LabelSplit)
        Me.PanelA.Location = New System.Drawing.Point(3, 27)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(127, 44)
        Me.PanelA.TabIndex = 39
        '
        'ModeA
        '
        Me.ModeA.AutoSize = True
        Me.ModeA.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModeA.ForeColor = System.Drawing.Color.CadetBlue
        Me.ModeA.Location = New System.Drawing.Point(4, 13)
        Me.ModeA.Name = "ModeA"
        Me.ModeA.Size = New System.Drawing.Size(0, 12)
        Me.ModeA.TabIndex = 55
        '
        'VFOLabel
        '
        Me.VFOLabel.AutoSize = True
        Me.VFOLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VFOLabel.ForeColor = System.Drawing.Color.CadetBlue
        Me.VFOLabel.Location = New System.Drawing.Point(1, 1)
        Me.VFOLabel.Name = "VFOLabel"
        Me.VFOLabel.Size = New System.Drawing.Size(38, 13)
        Me.VFOLabel.TabIndex = 54
        Me.VFOLabel.Text = "VFO A"
        '
        'TXIndA
        '
        Me.TXIndA.AutoSize = True
        Me.TXIndA.BackColor = System.Drawing.Color.DarkRed
        Me.TXIndA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXIndA.ForeColor = System.Drawing.Color.Gray
        Me.TXIndA.Location = New System.Drawing.Point(31, 25)
        Me.TXIndA.Name = "TXIndA"
        Me.TXIndA.Size = New System.Drawing.Size(23, 13)
        Me.TXIndA.TabIndex = 39
        Me.TXIndA.Text = "TX"
        '
        'RXIndA
        '
        Me.RXIndA.AutoSize = True
        Me.RXIndA.BackColor = System.Drawing.Color.Green
        Me.RXIndA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RXIndA.ForeColor = System.Drawing.Color.White
        Me.RXIndA.Location = New System.Drawing.Point(6, 25)
        Me.RXIndA.Name = "RXIndA"
        Me.RXIndA.Size = New System.Drawing.Size(24, 13)
        Me.RXIndA.TabIndex = 38
        Me.RXIndA.Text = "RX"
        '
        'LabelSplit
        '
        Me.LabelSplit.AutoSize = True
        Me.LabelSplit.BackColor = System.Drawing.Color.Gray
        Me.LabelSplit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSplit.ForeColor = System.Drawing.Color.Black
        Me.LabelSplit.Location = New System.Drawing.Point(78, 25)
        Me.LabelSplit.Name = "LabelSplit"
        Me.LabelSplit.Size = New System.Drawing.Size(37, 13)
        Me.LabelSplit.TabIndex = 31
        Me.LabelSplit.Text = "SPLIT"
        '
        'LabelTXRX
        '
        Me.LabelTXRX.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTXRX.Location = New System.Drawing.Point(100, 385)
        Me.LabelTXRX.Margin = New System.Windows.Forms.Padding(1)
        Me.LabelTXRX.Name = "LabelTXRX"
        Me.LabelTXRX.Size = New System.Drawing.Size(17, 10)
        Me.LabelTXRX.TabIndex = 37
        Me.LabelTXRX.Text = "RX"
        Me.LabelTXRX.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.LightGray
        Me.Label15.Location = New System.Drawing.Point(91, 330)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(26, 13)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "kHz"
        Me.Label15.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.LightGray
        Me.Label4.Location = New System.Drawing.Point(206, 385)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Rig Freq"
        Me.Label4.Visible = False
        '
        'LabelConnStatus
        '
        Me.LabelConnStatus.ForeColor = System.Drawing.Color.Tan
        Me.LabelConnStatus.Location = New System.Drawing.Point(2, 225)
        Me.LabelConnStatus.Name = "LabelConnStatus"
        Me.LabelConnStatus.Size = New System.Drawing.Size(261, 34)
        Me.LabelConnStatus.TabIndex = 42
        Me.LabelConnStatus.Text = "wait ..."
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(199, 226)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 13)
        Me.Label17.TabIndex = 43
        Me.Label17.Text = "Label17"
        Me.Label17.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label18.Location = New System.Drawing.Point(501, 167)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(45, 13)
        Me.Label18.TabIndex = 44
        Me.Label18.Text = "Label18"
        Me.Label18.Visible = False
        '
        'TimerTCITune
        '
        Me.TimerTCITune.Interval = 300
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(11, 328)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "TX Freq"
        Me.Label1.Visible = False
        '
        'rawfreqTX
        '
        Me.rawfreqTX.AutoSize = True
        Me.rawfreqTX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rawfreqTX.ForeColor = System.Drawing.Color.Lime
        Me.rawfreqTX.Location = New System.Drawing.Point(139, 323)
        Me.rawfreqTX.Name = "rawfreqTX"
        Me.rawfreqTX.Size = New System.Drawing.Size(59, 20)
        Me.rawfreqTX.TabIndex = 47
        Me.rawfreqTX.Text = "99999"
        Me.rawfreqTX.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(11, 358)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(46, 13)
        Me.Label16.TabIndex = 48
        Me.Label16.Text = "RX Freq"
        Me.Label16.Visible = False
        '
        'rawfreqRX
        '
        Me.rawfreqRX.AutoSize = True
        Me.rawfreqRX.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rawfreqRX.ForeColor = System.Drawing.Color.Lime
        Me.rawfreqRX.Location = New System.Drawing.Point(139, 354)
        Me.rawfreqRX.Name = "rawfreqRX"
        Me.rawfreqRX.Size = New System.Drawing.Size(59, 20)
        Me.rawfreqRX.TabIndex = 49
        Me.rawfreqRX.Text = "99999"
        Me.rawfreqRX.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(11, 388)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 13)
        Me.Label20.TabIndex = TimerInterval
        Me.Label20.Text = "Freq A"
        Me.Label20.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(11, 417)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(38, 13)
        Me.Label23.TabIndex = 51
        Me.Label23.Text = "Freq B"
        Me.Label23.Visible = False
        '
        'rawfreqa
        '
        Me.rawfreqa.AutoSize = True
        Me.rawfreqa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rawfreqa.ForeColor = System.Drawing.Color.Lime
        Me.rawfreqa.Location = New System.Drawing.Point(139, 385)
        Me.rawfreqa.Name = "rawfreqa"
        Me.rawfreqa.Size = New System.Drawing.Size(59, 20)
        Me.rawfreqa.TabIndex = 52
        Me.rawfreqa.Text = "99999"
        Me.rawfreqa.Visible = False
        '
        'rawfreqb
        '
        Me.rawfreqb.AutoSize = True
        Me.rawfreqb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rawfreqb.ForeColor = System.Drawing.Color.Lime
        Me.rawfreqb.Location = New System.Drawing.Point(139, 413)
        Me.rawfreqb.Name = "rawfreqb"
        Me.rawfreqb.Size = New System.Drawing.Size(59, 20)
        Me.rawfreqb.TabIndex = 53
        Me.rawfreqb.Text = "99999"
        Me.rawfreqb.Visible = False
        '
        'debug
        '
        Me.debug.Location = New System.Drawing.Point(328, 17)
        Me.debug.Name = "debug"
        Me.debug.Size = New System.Drawing.Size(343, 236)
        Me.debug.TabIndex = 57
        Me.debug.Text = ""
        Me.debug.Visible = False
        '
        'PanelSecondDevice
        '
        Me.PanelSecondDevice.BackgroundImage = My.Resources.lcddisplay_dark
        Me.PanelSecondDevice.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelSecondDevice.Controls.Add(Me.LabelMatch2)
        Me.PanelSecondDevice.Controls.Add(Me.PicEditTunerValues2)
        Me.PanelSecondDevice.Controls.Add(Me.LabelTune2)
        Me.PanelSecondDevice.Controls.Add(Me.FoundTune2)
        Me.PanelSecondDevice.Controls.Add(Me.LabelLoad2)
        Me.PanelSecondDevice.Controls.Add(Me.Label22)
        Me.PanelSecondDevice.Controls.Add(Me.FoundLoad2)
        Me.PanelSecondDevice.Controls.Add(Me.LabelInd2)
        Me.PanelSecondDevice.Controls.Add(Me.FoundInductance2)
        Me.PanelSecondDevice.Controls.Add(Me.LabelDevice2)
        Me.PanelSecondDevice.Controls.Add(Me.FoundDevice2)
        Me.PanelSecondDevice.Location = New System.Drawing.Point(4, 124)
        Me.PanelSecondDevice.Name = "PanelSecondDevice"
        Me.PanelSecondDevice.Size = New System.Drawing.Size(260, 49)
        Me.PanelSecondDevice.TabIndex = 45
        '
        'LabelMatch2
        '
        Me.LabelMatch2.AutoSize = True
        Me.LabelMatch2.BackColor = System.Drawing.Color.Transparent
        Me.LabelMatch2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMatch2.ForeColor = System.Drawing.Color.Black
        Me.LabelMatch2.Location = New System.Drawing.Point(165, 28)
        Me.LabelMatch2.Name = "LabelMatch2"
        Me.LabelMatch2.Size = New System.Drawing.Size(0, 13)
        Me.LabelMatch2.TabIndex = 46
        '
        'PicEditTunerValues2
        '
        Me.PicEditTunerValues2.BackColor = System.Drawing.Color.Transparent
        Me.PicEditTunerValues2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicEditTunerValues2.Image = CType(resources.GetObject("PicEditTunerValues2.Image"), System.Drawing.Image)
        Me.PicEditTunerValues2.Location = New System.Drawing.Point(240, 5)
        Me.PicEditTunerValues2.Name = "PicEditTunerValues2"
        Me.PicEditTunerValues2.Size = New System.Drawing.Size(18, 16)
        Me.PicEditTunerValues2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicEditTunerValues2.TabIndex = 34
        Me.PicEditTunerValues2.TabStop = False
        Me.PicEditTunerValues2.Visible = False
        '
        'LabelTune2
        '
        Me.LabelTune2.AutoSize = True
        Me.LabelTune2.BackColor = System.Drawing.Color.Transparent
        Me.LabelTune2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTune2.ForeColor = System.Drawing.Color.LightGray
        Me.LabelTune2.Location = New System.Drawing.Point(3, 8)
        Me.LabelTune2.Name = "LabelTune2"
        Me.LabelTune2.Size = New System.Drawing.Size(36, 13)
        Me.LabelTune2.TabIndex = 9
        Me.LabelTune2.Text = "Tune"
        '
        'FoundTune2
        '
        Me.FoundTune2.AutoSize = True
        Me.FoundTune2.BackColor = System.Drawing.Color.Transparent
        Me.FoundTune2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FoundTune2.ForeColor = System.Drawing.Color.LawnGreen
        Me.FoundTune2.Location = New System.Drawing.Point(44, 6)
        Me.FoundTune2.Name = "FoundTune2"
        Me.FoundTune2.Size = New System.Drawing.Size(30, 15)
        Me.FoundTune2.TabIndex = 5
        Me.FoundTune2.Text = "- - -"
        '
        'LabelLoad2
        '
        Me.LabelLoad2.AutoSize = True
        Me.LabelLoad2.BackColor = System.Drawing.Color.Transparent
        Me.LabelLoad2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLoad2.ForeColor = System.Drawing.Color.LightGray
        Me.LabelLoad2.Location = New System.Drawing.Point(78, 8)
        Me.LabelLoad2.Name = "LabelLoad2"
        Me.LabelLoad2.Size = New System.Drawing.Size(35, 13)
        Me.LabelLoad2.TabIndex = 10
        Me.LabelLoad2.Text = "Load"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(159, 26)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(0, 13)
        Me.Label22.TabIndex = 33
        '
        'FoundLoad2
        '
        Me.FoundLoad2.AutoSize = True
        Me.FoundLoad2.BackColor = System.Drawing.Color.Transparent
        Me.FoundLoad2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FoundLoad2.ForeColor = System.Drawing.Color.LawnGreen
        Me.FoundLoad2.Location = New System.Drawing.Point(117, 6)
        Me.FoundLoad2.Name = "FoundLoad2"
        Me.FoundLoad2.Size = New System.Drawing.Size(30, 15)
        Me.FoundLoad2.TabIndex = 11
        Me.FoundLoad2.Text = "- - -"
        '
        'LabelInd2
        '
        Me.LabelInd2.AutoSize = True
        Me.LabelInd2.BackColor = System.Drawing.Color.Transparent
        Me.LabelInd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInd2.ForeColor = System.Drawing.Color.LightGray
        Me.LabelInd2.Location = New System.Drawing.Point(154, 8)
        Me.LabelInd2.Name = "LabelInd2"
        Me.LabelInd2.Size = New System.Drawing.Size(29, 13)
        Me.LabelInd2.TabIndex = 12
        Me.LabelInd2.Text = "Ind."
        '
        'FoundInductance2
        '
        Me.FoundInductance2.AutoSize = True
        Me.FoundInductance2.BackColor = System.Drawing.Color.Transparent
        Me.FoundInductance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FoundInductance2.ForeColor = System.Drawing.Color.LawnGreen
        Me.FoundInductance2.Location = New System.Drawing.Point(193, 6)
        Me.FoundInductance2.Name = "FoundInductance2"
        Me.FoundInductance2.Size = New System.Drawing.Size(30, 15)
        Me.FoundInductance2.TabIndex = 13
        Me.FoundInductance2.Text = "- - -"
        '
        'LabelDevice2
        '
        Me.LabelDevice2.AutoSize = True
        Me.LabelDevice2.BackColor = System.Drawing.Color.Transparent
        Me.LabelDevice2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDevice2.ForeColor = System.Drawing.Color.LightGray
        Me.LabelDevice2.Location = New System.Drawing.Point(4, 28)
        Me.LabelDevice2.Name = "LabelDevice2"
        Me.LabelDevice2.Size = New System.Drawing.Size(47, 13)
        Me.LabelDevice2.TabIndex = 19
        Me.LabelDevice2.Text = "Device"
        '
        'FoundDevice2
        '
        Me.FoundDevice2.AutoSize = True
        Me.FoundDevice2.BackColor = System.Drawing.Color.Transparent
        Me.FoundDevice2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FoundDevice2.ForeColor = System.Drawing.Color.LawnGreen
        Me.FoundDevice2.Location = New System.Drawing.Point(61, 26)
        Me.FoundDevice2.Name = "FoundDevice2"
        Me.FoundDevice2.Size = New System.Drawing.Size(30, 15)
        Me.FoundDevice2.TabIndex = 20
        Me.FoundDevice2.Text = "- - -"
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = My.Resources.lcddisplay_dark
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.PicEditTunerValues)
        Me.Panel3.Controls.Add(Me.LabelTune1)
        Me.Panel3.Controls.Add(Me.FoundTune)
        Me.Panel3.Controls.Add(Me.LabelLoad1)
        Me.Panel3.Controls.Add(Me.LabelMatch)
        Me.Panel3.Controls.Add(Me.FoundLoad)
        Me.Panel3.Controls.Add(Me.LabelInd1)
        Me.Panel3.Controls.Add(Me.FoundInductance)
        Me.Panel3.Controls.Add(Me.LabelDevice1)
        Me.Panel3.Controls.Add(Me.FoundDevice)
        Me.Panel3.Location = New System.Drawing.Point(4, 75)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(260, 49)
        Me.Panel3.TabIndex = 41
        '
        'PicEditTunerValues
        '
        Me.PicEditTunerValues.BackColor = System.Drawing.Color.Transparent
        Me.PicEditTunerValues.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicEditTunerValues.Image = CType(resources.GetObject("PicEditTunerValues.Image"), System.Drawing.Image)
        Me.PicEditTunerValues.Location = New System.Drawing.Point(240, 5)
        Me.PicEditTunerValues.Name = "PicEditTunerValues"
        Me.PicEditTunerValues.Size = New System.Drawing.Size(18, 16)
        Me.PicEditTunerValues.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicEditTunerValues.TabIndex = 34
        Me.PicEditTunerValues.TabStop = False
        Me.PicEditTunerValues.Visible = False
        '
        'LabelTune1
        '
        Me.LabelTune1.AutoSize = True
        Me.LabelTune1.BackColor = System.Drawing.Color.Transparent
        Me.LabelTune1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTune1.ForeColor = System.Drawing.Color.LightGray
        Me.LabelTune1.Location = New System.Drawing.Point(3, 8)
        Me.LabelTune1.Name = "LabelTune1"
        Me.LabelTune1.Size = New System.Drawing.Size(36, 13)
        Me.LabelTune1.TabIndex = 9
        Me.LabelTune1.Text = "Tune"
        '
        'FoundTune
        '
        Me.FoundTune.AutoSize = True
        Me.FoundTune.BackColor = System.Drawing.Color.Transparent
        Me.FoundTune.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FoundTune.ForeColor = System.Drawing.Color.LawnGreen
        Me.FoundTune.Location = New System.Drawing.Point(43, 6)
        Me.FoundTune.Name = "FoundTune"
        Me.FoundTune.Size = New System.Drawing.Size(30, 15)
        Me.FoundTune.TabIndex = 5
        Me.FoundTune.Text = "- - -"
        '
        'LabelLoad1
        '
        Me.LabelLoad1.AutoSize = True
        Me.LabelLoad1.BackColor = System.Drawing.Color.Transparent
        Me.LabelLoad1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLoad1.ForeColor = System.Drawing.Color.LightGray
        Me.LabelLoad1.Location = New System.Drawing.Point(78, 8)
        Me.LabelLoad1.Name = "LabelLoad1"
        Me.LabelLoad1.Size = New System.Drawing.Size(35, 13)
        Me.LabelLoad1.TabIndex = 10
        Me.LabelLoad1.Text = "Load"
        '
        'LabelMatch
        '
        Me.LabelMatch.AutoSize = True
        Me.LabelMatch.BackColor = System.Drawing.Color.Transparent
        Me.LabelMatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMatch.ForeColor = System.Drawing.Color.Black
        Me.LabelMatch.Location = New System.Drawing.Point(165, 28)
        Me.LabelMatch.Name = "LabelMatch"
        Me.LabelMatch.Size = New System.Drawing.Size(0, 13)
        Me.LabelMatch.TabIndex = 33
        '
        'FoundLoad
        '
        Me.FoundLoad.AutoSize = True
        Me.FoundLoad.BackColor = System.Drawing.Color.Transparent
        Me.FoundLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FoundLoad.ForeColor = System.Drawing.Color.LawnGreen
        Me.FoundLoad.Location = New System.Drawing.Point(117, 6)
        Me.FoundLoad.Name = "FoundLoad"
        Me.FoundLoad.Size = New System.Drawing.Size(30, 15)
        Me.FoundLoad.TabIndex = 11
        Me.FoundLoad.Text = "- - -"
        '
        'LabelInd1
        '
        Me.LabelInd1.AutoSize = True
        Me.LabelInd1.BackColor = System.Drawing.Color.Transparent
        Me.LabelInd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInd1.ForeColor = System.Drawing.Color.LightGray
        Me.LabelInd1.Location = New System.Drawing.Point(154, 8)
        Me.LabelInd1.Name = "LabelInd1"
        Me.LabelInd1.Size = New System.Drawing.Size(29, 13)
        Me.LabelInd1.TabIndex = 12
        Me.LabelInd1.Text = "Ind."
        '
        'FoundInductance
        '
        Me.FoundInductance.AutoSize = True
        Me.FoundInductance.BackColor = System.Drawing.Color.Transparent
        Me.FoundInductance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FoundInductance.ForeColor = System.Drawing.Color.LawnGreen
        Me.FoundInductance.Location = New System.Drawing.Point(193, 6)
        Me.FoundInductance.Name = "FoundInductance"
        Me.FoundInductance.Size = New System.Drawing.Size(30, 15)
        Me.FoundInductance.TabIndex = 13
        Me.FoundInductance.Text = "- - -"
        '
        'LabelDevice1
        '
        Me.LabelDevice1.AutoSize = True
        Me.LabelDevice1.BackColor = System.Drawing.Color.Transparent
        Me.LabelDevice1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDevice1.ForeColor = System.Drawing.Color.LightGray
        Me.LabelDevice1.Location = New System.Drawing.Point(4, 28)
        Me.LabelDevice1.Name = "LabelDevice1"
        Me.LabelDevice1.Size = New System.Drawing.Size(47, 13)
        Me.LabelDevice1.TabIndex = 19
        Me.LabelDevice1.Text = "Device"
        '
        'FoundDevice
        '
        Me.FoundDevice.AutoSize = True
        Me.FoundDevice.BackColor = System.Drawing.Color.Transparent
        Me.FoundDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FoundDevice.ForeColor = System.Drawing.Color.LawnGreen
        Me.FoundDevice.Location = New System.Drawing.Point(61, 26)
        Me.FoundDevice.Name = "FoundDevice"
        Me.FoundDevice.Size = New System.Drawing.Size(30, 15)
        Me.FoundDevice.TabIndex = 20
        Me.FoundDevice.Text = "- - -"
        '
        'PanelThirdDevice
        '
        Me.PanelThirdDevice.BackgroundImage = My.Resources.lcddisplay_dark
        Me.PanelThirdDevice.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelThirdDevice.Controls.Add(Me.LabelMatch3)
        Me.PanelThirdDevice.Controls.Add(Me.PicEditTunerValues3)
        Me.PanelThirdDevice.Controls.Add(Me.LabelTune3)
        Me.PanelThirdDevice.Controls.Add(Me.FoundTune3)
        Me.PanelThirdDevice.Controls.Add(Me.LabelLoad3)
        Me.PanelThirdDevice.Controls.Add(Me.Label21)
        Me.PanelThirdDevice.Controls.Add(Me.FoundLoad3)
        Me.PanelThirdDevice.Controls.Add(Me.LabelInd3)
        Me.PanelThirdDevice.Controls.Add(Me.FoundInductance3)
        Me.PanelThirdDevice.Controls.Add(Me.LabelDevice3)
        Me.PanelThirdDevice.Controls.Add(Me.FoundDevice3)
        Me.PanelThirdDevice.Location = New System.Drawing.Point(4, 173)
        Me.PanelThirdDevice.Name = "PanelThirdDevice"
        Me.PanelThirdDevice.Size = New System.Drawing.Size(260, 49)
        Me.PanelThirdDevice.TabIndex = 47
        Me.PanelThirdDevice.Visible = False
        '
        'LabelMatch3
        '
        Me.LabelMatch3.AutoSize = True
        Me.LabelMatch3.BackColor = System.Drawing.Color.Transparent
        Me.LabelMatch3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMatch3.ForeColor = System.Drawing.Color.Black
        Me.LabelMatch3.Location = New System.Drawing.Point(165, 28)
        Me.LabelMatch3.Name = "LabelMatch3"
        Me.LabelMatch3.Size = New System.Drawing.Size(0, 13)
        Me.LabelMatch3.TabIndex = 46
        '
        'PicEditTunerValues3
        '
        Me.PicEditTunerValues3.BackColor = System.Drawing.Color.Transparent
        Me.PicEditTunerValues3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicEditTunerValues3.Image = CType(resources.GetObject("PicEditTunerValues3.Image"), System.Drawing.Image)
        Me.PicEditTunerValues3.Location = New System.Drawing.Point(240, 5)
        Me.PicEditTunerValues3.Name = "PicEditTunerValues3"
        Me.PicEditTunerValues3.Size = New System.Drawing.Size(18, 16)
        Me.PicEditTunerValues3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicEditTunerValues3.TabIndex = 34
        Me.PicEditTunerValues3.TabStop = False
        Me.PicEditTunerValues3.Visible = False
        '
        'LabelTune3
        '
        Me.LabelTune3.AutoSize = True
        Me.LabelTune3.BackColor = System.Drawing.Color.Transparent
        Me.LabelTune3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTune3.ForeColor = System.Drawing.Color.LightGray
        Me.LabelTune3.Location = New System.Drawing.Point(3, 8)
        Me.LabelTune3.Name = "LabelTune3"
        Me.LabelTune3.Size = New System.Drawing.Size(36, 13)
        Me.LabelTune3.TabIndex = 9
        Me.LabelTune3.Text = "Tune"
        '
        'FoundTune3
        '
        Me.FoundTune3.AutoSize = True
        Me.FoundTune3.BackColor = System.Drawing.Color.Transparent
        Me.FoundTune3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FoundTune3.ForeColor = System.Drawing.Color.LawnGreen
        Me.FoundTune3.Location = New System.Drawing.Point(44, 6)
        Me.FoundTune3.Name = "FoundTune3"
        Me.FoundTune3.Size = New System.Drawing.Size(30, 15)
        Me.FoundTune3.TabIndex = 5
        Me.FoundTune3.Text = "- - -"
        '
        'LabelLoad3
        '
        Me.LabelLoad3.AutoSize = True
        Me.LabelLoad3.BackColor = System.Drawing.Color.Transparent
        Me.LabelLoad3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLoad3.ForeColor = System.Drawing.Color.LightGray
        Me.LabelLoad3.Location = New System.Drawing.Point(78, 8)
        Me.LabelLoad3.Name = "LabelLoad3"
        Me.LabelLoad3.Size = New System.Drawing.Size(35, 13)
        Me.LabelLoad3.TabIndex = 10
        Me.LabelLoad3.Text = "Load"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(159, 26)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(0, 13)
        Me.Label21.TabIndex = 33
        '
        'FoundLoad3
        '
        Me.FoundLoad3.AutoSize = True
        Me.FoundLoad3.BackColor = System.Drawing.Color.Transparent
        Me.FoundLoad3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FoundLoad3.ForeColor = System.Drawing.Color.LawnGreen
        Me.FoundLoad3.Location = New System.Drawing.Point(117, 6)
        Me.FoundLoad3.Name = "FoundLoad3"
        Me.FoundLoad3.Size = New System.Drawing.Size(30, 15)
        Me.FoundLoad3.TabIndex = 11
        Me.FoundLoad3.Text = "- - -"
        '
        'LabelInd3
        '
        Me.LabelInd3.AutoSize = True
        Me.LabelInd3.BackColor = System.Drawing.Color.Transparent
        Me.LabelInd3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInd3.ForeColor = System.Drawing.Color.LightGray
        Me.LabelInd3.Location = New System.Drawing.Point(154, 8)
        Me.LabelInd3.Name = "LabelInd3"
        Me.LabelInd3.Size = New System.Drawing.Size(29, 13)
        Me.LabelInd3.TabIndex = 12
        Me.LabelInd3.Text = "Ind."
        '
        'FoundInductance3
        '
        Me.FoundInductance3.AutoSize = True
        Me.FoundInductance3.BackColor = System.Drawing.Color.Transparent
        Me.FoundInductance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FoundInductance3.ForeColor = System.Drawing.Color.LawnGreen
        Me.FoundInductance3.Location = New System.Drawing.Point(193, 6)
        Me.FoundInductance3.Name = "FoundInductance3"
        Me.FoundInductance3.Size = New System.Drawing.Size(30, 15)
        Me.FoundInductance3.TabIndex = 13
        Me.FoundInductance3.Text = "- - -"
        '
        'LabelDevice3
        '
        Me.LabelDevice3.AutoSize = True
        Me.LabelDevice3.BackColor = System.Drawing.Color.Transparent
        Me.LabelDevice3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDevice3.ForeColor = System.Drawing.Color.LightGray
        Me.LabelDevice3.Location = New System.Drawing.Point(4, 28)
        Me.LabelDevice3.Name = "LabelDevice3"
        Me.LabelDevice3.Size = New System.Drawing.Size(47, 13)
        Me.LabelDevice3.TabIndex = 19
        Me.LabelDevice3.Text = "Device"
        '
        'FoundDevice3
        '
        Me.FoundDevice3.AutoSize = True
        Me.FoundDevice3.BackColor = System.Drawing.Color.Transparent
        Me.FoundDevice3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FoundDevice3.ForeColor = System.Drawing.Color.LawnGreen
        Me.FoundDevice3.Location = New System.Drawing.Point(61, 26)
        Me.FoundDevice3.Name = "FoundDevice3"
        Me.FoundDevice3.Size = New System.Drawing.Size(30, 15)
        Me.FoundDevice3.TabIndex = 20
        Me.FoundDevice3.Text = "- - -"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(123, 246)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 13)
        Me.Label3.TabIndex = 47
        Me.Label3.Visible = False
        '
        'ListenerWatchDog
        '
        Me.ListenerWatchDog.Interval = 500
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(326, 281)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(68, 20)
        Me.TextBox2.TabIndex = 59
        Me.TextBox2.Visible = False
        '
        'lblUDPOut
        '
        Me.lblUDPOut.AutoSize = True
        Me.lblUDPOut.BackColor = System.Drawing.Color.Black
        Me.lblUDPOut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUDPOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUDPOut.ForeColor = System.Drawing.Color.LimeGreen
        Me.lblUDPOut.Location = New System.Drawing.Point(4, 243)
        Me.lblUDPOut.Name = "lblUDPOut"
        Me.lblUDPOut.Size = New System.Drawing.Size(68, 17)
        Me.lblUDPOut.TabIndex = 60
        Me.lblUDPOut.Text = "UDP out"
        Me.lblUDPOut.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimerUDPLed
        '
        Me.TimerUDPLed.Interval = TimerInterval
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.FromArgb(255, 255, PM_VFOAA)
        Me.pnlMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMsg.Controls.Add(Me.lblCountDown)
        Me.pnlMsg.Controls.Add(Me.lblMsg)
        Me.pnlMsg.ForeColor = System.Drawing.Color.DarkOliveGreen
        Me.pnlMsg.Location = New System.Drawing.Point(60, 281)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(260, 44)
        Me.pnlMsg.TabIndex = 61
        Me.pnlMsg.Visible = False
        '
        'lblCountDown
        '
        Me.lblCountDown.ForeColor = System.Drawing.Color.Black
        Me.lblCountDown.Location = New System.Drawing.Point(237, 5)
        Me.lblCountDown.Name = "lblCountDown"
        Me.lblCountDown.Size = New System.Drawing.Size(18, 14)
        Me.lblCountDown.TabIndex = 1
        Me.lblCountDown.Text = "Label2"
        Me.lblCountDown.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.Location = New System.Drawing.Point(4, 3)
        Me.lblMsg.MaximumSize = New System.Drawing.Size(220, 0)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(51, 17)
        Me.lblMsg.TabIndex = 0
        Me.lblMsg.Text = "Label2"
        '
        'TimerCloseMsg
        '
        Me.TimerCloseMsg.Interval = 1000
        '
        'pbDonate
        '
        Me.pbDonate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbDonate.Image = CType(resources.GetObject("pbDonate.Image"), System.Drawing.Image)
        Me.pbDonate.Location = New System.Drawing.Point(84, 241)
        Me.pbDonate.Name = "pbDonate"
        Me.pbDonate.Size = New System.Drawing.Size(126, 19)
        Me.pbDonate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbDonate.TabIndex = 143
        Me.pbDonate.TabStop = False
        '
        'lblCallsign
        '
        Me.lblCallsign.AutoSize = True
        Me.lblCallsign.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCallsign.ForeColor = System.Drawing.Color.OliveDrab
        Me.lblCallsign.Location = New System.Drawing.Point(94, 242)
        Me.lblCallsign.Name = "lblCallsign"
        Me.lblCallsign.Size = New System.Drawing.Size(57, 17)
        Me.lblCallsign.TabIndex = 144
        Me.lblCallsign.Text = "Label2"
        Me.lblCallsign.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(PM_RIT0, PM_RIT0, PM_RIT0)
        Me.ClientSize = New System.Drawing.Size(465, 308)
        Me.Controls.Add(Me.lblCallsign)
        Me.Controls.Add(Me.pbDonate)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.lblUDPOut)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PanelThirdDevice)
        Me.Controls.Add(Me.debug)
        Me.Controls.Add(Me.LblTuneButton)
        Me.Controls.Add(Me.rawfreqb)
        Me.Controls.Add(Me.LabelTXRX)
        Me.Controls.Add(Me.LabelSearching)
        Me.Controls.Add(Me.rawfreqa)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.rawfreqRX)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.rawfreqTX)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PanelSecondDevice)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.LabelConnStatus)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PanelB)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.receivedTxt)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.RigStatus)
        Me.Controls.Add(Me.LblOmniRig)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.filter)
        Me.Controls.Add(Me.clear)
        Me.Controls.Add(Me.load)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(747, 450)
        Me.Name = "Form1"
        Me.Text = "TunerReminder"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.PanelB.ResumeLayout(False)
        Me.PanelB.PerformLayout()
        Me.PanelA.ResumeLayout(False)
        Me.PanelA.PerformLayout()
        Me.PanelSecondDevice.ResumeLayout(False)
        Me.PanelSecondDevice.PerformLayout()
        CType(Me.PicEditTunerValues2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PicEditTunerValues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelThirdDevice.ResumeLayout(False)
        Me.PanelThirdDevice.PerformLayout()
        CType(Me.PicEditTunerValues3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        CType(Me.pbDonate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tray As NotifyIcon
    Friend WithEvents LblOmniRig As Label
    Friend WithEvents VFOBFreqLbl As Label
    Friend WithEvents RigStatus As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents ToolTipUDP As ToolTip
    Friend WithEvents TXFreqLbl As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemOnTop As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents receivedTxt As RichTextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label13 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents PanelB As Panel
    Friend WithEvents TXIndB As Label
    Friend WithEvents VFOBLbl As Label
    Friend WithEvents RXIndB As Label
    Friend WithEvents LblTuneButton As Label
    Friend WithEvents LabelSearching As Label
    Friend WithEvents PanelA As Panel
    Friend WithEvents ModeA As Label
    Friend WithEvents VFOLabel As Label
    Friend WithEvents TXIndA As Label
    Friend WithEvents RXIndA As Label
    Friend WithEvents LabelSplit As Label
    Friend WithEvents LabelTXRX As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents AddChangeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LabelConnStatus As Label
    Friend WithEvents Timer2 As Timer
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents TimerTCITune As Timer
    Friend WithEvents ToolTipbtnTCI As ToolTip
    Friend WithEvents Label1 As Label
    Friend WithEvents rawfreqTX As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents rawfreqRX As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents rawfreqa As Label
    Friend WithEvents rawfreqb As Label
    Friend WithEvents debug As RichTextBox
    Friend WithEvents PanelSecondDevice As Panel
    Friend WithEvents LabelMatch2 As Label
    Friend WithEvents PicEditTunerValues2 As PictureBox
    Friend WithEvents LabelTune2 As Label
    Friend WithEvents FoundTune2 As Label
    Friend WithEvents LabelLoad2 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents FoundLoad2 As Label
    Friend WithEvents LabelInd2 As Label
    Friend WithEvents FoundInductance2 As Label
    Friend WithEvents LabelDevice2 As Label
    Friend WithEvents FoundDevice2 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents PicEditTunerValues As PictureBox
    Friend WithEvents LabelTune1 As Label
    Friend WithEvents FoundTune As Label
    Friend WithEvents LabelLoad1 As Label
    Friend WithEvents LabelMatch As Label
    Friend WithEvents FoundLoad As Label
    Friend WithEvents LabelInd1 As Label
    Friend WithEvents FoundInductance As Label
    Friend WithEvents LabelDevice1 As Label
    Friend WithEvents FoundDevice As Label
    Friend WithEvents PanelThirdDevice As Panel
    Friend WithEvents LabelMatch3 As Label
    Friend WithEvents PicEditTunerValues3 As PictureBox
    Friend WithEvents LabelTune3 As Label
    Friend WithEvents FoundTune3 As Label
    Friend WithEvents LabelLoad3 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents FoundLoad3 As Label
    Friend WithEvents LabelInd3 As Label
    Friend WithEvents FoundInductance3 As Label
    Friend WithEvents LabelDevice3 As Label
    Friend WithEvents FoundDevice3 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ListenerWatchDog As Timer
    Friend WithEvents TextBox2 As TextBox
    Private WithEvents lblUDPOut As Label
    Friend WithEvents TimerUDPLed As Timer
    Friend WithEvents pnlMsg As Panel
    Friend WithEvents lblCountDown As Label
    Friend WithEvents lblMsg As Label
    Friend WithEvents TimerCloseMsg As Timer
    Friend WithEvents pbDonate As PictureBox
    Friend WithEvents lblCallsign As Label
End Class
