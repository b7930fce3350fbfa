' Edits a flight plan's legs, waypoints, flight task, name, zulu time, aircraft crews, radio
' channels and per-leg refuelling, all held in ThisAircraftFP. Combo boxes are filled in the same
' order as the plan's lists, so a combo's SelectedIndex is used directly as the list index when
' reading or writing. Selection handlers copy the chosen item into the text boxes. The TextChanged
' and SelectedIndexChanged handlers of those boxes re-enable the save buttons, and Enter in a box
' commits the same way its save button does. Some crew edits change ThisAircraftFP only and wait
' for a later push to the map.
Imports ShotgunPinboard.ClsRequiredClasses

''' <summary>
''' Edits one AircraftFlightplan taken from frmMainMap. Each change is pushed back with
''' frmMainMap.UpdateAircraftFlightPlan, and RedoFormContent then refetches the plan and rebuilds every list.
''' </summary>
Public Class frmAdvancedFlightPlanEdit
    ''' <summary>
    ''' The plan being edited. RedoFormContent replaces it with whatever
    ''' frmMainMap.GetAircraftFlightPlan returns, and every handler reads or writes it through the
    ''' current combo indexes.
    ''' </summary>
    Private ThisAircraftFP As AircraftFlightplan
    ''' <summary>
    ''' Supplies the message prefixes NaughtyMessage and WhatareYouMessage. It is created in the
    ''' Load handler before RedoFormContent first runs, because the catch blocks use it.
    ''' </summary>
    Private FoundKnownErrorMessages As ShotgunPErrorMessages
    ''' <summary>
    ''' Read once on load. cmbRosterList and cmbUseExisting are both filled from it in list order,
    ''' so their SelectedIndex values index Roster directly.
    ''' </summary>
    Private Roster As List(Of AssignedPilot)

    ''' <summary>
    ''' Counts exceptions caught in the leg and waypoint selection handlers. Only RedoFormContent's
    ''' catch resets it, and it decides which closing message appears there.
    ''' </summary>
    Private ErrorTally As Integer = 0
    ''' <summary>
    ''' Used as a 0/1 flag. It becomes 1 once ErrorTally passes 10, and goes back to 0 in
    ''' RedoFormContent's catch.
    ''' </summary>
    Private TotalErrorTally As Integer
    ''' <summary>
    ''' Index of the leg to reselect after each rebuild. It is clamped in RedoFormContent, so a
    ''' value past the end falls back to the last leg.
    ''' </summary>
    Private RetainLegSelected As Integer
    Private RetainWptSelected As Integer
    ''' <summary>
    ''' FuelAtStart of the leg as it was before the refuel tick replaced it with the tank capacity.
    ''' Unticking writes it back.
    ''' </summary>
    Private RetainFuelifNotRefuelling As Integer

    Private NOPILOTSINROSTER As Boolean = False

    ''' <summary>
    ''' Roster and the message object must exist before RedoFormContent runs. The rebuild reads
    ''' Roster, and its catch block uses FoundKnownErrorMessages.
    ''' </summary>
    Private Sub frmAdvancedFlightPlanEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Roster = frmMainMap.GiveMePilotRoster
        FoundKnownErrorMessages = New ShotgunPErrorMessages
        RedoFormContent()
    End Sub

    ''' <summary>
    ''' EditLegCbx holds the numbers 0 to LegsList.Count - 1, so SelectedIndex is also the leg's
    ''' position in LegsList.
    ''' </summary>
    Private Sub EditLegCbx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EditLegCbx.SelectedIndexChanged
        Try
            ' The index is saved first, so RedoFormContent can reselect this leg after the next
            ' push to the map.
            RetainLegSelected = EditLegCbx.SelectedIndex
            txbLegName.Text = ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).MySavedName
            txbLegDetails.Text = ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).Details
            txbLegPlanSpeed.Text = ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).PlannedSpeed
            lblBearing.Text = ("Bearing: " & ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).Bearing)
            lblNM.Text = ("Distance Nm: " & ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).Distance & ", Sm: " & ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).DistanceSm & ", Km: " & ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).DistanceKm)
            lblAtt.Text = ("Attitiude: " & ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).UpLevelDown)
            lblRate.Text = ("Rate Fpm: " & ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).RateFPM)
            lblEstTOA.Text = ("Est Arrival Time: " & ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).TimeFlyingLeg & "Min")
            CmbLegTask.SelectedItem = ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).MyTask    'There can be an error depending on when the last load was
            TxbLegExtraTime.Text = ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).ExtraTaskTimeMin
            txbPPM.Text = ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).PPMFuelUsage
            ' Only the yes/no flag is shown. The divert point itself is not edited on this form.
            If ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).HasDivert = True Then
                lblHasDivert.Text = ("Has an Emergency divert point: " & "YES")
            Else
                lblHasDivert.Text = ("Has an Emergency divert point: " & "NO")
            End If
            ' Only the user's own click on the tick box (cbxRefillOnLeg_CheckedChanged) changes fuel
            ' data; setting Checked here just shows the leg.
            If ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).RefuellingatEndOfLeg = True Then
                cbxRefillOnLeg.Checked = True
            Else
                cbxRefillOnLeg.Checked = False
            End If
        Catch Ex As Exception
            MsgBox(FoundKnownErrorMessages.NaughtyMessage & vbNewLine & "The Leg you are trying to edit has since been deleted" & vbNewLine &
                "Clicking the refresh button after making changes on the Map will prevent this error")
            ' For example, with 3 legs left RetainLegSelected becomes 2. With no legs it becomes
            ' -1, and the next rebuild then ends in its catch.
            RetainLegSelected = ThisAircraftFP.LegsList.Count - 1
            RetainWptSelected = ThisAircraftFP.WaypointsList.Count - 1
            ' For example, the eleventh caught error makes ErrorTally 11, which is greater than
            ' 10, and sets TotalErrorTally to 1.
            ErrorTally += 1
            If ErrorTally > 10 Then
                TotalErrorTally = 1
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The items are waypoint names, but they are added in WaypointsList order, so SelectedIndex is
    ''' still the list index.
    ''' </summary>
    Private Sub EditWptCbx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EditWptCbx.SelectedIndexChanged
        Try
            RetainWptSelected = EditWptCbx.SelectedIndex
            txbWptName.Text = (ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).Name)
            txbGPSN.Text = (ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).LatLongNorth)
            txbGPSE.Text = (ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).LatLongEast)
            txbGPSS.Text = (ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).LatLongSouth)
            txbGPSW.Text = (ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).LatLongWest)
            txbAlt.Text = (ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).Altitude)
            CmbWptTask.SelectedItem = ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).MyTask    'There can be an error depending on when the last load was
            TxbWptExtraTime.Text = ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).ExtraTaskTimeMin
        Catch Ex As Exception
            MsgBox(FoundKnownErrorMessages.NaughtyMessage & vbNewLine & "The Waypoint you are trying to edit has since been deleted" & vbNewLine &
                "Clicking the refresh button after making changes on the Map will prevent this error")
            RetainLegSelected = ThisAircraftFP.LegsList.Count - 1
            RetainWptSelected = ThisAircraftFP.WaypointsList.Count - 1
            ErrorTally += 1
            If ErrorTally > 10 Then
                TotalErrorTally = 1
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same path as pressing Enter in a leg text box.
    ''' </summary>
    Private Sub btnSaveLegEdit_Click(sender As Object, e As EventArgs) Handles btnSaveLegEdit.Click
        TrackEditsAndUpdatePlan(1)
    End Sub

    ''' <summary>
    ''' Same path as pressing Enter in a waypoint text box.
    ''' </summary>
    Private Sub BtnSaveWptEdit_Click(sender As Object, e As EventArgs) Handles BtnSaveWptEdit.Click
        TrackEditsAndUpdatePlan(2)
    End Sub

    Private Sub RedoFormContent()
        '..first i need to reset the drop boxes because thats where user clicks take place..
        ThisAircraftFP = frmMainMap.GetAircraftFlightPlan

        ' Every list is cleared before it is refilled, so repeated rebuilds do not add the same
        ' items again. Clearing also leaves each combo with no selection.
        EditLegCbx.Items.Clear()
        EditWptCbx.Items.Clear()
        cmbRadioFreqList.Items.Clear()
        cmbUseExisting.Items.Clear()
        cmbWhatAircraftToEdit.Items.Clear()
        ' With no aircraft in the flight, the combo stays empty and nothing is selected here.
        If ThisAircraftFP.AircraftOnFlight.Count > 0 Then
            For Aib As Integer = 0 To ThisAircraftFP.AircraftOnFlight.Count - 1
                cmbWhatAircraftToEdit.Items.Add("#" & ThisAircraftFP.AircraftOnFlight(Aib).PositionInFormation & " " & ThisAircraftFP.AircraftOnFlight(Aib).Nato & " " & ThisAircraftFP.AircraftOnFlight(Aib).Pilot.Callsign & " " & ThisAircraftFP.AircraftOnFlight(Aib).Pilot.TailNumber)
            Next
            ' This raises cmbWhatAircraftToEdit_SelectedIndexChanged. The aircraft selection is
            ' not retained, so every rebuild goes back to the first aircraft. On later rebuilds
            ' CmbPilotRole still holds its old items at this point, so the handler fills the crew
            ' boxes here as well.
            cmbWhatAircraftToEdit.SelectedIndex = 0
        End If

        ' The item text is the leg number itself, not a name.
        For Legbit As Integer = 0 To ThisAircraftFP.LegsList.Count - 1
            EditLegCbx.Items.Add(Legbit)
        Next
        For Wptbit As Integer = 0 To ThisAircraftFP.WaypointsList.Count - 1
            EditWptCbx.Items.Add(ThisAircraftFP.WaypointsList(Wptbit).Name)  'http://www.vbforums.com/showthread.php?444734-Class-Object-on-a-listbox
        Next

        'Aircraft set up determines whether the flightpan can be worked on or not
        If IsNothing(ThisAircraftFP.Aircraft) = False Then
            GroupBox1.Enabled = True

            ' This reads the first aircraft, which was selected at the top of the method. A
            ' callsign of "None" is left out of the label.
            If ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).AirCraftCallsign <> "None" Then
                LblAircraft.Text = "Aircraft: " & ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Name & " " & ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).AirCraftCallsign & " " & ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).WhatKindOfCrew.ToString
            Else
                LblAircraft.Text = "Aircraft: " & ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Name & " " & ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).WhatKindOfCrew.ToString
            End If

            'options need to be started before the drivers are popped up due to an error
            If ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).WhatKindOfCrew.Equals(ClsRequiredClasses.CrewinAircraft.SingleSeat) = True Then
                cmbCoPilotRole.Enabled = False
                BtnUseSavedDrivers.Enabled = False
                BtnUseSavedDriversAsCrew.Enabled = False
                cmbSelectMultiCrewPosition.Enabled = False
                cmbMultiCrewRole.Enabled = False
            End If
            If ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).WhatKindOfCrew.Equals(ClsRequiredClasses.CrewinAircraft.TwoSeat) = True Then
                cmbCoPilotRole.Enabled = True
                BtnUseSavedDrivers.Enabled = True
            End If
            If ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).WhatKindOfCrew.Equals(ClsRequiredClasses.CrewinAircraft.TwoSeatTwoCrew) = True Then
                cmbCoPilotRole.Enabled = True
                BtnUseSavedDrivers.Enabled = True
                BtnUseSavedDrivers.Enabled = True
                BtnUseSavedDriversAsCrew.Enabled = True
                cmbSelectMultiCrewPosition.Enabled = True
                cmbMultiCrewRole.Enabled = True
            End If
            If ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).WhatKindOfCrew.Equals(ClsRequiredClasses.CrewinAircraft.TwoSeatMultiCrew) = True Then
                cmbCoPilotRole.Enabled = True
                BtnUseSavedDrivers.Enabled = True
                BtnUseSavedDrivers.Enabled = True
                BtnUseSavedDriversAsCrew.Enabled = True
                cmbSelectMultiCrewPosition.Enabled = True
                cmbMultiCrewRole.Enabled = True
            End If

            ' Two different objects are tested here: the selected aircraft's MultiCrew must not be
            ' Nothing, and ThisAircraftFP.Aircraft.MultiCrew must be non-empty. The selected
            ' aircraft's crew is then listed.
            If IsNothing(ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).MultiCrew) = False AndAlso ThisAircraftFP.Aircraft.MultiCrew.Count > 0 Then
                cmbSelectMultiCrewPosition.Items.Clear()
                For Bib As Integer = 0 To ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).MultiCrew.Count - 1
                    cmbSelectMultiCrewPosition.Items.Add(ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).MultiCrew(Bib).Callsign & " " & ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).MultiCrew(Bib).PilotFormalName)
                Next
            End If
        Else
            GroupBox1.Enabled = False
            If IsNothing(ThisAircraftFP.Aircraft) = True Then
                MsgBox("No Aircraft Selected")
            End If
        End If
        ' cmbRosterList is cleared only when the roster has entries, so an empty roster leaves its
        ' items as they were.
        If IsNothing(Roster) = False AndAlso Roster.Count > 0 Then
            cmbRosterList.Items.Clear()
            For RPbit As Integer = 0 To Roster.Count - 1

                cmbRosterList.Items.Add(Roster(RPbit).Callsign & " " & Roster(RPbit).PilotFormalName & " Preffered Tail Number " & Roster(RPbit).TailNumber)
            Next
        End If

        ' The aircraft count is converted to text implicitly.
        txbHowManyJets.Text = ThisAircraftFP.AircraftOnFlight.Count
        ' Setting Text raises txbFlightName_TextChanged, which enables the save button when the
        ' name is not empty. The check below disables it and shows the warning when the name is
        ' empty.
        txbFlightName.Text = ThisAircraftFP.PlanName
        If txbFlightName.Text.Equals("") = True Then
            btnSaveFlightPlanData.Enabled = False
            lblNoFlightNameWarning.Visible = True
        End If

        ' The three role lists are filled in the same order. Their SelectedIndex is saved as
        ' DriverTask (btnSavePilotDetails_Click), and DriverJob values are assigned straight to
        ' SelectedIndex (cmbWhatAircraftToEdit_SelectedIndexChanged,
        ' BtnUseSavedDriversAsCrew_Click). These positions therefore have to match the enum's
        ' numeric values.
        CmbPilotRole.Items.Clear()  'in the aircraft comboxes
        CmbPilotRole.Items.Add(ClsRequiredClasses.DriverJob.Pilot)
        CmbPilotRole.Items.Add(ClsRequiredClasses.DriverJob.CoPilot)
        CmbPilotRole.Items.Add(ClsRequiredClasses.DriverJob.WZO)
        CmbPilotRole.Items.Add(ClsRequiredClasses.DriverJob.RIO)
        CmbPilotRole.Items.Add(ClsRequiredClasses.DriverJob.YeahSurePiLOt)
        CmbPilotRole.Items.Add(ClsRequiredClasses.DriverJob.TheGuyInTheBack)
        CmbPilotRole.Items.Add(ClsRequiredClasses.DriverJob.DoorGunner)
        CmbPilotRole.Items.Add(ClsRequiredClasses.DriverJob.Navigator)
        CmbPilotRole.Items.Add(ClsRequiredClasses.DriverJob.Crew)
        CmbPilotRole.Items.Add(ClsRequiredClasses.DriverJob.NoPosition)

        cmbCoPilotRole.Items.Clear()
        cmbCoPilotRole.Items.Add(ClsRequiredClasses.DriverJob.Pilot)
        cmbCoPilotRole.Items.Add(ClsRequiredClasses.DriverJob.CoPilot)
        cmbCoPilotRole.Items.Add(ClsRequiredClasses.DriverJob.WZO)
        cmbCoPilotRole.Items.Add(ClsRequiredClasses.DriverJob.RIO)
        cmbCoPilotRole.Items.Add(ClsRequiredClasses.DriverJob.YeahSurePiLOt)
        cmbCoPilotRole.Items.Add(ClsRequiredClasses.DriverJob.TheGuyInTheBack)
        cmbCoPilotRole.Items.Add(ClsRequiredClasses.DriverJob.DoorGunner)
        cmbCoPilotRole.Items.Add(ClsRequiredClasses.DriverJob.Navigator)
        cmbCoPilotRole.Items.Add(ClsRequiredClasses.DriverJob.Crew)
        cmbCoPilotRole.Items.Add(ClsRequiredClasses.DriverJob.NoPosition)

        cmbMultiCrewRole.Items.Clear()
        cmbMultiCrewRole.Items.Add(ClsRequiredClasses.DriverJob.Pilot)
        cmbMultiCrewRole.Items.Add(ClsRequiredClasses.DriverJob.CoPilot)
        cmbMultiCrewRole.Items.Add(ClsRequiredClasses.DriverJob.WZO)
        cmbMultiCrewRole.Items.Add(ClsRequiredClasses.DriverJob.RIO)
        cmbMultiCrewRole.Items.Add(ClsRequiredClasses.DriverJob.YeahSurePiLOt)
        cmbMultiCrewRole.Items.Add(ClsRequiredClasses.DriverJob.TheGuyInTheBack)
        cmbMultiCrewRole.Items.Add(ClsRequiredClasses.DriverJob.DoorGunner)
        cmbMultiCrewRole.Items.Add(ClsRequiredClasses.DriverJob.Navigator)
        cmbMultiCrewRole.Items.Add(ClsRequiredClasses.DriverJob.Crew)
        cmbMultiCrewRole.Items.Add(ClsRequiredClasses.DriverJob.NoPosition)

        ' Task lists are filled in the same order for legs, waypoints and the flight. Positions
        ' are saved as MyTask (see TrackEditsAndUpdatePlan and btnSaveFlightPlanData_Click), so
        ' reordering changes which task a saved index means.
        CmbLegTask.Items.Clear()
        CmbLegTask.Items.Add(ClsRequiredClasses.TaskType.TakeOff)
        CmbLegTask.Items.Add(ClsRequiredClasses.TaskType.Attack)
        CmbLegTask.Items.Add(ClsRequiredClasses.TaskType.SearchForTOO)
        CmbLegTask.Items.Add(ClsRequiredClasses.TaskType.RearmAndOrRefuel)
        CmbLegTask.Items.Add(ClsRequiredClasses.TaskType.LoiterWait)
        CmbLegTask.Items.Add(ClsRequiredClasses.TaskType.AARefuel)
        CmbLegTask.Items.Add(ClsRequiredClasses.TaskType.CAS)
        CmbLegTask.Items.Add(ClsRequiredClasses.TaskType.CSAR)
        CmbLegTask.Items.Add(ClsRequiredClasses.TaskType.CAP)
        CmbLegTask.Items.Add(ClsRequiredClasses.TaskType.Patrol)
        CmbLegTask.Items.Add(ClsRequiredClasses.TaskType.JoinUp)
        CmbLegTask.Items.Add(ClsRequiredClasses.TaskType.InTransit)
        CmbLegTask.Items.Add(ClsRequiredClasses.TaskType.NOTASK)
        CmbLegTask.Items.Add(ClsRequiredClasses.TaskType.Unknown)
        CmbLegTask.Items.Add(ClsRequiredClasses.TaskType.Land)

        CmbWptTask.Items.Clear()
        CmbWptTask.Items.Add(ClsRequiredClasses.TaskType.TakeOff)
        CmbWptTask.Items.Add(ClsRequiredClasses.TaskType.Attack)
        CmbWptTask.Items.Add(ClsRequiredClasses.TaskType.SearchForTOO)
        CmbWptTask.Items.Add(ClsRequiredClasses.TaskType.RearmAndOrRefuel)
        CmbWptTask.Items.Add(ClsRequiredClasses.TaskType.LoiterWait)
        CmbWptTask.Items.Add(ClsRequiredClasses.TaskType.AARefuel)
        CmbWptTask.Items.Add(ClsRequiredClasses.TaskType.CAS)
        CmbWptTask.Items.Add(ClsRequiredClasses.TaskType.CSAR)
        CmbWptTask.Items.Add(ClsRequiredClasses.TaskType.CAP)
        CmbWptTask.Items.Add(ClsRequiredClasses.TaskType.Patrol)
        CmbWptTask.Items.Add(ClsRequiredClasses.TaskType.JoinUp)
        CmbWptTask.Items.Add(ClsRequiredClasses.TaskType.InTransit)
        CmbWptTask.Items.Add(ClsRequiredClasses.TaskType.NOTASK)
        CmbWptTask.Items.Add(ClsRequiredClasses.TaskType.Unknown)
        CmbWptTask.Items.Add(ClsRequiredClasses.TaskType.Land)

        cmbFlightTask.Items.Clear()
        cmbFlightTask.Items.Add(ClsRequiredClasses.TaskType.TakeOff)
        cmbFlightTask.Items.Add(ClsRequiredClasses.TaskType.Attack)
        cmbFlightTask.Items.Add(ClsRequiredClasses.TaskType.SearchForTOO)
        cmbFlightTask.Items.Add(ClsRequiredClasses.TaskType.RearmAndOrRefuel)
        cmbFlightTask.Items.Add(ClsRequiredClasses.TaskType.LoiterWait)
        cmbFlightTask.Items.Add(ClsRequiredClasses.TaskType.AARefuel)
        cmbFlightTask.Items.Add(ClsRequiredClasses.TaskType.CAS)
        cmbFlightTask.Items.Add(ClsRequiredClasses.TaskType.CSAR)
        cmbFlightTask.Items.Add(ClsRequiredClasses.TaskType.CAP)
        cmbFlightTask.Items.Add(ClsRequiredClasses.TaskType.Patrol)
        cmbFlightTask.Items.Add(ClsRequiredClasses.TaskType.JoinUp)
        cmbFlightTask.Items.Add(ClsRequiredClasses.TaskType.InTransit)
        cmbFlightTask.Items.Add(ClsRequiredClasses.TaskType.NOTASK)
        cmbFlightTask.Items.Add(ClsRequiredClasses.TaskType.Unknown)
        cmbFlightTask.Items.Add(ClsRequiredClasses.TaskType.Land)
        ' The flight task is shown by item, while btnSaveFlightPlanData_Click saves it back as an
        ' index.
        cmbFlightTask.SelectedItem = ThisAircraftFP.MyTask

        ' The list was cleared at the top of the method. Positions match Roster, which
        ' BtnUseSavedDrivers_Click and BtnUseSavedDriversAsCrew_Click rely on.
        If IsNothing(Roster) = False Then
            For rb As Integer = 0 To Roster.Count - 1
                cmbUseExisting.Items.Add(Roster(rb).Callsign)
            Next
        End If

        'Still need to retain the scroll bar selection and Edit button changes even after a call to the map
        Try
            ' Setting SelectedIndex raises EditLegCbx_SelectedIndexChanged, which fills the leg
            ' boxes and so fires their TextChanged handlers that enable the save buttons. The two
            ' lines after this one must stay after it, or both buttons come up enabled with
            ' nothing edited. A retained leg or waypoint deleted on the map since gives way to the
            ' last one left. With no legs nothing is selected, reading the leg throws, and the
            ' catch below closes the form.
            RetainLegSelected = Math.Min(RetainLegSelected, EditLegCbx.Items.Count - 1)
            RetainWptSelected = Math.Min(RetainWptSelected, EditWptCbx.Items.Count - 1)
            EditLegCbx.SelectedIndex = RetainLegSelected
            EditWptCbx.SelectedIndex = RetainWptSelected
            btnSaveLegEdit.Enabled = False
            BtnSaveWptEdit.Enabled = False
            ' The selected leg's current fuel becomes the value an untick of cbxRefillOnLeg
            ' restores. It is refreshed on each rebuild.
            RetainFuelifNotRefuelling = ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).FuelAtStart
        Catch Ex As Exception
            ' Both branches need an empty leg list and no selected leg. With ErrorTally above 2
            ' and the flag still 0, the first message appears. With the flag at 1, the closing
            ' message appears and both counters reset. Otherwise the form closes without a
            ' message.
            If EditLegCbx.SelectedIndex = -1 And ThisAircraftFP.LegsList.Count = 0 And ErrorTally > 2 And TotalErrorTally = 0 Then
                MsgBox(FoundKnownErrorMessages.WhatareYouMessage & vbNewLine & "Yep, thats Me. I bet you are wondering how I got into this mess" & vbNewLine &
                "Well it all started when noticed an error message on my screen" & vbNewLine & "I thought I would keep causing the same problem to see what would happen." &
                vbNewLine & "Or... I just happened to skip go and land directly on easter")
            ElseIf EditLegCbx.SelectedIndex = -1 And ThisAircraftFP.LegsList.Count = 0 And TotalErrorTally = 1 Then
                ' For example, after 11 caught errors TotalErrorTally is 1, so this branch runs
                ' and the counters go back to 0.
                MsgBox(FoundKnownErrorMessages.WhatareYouMessage & vbNewLine &
                   "Nope, thats it. no more eggs, bye bye now", MsgBoxStyle.OkOnly, "YOU CANNOT BE SERIOUS")
                ErrorTally = 0
                TotalErrorTally = 0
            End If
            ' The form closes whichever branch ran, because a plan with no legs cannot be edited
            ' here.
            Close()
        End Try

        ' The role lists are filled by now, so the selected aircraft's crew and roles are shown again.
        If cmbWhatAircraftToEdit.Items.Count > 0 Then
            cmbWhatAircraftToEdit_SelectedIndexChanged(cmbWhatAircraftToEdit, EventArgs.Empty)
        End If
        ' The saved zulu time is shown again after each rebuild.
        txbZuluTime.Text = ThisAircraftFP.ZuluTime

    End Sub

    ''' <summary>
    ''' what = 1 copies the leg fields and what = 2 copies the waypoint fields. Any other value (3
    ''' is used) writes nothing from the form and only pushes the current plan to the map and
    ''' reloads. Radio edits call UpdateAircraftFlightPlan with True instead of False.
    ''' </summary>
    Public Sub TrackEditsAndUpdatePlan(ByVal what As Integer)
        ' The leg is chosen by EditLegCbx.SelectedIndex, so a leg must be selected before a leg
        ' save.
        If what.Equals(1) = True Then
            ' Name and details are copied as typed, including empty text.
            ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).MySavedName = txbLegName.Text
            ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).Details = txbLegDetails.Text
            ' Empty or non-numeric speed, extra time and burn are ignored and the old values stay,
            ' as for the waypoint altitude. CInt rounds half to even, so "250.5" saves 250 and
            ' "251.5" saves 252.
            If IsNumeric(txbLegPlanSpeed.Text) Then
                ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).PlannedSpeed = CInt(txbLegPlanSpeed.Text)
            End If
            lblEstTOA.Text = ("Est Arrival Time (Min from last Wpt): " & ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).TimeFlyingLeg)
            ' The position in CmbLegTask is saved, and -1 is saved if nothing is selected. The
            ' order of TaskType items in RedoFormContent therefore defines what the saved number
            ' means.
            ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).MyTask = CmbLegTask.SelectedIndex
            If IsNumeric(TxbLegExtraTime.Text) Then
                ' The text is passed to the property as it is, and VB converts it to the
                ' property's type.
                ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).ExtraTaskTimeMin = TxbLegExtraTime.Text
            End If
            If IsNumeric(txbPPM.Text) Then
                ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).PPMFuelUsage = CInt(txbPPM.Text)
            End If

        ElseIf what.Equals(2) = True Then
            ' Name and the four coordinate fields are copied as raw text, with no check that they
            ' are numbers.
            ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).Name = txbWptName.Text
            ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).LatLongNorth = txbGPSN.Text
            ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).LatLongEast = txbGPSE.Text
            ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).LatLongSouth = txbGPSS.Text
            ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).LatLongWest = txbGPSW.Text
            ' Empty or non-numeric altitude leaves the old value. CInt rounds, so "1500.5" stores
            ' 1500 and "1501.5" stores 1502.
            If IsNumeric(txbAlt.Text) = True Then
                ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).Altitude = CInt(txbAlt.Text)
            End If
            ' Stored as the CmbWptTask position, in the same way as the leg task.
            ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).MyTask = CmbWptTask.SelectedIndex
            If IsNumeric(TxbWptExtraTime.Text) Then
                ThisAircraftFP.WaypointsList(EditWptCbx.SelectedIndex).ExtraTaskTimeMin = TxbWptExtraTime.Text
            End If
        End If

        ' False is passed for plan edits. The radio handlers pass True.
        frmMainMap.UpdateAircraftFlightPlan(ThisAircraftFP, False)
        ' The rebuild reselects the retained leg and waypoint, and leaves both save buttons
        ' disabled until something changes again.
        RedoFormContent()
    End Sub

