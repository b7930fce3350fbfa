<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvancedFlightPlanEdit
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
        Me.EditLegCbx = New System.Windows.Forms.ComboBox()
        Me.EditWptCbx = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txbLegName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txbLegDetails = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblBearing = New System.Windows.Forms.Label()
        Me.lblNM = New System.Windows.Forms.Label()
        Me.lblAtt = New System.Windows.Forms.Label()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblEstTOA = New System.Windows.Forms.Label()
        Me.txbWptName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblGPSN = New System.Windows.Forms.Label()
        Me.lblGPSE = New System.Windows.Forms.Label()
        Me.lblGPSS = New System.Windows.Forms.Label()
        Me.lblGPSW = New System.Windows.Forms.Label()
        Me.txbGPSN = New System.Windows.Forms.TextBox()
        Me.txbGPSE = New System.Windows.Forms.TextBox()
        Me.txbGPSS = New System.Windows.Forms.TextBox()
        Me.txbGPSW = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txbAlt = New System.Windows.Forms.TextBox()
        Me.btnSaveLegEdit = New System.Windows.Forms.Button()
        Me.BtnSaveWptEdit = New System.Windows.Forms.Button()
        Me.txbLegPlanSpeed = New System.Windows.Forms.TextBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.CmbLegTask = New System.Windows.Forms.ComboBox()
        Me.CmbWptTask = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxbLegExtraTime = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxbWptExtraTime = New System.Windows.Forms.TextBox()
        Me.TxbPilotName = New System.Windows.Forms.TextBox()
        Me.LblAircraft = New System.Windows.Forms.Label()
        Me.TxbCoPilot = New System.Windows.Forms.TextBox()
        Me.CmbPilotRole = New System.Windows.Forms.ComboBox()
        Me.cmbCoPilotRole = New System.Windows.Forms.ComboBox()
        Me.BtnUseSavedDrivers = New System.Windows.Forms.Button()
        Me.btnSaveFlightPlanData = New System.Windows.Forms.Button()
        Me.cmbFlightTask = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txbFlightName = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txbPPM = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblHasDivert = New System.Windows.Forms.Label()
        Me.cbxRefillOnLeg = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbRadioFreqList = New System.Windows.Forms.ComboBox()
        Me.btnDeleteAirRadio = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxbRadioFreq = New System.Windows.Forms.TextBox()
        Me.txbRadioChannel = New System.Windows.Forms.TextBox()
        Me.btnAddFreq = New System.Windows.Forms.Button()
        Me.txbHowManyJets = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txbTailNumber = New System.Windows.Forms.TextBox()
        Me.txbPilotFormal = New System.Windows.Forms.TextBox()
        Me.txbCoPilotFormal = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txbZuluTime = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnSavePilotDetails = New System.Windows.Forms.Button()
        Me.cmbWhatAircraftToEdit = New System.Windows.Forms.ComboBox()
        Me.btnAddAircraft = New System.Windows.Forms.Button()
        Me.BtnUseSavedDriversAsCrew = New System.Windows.Forms.Button()
        Me.cmbSelectMultiCrewPosition = New System.Windows.Forms.ComboBox()
        Me.cmbMultiCrewRole = New System.Windows.Forms.ComboBox()
        Me.txbMultiCrewName = New System.Windows.Forms.TextBox()
        Me.chbSetAsExternalRadio = New System.Windows.Forms.CheckBox()
        Me.lblNoFlightNameWarning = New System.Windows.Forms.Label()
        Me.btnAddFromRosterToFlight = New System.Windows.Forms.Button()
        Me.btnRadioList = New System.Windows.Forms.Button()
        Me.cmbUseExisting = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbRosterList = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'EditLegCbx
        '
        Me.EditLegCbx.FormattingEnabled = True
        Me.EditLegCbx.Location = New System.Drawing.Point(63, 12)
        Me.EditLegCbx.Name = "EditLegCbx"
        Me.EditLegCbx.Size = New System.Drawing.Size(121, 21)
        Me.EditLegCbx.TabIndex = 0
        '
        'EditWptCbx
        '
        Me.EditWptCbx.FormattingEnabled = True
        Me.EditWptCbx.Location = New System.Drawing.Point(581, 15)
        Me.EditWptCbx.Name = "EditWptCbx"
        Me.EditWptCbx.Size = New System.Drawing.Size(121, 21)
        Me.EditWptCbx.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Leg:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(545, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Wpt:"
        '
        'txbLegName
        '
        Me.txbLegName.Location = New System.Drawing.Point(63, 39)
        Me.txbLegName.Name = "txbLegName"
        Me.txbLegName.Size = New System.Drawing.Size(246, 20)
        Me.txbLegName.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Name:"
        '
        'txbLegDetails
        '
        Me.txbLegDetails.Location = New System.Drawing.Point(63, 63)
        Me.txbLegDetails.Multiline = True
        Me.txbLegDetails.Name = "txbLegDetails"
        Me.txbLegDetails.Size = New System.Drawing.Size(246, 101)
        Me.txbLegDetails.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Details:"
        '
        'lblBearing
        '
        Me.lblBearing.AutoSize = True
        Me.lblBearing.Location = New System.Drawing.Point(315, 76)
        Me.lblBearing.Name = "lblBearing"
        Me.lblBearing.Size = New System.Drawing.Size(46, 13)
        Me.lblBearing.TabIndex = 9
        Me.lblBearing.Text = "Bearing:"
        '
        'lblNM
        '
        Me.lblNM.AutoSize = True
        Me.lblNM.Location = New System.Drawing.Point(315, 89)
        Me.lblNM.Name = "lblNM"
        Me.lblNM.Size = New System.Drawing.Size(71, 13)
        Me.lblNM.TabIndex = 10
        Me.lblNM.Text = "Distance Nm:"
        '
        'lblAtt
        '
        Me.lblAtt.AutoSize = True
        Me.lblAtt.Location = New System.Drawing.Point(315, 102)
        Me.lblAtt.Name = "lblAtt"
        Me.lblAtt.Size = New System.Drawing.Size(48, 13)
        Me.lblAtt.TabIndex = 11
        Me.lblAtt.Text = "Attitiude:"
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Location = New System.Drawing.Point(315, 115)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(56, 13)
        Me.lblRate.TabIndex = 12
        Me.lblRate.Text = "Rate Fpm:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 173)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(139, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Planned Speed in Kn: PPM:"
        '
        'lblEstTOA
        '
        Me.lblEstTOA.AutoSize = True
        Me.lblEstTOA.Location = New System.Drawing.Point(315, 129)
        Me.lblEstTOA.Name = "lblEstTOA"
        Me.lblEstTOA.Size = New System.Drawing.Size(83, 13)
        Me.lblEstTOA.TabIndex = 14
        Me.lblEstTOA.Text = "Est Arrival Time:"
        '
        'txbWptName
        '
        Me.txbWptName.Location = New System.Drawing.Point(581, 42)
        Me.txbWptName.Name = "txbWptName"
        Me.txbWptName.Size = New System.Drawing.Size(246, 20)
        Me.txbWptName.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(537, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Name:"
        '
        'lblGPSN
        '
        Me.lblGPSN.AutoSize = True
        Me.lblGPSN.Location = New System.Drawing.Point(532, 69)
        Me.lblGPSN.Name = "lblGPSN"
        Me.lblGPSN.Size = New System.Drawing.Size(43, 13)
        Me.lblGPSN.TabIndex = 17
        Me.lblGPSN.Text = "GPS N:"
        '
        'lblGPSE
        '
        Me.lblGPSE.AutoSize = True
        Me.lblGPSE.Location = New System.Drawing.Point(533, 96)
        Me.lblGPSE.Name = "lblGPSE"
        Me.lblGPSE.Size = New System.Drawing.Size(42, 13)
        Me.lblGPSE.TabIndex = 18
        Me.lblGPSE.Text = "GPS E:"
        '
        'lblGPSS
        '
        Me.lblGPSS.AutoSize = True
        Me.lblGPSS.Location = New System.Drawing.Point(533, 123)
        Me.lblGPSS.Name = "lblGPSS"
        Me.lblGPSS.Size = New System.Drawing.Size(42, 13)
        Me.lblGPSS.TabIndex = 19
        Me.lblGPSS.Text = "GPS S:"
        '
        'lblGPSW
        '
        Me.lblGPSW.AutoSize = True
        Me.lblGPSW.Location = New System.Drawing.Point(529, 150)
        Me.lblGPSW.Name = "lblGPSW"
        Me.lblGPSW.Size = New System.Drawing.Size(46, 13)
        Me.lblGPSW.TabIndex = 20
        Me.lblGPSW.Text = "GPS W:"
        '
        'txbGPSN
        '
        Me.txbGPSN.Location = New System.Drawing.Point(581, 66)
        Me.txbGPSN.Name = "txbGPSN"
        Me.txbGPSN.Size = New System.Drawing.Size(246, 20)
        Me.txbGPSN.TabIndex = 21
        '
        'txbGPSE
        '
        Me.txbGPSE.Location = New System.Drawing.Point(581, 93)
        Me.txbGPSE.Name = "txbGPSE"
        Me.txbGPSE.Size = New System.Drawing.Size(246, 20)
        Me.txbGPSE.TabIndex = 22
        '
        'txbGPSS
        '
        Me.txbGPSS.Location = New System.Drawing.Point(581, 120)
        Me.txbGPSS.Name = "txbGPSS"
        Me.txbGPSS.Size = New System.Drawing.Size(246, 20)
        Me.txbGPSS.TabIndex = 23
        '
        'txbGPSW
        '
        Me.txbGPSW.Location = New System.Drawing.Point(581, 147)
        Me.txbGPSW.Name = "txbGPSW"
        Me.txbGPSW.Size = New System.Drawing.Size(246, 20)
        Me.txbGPSW.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(599, 179)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Altitude:"
        '
        'txbAlt
        '
        Me.txbAlt.Location = New System.Drawing.Point(650, 176)
        Me.txbAlt.Name = "txbAlt"
        Me.txbAlt.Size = New System.Drawing.Size(177, 20)
        Me.txbAlt.TabIndex = 26
        '
        'btnSaveLegEdit
        '
        Me.btnSaveLegEdit.Enabled = False
        Me.btnSaveLegEdit.Location = New System.Drawing.Point(191, 10)
        Me.btnSaveLegEdit.Name = "btnSaveLegEdit"
        Me.btnSaveLegEdit.Size = New System.Drawing.Size(118, 23)
        Me.btnSaveLegEdit.TabIndex = 27
        Me.btnSaveLegEdit.Text = "Save to Leg"
        Me.btnSaveLegEdit.UseVisualStyleBackColor = True
        '
        'BtnSaveWptEdit
        '
        Me.BtnSaveWptEdit.Enabled = False
        Me.BtnSaveWptEdit.Location = New System.Drawing.Point(708, 13)
        Me.BtnSaveWptEdit.Name = "BtnSaveWptEdit"
        Me.BtnSaveWptEdit.Size = New System.Drawing.Size(119, 23)
        Me.BtnSaveWptEdit.TabIndex = 28
        Me.BtnSaveWptEdit.Text = "Save To Wpt"
        Me.BtnSaveWptEdit.UseVisualStyleBackColor = True
        '
        'txbLegPlanSpeed
        '
        Me.txbLegPlanSpeed.Location = New System.Drawing.Point(160, 170)
        Me.txbLegPlanSpeed.Name = "txbLegPlanSpeed"
        Me.txbLegPlanSpeed.Size = New System.Drawing.Size(57, 20)
        Me.txbLegPlanSpeed.TabIndex = 29
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(650, 257)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(177, 23)
        Me.btnRefresh.TabIndex = 30
        Me.btnRefresh.Text = "Refresh changes from Map"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'CmbLegTask
        '
        Me.CmbLegTask.FormattingEnabled = True
        Me.CmbLegTask.Location = New System.Drawing.Point(131, 200)
        Me.CmbLegTask.Name = "CmbLegTask"
        Me.CmbLegTask.Size = New System.Drawing.Size(178, 21)
        Me.CmbLegTask.TabIndex = 31
        '
        'CmbWptTask
        '
        Me.CmbWptTask.FormattingEnabled = True
        Me.CmbWptTask.Location = New System.Drawing.Point(650, 203)
        Me.CmbWptTask.Name = "CmbWptTask"
        Me.CmbWptTask.Size = New System.Drawing.Size(177, 21)
        Me.CmbWptTask.TabIndex = 32
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(91, 203)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Task:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(609, 206)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Task:"
        '
        'TxbLegExtraTime
        '
        Me.TxbLegExtraTime.Location = New System.Drawing.Point(131, 228)
        Me.TxbLegExtraTime.Name = "TxbLegExtraTime"
        Me.TxbLegExtraTime.Size = New System.Drawing.Size(178, 20)
        Me.TxbLegExtraTime.TabIndex = 35
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 231)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Est. Task Time Min:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(543, 234)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 13)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "Est. Task Time Min:"
        '
        'TxbWptExtraTime
        '
        Me.TxbWptExtraTime.Location = New System.Drawing.Point(650, 231)
        Me.TxbWptExtraTime.Name = "TxbWptExtraTime"
        Me.TxbWptExtraTime.Size = New System.Drawing.Size(177, 20)
        Me.TxbWptExtraTime.TabIndex = 38
        '
        'TxbPilotName
        '
        Me.TxbPilotName.Location = New System.Drawing.Point(169, 153)
        Me.TxbPilotName.Name = "TxbPilotName"
        Me.TxbPilotName.ReadOnly = True
        Me.TxbPilotName.Size = New System.Drawing.Size(158, 20)
        Me.TxbPilotName.TabIndex = 39
        '
        'LblAircraft
        '
        Me.LblAircraft.AutoSize = True
        Me.LblAircraft.Location = New System.Drawing.Point(3, 259)
        Me.LblAircraft.Name = "LblAircraft"
        Me.LblAircraft.Size = New System.Drawing.Size(43, 13)
        Me.LblAircraft.TabIndex = 41
        Me.LblAircraft.Text = "Aircraft:"
        '
        'TxbCoPilot
        '
        Me.TxbCoPilot.Location = New System.Drawing.Point(169, 177)
        Me.TxbCoPilot.Name = "TxbCoPilot"
        Me.TxbCoPilot.ReadOnly = True
        Me.TxbCoPilot.Size = New System.Drawing.Size(158, 20)
        Me.TxbCoPilot.TabIndex = 42
        '
        'CmbPilotRole
        '
        Me.CmbPilotRole.FormattingEnabled = True
        Me.CmbPilotRole.Location = New System.Drawing.Point(570, 152)
        Me.CmbPilotRole.Name = "CmbPilotRole"
        Me.CmbPilotRole.Size = New System.Drawing.Size(182, 21)
        Me.CmbPilotRole.TabIndex = 43
        '
        'cmbCoPilotRole
        '
        Me.cmbCoPilotRole.Enabled = False
        Me.cmbCoPilotRole.FormattingEnabled = True
        Me.cmbCoPilotRole.Location = New System.Drawing.Point(570, 177)
        Me.cmbCoPilotRole.Name = "cmbCoPilotRole"
        Me.cmbCoPilotRole.Size = New System.Drawing.Size(182, 21)
        Me.cmbCoPilotRole.TabIndex = 44
        '
        'BtnUseSavedDrivers
        '
        Me.BtnUseSavedDrivers.Enabled = False
        Me.BtnUseSavedDrivers.Location = New System.Drawing.Point(5, 175)
        Me.BtnUseSavedDrivers.Name = "BtnUseSavedDrivers"
        Me.BtnUseSavedDrivers.Size = New System.Drawing.Size(158, 23)
        Me.BtnUseSavedDrivers.TabIndex = 45
        Me.BtnUseSavedDrivers.Text = "Use Existing Pilot as CoPilot"
        Me.BtnUseSavedDrivers.UseVisualStyleBackColor = True
        '
        'btnSaveFlightPlanData
        '
        Me.btnSaveFlightPlanData.Enabled = False
        Me.btnSaveFlightPlanData.Location = New System.Drawing.Point(573, 19)
        Me.btnSaveFlightPlanData.Name = "btnSaveFlightPlanData"
        Me.btnSaveFlightPlanData.Size = New System.Drawing.Size(121, 23)
        Me.btnSaveFlightPlanData.TabIndex = 46
        Me.btnSaveFlightPlanData.Text = "Save Flight Plan Data"
        Me.btnSaveFlightPlanData.UseVisualStyleBackColor = True
        '
        'cmbFlightTask
        '
        Me.cmbFlightTask.FormattingEnabled = True
        Me.cmbFlightTask.Location = New System.Drawing.Point(385, 20)
        Me.cmbFlightTask.Name = "cmbFlightTask"
        Me.cmbFlightTask.Size = New System.Drawing.Size(182, 21)
        Me.cmbFlightTask.TabIndex = 47
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(317, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 48
        Me.Label13.Text = "Flight Task:"
        '
        'txbFlightName
        '
        Me.txbFlightName.Location = New System.Drawing.Point(78, 21)
        Me.txbFlightName.Name = "txbFlightName"
        Me.txbFlightName.Size = New System.Drawing.Size(233, 20)
        Me.txbFlightName.TabIndex = 49
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 13)
        Me.Label14.TabIndex = 50
        Me.Label14.Text = "Flight Name:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(315, 168)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(188, 23)
        Me.Button1.TabIndex = 51
        Me.Button1.Text = "All Legs to Default Speed and PPM"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txbPPM
        '
        Me.txbPPM.Location = New System.Drawing.Point(268, 170)
        Me.txbPPM.Name = "txbPPM"
        Me.txbPPM.Size = New System.Drawing.Size(41, 20)
        Me.txbPPM.TabIndex = 52
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(223, 173)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 13)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "@PPM"
        '
        'lblHasDivert
        '
        Me.lblHasDivert.AutoSize = True
        Me.lblHasDivert.Location = New System.Drawing.Point(315, 63)
        Me.lblHasDivert.Name = "lblHasDivert"
        Me.lblHasDivert.Size = New System.Drawing.Size(155, 13)
        Me.lblHasDivert.TabIndex = 54
        Me.lblHasDivert.Text = "Has an Emergency divert point:"
        '
        'cbxRefillOnLeg
        '
        Me.cbxRefillOnLeg.AutoSize = True
        Me.cbxRefillOnLeg.Location = New System.Drawing.Point(168, 254)
        Me.cbxRefillOnLeg.Name = "cbxRefillOnLeg"
        Me.cbxRefillOnLeg.Size = New System.Drawing.Size(141, 17)
        Me.cbxRefillOnLeg.TabIndex = 55
        Me.cbxRefillOnLeg.Text = "Refill Tank at start of leg"
        Me.cbxRefillOnLeg.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 283)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(755, 13)
        Me.Label16.TabIndex = 56
        Me.Label16.Text = "REMINDER: If you are refuelling on a waypoint you have to tick refill tank on the" & _
    " leg directly after the refueling waypoint, waypoints do not store fuel informati" & _
    "on"
        '
        'cmbRadioFreqList
        '
        Me.cmbRadioFreqList.FormattingEnabled = True
        Me.cmbRadioFreqList.Location = New System.Drawing.Point(623, 251)
        Me.cmbRadioFreqList.Name = "cmbRadioFreqList"
        Me.cmbRadioFreqList.Size = New System.Drawing.Size(90, 21)
        Me.cmbRadioFreqList.TabIndex = 65
        '
        'btnDeleteAirRadio
        '
        Me.btnDeleteAirRadio.Location = New System.Drawing.Point(713, 275)
        Me.btnDeleteAirRadio.Name = "btnDeleteAirRadio"
        Me.btnDeleteAirRadio.Size = New System.Drawing.Size(90, 23)
        Me.btnDeleteAirRadio.TabIndex = 64
        Me.btnDeleteAirRadio.Text = "Delete"
        Me.btnDeleteAirRadio.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(526, 236)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(57, 13)
        Me.Label17.TabIndex = 63
        Me.Label17.Text = "Frequency"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(452, 236)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 13)
        Me.Label18.TabIndex = 62
        Me.Label18.Text = "AM/FM"
        '
        'TxbRadioFreq
        '
        Me.TxbRadioFreq.Location = New System.Drawing.Point(501, 252)
        Me.TxbRadioFreq.Name = "TxbRadioFreq"
        Me.TxbRadioFreq.Size = New System.Drawing.Size(116, 20)
        Me.TxbRadioFreq.TabIndex = 60
        '
        'txbRadioChannel
        '
        Me.txbRadioChannel.Location = New System.Drawing.Point(455, 252)
        Me.txbRadioChannel.Name = "txbRadioChannel"
        Me.txbRadioChannel.Size = New System.Drawing.Size(40, 20)
        Me.txbRadioChannel.TabIndex = 59
        '
        'btnAddFreq
        '
        Me.btnAddFreq.Location = New System.Drawing.Point(551, 275)
        Me.btnAddFreq.Name = "btnAddFreq"
        Me.btnAddFreq.Size = New System.Drawing.Size(156, 23)
        Me.btnAddFreq.TabIndex = 57
        Me.btnAddFreq.Text = "Add as new Radio Channel"
        Me.btnAddFreq.UseVisualStyleBackColor = True
        '
        'txbHowManyJets
        '
        Me.txbHowManyJets.Enabled = False
        Me.txbHowManyJets.Location = New System.Drawing.Point(121, 277)
        Me.txbHowManyJets.Name = "txbHowManyJets"
        Me.txbHowManyJets.Size = New System.Drawing.Size(45, 20)
        Me.txbHowManyJets.TabIndex = 66
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Coral
        Me.Label20.Location = New System.Drawing.Point(6, 231)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(107, 13)
        Me.Label20.TabIndex = 69
        Me.Label20.Text = "Change Tail Number:"
        '
        'txbTailNumber
        '
        Me.txbTailNumber.Location = New System.Drawing.Point(115, 228)
        Me.txbTailNumber.Name = "txbTailNumber"
        Me.txbTailNumber.Size = New System.Drawing.Size(48, 20)
        Me.txbTailNumber.TabIndex = 70
        '
        'txbPilotFormal
        '
        Me.txbPilotFormal.Location = New System.Drawing.Point(333, 153)
        Me.txbPilotFormal.Name = "txbPilotFormal"
        Me.txbPilotFormal.ReadOnly = True
        Me.txbPilotFormal.Size = New System.Drawing.Size(231, 20)
        Me.txbPilotFormal.TabIndex = 71
        '
        'txbCoPilotFormal
        '
        Me.txbCoPilotFormal.Location = New System.Drawing.Point(333, 177)
        Me.txbCoPilotFormal.Name = "txbCoPilotFormal"
        Me.txbCoPilotFormal.ReadOnly = True
        Me.txbCoPilotFormal.Size = New System.Drawing.Size(231, 20)
        Me.txbCoPilotFormal.TabIndex = 72
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(168, 137)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 73
        Me.Label21.Text = "Callsign"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(330, 137)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 13)
        Me.Label22.TabIndex = 74
        Me.Label22.Text = "Name"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Coral
        Me.Label23.Location = New System.Drawing.Point(570, 137)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(44, 13)
        Me.Label23.TabIndex = 75
        Me.Label23.Text = "Position"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txbZuluTime)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.btnSavePilotDetails)
        Me.GroupBox1.Controls.Add(Me.cmbWhatAircraftToEdit)
        Me.GroupBox1.Controls.Add(Me.btnAddAircraft)
        Me.GroupBox1.Controls.Add(Me.BtnUseSavedDriversAsCrew)
        Me.GroupBox1.Controls.Add(Me.cmbSelectMultiCrewPosition)
        Me.GroupBox1.Controls.Add(Me.cmbMultiCrewRole)
        Me.GroupBox1.Controls.Add(Me.txbMultiCrewName)
        Me.GroupBox1.Controls.Add(Me.chbSetAsExternalRadio)
        Me.GroupBox1.Controls.Add(Me.lblNoFlightNameWarning)
        Me.GroupBox1.Controls.Add(Me.btnAddFromRosterToFlight)
        Me.GroupBox1.Controls.Add(Me.btnRadioList)
        Me.GroupBox1.Controls.Add(Me.cmbUseExisting)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.cmbRosterList)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.TxbPilotName)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.LblAircraft)
        Me.GroupBox1.Controls.Add(Me.txbCoPilotFormal)
        Me.GroupBox1.Controls.Add(Me.TxbCoPilot)
        Me.GroupBox1.Controls.Add(Me.txbPilotFormal)
        Me.GroupBox1.Controls.Add(Me.CmbPilotRole)
        Me.GroupBox1.Controls.Add(Me.txbTailNumber)
        Me.GroupBox1.Controls.Add(Me.cmbCoPilotRole)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.BtnUseSavedDrivers)
        Me.GroupBox1.Controls.Add(Me.btnSaveFlightPlanData)
        Me.GroupBox1.Controls.Add(Me.cmbFlightTask)
        Me.GroupBox1.Controls.Add(Me.txbHowManyJets)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.cmbRadioFreqList)
        Me.GroupBox1.Controls.Add(Me.txbFlightName)
        Me.GroupBox1.Controls.Add(Me.btnDeleteAirRadio)
        Me.GroupBox1.Controls.Add(Me.btnAddFreq)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txbRadioChannel)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.TxbRadioFreq)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 299)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(821, 310)
        Me.GroupBox1.TabIndex = 76
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Flight Plan"
        '
        'txbZuluTime
        '
        Me.txbZuluTime.Location = New System.Drawing.Point(623, 49)
        Me.txbZuluTime.Name = "txbZuluTime"
        Me.txbZuluTime.Size = New System.Drawing.Size(71, 20)
        Me.txbZuluTime.TabIndex = 95
        Me.txbZuluTime.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(382, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(230, 13)
        Me.Label12.TabIndex = 94
        Me.Label12.Text = "Mission Zulu Time ( in minutes 0 at first takeoff )"
        '
        'btnSavePilotDetails
        '
        Me.btnSavePilotDetails.ForeColor = System.Drawing.Color.Coral
        Me.btnSavePilotDetails.Location = New System.Drawing.Point(169, 225)
        Me.btnSavePilotDetails.Name = "btnSavePilotDetails"
        Me.btnSavePilotDetails.Size = New System.Drawing.Size(166, 23)
        Me.btnSavePilotDetails.TabIndex = 93
        Me.btnSavePilotDetails.Text = "Save Position and Tail Number"
        Me.btnSavePilotDetails.UseVisualStyleBackColor = True
        '
        'cmbWhatAircraftToEdit
        '
        Me.cmbWhatAircraftToEdit.FormattingEnabled = True
        Me.cmbWhatAircraftToEdit.Location = New System.Drawing.Point(459, 100)
        Me.cmbWhatAircraftToEdit.Name = "cmbWhatAircraftToEdit"
        Me.cmbWhatAircraftToEdit.Size = New System.Drawing.Size(293, 21)
        Me.cmbWhatAircraftToEdit.TabIndex = 92
        '
        'btnAddAircraft
        '
        Me.btnAddAircraft.Location = New System.Drawing.Point(6, 275)
        Me.btnAddAircraft.Name = "btnAddAircraft"
        Me.btnAddAircraft.Size = New System.Drawing.Size(109, 23)
        Me.btnAddAircraft.TabIndex = 91
        Me.btnAddAircraft.Text = "Add another Aircraft"
        Me.btnAddAircraft.UseVisualStyleBackColor = True
        '
        'BtnUseSavedDriversAsCrew
        '
        Me.BtnUseSavedDriversAsCrew.Enabled = False
        Me.BtnUseSavedDriversAsCrew.Location = New System.Drawing.Point(5, 201)
        Me.BtnUseSavedDriversAsCrew.Name = "BtnUseSavedDriversAsCrew"
        Me.BtnUseSavedDriversAsCrew.Size = New System.Drawing.Size(158, 23)
        Me.BtnUseSavedDriversAsCrew.TabIndex = 90
        Me.BtnUseSavedDriversAsCrew.Text = "Use Existing Pilot as Crew"
        Me.BtnUseSavedDriversAsCrew.UseVisualStyleBackColor = True
        '
        'cmbSelectMultiCrewPosition
        '
        Me.cmbSelectMultiCrewPosition.Enabled = False
        Me.cmbSelectMultiCrewPosition.FormattingEnabled = True
        Me.cmbSelectMultiCrewPosition.Location = New System.Drawing.Point(169, 201)
        Me.cmbSelectMultiCrewPosition.Name = "cmbSelectMultiCrewPosition"
        Me.cmbSelectMultiCrewPosition.Size = New System.Drawing.Size(158, 21)
        Me.cmbSelectMultiCrewPosition.TabIndex = 88
        '
        'cmbMultiCrewRole
        '
        Me.cmbMultiCrewRole.Enabled = False
        Me.cmbMultiCrewRole.FormattingEnabled = True
        Me.cmbMultiCrewRole.Location = New System.Drawing.Point(570, 201)
        Me.cmbMultiCrewRole.Name = "cmbMultiCrewRole"
        Me.cmbMultiCrewRole.Size = New System.Drawing.Size(182, 21)
        Me.cmbMultiCrewRole.TabIndex = 87
        '
        'txbMultiCrewName
        '
        Me.txbMultiCrewName.Location = New System.Drawing.Point(333, 201)
        Me.txbMultiCrewName.Name = "txbMultiCrewName"
        Me.txbMultiCrewName.ReadOnly = True
        Me.txbMultiCrewName.Size = New System.Drawing.Size(231, 20)
        Me.txbMultiCrewName.TabIndex = 86
        '
        'chbSetAsExternalRadio
        '
        Me.chbSetAsExternalRadio.AutoSize = True
        Me.chbSetAsExternalRadio.Location = New System.Drawing.Point(589, 232)
        Me.chbSetAsExternalRadio.Name = "chbSetAsExternalRadio"
        Me.chbSetAsExternalRadio.Size = New System.Drawing.Size(150, 17)
        Me.chbSetAsExternalRadio.TabIndex = 81
        Me.chbSetAsExternalRadio.Text = "Set as External Frequency"
        Me.chbSetAsExternalRadio.UseVisualStyleBackColor = True
        '
        'lblNoFlightNameWarning
        '
        Me.lblNoFlightNameWarning.AutoSize = True
        Me.lblNoFlightNameWarning.ForeColor = System.Drawing.Color.DarkRed
        Me.lblNoFlightNameWarning.Location = New System.Drawing.Point(700, 23)
        Me.lblNoFlightNameWarning.Name = "lblNoFlightNameWarning"
        Me.lblNoFlightNameWarning.Size = New System.Drawing.Size(106, 13)
        Me.lblNoFlightNameWarning.TabIndex = 80
        Me.lblNoFlightNameWarning.Text = "Needs a Flight Name"
        Me.lblNoFlightNameWarning.Visible = False
        '
        'btnAddFromRosterToFlight
        '
        Me.btnAddFromRosterToFlight.Location = New System.Drawing.Point(309, 100)
        Me.btnAddFromRosterToFlight.Name = "btnAddFromRosterToFlight"
        Me.btnAddFromRosterToFlight.Size = New System.Drawing.Size(144, 22)
        Me.btnAddFromRosterToFlight.TabIndex = 84
        Me.btnAddFromRosterToFlight.Text = ">Pilot Selected Aircraft>"
        Me.btnAddFromRosterToFlight.UseVisualStyleBackColor = True
        '
        'btnRadioList
        '
        Me.btnRadioList.Location = New System.Drawing.Point(455, 275)
        Me.btnRadioList.Name = "btnRadioList"
        Me.btnRadioList.Size = New System.Drawing.Size(90, 23)
        Me.btnRadioList.TabIndex = 79
        Me.btnRadioList.Text = "Radio List"
        Me.btnRadioList.UseVisualStyleBackColor = True
        '
        'cmbUseExisting
        '
        Me.cmbUseExisting.FormattingEnabled = True
        Me.cmbUseExisting.Location = New System.Drawing.Point(6, 153)
        Me.cmbUseExisting.Name = "cmbUseExisting"
        Me.cmbUseExisting.Size = New System.Drawing.Size(158, 21)
        Me.cmbUseExisting.TabIndex = 78
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 85)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(107, 13)
        Me.Label25.TabIndex = 83
        Me.Label25.Text = "Available Pilot Roster"
        '
        'cmbRosterList
        '
        Me.cmbRosterList.FormattingEnabled = True
        Me.cmbRosterList.Location = New System.Drawing.Point(6, 100)
        Me.cmbRosterList.Name = "cmbRosterList"
        Me.cmbRosterList.Size = New System.Drawing.Size(298, 21)
        Me.cmbRosterList.TabIndex = 82
        '
        'frmAdvancedFlightPlanEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 621)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cbxRefillOnLeg)
        Me.Controls.Add(Me.lblHasDivert)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txbPPM)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TxbWptExtraTime)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxbLegExtraTime)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CmbWptTask)
        Me.Controls.Add(Me.CmbLegTask)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.txbLegPlanSpeed)
        Me.Controls.Add(Me.BtnSaveWptEdit)
        Me.Controls.Add(Me.btnSaveLegEdit)
        Me.Controls.Add(Me.txbAlt)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txbGPSW)
        Me.Controls.Add(Me.txbGPSS)
        Me.Controls.Add(Me.txbGPSE)
        Me.Controls.Add(Me.txbGPSN)
        Me.Controls.Add(Me.lblGPSW)
        Me.Controls.Add(Me.lblGPSS)
        Me.Controls.Add(Me.lblGPSE)
        Me.Controls.Add(Me.lblGPSN)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txbWptName)
        Me.Controls.Add(Me.lblEstTOA)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.lblAtt)
        Me.Controls.Add(Me.lblNM)
        Me.Controls.Add(Me.lblBearing)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txbLegDetails)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txbLegName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.EditWptCbx)
        Me.Controls.Add(Me.EditLegCbx)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAdvancedFlightPlanEdit"
        Me.Text = "Advanced Flight Plan"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents EditLegCbx As ComboBox
    Friend WithEvents EditWptCbx As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txbLegName As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txbLegDetails As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents lblBearing As Label
    Friend WithEvents lblNM As Label
    Friend WithEvents lblAtt As Label
    Friend WithEvents lblRate As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblEstTOA As Label
    Friend WithEvents txbWptName As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents lblGPSN As Label
    Friend WithEvents lblGPSE As Label
    Friend WithEvents lblGPSS As Label
    Friend WithEvents lblGPSW As Label
    Friend WithEvents txbGPSN As TextBox
    Friend WithEvents txbGPSE As TextBox
    Friend WithEvents txbGPSS As TextBox
    Friend WithEvents txbGPSW As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txbAlt As TextBox
    Friend WithEvents btnSaveLegEdit As Button
    Friend WithEvents BtnSaveWptEdit As Button
    Friend WithEvents txbLegPlanSpeed As TextBox
    Friend WithEvents btnRefresh As Button
    Friend WithEvents CmbLegTask As ComboBox
    Friend WithEvents CmbWptTask As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents TxbLegExtraTime As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents TxbWptExtraTime As TextBox
    Friend WithEvents TxbPilotName As TextBox
    Friend WithEvents LblAircraft As Label
    Friend WithEvents TxbCoPilot As TextBox
    Friend WithEvents CmbPilotRole As ComboBox
    Friend WithEvents cmbCoPilotRole As ComboBox
    Friend WithEvents BtnUseSavedDrivers As Button
    Friend WithEvents btnSaveFlightPlanData As Button
    Friend WithEvents cmbFlightTask As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txbFlightName As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents txbPPM As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents lblHasDivert As Label
    Friend WithEvents cbxRefillOnLeg As CheckBox
    Friend WithEvents Label16 As Label
    Friend WithEvents cmbRadioFreqList As ComboBox
    Friend WithEvents btnDeleteAirRadio As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents TxbRadioFreq As TextBox
    Friend WithEvents txbRadioChannel As TextBox
    Friend WithEvents btnAddFreq As Button
    Friend WithEvents txbHowManyJets As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents txbTailNumber As TextBox
    Friend WithEvents txbPilotFormal As TextBox
    Friend WithEvents txbCoPilotFormal As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cmbUseExisting As ComboBox
    Friend WithEvents btnRadioList As Button
    Friend WithEvents lblNoFlightNameWarning As Label
    Friend WithEvents chbSetAsExternalRadio As CheckBox
    Friend WithEvents cmbSelectMultiCrewPosition As ComboBox
    Friend WithEvents cmbMultiCrewRole As ComboBox
    Friend WithEvents txbMultiCrewName As TextBox
    Friend WithEvents btnAddFromRosterToFlight As Button
    Friend WithEvents Label25 As Label
    Friend WithEvents cmbRosterList As ComboBox
    Friend WithEvents BtnUseSavedDriversAsCrew As Button
    Friend WithEvents btnAddAircraft As Button
    Friend WithEvents cmbWhatAircraftToEdit As ComboBox
    Friend WithEvents btnSavePilotDetails As Button
    Friend WithEvents txbZuluTime As TextBox
    Friend WithEvents Label12 As Label
End Class
