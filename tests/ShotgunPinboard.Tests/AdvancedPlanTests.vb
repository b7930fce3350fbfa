''' <summary>
''' Drives the Advanced Flight Plan Details editor over a main window holding a three-leg plan, and
''' checks that leg, waypoint, flight, crew and radio edits reach the plan itself. OpenOnAPlan must
''' run first in each window test: it sets Main, Editor and Plan. Plan is the window's live plan
''' object, so assertions read saved edits straight from it. Control work happens on the UI thread
''' through Run and OnUi, and Pump lets a newly opened window show before it is taken from Forms.
''' The climb-rate test uses a bare FlightLeg with no window.
''' </summary>
Public Class AdvancedPlanTests
    Private Main As frmMainMap
    Private Editor As frmAdvancedFlightPlanEdit
    ''' <summary>
    ''' The main window's current plan, fetched after the editor opens; later edits are asserted on
    ''' this same object.
    ''' </summary>
    Private Plan As AircraftFlightplan

    ''' <summary>A plan of three legs for the first catalogue aircraft, open in Advanced Flight Plan Details.</summary>
    Private Sub OpenOnAPlan(Optional Roster As AssignedPilot = Nothing)
        Main = MainWindowWithMap()
        ' The roster pilot is created before the editor opens, so it is already in the editor's
        ' roster list at index 0.
        If Roster IsNot Nothing Then Run(Sub() Main.PilotsCreated(Roster))
        Run(Sub() Main.AircraftToolStripMenuItem.DropDownItems(2).PerformClick())
        Run(Sub() Main.StartFlightPlanBtn.PerformClick())
        ' Each point is right-clicked and the first context item chosen; four points give three
        ' legs, indices 0 to 2.
        For Each Where In {New Point(100, 100), New Point(300, 100), New Point(300, 300), New Point(500, 300)}
            RightClickAndChoose(Main, Where, Main.RightClickContextMenu.Items(0))
        Next
        Run(Sub() Main.AdvancedFlightPlanDetailsToolStripMenuItem.PerformClick())
        ' Lets the editor finish showing before it is taken from Forms.
        Pump()
        Editor = OnUi(Function() Forms.frmAdvancedFlightPlanEdit)
        Plan = OnUi(Function() Main.GetAircraftFlightPlan())
    End Sub

    Private Sub Tick(Box As CheckBox)
        ' Calls the protected Control.OnClick by reflection, so the box goes through the path a
        ' user's click takes. For a CheckBox with AutoCheck this toggles Checked and raises Click,
        ' which setting Checked in code does not do.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Box, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub OpensOnTheFirstLegWaypointAndAircraftWithItsCrew()
        OpenOnAPlan()
        Run(Sub()
                Assert.True(Editor.Visible)
                Assert.Equal(0, Editor.EditLegCbx.SelectedIndex)
                Assert.Equal(0, Editor.EditWptCbx.SelectedIndex)
                Assert.Equal(0, Editor.cmbWhatAircraftToEdit.SelectedIndex)
                Assert.Equal(DriverJob.NoPosition, Editor.CmbPilotRole.SelectedItem)
                Assert.Equal("Empty", Editor.TxbPilotName.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub EditsALegAndOnlyTheUsersTickChangesFuel()
        OpenOnAPlan()
        Run(Sub()
                Editor.EditLegCbx.SelectedIndex = 1
                Editor.txbLegName.Text = "Push"
                Editor.txbLegPlanSpeed.Text = "350"
                Editor.txbPPM.Text = "70"
                Editor.CmbLegTask.SelectedItem = TaskType.CAP
                ' The refuel box is ticked the way a user would tick it, not by setting Checked.
                Tick(Editor.cbxRefillOnLeg)
                Editor.btnSaveLegEdit.PerformClick()
            End Sub)
        Dim Leg = Plan.LegsList(1)
        ' Speed and burn are numbers, so they are compared through CStr.
        Assert.Equal({"Push", "350", "70", "CAP", "True"}, {Leg.MySavedName, CStr(Leg.PlannedSpeed), CStr(Leg.PPMFuelUsage), Leg.MyTask.ToString, CStr(Leg.RefuellingatEndOfLeg)})
        ' Emptied number boxes keep the leg's figures; the name is still saved.
        Run(Sub()
                Editor.EditLegCbx.SelectedIndex = 1
                Editor.txbLegName.Text = "Hold"
                Editor.txbLegPlanSpeed.Text = ""
                Editor.txbPPM.Text = ""
                Editor.TxbLegExtraTime.Text = ""
                Editor.btnSaveLegEdit.PerformClick()
            End Sub)
        Assert.Equal({"Hold", "350", "70"}, {Leg.MySavedName, CStr(Leg.PlannedSpeed), CStr(Leg.PPMFuelUsage)})
        ' Fuel at the start of every leg, taken after the user's tick.
        Dim Fuel = Plan.LegsList.Select(Function(l) l.FuelAtStart).ToList()
        ' Selecting legs loads each one's values, the refuel box among them, into the editor. That
        ' loading must not count as a tick, so every fuel figure must match the snapshot.
        Run(Sub()
                Editor.EditLegCbx.SelectedIndex = 1
                Editor.EditLegCbx.SelectedIndex = 2
                Editor.EditLegCbx.SelectedIndex = 0
            End Sub)
        Assert.Equal(Fuel, Plan.LegsList.Select(Function(l) l.FuelAtStart))
    End Sub

    <Fact>
    Public Sub EditsAWaypoint()
        OpenOnAPlan()
        Run(Sub()
                ' Index 2 is the third of the four waypoints: where the last leg starts.
                Editor.EditWptCbx.SelectedIndex = 2
                Editor.txbWptName.Text = "Bravo"
                Editor.txbGPSN.Text = "36 10"
                Editor.txbAlt.Text = "12000"
                Editor.BtnSaveWptEdit.PerformClick()
            End Sub)
        Assert.Equal("Bravo", Plan.WaypointsList(2).Name)
        Assert.Equal("36 10", Plan.WaypointsList(2).LatLongNorth)
        Assert.Equal(12000, Plan.WaypointsList(2).Altitude)
    End Sub

    <Fact>
    Public Sub SavesFlightNameTaskAndZuluTime()
        OpenOnAPlan()
        Run(Sub()
                Editor.txbFlightName.Text = "Colt"
                Editor.cmbFlightTask.SelectedItem = TaskType.CAS
                ' Zulu time is stored as a number, so "545" reads back as 545.
                Editor.txbZuluTime.Text = "545"
                Editor.btnSaveFlightPlanData.PerformClick()
            End Sub)
        Assert.Equal({"Colt", "CAS", "545"}, {Plan.PlanName, Plan.MyTask.ToString, CStr(Plan.ZuluTime)})
        ' An emptied Zulu box saves no time.
        Run(Sub()
                Editor.txbZuluTime.Text = ""
                Editor.btnSaveFlightPlanData.PerformClick()
            End Sub)
        Assert.Equal(0, Plan.ZuluTime)
    End Sub

    <Fact>
    Public Sub ClimbRateIsFeetPerMinuteAfterASpeedChange()
        Dim Leg As New FlightLeg()
        Leg.PlannedSpeed = 480
        Leg.Distance = 120
        ' 120 nm at 480 kt takes 15 minutes, so climbing from 0 to 6000 ft gives 6000 / 15 = 400
        ' ft per minute.
        Leg.CalculateRates(0, 6000)
        Assert.Equal(400, Leg.RateFPM)
        ' Halving the speed doubles the leg time to 30 minutes, and RateFPM follows it (6000 / 30
        ' = 200) without CalculateRates being called again.
        Leg.PlannedSpeed = 240
        Assert.Equal(30, Leg.TimeFlyingLeg)
        Assert.Equal(200, Leg.RateFPM)
    End Sub

    <Fact>
    Public Sub RadioChannelsBelongToTheSelectedAircraftAndTheExternalOneIsDropped()
        OpenOnAPlan()
        Run(Sub()
                Editor.txbFlightName.Text = "Colt"
                Editor.btnSaveFlightPlanData.PerformClick()
                ' A second aircraft is added while the lead stays selected, so the external uhf1
                ' channel lands on the lead's pilot.
                Editor.btnAddAircraft.PerformClick()
                Editor.txbRadioChannel.Text = "uhf1" : Editor.TxbRadioFreq.Text = "251.0" : Editor.chbSetAsExternalRadio.Checked = True
                Editor.btnAddFreq.PerformClick()
                ' Aircraft index 1 is selected again before each add, and both of its channels
                ' must go to the wingman's pilot.
                Editor.cmbWhatAircraftToEdit.SelectedIndex = 1
                Editor.txbRadioChannel.Text = "vhf2" : Editor.TxbRadioFreq.Text = "124.5"
                Editor.btnAddFreq.PerformClick()
                Editor.cmbWhatAircraftToEdit.SelectedIndex = 1
                Editor.txbRadioChannel.Text = "vhf3" : Editor.TxbRadioFreq.Text = "130.0"
                Editor.btnAddFreq.PerformClick()
            End Sub)
        ' The pilots' live channel lists are taken once, so later deletions show in them.
        Dim Lead = Plan.AircraftOnFlight(0).Pilot.PilotRadioChannels
        Dim Wingman = Plan.AircraftOnFlight(1).Pilot.PilotRadioChannels
        ' The channel typed in lower case is stored in upper case.
        Assert.Equal({"UHF1"}, Lead.Select(Function(r) r.Channel))
        ' The plan's external channel is the very object held in the lead's list.
        Assert.Same(Lead(0), Plan.FlightsExternalRadioContactFreqNum)
        Run(Sub()
                Editor.cmbWhatAircraftToEdit.SelectedIndex = 1
                ' In the wingman's list VHF2 is index 0 and VHF3 index 1; selecting VHF3 loads it
                ' into the boxes before the delete.
                Editor.cmbRadioFreqList.SelectedIndex = 1
                Assert.Equal("VHF3", Editor.txbRadioChannel.Text)
                Editor.btnDeleteAirRadio.PerformClick()
            End Sub)
        Assert.Equal({"VHF2"}, Wingman.Select(Function(r) r.Channel))
        Run(Sub()
                Editor.cmbWhatAircraftToEdit.SelectedIndex = 0
                Editor.cmbRadioFreqList.SelectedIndex = 0
                Editor.btnDeleteAirRadio.PerformClick()
            End Sub)
        ' Deleting the lead's external channel also clears the plan's external reference and
        ' resets its contact text.
        Assert.Empty(Lead)
        Assert.Null(Plan.FlightsExternalRadioContactFreqNum)
        Assert.Equal("No Radio Frequency", Plan.FlightsRadioContact)
        ' A channel on a plan with no aircraft yet names no crew.
        Dim NoAircraft As New AircraftFlightplan("Dodge") With {.FlightsExternalRadioContactFreqNum = New RadioChannels("Dodge", "UHF2", "262.0")}
        Assert.Equal("No Radio Frequency", NoAircraft.FlightsRadioContact)
    End Sub

    <Fact>
    Public Sub PutsARosterPilotInASeatWithARole()
        OpenOnAPlan(New AssignedPilot("Maverick", "Pete Mitchell", DriverJob.Pilot, "LT", 101))
        Run(Sub()
                Editor.cmbRosterList.SelectedIndex = 0
                Editor.btnAddFromRosterToFlight.PerformClick()
                ' Adding from the roster fills the seat boxes, the role included. The role is then
                ' changed before saving, and the save must keep the changed role.
                Assert.Equal("Maverick", Editor.TxbPilotName.Text)
                Assert.Equal(DriverJob.Pilot, Editor.CmbPilotRole.SelectedItem)
                Editor.CmbPilotRole.SelectedItem = DriverJob.WZO
                Editor.btnSavePilotDetails.PerformClick()
            End Sub)
        Assert.Equal("Maverick", Plan.AircraftOnFlight(0).Pilot.Callsign)
        Assert.Equal(DriverJob.WZO, Plan.AircraftOnFlight(0).Pilot.DriverTask)
        ' The co-pilot seat, left alone, keeps NoPosition.
        Assert.Equal(DriverJob.NoPosition, Plan.AircraftOnFlight(0).CoPilot.DriverTask)
    End Sub

    <Fact>
    Public Sub AddsAnotherAircraftAndResetsSpeedsToCruise()
        OpenOnAPlan()
        Run(Sub()
                Editor.btnAddAircraft.PerformClick()
                Editor.EditLegCbx.SelectedIndex = 0
                Editor.txbLegPlanSpeed.Text = "123"
                Editor.btnSaveLegEdit.PerformClick()
            End Sub)
        ' One added aircraft makes two entries in the aircraft list.
        Assert.Equal(2, OnUi(Function() Editor.cmbWhatAircraftToEdit.Items.Count))
        Assert.Equal(123, Plan.LegsList(0).PlannedSpeed)
        ' Button1 sets every leg's planned speed back to the plan aircraft's cruise speed, undoing
        ' the 123 saved above.
        Run(Sub() Editor.Button1.PerformClick())
        Assert.All(Plan.LegsList, Sub(l) Assert.Equal(Plan.Aircraft.CruiseSpeed, l.PlannedSpeed))
    End Sub

    <Fact>
    Public Sub RadioListShowsEachAircraftsCrewAndChannels()
        OpenOnAPlan(New AssignedPilot("Goose", "Nick Bradshaw", DriverJob.RIO, "LT", 102))
        Run(Sub()
                Editor.txbFlightName.Text = "Colt"
                Editor.btnSaveFlightPlanData.PerformClick()
                Editor.cmbRosterList.SelectedIndex = 0
                Editor.btnAddFromRosterToFlight.PerformClick()
                Editor.txbRadioChannel.Text = "uhf1" : Editor.TxbRadioFreq.Text = "251.0" : Editor.chbSetAsExternalRadio.Checked = True
                Editor.btnAddFreq.PerformClick()
                Editor.btnAddAircraft.PerformClick()
                Editor.btnRadioList.PerformClick()
            End Sub)
        Pump()
        Dim Text = OnUi(Function() Forms.frmRadioListCheatSheet.txbRadioList.Text)
        ' Seat lines read "Seat: callsign formal name (role)" under their aircraft, and the
        ' external channel is named after the flight.
        Assert.Contains("Pilot: Goose Nick Bradshaw (RIO)", Text)
        Assert.Contains("UHF1 251.0 Colt [External]", Text)
        ' There is one "#" header per aircraft: the lead and the one added.
        Assert.Equal(2, Text.Split({vbCrLf}, StringSplitOptions.None).Count(Function(l) l.StartsWith("#")))
    End Sub
End Class