#Region "Detect Change and Send to Map Using Enter Key"
    ''' <summary>
    ''' A change in any leg field enables the leg save button. The button is disabled again only by
    ''' the next rebuild.
    ''' </summary>
    Private Sub txbLegName_TextChanged(sender As Object, e As EventArgs) Handles txbLegName.TextChanged
        btnSaveLegEdit.Enabled = True
    End Sub
    ''' <summary>
    ''' Enter, seen as a carriage return, commits the leg at once without the button. Other keys
    ''' pass through unchanged.
    ''' </summary>
    Private Sub txbLegName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbLegName.KeyPress
        If e.KeyChar = vbCr Then TrackEditsAndUpdatePlan(1)
    End Sub
    Private Sub txbLegDetails_TextChanged(sender As Object, e As EventArgs) Handles txbLegDetails.TextChanged
        btnSaveLegEdit.Enabled = True
    End Sub
    Private Sub txbLegPlanSpeed_TextChanged(sender As Object, e As EventArgs) Handles txbLegPlanSpeed.TextChanged
        btnSaveLegEdit.Enabled = True
    End Sub
    Private Sub txbLegPlanSpeed_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbLegPlanSpeed.KeyPress
        If e.KeyChar = vbCr Then TrackEditsAndUpdatePlan(1)
    End Sub
    ''' <summary>
    ''' Each waypoint field enables the waypoint save button, and Enter in it commits the waypoint.
    ''' </summary>
    Private Sub txbWptName_TextChanged(sender As Object, e As EventArgs) Handles txbWptName.TextChanged
        BtnSaveWptEdit.Enabled = True
    End Sub
    Private Sub txbWptName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbWptName.KeyPress
        If e.KeyChar = vbCr Then TrackEditsAndUpdatePlan(2)
    End Sub
    Private Sub txbGPSN_TextChanged(sender As Object, e As EventArgs) Handles txbGPSN.TextChanged
        BtnSaveWptEdit.Enabled = True
    End Sub
    Private Sub txbGPSN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbGPSN.KeyPress
        If e.KeyChar = vbCr Then TrackEditsAndUpdatePlan(2)
    End Sub
    Private Sub txbGPSE_TextChanged(sender As Object, e As EventArgs) Handles txbGPSE.TextChanged
        BtnSaveWptEdit.Enabled = True
    End Sub
    Private Sub txbGPSE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbGPSE.KeyPress
        If e.KeyChar = vbCr Then TrackEditsAndUpdatePlan(2)
    End Sub
    Private Sub txbGPSS_TextChanged(sender As Object, e As EventArgs) Handles txbGPSS.TextChanged
        BtnSaveWptEdit.Enabled = True
    End Sub
    Private Sub txbGPSS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbGPSS.KeyPress
        If e.KeyChar = vbCr Then TrackEditsAndUpdatePlan(2)
    End Sub
    Private Sub txbGPSW_TextChanged(sender As Object, e As EventArgs) Handles txbGPSW.TextChanged
        BtnSaveWptEdit.Enabled = True
    End Sub
    Private Sub txbGPSW_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbGPSW.KeyPress
        If e.KeyChar = vbCr Then TrackEditsAndUpdatePlan(2)
    End Sub
    Private Sub txbAlt_TextChanged(sender As Object, e As EventArgs) Handles txbAlt.TextChanged
        BtnSaveWptEdit.Enabled = True
    End Sub
    Private Sub txbAlt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbAlt.KeyPress
        If e.KeyChar = vbCr Then TrackEditsAndUpdatePlan(2)
    End Sub

#End Region

    ''' <summary>
    ''' Refetches the plan, so edits made on the map since the last rebuild appear here. Legs and
    ''' waypoints deleted there fall back to the last remaining one.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        RedoFormContent()
    End Sub

    ''' <summary>
    ''' Flight-level fields go into ThisAircraftFP first. They are then sent through
    ''' TrackEditsAndUpdatePlan with 3, which copies no leg or waypoint fields.
    ''' </summary>
    Private Sub btnSaveFlightPlanData_Click(sender As Object, e As EventArgs) Handles btnSaveFlightPlanData.Click
        lblNoFlightNameWarning.Visible = False
        ' The position in cmbFlightTask is saved. RedoFormContent shows it again through
        ' SelectedItem.
        ThisAircraftFP.MyTask = cmbFlightTask.SelectedIndex
        ThisAircraftFP.PlanName = txbFlightName.Text
        ' Empty or non-numeric text stores 0; txbZuluTime_KeyPress blocks only letters. A value
        ' like "12.5" passes the check and CInt stores 12.
        If IsNumeric(txbZuluTime.Text) AndAlso CDbl(txbZuluTime.Text) <> 0 Then
            ' For example, "1430" stores 1430, while "0" or "abc" falls to the branch that stores
            ' 0.
            ThisAircraftFP.ZuluTime = CInt(txbZuluTime.Text)
        Else : ThisAircraftFP.ZuluTime = 0
        End If
        TrackEditsAndUpdatePlan(3)  'This just SENDs to map everything
        RedoFormContent()
    End Sub

