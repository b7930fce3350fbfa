Imports System.IO
Imports System.Math
Imports ShotgunPinboard.ClsRequiredClasses
Imports System.Runtime.Serialization.Formatters.Binary
Partial Public Class frmMainMap
    Inherits Form

    ''' <summary>
    ''' Builds a divert leg from the end of the last flight-plan leg to the last right-click point.
    ''' When the click lands within 5 px of an airfield, or of one of its entry/exit waypoints, the
    ''' divert snaps to that item. Every branch reads LegsList(Count - 1), so the plan must hold at
    ''' least one leg. The handler either appends a divert or overwrites the last one, so the last
    ''' divert always belongs to the last leg.
    ''' </summary>
    Private Sub AddDivertToLegToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddDivertToLegToolStripMenuItem.Click
        ' The hit test also sets DetectColAirfield and updates the cursor. Its WhereIsIt indexes
        ' AirfieldsOnMap, and its EntryAndExitList indexes that airfield's EntryAndExitPoints.
        DivertToNearAirfieldCollision = DetectAirfieldCollisionsFromDivert(RightMouseDownCord)
        If DivertToNearAirfieldCollision.WhatItem.Equals(CollisionDetectionOptions.Airfield) Then
            ' HasDivert on the last leg decides between adding a divert and replacing one. A
            ' second divert on the same leg therefore replaces the first instead of stacking.
            If ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).HasDivert.Equals(False) Then
                ' The new divert starts at the last leg's SecondWaypoint and ends at the
                ' airfield's own map location.
                ThisAircraftFP.DivertLegsList.Add(CalculateDistanceAndBearing(ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).SecondWaypoint,
                                                                     AirfieldsOnMap(DivertToNearAirfieldCollision.WhereIsIt).ThisMapItemLocation))

            Else
                ' Replaces by position rather than by WhereDidYouComeFrom, which relies on the
                ' last DivertLegsList entry being the divert of the last leg.
                ThisAircraftFP.DivertLegsList(ThisAircraftFP.DivertLegsList.Count - 1) = CalculateDistanceAndBearing(ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).SecondWaypoint,
                                                                AirfieldsOnMap(DivertToNearAirfieldCollision.WhereIsIt).ThisMapItemLocation)
            End If

            ' The flags are written after the list change. They land on the leg that now owns the
            ' divert, and the next call takes the replace path.
            ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).HasDivert = True
            ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).OwnsADivertLeg = True
            ' The flag is written after the add or replace, so it marks the new divert object and
            ' not a stale one.
            ThisAircraftFP.DivertLegsList(ThisAircraftFP.DivertLegsList.Count - 1).AmIADivertLeg = True
            ' The airfield's DetailString becomes the label that DrawEmergencyDiverts prints 50 px
            ' below the divert's end point.
            ThisAircraftFP.DivertLegsList(ThisAircraftFP.DivertLegsList.Count - 1).DivertAirfieldName = AirfieldsOnMap(DivertToNearAirfieldCollision.WhereIsIt).DetailString
            ' WhereDidYouGo stores a position in AirfieldsOnMap. It names the same airfield only
            ' while that list keeps its order.
            ThisAircraftFP.DivertLegsList(ThisAircraftFP.DivertLegsList.Count - 1).WhereDidYouGo = DivertToNearAirfieldCollision.WhereIsIt


        ElseIf DivertToNearAirfieldCollision.WhatItem.Equals(CollisionDetectionOptions.AirfieldWpt) Then
            ' This branch and the next test OwnsADivertLeg instead of HasDivert. This file sets
            ' and clears the two flags together, so the add-or-replace choice comes out the same
            ' either way.
            If ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).OwnsADivertLeg.Equals(False) Then
                ' This divert ends at the chosen entry/exit waypoint's MyPoint rather than at the
                ' airfield centre.
                ThisAircraftFP.DivertLegsList.Add(CalculateDistanceAndBearing(ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).SecondWaypoint,
                                                AirfieldsOnMap(DivertToNearAirfieldCollision.WhereIsIt).EntryAndExitPoints(DivertToNearAirfieldCollision.EntryAndExitList).MyPoint))

            Else
                ThisAircraftFP.DivertLegsList(ThisAircraftFP.DivertLegsList.Count - 1) = CalculateDistanceAndBearing(ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).SecondWaypoint,
                            AirfieldsOnMap(DivertToNearAirfieldCollision.WhereIsIt).EntryAndExitPoints(DivertToNearAirfieldCollision.EntryAndExitList).MyPoint)

            End If

            ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).HasDivert = True
            ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).OwnsADivertLeg = True
            ThisAircraftFP.DivertLegsList(ThisAircraftFP.DivertLegsList.Count - 1).AmIADivertLeg = True
            ' The waypoint name and the airfield details go on the first line, and vbNewLine puts
            ' the waypoint's own map details on a second line. DrawEmergencyDiverts draws the
            ' whole block as the divert label.
            Dim waypointstring As String = "Waypoint Selected " & AirfieldsOnMap(DivertToNearAirfieldCollision.WhereIsIt).EntryAndExitPoints(DivertToNearAirfieldCollision.EntryAndExitList).Name & " " & AirfieldsOnMap(DivertToNearAirfieldCollision.WhereIsIt).DetailString & vbNewLine & AirfieldsOnMap(DivertToNearAirfieldCollision.WhereIsIt).EntryAndExitPoints(DivertToNearAirfieldCollision.EntryAndExitList).WaypointDetailsOnMap

            ThisAircraftFP.DivertLegsList(ThisAircraftFP.DivertLegsList.Count - 1).DivertAirfieldName = waypointstring
            ' Only the airfield index is kept. Which entry/exit point was picked lives only in the
            ' end point and the label text.
            ThisAircraftFP.DivertLegsList(ThisAircraftFP.DivertLegsList.Count - 1).WhereDidYouGo = DivertToNearAirfieldCollision.WhereIsIt

        Else
            ' Nothing was hit within 5 px, so the divert ends at the raw right-click point.
            If ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).OwnsADivertLeg.Equals(False) Then
                ThisAircraftFP.DivertLegsList.Add(CalculateDistanceAndBearing(ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).SecondWaypoint, RightMouseDownCord))


            Else

                ThisAircraftFP.DivertLegsList(ThisAircraftFP.DivertLegsList.Count - 1) = CalculateDistanceAndBearing(ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).SecondWaypoint, RightMouseDownCord)

            End If
            ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).HasDivert = True
            ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).OwnsADivertLeg = True
            ThisAircraftFP.DivertLegsList(ThisAircraftFP.DivertLegsList.Count - 1).AmIADivertLeg = True

            ' WhereDidYouGo is not written in this branch. The divert keeps whatever value
            ' CalculateDistanceAndBearing gave the object.
            ThisAircraftFP.DivertLegsList(ThisAircraftFP.DivertLegsList.Count - 1).DivertAirfieldName = "Field/Safe Strip"
        End If
        ' LegDivertLocation copies the divert's end point. Point is a structure, so later changes
        ' to SecondWaypoint do not move it.
        ThisAircraftFP.DivertLegsList(ThisAircraftFP.DivertLegsList.Count - 1).LegDivertLocation = ThisAircraftFP.DivertLegsList(ThisAircraftFP.DivertLegsList.Count - 1).SecondWaypoint
        ' DeleteLastWaypoint matches on this leg index to drop the divert when its owning leg is
        ' deleted.
        ThisAircraftFP.DivertLegsList(ThisAircraftFP.DivertLegsList.Count - 1).WhereDidYouComeFrom = ThisAircraftFP.LegsList.Count - 1  'The last leg entry
        RemoveDivertFromLegToolStripMenuItem.Enabled = True
        ' Setting Checked raises CheckedChanged only when the value actually changes. In that case
        ' chbDivert_CheckedChanged switches divert painting on.
        chbDivert.Checked = True
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' Removes the last leg's divert by dropping the last DivertLegsList entry, which mirrors where
    ''' the add handler puts it. The menu item is disabled afterwards even when the last leg had no
    ''' divert.
    ''' </summary>
    Private Sub RemoveDivertFromLegToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveDivertFromLegToolStripMenuItem.Click
        If ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).HasDivert.Equals(True) Then
            ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).HasDivert = False
            ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).OwnsADivertLeg = False
            ' Removal is by position, so it relies on the same last-entry-belongs-to-last-leg rule
            ' as the add handler.
            ThisAircraftFP.DivertLegsList.RemoveAt(ThisAircraftFP.DivertLegsList.Count - 1)
        End If
        RemoveDivertFromLegToolStripMenuItem.Enabled = False
        SafelyRefreshMapPbox(True)
    End Sub
    ''' <summary>
    ''' Only mirrors the box into LegDivertsNeedRepaint. The forced refresh makes the paint code act
    ''' on the new flag at once.
    ''' </summary>
    Private Sub chbDivert_CheckedChanged(sender As Object, e As EventArgs) Handles chbDivert.CheckedChanged
        If chbDivert.Checked Then
            GRL.LegDivertsNeedRepaint = True
        Else
            GRL.LegDivertsNeedRepaint = False
        End If

        SafelyRefreshMapPbox(True)
    End Sub
    Private Sub AddCreateMapAirfieldsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddCreateMapAirfieldsToolStripMenuItem.Click
    End Sub
    ''' <summary>
    ''' Deletes the final leg and the final waypoint together, and first drops any divert whose
    ''' WhereDidYouComeFrom names that leg. With an empty leg or waypoint list it changes nothing
    ''' but still refreshes the GUI and the map.
    ''' </summary>
    Private Sub DeleteLastWaypointToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteLastWaypointToolStripMenuItem.Click
        If ThisAircraftFP.LegsList.Count > 0 And ThisAircraftFP.WaypointsList.Count > 0 Then
            For i As Integer = 0 To ThisAircraftFP.DivertLegsList.Count - 1

                ' Count - 1 is read before the leg is removed, so it matches diverts of the leg
                ' about to go.
                If ThisAircraftFP.DivertLegsList(i).WhereDidYouComeFrom.Equals(ThisAircraftFP.LegsList.Count - 1) Then
                    ThisAircraftFP.DivertLegsList.RemoveAt(i)
                End If

            Next


            ' The leg goes only after the divert scan, because the scan needs the old leg count.
            ThisAircraftFP.LegsList.RemoveAt(ThisAircraftFP.LegsList.Count - 1)
            ThisAircraftFP.WaypointsList.RemoveAt(ThisAircraftFP.WaypointsList.Count - 1)


            ' LastWaypointAsPointAdded is moved back to the waypoint that is now last in the list.
            ThisAircraftFP.LastWaypointAsPointAdded = ThisAircraftFP.WaypointsList(ThisAircraftFP.WaypointsList.Count - 1).MyPoint

        End If
        UpdateGUIData()
        SafelyRefreshMapPbox(True)
    End Sub
    Private Sub cbxMapVisibility_CheckedChanged(sender As Object, e As EventArgs) Handles cbxMapVisibility.CheckedChanged

        ' Checked shows BlankMapBMP, the white bitmap built in FinalizeLoadOfPlanAndOrMap, so the
        ' overlays are drawn on white. Unchecked restores the loaded map copy.
        If cbxMapVisibility.Checked = True Then
            MapPbox.Image = BlankMapBMP
            cbxMapVisibility.Text = "Thats better"
        Else
            MapPbox.Image = MapLoadedCopyBMP
            cbxMapVisibility.Text = "I CANT SEE"
        End If
        GC.Collect()
        UpdateGUIData()
        SafelyRefreshMapPbox(True)
    End Sub
    ''' <summary>
    ''' Enters airfield editing with runway placement as the edit mode.
    ''' </summary>
    Private Sub CreateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateToolStripMenuItem.Click
        CompleteRequestCreateAirfieldsMode(CurrentDisplayMode.EditingAirfields, CurrentEditMode.ApplyingRunways)
    End Sub

    Private Sub SmokeToolStripMenuItem_DropDownItems_click(sender As Object, e As ToolStripItemClickedEventArgs) Handles SmokeToolStripMenuItem.DropDownItemClicked

    End Sub

    Private Sub RadarSpikeToolStripMenuItem_DropDownItems_click(sender As Object, e As ToolStripItemClickedEventArgs) Handles RadarSpikeToolStripMenuItem.DropDownItemClicked


    End Sub

    Private Sub FAAToolStripMenuItem_DropDownItems_click(sender As Object, e As ToolStripItemClickedEventArgs) Handles FAAToolStripMenuItem.DropDownItemClicked

    End Sub

    Private Sub FForcesToolStripMenuItem_DropDownItems_click(sender As Object, e As ToolStripItemClickedEventArgs) Handles FForcesToolStripMenuItem.DropDownItemClicked

    End Sub

    Private Sub EAAToolStripMenuItem_DropDownItems_click(sender As Object, e As ToolStripItemClickedEventArgs) Handles EAAToolStripMenuItem.DropDownItemClicked

    End Sub

    Private Sub EForcesToolStripMenuItem_DropDownItems_click(sender As Object, e As ToolStripItemClickedEventArgs) Handles EForcesToolStripMenuItem.DropDownItemClicked

    End Sub

    Private Sub AirFieldEditRightClickContextMenu_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles AirFieldEditRightClickContextMenu.Opening

    End Sub

    Private Sub AddAirfieldToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddAirfieldToolStripMenuItem.Click
        AddAirfieldToMap()
    End Sub
    ''' <summary>
    ''' The new airfield goes at the right-click point and at the end of AirfieldsOnMap. The
    ''' waypoint and delete-last actions below all work on that end of the list.
    ''' </summary>
    Public Sub AddAirfieldToMap()
        Dim NewAirField As New AirFields(RightMouseDownCord)
        AirfieldsOnMap.Add(NewAirField)
        SafelyRefreshMapPbox(True)

    End Sub
    ''' <summary>
    ''' The entry/exit point is attached to the most recently added airfield and is given that
    ''' airfield's index. With no airfields nothing happens and the map is not refreshed.
    ''' </summary>
    Public Sub AddAirfieldWaypointToMap()
        If AirfieldsOnMap.Count > 0 Then
            AirfieldsOnMap(AirfieldsOnMap.Count - 1).EntryAndExitPoints.Add(New AirFieldWaypoint(RightMouseDownCord, AirfieldsOnMap.Count - 1))
            SafelyRefreshMapPbox(True)
        End If
    End Sub
    Private Sub AddAirfieldWaypointToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddAirfieldWaypointToolStripMenuItem.Click
        AddAirfieldWaypointToMap()
    End Sub
    Private Sub DeleteLastAirfieldToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteLastAirfieldToolStripMenuItem.Click
        If AirfieldsOnMap.Count > 0 Then
            ' Entry/exit points live in the airfield's own list, so they go with it.
            AirfieldsOnMap.RemoveAt(AirfieldsOnMap.Count - 1)
            SafelyRefreshMapPbox(True)
        End If
    End Sub
    Private Sub DeleteLastAirfieldWaypointToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteLastAirfieldWaypointToolStripMenuItem.Click
        ' AndAlso short-circuits, so EntryAndExitPoints is read only when at least one airfield
        ' exists.
        If AirfieldsOnMap.Count > 0 AndAlso AirfieldsOnMap(AirfieldsOnMap.Count - 1).EntryAndExitPoints.Count > 0 Then
            AirfieldsOnMap(AirfieldsOnMap.Count - 1).EntryAndExitPoints.RemoveAt(AirfieldsOnMap(AirfieldsOnMap.Count - 1).EntryAndExitPoints.Count - 1)
            SafelyRefreshMapPbox(True)
        End If
    End Sub
    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.Click
        ' LockWindowsFromOpening is set by the save handler below. While it is true this menu does
        ' nothing.
        If LockWindowsFromOpening.Equals(False) = True Then
            ' The zoom buttons stay disabled until LockMapZoom(False) is called, which keeps the
            ' map scale fixed while airfields are edited.
            LockMapZoom(True)
            ' frmEditAirfields is shown modeless, so the map stays usable behind it.
            frmEditAirfields.Show()
            frmEditAirfields.BringToFront()
        End If

    End Sub
    Public Sub LockMapZoom(ByVal Yeslock As Boolean)
        If Yeslock Then
            ZoominBtn.Enabled = False
            ZoomOutBtn.Enabled = False
        Else
            ZoominBtn.Enabled = True
            ZoomOutBtn.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Returns the form's own list, not a copy, so a caller's edits change the map's airfields
    ''' directly.
    ''' </summary>
    Public Function GetAirfieldsOnMap() As List(Of AirFields)
        Return AirfieldsOnMap
    End Function
    ''' <summary>
    ''' Replaces the whole list reference, then refreshes the GUI data and repaints from the new
    ''' list.
    ''' </summary>
    Public Sub UpdateAirfieldsOnMap(ByVal afp As List(Of AirFields))
        AirfieldsOnMap = afp
        UpdateGUIData()
        SafelyRefreshMapPbox(True)
    End Sub
    Private Sub CreateCustomAndSaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateCustomAndSaveToolStripMenuItem.Click
        ' The same lock as the airfield editor keeps the aircraft creator closed while the save
        ' overview is open.
        If LockWindowsFromOpening.Equals(False) = True Then
            frmCreateNewAircraft.Show()
            frmCreateNewAircraft.BringToFront()
        End If

    End Sub
    ''' <summary>
    ''' Overload that passes a callsign to the Aircraft constructor. The other overload is identical
    ''' except that it has no callsign. Both append to AllAircraft and then rebuild the aircraft
    ''' menu from it.
    ''' </summary>
    Public Sub TakeNewAircraft(ByVal Wing As Boolean, ByVal name As String, ByVal nato As String, ByVal cruise As Integer, ByVal max As Integer, ByVal ceiling As Integer, ByVal weight As Integer, ByVal fuel As Integer, ByVal ppm As Double, ByVal Callsign As String, ByVal crew As CrewinAircraft)
        AllAircraft.Add(New Aircraft(Wing, name, nato, cruise, max, ceiling, weight, fuel, ppm, Callsign, crew))
        UpdateUsableAircraftInAircraftMenu()
    End Sub
    Public Sub TakeNewAircraft(ByVal Wing As Boolean, ByVal name As String, ByVal nato As String, ByVal cruise As Integer, ByVal max As Integer, ByVal ceiling As Integer, ByVal weight As Integer, ByVal fuel As Integer, ByVal ppm As Double, ByVal crew As CrewinAircraft)
        AllAircraft.Add(New Aircraft(Wing, name, nato, cruise, max, ceiling, weight, fuel, ppm, crew))
        UpdateUsableAircraftInAircraftMenu()
    End Sub
    Public Sub SaveAircraftToDisk(ByVal IncludeAll As Boolean)
        ' IncludeAll chooses between SavingAllAircraftToDisk and SavingAircraftToDisk.
        If IncludeAll Then
            SavingAllAircraftToDisk()
        Else
            SavingAircraftToDisk()
        End If
    End Sub
    Private Sub chbAirfieldView_CheckedChanged(sender As Object, e As EventArgs) Handles chbAirfieldView.CheckedChanged
        If chbAirfieldView.Checked Then
            GRL.AirfieldNeedRepaint = True
            ' The airfield view and the airfield-with-waypoints view exclude each other. Unticking
            ' the other box runs its handler, which clears only its own flag, so the two handlers
            ' cannot loop.
            chbAfWithWpt.Checked = False
        Else
            GRL.AirfieldNeedRepaint = False
        End If

        SafelyRefreshMapPbox(True)
    End Sub
    Private Sub chbAfWithWpt_CheckedChanged(sender As Object, e As EventArgs) Handles chbAfWithWpt.CheckedChanged
        If chbAfWithWpt.Checked Then
            GRL.AirfieldWaypointsNeedRepaint = True
            ' Mirror of the airfield-view handler. Both boxes may be off, but ticking either
            ' clears the other.
            chbAirfieldView.Checked = False
        Else
            GRL.AirfieldWaypointsNeedRepaint = False
        End If
        SafelyRefreshMapPbox(True)
    End Sub
    ''' <summary>
    ''' Hit test with a half-width T of 5 px, using strict comparisons. For an airfield at
    ''' (100,100), clicks from (96,96) to (104,104) match, while X or Y of 95 or 105 miss. Airfields
    ''' are scanned first and entry/exit points second, and every hit overwrites the last. A
    ''' waypoint hit therefore beats an airfield hit, and the last match in list order wins.
    ''' </summary>
    Public Function DetectAirfieldCollisionsFromDivert(ByVal P As Point) As CollisionDetectionItem
        Dim T As Integer = 5
        ' The default is NoCollision with index 0. Callers must check WhatItem before using
        ' WhereIsIt.
        Dim ReturnCol As CollisionDetectionItem = New CollisionDetectionItem(CollisionDetectionOptions.NoCollision, 0)
        Dim TestX As Integer = P.X
        Dim TestY As Integer = P.Y
        If AirfieldsOnMap.Count > 0 Then
            For i = 0 To AirfieldsOnMap.Count - 1
                If TestX < AirfieldsOnMap(i).ThisMapItemLocation.X + T And TestX > AirfieldsOnMap(i).ThisMapItemLocation.X - T And TestY < AirfieldsOnMap(i).ThisMapItemLocation.Y + T And TestY > AirfieldsOnMap(i).ThisMapItemLocation.Y - T Then
                    ReturnCol = New CollisionDetectionItem(CollisionDetectionOptions.Airfield, i)
                    ' DetectColAirfield is form-wide state. It is set on any hit and cleared below
                    ' when nothing was hit.
                    DetectColAirfield = True

                End If
            Next
            For i = 0 To AirfieldsOnMap.Count - 1
                For I2 = 0 To AirfieldsOnMap(i).EntryAndExitPoints.Count - 1
                    If TestX < AirfieldsOnMap(i).EntryAndExitPoints(I2).MyPoint.X + T And TestX > AirfieldsOnMap(i).EntryAndExitPoints(I2).MyPoint.X - T And TestY < AirfieldsOnMap(i).EntryAndExitPoints(I2).MyPoint.Y + T And TestY > AirfieldsOnMap(i).EntryAndExitPoints(I2).MyPoint.Y - T Then
                        ReturnCol = New CollisionDetectionItem(CollisionDetectionOptions.AirfieldWpt, i, I2)
                        DetectColAirfield = True
                    End If

                Next
            Next
        End If
        If ReturnCol.WhatItem.Equals(CollisionDetectionOptions.NoCollision) Then
            'No Collision Exists
            DetectColAirfield = False
        End If
        ' CursorControlDetect is called only after DetectColAirfield has its final value for this
        ' test.
        CursorControlDetect()
        Return ReturnCol
    End Function
    Private Sub EnemyUnknownToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub FriendlyUnkownToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub chbWptAndLegData_CheckedChanged(sender As Object, e As EventArgs) Handles chbWptAndLegData.CheckedChanged
        ' The combined waypoint-and-leg details view unticks all eight view radio buttons and
        ' turns on both detail repaint flags. Unticking falls back to the legs view.
        If chbWptAndLegData.Checked = True Then
            RbViewWpt.Checked = False
            RbViewLegs.Checked = False
            WptDetailRbtn.Checked = False
            LegDetailRbtn.Checked = False
            WptAllRbtn.Checked = False
            LegAllRbtn.Checked = False
            WptAllDataRbtn.Checked = False
            LegAllDataRbtn.Checked = False
            GRL.FlightPlanNeedsRepaintWithDetails = True
            GRL.WaypointsNeedRepaintWithDetails = True
        Else
            RbViewLegs.Checked = True
            GRL.FlightPlanNeedsRepaintWithDetails = False
            GRL.WaypointsNeedRepaintWithDetails = False
        End If
        SafelyRefreshMapPbox(True)
    End Sub
    ''' <summary>
    ''' Finds the clicked menu text by AircraftName in AllAirVehicles and places the first match at
    ''' the last right-click point as a FriendlyAir object. With no match nothing is added, but the
    ''' map still repaints.
    ''' </summary>
    Private Sub FriendlyTankerToolStripMenuItem_DropDownItemClicked(sender As Object, e As EventArgs) Handles FriendlyTankerToolStripMenuItem.DropDownItemClicked
        ' The handler declares EventArgs, but DropDownItemClicked passes
        ' ToolStripItemClickedEventArgs. The implicit narrowing therefore succeeds at run time.
        Dim ts As ToolStripItemClickedEventArgs = e
        Dim Searching As Boolean = True
        Dim i As Integer = 0
        ' Searching stops the loop after the first match, so duplicate names still add only one
        ' object.
        While Searching And i <= AllAirVehicles.Count - 1
            If ts.ClickedItem.Text.Equals(AllAirVehicles(i).AircraftName) Then
                Dim ThisNewObject As MapObject = New MapObject(AllAirVehicles(i), RightMouseDownCord, MapObject.TypeOfObjectOne.FriendlyAir)
                MapObjects.Add(ThisNewObject)
                Searching = False
            End If
            i += 1
        End While
        ' The repaint flag is set even when no vehicle matched.
        GRL.MapObjectsNeedsRepaint = True
        SafelyRefreshMapPbox(True)
        UpdateGUIData()
    End Sub
    ''' <summary>
    ''' Same lookup as the friendly tanker handler, but the object is placed as EnemyAir.
    ''' </summary>
    Private Sub EnemyTankerToolStripMenuItem_DropDownItemClicked(sender As Object, e As EventArgs) Handles EnemyTankerToolStripMenuItem.DropDownItemClicked
        Dim ts As ToolStripItemClickedEventArgs = e
        Dim Searching As Boolean = True
        Dim i As Integer = 0
        While Searching And i <= AllAirVehicles.Count - 1
            If ts.ClickedItem.Text.Equals(AllAirVehicles(i).AircraftName) Then
                Dim ThisNewObject As MapObject = New MapObject(AllAirVehicles(i), RightMouseDownCord, MapObject.TypeOfObjectOne.EnemyAir)
                MapObjects.Add(ThisNewObject)
                Searching = False
            End If
            i += 1
        End While
        GRL.MapObjectsNeedsRepaint = True
        SafelyRefreshMapPbox(True)
        UpdateGUIData()
    End Sub

    ''' <summary>
    ''' Placed as FriendlyAir like the tanker. The radar role comes from the vehicle's own
    ''' IsThisARadar flag, which DrawObjectsOnMap reads.
    ''' </summary>
    Private Sub FriendlyRadarToolStripMenuItem_DropDownItemClicked(sender As Object, e As EventArgs) Handles FriendlyRadarToolStripMenuItem.DropDownItemClicked
        Dim ts As ToolStripItemClickedEventArgs = e
        Dim Searching As Boolean = True
        Dim i As Integer = 0
        While Searching And i <= AllAirVehicles.Count - 1
            If ts.ClickedItem.Text.Equals(AllAirVehicles(i).AircraftName) Then
                Dim ThisNewObject As MapObject = New MapObject(AllAirVehicles(i), RightMouseDownCord, MapObject.TypeOfObjectOne.FriendlyAir)
                MapObjects.Add(ThisNewObject)
                Searching = False
            End If
            i += 1
        End While
        GRL.MapObjectsNeedsRepaint = True
        SafelyRefreshMapPbox(True)
        UpdateGUIData()
    End Sub

    ''' <summary>
    ''' Enemy counterpart of the radar handler. The role again comes from the vehicle's flags.
    ''' </summary>
    Private Sub EnemyRadarToolStripMenuItem_DropDownItemClicked(sender As Object, e As EventArgs) Handles EnemyRadarToolStripMenuItem.DropDownItemClicked
        Dim ts As ToolStripItemClickedEventArgs = e
        Dim Searching As Boolean = True
        Dim i As Integer = 0
        While Searching And i <= AllAirVehicles.Count - 1
            If ts.ClickedItem.Text.Equals(AllAirVehicles(i).AircraftName) Then
                Dim ThisNewObject As MapObject = New MapObject(AllAirVehicles(i), RightMouseDownCord, MapObject.TypeOfObjectOne.EnemyAir)
                MapObjects.Add(ThisNewObject)
                Searching = False
            End If
            i += 1
        End While
        GRL.MapObjectsNeedsRepaint = True
        SafelyRefreshMapPbox(True)
        UpdateGUIData()
    End Sub

    ''' <summary>
    ''' Helicopter handler. The IsThisAHeli flag on the vehicle decides how DrawObjectsOnMap labels
    ''' it.
    ''' </summary>
    Private Sub FriendlyHeliToolStripMenuItem_DropDownItemClicked(sender As Object, e As EventArgs) Handles FriendlyHeliToolStripMenuItem.DropDownItemClicked
        Dim ts As ToolStripItemClickedEventArgs = e
        Dim Searching As Boolean = True
        Dim i As Integer = 0
        While Searching And i <= AllAirVehicles.Count - 1
            If ts.ClickedItem.Text.Equals(AllAirVehicles(i).AircraftName) Then
                Dim ThisNewObject As MapObject = New MapObject(AllAirVehicles(i), RightMouseDownCord, MapObject.TypeOfObjectOne.FriendlyAir)
                MapObjects.Add(ThisNewObject)
                Searching = False
            End If
            i += 1
        End While
        GRL.MapObjectsNeedsRepaint = True
        SafelyRefreshMapPbox(True)
        UpdateGUIData()
    End Sub

    ''' <summary>
    ''' Enemy helicopter handler, identical apart from the EnemyAir side.
    ''' </summary>
    Private Sub EnemyHeliToolStripMenuItem_DropDownItemClicked(sender As Object, e As EventArgs) Handles EnemyHeliToolStripMenuItem.DropDownItemClicked
        Dim ts As ToolStripItemClickedEventArgs = e
        Dim Searching As Boolean = True
        Dim i As Integer = 0
        While Searching And i <= AllAirVehicles.Count - 1
            If ts.ClickedItem.Text.Equals(AllAirVehicles(i).AircraftName) Then
                Dim ThisNewObject As MapObject = New MapObject(AllAirVehicles(i), RightMouseDownCord, MapObject.TypeOfObjectOne.EnemyAir)
                MapObjects.Add(ThisNewObject)
                Searching = False
            End If
            i += 1
        End While
        GRL.MapObjectsNeedsRepaint = True
        SafelyRefreshMapPbox(True)
        UpdateGUIData()
    End Sub
    Private Sub CmbMissionPlanDataSelector_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbMissionPlanDataSelector.SelectedIndexChanged
        ' This index picks the one saved plan that DrawMultipleWaypointsOnMap and
        ' DrawMultipleFlightPlansOnMapasLegs label. A SelectedIndex of -1 matches no plan.
        Me.SavedDataSelectedToDisplay = CmbMissionPlanDataSelector.SelectedIndex
        SafelyRefreshMapPbox(True)
    End Sub
    Private Sub SaveMapAndDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveMapAndDataToolStripMenuItem.Click
        ' The flag is set before the overview opens, so the airfield editor and aircraft creator
        ' stay closed while it is true.
        LockWindowsFromOpening = True
        frmOverviewOfData.Show()
        frmOverviewOfData.BringToFront()

    End Sub
    Public Function ListOfDivertLegsToEdit()
        ' The function declares no return type, so callers receive the current plan's live divert
        ' list as Object.
        Return ThisAircraftFP.DivertLegsList
    End Function
    ''' <summary>
    ''' Packs the map image, ruler and sizes into a MapPackage. It then attaches that package, the
    ''' current aircraft plan, the map objects, concepts, waypoints, airfields and pilot roster to
    ''' the mission plan it returns.
    ''' </summary>
    Public Function GetMissionPlanToSave() As MissionFlightPlan
        Dim Pack As New MapPackage
        Dim MasterMissionPlan As MissionFlightPlan = AllMissionflightplans

        ' Airfields are stored twice, in the package and in ListOfAirfields.
        ' FinalizeLoadOfPlanAndOrMap restores them from ListOfAirfields.
        Pack.AirfieldsList = AirfieldsOnMap
        Pack.MapsSetRuler = CurrentRuler
        ' MapLoadedCopyBMP is used rather than MapPbox.Image, so saving while the blank view is on
        ' still stores the real map.
        Pack.MapinPackage = MapLoadedCopyBMP
        Pack.TheMapsOriginalX = MapOriginalWidth
        Pack.TheMapsOriginalY = MapOriginalHeight
        ' The saved size is the picture box's current size, while the original size is the image's
        ' base size. The load restores both.
        Pack.TheMapsSavedX = MapPbox.Width
        Pack.TheMapsSavedY = MapPbox.Height
        MasterMissionPlan.ThisAircraftFP = ThisAircraftFP
        MasterMissionPlan.MapPackageIncluded = Pack
        MasterMissionPlan.ListOfMapObjects = Me.MapObjects
        MasterMissionPlan.ListOfMapConcepts = Me.MapConcepts
        MasterMissionPlan.ListOfMapWaypoints = Me.MapWaypoints
        MasterMissionPlan.ListOfAirfields = AirfieldsOnMap
        MasterMissionPlan.PilotRosterAtSave = ListOfAvailablePilots
        Return MasterMissionPlan
    End Function
    ''' <summary>
    ''' Serializes the given plan with BinaryFormatter into the file picked in the save dialog. A
    ''' cancelled dialog leaves FileName empty, so nothing is written. Any error shows the full
    ''' exception text.
    ''' </summary>
    Public Sub SavingMapPackageToDisk(ByVal Pack As MissionFlightPlan)        'To DISK NOTTTT MEMORY.
        'Create new Save File dialog.
        Dim SaveFileDialog1 As New SaveFileDialog
        Dim fs As Stream = Nothing
        Dim bf As New BinaryFormatter
        Dim ms As New MemoryStream
        SaveFileDialog1.Title = "Save File"
        SaveFileDialog1.InitialDirectory = DG.SavedPackagesFullpath

        SaveFileDialog1.Filter = "spm files (*.spm)|*.spm|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True

        'Shows the dialog box itself.
        SaveFileDialog1.ShowDialog()
        ' The dialog has already been shown when this check runs. While a plan is being edited,
        ' the chosen file name is ignored and only the message appears.
        If isEditingAPlan = False Then
            If Not SaveFileDialog1.FileName = "" Then
                Try
                    ' FileMode.Create overwrites an existing file of the same name.
                    fs = New FileStream(SaveFileDialog1.FileName, FileMode.Create)
                    bf.Serialize(fs, Pack) 'Serialize
                    fs.Close()
                Catch ex As Exception                               'on error
                    ' The stream is closed on failure only if it was opened.
                    If Not IsNothing(fs) Then fs.Close()
                    MsgBox(ex.ToString)                                           'on error, error message
                End Try

            End If
        Else
            MsgBox("Can't save while editing plan")
        End If

    End Sub
    ''' <summary>
    ''' Deserializes the chosen file into AllMissionflightplans, then applies it through
    ''' FinalizeLoadOfPlanAndOrMap. If anything throws, AllMissionflightplans is not reassigned and
    ''' nothing is finalized.
    ''' </summary>
    Public Sub LoadingMapPackageFromDisk(ByVal WithPlansAndRoster As Boolean)
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim fs As Stream = Nothing
        Dim bf As New BinaryFormatter
        Dim ms As New MemoryStream
        Dim ItLoads As Boolean = True
        ' The binder is set before Deserialize, so type names in the file are resolved through
        ' SavedFileBinder.
        bf.Binder = New ClsRequiredClasses.SavedFileBinder
        OpenFileDialog1.Title = "Open File"
        OpenFileDialog1.InitialDirectory = DG.SavedPackagesFullpath

        OpenFileDialog1.Filter = "spm files (*.spm)|*.spm|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True

        'Shows the dialog box itself.
        OpenFileDialog1.ShowDialog()
        If Not OpenFileDialog1.FileName.Equals("") Then

            Try
                ' FileMode.Open throws if the file is missing, and the Catch below handles it.
                fs = New FileStream(OpenFileDialog1.FileName, FileMode.Open)

                AllMissionflightplans = bf.Deserialize(fs)
                fs.Close()

            Catch ex As Exception
                If Not IsNothing(fs) Then fs.Close()
                MsgBox(ex.ToString & "Could not load File")
                ItLoads = False
            End Try
            If ItLoads Then
                FinalizeLoadOfPlanAndOrMap(WithPlansAndRoster)
                ' The window title shows the program name and the full path of the loaded file.
                Me.Text = DG.Name & " " & OpenFileDialog1.FileName
            End If
        End If
    End Sub
    ''' <summary>
    ''' WithPlansAndRoster has no declared type. True keeps the file's plans, briefing and pilot
    ''' roster. False keeps only the map side: plans and briefing are cleared and a fresh NewPlan
    ''' aircraft plan replaces the loaded one.
    ''' </summary>
    Public Sub FinalizeLoadOfPlanAndOrMap(ByVal WithPlansAndRoster)
        ' Only the full load takes the file's roster; the map-only load keeps the running one.
        If WithPlansAndRoster Then ListOfAvailablePilots = AllMissionflightplans.PilotRosterAtSave
        ' A file without an aircraft plan leaves the current one in place.
        If Not IsNothing(AllMissionflightplans.ThisAircraftFP) Then
            ThisAircraftFP = AllMissionflightplans.ThisAircraftFP
        End If
        If Not WithPlansAndRoster Then
            AllMissionflightplans.ListOfAllPlans = New List(Of AircraftFlightplan)
            AllMissionflightplans.MissionBriefingText = ""
            ThisAircraftFP = New AircraftFlightplan("NewPlan") ' < - purges the last loaded plan.
        End If
        ' These are taken by reference. The mission plan's object, concept and waypoint lists are
        ' replaced with empty ones at the end, so the loaded lists then sit in these form fields.
        MapObjects = AllMissionflightplans.ListOfMapObjects
        AirfieldsOnMap = AllMissionflightplans.ListOfAirfields
        MapConcepts = AllMissionflightplans.ListOfMapConcepts
        MapWaypoints = AllMissionflightplans.ListOfMapWaypoints
        CurrentRuler = AllMissionflightplans.MapPackageIncluded.MapsSetRuler

        MapPbox.Image = AllMissionflightplans.MapPackageIncluded.MapinPackage
        ' The box gets the saved, possibly zoomed size, and StretchImage scales the image to fill
        ' it.
        MapPbox.Width = AllMissionflightplans.MapPackageIncluded.TheMapsSavedX
        MapPbox.Height = AllMissionflightplans.MapPackageIncluded.TheMapsSavedY
        MapPbox.SizeMode = PictureBoxSizeMode.StretchImage
        MapOriginalWidth = AllMissionflightplans.MapPackageIncluded.TheMapsOriginalX
        MapOriginalHeight = AllMissionflightplans.MapPackageIncluded.TheMapsOriginalY
        isMapLoaded = True
        ' myGraphics is recreated for the resized box. The draw methods paint through it.
        myGraphics = MapPbox.CreateGraphics
        PopulateCmbMissionPlanDataSelector()
        ' A zero original width skips the blank bitmap, because Bitmap throws on a zero size.
        ' BlankMapBMP then keeps its earlier value.
        If Not MapOriginalWidth.Equals(0) Then
            ' The blank bitmap matches the original map size. For example, a 1000 by 800 map gives
            ' a white 1000 by 800 bitmap in 32-bit premultiplied ARGB.
            BlankMapBMP = New Bitmap(MapOriginalWidth, MapOriginalHeight, Imaging.PixelFormat.Format32bppPArgb)
            Dim Cleaner As Graphics = Drawing.Graphics.FromImage(BlankMapBMP)
            Dim cc As Color = Color.White
            Cleaner.Clear(cc)
            Cleaner.Dispose()
            GC.Collect()
        End If
        ' This is the image that the visibility toggle restores and that GetMissionPlanToSave
        ' packs.
        Me.MapLoadedCopyBMP = MapPbox.Image
        GRL.MapObjectsNeedsRepaint = True
        ' The map first takes the paint that its new size asks for (Mono paints it late), so it
        ' does not paint over what is drawn next.
        Application.DoEvents()
        SafelyRefreshMapPbox(True)
        UpdateGUIData()
        CompleteRequestReadyMode(CurrentDisplayMode.LookingAtGroundFacts, CurrentGroundMode.lookingatmaminstallations)
        ' The mission plan's lists are emptied only after the repaint, GUI update and mode change.
        AllMissionflightplans.ListOfMapObjects = New List(Of MapObject)
        AllMissionflightplans.ListOfMapConcepts = New List(Of MapConcept)
        AllMissionflightplans.ListOfMapWaypoints = New List(Of MapWaypoint)

    End Sub
End Class
