''' <summary>
''' Exercises the main map window through its menus, buttons and simulated mouse events, then checks
''' the resulting plan objects, private lists read with Peek, label texts or screen pixels. Each
''' test makes its own window, mostly through MainWindowWithMap, and works its controls on the UI
''' thread with Run and OnUi. Flight plans are built by starting a plan and right-clicking waypoints
''' through AddWaypoints. Airfields are made by turning Create mode on, right-clicking, and turning
''' it off again. Distances here follow one map scale, at which 346 pixels measure 29.9 nm.
''' </summary>
Public Class MainWindowTests
    <Fact>
    Public Sub PanelsStayInsideTheWindowAtStartAndAfterResize()
        Dim Main = NewMainWindow()
        ' The size changes add up: unchanged first, then 200 by 100 smaller, then 300 by 150
        ' larger, ending 100 by 50 above the start. After each one, every panel must lie inside
        ' the client area.
        For Each Change In {New Size(0, 0), New Size(-200, -100), New Size(300, 150)}
            Run(Sub()
                    Main.Size = Main.Size + Change
                    For Each Panel As Control In {Main.RightMenuGb, Main.BottomMenuGb, Main.TopMenuGb, Main.MapScrollPanel}
                        Assert.True(Main.ClientRectangle.Contains(Panel.Bounds), Panel.Name & " " & Panel.Bounds.ToString & " outside " & Main.ClientSize.ToString)
                    Next
                End Sub)
        Next
    End Sub

    <Fact>
    Public Sub RulerDragGivesNmAndBearing()
        Dim Main = MainWindowWithMap()
        Run(Sub() Main.UseRulerBtn.PerformClick())
        ' Each drag is a start, an end, and an expected point packing the bearing in X and ten
        ' times the nm in Y. Up-left by 300 on each axis gives bearing 315 and 36.7 nm; straight
        ' down by 346 gives 180 and 29.9 nm.
        For Each Drag In {({New Point(700, 400), New Point(400, 100), New Point(315, 367)}), ({New Point(100, 100), New Point(100, 446), New Point(180, 299)})}
            ' The pointer reaches the start with no button held before the press, as a real mouse
            ' would.
            Mouse(Main.MapPbox, "Move", Drag(0), MouseButtons.None)
            Mouse(Main.MapPbox, "Down", Drag(0))
            Mouse(Main.MapPbox, "Move", Drag(1))
            Mouse(Main.MapPbox, "Up", Drag(1))
            ' The ruler leg is a private field of the window, read through Peek.
            Dim Ruler As RulerLeg = Peek(Main, "ThisRulerLeg")
            Assert.Equal(Drag(2).X, Ruler.Bearing)
            Assert.Equal(Drag(2).Y / 10, Ruler.Distance)
        Next
    End Sub

    ''' <summary>
    ''' Once a plan is started, the first context item adds a waypoint at the clicked point.
    ''' </summary>
    Private Sub AddWaypoints(Main As frmMainMap, ParamArray Points() As Point)
        For Each Where In Points
            RightClickAndChoose(Main, Where, Main.RightClickContextMenu.Items(0))
        Next
    End Sub

    <Fact>
    Public Sub RightClickedWaypointsMakeLegsAndDeleteLastWaypointRemovesOne()
        Dim Main = MainWindowWithMap()
        Run(Sub() Main.StartFlightPlanBtn.PerformClick())
        ' Three points give two legs. The first runs straight up 346 pixels: bearing 0, 29.9 nm.
        ' (200, 104) is level with the second point and left of it, so the second leg's bearing is
        ' 270.
        AddWaypoints(Main, New Point(500, 450), New Point(500, 104), New Point(200, -196 + 300))
        Dim Plan = OnUi(Function() Main.GetAircraftFlightPlan())
        Assert.Equal(2, Plan.LegsList.Count)
        Assert.Equal(0, Plan.LegsList(0).Bearing)
        Assert.Equal(29.9, Plan.LegsList(0).Distance)
        Assert.Equal(270, Plan.LegsList(1).Bearing)
        ' Deleting the last waypoint also drops the leg that ended there.
        Run(Sub() Main.DeleteLastWaypointToolStripMenuItem.PerformClick())
        Assert.Equal(2, Plan.WaypointsList.Count)
        Assert.Single(Plan.LegsList)
    End Sub

    <Fact>
    Public Sub ChoosingAnAircraftGivesEachPlanItsOwnCopy()
        Dim Main = MainWindowWithMap()
        Run(Sub() Main.TakeNewAircraft(True, "Test Jet", "TJ", 400, 600, 40000, 30000, 10000, 50, "Viper", CrewinAircraft.SingleSeat))
        Run(Sub() Main.StartFlightPlanBtn.PerformClick())
        AddWaypoints(Main, New Point(100, 100), New Point(300, 100))
        ' The window's private aircraft catalogue; the new aircraft is its last entry and the last
        ' item of the Aircraft menu.
        Dim Catalogue As List(Of Aircraft) = Peek(Main, "AllAircraft")
        Dim Entry = OnUi(Function() Main.AircraftToolStripMenuItem.DropDownItems(Main.AircraftToolStripMenuItem.DropDownItems.Count - 1))
        Assert.Equal("Test Jet TJ Viper", Entry.Text)
        Run(Sub() Entry.PerformClick())
        Assert.Equal("Viper", OnUi(Function() Main.GetAircraftFlightPlan().Aircraft.AirCraftCallsign))
        ' Picking the same entry again keeps that aircraft on the plan and leaves the catalogue
        ' entry's callsign as it was.
        Run(Sub() Entry.PerformClick())
        Dim First = OnUi(Function() Main.GetAircraftFlightPlan())
        Assert.Equal("Test Jet", First.Aircraft.Name)
        Assert.Equal("Viper", Catalogue.Last.AirCraftCallsign)
        ' Finishing saves the first plan; a new plan is started and given the same aircraft.
        Run(Sub() Main.FinalizeBtn.PerformClick())
        Run(Sub() Main.StartFlightPlanBtn.PerformClick())
        AddWaypoints(Main, New Point(100, 200), New Point(300, 200))
        Run(Sub() Entry.PerformClick())
        Dim Second = OnUi(Function() Main.GetAircraftFlightPlan())
        ' The two plans, their aircraft and the catalogue entry are all distinct objects, so one
        ' plan's aircraft cannot change another's or the catalogue's.
        Assert.NotSame(First, Second)
        Assert.NotSame(First.Aircraft, Second.Aircraft)
        Assert.NotSame(Catalogue.Last, Second.Aircraft)
        ' An aircraft with no fuel burn given can be chosen too.
        Run(Sub()
                Main.TakeNewAircraft(True, "Glider", "G1", 100, 120, 10000, 1000, 500, 0, CrewinAircraft.SingleSeat)
                Main.AircraftToolStripMenuItem.DropDownItems(Main.AircraftToolStripMenuItem.DropDownItems.Count - 1).PerformClick()
            End Sub)
        Assert.Equal("Glider", OnUi(Function() Main.GetAircraftFlightPlan().Aircraft.Name))
    End Sub

    <Fact>
    Public Sub EachKindOfContactIsPlacedAndSmokeKeepsItsColour()
        Dim Main = MainWindowWithMap()
        ' Eleven contact menus, each placed 40 pixels right of the last through its first
        ' sub-item; two smokes follow, found by item text.
        Dim Menus = OnUi(Function() New ToolStripMenuItem() {Main.FForcesToolStripMenuItem, Main.EForcesToolStripMenuItem, Main.FAAToolStripMenuItem, Main.EAAToolStripMenuItem, Main.RadarSpikeToolStripMenuItem,
                                                          Main.FriendlyTankerToolStripMenuItem, Main.EnemyTankerToolStripMenuItem, Main.FriendlyRadarToolStripMenuItem, Main.EnemyRadarToolStripMenuItem, Main.FriendlyHeliToolStripMenuItem, Main.EnemyHeliToolStripMenuItem})
        Dim Where As New Point(100, 100)
        For Each Menu In Menus
            RightClickAndChoose(Main, Where, OnUi(Function() Menu.DropDownItems(0)))
            Where.Offset(40, 0)
        Next
        For Each Colour In {"Red", "WP"}
            RightClickAndChoose(Main, Where, OnUi(Function() Main.SmokeToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = Colour)))
        Next
        Dim Placed As List(Of MapObject) = Peek(Main, "MapObjects")
        ' In placing order: friendly forces and aircraft give 3 and enemy ones 4; the spike gives
        ' 2; friendly tankers, radars and helicopters give 5 and enemy ones 6; both smokes give 1.
        Assert.Equal({3, 4, 3, 4, 2, 5, 6, 5, 6, 5, 6, 1, 1}, Placed.Select(Function(o) o.WhatType))
        ' The second contact sits at (100 + 40, 100).
        Assert.Equal(New Point(140, 100), Placed(1).ThisMapItemLocation)
        Assert.Equal(BrushColour.Red, Placed(11).SmokeBrush)
        ' The "Red" smoke keeps a Red brush, and the "WP" smoke a Beige one.
        Assert.Equal(BrushColour.Beige, Placed(12).SmokeBrush)
    End Sub

    <Fact>
    Public Sub DivertsOfEachKindKeepTheirEndsAndLabelsThroughZoom()
        Dim Main = MainWindowWithMap()
        ' Create mode is turned on to place an airfield at (600, 300) and its waypoint at (700,
        ' 300), then turned off before planning.
        Run(Sub() Main.CreateToolStripMenuItem.PerformClick())
        RightClickAndChoose(Main, New Point(600, 300), Main.AddAirfieldToolStripMenuItem)
        RightClickAndChoose(Main, New Point(700, 300), Main.AddAirfieldWaypointToolStripMenuItem)
        Run(Sub() Main.CreateToolStripMenuItem.PerformClick())
        Run(Sub() Main.StartFlightPlanBtn.PerformClick())
        AddWaypoints(Main, New Point(100, 100), New Point(200, 100))
        ' Each divert is added right after a waypoint, so it leaves the latest leg's end. Leg 0
        ' diverts to the airfield, leg 1 to the airfield's waypoint, and leg 2 to open map at
        ' (400, 400).
        RightClickAndChoose(Main, New Point(600, 300), Main.AddDivertToLegToolStripMenuItem)
        AddWaypoints(Main, New Point(300, 100))
        RightClickAndChoose(Main, New Point(700, 300), Main.AddDivertToLegToolStripMenuItem)
        AddWaypoints(Main, New Point(400, 100))
        RightClickAndChoose(Main, New Point(400, 400), Main.AddDivertToLegToolStripMenuItem)
        Dim Plan = OnUi(Function() Main.GetAircraftFlightPlan())
        Dim Labels = Plan.DivertLegsList.Select(Function(d) d.DivertAirfieldName).ToList()
        Assert.Equal(3, Labels.Count)
        For Each Zoom In {Main.ZoominBtn, Main.ZoomOutBtn}
            Run(Sub() Zoom.PerformClick())
            Dim Field = Main.GetAirfieldsOnMap()(0)
            Dim Ends = {Field.ThisMapItemLocation, Field.EntryAndExitPoints(0).MyPoint}
            ' After each zoom, every divert must still start where its leg ends, end on its
            ' airfield or waypoint, and keep its label.
            For I = 0 To 2
                Dim Divert = Plan.DivertLegsList(I)
                Assert.Equal(Plan.LegsList(I).SecondWaypoint, Divert.FirstWaypoint)
                If I < 2 Then Assert.Equal(Ends(I), Divert.SecondWaypoint)
                Assert.Equal(Labels(I), Divert.DivertAirfieldName)
                Assert.True(Divert.AmIADivertLeg)
            Next
        Next
        ' After zooming in and back out, the open-map divert end must be back within two pixels of
        ' (400, 400).
        Dim Spot = Plan.DivertLegsList(2).SecondWaypoint
        Assert.InRange(Spot.X, 398, 402)
        Assert.InRange(Spot.Y, 398, 402)
    End Sub

    <Fact>
    Public Sub FlightTimerShowsLoiterRangeAndFuel()
        Dim Main = MainWindowWithMap()
        Run(Sub()
                ' 3000 at 1200 an hour lasts 2.5 hours, 150 minutes, and 240 knots for 2.5 hours
                ' covers 600 nm. The fuel box then reads 20 less, one minute at 1200 an hour.
                Main.CurFuelTb.Text = "3000"
                Main.PPHTb.Text = "1200"
                Main.SpeedInTb.Text = "240"
                Main.TimerBtn.PerformClick()
                Assert.Equal("Loiter Time Min:150", Main.TimerLbl.Text)
                Assert.Equal("Range Till Bingo:600", Main.RangeLbl.Text)
                Assert.Equal("2980", Main.CurFuelTb.Text)
                ' A second click stops the timer, and its button reads "Start Timer" again.
                Main.TimerBtn.PerformClick()
                Assert.Equal("Start Timer", Main.TimerBtn.Text)
                ' With no burn the timer does not start.
                Main.PPHTb.Text = "0"
                Main.TimerBtn.PerformClick()
                Assert.Equal("Start Timer", Main.TimerBtn.Text)
                ' The quick display reads the box as burn per hour too: 3000 an hour is 50 a minute.
                Main.CurFuelTb.Text = "6000"
                Main.PPHTb.Text = "3000"
                Main.SpeedInTb.Text = "300"
                ' 6000 at 3000 an hour lasts 120 minutes, and 300 knots for 2 hours is 600 nm.
                Main.QuickLoiterAndRangeDisplay(True)
                Assert.Equal("Loiter Time Min:120", Main.TimerLbl.Text)
                Assert.Equal("Range Till Bingo:600", Main.RangeLbl.Text)
            End Sub)
    End Sub

    ''' <summary>Two airfields, the second (index 1) at (400, 500) with a waypoint at (450, 500).</summary>
    Private Function TwoAirfields() As frmMainMap
        Dim Main = MainWindowWithMap()
        Run(Sub() Main.CreateToolStripMenuItem.PerformClick())
        ' Both airfields are made in one Create session; the waypoint at (450, 500) goes to the
        ' airfield added last, index 1.
        RightClickAndChoose(Main, New Point(600, 300), Main.AddAirfieldToolStripMenuItem)
        RightClickAndChoose(Main, New Point(400, 500), Main.AddAirfieldToolStripMenuItem)
        RightClickAndChoose(Main, New Point(450, 500), Main.AddAirfieldWaypointToolStripMenuItem)
        ' Create mode is turned off again, so later right-clicks plan flights.
        Run(Sub() Main.CreateToolStripMenuItem.PerformClick())
        Return Main
    End Function

    <Fact>
    Public Sub TakeOffWaypointsOnAnAirfieldRecordThatAirfield()
        Dim Main = TwoAirfields()
        ' A ruler from the airfield's waypoint, made the plan's first leg.
        Run(Sub() Main.UseRulerBtn.PerformClick())
        Mouse(Main.MapPbox, "Move", New Point(450, 500), MouseButtons.None)
        Mouse(Main.MapPbox, "Down", New Point(450, 500))
        Mouse(Main.MapPbox, "Move", New Point(200, 200))
        Mouse(Main.MapPbox, "Up", New Point(200, 200))
        Run(Sub() Main.StartFlightPlanBtn.PerformClick())
        ' With a ruler drawn, the first item of the right-click menu offers that ruler as the
        ' plan's first leg.
        Mouse(Main.MapPbox, "Up", New Point(300, 300), MouseButtons.Right)
        Assert.Equal("Add This Ruler as the first Leg of plan", OnUi(Function() Main.RightClickContextMenu.Items(0).Text))
        RightClickAndChoose(Main, New Point(300, 300), Main.RightClickContextMenu.Items(0))
        Dim Plan = OnUi(Function() Main.GetAircraftFlightPlan())
        Dim First = Plan.WaypointsList(0)
        ' The first waypoint records airfield 1 and that airfield's waypoint 0, with both take-off
        ' flags set.
        Assert.Equal({"1", "0", "True", "True"}, {CStr(First.TakeOffFrom), CStr(First.TakeOffFromWPT), CStr(First.AmITakingOffFromAirfield), CStr(First.IAmTakingOffFromWpt)})
        ' Gap waypoints on the airfield and on its waypoint take off from there; the first stays as it was.
        First.TakeOffFrom = 0
        First.AmITakingOffFromAirfield = False
        For Each Gap In {New Point(400, 500), New Point(450, 500)}
            Run(Sub() Main.AddWaypointContextMenuClick(Gap, True))
            Dim Added = Plan.WaypointsList.Last
            Assert.Equal(1, Added.TakeOffFrom)
            Assert.True(Added.AmITakingOffFromAirfield)
            ' On the airfield itself the waypoint flag is False; on its waypoint at x 450 it is
            ' True.
            Assert.Equal(Gap.X = 450, Added.IAmTakingOffFromWpt)
        Next
        Assert.Equal(0, First.TakeOffFrom)
        Assert.False(First.AmITakingOffFromAirfield)
    End Sub

    <Fact>
    Public Sub OnlyTheLegShortOfFuelIsDrawnInTheWarningColour()
        Dim Main = MainWindowWithMap()
        Run(Sub() Main.TakeNewAircraft(True, "Test Jet", "TJ", 400, 600, 40000, 30000, 2200, 50, CrewinAircraft.SingleSeat))
        Run(Sub() Main.AircraftToolStripMenuItem.DropDownItems(Main.AircraftToolStripMenuItem.DropDownItems.Count - 1).PerformClick())
        Run(Sub() Main.StartFlightPlanBtn.PerformClick())
        ' Two legs: the first runs 600 pixels across the map and comes out short of fuel; the
        ' second, about 112 pixels, does not.
        AddWaypoints(Main, New Point(100, 300), New Point(700, 300), New Point(800, 350))
        Dim Plan = OnUi(Function() Main.GetAircraftFlightPlan())
        Assert.Equal({True, False}, Plan.LegsList.Select(Function(l) l.NeedsToRefuel))
        Run(Sub() Main.RbViewLegs.Checked = True)
        Dim Orange As Predicate(Of Color) = Function(c) c.R > 200 AndAlso c.G > 120 AndAlso c.B < 60
        ' Around a point in the middle of each leg.
        Assert.Contains(MapShows(Main, New Rectangle(396, 296, 9, 9)), Orange)
        Dim Second = MapShows(Main, New Rectangle(746, 321, 9, 9))
        Assert.DoesNotContain(Second, Orange)
        ' The second leg must show green instead of orange.
        Assert.Contains(Second, Function(c) c.R < 100 AndAlso c.G > 150 AndAlso c.B < 100)
    End Sub

    <Fact>
    Public Sub SavedPlanIsEditedAndFinished()
        Dim Main = MainWindowWithMap()
        Run(Sub() Main.AircraftToolStripMenuItem.DropDownItems(2).PerformClick())
        Run(Sub() Main.StartFlightPlanBtn.PerformClick())
        AddWaypoints(Main, New Point(100, 100), New Point(300, 100))
        Run(Sub() Main.FinalizeBtn.PerformClick())
        ' Plans is the live list, so the leg added during the edit shows in it without fetching it
        ' again.
        Dim Plans = OnUi(Function() Main.GetMissionFlightPlans().ListOfAllPlans)
        Assert.Single(Plans)
        Assert.Single(Plans(0).LegsList)
        Run(Sub() Main.EditSavedPlansToolStripMenuItem.PerformClick())
        Run(Sub()
                Forms.frmEditExistingPlan.cmbFlightPlanList.SelectedIndex = 0
                Forms.frmEditExistingPlan.btnEditThisOne.PerformClick()
            End Sub)
        ' Choosing a saved plan for editing relabels the finish button. A third waypoint then
        ' makes the saved plan grow to two legs, and the label returns.
        Assert.Equal("Finish Edit", OnUi(Function() Main.FinalizeBtn.Text))
        Run(Sub() Main.StartFlightPlanBtn.PerformClick())
        AddWaypoints(Main, New Point(300, 300))
        Run(Sub() Main.FinalizeBtn.PerformClick())
        Assert.Equal(2, Plans(0).LegsList.Count)
        Assert.Equal("Save/Add Plan", OnUi(Function() Main.FinalizeBtn.Text))
    End Sub

    <Fact>
    Public Sub CreateAirfieldsModeAddsAndDeletesLast()
        Dim Main = MainWindowWithMap()
        Run(Sub() Main.CreateToolStripMenuItem.PerformClick())
        Assert.Equal("Creating Airfields", OnUi(Function() Main.lblMode.Text))
        RightClickAndChoose(Main, New Point(200, 200), Main.AddAirfieldToolStripMenuItem)
        RightClickAndChoose(Main, New Point(250, 200), Main.AddAirfieldWaypointToolStripMenuItem)
        RightClickAndChoose(Main, New Point(260, 220), Main.AddAirfieldWaypointToolStripMenuItem)
        ' Fields is the window's live airfield list, so the deletions below show in it.
        Dim Fields = Main.GetAirfieldsOnMap()
        Assert.Equal(New Point(200, 200), Fields(0).ThisMapItemLocation)
        Assert.Equal(2, Fields(0).EntryAndExitPoints.Count)
        ' Deleting the last airfield waypoint removes the one at (260, 220) and keeps (250, 200).
        Run(Sub() Main.DeleteLastAirfieldWaypointToolStripMenuItem.PerformClick())
        Assert.Equal(New Point(250, 200), Fields(0).EntryAndExitPoints.Single().MyPoint)
        Run(Sub() Main.DeleteLastAirfieldToolStripMenuItem.PerformClick())
        Assert.Empty(Fields)
    End Sub

    <Fact>
    Public Sub ClearMapEmptiesPlanContactsAirfieldsAndPois()
        Dim Main = MainWindowWithMap()
        Run(Sub() Main.StartFlightPlanBtn.PerformClick())
        AddWaypoints(Main, New Point(100, 100), New Point(300, 100))
        ' Smoke item 2 and a point of interest whose name is committed with Enter; the point lands
        ' in the private MapWaypoints list.
        RightClickAndChoose(Main, New Point(400, 400), OnUi(Function() Main.SmokeToolStripMenuItem.DropDownItems(2)))
        RightClickAndChoose(Main, New Point(500, 400), Main.AddMapPOIToolStripMenuItem)
        Run(Sub() Main.MapWaypointTextbox.Text = "Bridge")
        Press(Main.MapWaypointTextbox, ChrW(13))
        Assert.Single(CType(Peek(Main, "MapWaypoints"), List(Of MapWaypoint)))
        Run(Sub() Main.ClearMapToolStripMenuItem.PerformClick())
        ' Clearing empties the current plan's legs and both private lists.
        Assert.Empty(OnUi(Function() Main.GetAircraftFlightPlan().LegsList))
        Assert.Empty(CType(Peek(Main, "MapObjects"), List(Of MapObject)))
        Assert.Empty(CType(Peek(Main, "MapWaypoints"), List(Of MapWaypoint)))
    End Sub

    <Fact>
    Public Sub ContactAndNoteStayOnTheMapWhenItIsRepaintedFromOutside()
        Dim Main = MainWindowWithMap()
        RightClickAndChoose(Main, New Point(150, 300), OnUi(Function() Main.SmokeToolStripMenuItem.DropDownItems(2)))
        RightClickAndChoose(Main, New Point(300, 300), Main.AddMapNotesToolStripMenuItem)
        Run(Sub() Main.txbMapConcept.Text = "SAM ring")
        Press(Main.txbMapConcept, ChrW(13))
        ' The pointer leaves the note (its tooltip keeps Mono busy), then a window closing over
        ' the map makes it repaint the area it covered.
        Mouse(Main.MapPbox, "Move", New Point(700, 700), MouseButtons.None)
        Run(Sub() Main.MapPbox.Invalidate())
        Pump()
        ' After the repaint, more than ten red pixels must remain near the smoke and near the
        ' note's text.
        Assert.True(RedPixels(Main, New Point(150, 300)) > 10, "smoke")
        Assert.True(RedPixels(Main, New Point(310, 305)) > 10, "note")
    End Sub

    <Fact>
    Public Sub ZoomKeepsThePlansLegDistancesInTheWptView()
        Dim Main = MainWindowWithMap()
        Run(Sub() Main.StartFlightPlanBtn.PerformClick())
        ' Legs of 346 pixels down and 300 right measure about 29.9 and 26.0 nm, 55.9 in all.
        ' Zooming in and back out must keep each within 0.2 nm and leave the total label
        ' unchanged.
        AddWaypoints(Main, New Point(100, 100), New Point(100, 446), New Point(400, 446))
        ' Adding waypoints leaves the waypoint view selected.
        Assert.True(OnUi(Function() Main.RbViewWpt.Checked))
        Dim Plan = OnUi(Function() Main.GetAircraftFlightPlan())
        For Each Zoom In {Main.ZoominBtn, Main.ZoomOutBtn}
            Run(Sub() Zoom.PerformClick())
            Assert.InRange(Plan.LegsList(0).Distance, 29.7, 30.1)
            Assert.InRange(Plan.LegsList(1).Distance, 25.8, 26.2)
            Assert.Equal("Nm Total: 55.9", OnUi(Function() Main.NmTotalLbl.Text))
        Next
    End Sub

    <Fact>
    Public Sub SavedViewsDrawLabelsOnlyWithData()
        Dim Main = MainWindowWithMap()
        Run(Sub() Main.AircraftToolStripMenuItem.DropDownItems(2).PerformClick())
        Run(Sub() Main.StartFlightPlanBtn.PerformClick())
        AddWaypoints(Main, New Point(100, 300), New Point(300, 300))
        Run(Sub() Main.FinalizeBtn.PerformClick())
        ' Right of the saved plan's last waypoint, where only its labels are drawn.
        Dim LabelsDrawn = Function(View As RadioButton)
                              Run(Sub() View.Checked = True)
                              ' The box spans x 310 to 389 and y 230 to 319, right of the last
                              ' waypoint at (300, 300).
                              Dim Shot = Screenshot(Main.MapPbox, New Rectangle(310, 230, 80, 90))
                              ' Counts pixels with red below 100, scanning the box row by row.
                              Return Enumerable.Range(0, 80 * 90).Count(Function(I) Shot.GetPixel(I Mod 80, I \ 80).R < 100)
                          End Function
        ' For the leg views and the waypoint views alike, the plain "all" option draws nothing in
        ' the box, while the "all with data" option draws its labels there.
        For Each Views In {({Main.LegAllRbtn, Main.LegAllDataRbtn}), ({Main.WptAllRbtn, Main.WptAllDataRbtn})}
            Assert.Equal(0, LabelsDrawn(Views(0)))
            Assert.True(LabelsDrawn(Views(1)) > 10, Views(1).Name)
        Next
    End Sub
End Class
