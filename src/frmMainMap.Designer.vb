Partial Class frmMainMap
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainMap))
        Me.FuelCapLbl = New System.Windows.Forms.Label()
        Me.SpeedInTb = New System.Windows.Forms.TextBox()
        Me.RangeLbl = New System.Windows.Forms.Label()
        Me.TimerLbl = New System.Windows.Forms.Label()
        Me.TimerBtn = New System.Windows.Forms.Button()
        Me.PPHTb = New System.Windows.Forms.TextBox()
        Me.lblPPH = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LegCBx = New System.Windows.Forms.ComboBox()
        Me.FinalizeBtn = New System.Windows.Forms.Button()
        Me.CurFuelTb = New System.Windows.Forms.TextBox()
        Me.ZoomOutBtn = New System.Windows.Forms.Button()
        Me.ZoominBtn = New System.Windows.Forms.Button()
        Me.PPMLbl = New System.Windows.Forms.Label()
        Me.BottomMenuGb = New System.Windows.Forms.GroupBox()
        Me.ChbViewLethalRanges = New System.Windows.Forms.CheckBox()
        Me.chbViewZulu = New System.Windows.Forms.CheckBox()
        Me.chbMapConcepts = New System.Windows.Forms.CheckBox()
        Me.chbWptAndLegData = New System.Windows.Forms.CheckBox()
        Me.CmbMissionPlanDataSelector = New System.Windows.Forms.ComboBox()
        Me.chbMapRelatedWaypoints = New System.Windows.Forms.CheckBox()
        Me.chbAfWithWpt = New System.Windows.Forms.CheckBox()
        Me.chbAirfieldView = New System.Windows.Forms.CheckBox()
        Me.cbxMapVisibility = New System.Windows.Forms.CheckBox()
        Me.chbDivert = New System.Windows.Forms.CheckBox()
        Me.WptAllDataRbtn = New System.Windows.Forms.RadioButton()
        Me.LegAllDataRbtn = New System.Windows.Forms.RadioButton()
        Me.WptAllRbtn = New System.Windows.Forms.RadioButton()
        Me.LegAllRbtn = New System.Windows.Forms.RadioButton()
        Me.WptDetailRbtn = New System.Windows.Forms.RadioButton()
        Me.LegDetailRbtn = New System.Windows.Forms.RadioButton()
        Me.RbViewWpt = New System.Windows.Forms.RadioButton()
        Me.RbViewLegs = New System.Windows.Forms.RadioButton()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.TOWeightLbl = New System.Windows.Forms.Label()
        Me.CeilingLbl = New System.Windows.Forms.Label()
        Me.MaxSpLbl = New System.Windows.Forms.Label()
        Me.CruiseLbl = New System.Windows.Forms.Label()
        Me.UseRulerBtn = New System.Windows.Forms.Button()
        Me.StartFlightPlanBtn = New System.Windows.Forms.Button()
        Me.EAAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EForcesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnemyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FForcesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FAAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FriendlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RadarSpikeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SmokeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FriendlyAirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FriendlyAirCreateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FriendlyTankerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FriendlyRadarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FriendlyHeliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnemyAirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnemyTankerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnemyRadarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnemyHeliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnemyAirCreateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditRulerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RulerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightClickContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddDivertToLegToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveDivertFromLegToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteLastWaypointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMapPOIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMapNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewPlatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RightMenuGb = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.KmLbl = New System.Windows.Forms.Label()
        Me.SmLbl = New System.Windows.Forms.Label()
        Me.NmLbl = New System.Windows.Forms.Label()
        Me.LoadMapAndDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveMapAndDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChooseMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveOnlyMapAndDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadOnlyMapAndMapDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainFormMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.EditToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditSavedPlansToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanOverviewCreateBriefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvancedFlightPlanDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMapMarkersAndDivertsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AircraftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateCustomAndSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadCustomAircraftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PilotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreatePilotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadPilotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SavePilotRosterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadPilotRosterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewRosterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddCreateMapAirfieldsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RulerEditTextbox = New System.Windows.Forms.TextBox()
        Me.MapPbox = New System.Windows.Forms.PictureBox()
        Me.MapScrollPanel = New System.Windows.Forms.Panel()
        Me.txbMapConcept = New System.Windows.Forms.TextBox()
        Me.MapWaypointTextbox = New System.Windows.Forms.TextBox()
        Me.FFTimeLbl = New System.Windows.Forms.Label()
        Me.ArrivalLbl = New System.Windows.Forms.Label()
        Me.KmTotalLbl = New System.Windows.Forms.Label()
        Me.SmTotalLbl = New System.Windows.Forms.Label()
        Me.NmTotalLbl = New System.Windows.Forms.Label()
        Me.TopMenuGb = New System.Windows.Forms.GroupBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.AirFieldEditRightClickContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddAirfieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddAirfieldWaypointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteLastAirfieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteLastAirfieldWaypointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BottomMenuGb.SuspendLayout()
        Me.RightClickContextMenu.SuspendLayout()
        Me.RightMenuGb.SuspendLayout()
        Me.MainFormMenuStrip.SuspendLayout()
        CType(Me.MapPbox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MapScrollPanel.SuspendLayout()
        Me.TopMenuGb.SuspendLayout()
        Me.AirFieldEditRightClickContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'FuelCapLbl
        '
        Me.FuelCapLbl.AutoSize = True
        Me.FuelCapLbl.Location = New System.Drawing.Point(977, 65)
        Me.FuelCapLbl.Name = "FuelCapLbl"
        Me.FuelCapLbl.Size = New System.Drawing.Size(74, 13)
        Me.FuelCapLbl.TabIndex = 9
        Me.FuelCapLbl.Text = "Fuel Capacity:"
        '
        'SpeedInTb
        '
        Me.SpeedInTb.Location = New System.Drawing.Point(6, 81)
        Me.SpeedInTb.Name = "SpeedInTb"
        Me.SpeedInTb.Size = New System.Drawing.Size(80, 20)
        Me.SpeedInTb.TabIndex = 11
        '
        'RangeLbl
        '
        Me.RangeLbl.AutoSize = True
        Me.RangeLbl.Location = New System.Drawing.Point(3, 224)
        Me.RangeLbl.Name = "RangeLbl"
        Me.RangeLbl.Size = New System.Drawing.Size(88, 13)
        Me.RangeLbl.TabIndex = 10
        Me.RangeLbl.Text = "Range Till Bingo:"
        '
        'TimerLbl
        '
        Me.TimerLbl.AutoSize = True
        Me.TimerLbl.Location = New System.Drawing.Point(3, 211)
        Me.TimerLbl.Name = "TimerLbl"
        Me.TimerLbl.Size = New System.Drawing.Size(102, 13)
        Me.TimerLbl.TabIndex = 9
        Me.TimerLbl.Text = "Available Time Min: "
        '
        'TimerBtn
        '
        Me.TimerBtn.Location = New System.Drawing.Point(6, 185)
        Me.TimerBtn.Name = "TimerBtn"
        Me.TimerBtn.Size = New System.Drawing.Size(85, 23)
        Me.TimerBtn.TabIndex = 8
        Me.TimerBtn.Text = "Start Timer"
        Me.TimerBtn.UseVisualStyleBackColor = True
        '
        'PPHTb
        '
        Me.PPHTb.Location = New System.Drawing.Point(6, 159)
        Me.PPHTb.Name = "PPHTb"
        Me.PPHTb.Size = New System.Drawing.Size(80, 20)
        Me.PPHTb.TabIndex = 7
        '
        'lblPPH
        '
        Me.lblPPH.AutoSize = True
        Me.lblPPH.Location = New System.Drawing.Point(1, 143)
        Me.lblPPH.Name = "lblPPH"
        Me.lblPPH.Size = New System.Drawing.Size(29, 13)
        Me.lblPPH.TabIndex = 6
        Me.lblPPH.Text = "PPH"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Current Fuel (Lbs)"
        '
        'LegCBx
        '
        Me.LegCBx.Enabled = False
        Me.LegCBx.FormattingEnabled = True
        Me.LegCBx.Location = New System.Drawing.Point(35, 269)
        Me.LegCBx.Name = "LegCBx"
        Me.LegCBx.Size = New System.Drawing.Size(80, 21)
        Me.LegCBx.TabIndex = 4
        '
        'FinalizeBtn
        '
        Me.FinalizeBtn.Enabled = False
        Me.FinalizeBtn.Location = New System.Drawing.Point(2, 52)
        Me.FinalizeBtn.Name = "FinalizeBtn"
        Me.FinalizeBtn.Size = New System.Drawing.Size(109, 23)
        Me.FinalizeBtn.TabIndex = 11
        Me.FinalizeBtn.Text = "Save/Add Plan"
        Me.FinalizeBtn.UseVisualStyleBackColor = True
        '
        'CurFuelTb
        '
        Me.CurFuelTb.Location = New System.Drawing.Point(6, 120)
        Me.CurFuelTb.Name = "CurFuelTb"
        Me.CurFuelTb.Size = New System.Drawing.Size(80, 20)
        Me.CurFuelTb.TabIndex = 4
        '
        'ZoomOutBtn
        '
        Me.ZoomOutBtn.Enabled = False
        Me.ZoomOutBtn.Location = New System.Drawing.Point(2, 30)
        Me.ZoomOutBtn.Name = "ZoomOutBtn"
        Me.ZoomOutBtn.Size = New System.Drawing.Size(84, 23)
        Me.ZoomOutBtn.TabIndex = 3
        Me.ZoomOutBtn.Text = "Map -"
        Me.ZoomOutBtn.UseVisualStyleBackColor = True
        '
        'ZoominBtn
        '
        Me.ZoominBtn.Enabled = False
        Me.ZoominBtn.Location = New System.Drawing.Point(2, 8)
        Me.ZoominBtn.Name = "ZoominBtn"
        Me.ZoominBtn.Size = New System.Drawing.Size(84, 23)
        Me.ZoominBtn.TabIndex = 2
        Me.ZoominBtn.Text = "Map +"
        Me.ZoominBtn.UseVisualStyleBackColor = True
        '
        'PPMLbl
        '
        Me.PPMLbl.AutoSize = True
        Me.PPMLbl.Location = New System.Drawing.Point(977, 78)
        Me.PPMLbl.Name = "PPMLbl"
        Me.PPMLbl.Size = New System.Drawing.Size(95, 13)
        Me.PPMLbl.TabIndex = 10
        Me.PPMLbl.Text = "PPM at Cruise Est:"
        '
        'BottomMenuGb
        '
        Me.BottomMenuGb.Controls.Add(Me.ChbViewLethalRanges)
        Me.BottomMenuGb.Controls.Add(Me.chbViewZulu)
        Me.BottomMenuGb.Controls.Add(Me.chbMapConcepts)
        Me.BottomMenuGb.Controls.Add(Me.chbWptAndLegData)
        Me.BottomMenuGb.Controls.Add(Me.CmbMissionPlanDataSelector)
        Me.BottomMenuGb.Controls.Add(Me.chbMapRelatedWaypoints)
        Me.BottomMenuGb.Controls.Add(Me.chbAfWithWpt)
        Me.BottomMenuGb.Controls.Add(Me.chbAirfieldView)
        Me.BottomMenuGb.Controls.Add(Me.cbxMapVisibility)
        Me.BottomMenuGb.Controls.Add(Me.chbDivert)
        Me.BottomMenuGb.Controls.Add(Me.WptAllDataRbtn)
        Me.BottomMenuGb.Controls.Add(Me.FinalizeBtn)
        Me.BottomMenuGb.Controls.Add(Me.LegAllDataRbtn)
        Me.BottomMenuGb.Controls.Add(Me.WptAllRbtn)
        Me.BottomMenuGb.Controls.Add(Me.LegAllRbtn)
        Me.BottomMenuGb.Controls.Add(Me.WptDetailRbtn)
        Me.BottomMenuGb.Controls.Add(Me.LegDetailRbtn)
        Me.BottomMenuGb.Controls.Add(Me.RbViewWpt)
        Me.BottomMenuGb.Controls.Add(Me.RbViewLegs)
        Me.BottomMenuGb.Controls.Add(Me.PPMLbl)
        Me.BottomMenuGb.Controls.Add(Me.lblMode)
        Me.BottomMenuGb.Controls.Add(Me.FuelCapLbl)
        Me.BottomMenuGb.Controls.Add(Me.TOWeightLbl)
        Me.BottomMenuGb.Controls.Add(Me.CeilingLbl)
        Me.BottomMenuGb.Controls.Add(Me.MaxSpLbl)
        Me.BottomMenuGb.Controls.Add(Me.CruiseLbl)
        Me.BottomMenuGb.Controls.Add(Me.UseRulerBtn)
        Me.BottomMenuGb.Controls.Add(Me.StartFlightPlanBtn)
        Me.BottomMenuGb.Location = New System.Drawing.Point(4, 576)
        Me.BottomMenuGb.Name = "BottomMenuGb"
        Me.BottomMenuGb.Size = New System.Drawing.Size(1142, 95)
        Me.BottomMenuGb.TabIndex = 9
        Me.BottomMenuGb.TabStop = False
        '
        'ChbViewLethalRanges
        '
        Me.ChbViewLethalRanges.AutoSize = True
        Me.ChbViewLethalRanges.Enabled = False
        Me.ChbViewLethalRanges.Location = New System.Drawing.Point(415, 47)
        Me.ChbViewLethalRanges.Name = "ChbViewLethalRanges"
        Me.ChbViewLethalRanges.Size = New System.Drawing.Size(227, 17)
        Me.ChbViewLethalRanges.TabIndex = 30
        Me.ChbViewLethalRanges.Text = "View Radar/Lethal Ranges (Coming Soon)"
        Me.ChbViewLethalRanges.UseVisualStyleBackColor = True
        '
        'chbViewZulu
        '
        Me.chbViewZulu.AutoSize = True
        Me.chbViewZulu.Location = New System.Drawing.Point(330, 65)
        Me.chbViewZulu.Name = "chbViewZulu"
        Me.chbViewZulu.Size = New System.Drawing.Size(73, 17)
        Me.chbViewZulu.TabIndex = 29
        Me.chbViewZulu.Text = "Zulu Time"
        Me.chbViewZulu.UseVisualStyleBackColor = True
        '
        'chbMapConcepts
        '
        Me.chbMapConcepts.AutoSize = True
        Me.chbMapConcepts.Location = New System.Drawing.Point(330, 47)
        Me.chbMapConcepts.Name = "chbMapConcepts"
        Me.chbMapConcepts.Size = New System.Drawing.Size(78, 17)
        Me.chbMapConcepts.TabIndex = 28
        Me.chbMapConcepts.Text = "Map Notes"
        Me.chbMapConcepts.UseVisualStyleBackColor = True
        '
        'chbWptAndLegData
        '
        Me.chbWptAndLegData.AutoSize = True
        Me.chbWptAndLegData.Location = New System.Drawing.Point(374, 30)
        Me.chbWptAndLegData.Name = "chbWptAndLegData"
        Me.chbWptAndLegData.Size = New System.Drawing.Size(102, 17)
        Me.chbWptAndLegData.TabIndex = 27
        Me.chbWptAndLegData.Text = "Wpt + Leg Data"
        Me.chbWptAndLegData.UseVisualStyleBackColor = True
        '
        'CmbMissionPlanDataSelector
        '
        Me.CmbMissionPlanDataSelector.Enabled = False
        Me.CmbMissionPlanDataSelector.FormattingEnabled = True
        Me.CmbMissionPlanDataSelector.Location = New System.Drawing.Point(374, 9)
        Me.CmbMissionPlanDataSelector.Name = "CmbMissionPlanDataSelector"
        Me.CmbMissionPlanDataSelector.Size = New System.Drawing.Size(102, 21)
        Me.CmbMissionPlanDataSelector.TabIndex = 26
        '
        'chbMapRelatedWaypoints
        '
        Me.chbMapRelatedWaypoints.AutoSize = True
        Me.chbMapRelatedWaypoints.Location = New System.Drawing.Point(184, 47)
        Me.chbMapRelatedWaypoints.Name = "chbMapRelatedWaypoints"
        Me.chbMapRelatedWaypoints.Size = New System.Drawing.Size(140, 17)
        Me.chbMapRelatedWaypoints.TabIndex = 25
        Me.chbMapRelatedWaypoints.Text = "Map Related Waypoints"
        Me.chbMapRelatedWaypoints.UseVisualStyleBackColor = True
        '
        'chbAfWithWpt
        '
        Me.chbAfWithWpt.AutoSize = True
        Me.chbAfWithWpt.Location = New System.Drawing.Point(184, 65)
        Me.chbAfWithWpt.Name = "chbAfWithWpt"
        Me.chbAfWithWpt.Size = New System.Drawing.Size(123, 17)
        Me.chbAfWithWpt.TabIndex = 24
        Me.chbAfWithWpt.Text = "Data and Waypoints"
        Me.chbAfWithWpt.UseVisualStyleBackColor = True
        '
        'chbAirfieldView
        '
        Me.chbAirfieldView.AutoSize = True
        Me.chbAirfieldView.Location = New System.Drawing.Point(117, 65)
        Me.chbAirfieldView.Name = "chbAirfieldView"
        Me.chbAirfieldView.Size = New System.Drawing.Size(62, 17)
        Me.chbAirfieldView.TabIndex = 23
        Me.chbAirfieldView.Text = "Airfields"
        Me.chbAirfieldView.UseVisualStyleBackColor = True
        '
        'cbxMapVisibility
        '
        Me.cbxMapVisibility.AutoSize = True
        Me.cbxMapVisibility.Location = New System.Drawing.Point(886, 12)
        Me.cbxMapVisibility.Name = "cbxMapVisibility"
        Me.cbxMapVisibility.Size = New System.Drawing.Size(85, 17)
        Me.cbxMapVisibility.TabIndex = 22
        Me.cbxMapVisibility.Text = "I CANT SEE"
        Me.cbxMapVisibility.UseVisualStyleBackColor = True
        '
        'chbDivert
        '
        Me.chbDivert.AutoSize = True
        Me.chbDivert.Location = New System.Drawing.Point(117, 47)
        Me.chbDivert.Name = "chbDivert"
        Me.chbDivert.Size = New System.Drawing.Size(59, 17)
        Me.chbDivert.TabIndex = 21
        Me.chbDivert.Text = "Diverts"
        Me.chbDivert.UseVisualStyleBackColor = True
        '
        'WptAllDataRbtn
        '
        Me.WptAllDataRbtn.AutoSize = True
        Me.WptAllDataRbtn.Enabled = False
        Me.WptAllDataRbtn.Location = New System.Drawing.Point(285, 29)
        Me.WptAllDataRbtn.Name = "WptAllDataRbtn"
        Me.WptAllDataRbtn.Size = New System.Drawing.Size(82, 17)
        Me.WptAllDataRbtn.TabIndex = 20
        Me.WptAllDataRbtn.TabStop = True
        Me.WptAllDataRbtn.Text = "Saved Data"
        Me.WptAllDataRbtn.UseVisualStyleBackColor = True
        '
        'LegAllDataRbtn
        '
        Me.LegAllDataRbtn.AutoSize = True
        Me.LegAllDataRbtn.Enabled = False
        Me.LegAllDataRbtn.Location = New System.Drawing.Point(285, 9)
        Me.LegAllDataRbtn.Name = "LegAllDataRbtn"
        Me.LegAllDataRbtn.Size = New System.Drawing.Size(82, 17)
        Me.LegAllDataRbtn.TabIndex = 19
        Me.LegAllDataRbtn.TabStop = True
        Me.LegAllDataRbtn.Text = "Saved Data"
        Me.LegAllDataRbtn.UseVisualStyleBackColor = True
        '
        'WptAllRbtn
        '
        Me.WptAllRbtn.AutoSize = True
        Me.WptAllRbtn.Enabled = False
        Me.WptAllRbtn.Location = New System.Drawing.Point(223, 29)
        Me.WptAllRbtn.Name = "WptAllRbtn"
        Me.WptAllRbtn.Size = New System.Drawing.Size(56, 17)
        Me.WptAllRbtn.TabIndex = 18
        Me.WptAllRbtn.TabStop = True
        Me.WptAllRbtn.Text = "Saved"
        Me.WptAllRbtn.UseVisualStyleBackColor = True
        '
        'LegAllRbtn
        '
        Me.LegAllRbtn.AutoSize = True
        Me.LegAllRbtn.Enabled = False
        Me.LegAllRbtn.Location = New System.Drawing.Point(223, 9)
        Me.LegAllRbtn.Name = "LegAllRbtn"
        Me.LegAllRbtn.Size = New System.Drawing.Size(56, 17)
        Me.LegAllRbtn.TabIndex = 17
        Me.LegAllRbtn.TabStop = True
        Me.LegAllRbtn.Text = "Saved"
        Me.LegAllRbtn.UseVisualStyleBackColor = True
        '
        'WptDetailRbtn
        '
        Me.WptDetailRbtn.AutoSize = True
        Me.WptDetailRbtn.Location = New System.Drawing.Point(169, 29)
        Me.WptDetailRbtn.Name = "WptDetailRbtn"
        Me.WptDetailRbtn.Size = New System.Drawing.Size(48, 17)
        Me.WptDetailRbtn.TabIndex = 16
        Me.WptDetailRbtn.TabStop = True
        Me.WptDetailRbtn.Text = "Data"
        Me.WptDetailRbtn.UseVisualStyleBackColor = True
        '
        'LegDetailRbtn
        '
        Me.LegDetailRbtn.AutoSize = True
        Me.LegDetailRbtn.Location = New System.Drawing.Point(169, 9)
        Me.LegDetailRbtn.Name = "LegDetailRbtn"
        Me.LegDetailRbtn.Size = New System.Drawing.Size(48, 17)
        Me.LegDetailRbtn.TabIndex = 15
        Me.LegDetailRbtn.TabStop = True
        Me.LegDetailRbtn.Text = "Data"
        Me.LegDetailRbtn.UseVisualStyleBackColor = True
        '
        'RbViewWpt
        '
        Me.RbViewWpt.AutoSize = True
        Me.RbViewWpt.Location = New System.Drawing.Point(117, 29)
        Me.RbViewWpt.Name = "RbViewWpt"
        Me.RbViewWpt.Size = New System.Drawing.Size(45, 17)
        Me.RbViewWpt.TabIndex = 14
        Me.RbViewWpt.TabStop = True
        Me.RbViewWpt.Text = "Wpt"
        Me.RbViewWpt.UseVisualStyleBackColor = True
        '
        'RbViewLegs
        '
        Me.RbViewLegs.AutoSize = True
        Me.RbViewLegs.Location = New System.Drawing.Point(117, 9)
        Me.RbViewLegs.Name = "RbViewLegs"
        Me.RbViewLegs.Size = New System.Drawing.Size(48, 17)
        Me.RbViewLegs.TabIndex = 10
        Me.RbViewLegs.TabStop = True
        Me.RbViewLegs.Text = "Legs"
        Me.RbViewLegs.UseVisualStyleBackColor = True
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblMode.ForeColor = System.Drawing.Color.Green
        Me.lblMode.Location = New System.Drawing.Point(-1, 78)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(58, 13)
        Me.lblMode.TabIndex = 10
        Me.lblMode.Text = "NO MODE"
        '
        'TOWeightLbl
        '
        Me.TOWeightLbl.AutoSize = True
        Me.TOWeightLbl.Location = New System.Drawing.Point(977, 52)
        Me.TOWeightLbl.Name = "TOWeightLbl"
        Me.TOWeightLbl.Size = New System.Drawing.Size(90, 13)
        Me.TOWeightLbl.TabIndex = 8
        Me.TOWeightLbl.Text = "Max T/O Weight:"
        '
        'CeilingLbl
        '
        Me.CeilingLbl.AutoSize = True
        Me.CeilingLbl.Location = New System.Drawing.Point(977, 39)
        Me.CeilingLbl.Name = "CeilingLbl"
        Me.CeilingLbl.Size = New System.Drawing.Size(41, 13)
        Me.CeilingLbl.TabIndex = 7
        Me.CeilingLbl.Text = "Ceiling:"
        '
        'MaxSpLbl
        '
        Me.MaxSpLbl.AutoSize = True
        Me.MaxSpLbl.Location = New System.Drawing.Point(977, 26)
        Me.MaxSpLbl.Name = "MaxSpLbl"
        Me.MaxSpLbl.Size = New System.Drawing.Size(64, 13)
        Me.MaxSpLbl.TabIndex = 6
        Me.MaxSpLbl.Text = "Max Speed:"
        '
        'CruiseLbl
        '
        Me.CruiseLbl.AutoSize = True
        Me.CruiseLbl.Location = New System.Drawing.Point(977, 13)
        Me.CruiseLbl.Name = "CruiseLbl"
        Me.CruiseLbl.Size = New System.Drawing.Size(56, 13)
        Me.CruiseLbl.TabIndex = 5
        Me.CruiseLbl.Text = "Cruise est:"
        '
        'UseRulerBtn
        '
        Me.UseRulerBtn.Enabled = False
        Me.UseRulerBtn.Location = New System.Drawing.Point(2, 8)
        Me.UseRulerBtn.Name = "UseRulerBtn"
        Me.UseRulerBtn.Size = New System.Drawing.Size(109, 23)
        Me.UseRulerBtn.TabIndex = 4
        Me.UseRulerBtn.Text = "Ruler Mode"
        Me.UseRulerBtn.UseVisualStyleBackColor = True
        '
        'StartFlightPlanBtn
        '
        Me.StartFlightPlanBtn.Enabled = False
        Me.StartFlightPlanBtn.Location = New System.Drawing.Point(2, 29)
        Me.StartFlightPlanBtn.Name = "StartFlightPlanBtn"
        Me.StartFlightPlanBtn.Size = New System.Drawing.Size(109, 23)
        Me.StartFlightPlanBtn.TabIndex = 3
        Me.StartFlightPlanBtn.Text = "Flight Plan Mode"
        Me.StartFlightPlanBtn.UseVisualStyleBackColor = True
        '
        'EAAToolStripMenuItem
        '
        Me.EAAToolStripMenuItem.Name = "EAAToolStripMenuItem"
        Me.EAAToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.EAAToolStripMenuItem.Text = "AA"
        '
        'EForcesToolStripMenuItem
        '
        Me.EForcesToolStripMenuItem.Name = "EForcesToolStripMenuItem"
        Me.EForcesToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.EForcesToolStripMenuItem.Text = "Ground Forces"
        '
        'EnemyToolStripMenuItem
        '
        Me.EnemyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EAAToolStripMenuItem, Me.EForcesToolStripMenuItem})
        Me.EnemyToolStripMenuItem.Name = "EnemyToolStripMenuItem"
        Me.EnemyToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.EnemyToolStripMenuItem.Text = "Enemy Ground"
        '
        'FForcesToolStripMenuItem
        '
        Me.FForcesToolStripMenuItem.Name = "FForcesToolStripMenuItem"
        Me.FForcesToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.FForcesToolStripMenuItem.Text = "Ground Forces"
        '
        'FAAToolStripMenuItem
        '
        Me.FAAToolStripMenuItem.Name = "FAAToolStripMenuItem"
        Me.FAAToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.FAAToolStripMenuItem.Text = "AA"
        '
        'FriendlyToolStripMenuItem
        '
        Me.FriendlyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FAAToolStripMenuItem, Me.FForcesToolStripMenuItem})
        Me.FriendlyToolStripMenuItem.Name = "FriendlyToolStripMenuItem"
        Me.FriendlyToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.FriendlyToolStripMenuItem.Text = "Friendly Ground"
        '
        'RadarSpikeToolStripMenuItem
        '
        Me.RadarSpikeToolStripMenuItem.Name = "RadarSpikeToolStripMenuItem"
        Me.RadarSpikeToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.RadarSpikeToolStripMenuItem.Text = "Radar Spike"
        '
        'SmokeToolStripMenuItem
        '
        Me.SmokeToolStripMenuItem.Name = "SmokeToolStripMenuItem"
        Me.SmokeToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.SmokeToolStripMenuItem.Text = "Smoke"
        '
        'ContactToolStripMenuItem
        '
        Me.ContactToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SmokeToolStripMenuItem, Me.RadarSpikeToolStripMenuItem, Me.FriendlyToolStripMenuItem, Me.EnemyToolStripMenuItem, Me.FriendlyAirToolStripMenuItem, Me.EnemyAirToolStripMenuItem})
        Me.ContactToolStripMenuItem.Name = "ContactToolStripMenuItem"
        Me.ContactToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ContactToolStripMenuItem.Text = "Contact"
        '
        'FriendlyAirToolStripMenuItem
        '
        Me.FriendlyAirToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FriendlyAirCreateToolStripMenuItem, Me.FriendlyTankerToolStripMenuItem, Me.FriendlyRadarToolStripMenuItem, Me.FriendlyHeliToolStripMenuItem})
        Me.FriendlyAirToolStripMenuItem.Name = "FriendlyAirToolStripMenuItem"
        Me.FriendlyAirToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.FriendlyAirToolStripMenuItem.Text = "Friendly Air"
        '
        'FriendlyAirCreateToolStripMenuItem
        '
        Me.FriendlyAirCreateToolStripMenuItem.Name = "FriendlyAirCreateToolStripMenuItem"
        Me.FriendlyAirCreateToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.FriendlyAirCreateToolStripMenuItem.Text = "Fixed Wing"
        '
        'FriendlyTankerToolStripMenuItem
        '
        Me.FriendlyTankerToolStripMenuItem.Name = "FriendlyTankerToolStripMenuItem"
        Me.FriendlyTankerToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.FriendlyTankerToolStripMenuItem.Text = "Tanker"
        '
        'FriendlyRadarToolStripMenuItem
        '
        Me.FriendlyRadarToolStripMenuItem.Name = "FriendlyRadarToolStripMenuItem"
        Me.FriendlyRadarToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.FriendlyRadarToolStripMenuItem.Text = "Radar"
        '
        'FriendlyHeliToolStripMenuItem
        '
        Me.FriendlyHeliToolStripMenuItem.Name = "FriendlyHeliToolStripMenuItem"
        Me.FriendlyHeliToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.FriendlyHeliToolStripMenuItem.Text = "Heli"
        '
        'EnemyAirToolStripMenuItem
        '
        Me.EnemyAirToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnemyTankerToolStripMenuItem, Me.EnemyRadarToolStripMenuItem, Me.EnemyHeliToolStripMenuItem, Me.EnemyAirCreateToolStripMenuItem})
        Me.EnemyAirToolStripMenuItem.Name = "EnemyAirToolStripMenuItem"
        Me.EnemyAirToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.EnemyAirToolStripMenuItem.Text = "Enemy Air"
        '
        'EnemyTankerToolStripMenuItem
        '
        Me.EnemyTankerToolStripMenuItem.Name = "EnemyTankerToolStripMenuItem"
        Me.EnemyTankerToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.EnemyTankerToolStripMenuItem.Text = "Tanker"
        '
        'EnemyRadarToolStripMenuItem
        '
        Me.EnemyRadarToolStripMenuItem.Name = "EnemyRadarToolStripMenuItem"
        Me.EnemyRadarToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.EnemyRadarToolStripMenuItem.Text = "Radar"
        '
        'EnemyHeliToolStripMenuItem
        '
        Me.EnemyHeliToolStripMenuItem.Name = "EnemyHeliToolStripMenuItem"
        Me.EnemyHeliToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.EnemyHeliToolStripMenuItem.Text = "Heli"
        '
        'EnemyAirCreateToolStripMenuItem
        '
        Me.EnemyAirCreateToolStripMenuItem.Name = "EnemyAirCreateToolStripMenuItem"
        Me.EnemyAirCreateToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.EnemyAirCreateToolStripMenuItem.Text = "Fixed Wing"
        '
        'EditRulerToolStripMenuItem
        '
        Me.EditRulerToolStripMenuItem.Name = "EditRulerToolStripMenuItem"
        Me.EditRulerToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.EditRulerToolStripMenuItem.Text = "Edit Ruler"
        '
        'RulerToolStripMenuItem
        '
        Me.RulerToolStripMenuItem.Name = "RulerToolStripMenuItem"
        Me.RulerToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.RulerToolStripMenuItem.Text = "Ruler"
        '
        'RightClickContextMenu
        '
        Me.RightClickContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RulerToolStripMenuItem, Me.EditRulerToolStripMenuItem, Me.ContactToolStripMenuItem, Me.AddDivertToLegToolStripMenuItem, Me.RemoveDivertFromLegToolStripMenuItem, Me.DeleteLastWaypointToolStripMenuItem, Me.AddMapPOIToolStripMenuItem, Me.AddMapNotesToolStripMenuItem, Me.ViewPlatesToolStripMenuItem})
        Me.RightClickContextMenu.Name = "RightClickContextMenu"
        Me.RightClickContextMenu.Size = New System.Drawing.Size(205, 202)
        '
        'AddDivertToLegToolStripMenuItem
        '
        Me.AddDivertToLegToolStripMenuItem.Enabled = False
        Me.AddDivertToLegToolStripMenuItem.Name = "AddDivertToLegToolStripMenuItem"
        Me.AddDivertToLegToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.AddDivertToLegToolStripMenuItem.Text = "Add Divert to Leg"
        '
        'RemoveDivertFromLegToolStripMenuItem
        '
        Me.RemoveDivertFromLegToolStripMenuItem.Enabled = False
        Me.RemoveDivertFromLegToolStripMenuItem.Name = "RemoveDivertFromLegToolStripMenuItem"
        Me.RemoveDivertFromLegToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.RemoveDivertFromLegToolStripMenuItem.Text = "Remove Divert From Leg"
        '
        'DeleteLastWaypointToolStripMenuItem
        '
        Me.DeleteLastWaypointToolStripMenuItem.Enabled = False
        Me.DeleteLastWaypointToolStripMenuItem.Name = "DeleteLastWaypointToolStripMenuItem"
        Me.DeleteLastWaypointToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.DeleteLastWaypointToolStripMenuItem.Text = "Delete Last Waypoint"
        '
        'AddMapPOIToolStripMenuItem
        '
        Me.AddMapPOIToolStripMenuItem.Enabled = False
        Me.AddMapPOIToolStripMenuItem.Name = "AddMapPOIToolStripMenuItem"
        Me.AddMapPOIToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.AddMapPOIToolStripMenuItem.Text = "Add Map POI "
        '
        'AddMapNotesToolStripMenuItem
        '
        Me.AddMapNotesToolStripMenuItem.Enabled = False
        Me.AddMapNotesToolStripMenuItem.Name = "AddMapNotesToolStripMenuItem"
        Me.AddMapNotesToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.AddMapNotesToolStripMenuItem.Text = "Add Map Notes"
        '
        'ViewPlatesToolStripMenuItem
        '
        Me.ViewPlatesToolStripMenuItem.Enabled = False
        Me.ViewPlatesToolStripMenuItem.Name = "ViewPlatesToolStripMenuItem"
        Me.ViewPlatesToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ViewPlatesToolStripMenuItem.Text = "View Plates"
        Me.ViewPlatesToolStripMenuItem.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Speed Kn"
        '
        'RightMenuGb
        '
        Me.RightMenuGb.Controls.Add(Me.Label4)
        Me.RightMenuGb.Controls.Add(Me.LegCBx)
        Me.RightMenuGb.Controls.Add(Me.Label3)
        Me.RightMenuGb.Controls.Add(Me.SpeedInTb)
        Me.RightMenuGb.Controls.Add(Me.RangeLbl)
        Me.RightMenuGb.Controls.Add(Me.TimerLbl)
        Me.RightMenuGb.Controls.Add(Me.KmLbl)
        Me.RightMenuGb.Controls.Add(Me.TimerBtn)
        Me.RightMenuGb.Controls.Add(Me.SmLbl)
        Me.RightMenuGb.Controls.Add(Me.PPHTb)
        Me.RightMenuGb.Controls.Add(Me.NmLbl)
        Me.RightMenuGb.Controls.Add(Me.lblPPH)
        Me.RightMenuGb.Controls.Add(Me.Label1)
        Me.RightMenuGb.Controls.Add(Me.CurFuelTb)
        Me.RightMenuGb.Controls.Add(Me.ZoomOutBtn)
        Me.RightMenuGb.Controls.Add(Me.ZoominBtn)
        Me.RightMenuGb.Location = New System.Drawing.Point(1152, 27)
        Me.RightMenuGb.Name = "RightMenuGb"
        Me.RightMenuGb.Size = New System.Drawing.Size(148, 644)
        Me.RightMenuGb.TabIndex = 8
        Me.RightMenuGb.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 272)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "WPT"
        '
        'KmLbl
        '
        Me.KmLbl.AutoSize = True
        Me.KmLbl.Location = New System.Drawing.Point(32, 326)
        Me.KmLbl.Name = "KmLbl"
        Me.KmLbl.Size = New System.Drawing.Size(25, 13)
        Me.KmLbl.TabIndex = 4
        Me.KmLbl.Text = "Km:"
        '
        'SmLbl
        '
        Me.SmLbl.AutoSize = True
        Me.SmLbl.Location = New System.Drawing.Point(32, 309)
        Me.SmLbl.Name = "SmLbl"
        Me.SmLbl.Size = New System.Drawing.Size(25, 13)
        Me.SmLbl.TabIndex = 3
        Me.SmLbl.Text = "Sm:"
        '
        'NmLbl
        '
        Me.NmLbl.AutoSize = True
        Me.NmLbl.Location = New System.Drawing.Point(32, 293)
        Me.NmLbl.Name = "NmLbl"
        Me.NmLbl.Size = New System.Drawing.Size(26, 13)
        Me.NmLbl.TabIndex = 2
        Me.NmLbl.Text = "Nm:"
        '
        'LoadMapAndDataToolStripMenuItem
        '
        Me.LoadMapAndDataToolStripMenuItem.Name = "LoadMapAndDataToolStripMenuItem"
        Me.LoadMapAndDataToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.LoadMapAndDataToolStripMenuItem.Text = "Load Map Plan and Roster"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(266, 6)
        '
        'SaveMapAndDataToolStripMenuItem
        '
        Me.SaveMapAndDataToolStripMenuItem.Name = "SaveMapAndDataToolStripMenuItem"
        Me.SaveMapAndDataToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.SaveMapAndDataToolStripMenuItem.Text = "Save Map and Plan to File"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(266, 6)
        '
        'ChooseMapToolStripMenuItem
        '
        Me.ChooseMapToolStripMenuItem.Name = "ChooseMapToolStripMenuItem"
        Me.ChooseMapToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.ChooseMapToolStripMenuItem.Text = "Load Map (Image Only)"
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChooseMapToolStripMenuItem, Me.ToolStripMenuItem1, Me.SaveMapAndDataToolStripMenuItem, Me.SaveOnlyMapAndDataToolStripMenuItem, Me.ToolStripMenuItem5, Me.LoadMapAndDataToolStripMenuItem, Me.LoadOnlyMapAndMapDataToolStripMenuItem, Me.ToolStripMenuItem7, Me.ClearMapToolStripMenuItem, Me.NewToolStripMenuItem})
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        Me.LoadToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.LoadToolStripMenuItem.Text = "File"
        '
        'SaveOnlyMapAndDataToolStripMenuItem
        '
        Me.SaveOnlyMapAndDataToolStripMenuItem.Name = "SaveOnlyMapAndDataToolStripMenuItem"
        Me.SaveOnlyMapAndDataToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.SaveOnlyMapAndDataToolStripMenuItem.Text = "Save Only Map Airfields"
        '
        'LoadOnlyMapAndMapDataToolStripMenuItem
        '
        Me.LoadOnlyMapAndMapDataToolStripMenuItem.Name = "LoadOnlyMapAndMapDataToolStripMenuItem"
        Me.LoadOnlyMapAndMapDataToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.LoadOnlyMapAndMapDataToolStripMenuItem.Text = "Load Only Map Airfields and Markers"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(266, 6)
        '
        'ClearMapToolStripMenuItem
        '
        Me.ClearMapToolStripMenuItem.Name = "ClearMapToolStripMenuItem"
        Me.ClearMapToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.ClearMapToolStripMenuItem.Text = "Clear Map"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'MainFormMenuStrip
        '
        Me.MainFormMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadToolStripMenuItem, Me.EditToolStripMenuItem1, Me.AircraftToolStripMenuItem, Me.PilotToolStripMenuItem, Me.AddCreateMapAirfieldsToolStripMenuItem, Me.AboutToolStripMenuItem, Me.CreateToolStripMenuItem1})
        Me.MainFormMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainFormMenuStrip.Name = "MainFormMenuStrip"
        Me.MainFormMenuStrip.Size = New System.Drawing.Size(1312, 24)
        Me.MainFormMenuStrip.TabIndex = 6
        Me.MainFormMenuStrip.Text = "MenuStrip1"
        '
        'EditToolStripMenuItem1
        '
        Me.EditToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditSavedPlansToolStripMenuItem, Me.PlanOverviewCreateBriefToolStripMenuItem, Me.AdvancedFlightPlanDetailsToolStripMenuItem, Me.DeleteMapMarkersAndDivertsToolStripMenuItem})
        Me.EditToolStripMenuItem1.Name = "EditToolStripMenuItem1"
        Me.EditToolStripMenuItem1.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem1.Text = "Edit"
        '
        'EditSavedPlansToolStripMenuItem
        '
        Me.EditSavedPlansToolStripMenuItem.Enabled = False
        Me.EditSavedPlansToolStripMenuItem.Name = "EditSavedPlansToolStripMenuItem"
        Me.EditSavedPlansToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.EditSavedPlansToolStripMenuItem.Text = "Edit Saved Plans"
        '
        'PlanOverviewCreateBriefToolStripMenuItem
        '
        Me.PlanOverviewCreateBriefToolStripMenuItem.Enabled = False
        Me.PlanOverviewCreateBriefToolStripMenuItem.Name = "PlanOverviewCreateBriefToolStripMenuItem"
        Me.PlanOverviewCreateBriefToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.PlanOverviewCreateBriefToolStripMenuItem.Text = "Plan Overview/ CreateBrief"
        '
        'AdvancedFlightPlanDetailsToolStripMenuItem
        '
        Me.AdvancedFlightPlanDetailsToolStripMenuItem.Enabled = False
        Me.AdvancedFlightPlanDetailsToolStripMenuItem.Name = "AdvancedFlightPlanDetailsToolStripMenuItem"
        Me.AdvancedFlightPlanDetailsToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.AdvancedFlightPlanDetailsToolStripMenuItem.Text = "Advanced Flight Plan Details"
        '
        'DeleteMapMarkersAndDivertsToolStripMenuItem
        '
        Me.DeleteMapMarkersAndDivertsToolStripMenuItem.Enabled = False
        Me.DeleteMapMarkersAndDivertsToolStripMenuItem.Name = "DeleteMapMarkersAndDivertsToolStripMenuItem"
        Me.DeleteMapMarkersAndDivertsToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.DeleteMapMarkersAndDivertsToolStripMenuItem.Text = "Delete Map Markers and Diverts"
        '
        'AircraftToolStripMenuItem
        '
        Me.AircraftToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateCustomAndSaveToolStripMenuItem, Me.LoadCustomAircraftToolStripMenuItem})
        Me.AircraftToolStripMenuItem.Name = "AircraftToolStripMenuItem"
        Me.AircraftToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.AircraftToolStripMenuItem.Text = "Aircraft"
        '
        'CreateCustomAndSaveToolStripMenuItem
        '
        Me.CreateCustomAndSaveToolStripMenuItem.Name = "CreateCustomAndSaveToolStripMenuItem"
        Me.CreateCustomAndSaveToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.CreateCustomAndSaveToolStripMenuItem.Text = "Create Custom and Save"
        '
        'LoadCustomAircraftToolStripMenuItem
        '
        Me.LoadCustomAircraftToolStripMenuItem.Name = "LoadCustomAircraftToolStripMenuItem"
        Me.LoadCustomAircraftToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.LoadCustomAircraftToolStripMenuItem.Text = "Load Custom Aircraft"
        '
        'PilotToolStripMenuItem
        '
        Me.PilotToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreatePilotToolStripMenuItem, Me.LoadPilotToolStripMenuItem, Me.SavePilotRosterToolStripMenuItem, Me.LoadPilotRosterToolStripMenuItem, Me.ViewRosterToolStripMenuItem})
        Me.PilotToolStripMenuItem.Name = "PilotToolStripMenuItem"
        Me.PilotToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.PilotToolStripMenuItem.Text = "Pilot"
        '
        'CreatePilotToolStripMenuItem
        '
        Me.CreatePilotToolStripMenuItem.Name = "CreatePilotToolStripMenuItem"
        Me.CreatePilotToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.CreatePilotToolStripMenuItem.Text = "Create Pilot"
        '
        'LoadPilotToolStripMenuItem
        '
        Me.LoadPilotToolStripMenuItem.Name = "LoadPilotToolStripMenuItem"
        Me.LoadPilotToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.LoadPilotToolStripMenuItem.Text = "Load Pilot"
        '
        'SavePilotRosterToolStripMenuItem
        '
        Me.SavePilotRosterToolStripMenuItem.Name = "SavePilotRosterToolStripMenuItem"
        Me.SavePilotRosterToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.SavePilotRosterToolStripMenuItem.Text = "Save Pilot Roster"
        '
        'LoadPilotRosterToolStripMenuItem
        '
        Me.LoadPilotRosterToolStripMenuItem.Name = "LoadPilotRosterToolStripMenuItem"
        Me.LoadPilotRosterToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.LoadPilotRosterToolStripMenuItem.Text = "Load Pilot Roster/Clear Current Roster"
        '
        'ViewRosterToolStripMenuItem
        '
        Me.ViewRosterToolStripMenuItem.Name = "ViewRosterToolStripMenuItem"
        Me.ViewRosterToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.ViewRosterToolStripMenuItem.Text = "View Roster"
        '
        'AddCreateMapAirfieldsToolStripMenuItem
        '
        Me.AddCreateMapAirfieldsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadToolStripMenuItem1, Me.ImportToolStripMenuItem, Me.CreateToolStripMenuItem, Me.EditToolStripMenuItem})
        Me.AddCreateMapAirfieldsToolStripMenuItem.Enabled = False
        Me.AddCreateMapAirfieldsToolStripMenuItem.Name = "AddCreateMapAirfieldsToolStripMenuItem"
        Me.AddCreateMapAirfieldsToolStripMenuItem.Size = New System.Drawing.Size(153, 20)
        Me.AddCreateMapAirfieldsToolStripMenuItem.Text = "Add/Create Map Airfields"
        '
        'LoadToolStripMenuItem1
        '
        Me.LoadToolStripMenuItem1.Name = "LoadToolStripMenuItem1"
        Me.LoadToolStripMenuItem1.Size = New System.Drawing.Size(188, 22)
        Me.LoadToolStripMenuItem1.Text = "Load"
        '
        'ImportToolStripMenuItem
        '
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        Me.ImportToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ImportToolStripMenuItem.Text = "Import"
        '
        'CreateToolStripMenuItem
        '
        Me.CreateToolStripMenuItem.Name = "CreateToolStripMenuItem"
        Me.CreateToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.CreateToolStripMenuItem.Text = "Create Airfields Mode"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.EditToolStripMenuItem.Text = "Edit Airfield Details"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'CreateToolStripMenuItem1
        '
        Me.CreateToolStripMenuItem1.Enabled = False
        Me.CreateToolStripMenuItem1.Name = "CreateToolStripMenuItem1"
        Me.CreateToolStripMenuItem1.Size = New System.Drawing.Size(183, 20)
        Me.CreateToolStripMenuItem1.Text = "Create AA Type (Coming Soon)"
        '
        'RulerEditTextbox
        '
        Me.RulerEditTextbox.Enabled = False
        Me.RulerEditTextbox.Location = New System.Drawing.Point(649, 277)
        Me.RulerEditTextbox.Name = "RulerEditTextbox"
        Me.RulerEditTextbox.Size = New System.Drawing.Size(100, 20)
        Me.RulerEditTextbox.TabIndex = 1
        Me.RulerEditTextbox.Visible = False
        '
        'MapPbox
        '
        Me.MapPbox.Location = New System.Drawing.Point(0, 0)
        Me.MapPbox.Name = "MapPbox"
        Me.MapPbox.Size = New System.Drawing.Size(1142, 478)
        Me.MapPbox.TabIndex = 0
        Me.MapPbox.TabStop = False
        '
        'MapScrollPanel
        '
        Me.MapScrollPanel.AutoScroll = True
        Me.MapScrollPanel.Controls.Add(Me.txbMapConcept)
        Me.MapScrollPanel.Controls.Add(Me.MapWaypointTextbox)
        Me.MapScrollPanel.Controls.Add(Me.RulerEditTextbox)
        Me.MapScrollPanel.Controls.Add(Me.MapPbox)
        Me.MapScrollPanel.Location = New System.Drawing.Point(4, 92)
        Me.MapScrollPanel.Name = "MapScrollPanel"
        Me.MapScrollPanel.Size = New System.Drawing.Size(1142, 486)
        Me.MapScrollPanel.TabIndex = 5
        '
        'txbMapConcept
        '
        Me.txbMapConcept.Enabled = False
        Me.txbMapConcept.Location = New System.Drawing.Point(340, 146)
        Me.txbMapConcept.Name = "txbMapConcept"
        Me.txbMapConcept.Size = New System.Drawing.Size(472, 20)
        Me.txbMapConcept.TabIndex = 3
        Me.txbMapConcept.Visible = False
        '
        'MapWaypointTextbox
        '
        Me.MapWaypointTextbox.Enabled = False
        Me.MapWaypointTextbox.Location = New System.Drawing.Point(207, 146)
        Me.MapWaypointTextbox.Name = "MapWaypointTextbox"
        Me.MapWaypointTextbox.Size = New System.Drawing.Size(100, 20)
        Me.MapWaypointTextbox.TabIndex = 2
        Me.MapWaypointTextbox.Visible = False
        '
        'FFTimeLbl
        '
        Me.FFTimeLbl.AutoSize = True
        Me.FFTimeLbl.Location = New System.Drawing.Point(181, 25)
        Me.FFTimeLbl.Name = "FFTimeLbl"
        Me.FFTimeLbl.Size = New System.Drawing.Size(56, 13)
        Me.FFTimeLbl.TabIndex = 9
        Me.FFTimeLbl.Text = "Fuel Time:"
        '
        'ArrivalLbl
        '
        Me.ArrivalLbl.AutoSize = True
        Me.ArrivalLbl.Location = New System.Drawing.Point(181, 9)
        Me.ArrivalLbl.Name = "ArrivalLbl"
        Me.ArrivalLbl.Size = New System.Drawing.Size(57, 13)
        Me.ArrivalLbl.TabIndex = 8
        Me.ArrivalLbl.Text = "Est Arrival:"
        '
        'KmTotalLbl
        '
        Me.KmTotalLbl.AutoSize = True
        Me.KmTotalLbl.Location = New System.Drawing.Point(6, 42)
        Me.KmTotalLbl.Name = "KmTotalLbl"
        Me.KmTotalLbl.Size = New System.Drawing.Size(34, 13)
        Me.KmTotalLbl.TabIndex = 7
        Me.KmTotalLbl.Text = "Total:"
        '
        'SmTotalLbl
        '
        Me.SmTotalLbl.AutoSize = True
        Me.SmTotalLbl.Location = New System.Drawing.Point(6, 25)
        Me.SmTotalLbl.Name = "SmTotalLbl"
        Me.SmTotalLbl.Size = New System.Drawing.Size(34, 13)
        Me.SmTotalLbl.TabIndex = 6
        Me.SmTotalLbl.Text = "Total:"
        '
        'NmTotalLbl
        '
        Me.NmTotalLbl.AutoSize = True
        Me.NmTotalLbl.Location = New System.Drawing.Point(6, 9)
        Me.NmTotalLbl.Name = "NmTotalLbl"
        Me.NmTotalLbl.Size = New System.Drawing.Size(34, 13)
        Me.NmTotalLbl.TabIndex = 5
        Me.NmTotalLbl.Text = "Total:"
        '
        'TopMenuGb
        '
        Me.TopMenuGb.Controls.Add(Me.FFTimeLbl)
        Me.TopMenuGb.Controls.Add(Me.ArrivalLbl)
        Me.TopMenuGb.Controls.Add(Me.KmTotalLbl)
        Me.TopMenuGb.Controls.Add(Me.SmTotalLbl)
        Me.TopMenuGb.Controls.Add(Me.NmTotalLbl)
        Me.TopMenuGb.Location = New System.Drawing.Point(4, 27)
        Me.TopMenuGb.Name = "TopMenuGb"
        Me.TopMenuGb.Size = New System.Drawing.Size(1142, 59)
        Me.TopMenuGb.TabIndex = 7
        Me.TopMenuGb.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'AirFieldEditRightClickContextMenu
        '
        Me.AirFieldEditRightClickContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddAirfieldToolStripMenuItem, Me.AddAirfieldWaypointToolStripMenuItem, Me.DeleteLastAirfieldToolStripMenuItem, Me.DeleteLastAirfieldWaypointToolStripMenuItem})
        Me.AirFieldEditRightClickContextMenu.Name = "RightClickContextMenu"
        Me.AirFieldEditRightClickContextMenu.Size = New System.Drawing.Size(227, 92)
        '
        'AddAirfieldToolStripMenuItem
        '
        Me.AddAirfieldToolStripMenuItem.Name = "AddAirfieldToolStripMenuItem"
        Me.AddAirfieldToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.AddAirfieldToolStripMenuItem.Text = "Add Airfield"
        '
        'AddAirfieldWaypointToolStripMenuItem
        '
        Me.AddAirfieldWaypointToolStripMenuItem.Name = "AddAirfieldWaypointToolStripMenuItem"
        Me.AddAirfieldWaypointToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.AddAirfieldWaypointToolStripMenuItem.Text = "Add Airfield Waypoint"
        '
        'DeleteLastAirfieldToolStripMenuItem
        '
        Me.DeleteLastAirfieldToolStripMenuItem.Name = "DeleteLastAirfieldToolStripMenuItem"
        Me.DeleteLastAirfieldToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.DeleteLastAirfieldToolStripMenuItem.Text = "Delete Last Airfield"
        '
        'DeleteLastAirfieldWaypointToolStripMenuItem
        '
        Me.DeleteLastAirfieldWaypointToolStripMenuItem.Name = "DeleteLastAirfieldWaypointToolStripMenuItem"
        Me.DeleteLastAirfieldWaypointToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.DeleteLastAirfieldWaypointToolStripMenuItem.Text = "Delete Last Airfield Waypoint"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripMenuItem8.Text = "Smoke"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripMenuItem9.Text = "Radar Spike"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripMenuItem10.Text = "Friendly Ground"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(151, 22)
        Me.ToolStripMenuItem11.Text = "AA"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(151, 22)
        Me.ToolStripMenuItem12.Text = "Ground Forces"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripMenuItem13.Text = "Enemy Ground"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(151, 22)
        Me.ToolStripMenuItem14.Text = "AA"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(151, 22)
        Me.ToolStripMenuItem15.Text = "Ground Forces"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripMenuItem16.Text = "Friendly Air"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem17.Text = "Create New"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem18.Text = "Tanker"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem19.Text = "Radar"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem20.Text = "Heli"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem21.Text = "Unknown"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripMenuItem22.Text = "Enemy Air"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem23.Text = "Unknown"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem24.Text = "Tanker"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem25.Text = "Radar"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem26.Text = "Heli"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem27.Text = "Create New"
        '
        'frmMainMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1312, 674)
        Me.Controls.Add(Me.BottomMenuGb)
        Me.Controls.Add(Me.RightMenuGb)
        Me.Controls.Add(Me.MainFormMenuStrip)
        Me.Controls.Add(Me.MapScrollPanel)
        Me.Controls.Add(Me.TopMenuGb)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMainMap"
        Me.Text = "Shotgun Pinboard"
        Me.BottomMenuGb.ResumeLayout(False)
        Me.BottomMenuGb.PerformLayout()
        Me.RightClickContextMenu.ResumeLayout(False)
        Me.RightMenuGb.ResumeLayout(False)
        Me.RightMenuGb.PerformLayout()
        Me.MainFormMenuStrip.ResumeLayout(False)
        Me.MainFormMenuStrip.PerformLayout()
        CType(Me.MapPbox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MapScrollPanel.ResumeLayout(False)
        Me.MapScrollPanel.PerformLayout()
        Me.TopMenuGb.ResumeLayout(False)
        Me.TopMenuGb.PerformLayout()
        Me.AirFieldEditRightClickContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