#Region "Task Sets"
    ''' <summary>
    ''' Changing a task only marks the item as edited. Nothing is saved until the button or Enter.
    ''' </summary>
    Private Sub CmbLegTask_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbLegTask.SelectedIndexChanged
        btnSaveLegEdit.Enabled = True
    End Sub
    Private Sub CmbWptTask_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbWptTask.SelectedIndexChanged
        BtnSaveWptEdit.Enabled = True
    End Sub
    ''' <summary>
    ''' TxbLegExtraTime and TxbWptExtraTime follow the same pattern as the other leg and waypoint
    ''' fields: a change enables the save button, and Enter commits.
    ''' </summary>
    Private Sub TxbLegExtraTime_TextChanged(sender As Object, e As EventArgs) Handles TxbLegExtraTime.TextChanged
        btnSaveLegEdit.Enabled = True
    End Sub
    Private Sub TxbWptExtraTime_TextChanged(sender As Object, e As EventArgs) Handles TxbWptExtraTime.TextChanged
        BtnSaveWptEdit.Enabled = True
    End Sub
    Private Sub TxbWptExtraTime_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxbWptExtraTime.KeyPress
        If e.KeyChar = vbCr Then TrackEditsAndUpdatePlan(2)
    End Sub
    Private Sub TxbLegExtraTime_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxbLegExtraTime.KeyPress
        If e.KeyChar = vbCr Then TrackEditsAndUpdatePlan(1)
    End Sub
#End Region

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The plan resets every leg's speed to its own default. The form only sends the result to
        ' the map and reloads.
        ThisAircraftFP.ResetAllPlanSpeedsDefaultAircraftCruise()
        TrackEditsAndUpdatePlan(3)
        RedoFormContent()
    End Sub

#Region "Fuel"
    ''' <summary>
    ''' The fuel-burn field counts as a leg edit, so it is saved only with the other leg fields.
    ''' </summary>
    Private Sub txbPPM_TextChanged(sender As Object, e As EventArgs) Handles txbPPM.TextChanged
        btnSaveLegEdit.Enabled = True
    End Sub
    Private Sub txbPPM_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbPPM.KeyPress
        If e.KeyChar = vbCr Then TrackEditsAndUpdatePlan(1)
    End Sub
    ''' <summary>
    ''' Runs on the user's click, after the tick has changed. The leg is changed only in
    ''' ThisAircraftFP. Enabling the save button leaves the push to TrackEditsAndUpdatePlan.
    ''' </summary>
    Private Sub cbxRefillOnLeg_CheckedChanged(sender As Object, e As EventArgs) Handles cbxRefillOnLeg.Click
        ' Fuel can only be set when the plan has an aircraft. The tank capacity comes from
        ' ThisAircraftFP.Aircraft.
        If ThisAircraftFP.HasAircraft = True Then
            btnSaveLegEdit.Enabled = True
            If cbxRefillOnLeg.Checked = True Then
                ' For example, a leg starting with 5000 and a capacity of 12000 becomes 12000 when
                ' ticked, and 5000 again when unticked.
                RetainFuelifNotRefuelling = ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).FuelAtStart
                ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).FuelAtStart = ThisAircraftFP.Aircraft.FuelCapacityLbs
                ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).RefuellingatEndOfLeg = True
            Else
                ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).FuelAtStart = RetainFuelifNotRefuelling
                ThisAircraftFP.LegsList(EditLegCbx.SelectedIndex).RefuellingatEndOfLeg = False
            End If
        Else : MsgBox("No Aircraft assigned to this plan, cannot set fuel Data")
            ' The tick has already changed by the time this runs, so it is cleared here to show
            ' that nothing was set.
            cbxRefillOnLeg.Checked = False
        End If
    End Sub
