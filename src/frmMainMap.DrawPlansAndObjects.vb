' Paints the mission-planning map's moving layer onto the shared myGraphics surface. It draws
' divert legs, the current aircraft's plan legs with their label stacks, every saved plan's legs
' and waypoint diamonds, and the placed map objects such as smoke, radar spikes and friendly or
' enemy units. The two current-plan painters, for divert and plan legs, store each leg's Distance
' and Bearing from CurrentRuler and call CompleteLegAndWptCalculations before printing anything.
' They then set isPaintedOnMap and the matching GRL repaint flag. The saved-plan painters only
' read values already stored on the legs, and every painter strokes the outline pen before the
' coloured pen so the colour sits on top.
Imports System.Math

Partial Public Class frmMainMap
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes and draws the divert legs, first for every saved plan and then for
    ''' ThisAircraftFP. For each divert leg, Distance is FindNmDistance of the leg's pixel length
    ''' and Bearing comes from CalculateBearingofPath. Both are written back into the leg before the
    ''' owning plan's CompleteLegAndWptCalculations runs, so the figures drawn next are the freshly
    ''' stored ones. Labels hang below the leg's end point, because GDI+ Y grows downward.
    ''' </summary>
    Public Sub DrawEmergencyDiverts()
        Dim mypoint As Point
        ' This guard only skips an outer loop that would be empty anyway; the current aircraft's
        ' diverts below are drawn whether or not any saved plans exist.
        If AllMissionflightplans.ListOfAllPlans.Count > 0 Then
            For A = 0 To AllMissionflightplans.ListOfAllPlans.Count - 1
                For B = 0 To AllMissionflightplans.ListOfAllPlans(A).DivertLegsList.Count - 1
                    ' Point is a structure, so this is a copy of the end point and the Y shifts
                    ' below move only the label, not the waypoint.
                    mypoint = AllMissionflightplans.ListOfAllPlans(A).DivertLegsList(B).SecondWaypoint


                    AllMissionflightplans.ListOfAllPlans(A).DivertLegsList(B).Distance = CurrentRuler.FindNmDistance(CurrentRuler.MeasureDrawnPathInPixels(AllMissionflightplans.ListOfAllPlans(A).DivertLegsList(B).FirstWaypoint, AllMissionflightplans.ListOfAllPlans(A).DivertLegsList(B).SecondWaypoint))
                    AllMissionflightplans.ListOfAllPlans(A).DivertLegsList(B).Bearing = CurrentRuler.CalculateBearingofPath(AllMissionflightplans.ListOfAllPlans(A).DivertLegsList(B).FirstWaypoint, AllMissionflightplans.ListOfAllPlans(A).DivertLegsList(B).SecondWaypoint)
                    ' Runs once per divert leg, after that leg's values are stored, so a plan is
                    ' recomputed as many times as it has divert legs.
                    AllMissionflightplans.ListOfAllPlans(A).CompleteLegAndWptCalculations()

                    ' DefaultFuelWarnPen is used for every divert line, whatever the leg's fuel
                    ' state.
                    myGraphics.DrawLine(DefaultFuelWarnPen, AllMissionflightplans.ListOfAllPlans(A).DivertLegsList(B).FirstWaypoint, AllMissionflightplans.ListOfAllPlans(A).DivertLegsList(B).SecondWaypoint)

                    ' Worked example: an end point at (300, 200) puts the airfield name at (300,
                    ' 250), and the next step moves back 30 px to (300, 220) for the distance and
                    ' bearing line.
                    mypoint.Y = mypoint.Y + 50
                    myGraphics.DrawString(AllMissionflightplans.ListOfAllPlans(A).DivertLegsList(B).DivertAirfieldName, DefaultMapObjectFont, DefaultEnemyBrush, mypoint)

                    mypoint.Y = mypoint.Y - 30
                    ' Distance and Bearing are joined to the text exactly as stored; no rounding
                    ' happens here.
                    myGraphics.DrawString(AllMissionflightplans.ListOfAllPlans(A).DivertLegsList(B).Distance & "Nm " & AllMissionflightplans.ListOfAllPlans(A).DivertLegsList(B).Bearing & "°", DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)
                    AllMissionflightplans.ListOfAllPlans(A).DivertLegsList(B).isPaintedOnMap = True
                    ' Set once for each divert drawn; when no divert legs exist anywhere, the flag
                    ' keeps its previous value.
                    GRL.LegDivertsNeedRepaint = True

                Next
            Next


        End If

        ' The same recompute, draw and label steps as above, applied to the current aircraft's
        ' divert list; an empty list draws nothing.
        For C = 0 To ThisAircraftFP.DivertLegsList.Count - 1
            mypoint = ThisAircraftFP.DivertLegsList(C).SecondWaypoint
            ThisAircraftFP.DivertLegsList(C).Distance = CurrentRuler.FindNmDistance(CurrentRuler.MeasureDrawnPathInPixels(ThisAircraftFP.DivertLegsList(C).FirstWaypoint, ThisAircraftFP.DivertLegsList(C).SecondWaypoint))
            ThisAircraftFP.DivertLegsList(C).Bearing = CurrentRuler.CalculateBearingofPath(ThisAircraftFP.DivertLegsList(C).FirstWaypoint, ThisAircraftFP.DivertLegsList(C).SecondWaypoint)
            ThisAircraftFP.CompleteLegAndWptCalculations()

            myGraphics.DrawLine(DefaultFuelWarnPen, ThisAircraftFP.DivertLegsList(C).FirstWaypoint, ThisAircraftFP.DivertLegsList(C).SecondWaypoint)

            mypoint.Y = mypoint.Y + 50
            myGraphics.DrawString(ThisAircraftFP.DivertLegsList(C).DivertAirfieldName, DefaultMapObjectFont, DefaultEnemyBrush, mypoint)

            mypoint.Y = mypoint.Y - 30
            myGraphics.DrawString(ThisAircraftFP.DivertLegsList(C).Distance & "Nm " & ThisAircraftFP.DivertLegsList(C).Bearing & "°", DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)
            ThisAircraftFP.DivertLegsList(C).isPaintedOnMap = True
            GRL.LegDivertsNeedRepaint = True
        Next

    End Sub

    ''' <summary>
    ''' Draws the current aircraft plan leg by leg, and when WithDetails is True stacks labels
    ''' upward from each leg's end point. Gap legs are skipped entirely: they are not recalculated,
    ''' get no line, and their isPaintedOnMap is left unchanged.
    ''' </summary>
    Public Sub DrawFlightPlansOnMapasLegs(WithDetails As Boolean)
        ' Each leg starts from the plan pen, so only a leg with a warning flag of its own is drawn
        ' in the warning colour.
        Dim ThisLegPen As Pen = DefaultPlanPen
        Dim mypoint As Point

        For C = 0 To ThisAircraftFP.LegsList.Count - 1

            If ThisAircraftFP.LegsList(C).isAGapLeg = False Then
                ' Distance and Bearing are stored on the leg before CompleteLegAndWptCalculations
                ' runs, so that call and every value printed after it see this leg's current
                ' figures.
                ThisAircraftFP.LegsList(C).Distance = CurrentRuler.FindNmDistance(CurrentRuler.MeasureDrawnPathInPixels(ThisAircraftFP.LegsList(C).FirstWaypoint, ThisAircraftFP.LegsList(C).SecondWaypoint))
                ThisAircraftFP.LegsList(C).Bearing = CurrentRuler.CalculateBearingofPath(ThisAircraftFP.LegsList(C).FirstWaypoint, ThisAircraftFP.LegsList(C).SecondWaypoint)
                ThisAircraftFP.CompleteLegAndWptCalculations()

                ' The pen is reset for each leg so a warning colour from the previous leg does not
                ' carry over. Bingo is tested after refuel, so a leg with both flags gets
                ' DefaultBingoPen.
                ThisLegPen = DefaultPlanPen
                If ThisAircraftFP.LegsList(C).NeedsToRefuel = True Then
                    ThisLegPen = DefaultFuelWarnPen
                End If
                If ThisAircraftFP.LegsList(C).isBingoFuel = True Then
                    ThisLegPen = DefaultBingoPen

                End If


                ' The outline is stroked first and the chosen pen second on the same segment, so
                ' the coloured line lies over the outline.
                myGraphics.DrawLine(DefaultOutlinePen, ThisAircraftFP.LegsList(C).FirstWaypoint, ThisAircraftFP.LegsList(C).SecondWaypoint)
                myGraphics.DrawLine(ThisLegPen, ThisAircraftFP.LegsList(C).FirstWaypoint, ThisAircraftFP.LegsList(C).SecondWaypoint)

                If WithDetails = True Then
                    ' Each label sits 20 px above the previous one. With the end point at Y = 400:
                    ' radio contact 380, distance 360, bearing 340, Fpm 320, UpLevelDown 300,
                    ' speed 280, TOA 260, fuel 240. Task and name then land at 220 and 200 with no
                    ' fuel flag, 200 and 180 with refuel, and 180 and 160 with refuel plus bingo.
                    mypoint = ThisAircraftFP.LegsList(C).SecondWaypoint
                    mypoint.Y = mypoint.Y - 20
                    myGraphics.DrawString(ThisAircraftFP.FlightsRadioContact, DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)

                    mypoint.Y = mypoint.Y - 20
                    myGraphics.DrawString(ThisAircraftFP.LegsList(C).Distance & "Nm ", DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)

                    mypoint.Y = mypoint.Y - 20
                    myGraphics.DrawString(ThisAircraftFP.LegsList(C).Bearing & "°", DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)

                    mypoint.Y = mypoint.Y - 20
                    myGraphics.DrawString("Est Fpm:" & ThisAircraftFP.LegsList(C).RateFPM, DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)

                    mypoint.Y = mypoint.Y - 20
                    myGraphics.DrawString(ThisAircraftFP.LegsList(C).UpLevelDown, DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)

                    mypoint.Y = mypoint.Y - 20
                    ' A PlannedSpeed of exactly 0 replaces the speed line with warning text in the
                    ' enemy brush.
                    If ThisAircraftFP.LegsList(C).PlannedSpeed = 0 Then
                        myGraphics.DrawString("NO SPEED OR PPM SET", DefaultMapObjectFont, DefaultEnemyBrush, mypoint)
                    Else
                        myGraphics.DrawString("Est Speed:" & ThisAircraftFP.LegsList(C).PlannedSpeed, DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)
                    End If

                    mypoint.Y = mypoint.Y - 20
                    If chbViewZulu.Checked = True Then
                        ' + binds tighter than &, so TotalTOA + ZuluTime is added before being
                        ' joined to the text. With numeric values 35 and 1200, the line reads "Est
                        ' TOA:35 at Zulu Time 1235".
                        myGraphics.DrawString("Est TOA:" & ThisAircraftFP.LegsList(C).TotalTOA & " at Zulu Time " & ThisAircraftFP.LegsList(C).TotalTOA + ThisAircraftFP.ZuluTime, DefaultMapObjectFont, DefaultEnemyBrush, mypoint)
                    Else
                        myGraphics.DrawString("Est TOA:" & ThisAircraftFP.LegsList(C).TotalTOA & "Min", DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)
                    End If
                    mypoint.Y = mypoint.Y - 20
                    myGraphics.DrawString("Est Fuel at End:" & ThisAircraftFP.LegsList(C).FuelAtEnd, DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)

                    ' The bingo line is nested inside the refuel check, so a leg flagged bingo but
                    ' not refuel prints no fuel warning text, even though its line is drawn with
                    ' DefaultBingoPen.
                    If ThisAircraftFP.LegsList(C).NeedsToRefuel = True Then
                        mypoint.Y = mypoint.Y - 20
                        myGraphics.DrawString("Less than 30 min Fuel " & ThisAircraftFP.LegsList(C).FuelAtEnd, DefaultMapObjectFont, DefaultEnemyBrush, mypoint)

                        If ThisAircraftFP.LegsList(C).isBingoFuel = True Then
                            mypoint.Y = mypoint.Y - 20
                            myGraphics.DrawString("Bingo Fuel " & ThisAircraftFP.LegsList(C).FuelAtEnd, DefaultMapObjectFont, DefaultEnemyBrush, mypoint)

                        End If

                    End If


                    mypoint.Y = mypoint.Y - 20
                    myGraphics.DrawString(ThisAircraftFP.LegsList(C).MyTask.ToString & " " & ThisAircraftFP.LegsList(C).ExtraTaskTimeMin & "Min", DefaultMapObjectFont, DefaultFriendlyBrush, mypoint)

                    mypoint.Y = mypoint.Y - 20
                    myGraphics.DrawString(ThisAircraftFP.LegsList(C).MySavedName, DefaultMapObjectFont, DefaultFriendlyBrush, mypoint)

                    ' The bounds check keeps C + 1 inside the list on the last leg. "Tank Filled"
                    ' depends on the next leg's RefuellingatEndOfLeg and is drawn at this leg's
                    ' end point itself, not in the stack.
                    If C + 1 <= ThisAircraftFP.LegsList.Count - 1 Then
                        If ThisAircraftFP.LegsList(C + 1).RefuellingatEndOfLeg = True Then
                            myGraphics.DrawString("Tank Filled", DefaultMapObjectFont, DefaultFriendlyBrush, ThisAircraftFP.LegsList(C).SecondWaypoint)
                        End If
                    End If

                End If
                ' Reached only in the non-gap branch, so a plan with no legs, or only gap legs,
                ' leaves this flag untouched.
                GRL.FlightPlanNeedsRepaint = True
                ThisAircraftFP.LegsList(C).isPaintedOnMap = True
            End If

        Next

    End Sub

    ''' <summary>
    ''' Draws a small diamond at every waypoint of every saved plan, in SavedWaypointPen over the
    ''' outline pen. Text is added only for the selected plan, and only when WithDetails is True.
    ''' </summary>
    Public Sub DrawMultipleWaypointsOnMap(WithDetails As Boolean)
        Dim MyFirstBorder As Point
        Dim MySecondBorder As Point
        Dim MyThirdBorder As Point
        Dim MyFourthBorder As Point
        Dim MyWaypointCenterLabel As Point

        Dim mypoint As Point

        For A = 0 To AllMissionflightplans.ListOfAllPlans.Count - 1

            For B = 0 To AllMissionflightplans.ListOfAllPlans(A).WaypointsList.Count - 1

                ' The label point is moved 20 px left here, and MyFirstBorder adds the 20 back, so
                ' the diamond ends up centred on the waypoint itself.
                MyWaypointCenterLabel.X = AllMissionflightplans.ListOfAllPlans(A).WaypointsList(B).MyPoint.X - 20
                MyWaypointCenterLabel.Y = AllMissionflightplans.ListOfAllPlans(A).WaypointsList(B).MyPoint.Y

                mypoint = AllMissionflightplans.ListOfAllPlans(A).WaypointsList(B).MyPoint
                ' Text starts 5 px below the waypoint, and the optional task line and the plan
                ' name step upward from there. For example, a waypoint at Y 100 gives details at
                ' 105, task at 85 and plan name at 65, or the name at 85 when there is no task.
                mypoint.Y = mypoint.Y + 5
                ' Only the plan whose index equals SavedDataSelectedToDisplay gets text, and only
                ' in the Saved Data view. Every plan still gets its diamond.
                If WithDetails AndAlso A.Equals(SavedDataSelectedToDisplay) = True Then
                    myGraphics.DrawString(AllMissionflightplans.ListOfAllPlans(A).WaypointsList(B).WaypointDetailsOnMap, DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)
                    ''''Display Task
                    If AllMissionflightplans.ListOfAllPlans(A).WaypointsList(B).HasExtraTaskTime = True Then
                        mypoint.Y = mypoint.Y - 20
                        myGraphics.DrawString(AllMissionflightplans.ListOfAllPlans(A).WaypointsList(B).MyTask.ToString & " " & AllMissionflightplans.ListOfAllPlans(A).WaypointsList(B).ExtraTaskTimeMin & "Min", DefaultMapObjectFont, DefaultFriendlyBrush, mypoint)

                    End If

                    mypoint.Y = mypoint.Y - 20
                    myGraphics.DrawString(AllMissionflightplans.ListOfAllPlans(A).PlanName & "Plan", DefaultMapObjectFont, DefaultFriendlyBrush, mypoint)
                End If


                ' Worked example with the waypoint at (100, 100): the corners are (100, 95), (105,
                ' 100), (100, 105) and (95, 100), each 5 px from the centre, and the fourth line
                ' closes back to the first corner.
                MyFirstBorder.X = MyWaypointCenterLabel.X + 20
                MyFirstBorder.Y = MyWaypointCenterLabel.Y - 5

                MySecondBorder.X = MyFirstBorder.X + 5
                MySecondBorder.Y = MyFirstBorder.Y + 5

                MyThirdBorder.X = MySecondBorder.X - 5
                MyThirdBorder.Y = MySecondBorder.Y + 5

                MyFourthBorder.X = MyThirdBorder.X - 5
                MyFourthBorder.Y = MyThirdBorder.Y - 5

                ' Outline first and SavedWaypointPen second, so the coloured diamond is drawn over
                ' its outline.
                myGraphics.DrawLine(DefaultOutlinePen, MyFirstBorder, MySecondBorder)
                myGraphics.DrawLine(DefaultOutlinePen, MySecondBorder, MyThirdBorder)
                myGraphics.DrawLine(DefaultOutlinePen, MyThirdBorder, MyFourthBorder)
                myGraphics.DrawLine(DefaultOutlinePen, MyFourthBorder, MyFirstBorder)

                myGraphics.DrawLine(SavedWaypointPen, MyFirstBorder, MySecondBorder)
                myGraphics.DrawLine(SavedWaypointPen, MySecondBorder, MyThirdBorder)
                myGraphics.DrawLine(SavedWaypointPen, MyThirdBorder, MyFourthBorder)
                myGraphics.DrawLine(SavedWaypointPen, MyFourthBorder, MyFirstBorder)

            Next
        Next

    End Sub


    ''' <summary>
    ''' Draws every non-gap leg of every saved plan in SavedPlanPen without recalculating, so the
    ''' printed Distance, Bearing, RateFPM, speed and TOA are whatever each leg last stored. The
    ''' selected plan's stack uses the same 20 px upward steps as the current plan, with seven lines
    ''' per leg from radio contact at end-point Y − 20 to TOA at Y − 140.
    ''' </summary>
    Public Sub DrawMultipleFlightPlansOnMapasLegs(WithDetails As Boolean)

        Dim mypoint As Point
        For C = 0 To AllMissionflightplans.ListOfAllPlans.Count - 1
            For D = 0 To AllMissionflightplans.ListOfAllPlans(C).LegsList.Count - 1
                If AllMissionflightplans.ListOfAllPlans(C).LegsList(D).isAGapLeg = False Then

                    myGraphics.DrawLine(DefaultOutlinePen, AllMissionflightplans.ListOfAllPlans(C).LegsList(D).FirstWaypoint, AllMissionflightplans.ListOfAllPlans(C).LegsList(D).SecondWaypoint)
                    myGraphics.DrawLine(SavedPlanPen, AllMissionflightplans.ListOfAllPlans(C).LegsList(D).FirstWaypoint, AllMissionflightplans.ListOfAllPlans(C).LegsList(D).SecondWaypoint)

                    ' Every saved plan is drawn with SavedPlanPen. Only the selected plan gets the
                    ' label stack, and only in the Saved Data view.
                    If WithDetails AndAlso C.Equals(SavedDataSelectedToDisplay) = True Then
                        mypoint = AllMissionflightplans.ListOfAllPlans(C).LegsList(D).SecondWaypoint
                        mypoint.Y = mypoint.Y - 20
                        myGraphics.DrawString(AllMissionflightplans.ListOfAllPlans(C).FlightsRadioContact, DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)

                        mypoint.Y = mypoint.Y - 20
                        myGraphics.DrawString(AllMissionflightplans.ListOfAllPlans(C).LegsList(D).Distance & "Nm ", DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)

                        mypoint.Y = mypoint.Y - 20
                        myGraphics.DrawString(AllMissionflightplans.ListOfAllPlans(C).LegsList(D).Bearing & "°", DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)

                        mypoint.Y = mypoint.Y - 20
                        myGraphics.DrawString("Est Fpm:" & AllMissionflightplans.ListOfAllPlans(C).LegsList(D).RateFPM, DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)

                        mypoint.Y = mypoint.Y - 20
                        myGraphics.DrawString(AllMissionflightplans.ListOfAllPlans(C).LegsList(D).UpLevelDown, DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)

                        mypoint.Y = mypoint.Y - 20
                        myGraphics.DrawString("Est Speed:" & AllMissionflightplans.ListOfAllPlans(C).LegsList(D).PlannedSpeed, DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)

                        mypoint.Y = mypoint.Y - 20
                        If chbViewZulu.Checked = True Then

                            ' The same precedence applies as for the current plan: this plan's
                            ' TotalTOA + ZuluTime sum is formed before concatenation. The non-Zulu
                            ' line here carries no "Min" suffix.
                            myGraphics.DrawString("Est TOA:" & AllMissionflightplans.ListOfAllPlans(C).LegsList(D).TotalTOA & " at Zulu Time " & AllMissionflightplans.ListOfAllPlans(C).LegsList(D).TotalTOA + AllMissionflightplans.ListOfAllPlans(C).ZuluTime, DefaultMapObjectFont, DefaultEnemyBrush, mypoint)
                        Else
                            myGraphics.DrawString("Est TOA:" & AllMissionflightplans.ListOfAllPlans(C).LegsList(D).TotalTOA, DefaultMapObjectFont, DefaultFlightplanBrush, mypoint)

                        End If

                    End If


                End If


            Next
        Next

    End Sub

    ''' <summary>
    ''' Draws each entry of MapObjects according to its WhatType. Smoke becomes a coloured letter,
    ''' and radar spikes and aircraft ground-force entries become an RWR symbol inside a diamond.
    ''' Other ground entries and air entries become a name with a short leader line. An empty list
    ''' gives A = −1, so the loop body never runs.
    ''' </summary>
    Public Sub DrawObjectsOnMap()
        Dim A As Integer = MapObjects.Count - 1
        Dim ObjectSwitch As Integer
        Dim MySymbol As Point
        Dim MyfirstBorder As Point
        Dim MySecondBorder As Point
        Dim MyThirdBorder As Point
        Dim MyFourthBorder As Point

        For B = 0 To A

            ObjectSwitch = MapObjects(B).WhatType

            ' Only the types Smoke to EnemyAir are handled. Any other WhatType value draws nothing.
            Select Case ObjectSwitch
                Case ClsRequiredClasses.MapObject.TypeOfObjectOne.Smoke

                    ' A black "S" in SmokeDetailsGhostFont is drawn first, then the coloured "S" 1
                    ' px to the right on top of it, so the black copy shows as an edge on one
                    ' side.
                    myGraphics.DrawString("S", SmokeDetailsGhostFont, Brushes.Black, New Point(MapObjects(B).ThisMapItemLocation.X - SmokeOffset, MapObjects(B).ThisMapItemLocation.Y - SmokeOffset))
                    ' SmokeBrush is an index into SmokeColourList. A new SolidBrush is built for
                    ' each smoke and disposed by Using right after its single draw.
                    Using SmokeBrush As New SolidBrush(SmokeColourList(MapObjects(B).SmokeBrush))
                        myGraphics.DrawString("S", SmokeDetailsFont, SmokeBrush, New Point(MapObjects(B).ThisMapItemLocation.X - SmokeOffset + 1, MapObjects(B).ThisMapItemLocation.Y - SmokeOffset))
                    End Using

                Case ClsRequiredClasses.MapObject.TypeOfObjectOne.Radarspike
                    ' MySymbol is the location moved up and left by RWRSpikeOffset, and both the
                    ' symbol text and the diamond are placed relative to it.
                    MySymbol.X = MapObjects(B).ThisMapItemLocation.X - RWRSpikeOffset
                    MySymbol.Y = MapObjects(B).ThisMapItemLocation.Y - RWRSpikeOffset

                    ' A symbol longer than one character starts at MySymbol.X, while a single
                    ' character or an empty string is shifted 10 px right; both sit 7 px below
                    ' MySymbol.Y.
                    If MapObjects(B).ThisItemAsGroundForce.AADetails.RWRSymbol.Length > 1 Then
                        MyfirstBorder.X = MySymbol.X
                        MyfirstBorder.Y = MySymbol.Y + 7

                    Else
                        MyfirstBorder.X = MySymbol.X + 10
                        MyfirstBorder.Y = MySymbol.Y + 7

                    End If

                    myGraphics.DrawString(MapObjects(B).ThisItemAsGroundForce.AADetails.RWRSymbol, RdrSpikeFont, RadarSpikeBrush, MyfirstBorder)

                    ' Worked example with MySymbol at (0, 0): the corners are (20, −5), (45, 20),
                    ' (20, 45) and (−5, 20), a diamond reaching 25 px from its centre at (20, 20).
                    MyfirstBorder.X = MySymbol.X + 20
                    MyfirstBorder.Y = MySymbol.Y - 5

                    MySecondBorder.X = MyfirstBorder.X + 25
                    MySecondBorder.Y = MyfirstBorder.Y + 25

                    MyThirdBorder.X = MySecondBorder.X - 25
                    MyThirdBorder.Y = MySecondBorder.Y + 25

                    MyFourthBorder.X = MyThirdBorder.X - 25
                    MyFourthBorder.Y = MyThirdBorder.Y - 25
                    myGraphics.DrawLine(DefaultOutlinePen, MyfirstBorder, MySecondBorder)
                    myGraphics.DrawLine(DefaultOutlinePen, MySecondBorder, MyThirdBorder)
                    myGraphics.DrawLine(DefaultOutlinePen, MyThirdBorder, MyFourthBorder)
                    myGraphics.DrawLine(DefaultOutlinePen, MyFourthBorder, MyfirstBorder)

                    myGraphics.DrawLine(DefaultRdrSpikepen, MyfirstBorder, MySecondBorder)
                    myGraphics.DrawLine(DefaultRdrSpikepen, MySecondBorder, MyThirdBorder)
                    myGraphics.DrawLine(DefaultRdrSpikepen, MyThirdBorder, MyFourthBorder)
                    myGraphics.DrawLine(DefaultRdrSpikepen, MyFourthBorder, MyfirstBorder)


                ' A ground entry whose isAAircraft is False gets its Type text 5 px above the
                ' location and a 5 px line down to it. Otherwise the RWR symbol and diamond are
                ' drawn as for a radar spike, in the friendly brush and pen.
                Case ClsRequiredClasses.MapObject.TypeOfObjectOne.Friendly
                    MyThirdBorder.X = MapObjects(B).ThisMapItemLocation.X
                    MyThirdBorder.Y = MapObjects(B).ThisMapItemLocation.Y - 5
                    MySymbol.X = MapObjects(B).ThisMapItemLocation.X - RWRSpikeOffset
                    MySymbol.Y = MapObjects(B).ThisMapItemLocation.Y - RWRSpikeOffset

                    If MapObjects(B).ThisItemAsGroundForce.isAAircraft = False Then
                        myGraphics.DrawString(MapObjects(B).ThisItemAsGroundForce.Type, DefaultMapObjectFont, DefaultFriendlyBrush, MyThirdBorder)
                        myGraphics.DrawLine(DefaultFriendlyPen, MyThirdBorder, MapObjects(B).ThisMapItemLocation)

                    Else

                        If MapObjects(B).ThisItemAsGroundForce.AADetails.RWRSymbol.Length > 1 Then
                            MyThirdBorder.X = MySymbol.X
                            MyThirdBorder.Y = MySymbol.Y + 7

                        Else
                            MyThirdBorder.X = MySymbol.X + 10
                            MyThirdBorder.Y = MySymbol.Y + 7

                        End If

                        myGraphics.DrawString(MapObjects(B).ThisItemAsGroundForce.AADetails.RWRSymbol, RdrSpikeFont, DefaultFriendlyBrush, MyThirdBorder)

                        ' This is the same diamond as the radar spike, with the corners named in a
                        ' different order: fourth at (sx+20, sy−5), first at (sx+45, sy+20),
                        ' second at (sx+20, sy+45) and third at (sx−5, sy+20). MyThirdBorder held
                        ' the text point just before.
                        MyFourthBorder.X = MySymbol.X + 20
                        MyFourthBorder.Y = MySymbol.Y - 5

                        MyfirstBorder.X = MyFourthBorder.X + 25
                        MyfirstBorder.Y = MyFourthBorder.Y + 25

                        MySecondBorder.X = MyfirstBorder.X - 25
                        MySecondBorder.Y = MyfirstBorder.Y + 25

                        MyThirdBorder.X = MySecondBorder.X - 25
                        MyThirdBorder.Y = MySecondBorder.Y - 25
                        myGraphics.DrawLine(DefaultOutlinePen, MyFourthBorder, MyfirstBorder)
                        myGraphics.DrawLine(DefaultOutlinePen, MyfirstBorder, MySecondBorder)
                        myGraphics.DrawLine(DefaultOutlinePen, MySecondBorder, MyThirdBorder)
                        myGraphics.DrawLine(DefaultOutlinePen, MyThirdBorder, MyFourthBorder)

                        myGraphics.DrawLine(DefaultFriendlyPen, MyFourthBorder, MyfirstBorder)
                        myGraphics.DrawLine(DefaultFriendlyPen, MyfirstBorder, MySecondBorder)
                        myGraphics.DrawLine(DefaultFriendlyPen, MySecondBorder, MyThirdBorder)
                        myGraphics.DrawLine(DefaultFriendlyPen, MyThirdBorder, MyFourthBorder)

                    End If
                ' Mirrors the Friendly case, using the enemy brush and pen.
                Case ClsRequiredClasses.MapObject.TypeOfObjectOne.Enemy
                    MyThirdBorder.X = MapObjects(B).ThisMapItemLocation.X
                    MyThirdBorder.Y = MapObjects(B).ThisMapItemLocation.Y - 5

                    MySymbol.X = MapObjects(B).ThisMapItemLocation.X - RWRSpikeOffset
                    MySymbol.Y = MapObjects(B).ThisMapItemLocation.Y - RWRSpikeOffset

                    If MapObjects(B).ThisItemAsGroundForce.isAAircraft = False Then
                        myGraphics.DrawString(MapObjects(B).ThisItemAsGroundForce.Type, DefaultMapObjectFont, DefaultEnemyBrush, MyThirdBorder)
                        myGraphics.DrawLine(DefaultEnemyPen, MyThirdBorder, MapObjects(B).ThisMapItemLocation)
                    Else
                        If MapObjects(B).ThisItemAsGroundForce.AADetails.RWRSymbol.Length > 1 Then
                            MySecondBorder.X = MySymbol.X
                            MySecondBorder.Y = MySymbol.Y + 7
                        Else
                            MySecondBorder.X = MySymbol.X + 10
                            MySecondBorder.Y = MySymbol.Y + 7
                        End If

                        myGraphics.DrawString(MapObjects(B).ThisItemAsGroundForce.AADetails.RWRSymbol, RdrSpikeFont, DefaultEnemyBrush, MySecondBorder)

                        ' Here the top corner is MyThirdBorder, followed by first on the right,
                        ' second at the bottom and fourth on the left. The lines run
                        ' Third→first→second→fourth→Third, tracing the same diamond, and
                        ' MySecondBorder, which held the text point, is overwritten.
                        MyThirdBorder.X = MySymbol.X + 20
                        MyThirdBorder.Y = MySymbol.Y - 5

                        MyfirstBorder.X = MyThirdBorder.X + 25
                        MyfirstBorder.Y = MyThirdBorder.Y + 25
                        MySecondBorder.X = MyfirstBorder.X - 25
                        MySecondBorder.Y = MyfirstBorder.Y + 25
                        MyFourthBorder.X = MySecondBorder.X - 25
                        MyFourthBorder.Y = MySecondBorder.Y - 25

                        myGraphics.DrawLine(DefaultOutlinePen, MyThirdBorder, MyfirstBorder)
                        myGraphics.DrawLine(DefaultOutlinePen, MyfirstBorder, MySecondBorder)
                        myGraphics.DrawLine(DefaultOutlinePen, MySecondBorder, MyFourthBorder)
                        myGraphics.DrawLine(DefaultOutlinePen, MyFourthBorder, MyThirdBorder)

                        myGraphics.DrawLine(DefaultEnemyPen, MyThirdBorder, MyfirstBorder)
                        myGraphics.DrawLine(DefaultEnemyPen, MyfirstBorder, MySecondBorder)
                        myGraphics.DrawLine(DefaultEnemyPen, MySecondBorder, MyFourthBorder)
                        myGraphics.DrawLine(DefaultEnemyPen, MyFourthBorder, MyThirdBorder)
                    End If

                ' The tanker, radar and heli flags are tested independently, so an aircraft with
                ' several of them set gets its name drawn again at the same point for each one.
                ' itemFound ensures an aircraft with none set still gets its plain name. Only the
                ' tanker label adds BoomOrDroge, and every label sits 5 px above the location with
                ' a line down to it.
                Case ClsRequiredClasses.MapObject.TypeOfObjectOne.FriendlyAir
                    MyfirstBorder.X = MapObjects(B).ThisMapItemLocation.X
                    MyfirstBorder.Y = MapObjects(B).ThisMapItemLocation.Y - 5

                    MySymbol.X = MapObjects(B).ThisMapItemLocation.X - RWRSpikeOffset
                    MySymbol.Y = MapObjects(B).ThisMapItemLocation.Y - RWRSpikeOffset

                    MySecondBorder.X = MySymbol.X + 7
                    MySecondBorder.Y = MySymbol.Y + 4
                    Dim itemFound As Boolean = False
                    If MapObjects(B).ThisItemAsAirForce.IsThisATanker = True Then
                        myGraphics.DrawString(MapObjects(B).ThisItemAsAirForce.AircraftName & " " & MapObjects(B).ThisItemAsAirForce.BoomOrDroge.ToString, DefaultMapObjectFont, DefaultFriendlyBrush, MyfirstBorder)

                        myGraphics.DrawLine(DefaultFriendlyPen, MyfirstBorder, MapObjects(B).ThisMapItemLocation)
                        itemFound = True

                    End If
                    If MapObjects(B).ThisItemAsAirForce.IsThisARadar = True Then
                        myGraphics.DrawString(MapObjects(B).ThisItemAsAirForce.AircraftName, DefaultMapObjectFont, DefaultFriendlyBrush, MyfirstBorder)
                        myGraphics.DrawLine(DefaultFriendlyPen, MyfirstBorder, MapObjects(B).ThisMapItemLocation)
                        itemFound = True
                    End If
                    If MapObjects(B).ThisItemAsAirForce.IsThisAHeli = True Then
                        myGraphics.DrawString(MapObjects(B).ThisItemAsAirForce.AircraftName, DefaultMapObjectFont, DefaultFriendlyBrush, MyfirstBorder)
                        myGraphics.DrawLine(DefaultFriendlyPen, MyfirstBorder, MapObjects(B).ThisMapItemLocation)
                        itemFound = True
                    End If
                    If itemFound.Equals(False) Then
                        myGraphics.DrawString(MapObjects(B).ThisItemAsAirForce.AircraftName, DefaultMapObjectFont, DefaultFriendlyBrush, MyfirstBorder)
                        myGraphics.DrawLine(DefaultFriendlyPen, MyfirstBorder, MapObjects(B).ThisMapItemLocation)
                    End If


                ' Uses the same flag logic as FriendlyAir, drawn with the enemy brush and pen.
                Case ClsRequiredClasses.MapObject.TypeOfObjectOne.EnemyAir
                    MyfirstBorder.X = MapObjects(B).ThisMapItemLocation.X
                    MyfirstBorder.Y = MapObjects(B).ThisMapItemLocation.Y - 5

                    MySymbol.X = MapObjects(B).ThisMapItemLocation.X - RWRSpikeOffset
                    MySymbol.Y = MapObjects(B).ThisMapItemLocation.Y - RWRSpikeOffset

                    MySecondBorder.X = MySymbol.X + 7
                    MySecondBorder.Y = MySymbol.Y + 4
                    Dim enemyItemFound As Boolean = False
                    If MapObjects(B).ThisItemAsAirForce.IsThisATanker = True Then
                        myGraphics.DrawString(MapObjects(B).ThisItemAsAirForce.AircraftName & " " & MapObjects(B).ThisItemAsAirForce.BoomOrDroge.ToString, DefaultMapObjectFont, DefaultEnemyBrush, MyfirstBorder)

                        myGraphics.DrawLine(DefaultEnemyPen, MyfirstBorder, MapObjects(B).ThisMapItemLocation)
                        enemyItemFound = True

                    End If
                    If MapObjects(B).ThisItemAsAirForce.IsThisARadar = True Then
                        myGraphics.DrawString(MapObjects(B).ThisItemAsAirForce.AircraftName, DefaultMapObjectFont, DefaultEnemyBrush, MyfirstBorder)
                        myGraphics.DrawLine(DefaultEnemyPen, MyfirstBorder, MapObjects(B).ThisMapItemLocation)
                        enemyItemFound = True
                    End If
                    If MapObjects(B).ThisItemAsAirForce.IsThisAHeli = True Then
                        myGraphics.DrawString(MapObjects(B).ThisItemAsAirForce.AircraftName, DefaultMapObjectFont, DefaultEnemyBrush, MyfirstBorder)
                        myGraphics.DrawLine(DefaultEnemyPen, MyfirstBorder, MapObjects(B).ThisMapItemLocation)
                        enemyItemFound = True
                    End If
                    If enemyItemFound.Equals(False) Then
                        myGraphics.DrawString(MapObjects(B).ThisItemAsAirForce.AircraftName, DefaultMapObjectFont, DefaultEnemyBrush, MyfirstBorder)
                        myGraphics.DrawLine(DefaultEnemyPen, MyfirstBorder, MapObjects(B).ThisMapItemLocation)
                    End If
            End Select

        Next

    End Sub


End Class
