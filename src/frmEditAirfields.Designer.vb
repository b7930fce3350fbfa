<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEditAirfields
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
        Me.components = New System.ComponentModel.Container()
        Me.cmbAirfieldList = New System.Windows.Forms.ComboBox()
        Me.txbAirfieldName = New System.Windows.Forms.TextBox()
        Me.cmbRwyList = New System.Windows.Forms.ComboBox()
        Me.btnNewRunway = New System.Windows.Forms.Button()
        Me.btnAirfieldNameSave = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chbCheckPlacement = New System.Windows.Forms.CheckBox()
        Me.btnDeletAirWpt = New System.Windows.Forms.Button()
        Me.btnSaveWptChanges = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txbRuleUpper = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txbRuleLower = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbFlightRules = New System.Windows.Forms.ComboBox()
        Me.txbAwptGPSW = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txbAwptGPSS = New System.Windows.Forms.TextBox()
        Me.txbAwptGPSE = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txbAwptGPSN = New System.Windows.Forms.TextBox()
        Me.txbEntryPName = New System.Windows.Forms.TextBox()
        Me.cmbAFWaypointList = New System.Windows.Forms.ComboBox()
        Me.EditWaypointpBox = New System.Windows.Forms.PictureBox()
        Me.lblNumRWY = New System.Windows.Forms.Label()
        Me.txbRunwayBearing = New System.Windows.Forms.TextBox()
        Me.cmbLCR = New System.Windows.Forms.ComboBox()
        Me.lblNumWPTS = New System.Windows.Forms.Label()
        Me.btnAddFreq = New System.Windows.Forms.Button()
        Me.txbRadioWho = New System.Windows.Forms.TextBox()
        Me.txbRadioChannel = New System.Windows.Forms.TextBox()
        Me.TxbRadioFreq = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblNumStations = New System.Windows.Forms.Label()
        Me.btnSaveRadioEdit = New System.Windows.Forms.Button()
        Me.btnSaveRunwayEdit = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txbASLAlt = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txbAirfieldGPSN = New System.Windows.Forms.TextBox()
        Me.txbAirfieldGPSE = New System.Windows.Forms.TextBox()
        Me.txbAirfieldGPSS = New System.Windows.Forms.TextBox()
        Me.txbAirfieldGPSW = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbRadioFreqList = New System.Windows.Forms.ComboBox()
        Me.txbRunwayBearingOtherend = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnDeleteSelectedRunway = New System.Windows.Forms.Button()
        Me.btnDeleteSelectedFrequency = New System.Windows.Forms.Button()
        Me.btnAddEditPlates = New System.Windows.Forms.Button()
        Me.EditAirfieldRightClickContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddAirfieldWaypointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        CType(Me.EditWaypointpBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EditAirfieldRightClickContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbAirfieldList
        '
        Me.cmbAirfieldList.FormattingEnabled = True
        Me.cmbAirfieldList.Location = New System.Drawing.Point(12, 12)
        Me.cmbAirfieldList.Name = "cmbAirfieldList"
        Me.cmbAirfieldList.Size = New System.Drawing.Size(362, 21)
        Me.cmbAirfieldList.TabIndex = 0
        '
        'txbAirfieldName
        '
        Me.txbAirfieldName.Location = New System.Drawing.Point(12, 39)
        Me.txbAirfieldName.Name = "txbAirfieldName"
        Me.txbAirfieldName.Size = New System.Drawing.Size(361, 20)
        Me.txbAirfieldName.TabIndex = 1
        '
        'cmbRwyList
        '
        Me.cmbRwyList.FormattingEnabled = True
        Me.cmbRwyList.Location = New System.Drawing.Point(7, 297)
        Me.cmbRwyList.Name = "cmbRwyList"
        Me.cmbRwyList.Size = New System.Drawing.Size(270, 21)
        Me.cmbRwyList.TabIndex = 2
        '
        'btnNewRunway
        '
        Me.btnNewRunway.Location = New System.Drawing.Point(121, 388)
        Me.btnNewRunway.Name = "btnNewRunway"
        Me.btnNewRunway.Size = New System.Drawing.Size(156, 23)
        Me.btnNewRunway.TabIndex = 3
        Me.btnNewRunway.Text = "Add as new Runway"
        Me.btnNewRunway.UseVisualStyleBackColor = True
        '
        'btnAirfieldNameSave
        '
        Me.btnAirfieldNameSave.Location = New System.Drawing.Point(221, 212)
        Me.btnAirfieldNameSave.Name = "btnAirfieldNameSave"
        Me.btnAirfieldNameSave.Size = New System.Drawing.Size(152, 23)
        Me.btnAirfieldNameSave.TabIndex = 4
        Me.btnAirfieldNameSave.Text = "Save Name GPS and ASL"
        Me.btnAirfieldNameSave.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chbCheckPlacement)
        Me.GroupBox1.Controls.Add(Me.btnDeletAirWpt)
        Me.GroupBox1.Controls.Add(Me.btnSaveWptChanges)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txbRuleUpper)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txbRuleLower)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.cmbFlightRules)
        Me.GroupBox1.Controls.Add(Me.txbAwptGPSW)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txbAwptGPSS)
        Me.GroupBox1.Controls.Add(Me.txbAwptGPSE)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txbAwptGPSN)
        Me.GroupBox1.Controls.Add(Me.txbEntryPName)
        Me.GroupBox1.Controls.Add(Me.cmbAFWaypointList)
        Me.GroupBox1.Controls.Add(Me.EditWaypointpBox)
        Me.GroupBox1.Location = New System.Drawing.Point(380, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(486, 495)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Edit Airfield Waypoints"
        '
        'chbCheckPlacement
        '
        Me.chbCheckPlacement.AutoSize = True
        Me.chbCheckPlacement.Enabled = False
        Me.chbCheckPlacement.Location = New System.Drawing.Point(370, 189)
        Me.chbCheckPlacement.Name = "chbCheckPlacement"
        Me.chbCheckPlacement.Size = New System.Drawing.Size(110, 17)
        Me.chbCheckPlacement.TabIndex = 45
        Me.chbCheckPlacement.Text = "Check Placement"
        Me.chbCheckPlacement.UseVisualStyleBackColor = True
        Me.chbCheckPlacement.Visible = False
        '
        'btnDeletAirWpt
        '
        Me.btnDeletAirWpt.Location = New System.Drawing.Point(339, 17)
        Me.btnDeletAirWpt.Name = "btnDeletAirWpt"
        Me.btnDeletAirWpt.Size = New System.Drawing.Size(141, 23)
        Me.btnDeletAirWpt.TabIndex = 44
        Me.btnDeletAirWpt.Text = "Delete Selected Waypoint"
        Me.btnDeletAirWpt.UseVisualStyleBackColor = True
        '
        'btnSaveWptChanges
        '
        Me.btnSaveWptChanges.Location = New System.Drawing.Point(182, 17)
        Me.btnSaveWptChanges.Name = "btnSaveWptChanges"
        Me.btnSaveWptChanges.Size = New System.Drawing.Size(115, 23)
        Me.btnSaveWptChanges.TabIndex = 43
        Me.btnSaveWptChanges.Text = "Save Waypoint Data"
        Me.btnSaveWptChanges.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 185)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "GPS West:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(9, 159)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "GPS South:"
        '
        'txbRuleUpper
        '
        Me.txbRuleUpper.Location = New System.Drawing.Point(255, 74)
        Me.txbRuleUpper.Name = "txbRuleUpper"
        Me.txbRuleUpper.Size = New System.Drawing.Size(67, 20)
        Me.txbRuleUpper.TabIndex = 30
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 133)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 13)
        Me.Label15.TabIndex = 40
        Me.Label15.Text = "GPS East:"
        '
        'txbRuleLower
        '
        Me.txbRuleLower.Location = New System.Drawing.Point(182, 74)
        Me.txbRuleLower.Name = "txbRuleLower"
        Me.txbRuleLower.Size = New System.Drawing.Size(67, 20)
        Me.txbRuleLower.TabIndex = 29
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(9, 107)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 13)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "GPS North:"
        '
        'cmbFlightRules
        '
        Me.cmbFlightRules.FormattingEnabled = True
        Me.cmbFlightRules.Location = New System.Drawing.Point(52, 74)
        Me.cmbFlightRules.Name = "cmbFlightRules"
        Me.cmbFlightRules.Size = New System.Drawing.Size(124, 21)
        Me.cmbFlightRules.TabIndex = 28
        '
        'txbAwptGPSW
        '
        Me.txbAwptGPSW.Location = New System.Drawing.Point(87, 182)
        Me.txbAwptGPSW.Name = "txbAwptGPSW"
        Me.txbAwptGPSW.Size = New System.Drawing.Size(162, 20)
        Me.txbAwptGPSW.TabIndex = 38
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Rules:"
        '
        'txbAwptGPSS
        '
        Me.txbAwptGPSS.Location = New System.Drawing.Point(87, 156)
        Me.txbAwptGPSS.Name = "txbAwptGPSS"
        Me.txbAwptGPSS.Size = New System.Drawing.Size(162, 20)
        Me.txbAwptGPSS.TabIndex = 37
        '
        'txbAwptGPSE
        '
        Me.txbAwptGPSE.Location = New System.Drawing.Point(87, 130)
        Me.txbAwptGPSE.Name = "txbAwptGPSE"
        Me.txbAwptGPSE.Size = New System.Drawing.Size(162, 20)
        Me.txbAwptGPSE.TabIndex = 36
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Name: North Entry Etc."
        '
        'txbAwptGPSN
        '
        Me.txbAwptGPSN.Location = New System.Drawing.Point(87, 104)
        Me.txbAwptGPSN.Name = "txbAwptGPSN"
        Me.txbAwptGPSN.Size = New System.Drawing.Size(162, 20)
        Me.txbAwptGPSN.TabIndex = 35
        '
        'txbEntryPName
        '
        Me.txbEntryPName.Location = New System.Drawing.Point(128, 46)
        Me.txbEntryPName.Name = "txbEntryPName"
        Me.txbEntryPName.Size = New System.Drawing.Size(194, 20)
        Me.txbEntryPName.TabIndex = 24
        '
        'cmbAFWaypointList
        '
        Me.cmbAFWaypointList.FormattingEnabled = True
        Me.cmbAFWaypointList.Location = New System.Drawing.Point(6, 19)
        Me.cmbAFWaypointList.Name = "cmbAFWaypointList"
        Me.cmbAFWaypointList.Size = New System.Drawing.Size(170, 21)
        Me.cmbAFWaypointList.TabIndex = 23
        '
        'EditWaypointpBox
        '
        Me.EditWaypointpBox.Location = New System.Drawing.Point(6, 212)
        Me.EditWaypointpBox.Name = "EditWaypointpBox"
        Me.EditWaypointpBox.Size = New System.Drawing.Size(474, 278)
        Me.EditWaypointpBox.TabIndex = 0
        Me.EditWaypointpBox.TabStop = False
        '
        'lblNumRWY
        '
        Me.lblNumRWY.AutoSize = True
        Me.lblNumRWY.Location = New System.Drawing.Point(5, 321)
        Me.lblNumRWY.Name = "lblNumRWY"
        Me.lblNumRWY.Size = New System.Drawing.Size(106, 13)
        Me.lblNumRWY.TabIndex = 6
        Me.lblNumRWY.Text = "Number of Runways:"
        '
        'txbRunwayBearing
        '
        Me.txbRunwayBearing.Location = New System.Drawing.Point(8, 361)
        Me.txbRunwayBearing.Name = "txbRunwayBearing"
        Me.txbRunwayBearing.Size = New System.Drawing.Size(66, 20)
        Me.txbRunwayBearing.TabIndex = 7
        '
        'cmbLCR
        '
        Me.cmbLCR.FormattingEnabled = True
        Me.cmbLCR.Location = New System.Drawing.Point(153, 361)
        Me.cmbLCR.Name = "cmbLCR"
        Me.cmbLCR.Size = New System.Drawing.Size(124, 21)
        Me.cmbLCR.TabIndex = 8
        '
        'lblNumWPTS
        '
        Me.lblNumWPTS.AutoSize = True
        Me.lblNumWPTS.Location = New System.Drawing.Point(11, 66)
        Me.lblNumWPTS.Name = "lblNumWPTS"
        Me.lblNumWPTS.Size = New System.Drawing.Size(112, 13)
        Me.lblNumWPTS.TabIndex = 10
        Me.lblNumWPTS.Text = "Number of Waypoints:"
        '
        'btnAddFreq
        '
        Me.btnAddFreq.Location = New System.Drawing.Point(121, 484)
        Me.btnAddFreq.Name = "btnAddFreq"
        Me.btnAddFreq.Size = New System.Drawing.Size(156, 23)
        Me.btnAddFreq.TabIndex = 11
        Me.btnAddFreq.Text = "Add as new Radio Channel"
        Me.btnAddFreq.UseVisualStyleBackColor = True
        '
        'txbRadioWho
        '
        Me.txbRadioWho.Location = New System.Drawing.Point(7, 458)
        Me.txbRadioWho.Name = "txbRadioWho"
        Me.txbRadioWho.Size = New System.Drawing.Size(108, 20)
        Me.txbRadioWho.TabIndex = 12
        '
        'txbRadioChannel
        '
        Me.txbRadioChannel.Location = New System.Drawing.Point(121, 458)
        Me.txbRadioChannel.Name = "txbRadioChannel"
        Me.txbRadioChannel.Size = New System.Drawing.Size(34, 20)
        Me.txbRadioChannel.TabIndex = 13
        '
        'TxbRadioFreq
        '
        Me.TxbRadioFreq.Location = New System.Drawing.Point(161, 458)
        Me.TxbRadioFreq.Name = "TxbRadioFreq"
        Me.TxbRadioFreq.Size = New System.Drawing.Size(116, 20)
        Me.TxbRadioFreq.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 441)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Approach/ATC Etc."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(118, 441)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "AM/FM"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(185, 441)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Frequency"
        '
        'lblNumStations
        '
        Me.lblNumStations.AutoSize = True
        Me.lblNumStations.Location = New System.Drawing.Point(4, 420)
        Me.lblNumStations.Name = "lblNumStations"
        Me.lblNumStations.Size = New System.Drawing.Size(131, 13)
        Me.lblNumStations.TabIndex = 18
        Me.lblNumStations.Text = "Number of Radio Stations:"
        '
        'btnSaveRadioEdit
        '
        Me.btnSaveRadioEdit.Location = New System.Drawing.Point(7, 484)
        Me.btnSaveRadioEdit.Name = "btnSaveRadioEdit"
        Me.btnSaveRadioEdit.Size = New System.Drawing.Size(108, 23)
        Me.btnSaveRadioEdit.TabIndex = 19
        Me.btnSaveRadioEdit.Text = "Save Edit"
        Me.btnSaveRadioEdit.UseVisualStyleBackColor = True
        '
        'btnSaveRunwayEdit
        '
        Me.btnSaveRunwayEdit.Location = New System.Drawing.Point(7, 387)
        Me.btnSaveRunwayEdit.Name = "btnSaveRunwayEdit"
        Me.btnSaveRunwayEdit.Size = New System.Drawing.Size(108, 23)
        Me.btnSaveRunwayEdit.TabIndex = 20
        Me.btnSaveRunwayEdit.Text = "Save Edit"
        Me.btnSaveRunwayEdit.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 345)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "RWY # ""32"""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(159, 345)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Left / Right / Center"
        '
        'txbASLAlt
        '
        Me.txbASLAlt.Location = New System.Drawing.Point(74, 82)
        Me.txbASLAlt.Name = "txbASLAlt"
        Me.txbASLAlt.Size = New System.Drawing.Size(72, 20)
        Me.txbASLAlt.TabIndex = 25
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(23, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Alt ASL:"
        '
        'txbAirfieldGPSN
        '
        Me.txbAirfieldGPSN.Location = New System.Drawing.Point(74, 108)
        Me.txbAirfieldGPSN.Name = "txbAirfieldGPSN"
        Me.txbAirfieldGPSN.Size = New System.Drawing.Size(203, 20)
        Me.txbAirfieldGPSN.TabIndex = 27
        '
        'txbAirfieldGPSE
        '
        Me.txbAirfieldGPSE.Location = New System.Drawing.Point(74, 134)
        Me.txbAirfieldGPSE.Name = "txbAirfieldGPSE"
        Me.txbAirfieldGPSE.Size = New System.Drawing.Size(203, 20)
        Me.txbAirfieldGPSE.TabIndex = 28
        '
        'txbAirfieldGPSS
        '
        Me.txbAirfieldGPSS.Location = New System.Drawing.Point(74, 160)
        Me.txbAirfieldGPSS.Name = "txbAirfieldGPSS"
        Me.txbAirfieldGPSS.Size = New System.Drawing.Size(203, 20)
        Me.txbAirfieldGPSS.TabIndex = 29
        '
        'txbAirfieldGPSW
        '
        Me.txbAirfieldGPSW.Location = New System.Drawing.Point(74, 186)
        Me.txbAirfieldGPSW.Name = "txbAirfieldGPSW"
        Me.txbAirfieldGPSW.Size = New System.Drawing.Size(203, 20)
        Me.txbAirfieldGPSW.TabIndex = 30
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "GPS North:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 137)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "GPS East:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(5, 163)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 13)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "GPS South:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 189)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "GPS West:"
        '
        'cmbRadioFreqList
        '
        Me.cmbRadioFreqList.FormattingEnabled = True
        Me.cmbRadioFreqList.Location = New System.Drawing.Point(283, 458)
        Me.cmbRadioFreqList.Name = "cmbRadioFreqList"
        Me.cmbRadioFreqList.Size = New System.Drawing.Size(90, 21)
        Me.cmbRadioFreqList.TabIndex = 35
        '
        'txbRunwayBearingOtherend
        '
        Me.txbRunwayBearingOtherend.Location = New System.Drawing.Point(80, 361)
        Me.txbRunwayBearingOtherend.Name = "txbRunwayBearingOtherend"
        Me.txbRunwayBearingOtherend.Size = New System.Drawing.Size(68, 20)
        Me.txbRunwayBearingOtherend.TabIndex = 37
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(91, 345)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 13)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Other End"
        '
        'btnDeleteSelectedRunway
        '
        Me.btnDeleteSelectedRunway.Location = New System.Drawing.Point(283, 388)
        Me.btnDeleteSelectedRunway.Name = "btnDeleteSelectedRunway"
        Me.btnDeleteSelectedRunway.Size = New System.Drawing.Size(91, 23)
        Me.btnDeleteSelectedRunway.TabIndex = 39
        Me.btnDeleteSelectedRunway.Text = "Delete"
        Me.btnDeleteSelectedRunway.UseVisualStyleBackColor = True
        '
        'btnDeleteSelectedFrequency
        '
        Me.btnDeleteSelectedFrequency.Location = New System.Drawing.Point(283, 484)
        Me.btnDeleteSelectedFrequency.Name = "btnDeleteSelectedFrequency"
        Me.btnDeleteSelectedFrequency.Size = New System.Drawing.Size(91, 23)
        Me.btnDeleteSelectedFrequency.TabIndex = 40
        Me.btnDeleteSelectedFrequency.Text = "Delete"
        Me.btnDeleteSelectedFrequency.UseVisualStyleBackColor = True
        '
        'btnAddEditPlates
        '
        Me.btnAddEditPlates.Location = New System.Drawing.Point(279, 241)
        Me.btnAddEditPlates.Name = "btnAddEditPlates"
        Me.btnAddEditPlates.Size = New System.Drawing.Size(94, 23)
        Me.btnAddEditPlates.TabIndex = 41
        Me.btnAddEditPlates.Text = "Add/Edit Plates"
        Me.btnAddEditPlates.UseVisualStyleBackColor = True
        '
        'EditAirfieldRightClickContextMenuStrip
        '
        Me.EditAirfieldRightClickContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddAirfieldWaypointToolStripMenuItem})
        Me.EditAirfieldRightClickContextMenuStrip.Name = "EditAirfieldRightClickContextMenuStrip"
        Me.EditAirfieldRightClickContextMenuStrip.Size = New System.Drawing.Size(192, 26)
        '
        'AddAirfieldWaypointToolStripMenuItem
        '
        Me.AddAirfieldWaypointToolStripMenuItem.Name = "AddAirfieldWaypointToolStripMenuItem"
        Me.AddAirfieldWaypointToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.AddAirfieldWaypointToolStripMenuItem.Text = "Add Airfield Waypoint"
        '
        'frmEditAirfields
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(878, 519)
        Me.Controls.Add(Me.btnAddEditPlates)
        Me.Controls.Add(Me.btnDeleteSelectedFrequency)
        Me.Controls.Add(Me.btnDeleteSelectedRunway)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txbRunwayBearingOtherend)
        Me.Controls.Add(Me.cmbRadioFreqList)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txbAirfieldGPSW)
        Me.Controls.Add(Me.txbAirfieldGPSS)
        Me.Controls.Add(Me.txbAirfieldGPSE)
        Me.Controls.Add(Me.txbAirfieldGPSN)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txbASLAlt)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnSaveRunwayEdit)
        Me.Controls.Add(Me.btnSaveRadioEdit)
        Me.Controls.Add(Me.lblNumStations)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxbRadioFreq)
        Me.Controls.Add(Me.txbRadioChannel)
        Me.Controls.Add(Me.txbRadioWho)
        Me.Controls.Add(Me.btnAddFreq)
        Me.Controls.Add(Me.lblNumWPTS)
        Me.Controls.Add(Me.cmbLCR)
        Me.Controls.Add(Me.txbRunwayBearing)
        Me.Controls.Add(Me.lblNumRWY)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnAirfieldNameSave)
        Me.Controls.Add(Me.btnNewRunway)
        Me.Controls.Add(Me.cmbRwyList)
        Me.Controls.Add(Me.txbAirfieldName)
        Me.Controls.Add(Me.cmbAirfieldList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEditAirfields"
        Me.Text = "Edit Airfields"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.EditWaypointpBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EditAirfieldRightClickContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmbAirfieldList As ComboBox
    Friend WithEvents txbAirfieldName As TextBox
    Friend WithEvents cmbRwyList As ComboBox
    Friend WithEvents btnNewRunway As Button
    Friend WithEvents btnAirfieldNameSave As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lblNumRWY As Label
    Friend WithEvents txbRunwayBearing As TextBox
    Friend WithEvents cmbLCR As ComboBox
    Friend WithEvents EditWaypointpBox As PictureBox
    Friend WithEvents lblNumWPTS As Label
    Friend WithEvents btnAddFreq As Button
    Friend WithEvents txbRadioWho As TextBox
    Friend WithEvents txbRadioChannel As TextBox
    Friend WithEvents TxbRadioFreq As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lblNumStations As Label
    Friend WithEvents btnSaveRadioEdit As Button
    Friend WithEvents btnSaveRunwayEdit As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents txbRuleUpper As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents txbRuleLower As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents cmbFlightRules As ComboBox
    Friend WithEvents txbAwptGPSW As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txbAwptGPSS As TextBox
    Friend WithEvents txbAwptGPSE As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txbAwptGPSN As TextBox
    Friend WithEvents txbEntryPName As TextBox
    Friend WithEvents cmbAFWaypointList As ComboBox
    Friend WithEvents txbASLAlt As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txbAirfieldGPSN As TextBox
    Friend WithEvents txbAirfieldGPSE As TextBox
    Friend WithEvents txbAirfieldGPSS As TextBox
    Friend WithEvents txbAirfieldGPSW As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents cmbRadioFreqList As ComboBox
    Friend WithEvents btnSaveWptChanges As Button
    Friend WithEvents txbRunwayBearingOtherend As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents btnDeleteSelectedRunway As Button
    Friend WithEvents btnDeleteSelectedFrequency As Button
    Friend WithEvents btnAddEditPlates As Button
    Friend WithEvents btnDeletAirWpt As Button
    Friend WithEvents EditAirfieldRightClickContextMenuStrip As ContextMenuStrip
    Friend WithEvents AddAirfieldWaypointToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents chbCheckPlacement As CheckBox
End Class