#End Region

#Region "Aircraft Radio setup"
    ''' <summary>
    ''' The combo position indexes PilotRadioChannels of the aircraft currently selected in
    ''' cmbWhatAircraftToEdit.
    ''' </summary>
    Private Sub cmbRadioFreqList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRadioFreqList.SelectedIndexChanged
        txbRadioChannel.Text = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotRadioChannels(cmbRadioFreqList.SelectedIndex).Channel
        TxbRadioFreq.Text = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotRadioChannels(cmbRadioFreqList.SelectedIndex).Frequency
    End Sub

    Private Sub btnAddFreq_Click(sender As Object, e As EventArgs) Handles btnAddFreq.Click
        Dim FlipSwitch As Boolean = True
        ' If either the channel or the frequency is empty, nothing happens and no message is
        ' shown.
        If txbRadioChannel.Text <> "" And TxbRadioFreq.Text <> "" Then
            If ThisAircraftFP.PlanName <> "" Then
                ' The new channel is tagged with the plan name, and the channel text is stored in
                ' upper case. It is appended, so it is the last item in the list.
                ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotRadioChannels.Add(New RadioChannels(ThisAircraftFP.PlanName, txbRadioChannel.Text.ToUpper, TxbRadioFreq.Text))
                If chbSetAsExternalRadio.Checked.Equals(True) Then
                    ' The last item is the channel just added. The same object is also stored as
                    ' the flight's external contact, and btnDeleteAirRadio_Click compares against
                    ' it by reference.
                    ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotRadioChannels(ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotRadioChannels.Count - 1).isThisExternal = True
                    ThisAircraftFP.FlightsExternalRadioContactFreqNum = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotRadioChannels(ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotRadioChannels.Count - 1)
                End If
                txbRadioChannel.Text = ""
                TxbRadioFreq.Text = ""
                chbSetAsExternalRadio.Checked = False
            Else
                MsgBox("Please fill in the Flight Name to add Frequencies")
                FlipSwitch = False
            End If
            ' The map update and rebuild run only when a channel was actually added. The flag
            ' stays True unless the plan name was missing.
            If FlipSwitch = True Then
                frmMainMap.UpdateAircraftFlightPlan(ThisAircraftFP, True)
                RedoFormContent()
            End If
        End If
    End Sub
    Private Sub btnDeleteAirRadio_Click(sender As Object, e As EventArgs) Handles btnDeleteAirRadio.Click
        ' Is compares object references, so the external contact is cleared only if it is the same
        ' object as the channel being removed.
        If ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotRadioChannels(cmbRadioFreqList.SelectedIndex) Is ThisAircraftFP.FlightsExternalRadioContactFreqNum Then ThisAircraftFP.FlightsExternalRadioContactFreqNum = Nothing
        ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotRadioChannels.RemoveAt(cmbRadioFreqList.SelectedIndex)
        frmMainMap.UpdateAircraftFlightPlan(ThisAircraftFP, True)
        txbRadioChannel.Text = ""
        TxbRadioFreq.Text = ""
        ' The list is refilled by the rebuild when it selects an aircraft again.
        cmbRadioFreqList.Items.Clear()
        RedoFormContent()
    End Sub
