' Runs the main map form's fuel and loiter countdown, saves and re-edits aircraft flight plans in
' the mission list, and handles the view-mode radio buttons, the right-click menu, ruler scale
' entry and window resizing. The countdown is driven by a thread-pool timer whose ticks pass
' through TimerUpdateFlight, which computes the figures, and updateDetailsfromTimer, which shows
' them about once a minute. Plan editing shares ThisAircraftFP, AllMissionflightplans,
' isEditingAPlan and AircraftFPOnHold: WantToEditExistingPlan must run before
' FinishThisPlanAndAddToFPList takes its editing path, because it leaves a placeholder in the list
' slot that the finish writes back to. Many handlers end by calling UpdateGUIData and
' SafelyRefreshMapPbox(True) so the panels and the map show the new state.
Imports System.Math
Imports ShotgunPinboard.ClsRequiredClasses
Imports System.ComponentModel

Partial Public Class frmMainMap
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The button caption is the only record of whether the countdown is running, so the caption
    ''' and FlightTimer have to change together.
    ''' </summary>
    Private Sub TimerBtn_Click(sender As Object, e As EventArgs) Handles TimerBtn.Click


        If TimerBtn.Text = "Stop Timer" Then
            ' Disposing the timer stops further callbacks, and the caption change means the next
            ' click takes the start path and builds a new timer.
            FlightTimer.Dispose()
            TimerBtn.Text = "Start Timer"
        Else
            ' The timer starts only when all three boxes are numeric and the burn is not zero;
            ' otherwise the click does nothing. Decimal input is rounded when it is stored in the
            ' Integer fields.
            If IsNumeric(CurFuelTb.Text) And IsNumeric(PPHTb.Text) And IsNumeric(SpeedInTb.Text) AndAlso CInt(PPHTb.Text) <> 0 Then
                timerfirstrun = True
                ' The first tick comes 1000 ms after creation. It is passed to the UI thread by
                ' Invoke, which waits until this handler returns, so the three Timer fields set
                ' below are in place before any tick uses them.
                FlightTimer = New System.Threading.Timer(AddressOf TimerUpdateFlight, vbNull, 1000, 1000)
                TimerBtn.Text = "Stop Timer"
                TimerSpeed = SpeedInTb.Text
                Timerfuel = CurFuelTb.Text
                TimerPPH = PPHTb.Text
                Dim x As Object = New Object
                ' The direct call runs on the UI thread, so it computes at once. Because
                ' timerfirstrun is set, the first figures appear immediately instead of after the
                ' minute-long count in updateDetailsfromTimer.
                TimerUpdateFlight(x)

            End If
        End If

    End Sub
    ''' <summary>
    ''' Called on a thread-pool thread once a second, and once directly from TimerBtn_Click; a tick
    ''' is handed to the UI thread, which owns the boxes and the timer fields. "/" is floating
    ''' division, and each result is rounded when it is stored in an Integer. Example: fuel 3000,
    ''' PPH 1200 and speed 240 give fuelminutes 150, TimerTickTockFuel 2980, TimerTickTockMinutes
    ''' 150 and TimerTickTockRange 600.
    ''' </summary>
    Sub TimerUpdateFlight(o As Object)
        If Me.InvokeRequired Then
            Me.Invoke(New System.Threading.TimerCallback(AddressOf TimerUpdateFlight), o)
            Exit Sub
        End If
        Dim fuelminutes As Integer = (Timerfuel / TimerPPH) * 60 'calculated by looking at our post flight fuel vs how much fuel we use per hour

        Dim SpeedinMin As Double = TimerSpeed / 60 'speed in minuts multiplied by fuelminutes to give us range of MiL for now
        ' One minute's burn is taken from the fuel: 1200 PPH gives 20, so 3000 becomes 2980.
        TimerTickTockFuel = Timerfuel - (TimerPPH / 60)
        ' This uses Timerfuel from before the subtraction above, so the loiter time shown matches
        ' the fuel before this minute's burn, not the reduced fuel written back to CurFuelTb.
        TimerTickTockMinutes = (Timerfuel / TimerPPH) * 60
        TimerTickTockRange = (TimerSpeed / 60) * fuelminutes
        ' The textboxes are re-read after the values above are computed, so the next tick works
        ' from the fuel shown on screen; a burn of zero is not taken. CurFuelTb only changes when
        ' the display refreshes, so fuel drops by one minute's burn per refresh, not per tick.
        If IsNumeric(CurFuelTb.Text) And IsNumeric(PPHTb.Text) And IsNumeric(SpeedInTb.Text) AndAlso CInt(PPHTb.Text) <> 0 Then
            TimerSpeed = SpeedInTb.Text
            Timerfuel = CurFuelTb.Text
            TimerPPH = PPHTb.Text
        End If

        ' The figures are always computed, but updateDetailsfromTimer decides whether this tick
        ' actually writes them to the screen.
        updateDetailsfromTimer()


    End Sub
    ''' <summary>
    ''' TimerUpdateFlight already hands each tick to the UI thread; a call from any other thread
    ''' would be moved there by Invoke, which blocks it until the controls are updated.
    ''' </summary>
    Sub updateDetailsfromTimer()
        If Me.InvokeRequired Then
            Dim InvokeMe = New MethodInvoker(AddressOf Me.updateDetailsfromTimer)
            Me.Invoke(InvokeMe)

        Else
            ' The first-run display sets the text but leaves the label colours and the zero check
            ' to the once-a-minute branch below.
            If timerfirstrun = True Then
                CurFuelTb.Text = TimerTickTockFuel
                TimerLbl.Text = "Loiter Time Min:" & TimerTickTockMinutes
                RangeLbl.Text = "Range Till Bingo:" & Math.Round(TimerTickTockRange, 1)
                timerfirstrun = False
            End If


            ' Starting from 0, the counter increases on 60 calls and is reset on the 61st, so the
            ' display refreshes about every 61 seconds. Timerseconds is reset only here, so a new
            ' run continues the count left by the previous one.
            If Timerseconds = 60 Then
                Timerseconds = 0
                CurFuelTb.Text = TimerTickTockFuel
                TimerLbl.Text = "Loiter Time Min:" & TimerTickTockMinutes
                RangeLbl.Text = "Range Till Bingo:" & Math.Round(TimerTickTockRange, 1)
                ' Example: fuel 800 and PPH 1200 give 40 minutes, which is under 46, so the label
                ' turns red. Speed 240 gives 4 per minute times 40 = 160 range, which is at least
                ' 71, so the range label stays black.
                If TimerTickTockMinutes < 46 Then
                    TimerLbl.ForeColor = Color.Red
                Else
                    TimerLbl.ForeColor = Color.Black
                End If
                If TimerTickTockRange < 71 Then
                    RangeLbl.ForeColor = Color.Red
                Else
                    RangeLbl.ForeColor = Color.Black
                End If
                ' Or evaluates all three tests. If any value has reached zero or below, the click
                ' handler sees the "Stop Timer" caption and disposes the timer, which ends the
                ' countdown.
                If TimerTickTockFuel <= 0 Or TimerTickTockMinutes <= 0 Or TimerTickTockRange <= 0 Then

                    TimerBtn_Click(TimerBtn, EventArgs.Empty)
                End If
            Else
                Timerseconds = Timerseconds + 1
            End If
        End If
    End Sub

    Private Sub LegCBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LegCBx.SelectedIndexChanged
        ' SelectedWaypoint holds the combo index that the GUI update and map repaint below read.
        ' The zeroed distance labels apply to the first entry only.
        SelectedWaypoint = LegCBx.SelectedIndex


        If SelectedWaypoint.Equals(0) Then
            NmLbl.Text = "Nm: 0"
            SmLbl.Text = "Sm: 0"
            KmLbl.Text = "Km: 0"
        End If

        UpdateGUIData()

        SafelyRefreshMapPbox(True)

    End Sub

    Private Sub FinalizeBtn_Click(sender As Object, e As EventArgs) Handles FinalizeBtn.Click
        FinishThisPlanAndAddToFPList()
    End Sub
    ''' <summary>
    ''' Has three outcomes: a new plan is appended, a plan with a position that is not being edited
    ''' is replaced in its slot, or a plan taken out by WantToEditExistingPlan is written back over
    ''' its placeholder. Without an aircraft, only a message box is shown and False is returned.
    ''' </summary>
    Private Function FinishThisPlanAndAddToFPList() As Boolean

        ' First check to make sure we actually have an aircraft to add
        If IsNothing(ThisAircraftFP.Aircraft) = False Then
            frmAdvancedFlightPlanEdit.Close()
            If isEditingAPlan = False Then
                ' make sure its not -1
                If ThisAircraftFP.PositionInList.Equals(-1) Then
                    ' Setting the position to the count before Add makes PositionInList equal the
                    ' plan's index. Example: with two plans saved, the new plan goes to index 2,
                    ' and if it has no name it is named "2".
                    ThisAircraftFP.PositionInList = AllMissionflightplans.ListOfAllPlans.Count
                    If ThisAircraftFP.PlanName = "" Then
                        ThisAircraftFP.PlanName = AllMissionflightplans.ListOfAllPlans.Count
                    End If
                    AllMissionflightplans.ListOfAllPlans.Add(ThisAircraftFP)
                    ' After the Add, the count already includes the saved plan, so a third plan
                    ' passes 4 to the constructor of the next blank plan.
                    ThisAircraftFP = New AircraftFlightplan(AllMissionflightplans.ListOfAllPlans.Count + 1)
                    AircraftUNSelected()
                Else
                    'This plan is already here just update it
                    AllMissionflightplans.ListOfAllPlans(ThisAircraftFP.PositionInList) = ThisAircraftFP
                    ' The plan is not deselected on this path, unlike the append path above.
                    ThisAircraftFP = New AircraftFlightplan(AllMissionflightplans.ListOfAllPlans.Count + 1)
                End If
            Else
                ' Editing path: PositionInList still points at the slot that holds the
                ' "Placeholder" plan, and the menu caption set to "Currently Editing" by
                ' EditExistingPlans is restored here.
                EditSavedPlansToolStripMenuItem.Text = "Edit Saved Plans"
                AllMissionflightplans.ListOfAllPlans(ThisAircraftFP.PositionInList) = ThisAircraftFP
                ThisAircraftFP = New AircraftFlightplan(AllMissionflightplans.ListOfAllPlans.Count + 1)


                ' A plan set aside by WantToEditExistingPlan with Holdplan true is marked locked.
                ' Only such a plan is brought back as the working plan, and its lock is cleared so
                ' it is not restored again.
                If IsNothing(AircraftFPOnHold) = False Then
                    If AircraftFPOnHold.ThisPlanIsLocked = True Then
                        ThisAircraftFP = AircraftFPOnHold
                        ThisAircraftFP.ThisPlanIsLocked = False
                    End If
                End If

                FinalizeBtn.Text = "Save/Add Plan"
                isEditingAPlan = False
                LockButtonsWhileEditing(False)

            End If

            PopulateCmbMissionPlanDataSelector() 'this both updates and adds values as needed

            CompleteRequestReadyMode(0, 1)

            UpdateGUIData()

            SafelyRefreshMapPbox(True)

            Return True

        Else
            ' The caller ignores the False result; the message is the only feedback.
            MsgBox("Cannot add a plan without an aircraft assigned")
            Return False
        End If

    End Function
    ''' <summary>
    ''' One item is added per plan in list order, so a combo index equals the plan's index in
    ''' ListOfAllPlans.
    ''' </summary>
    Private Sub PopulateCmbMissionPlanDataSelector()
        'This stores the collection of flight paths in a format that is easy to access and use
        CmbMissionPlanDataSelector.Items.Clear()

        For XX As Integer = 0 To AllMissionflightplans.ListOfAllPlans.Count - 1

            ' Only Nothing falls back to PlanName; an empty callsign string is added as a blank
            ' item.
            If IsNothing(AllMissionflightplans.ListOfAllPlans(XX).FlightCallsign) = False Then
                CmbMissionPlanDataSelector.Items.Add(AllMissionflightplans.ListOfAllPlans(XX).FlightCallsign)
            Else
                CmbMissionPlanDataSelector.Items.Add(AllMissionflightplans.ListOfAllPlans(XX).PlanName)
            End If
        Next

    End Sub


    Private Sub RightClickContextMenu_Opening(sender As Object, e As CancelEventArgs) Handles RightClickContextMenu.Opening

    End Sub

    Private Sub RightClickContextMenu_VisibleChanged(sender As Object, e As EventArgs) Handles RightClickContextMenu.VisibleChanged

    End Sub

    Private Sub AAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EAAToolStripMenuItem.Click

    End Sub

    Private Sub SmokeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SmokeToolStripMenuItem.Click

    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        FrmAbout.Show()
    End Sub

    Private Sub MouseWheel_Roll(sender As Object, e As MouseEventArgs) Handles MapPbox.MouseWheel
        SafelyRefreshMapPbox(True)
    End Sub

    Private Sub RightClickContextMenu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles RightClickContextMenu.ItemClicked
        ' Actions are chosen by the clicked item's caption, and Items(0) changes its caption
        ' between the gap, ruler-leg and next-waypoint modes.
        If e.ClickedItem.Text = "Add Next Waypoint" Then
            AddWaypointContextMenuClick(RightMouseDownCord)
            'check to see if we are in legwpt view mode and if not switch to wpt mode
            If RbViewLegs.Checked = False And ThisAircraftFP.WaypointsList.Count.Equals(1) Then
                RbViewWpt.Checked = True
            End If

        End If
        If e.ClickedItem.Text = "Clear Ruler" Then
            ThisRulerLeg = New RulerLeg
            SafelyRefreshMapPbox(True)
        End If
        ' If the clicked item is Items(0), renaming it below also changes e.ClickedItem.Text. The
        ' "Add Next Waypoint" test must therefore stay above this block, or one click would also
        ' add an ordinary waypoint.
        If e.ClickedItem.Text = "Add Gap Waypoint" Then
            AddWaypointContextMenuClick(RightMouseDownCord, GapLegNext)
            GapLegNext = False
            RightClickContextMenu.Items(0).Text = "Add Next Waypoint"
        End If
        If e.ClickedItem.Text = "Add This Ruler as the first Leg of plan" Then
            RightClickContextMenu.Items(0).Text = "Add Next Waypoint"
            AddFirstLegFromRuler()
        End If

    End Sub

    Private Sub StartFlightPlanBtn_Click(sender As Object, e As EventArgs) Handles StartFlightPlanBtn.Click
        CompleteRequestFlightPlanMode(1, 3)
    End Sub

    Private Sub AboutToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click

    End Sub

    Private Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem.Click
        ClearMap()
        LoadAMap()
    End Sub

    ''' <summary>
    ''' Each call turns the size change into a direction and an amount, and stores the new size for
    ''' the next call. Example: a width change from 1000 to 900 gives WChangeNumr -1 and
    ''' WChangeAmount 100. An unchanged size gives +1 and 0.
    ''' </summary>
    Private Sub frmMainMap_Resize(sender As Object, e As EventArgs) Handles Me.Resize


        Dim WChangeAmount, WChangeNumr, HChangeAmount, HChangeNumr As Integer
        ' Until the window loads, the designer and the font scaling place the panels themselves.
        If CurrentFormW = 0 Then Exit Sub
        If Me.Width < CurrentFormW Then
            WChangeAmount = CurrentFormW - Me.Width
            WChangeNumr = -1
            CurrentFormW = Me.Width
        Else
            WChangeAmount = Me.Width - CurrentFormW
            WChangeNumr = 1
            CurrentFormW = Me.Width
        End If
        If Me.Height < CurrentFormH Then
            HChangeAmount = CurrentFormH - Me.Height
            HChangeNumr = -1
            CurrentFormH = Me.Height
        Else
            HChangeAmount = Me.Height - CurrentFormH
            HChangeNumr = 1
            CurrentFormH = Me.Height
        End If
        resizeMainFormitems(WChangeNumr, HChangeNumr, WChangeAmount, HChangeAmount)
    End Sub
    Sub PilotsCreated(ByVal Pilot As AssignedPilot)
        ListOfAvailablePilots.Add(Pilot)

    End Sub
    ''' <summary>
    ''' This overload also writes the pilot out with SavingPilotToDisk after adding it to the list.
    ''' </summary>
    Sub PilotsCreated(ByVal Pilot As AssignedPilot, savetodisk As Boolean)
        ListOfAvailablePilots.Add(Pilot)
        SavingPilotToDisk(Pilot)

    End Sub

    ''' <summary>
    ''' Does nothing while the overview window holds the lock, or while the current plan has no
    ''' legs.
    ''' </summary>
    Private Sub AdvancedFlightPlanDetails()
        If LockWindowsFromOpening.Equals(False) Then
            If ThisAircraftFP.LegsList.Count.Equals(0) = False Then
                frmAdvancedFlightPlanEdit.Show()
                frmAdvancedFlightPlanEdit.BringToFront()
            End If

        End If
    End Sub

    Public Function GetAircraftFlightPlan() As AircraftFlightplan

        Return ThisAircraftFP
    End Function

    ''' <summary>
    ''' The last waypoint is read without checking the count, so afp must have at least one
    ''' waypoint. The collision checks run even when NoCalcNeeded is True; only the recalculation
    ''' and redraw are skipped.
    ''' </summary>
    Public Sub UpdateAircraftFlightPlan(afp As AircraftFlightplan, NoCalcNeeded As Boolean)
        ThisAircraftFP = afp
        'do we need to do calcs on this updated data?  theoretically not but it wont hurt anything most likely.
        DetectAirfieldCollisionsFromDivert(ThisAircraftFP.WaypointsList(ThisAircraftFP.WaypointsList.Count - 1).MyPoint)
        CheckForTakeOffAndLandingCollisionOnWpt()
        If NoCalcNeeded.Equals(False) Then
            ThisAircraftFP.CompleteLegAndWptCalculations()
            UpdateGUIData()
            SafelyRefreshMapPbox(True)
        End If
    End Sub

    Private Sub RulerEditTextbox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles RulerEditTextbox.KeyPress

        ' Enter with a number measures the current ruler leg in pixels before the typed value is
        ' stored, so PixelLength and NmPerPixel refer to the same leg. Other text stays in the box.
        If e.KeyChar = vbCr And IsNumeric(RulerEditTextbox.Text) Then
            CurrentRuler.PixelLength = CurrentRuler.MeasureDrawnPathInPixels(ThisRulerLeg.StartPoint, ThisRulerLeg.EndPoint)
            CurrentRuler.NmPerPixel = RulerEditTextbox.Text
            RulerEditTextbox.Enabled = False
            RulerEditTextbox.Visible = False
            RulerEditTextbox.Focus()
            RulerEditTextbox.TabIndex = 0
            SafelyRefreshMapPbox(True)
            UpdateGUIData()

        End If

        ' Enter on an empty box only hides it and leaves the ruler scale unchanged.
        If e.KeyChar = vbCr And RulerEditTextbox.Text = "" Then
            RulerEditTextbox.Enabled = False
            RulerEditTextbox.Visible = False
        End If

        ' Setting Handled stops letters from reaching the box; digits and punctuation still pass.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

        ' ChrW(Keys.Escape) is character 27. Escape empties the box and closes the conversions
        ' form as well.
        If e.KeyChar.Equals(ChrW(Keys.Escape)) Then
            LeaveEditRulerFormsAndTextBox()
        End If
        ' The ruler is redrawn after every key, whether or not the key changed anything.
        DrawRulerOnMap()
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' Public, so other forms can end ruler editing. It also closes frmConversions.
    ''' </summary>
    Public Sub LeaveEditRulerFormsAndTextBox()
        RulerEditTextbox.Clear()
        RulerEditTextbox.Enabled = False
        RulerEditTextbox.Visible = False
        frmConversions.Close()
    End Sub
    ''' <summary>
    ''' Each view button, when checked, sets all eight GRL repaint flags to one combination. When
    ''' unchecked, it clears only the flags its own view turned on. This one draws plain waypoints
    ''' of the current plan.
    ''' </summary>
    Private Sub RbViewWpt_CheckedChanged(sender As Object, e As EventArgs) Handles RbViewWpt.CheckedChanged


        If RbViewWpt.Checked = True Then
            GRL.WaypointsNeedRepaint = True
            GRL.FlightPlanNeedsRepaint = False
            GRL.WaypointsNeedRepaintWithDetails = False
            GRL.FlightPlanNeedsRepaintWithDetails = False
            GRL.MultipleWaypointsNeedRepaint = False
            GRL.MultipleWaypointsNeedRepaintWithDetails = False
            GRL.MultipleFlightPlansNeedRepaint = False
            GRL.MultipleFlightPlansNeedRepaintWithDetails = False
        Else
            GRL.WaypointsNeedRepaint = False
        End If
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' Plain legs of the current plan.
    ''' </summary>
    Private Sub RbViewLegs_CheckedChanged(sender As Object, e As EventArgs) Handles RbViewLegs.CheckedChanged

        If RbViewLegs.Checked = True Then
            GRL.WaypointsNeedRepaint = False
            GRL.FlightPlanNeedsRepaint = True
            GRL.WaypointsNeedRepaintWithDetails = False
            GRL.FlightPlanNeedsRepaintWithDetails = False
            GRL.MultipleWaypointsNeedRepaint = False
            GRL.MultipleWaypointsNeedRepaintWithDetails = False
            GRL.MultipleFlightPlansNeedRepaint = False
            GRL.MultipleFlightPlansNeedRepaintWithDetails = False
        Else
            GRL.FlightPlanNeedsRepaint = False
        End If
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' Legs with details, with the plain plan flag cleared.
    ''' </summary>
    Private Sub LegDetailRbtn_CheckedChanged(sender As Object, e As EventArgs) Handles LegDetailRbtn.CheckedChanged
        If LegDetailRbtn.Checked = True Then
            GRL.WaypointsNeedRepaint = False
            GRL.FlightPlanNeedsRepaint = False
            GRL.WaypointsNeedRepaintWithDetails = False
            GRL.FlightPlanNeedsRepaintWithDetails = True
            GRL.MultipleWaypointsNeedRepaint = False
            GRL.MultipleWaypointsNeedRepaintWithDetails = False
            GRL.MultipleFlightPlansNeedRepaint = False
            GRL.MultipleFlightPlansNeedRepaintWithDetails = False
        Else
            GRL.FlightPlanNeedsRepaintWithDetails = False
        End If
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' Waypoints with details, with the plain waypoint flag cleared.
    ''' </summary>
    Private Sub WptDetailRbtn_CheckedChanged(sender As Object, e As EventArgs) Handles WptDetailRbtn.CheckedChanged

        If WptDetailRbtn.Checked = True Then
            GRL.WaypointsNeedRepaint = False
            GRL.FlightPlanNeedsRepaint = False
            GRL.WaypointsNeedRepaintWithDetails = True
            GRL.FlightPlanNeedsRepaintWithDetails = False
            GRL.MultipleWaypointsNeedRepaint = False
            GRL.MultipleWaypointsNeedRepaintWithDetails = False
            GRL.MultipleFlightPlansNeedRepaint = False
            GRL.MultipleFlightPlansNeedRepaintWithDetails = False
        Else
            GRL.WaypointsNeedRepaintWithDetails = False
        End If
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' Like the leg view, but also draws every plan's legs through MultipleFlightPlansNeedRepaint.
    ''' </summary>
    Private Sub LegAllRbtn_CheckedChanged(sender As Object, e As EventArgs) Handles LegAllRbtn.CheckedChanged
        If LegAllRbtn.Checked = True Then
            GRL.WaypointsNeedRepaint = False
            GRL.FlightPlanNeedsRepaint = True
            GRL.WaypointsNeedRepaintWithDetails = False
            GRL.FlightPlanNeedsRepaintWithDetails = False
            GRL.MultipleWaypointsNeedRepaint = False
            GRL.MultipleWaypointsNeedRepaintWithDetails = False
            GRL.MultipleFlightPlansNeedRepaint = True
            GRL.MultipleFlightPlansNeedRepaintWithDetails = False
        Else
            GRL.MultipleFlightPlansNeedRepaint = False
            GRL.FlightPlanNeedsRepaint = False
        End If
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' The current plan plus every plan's legs with details.
    ''' </summary>
    Private Sub LegAllDataRbtn_CheckedChanged(sender As Object, e As EventArgs) Handles LegAllDataRbtn.CheckedChanged
        If LegAllDataRbtn.Checked = True Then
            GRL.WaypointsNeedRepaint = False
            GRL.FlightPlanNeedsRepaint = True
            GRL.WaypointsNeedRepaintWithDetails = False
            GRL.FlightPlanNeedsRepaintWithDetails = False
            GRL.MultipleWaypointsNeedRepaint = False
            GRL.MultipleWaypointsNeedRepaintWithDetails = False
            GRL.MultipleFlightPlansNeedRepaint = False
            GRL.MultipleFlightPlansNeedRepaintWithDetails = True
        Else
            GRL.MultipleFlightPlansNeedRepaintWithDetails = False
            GRL.FlightPlanNeedsRepaint = False
        End If
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' The current plan's waypoints plus every plan's waypoints.
    ''' </summary>
    Private Sub WptAllRbtn_CheckedChanged(sender As Object, e As EventArgs) Handles WptAllRbtn.CheckedChanged
        If WptAllRbtn.Checked = True Then
            GRL.WaypointsNeedRepaint = True
            GRL.FlightPlanNeedsRepaint = False
            GRL.WaypointsNeedRepaintWithDetails = False
            GRL.FlightPlanNeedsRepaintWithDetails = False
            GRL.MultipleWaypointsNeedRepaint = True
            GRL.MultipleWaypointsNeedRepaintWithDetails = False
            GRL.MultipleFlightPlansNeedRepaint = False
            GRL.MultipleFlightPlansNeedRepaintWithDetails = False
        Else
            GRL.MultipleWaypointsNeedRepaint = False
            GRL.WaypointsNeedRepaint = False
        End If
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' The current plan's waypoints plus every plan's waypoints with details.
    ''' </summary>
    Private Sub WptAllDataRbtn_CheckedChanged(sender As Object, e As EventArgs) Handles WptAllDataRbtn.CheckedChanged
        If WptAllDataRbtn.Checked = True Then
            GRL.WaypointsNeedRepaint = True
            GRL.FlightPlanNeedsRepaint = False
            GRL.WaypointsNeedRepaintWithDetails = False
            GRL.FlightPlanNeedsRepaintWithDetails = False
            GRL.MultipleWaypointsNeedRepaint = False
            GRL.MultipleWaypointsNeedRepaintWithDetails = True
            GRL.MultipleFlightPlansNeedRepaint = False
            GRL.MultipleFlightPlansNeedRepaintWithDetails = False
        Else
            GRL.MultipleWaypointsNeedRepaintWithDetails = False
            GRL.WaypointsNeedRepaint = False
        End If
        SafelyRefreshMapPbox(True)
    End Sub
    Private Sub FriendlyAirCreateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FriendlyAirCreateToolStripMenuItem.Click
        ' The loop stops at the first vehicle named "Fixed Wing". If there is none, no object is
        ' added, but the repaint and GUI update still run.
        Dim NotYetDone As Boolean = True
        Dim XX As Integer = 0
        While NotYetDone = True And XX <= AllAirVehicles.Count - 1       'drops the static FW onto the map and locks the AC into the AC so we can call it later
            If AllAirVehicles(XX).AircraftName = "Fixed Wing" Then
                ' FriendlyAir here and EnemyAir in the enemy handler is the only difference between the
                ' two menu actions.
                Dim ThisNewObject As New MapObject(AllAirVehicles(XX), RightMouseDownCord, MapObject.TypeOfObjectOne.FriendlyAir)
                MapObjects.Add(ThisNewObject)
                NotYetDone = False
            End If
            XX = XX + 1
        End While
        ' Sets the flag the map drawing reads to include the new object.
        GRL.MapObjectsNeedsRepaint = True
        SafelyRefreshMapPbox(True)
        UpdateGUIData()
    End Sub

    Private Sub EnemyAirCreateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnemyAirCreateToolStripMenuItem.Click
        ' Same search as the friendly handler; only the object type differs.
        Dim NotYetDone As Boolean = True
        Dim XX As Integer = 0
        While NotYetDone = True And XX <= AllAirVehicles.Count - 1       'drops the static FW onto the map and locks the AC into the AC so we can call it later
            If AllAirVehicles(XX).AircraftName = "Fixed Wing" Then
                Dim ThisNewObject As New MapObject(AllAirVehicles(XX), RightMouseDownCord, MapObject.TypeOfObjectOne.EnemyAir)
                MapObjects.Add(ThisNewObject)
                NotYetDone = False
            End If
            XX = XX + 1
        End While
        GRL.MapObjectsNeedsRepaint = True
        SafelyRefreshMapPbox(True)
        UpdateGUIData()
    End Sub

    Private Sub ViewPlanOverviewData()
        ' While this is True, AdvancedFlightPlanDetails and EditExistingPlans do nothing. Nothing
        ' here sets it back.
        LockWindowsFromOpening = True
        'we want to close all of the other windows when we open this window to make sure nothing is in the way of the view we want
        frmMapMarkers.Close()
        frmAdvancedFlightPlanEdit.Close()
        frmConversions.Close()
        frmCreateNewAircraft.Close()
        frmCreatePilot.Close()
        frmEditAirfields.Close()
        frmEditExistingPlan.Close()
        frmPreferences.Close()
        frmRadioListCheatSheet.Close()

        frmOverviewOfData.Show()
        frmOverviewOfData.BringToFront()

    End Sub

    Private Sub EditSavedPlansToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditSavedPlansToolStripMenuItem.Click
        EditExistingPlans()
        'even though we are CALLING EDITEXISTningPLANS we should handle it internally
    End Sub
    ''' <summary>
    ''' The caption "Currently Editing" stays until FinishThisPlanAndAddToFPList finishes an edit.
    ''' </summary>
    Private Sub EditExistingPlans()
        If LockWindowsFromOpening.Equals(False) Then
            EditSavedPlansToolStripMenuItem.Text = "Currently Editing"
            frmAdvancedFlightPlanEdit.Close()
            frmEditExistingPlan.Show()
            frmEditExistingPlan.BringToFront()
        End If
    End Sub

    Public Function GetMissionFlightPlans() As MissionFlightPlan
        Return AllMissionflightplans
    End Function
    ''' <summary>
    ''' whichone must be a valid index into ListOfAllPlans. The plan leaves the list and becomes
    ''' ThisAircraftFP, and its slot holds a "Placeholder" plan until FinishThisPlanAndAddToFPList
    ''' writes the plan back at PositionInList. For a plan added by the append path, that position
    ''' equals whichone.
    ''' </summary>
    Public Sub WantToEditExistingPlan(whichone As Integer, Holdplan As Boolean)

        ' The plan in progress is kept and marked locked so the finish step can restore it.
        If Holdplan = True Then
            AircraftFPOnHold = ThisAircraftFP
            AircraftFPOnHold.ThisPlanIsLocked = True
        End If

        LockButtonsWhileEditing(True)
        ThisAircraftFP = AllMissionflightplans.ListOfAllPlans(whichone)
        ThisAircraftFP.Aircraft = AllMissionflightplans.ListOfAllPlans(whichone).Aircraft
        AircraftSelected()
        AllMissionflightplans.ListOfAllPlans(whichone) = New AircraftFlightplan("Placeholder")
        isEditingAPlan = True
        RbViewLegs.Checked = True

        UpdateGUIData()

        SafelyRefreshMapPbox(True)

    End Sub
    ''' <summary>
    ''' The argument is inverted before use: True disables the eight map and file menu items, and
    ''' False enables them again.
    ''' </summary>
    Private Sub LockButtonsWhileEditing(yestolock As Boolean)

        If yestolock.Equals(True) Then
            yestolock = False
        Else
            yestolock = True
        End If

        ChooseMapToolStripMenuItem.Enabled = yestolock
        SaveMapAndDataToolStripMenuItem.Enabled = yestolock
        SaveOnlyMapAndDataToolStripMenuItem.Enabled = yestolock
        LoadMapAndDataToolStripMenuItem.Enabled = yestolock
        LoadOnlyMapAndMapDataToolStripMenuItem.Enabled = yestolock
        ClearMapToolStripMenuItem.Enabled = yestolock
        NewToolStripMenuItem.Enabled = yestolock
        PlanOverviewCreateBriefToolStripMenuItem.Enabled = yestolock

    End Sub


End Class
