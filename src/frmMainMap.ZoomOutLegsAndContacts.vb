' Zooms the map out while keeping the flight plan in step, measures legs with the calibrated
' ruler, and handles the menu actions that place aircraft, forces, radar spikes and smoke on the
' map. Shrinking the picture box also scales every stored pixel position by the same remaining
' fraction: plan waypoints, divert points, saved plans, map items, airfields and mouse points. Leg
' distances and bearings all come from CurrentRuler, so the ruler's pixel length is rescaled
' before any leg is measured again. The placement handlers add a MapObject at RightMouseDownCord,
' then flag a repaint, refresh the map and update the GUI. Other methods turn the plan and the
' chosen aircraft into time, fuel and range label text.
Option Explicit On
Option Strict On
Imports System.Math
Imports ShotgunPinboard.ClsRequiredClasses



Partial Public Class frmMainMap
    ''' <summary>
    ''' Shrinks the map by 500 pixels of height per call, then scales every stored point by the
    ''' fraction the image lost. With called = 1 the fraction is measured against the current size.
    ''' With any other value it is measured against MapOriginalWidth and MapOriginalHeight instead.
    ''' </summary>
    Public Sub MapIsSmaller(called As Integer)
        ' The width-to-height ratio lets the width shrink by 500 times the ratio, so the image
        ' keeps its proportions. For a 1000 x 800 box the ratio is 1.25 and the width drops by
        ' 625.
        Dim MapOOS As Double = MapPbox.Width / MapPbox.Height
        Dim Origx As Integer
        Dim Origy As Integer

        If called = 1 Then
            Origx = MapPbox.Width
            Origy = MapPbox.Height
        Else
            Origx = MapOriginalWidth
            Origy = MapOriginalHeight
        End If

        MapPbox.Width = CInt(MapPbox.Width - 500 * MapOOS)
        MapPbox.Height -= 500
        MapPbox.SizeMode = PictureBoxSizeMode.StretchImage
        MapPbox.Refresh()
        ' The fraction removed in each axis, traced on the 1000 x 800 example: width becomes 375
        ' and height 300, so ReducedByX = (1000 - 375) / 1000 = 0.625, and ReducedByY = 0.625 too.
        ' A point at X = 400 then moves to 400 - 400 * 0.625 = 150.
        Dim ReducedByX As Double = (Origx - MapPbox.Width) / Origx
        Dim ReducedByY As Double = (Origy - MapPbox.Height) / Origy
        ' The calibrated ruler length in pixels shrinks by the same fraction, keeping it in step
        ' with the resized map. It is rescaled before the legs below are measured again, so they
        ' keep their distances.
        CurrentRuler.PixelLength = CInt(CurrentRuler.PixelLength - CurrentRuler.PixelLength * ReducedByX)



        ' Moves each waypoint of the current plan, then re-measures the legs.
        ' WaypointPreserveDataWithNewPoint keeps the waypoint's other data and replaces only its
        ' point. RecalculateAllLegsAfterWaypointMoved runs once for every waypoint moved.
        If Not ThisAircraftFP.WaypointsList.Count <= 0 Then
            For LegCtr As Integer = 0 To ThisAircraftFP.WaypointsList.Count - 1
                ThisAircraftFP.WaypointsList(LegCtr) = WaypointPreserveDataWithNewPoint(ThisAircraftFP.WaypointsList(LegCtr),
                         New Point(CInt(ThisAircraftFP.WaypointsList(LegCtr).MyPoint.X - ThisAircraftFP.WaypointsList(LegCtr).MyPoint.X * ReducedByX), CInt(ThisAircraftFP.WaypointsList(LegCtr).MyPoint.Y - ThisAircraftFP.WaypointsList(LegCtr).MyPoint.Y * ReducedByY)))
                RecalculateAllLegsAfterWaypointMoved()
            Next
        End If
        ' Divert locations are held on the legs themselves, apart from the waypoints, so they are
        ' scaled separately. Only legs with HasDivert set are touched.
        For LegCtr As Integer = 0 To ThisAircraftFP.LegsList.Count - 1
            If ThisAircraftFP.LegsList(LegCtr).HasDivert Then
                ThisAircraftFP.LegsList(LegCtr).LegDivertLocation = New Point(CInt(ThisAircraftFP.LegsList(LegCtr).LegDivertLocation.X - ThisAircraftFP.LegsList(LegCtr).LegDivertLocation.X * ReducedByX), CInt(ThisAircraftFP.LegsList(LegCtr).LegDivertLocation.Y - ThisAircraftFP.LegsList(LegCtr).LegDivertLocation.Y * ReducedByY))

            End If
        Next


        If ThisRulerLeg.ValidLeg = True Then
            ThisRulerLeg.StartPoint = New Point(CInt(ThisRulerLeg.StartPoint.X - ThisRulerLeg.StartPoint.X * ReducedByY), CInt(ThisRulerLeg.StartPoint.Y - ThisRulerLeg.StartPoint.Y * ReducedByY))
            ThisRulerLeg.EndPoint = New Point(CInt(ThisRulerLeg.EndPoint.X - ThisRulerLeg.EndPoint.X * ReducedByY), CInt(ThisRulerLeg.EndPoint.Y - ThisRulerLeg.EndPoint.Y * ReducedByY))

        End If


        ' The same scaling is applied to every saved plan in AllMissionflightplans: first each
        ' plan's waypoints, with RecalculateSavedLegsAfterZoom after each one, then each plan's
        ' divert locations.
        If Not AllMissionflightplans.ListOfAllPlans.Count <= 0 Then
            For AcftCtr As Integer = 0 To AllMissionflightplans.ListOfAllPlans.Count - 1
                For LegCtr As Integer = 0 To AllMissionflightplans.ListOfAllPlans(AcftCtr).WaypointsList.Count - 1
                    AllMissionflightplans.ListOfAllPlans(AcftCtr).WaypointsList(LegCtr) = WaypointPreserveDataWithNewPoint(AllMissionflightplans.ListOfAllPlans(AcftCtr).WaypointsList(LegCtr),
                         New Point(CInt(AllMissionflightplans.ListOfAllPlans(AcftCtr).WaypointsList(LegCtr).MyPoint.X - AllMissionflightplans.ListOfAllPlans(AcftCtr).WaypointsList(LegCtr).MyPoint.X * ReducedByX), CInt(AllMissionflightplans.ListOfAllPlans(AcftCtr).WaypointsList(LegCtr).MyPoint.Y - AllMissionflightplans.ListOfAllPlans(AcftCtr).WaypointsList(LegCtr).MyPoint.Y * ReducedByY)))

                    RecalculateSavedLegsAfterZoom()

                Next
            Next
            For AcftCtr As Integer = 0 To AllMissionflightplans.ListOfAllPlans.Count - 1
                For LegCtr As Integer = 0 To AllMissionflightplans.ListOfAllPlans(AcftCtr).LegsList.Count - 1
                    If AllMissionflightplans.ListOfAllPlans(AcftCtr).LegsList(LegCtr).HasDivert Then
                        AllMissionflightplans.ListOfAllPlans(AcftCtr).LegsList(LegCtr).LegDivertLocation = New Point(CInt(AllMissionflightplans.ListOfAllPlans(AcftCtr).LegsList(LegCtr).LegDivertLocation.X - AllMissionflightplans.ListOfAllPlans(AcftCtr).LegsList(LegCtr).LegDivertLocation.X * ReducedByX), CInt(AllMissionflightplans.ListOfAllPlans(AcftCtr).LegsList(LegCtr).LegDivertLocation.Y - AllMissionflightplans.ListOfAllPlans(AcftCtr).LegsList(LegCtr).LegDivertLocation.Y * ReducedByY))
                    End If
                Next
            Next
        End If
        ' The stored mouse positions are scaled like map points, so later code that reads them
        ' refers to the same spot on the smaller image.
        LeftMouseDown.X = CInt(LeftMouseDown.X - LeftMouseDown.X * ReducedByX)
        LeftMouseDown.Y = CInt(LeftMouseDown.Y - LeftMouseDown.Y * ReducedByY)
        LeftMouseUp.X = CInt(LeftMouseUp.X - LeftMouseUp.X * ReducedByX)
        LeftMouseUp.Y = CInt(LeftMouseUp.Y - LeftMouseUp.Y * ReducedByY)
        RightMouseDown.X = CInt(RightMouseDown.X - RightMouseDown.X * ReducedByX)
        RightMouseDown.Y = CInt(RightMouseDown.Y - RightMouseDown.Y * ReducedByY)
        RightMouseUp.X = CInt(RightMouseUp.X - RightMouseUp.X * ReducedByX)
        RightMouseUp.Y = CInt(RightMouseUp.Y - RightMouseUp.Y * ReducedByY)
        MousePosCord.X = CInt(MousePosCord.X - MousePosCord.X * ReducedByX)
        MousePosCord.Y = CInt(MousePosCord.Y - MousePosCord.Y * ReducedByY)

        ' Map objects, concepts, map waypoints and airfields, together with each airfield's entry
        ' and exit points, all get the same per-axis fraction as the plan. This keeps them in
        ' place over the resized image.
        If Not MapObjects.Count = 0 Then
            For OCtr As Integer = 0 To MapObjects.Count - 1
                MapObjects(OCtr).ThisMapItemLocation = New Point(CInt(MapObjects(OCtr).ThisMapItemLocation.X - MapObjects(OCtr).ThisMapItemLocation.X * ReducedByX), CInt(MapObjects(OCtr).ThisMapItemLocation.Y - MapObjects(OCtr).ThisMapItemLocation.Y * ReducedByY))
            Next
        End If

        If Not MapConcepts.Count = 0 Then
            For OCtr As Integer = 0 To MapConcepts.Count - 1
                MapConcepts(OCtr).ThisMapItemLocation = New Point(CInt(MapConcepts(OCtr).ThisMapItemLocation.X - MapConcepts(OCtr).ThisMapItemLocation.X * ReducedByX), CInt(MapConcepts(OCtr).ThisMapItemLocation.Y - MapConcepts(OCtr).ThisMapItemLocation.Y * ReducedByY))
            Next
        End If

        If Not MapWaypoints.Count = 0 Then
            For OCtr As Integer = 0 To MapWaypoints.Count - 1
                MapWaypoints(OCtr).MyPoint = New Point(CInt(MapWaypoints(OCtr).MyPoint.X - MapWaypoints(OCtr).MyPoint.X * ReducedByX), CInt(MapWaypoints(OCtr).MyPoint.Y - MapWaypoints(OCtr).MyPoint.Y * ReducedByY))
            Next
        End If


        If Not AirfieldsOnMap.Count = 0 Then
            For AirfieldWc As Integer = 0 To AirfieldsOnMap.Count - 1
                AirfieldsOnMap(AirfieldWc).ThisMapItemLocation = New Point(CInt(AirfieldsOnMap(AirfieldWc).ThisMapItemLocation.X - AirfieldsOnMap(AirfieldWc).ThisMapItemLocation.X * ReducedByX), CInt(AirfieldsOnMap(AirfieldWc).ThisMapItemLocation.Y - AirfieldsOnMap(AirfieldWc).ThisMapItemLocation.Y * ReducedByY))
                If Not AirfieldsOnMap(AirfieldWc).EntryAndExitPoints.Count = 0 Then
                    For AirfieldEExWc As Integer = 0 To AirfieldsOnMap(AirfieldWc).EntryAndExitPoints.Count - 1
                        AirfieldsOnMap(AirfieldWc).EntryAndExitPoints(AirfieldEExWc).MyPoint = New Point(CInt(AirfieldsOnMap(AirfieldWc).EntryAndExitPoints(AirfieldEExWc).MyPoint.X - AirfieldsOnMap(AirfieldWc).EntryAndExitPoints(AirfieldEExWc).MyPoint.X * ReducedByX), CInt(AirfieldsOnMap(AirfieldWc).EntryAndExitPoints(AirfieldEExWc).MyPoint.Y - AirfieldsOnMap(AirfieldWc).EntryAndExitPoints(AirfieldEExWc).MyPoint.Y * ReducedByY))
                    Next
                End If
            Next
        End If

        ' This must run after the legs above have moved. Each divert leg is rebuilt in place from
        ' the end waypoint of its source leg to its own end, scaled like every other point.
        For DivertWc As Integer = 0 To ThisAircraftFP.DivertLegsList.Count - 1
            Dim Divert As FlightLeg = ThisAircraftFP.DivertLegsList(DivertWc)
            Divert.LegDivertLocation = New Point(CInt(Divert.SecondWaypoint.X - Divert.SecondWaypoint.X * ReducedByX), CInt(Divert.SecondWaypoint.Y - Divert.SecondWaypoint.Y * ReducedByY))
            CalculateDistanceAndBearingMovingWaypoints(Divert, ThisAircraftFP.LegsList(Divert.WhereDidYouComeFrom).SecondWaypoint, Divert.LegDivertLocation)
        Next

        ' Only after every point has been scaled is the map redrawn, so one paint shows the whole
        ' zoomed state.
        SafelyRefreshMapPbox(True)

    End Sub
    ''' <summary>
    ''' Fills in the ruler leg's bearing and its distance in nautical miles. The distance comes from
    ''' the pixel length between the two points, converted through CurrentRuler's calibration. CInt
    ''' rounds the bearing to the nearest whole number.
    ''' </summary>
    Public Function CalculateRulerDistanceAndBearing(rl As RulerLeg) As RulerLeg
        rl.Bearing = CInt(CurrentRuler.CalculateBearingofPath(rl.StartPoint, rl.EndPoint))
        rl.Distance = CurrentRuler.FindNmDistance(CurrentRuler.MeasureDrawnPathInPixels(rl.StartPoint, rl.EndPoint))

        Return rl

    End Function
    ''' <summary>
    ''' Builds a new leg between two pixel points and measures it. The current plan is neither
    ''' changed nor recalculated.
    ''' </summary>
    Public Function CalculateDistanceAndBearing(p1 As Point, p2 As Point) As FlightLeg

        Dim FLeg As New FlightLeg
        FLeg.FirstWaypoint = p1
        FLeg.SecondWaypoint = p2
        FLeg.Bearing = CInt(CurrentRuler.CalculateBearingofPath(p1, p2))
        FLeg.Distance = CurrentRuler.FindNmDistance(CurrentRuler.MeasureDrawnPathInPixels(p1, p2))

        Return FLeg

    End Function
    ''' <summary>
    ''' Unlike CalculateDistanceAndBearing, this rewrites the leg passed in rather than building a
    ''' new one. It then runs CompleteLegAndWptCalculations over the whole current plan, so each
    ''' call costs a full plan recalculation.
    ''' </summary>
    Public Function CalculateDistanceAndBearingMovingWaypoints(Legin As FlightLeg, p1 As Point, p2 As Point) As FlightLeg

        Legin.FirstWaypoint = p1
        Legin.SecondWaypoint = p2
        Legin.Bearing = CInt(CurrentRuler.CalculateBearingofPath(p1, p2))
        Legin.Distance = CurrentRuler.FindNmDistance(CurrentRuler.MeasureDrawnPathInPixels(p1, p2))
        ThisAircraftFP.CompleteLegAndWptCalculations()
        Return Legin


    End Function
    ''' <summary>
    ''' Appends two new waypoints and one leg, so each call grows WaypointsList by two and LegsList
    ''' by one.
    ''' </summary>
    Public Sub AddBasicLegDataWithWptswithPoint(p1 As Point, p2 As Point)
        Dim Waypoint1 As New Waypoint(p1)
        Dim Waypoint2 As New Waypoint(p2)

        Dim FLeg As New FlightLeg
        FLeg = CalculateDistanceAndBearing(p1, p2)
        ThisAircraftFP.WaypointsList.Add(Waypoint1)
        ThisAircraftFP.WaypointsList.Add(Waypoint2)
        ThisAircraftFP.LegsList.Add(FLeg)
    End Sub

    ''' <summary>
    ''' Writes the plan totals, the selected leg's distances and the time and fuel estimates to the
    ''' labels, then finishes the plan calculations.
    ''' </summary>
    Public Sub ReCalcFlightPlanForAircraft()

        NmTotalLbl.Text = "Nm Total: " & ThisAircraftFP.TotalNm
        SmTotalLbl.Text = "Sm Total: " & ThisAircraftFP.TotalSm

        KmTotalLbl.Text = "Km Total: " & ThisAircraftFP.TotalKm

        ' SelectedWaypoint is treated as one-based here: a value of n shows leg n - 1. A value of
        ' 0 or less skips the per-leg labels but still shows the totals and times.
        If ThisAircraftFP.LegsList.Count > 0 And SelectedWaypoint <= ThisAircraftFP.LegsList.Count Then

            If Not SelectedWaypoint <= 0 Then
                NmLbl.Text = "Nm: " & ThisAircraftFP.LegsList(SelectedWaypoint - 1).Distance
                SmLbl.Text = "Sm: " & ThisAircraftFP.LegsList(SelectedWaypoint - 1).DistanceSm
                KmLbl.Text = "Km: " & ThisAircraftFP.LegsList(SelectedWaypoint - 1).DistanceKm
            End If
            Dim PredictiveArrivalTime As Integer = 0
            Dim PredictiveTaskTime As Integer = 0
            ' Planned flying time is the sum of each leg's TimeFlyingLeg. Task time adds the extra
            ' minutes set on both legs and waypoints.
            For WeCtr As Integer = 0 To ThisAircraftFP.LegsList.Count - 1
                PredictiveArrivalTime += ThisAircraftFP.LegsList(WeCtr).TimeFlyingLeg
                PredictiveTaskTime += ThisAircraftFP.LegsList(WeCtr).ExtraTaskTimeMin
            Next

            For WeCtr As Integer = 0 To ThisAircraftFP.WaypointsList.Count - 1
                PredictiveTaskTime += ThisAircraftFP.WaypointsList(WeCtr).ExtraTaskTimeMin
            Next

            If ThisAircraftFP.HasAircraft = True Then
                ' The /60/60 on both sides cancel, leaving TotalNm / CruiseSpeed * 60 minutes. For
                ' example, 120 Nm at 240 Kn gives 0.5 h, which is 30 min.
                Dim FlightTotalMinutesAtCruise As Integer = CInt(Math.Round(ThisAircraftFP.TotalNm / 60 / 60 / (ThisAircraftFP.Aircraft.CruiseSpeed / 60 / 60) * 60, 0))
                Dim FlightTotalHoursAtCruise As Integer = CInt(FlightTotalMinutesAtCruise / 60)
                Dim WholeMinutes As Integer = FlightTotalMinutesAtCruise Mod 60

                Dim StartingFuel As Integer
                ' A CurrentFuel of zero is read as a full load, so the endurance starts from
                ' FuelCapacityLbs. Endurance is fuel / PPM: 3000 Lbs at 50 PPM shows 60 Min.
                If ThisAircraftFP.Aircraft.CurrentFuel = 0 Then
                    StartingFuel = ThisAircraftFP.Aircraft.FuelCapacityLbs
                Else
                    StartingFuel = ThisAircraftFP.Aircraft.CurrentFuel
                End If

                ArrivalLbl.Text = "Flight Time @" & ThisAircraftFP.Aircraft.CruiseSpeed & "Kn:" & FlightTotalMinutesAtCruise & "Min Planned Speed Time: " & PredictiveArrivalTime & "Min + Task Time: " & PredictiveTaskTime & "Min"
                FFTimeLbl.Text = StartingFuel & "Lbs @" & ThisAircraftFP.Aircraft.FuelPPM & "PPM: " & Math.Round((StartingFuel / ThisAircraftFP.Aircraft.FuelPPM), 0) & "Min"

            Else
                ArrivalLbl.Text = "Est Arrival Time: " & PredictiveArrivalTime & "Min"
            End If
        ElseIf ThisAircraftFP.LegsList.Count > 0 Then
            SelectedWaypoint = ThisAircraftFP.LegsList.Count - 1
            NmLbl.Text = "Nm: 0"
            SmLbl.Text = "Sm: 0"
            KmLbl.Text = "Km: 0"

        End If
        ThisAircraftFP.CompleteLegAndWptCalculations()

    End Sub
    ''' <summary>
    ''' Turns the measured ruler path into a first leg. The start becomes the take-off waypoint
    ''' "Init" and the end becomes waypoint "2". The ruler is then reset, and the view switches to
    ''' legs.
    ''' </summary>
    Private Sub AddFirstLegFromRuler()
        Dim BCWaypoint As New Waypoint(ThisRulerLeg.StartPoint, 0, "Init")
        Dim EndWaypoint As New Waypoint(ThisRulerLeg.EndPoint, 0, "2")

        ' The start waypoint is given the point (0, 0) and the end waypoint (0, 1) for
        ' What2LegsDoIAppearIn.
        BCWaypoint.What2LegsDoIAppearIn = New Point(0, 0)
        BCWaypoint.MyTask = TaskType.TakeOff
        EndWaypoint.What2LegsDoIAppearIn = New Point(0, 1)

        Dim BCLeg As New FlightLeg()

        CalculateDistanceAndBearingMovingWaypoints(BCLeg, ThisRulerLeg.StartPoint, ThisRulerLeg.EndPoint)
        ThisAircraftFP.WaypointsList.Add(BCWaypoint)
        ThisAircraftFP.WaypointsList.Add(EndWaypoint)
        ThisAircraftFP.LegsList.Add(BCLeg)
        ThisRulerLeg = New RulerLeg()
        RbViewLegs.Checked = True
        ThisAircraftFP.CompleteLegAndWptCalculations()
        UpdateGUIData()
        ' Checks whether the start point falls on an airfield or one of its entry and exit
        ' waypoints, and if so records it as the take-off place. The writes go to index 0, which
        ' is the waypoint added above only when the plan had no waypoints before.
        Dim CollisionEpicentre As CollisionDetectionItem = DetectAirfieldCollisionsFromDivert(BCWaypoint.MyPoint)
        If CollisionEpicentre.WhatItem.Equals(CollisionDetectionOptions.Airfield) Then
            ThisAircraftFP.WaypointsList(0).TakeOffFrom = CollisionEpicentre.WhereIsIt
            ThisAircraftFP.WaypointsList(0).AmITakingOffFromAirfield = True
            ThisAircraftFP.WaypointsList(0).IAmTakingOffFromWpt = False
        End If

        If CollisionEpicentre.WhatItem.Equals(CollisionDetectionOptions.AirfieldWpt) Then
            ThisAircraftFP.WaypointsList(0).TakeOffFrom = CollisionEpicentre.WhereIsIt
            ThisAircraftFP.WaypointsList(0).TakeOffFromWPT = CollisionEpicentre.EntryAndExitList
            ThisAircraftFP.WaypointsList(0).AmITakingOffFromAirfield = True
            ThisAircraftFP.WaypointsList(0).IAmTakingOffFromWpt = True
        End If
    End Sub
    ''' <summary>
    ''' Every click first closes any ruler edit already open, then reopens the edit box at the
    ''' ruler's end point if a valid ruler leg exists. So a click with a valid leg always leaves a
    ''' fresh, empty box.
    ''' </summary>
    Private Sub EditRulerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditRulerToolStripMenuItem.Click
        If RulerEditTextbox.Enabled = True Then
            RulerEditTextbox.Clear()
            RulerEditTextbox.Enabled = False
            RulerEditTextbox.Visible = False
            frmConversions.Close()

            isInEditRulerMode = False
        End If
        If ThisRulerLeg.ValidLeg = True Then
            RulerEditTextbox.Clear()
            RulerEditTextbox.Location = ThisRulerLeg.EndPoint
            RulerEditTextbox.Enabled = True
            RulerEditTextbox.Visible = True
            isInEditRulerMode = True
            If LockWindowsFromOpening = False Then
                frmConversions.Show()
                frmConversions.BringToFront()
            End If
        Else
            MsgBox("Create a measured path then set its distance in Nautical Miles relative to the size of the map")
        End If

    End Sub

    'multi item fudges
    Private Sub AircraftToolStripMenuItem_DropDown_Click(sender As Object, e As EventArgs) Handles AircraftToolStripMenuItem.DropDownItemClicked
        ' The two fixed entries are skipped; any other item text is matched against each aircraft
        ' as "Name Nato" or "Name Nato Callsign".
        Dim Mychoice As ToolStripItemClickedEventArgs = DirectCast(e, ToolStripItemClickedEventArgs)
        If Mychoice.ClickedItem.Text.Equals("Create Custom and Save") = False And Mychoice.ClickedItem.Text.Equals("Load Custom Aircraft") = False Then
            Dim SearchForAircraft As Boolean = True
            Dim AircraftListctr As Integer = 0

            ' The first match wins, and a clone of it is stored, so edits to the plan's aircraft
            ' do not reach the AllAircraft entry. When nothing matches, the speeds, fuel boxes and
            ' labels below are still reset from the plan's current aircraft.
            While SearchForAircraft And AircraftListctr < AllAircraft.Count
                If Mychoice.ClickedItem.Text = AllAircraft(AircraftListctr).Name & " " & AllAircraft(AircraftListctr).Nato Or Mychoice.ClickedItem.Text = AllAircraft(AircraftListctr).Name & " " & AllAircraft(AircraftListctr).Nato & " " & AllAircraft(AircraftListctr).AirCraftCallsign Then
                    ThisAircraftFP.Aircraft = CType(AllAircraft(AircraftListctr).CreateClone(), Aircraft)
                    AircraftSelected()
                    SearchForAircraft = False

                End If
                AircraftListctr += 1
            End While
            ThisAircraftFP.ResetAllPlanSpeedsDefaultAircraftCruise()
            SpeedInTb.Text = CStr(ThisAircraftFP.Aircraft.CruiseSpeed)
            CurFuelTb.Text = CStr(ThisAircraftFP.Aircraft.FuelCapacityLbs)
            ' The box shows burn per hour, so the per-minute figure is multiplied by 60. It is
            ' left unchanged when the burn is zero.
            If Not ThisAircraftFP.Aircraft.FuelPPM = 0 Then
                PPHTb.Text = CStr(CInt(ThisAircraftFP.Aircraft.FuelPPM * 60))
            End If

            QuickLoiterAndRangeDisplay(False)
            ReCalcFlightPlanForAircraft()
            UpdateGUIData()
            SafelyRefreshMapPbox(True)
        End If


    End Sub

    ''' <summary>
    ''' Only entries marked as aircraft are considered, matched on their RWR symbol. The first match
    ''' is placed as a radar spike at the last right-click point. With no match nothing is added,
    ''' but the repaint and refresh still run.
    ''' </summary>
    Private Sub RadarSpikeToolStripMenuItem_DropDownItems_click(sender As Object, e As EventArgs) Handles RadarSpikeToolStripMenuItem.DropDownItemClicked
        Dim Mychoice As ToolStripItemClickedEventArgs = DirectCast(e, ToolStripItemClickedEventArgs)

        Dim SearchForAircraft As Boolean = True
        Dim GStruct As Integer = 0

        While SearchForAircraft And GStruct <= AllGroundVehicles.Count - 1
            If AllGroundVehicles(GStruct).isAAircraft = True Then

                If Mychoice.ClickedItem.Text = AllGroundVehicles(GStruct).AADetails.RWRSymbol Then

                    Dim NewMapObject As MapObject = New MapObject(AllGroundVehicles(GStruct), RightMouseDownCord, MapObject.TypeOfObjectOne.Radarspike)

                    MapObjects.Add(NewMapObject)
                    SearchForAircraft = False

                End If
            End If

            GStruct += 1
        End While
        GRL.MapObjectsNeedsRepaint = True
        SafelyRefreshMapPbox(True)
        UpdateGUIData()
    End Sub
    ''' <summary>
    ''' Matches aircraft entries by their AADetails name and places the first match as a friendly
    ''' object at the last right-click point.
    ''' </summary>
    Private Sub FAAToolStripMenuItem_DropDownItems_click(sender As Object, e As EventArgs) Handles FAAToolStripMenuItem.DropDownItemClicked
        Dim Mychoice As ToolStripItemClickedEventArgs = DirectCast(e, ToolStripItemClickedEventArgs)

        Dim SearchForAircraft As Boolean = True
        Dim GStruct As Integer = 0

        While SearchForAircraft And GStruct <= AllGroundVehicles.Count - 1
            If AllGroundVehicles(GStruct).isAAircraft = True Then

                If Mychoice.ClickedItem.Text = AllGroundVehicles(GStruct).AADetails.Name Then

                    Dim NewMapObject As MapObject = New MapObject(AllGroundVehicles(GStruct), RightMouseDownCord, MapObject.TypeOfObjectOne.Friendly)

                    MapObjects.Add(NewMapObject)
                    SearchForAircraft = False

                End If

            End If

            GStruct += 1
        End While
        GRL.MapObjectsNeedsRepaint = True
        SafelyRefreshMapPbox(True)
        UpdateGUIData()
    End Sub
    ''' <summary>
    ''' Same lookup as the friendly aircraft menu, but the placed object is marked as an enemy.
    ''' </summary>
    Private Sub EAAToolStripMenuItem_DropDownItems_click(sender As Object, e As EventArgs) Handles EAAToolStripMenuItem.DropDownItemClicked
        Dim Mychoice As ToolStripItemClickedEventArgs = DirectCast(e, ToolStripItemClickedEventArgs)

        Dim SearchForAircraft As Boolean = True
        Dim GStruct As Integer = 0

        While SearchForAircraft And GStruct <= AllGroundVehicles.Count - 1
            If AllGroundVehicles(GStruct).isAAircraft = True Then

                If Mychoice.ClickedItem.Text = AllGroundVehicles(GStruct).AADetails.Name Then

                    Dim NewMapObject As MapObject = New MapObject(AllGroundVehicles(GStruct), RightMouseDownCord, MapObject.TypeOfObjectOne.Enemy)

                    MapObjects.Add(NewMapObject)
                    SearchForAircraft = False

                End If
            End If

            GStruct += 1
        End While
        GRL.MapObjectsNeedsRepaint = True
        SafelyRefreshMapPbox(True)
        UpdateGUIData()
    End Sub

    ''' <summary>
    ''' Matches on Type across all ground vehicle entries, aircraft included, and places the first
    ''' match as a friendly object.
    ''' </summary>
    Private Sub FForcesToolStripMenuItem_DropDownItems_click(sender As Object, e As EventArgs) Handles FForcesToolStripMenuItem.DropDownItemClicked
        Dim Mychoice As ToolStripItemClickedEventArgs = DirectCast(e, ToolStripItemClickedEventArgs)

        Dim SearchForAircraft As Boolean = True
        Dim GStruct As Integer = 0

        While SearchForAircraft And GStruct <= AllGroundVehicles.Count - 1
            If Mychoice.ClickedItem.Text = AllGroundVehicles(GStruct).Type Then

                Dim NewMapObject As MapObject = New MapObject(AllGroundVehicles(GStruct), RightMouseDownCord, MapObject.TypeOfObjectOne.Friendly)

                MapObjects.Add(NewMapObject)
                SearchForAircraft = False

            End If

            GStruct += 1
        End While
        GRL.MapObjectsNeedsRepaint = True
        SafelyRefreshMapPbox(True)
        UpdateGUIData()

    End Sub
    ''' <summary>
    ''' Same Type lookup as the friendly forces menu, but the object is placed as an enemy.
    ''' </summary>
    Private Sub EForcesToolStripMenuItem_DropDownItems_click(sender As Object, e As EventArgs) Handles EForcesToolStripMenuItem.DropDownItemClicked
        Dim Mychoice As ToolStripItemClickedEventArgs = DirectCast(e, ToolStripItemClickedEventArgs)

        Dim SearchForAircraft As Boolean = True

        Dim GStruct As Integer = 0

        While SearchForAircraft And GStruct <= AllGroundVehicles.Count - 1
            If Mychoice.ClickedItem.Text = AllGroundVehicles(GStruct).Type Then

                Dim NewMapObject As MapObject = New MapObject(AllGroundVehicles(GStruct), RightMouseDownCord, MapObject.TypeOfObjectOne.Enemy)

                MapObjects.Add(NewMapObject)
                SearchForAircraft = False

            End If

            GStruct += 1
        End While
        GRL.MapObjectsNeedsRepaint = True
        SafelyRefreshMapPbox(True)
        UpdateGUIData()
    End Sub

    ''' <summary>
    ''' "WP" places a beige smoke named "Willy Pete". Any other text is looked up in
    ''' SmokeColourList, and the matching index is passed to the MapObject along with the colour's
    ''' name.
    ''' </summary>
    Private Sub SmokeToolStripMenuItem_DropDownItems_click(sender As Object, e As EventArgs) Handles SmokeToolStripMenuItem.DropDownItemClicked
        Dim Mychoice As ToolStripItemClickedEventArgs = DirectCast(e, ToolStripItemClickedEventArgs)

        Dim SearchForAircraft As Boolean = True
        Dim GStruct As Integer = 0
        If Mychoice.ClickedItem.Text = "WP" Then
            Dim NewMapObject As MapObject = New MapObject(BrushColour.Beige, RightMouseDownCord, MapObject.TypeOfObjectOne.Smoke, "Willy Pete")
            MapObjects.Add(NewMapObject)

        Else
            While SearchForAircraft And GStruct <= SmokeColourList.Count - 1
                If Mychoice.ClickedItem.Text = SmokeColourList(GStruct).Name Then

                    Dim NewMapObject As MapObject = New MapObject(GStruct, RightMouseDownCord, MapObject.TypeOfObjectOne.Smoke, SmokeColourList(GStruct).Name)
                    MapObjects.Add(NewMapObject)
                    SearchForAircraft = False

                End If

                GStruct += 1
            End While
        End If

        GRL.MapObjectsNeedsRepaint = True
        SafelyRefreshMapPbox(True)
        UpdateGUIData()
    End Sub

    Private Sub CreatePilotToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreatePilotToolStripMenuItem.Click
        If LockWindowsFromOpening = False Then
            frmCreatePilot.Show()
            frmCreatePilot.BringToFront()
        End If


    End Sub
    Private Sub ClearMapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearMapToolStripMenuItem.Click
        ClearMap()
    End Sub
    ''' <summary>
    ''' New empty lists replace the plan, the pilots, the map objects, concepts and POIs, and the
    ''' airfields. The leg selector is emptied too.
    ''' </summary>
    Public Sub ClearMap()
        ' Replacing the lists, rather than clearing them, gives every field a new empty instance.
        ThisFlightLeg = New FlightLeg()
        ThisRulerLeg = New RulerLeg()
        ThisAircraftFP = New AircraftFlightplan("None")
        AircraftUNSelected()
        ListOfAvailablePilots = New List(Of AssignedPilot)
        ThisFlightPlan = New List(Of FlightLeg)
        MapObjects = New List(Of MapObject)
        MapConcepts = New List(Of MapConcept)
        MapWaypoints = New List(Of MapWaypoint)
        AirfieldsOnMap = New List(Of AirFields)
        LegCBx.Items.Clear()
        CompleteRequestReadyMode(0, 1)
        MapPbox.Refresh()

    End Sub

    Private Sub VisualPreferencesToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If LockWindowsFromOpening = False Then
            frmPreferences.Show()
            frmPreferences.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' With textbox input, the values are taken only when all three boxes are filled. Otherwise the
    ''' previous values are kept. The box holds the burn per hour, so it is turned into per minute.
    ''' Non-numeric text makes CInt throw.
    ''' </summary>
    Public Sub QuickLoiterAndRangeDisplay(WasFromTEXTBOXESGui As Boolean)
        ' Reads the fuel and speed figures either from the three textboxes or from the plan's
        ' aircraft, then passes them to CalculateLegFuel. The aircraft path runs only when the
        ' plan's aircraft is not Nothing; otherwise the previous values stay.
        If WasFromTEXTBOXESGui = True Then
            If Not SpeedInTb.Text = "" And Not CurFuelTb.Text = "" And Not PPHTb.Text = "" Then
                ' CInt rounds to the nearest whole number, with halves going to the even number.
                ' So 90 per hour gives 2 per minute, 150 gives 2, and anything under 30 per hour
                ' becomes 0, which makes CalculateLegFuel exit without updating the labels.
                PPMCalculated = CInt(CInt(PPHTb.Text) / 60)
                FuelCalculated = CInt(CurFuelTb.Text)
                SpeedCalculated = CInt(SpeedInTb.Text)
            End If
        Else
            If Not ThisAircraftFP.Aircraft.Equals(Nothing) Then
                PPMCalculated = ThisAircraftFP.Aircraft.FuelPPM
                FuelCalculated = ThisAircraftFP.Aircraft.FuelCapacityLbs
                SpeedCalculated = ThisAircraftFP.Aircraft.CruiseSpeed
            End If
        End If
        CalculateLegFuel(CInt(SpeedCalculated), CInt(FuelCalculated), CInt(PPMCalculated))
    End Sub
    ''' <summary>
    ''' Loiter minutes are fuel / burn per minute, rounded by CInt. Range is speed per minute times
    ''' those minutes. For example, 3000 Lbs at 50 PPM gives 60 min, and at 240 Kn that is 4 Nm a
    ''' minute, so a range of 240.
    ''' </summary>
    Public Sub CalculateLegFuel(Spd As Integer, Ful As Integer, Ppm As Integer)

        ' With no burn (a Ppm of zero) there is nothing to work out, and the labels are left as
        ' they are.
        If Ppm = 0 Then Exit Sub
        MinutesCalculated = CInt(Ful / Ppm)
        RangeCalculated = (Spd / 60) * MinutesCalculated
        TimerLbl.Text = "Loiter Time Min:" & MinutesCalculated
        RangeLbl.Text = "Range Till Bingo:" & Math.Round(RangeCalculated, 1)

    End Sub
End Class