#End Region

    ''' <summary>
    ''' Fills the crew text boxes from the selected aircraft. Roles are set only if CmbPilotRole
    ''' already has a selection.
    ''' </summary>
    Private Sub cmbFlightList_SelectedIndexChanged(sender As Object, e As EventArgs)

        If IsNothing(ThisAircraftFP.Aircraft) = False Then

            TxbPilotName.Text = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.Callsign
            txbPilotFormal.Text = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotFormalName
            txbTailNumber.Text = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.TailNumber
            TxbCoPilot.Text = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).CoPilot.Callsign
            txbCoPilotFormal.Text = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).CoPilot.PilotFormalName
            If CmbPilotRole.SelectedIndex >= 0 Then
                CmbPilotRole.SelectedItem = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.DriverTask
                cmbCoPilotRole.SelectedItem = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).CoPilot.DriverTask
            End If
        End If

    End Sub

    Private Sub BtnUseSavedDrivers_Click(sender As Object, e As EventArgs) Handles BtnUseSavedDrivers.Click

        ' cmbUseExisting shares Roster's order, so its index picks the roster entry.
        If cmbUseExisting.SelectedIndex > -1 Then
            TxbCoPilot.Text = Roster(cmbUseExisting.SelectedIndex).Callsign
            txbCoPilotFormal.Text = Roster(cmbUseExisting.SelectedIndex).PilotFormalName
            cmbCoPilotRole.SelectedItem = ClsRequiredClasses.DriverJob.TheGuyInTheBack
            ' The co-pilot is set only in ThisAircraftFP. It reaches the map on a later push.
            ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).CoPilot = Roster(cmbUseExisting.SelectedIndex).CloneME()
        End If
    End Sub
    Private Sub btnRadioList_Click(sender As Object, e As EventArgs) Handles btnRadioList.Click
        ' Shows the cheat-sheet form and brings it to the front, even if it is already open.
        frmRadioListCheatSheet.Show()
        frmRadioListCheatSheet.BringToFront()
    End Sub

    ''' <summary>
    ''' Returns the plan's own list, not a copy. After a reload it belongs to whatever plan
    ''' GetAircraftFlightPlan returned.
    ''' </summary>
    Public Function GetAircraftOnFlight() As List(Of Aircraft)
        Return ThisAircraftFP.AircraftOnFlight
    End Function

    Private Sub CmbPilotRole_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPilotRole.SelectedIndexChanged
    End Sub
    Private Sub txbFlightName_TextChanged(sender As Object, e As EventArgs) Handles txbFlightName.TextChanged
        ' The save button is enabled once a name is typed. Clearing the box does not disable it
        ' again.
        If txbFlightName.Text <> "" Then btnSaveFlightPlanData.Enabled = True
    End Sub

    Private Sub cmbCoPilotRole_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCoPilotRole.SelectedIndexChanged
    End Sub

    Private Sub btnAddFromRosterToFlight_Click(sender As Object, e As EventArgs) Handles btnAddFromRosterToFlight.Click
        ' With no roster entry selected, the pilot is left as it was, but the plan is still pushed
        ' and reloaded.
        If cmbRosterList.SelectedIndex >= 0 Then
            ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot = Roster(cmbRosterList.SelectedIndex).CloneME()
        End If
        TrackEditsAndUpdatePlan(3)
    End Sub

    Private Sub cmbSelectMultiCrewPosition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSelectMultiCrewPosition.SelectedIndexChanged
        If cmbSelectMultiCrewPosition.SelectedIndex >= 0 Then
            txbMultiCrewName.Text = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).MultiCrew(cmbSelectMultiCrewPosition.SelectedIndex).PilotFormalName
            ' The stored DriverTask number is used as the position in cmbMultiCrewRole, which
            ' relies on the role order set in RedoFormContent.
            cmbMultiCrewRole.SelectedIndex = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).MultiCrew(cmbSelectMultiCrewPosition.SelectedIndex).DriverTask
        End If
    End Sub

    Private Sub BtnUseSavedDriversAsCrew_Click(sender As Object, e As EventArgs) Handles BtnUseSavedDriversAsCrew.Click
        ' The roster entry chosen in cmbUseExisting is added as a new multi-crew member. The plan
        ' is then pushed to the map and reloaded.
        If cmbUseExisting.SelectedIndex > -1 Then
            txbMultiCrewName.Text = Roster(cmbUseExisting.SelectedIndex).Callsign
            cmbMultiCrewRole.Text = Roster(cmbUseExisting.SelectedIndex).PilotFormalName
            ' The DriverJob.Crew value is used directly as the combo position.
            cmbMultiCrewRole.SelectedIndex = ClsRequiredClasses.DriverJob.Crew
            ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).MultiCrew.Add(Roster(cmbUseExisting.SelectedIndex).CloneME())
            TrackEditsAndUpdatePlan(3)
            RedoFormContent()
        End If
    End Sub

    ''' <summary>
    ''' TrackEditsAndUpdatePlan reloads, so the new aircraft appears in cmbWhatAircraftToEdit.
    ''' </summary>
    Private Sub btnAddAircraft_Click(sender As Object, e As EventArgs) Handles btnAddAircraft.Click
        ' The plan adds the aircraft itself. The form then pushes the plan and rebuilds.
        ThisAircraftFP.AddAnotherAircraftToThisFlight()
        TrackEditsAndUpdatePlan(3)
    End Sub

    Private Sub btnSavePilotDetails_Click(sender As Object, e As EventArgs) Handles btnSavePilotDetails.Click
        ' The combo positions are saved as DriverTask values. None of these changes are pushed to
        ' the map here; they stay in ThisAircraftFP until a later call sends the plan.
        ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.DriverTask = CmbPilotRole.SelectedIndex
        ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).CoPilot.DriverTask = cmbCoPilotRole.SelectedIndex
        ' The multi-crew role is written only when a role is selected, and then to the crew member
        ' selected in cmbSelectMultiCrewPosition.
        If cmbMultiCrewRole.SelectedIndex > -1 Then
            ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).MultiCrew(cmbSelectMultiCrewPosition.SelectedIndex).DriverTask = cmbMultiCrewRole.SelectedIndex
        End If
        ' An empty tail number leaves the old value. Any other text is converted with CInt.
        If txbTailNumber.Text <> "" Then ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.TailNumber = CInt(txbTailNumber.Text)
    End Sub

    ''' <summary>
    ''' RedoFormContent selects the first aircraft before it fills CmbPilotRole, so the role boxes
    ''' are filled only when it calls this again at its end, or on a later selection.
    ''' </summary>
    Private Sub cmbWhatAircraftToEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbWhatAircraftToEdit.SelectedIndexChanged
        '..Dont bother working out what pilots can use the radio, thats what the cheatsheet is for
        cmbRadioFreqList.Items.Clear()
        ' The list is rebuilt for each aircraft selection, so it only ever shows the current
        ' aircraft's channels.
        If Not IsNothing(ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotRadioChannels) AndAlso ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotRadioChannels.Count > 0 Then
            ' Item i in cmbRadioFreqList stands for PilotRadioChannels(i) of the selected aircraft.
            ' cmbRadioFreqList_SelectedIndexChanged and btnDeleteAirRadio_Click index the list
            ' by combo position.
            For RCbit As Integer = 0 To ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotRadioChannels.Count - 1
                cmbRadioFreqList.Items.Add(ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.WhatNumberInFormation & " " & ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotRadioChannels(RCbit).Frequency & " " & ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotRadioChannels(RCbit).Channel)
            Next
        End If
        ' CmbPilotRole is empty only before RedoFormContent fills it. Until then only the radio
        ' list is filled.
        If CmbPilotRole.Items.Count <> 0 Then
            TxbPilotName.Text = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.Callsign
            txbPilotFormal.Text = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.PilotFormalName
            ' A formal name of "Empty" shows the NoPosition role instead of the stored DriverTask.
            If txbPilotFormal.Text <> "Empty" Then
                CmbPilotRole.SelectedIndex = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.DriverTask
            Else
                CmbPilotRole.SelectedIndex = ClsRequiredClasses.DriverJob.NoPosition
            End If
            TxbCoPilot.Text = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).CoPilot.Callsign
            txbCoPilotFormal.Text = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).CoPilot.PilotFormalName
            If txbCoPilotFormal.Text <> "Empty" Then
                cmbCoPilotRole.SelectedIndex = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).CoPilot.DriverTask
            Else
                cmbCoPilotRole.SelectedIndex = ClsRequiredClasses.DriverJob.NoPosition
            End If

            cmbSelectMultiCrewPosition.Items.Clear()
            cmbSelectMultiCrewPosition.Text = ""    'ELSE errors were piling up under the old name, duh
            txbMultiCrewName.Text = ""
            ' The crew list is refilled only when the aircraft has crew, so an aircraft with no
            ' multi-crew leaves the list blank.
            If IsNothing(ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).MultiCrew) = False AndAlso ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).MultiCrew.Count > 0 Then
                For BI As Integer = 0 To ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).MultiCrew.Count - 1
                    cmbSelectMultiCrewPosition.Items.Add(ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).MultiCrew(BI).Callsign & " " & ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).MultiCrew(BI).PilotFormalName)
                Next
            End If
            ' The tail number is shown for the selected aircraft's pilot, converted to text
            ' implicitly.
            txbTailNumber.Text = ThisAircraftFP.AircraftOnFlight(cmbWhatAircraftToEdit.SelectedIndex).Pilot.TailNumber
        End If

    End Sub

    Private Sub txbZuluTime_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbZuluTime.KeyPress
        ' Only letters are blocked. Digits, punctuation, spaces and control keys still reach the
        ' box.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
End Class
