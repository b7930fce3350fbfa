Imports System.Math
Partial Public Class frmMainMap
    Inherits System.Windows.Forms.Form


    Private Sub MapPbox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MapPbox.MouseUp
        ' Control.MousePosition is in screen coordinates. PointToClient puts it in MapPbox
        ' coordinates, the same space as the ruler start point.
        LeftMouseUp = MapPbox.PointToClient(Control.MousePosition)

        ' A release that ends a waypoint drag only clears the drag flags below.
        If Not DraggingWptPlans Then
            'we are not dragging a point, we have just clicked to create a new waypoint

            If e.Button.Equals(MouseButtons.Left) Then
                IsMouseLeftDragging = False
                If isinRulerMode Then
                    ThisRulerLeg.EndPoint = LeftMouseUp 'No need to convert the actual MousePosition to X-Y Origin we will do this when we draw to map.
                    If ThisRulerLeg.ValidLeg Then 'This is a complete leg
                        DrawRulerOnMap()  'The lines Length has been shortened enough that we have it then we draw.
                        SafelyRefreshMapPbox(True)
                    End If
                End If
            End If

            ' The offer to turn the ruler into the first leg appears only while the plan holds no
            ' legs and no waypoints. This check runs for any mouse button.
            If ThisRulerLeg.ValidLeg And ThisAircraftFP.LegsList.Count = 0 And isinFlightPlanMode And ThisAircraftFP.WaypointsList.Count.Equals(0) Then
                RightClickContextMenu.Items(0).Text = "Add This Ruler as the first Leg of plan"
                RightClickContextMenu.Items(0).Enabled = True
            End If
        End If
        ' Both flags are cleared on every release, whichever branch ran above.
        DraggingWptPlans = False
        IsMouseLeftDragging = False
        ' This runs on every button release, including the end of a drag, so moved waypoints are
        ' rebound to whatever airfield they now cover.
        CheckForTakeOffAndLandingCollisionOnWpt()


    End Sub
    ''' <summary>
    ''' Re-derives each waypoint's airfield binding from where it sits now, so a take-off or landing
    ''' waypoint dragged off an airfield loses its binding. Per waypoint only one collision result
    ''' is taken, so at most one of the blocks for its task applies.
    ''' </summary>
    Public Sub CheckForTakeOffAndLandingCollisionOnWpt()
        Dim ThisCollisionItem As CollisionDetectionItem
        ' With an empty waypoint list nothing is touched.
        If ThisAircraftFP.WaypointsList.Count > 0 Then

            For I = 0 To ThisAircraftFP.WaypointsList.Count - 1
                ThisCollisionItem = DetectAirfieldCollisionsFromDivert(ThisAircraftFP.WaypointsList(I).MyPoint)

                If ThisAircraftFP.WaypointsList(I).MyTask.Equals(ClsRequiredClasses.TaskType.TakeOff) Then
                    If ThisCollisionItem.WhatItem.Equals(CollisionDetectionOptions.NoCollision) Then
                        ThisAircraftFP.WaypointsList(I).TakeOffFrom = 0
                        ThisAircraftFP.WaypointsList(I).TakeOffFromWPT = 0

                        ThisAircraftFP.WaypointsList(I).IAmTakingOffFromWpt = False
                        ThisAircraftFP.WaypointsList(I).AmITakingOffFromAirfield = False
                    End If
                End If

                If ThisAircraftFP.WaypointsList(I).MyTask.Equals(ClsRequiredClasses.TaskType.Land) Or ThisAircraftFP.WaypointsList(I).MyTask.Equals(ClsRequiredClasses.TaskType.RearmAndOrRefuel) Then
                    If ThisCollisionItem.WhatItem.Equals(CollisionDetectionOptions.NoCollision) Then
                        ThisAircraftFP.WaypointsList(I).LandAt = ThisCollisionItem.WhereIsIt
                        ThisAircraftFP.WaypointsList(I).AmILandingAtAirfield = False
                        ThisAircraftFP.WaypointsList(I).IAmLandingAtWpt = False
                    End If
                End If
                ' Fixes detection of waypoints that have moved outside of the airfield collision ,Currently rate taken off at moved WPT is detected and removed.
                If ThisAircraftFP.WaypointsList(I).MyTask.Equals(ClsRequiredClasses.TaskType.Land) Or ThisAircraftFP.WaypointsList(I).MyTask.Equals(ClsRequiredClasses.TaskType.RearmAndOrRefuel) Then
                    If ThisCollisionItem.WhatItem.Equals(CollisionDetectionOptions.Airfield) Then
                        ThisAircraftFP.WaypointsList(I).LandAt = ThisCollisionItem.WhereIsIt
                        ThisAircraftFP.WaypointsList(I).AmILandingAtAirfield = True
                        ThisAircraftFP.WaypointsList(I).IAmLandingAtWpt = False
                    End If
                    If ThisCollisionItem.WhatItem.Equals(CollisionDetectionOptions.AirfieldWpt) Then
                        ThisAircraftFP.WaypointsList(I).LandAt = ThisCollisionItem.WhereIsIt
                        ThisAircraftFP.WaypointsList(I).LandAtWPT = ThisCollisionItem.EntryAndExitList
                        ThisAircraftFP.WaypointsList(I).AmILandingAtAirfield = True
                        ThisAircraftFP.WaypointsList(I).IAmLandingAtWpt = True

                    End If
                End If

                If ThisAircraftFP.WaypointsList(I).MyTask.Equals(ClsRequiredClasses.TaskType.TakeOff) Then
                    If ThisCollisionItem.WhatItem.Equals(CollisionDetectionOptions.Airfield) Then

                        ThisAircraftFP.WaypointsList(I).TakeOffFrom = ThisCollisionItem.WhereIsIt
                        ThisAircraftFP.WaypointsList(I).AmITakingOffFromAirfield = True
                        ThisAircraftFP.WaypointsList(I).IAmTakingOffFromWpt = False
                    End If
                    If ThisCollisionItem.WhatItem.Equals(CollisionDetectionOptions.AirfieldWpt) Then
                        ThisAircraftFP.WaypointsList(I).TakeOffFrom = ThisCollisionItem.WhereIsIt
                        ThisAircraftFP.WaypointsList(I).TakeOffFromWPT = ThisCollisionItem.EntryAndExitList
                        ThisAircraftFP.WaypointsList(I).AmITakingOffFromAirfield = True
                        ThisAircraftFP.WaypointsList(I).IAmTakingOffFromWpt = True

                    End If
                End If
            Next
        End If

    End Sub
    Private Sub MapPbox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MapPbox.MouseMove
        If Not DraggingWptPlans Then

            If Not isinCreateAirfieldsMode Then
                ' Outside airfield mode, every move refreshes both collision results, so a right
                ' click acts on whatever was under the cursor at the last move.
                MouseCollision = DetectCollisions(MapPbox.PointToClient(Control.MousePosition))
                RightMouseAirfieldCollision = DetectAirFieldCollisionsOpenPlates(MapPbox.PointToClient(Control.MousePosition))
            Else    'This is used to show if you right click on an airfield that if you give the ac a divert command its going to be diverted to that airfield
                ' In airfield mode only the divert target is tracked, and MouseCollision keeps its
                ' previous value.
                DivertToNearAirfieldCollision = DetectAirFieldCollisions(MapPbox.PointToClient(Control.MousePosition))
            End If
            'Detect the mouse moving with the left mouse button down.
            If IsMouseLeftDragging And e.Button.Equals(MouseButtons.Left) And isinRulerMode Then
                ' We are currently creating a ruler measurement. These won't be saved to flightplans, they can be saved to
                ' ShotgunPinboard so a user can come back to them later, once saved they will be considered map concepts kept separately from the flightplan
                MousePosCord = MapPbox.PointToClient(Control.MousePosition)
                ThisRulerLeg.EndPoint = MousePosCord 'No need to convert the actual MousePosition to X-Y Origin we will do this when we draw to map.
                ' The returned leg is stored back, so the Distance and Bearing drawn next reflect
                ' the new end point.
                ThisRulerLeg = CalculateRulerDistanceAndBearing(ThisRulerLeg) 'Each time the mouse is moved update the Ruler Length in miles.
                ' DrawRulerOnMap must run before the refresh because it sets
                ' GRL.RulerNeedsRepaint. The refresh below clears the picture box and redraws the
                ' ruler only because of that flag.
                DrawRulerOnMap()  'Unlike the FlightLegs when creating a Ruler measurement we are constantly updating while the leftmousebutton is down.
                SafelyRefreshMapPbox(True)

            End If

        Else ' // We are currently dragging a waypoint, update new points while moving.
            ' While dragging, no collision detection runs; only the dragged items are updated.
            DraggingItemsOnMap()
        End If


    End Sub
    Private Sub CursorControlDetect()
        ' <summary>
        ' <br>Sets the cursor to different modes to reduce database calls, for now this Sub is limited</br>
        ' <br> to only detecting images that need the cross cursor, calling this every mouse movement</br>
        ' <br> drastically reduces performance and will eventually lead to application crashes with large databases.</br>
        ' </summary>
        If DetectColPlan Or DetectColAirfield Then
            MapPbox.Cursor = Cursors.Cross
        Else
            MapPbox.Cursor = Cursors.Default
            ToolTip1.RemoveAll()
        End If

    End Sub
    ''' <summary>
    ''' RightMouseAirfieldCollision comes from the last mouse move. WhereIsIt must be a valid index
    ''' into AirfieldsOnMap when this is called.
    ''' </summary>
    Public Function ViewKneeboard() As List(Of String)
        'Returns a list of strings to be used by the KB_Viewer to show details of the Airfield.
        Return AirfieldsOnMap(RightMouseAirfieldCollision.WhereIsIt).AirfieldPlates
        'When you move the mouse there was a detected collision event. When the detect collision event has been called it populates a list DetectCollisionItems
        'DetectCollisionItems is a list of "CollisionDetectionItem" CollisionDetectionItem = What type of object collided with mouse, Where is it "An index for the list object, when clicked we know which object it is"
    End Function
    Public Sub AddWaypointContextMenuClick(ByVal p As Point)
        ' <summary>
        ' <br>Overload method from previous, allowing the ability to add the same waypoint twice.</br>
        ' </summary>
        ' <remarks>From the context menu and on the toolbar</remarks>
        Dim AirfieldCollision As CollisionDetectionItem = DetectAirfieldCollisionsFromDivert(RightMouseDownCord)

        ' A last point of (-1, -1) means nothing has been added yet. The first waypoint becomes a
        ' TakeOff named "Init", and no leg is created for it.
        If ThisAircraftFP.LastWaypointAsPointAdded.X.Equals(-1) And ThisAircraftFP.LastWaypointAsPointAdded.Y.Equals(-1) Then
            ' Code here to add a takeoff initiaL Waypoint
            Dim ThisLeg As ClsRequiredClasses.Waypoint = New ClsRequiredClasses.Waypoint(p, 0, "Init")
            ' X and Y are the legs on either side of a waypoint. The first waypoint gets (0,0);
            ' each next one takes the previous Y as X, giving (0,1), then (1,2), then (2,3).
            ThisLeg.What2LegsDoIAppearIn = New Point(0, 0)
            ThisLeg.MyTask = ClsRequiredClasses.TaskType.TakeOff
            ThisAircraftFP.WaypointsList.Add(ThisLeg)
            If AirfieldCollision.WhatItem.Equals(CollisionDetectionOptions.Airfield) Then
                ThisAircraftFP.WaypointsList(0).TakeOffFrom = AirfieldCollision.WhereIsIt
                ThisAircraftFP.WaypointsList(0).AmITakingOffFromAirfield = True
                ThisAircraftFP.WaypointsList(0).IAmTakingOffFromWpt = False

            End If

            If AirfieldCollision.WhatItem.Equals(CollisionDetectionOptions.AirfieldWpt) Then

                ThisAircraftFP.WaypointsList(0).TakeOffFrom = AirfieldCollision.WhereIsIt
                ThisAircraftFP.WaypointsList(0).TakeOffFromWPT = AirfieldCollision.EntryAndExitList
                ThisAircraftFP.WaypointsList(0).AmITakingOffFromAirfield = True

                ThisAircraftFP.WaypointsList(0).IAmTakingOffFromWpt = True

            End If
        Else
            ' Code here to add subsequent waypoints.
            Dim WptToAdd As ClsRequiredClasses.Waypoint = New ClsRequiredClasses.Waypoint(p, 0, CStr(ThisAircraftFP.WaypointsList.Count + 1))

            Dim ThisLeg As ClsRequiredClasses.FlightLeg = New ClsRequiredClasses.FlightLeg
            ' The new leg is measured from the last added point to p.
            CalculateDistanceAndBearingMovingWaypoints(ThisLeg, ThisAircraftFP.LastWaypointAsPointAdded, p)

            Dim Counter As Integer = ThisAircraftFP.WaypointsList(ThisAircraftFP.WaypointsList.Count - 1).What2LegsDoIAppearIn.Y
            WptToAdd.What2LegsDoIAppearIn = New Point(Counter, Counter + 1)
            ThisAircraftFP.WaypointsList.Add(WptToAdd)
            ThisAircraftFP.LegsList.Add(ThisLeg)

        End If

        ThisAircraftFP.WaypointJustAdded()
        UpdateGUIData()
        SafelyRefreshMapPbox(True)
    End Sub

    'This Overloaded function is for defining a Divert waypoint object. The GapWaypoint is technically treated like a takoff waypoint 
    'This prevents the creation of a Ruler leg from and divert waypoint. The divert waypoint is to the bottom left of the previous leg endpoint
    'This is a visual cue to the user that flight duration and distance are not valid when calculating the overall distance.
    Public Sub AddWaypointContextMenuClick(ByVal p As Point, ByVal GapLeg As Boolean)

        Dim Counter As Integer
        Dim WptToAdd As ClsRequiredClasses.Waypoint = New ClsRequiredClasses.Waypoint(p, 0, CStr(ThisAircraftFP.WaypointsList.Count + 1))
        ' No distance or bearing is calculated for this leg. isAGapLeg marks it instead.
        Dim ThisLeg As ClsRequiredClasses.FlightLeg = New ClsRequiredClasses.FlightLeg
        Counter = ThisAircraftFP.WaypointsList(ThisAircraftFP.WaypointsList.Count - 1).What2LegsDoIAppearIn.Y
        WptToAdd.MyTask = ClsRequiredClasses.TaskType.TakeOff
        ThisLeg.isAGapLeg = True
        WptToAdd.What2LegsDoIAppearIn = New Point(Counter, Counter + 1)
        ThisAircraftFP.WaypointsList.Add(WptToAdd)
        ThisAircraftFP.LegsList.Add(ThisLeg)
        ' The collision test runs at the new waypoint's own point, after it has been added to the
        ' list.
        Dim AirfieldCollision As CollisionDetectionItem = DetectAirfieldCollisionsFromDivert(WptToAdd.MyPoint)
        If AirfieldCollision.WhatItem.Equals(CollisionDetectionOptions.Airfield) Then
            WptToAdd.TakeOffFrom = AirfieldCollision.WhereIsIt
            WptToAdd.AmITakingOffFromAirfield = True
            WptToAdd.IAmTakingOffFromWpt = False
        End If

        If AirfieldCollision.WhatItem.Equals(CollisionDetectionOptions.AirfieldWpt) Then

            WptToAdd.TakeOffFrom = AirfieldCollision.WhereIsIt
            WptToAdd.TakeOffFromWPT = AirfieldCollision.EntryAndExitList
            WptToAdd.AmITakingOffFromAirfield = True
            WptToAdd.IAmTakingOffFromWpt = True
        End If
        ThisAircraftFP.WaypointJustAdded()

        UpdateGUIData()
        SafelyRefreshMapPbox(True)
    End Sub
    Private Sub AddMapPOIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddMapPOIToolStripMenuItem.Click
        ' The waypoint box opens only while the concept box is hidden, so at most one text input
        ' shows at a time.
        If txbMapConcept.Visible.Equals(False) Then
            MapWaypointTextbox.Location = RightMouseDownCord
            'The Right click location is passed to the textbox as an initiation point for the textbox to appear.
            MapWaypointTextbox.Visible = True
            MapWaypointTextbox.Enabled = True
            MapWaypointTextbox.BringToFront()
        End If
    End Sub
    Public Sub DrawRulerOnMap()
        If ThisRulerLeg.ValidLeg Then
            CalculateRulerDistanceAndBearing(ThisRulerLeg)

            ' The outline pen is drawn first and the ruler pen over it, so the line keeps a border
            ' against the map.
            myGraphics.DrawLine(DefaultOutlinePen, ThisRulerLeg.StartPoint, ThisRulerLeg.EndPoint)

            myGraphics.DrawLine(DefaultRulerPen, ThisRulerLeg.StartPoint, ThisRulerLeg.EndPoint)
            Dim RulerValuePoint As Point = ThisRulerLeg.EndPoint
            ' The labels stack above the end point. For an end point of (100,200), the distance
            ' goes at (100,180) and the bearing at (100,160).
            RulerValuePoint.Y -= 20
            myGraphics.DrawString((CStr(ThisRulerLeg.Distance) & "Nm "), DefaultDetailsFont, DefaultNMBrush, RulerValuePoint) 'Writes the information about the leg next to the waypoint
            RulerValuePoint.Y -= 20

            myGraphics.DrawString((CStr(ThisRulerLeg.Bearing) & "°"), DefaultDetailsFont, DefaultBearingBrush, RulerValuePoint) 'Writes the information about the leg next to the waypoint

            ' Setting this flag makes the next SafelyRefreshMapPbox redraw the ruler after it
            ' clears the map.
            GRL.RulerNeedsRepaint = True
            ThisRulerLeg.isRulerPaintedOnMap = True
        End If


    End Sub
    ''' <summary>
    ''' CallFrom names the requester: 0 is start or cancel, 3 is the ruler handler and 4 is the
    ''' flight plan handler. Intent 1 activates and 2 deactivates. The 3 and 4 paths here never call
    ''' back into the ruler or flight plan handlers, which is what ends the chain of calls between
    ''' the three mode handlers.
    ''' </summary>
    Public Sub CompleteRequestReadyMode(ByVal CallFrom As Integer, ByVal intent As Integer)
        If CallFrom.Equals(0) Then
            If intent.Equals(1) Then
                ' This is the begining of the phrase. do nothing.  CallFrom = 0 and the intent '= 1 Begining of application and also Cancel MOde
                ' We need to decide which other modes need to go from Ready to Enabled aka green.
                RightClickContextMenu.Items(0).Enabled = False
                EditRulerToolStripMenuItem.Enabled = True
                ContactToolStripMenuItem.Enabled = True
                StartFlightPlanBtn.Enabled = True
                UseRulerBtn.Enabled = True
                ContactToolStripMenuItem.Enabled = False
                ' Both modes are switched off. Each of those handlers then finds both modes off
                ' and calls back here with CallFrom 3 or 4, which only sets Ready state and
                ' returns.
                CompleteRequestRulerMode(2, 2)
                CompleteRequestFlightPlanMode(2, 2)

                lblMode.Text = MODEStringReady
                isinReadyMode = True

                ZoominBtn.Enabled = True
                ZoomOutBtn.Enabled = True
                AddMapPOIToolStripMenuItem.Enabled = True
                AddMapNotesToolStripMenuItem.Enabled = True
            End If

            If intent.Equals(2) Then
                ' We are Deactivating the Ready mode, CallFrom = the start when the application loads and the intent = 2 to Decativate = Canceling
                StartFlightPlanBtn.Enabled = False
                UseRulerBtn.Enabled = False
                lblMode.Text = MODEStringInit
                RightClickContextMenu.Items(0).Text = "Ready Mode"
                RightClickContextMenu.Items(0).Enabled = False
                EditRulerToolStripMenuItem.Enabled = False
                ContactToolStripMenuItem.Enabled = False

                DeleteLastWaypointToolStripMenuItem.Enabled = False

                ZoominBtn.Enabled = False
                ZoomOutBtn.Enabled = False

                ' The ruler flag is cleared before refreshing, so the refresh drops the ruler.
                ' With no legs, no refresh is made here.
                If ThisAircraftFP.LegsList.Count > 0 Then
                    GRL.RulerNeedsRepaint = False
                    SafelyRefreshMapPbox(True)
                End If
                CompleteRequestRulerMode(2, 2)
                CompleteRequestFlightPlanMode(2, 2)
            End If
        End If

        ' This block only sets Ready state and never calls the other mode handlers.
        If CallFrom.Equals(3) Or CallFrom.Equals(4) And intent.Equals(1) Then
            'We are calling do not disturb CallFrom and Intent set to activate.
            RightClickContextMenu.Items(0).Text = "Ready Mode"
            RightClickContextMenu.Items(0).Enabled = False
            EditRulerToolStripMenuItem.Enabled = False
            ContactToolStripMenuItem.Enabled = True
            If ThisAircraftFP.LegsList.Count > 0 Then
                GRL.RulerNeedsRepaint = False
                SafelyRefreshMapPbox(True)
            End If
            lblMode.Text = MODEStringReady
            isinReadyMode = True

        End If
        UpdateGUIData()
    End Sub
    Public Sub CompleteRequestRulerMode(ByVal CallFrom As Integer, ByVal intent As Integer)
        'We are turning off the ruler measuring mode
        If CallFrom.Equals(1) Then  ' We want to turn on or off measure tool. Called from (1) Selecting the "Measure" Tool.
            If intent.Equals(3) Then      ' Called from "1" Measure Tool, the intent = 3 which makes us think "1" wants to "toggle" this mode on/off
                ' Intent 3 toggles on the current isinRulerMode.
                If isinRulerMode Then   ' We are currently in ruler mode and want to exit
                    EditRulerToolStripMenuItem.Enabled = False
                    UseRulerBtn.ForeColor = Color.DarkRed
                    isinRulerMode = False
                    CompleteRequestReadyMode(3, 1)  ' The Ruler mode has ended. Mode is turned off. "3" is calling and it signifies that the other button click is done. "1" say other button is "Ready mode" and "1" says "Activate it"
                Else        ' If we are currently not in Ruler Measure mode we want to turn it on.
                    '    EditRulerToolStripMenuItem.Enabled = True means that it should be a menu option to delete or edit all the rulers created by the user.
                    EditRulerToolStripMenuItem.Enabled = True
                    RightClickContextMenu.Items(0).Text = "Ruler Mode"
                    lblMode.Text = MODEStringRulerMode
                    UseRulerBtn.ForeColor = Color.Green
                    isinRulerMode = True
                    ' Turning the ruler on switches flight plan mode off through (3, 2), which
                    ' only clears its flag. The Ready check there sees the ruler on and does
                    ' nothing.
                    CompleteRequestFlightPlanMode(3, 2)  ' To ensure there is a Ready mode we automatically exit to ready mode each time.
                End If
            End If
            If intent.Equals(1) Then
                EditRulerToolStripMenuItem.Enabled = True
                RightClickContextMenu.Items(0).Text = "Ruler Mode"
                lblMode.Text = MODEStringRulerMode
                UseRulerBtn.ForeColor = Color.Green
                isinRulerMode = True
                CompleteRequestFlightPlanMode(3, 2)
            End If
            If intent.Equals(2) Then
                EditRulerToolStripMenuItem.Enabled = False
                UseRulerBtn.ForeColor = Color.DarkRed
                isinRulerMode = False
            End If
        End If
        'We are canceling the ruler mode
        If CallFrom.Equals(4) AndAlso intent.Equals(2) Then
            EditRulerToolStripMenuItem.Enabled = False
            UseRulerBtn.ForeColor = Color.DarkRed
            isinRulerMode = False
        End If
        If CallFrom.Equals(2) AndAlso intent.Equals(2) Then
            EditRulerToolStripMenuItem.Enabled = False
            UseRulerBtn.ForeColor = Color.DarkRed
            isinRulerMode = False
        End If

        ' After any ruler change, if neither mode is left on, Ready mode is activated.
        If Not isinRulerMode And Not isinFlightPlanMode Then
            CompleteRequestReadyMode(3, 1) 'We automatically exit to Ready mode if both Ruler mode and Flightplan Mode are exited.
        End If
        UpdateGUIData()
    End Sub
    Public Sub CompleteRequestFlightPlanMode(ByVal CallFrom As Integer, ByVal intent As Integer)
        ' We want to start creating a flightplanpoint "CallFrom = 1"
        If CallFrom.Equals(1) Then
            If intent.Equals(3) Then
                'Begining of the phrase
                If isinFlightPlanMode Then
                    'EXITING THE CURRENT MODE
                    If isMapLoaded Then
                        StartFlightPlanBtn.ForeColor = Color.DarkRed
                        DeleteLastWaypointToolStripMenuItem.Enabled = False
                        isinFlightPlanMode = False
                        CompleteRequestReadyMode(4, 1) ' Back to Ready Mode "Activate it"
                    End If
                Else
                    'ENTERING THE MODE
                    RightClickContextMenu.Items(0).Enabled = True
                    RightClickContextMenu.Items(0).Text = "Add Next Waypoint"
                    lblMode.Text = MODEStringFlightPlanMode
                    StartFlightPlanBtn.ForeColor = Color.Green
                    RightClickContextMenu.Items(1).Enabled = False

                    DeleteLastWaypointToolStripMenuItem.Enabled = True
                    If ThisAircraftFP.LegsList.Count > 0 Then
                        GRL.RulerNeedsRepaint = False
                        SafelyRefreshMapPbox(True)
                    End If

                    ' This must be True before CompleteRequestRulerMode(4, 2) runs. Otherwise that
                    ' call sees both modes off, calls CompleteRequestReadyMode(3, 1) and
                    ' overwrites lblMode with the Ready text set above.
                    isinFlightPlanMode = True ' Put before ruler mode.
                    CompleteRequestRulerMode(4, 2)
                End If
            End If
            If intent.Equals(1) Then
                RightClickContextMenu.Items(0).Enabled = True
                DeleteLastWaypointToolStripMenuItem.Enabled = True
                RightClickContextMenu.Items(0).Text = "Add Next Waypoint"
                lblMode.Text = MODEStringFlightPlanMode
                StartFlightPlanBtn.ForeColor = Color.Green
                RightClickContextMenu.Items(1).Enabled = False
                isinFlightPlanMode = True
                CompleteRequestRulerMode(4, 2)
            End If
            If intent.Equals(2) Then
                RightClickContextMenu.Items(0).Enabled = False
                StartFlightPlanBtn.ForeColor = Color.DarkRed
                isinFlightPlanMode = False
                CompleteRequestReadyMode(4, 1)
            End If
        End If

        If CallFrom.Equals(3) AndAlso intent.Equals(2) Then
            StartFlightPlanBtn.ForeColor = Color.DarkRed
            isinFlightPlanMode = False
        End If
        If CallFrom.Equals(2) AndAlso intent.Equals(2) Then
            StartFlightPlanBtn.ForeColor = Color.DarkRed
            isinFlightPlanMode = False
        End If
        ' After any flight plan change, if neither mode is left on, Ready mode is activated.
        If Not isinRulerMode And Not isinFlightPlanMode Then
            CompleteRequestReadyMode(4, 1) 'We automatically exit to Ready mode if both Ruler mode and Flightplan Mode are exited.
        End If
        UpdateGUIData()
    End Sub
    Public Sub CompleteRequestCreateAirfieldsMode(ByVal CallFrom As Integer, ByVal intent As Integer)
        'We are turning off the Create Airfields Mode
        If isinCreateAirfieldsMode Then 'We are in the create airfields mode so we want to turn it off as this is a toggle button.
            ' Both branches first reset to Ready mode, switching ruler and flight plan modes off
            ' before the airfield flags change.
            CompleteRequestReadyMode(0, 1)
            AddCreateMapAirfieldsToolStripMenuItem.ForeColor = Color.Black
            CreateToolStripMenuItem.Text = "Create Airfields Mode"
            isinCreateAirfieldsMode = False
            CreateToolStripMenuItem.ForeColor = Color.Black
            ' True restores the normal context menu and controls. False, below, swaps in the
            ' airfield edit menu and disables them.
            DisableAllForAirfieldCreate(True)
            GRL.CreatingAirfieldsMode = False
            UpdateGUIData()
        Else
            CompleteRequestReadyMode(0, 1)

            isinCreateAirfieldsMode = True
            lblMode.Text = MODEStringCreateAirfields
            AddCreateMapAirfieldsToolStripMenuItem.ForeColor = Color.Red
            CreateToolStripMenuItem.Text = "Done"
            CreateToolStripMenuItem.ForeColor = Color.Red
            DisableAllForAirfieldCreate(False)
            GRL.CreatingAirfieldsMode = True
        End If
        SafelyRefreshMapPbox(True)

    End Sub
    ''' <summary>
    ''' Every mode handler ends here. In airfield mode only the divert and marker items are updated,
    ''' and the plan recalculation at the end is skipped.
    ''' </summary>
    Public Sub UpdateGUIData()
        'If there are AddDivertToLegToolStripMenuItem &RemoveDivertFromLegToolStripMenuItem free to use. and At least one leg is not diverted then both are enabled
        'If all legs have a Divert, or there are no unused Divert names both toolstripmenu items are disabled.
        'When we are about to add a divert to a leg we count the unused divertname if there are no more unused names we disable the additem.
        'If we have at least one Divert, renable the Additem
        ' If there are AddDivertToLegToolStripMenuItem Free names and at least one leg has a divert then both remove and deleteitem enabled
        'If there are no Free names then we enable remove item and disable Add item.
        If ThisAircraftFP.LegsList.Count > 0 Then
            If ThisAircraftFP.LegsList(ThisAircraftFP.LegsList.Count - 1).HasDivert Then
                RemoveDivertFromLegToolStripMenuItem.Enabled = True
                AddDivertToLegToolStripMenuItem.Enabled = True
            Else
                RemoveDivertFromLegToolStripMenuItem.Enabled = False
                AddDivertToLegToolStripMenuItem.Enabled = False
            End If

        End If
        If MapObjects.Count > 0 Or MapConcepts.Count > 0 Or MapWaypoints.Count > 0 Or ThisAircraftFP.DivertLegsList.Count > 0 Then
            DeleteMapMarkersAndDivertsToolStripMenuItem.Enabled = True
        Else
            DeleteMapMarkersAndDivertsToolStripMenuItem.Enabled = False
        End If
        If Not isinCreateAirfieldsMode Then
            If isEditingAPlan = True Then
                FinalizeBtn.Text = "Finish Edit"
                EditSavedPlansToolStripMenuItem.Enabled = False
                lblMode.Text = MODEStringEditingPlan
            Else
                FinalizeBtn.Text = "Save/Add Plan"
                EditSavedPlansToolStripMenuItem.Enabled = True
            End If
            If ThisAircraftFP.LegsList.Count > 0 Then
                ' Finalize is enabled only when an aircraft is assigned. Otherwise it keeps its
                ' previous state.
                If IsNothing(ThisAircraftFP.Aircraft) = False Then FinalizeBtn.Enabled = True
                AdvancedFlightPlanDetailsToolStripMenuItem.Enabled = True    'Select Flightplan Item   "Advanced Menu Item"
                PlanOverviewCreateBriefToolStripMenuItem.Enabled = True
                AddDivertToLegToolStripMenuItem.Enabled = True
            Else 'No legs, disable Finalize. Can't save an empty flightplan
                FinalizeBtn.Enabled = False
                AdvancedFlightPlanDetailsToolStripMenuItem.Enabled = False    'Select Flightplan Item   "Advanced Menu Item" 
                PlanOverviewCreateBriefToolStripMenuItem.Enabled = False
                AddDivertToLegToolStripMenuItem.Enabled = False
            End If


            ' Any saved plan, a count of 1 or more, enables these. This runs after the leg checks,
            ' so it decides PlanOverviewCreateBriefToolStripMenuItem's final state.
            If AllMissionflightplans.ListOfAllPlans.Count > 0 Then  'There are more than one flightplans
                PlanOverviewCreateBriefToolStripMenuItem.Enabled = True   'Enable the brief
                LegAllRbtn.Enabled = True
                LegAllDataRbtn.Enabled = True
                WptAllRbtn.Enabled = True
                WptAllDataRbtn.Enabled = True
                CmbMissionPlanDataSelector.Enabled = True
                If isEditingAPlan = False Then
                    EditSavedPlansToolStripMenuItem.Enabled = True
                End If
            Else 'Only Displaying one flight, disable the brief. It would be a waste of time to create a brief. We can still display actual details.
                PlanOverviewCreateBriefToolStripMenuItem.Enabled = False
                LegAllRbtn.Enabled = False
                LegAllDataRbtn.Enabled = False
                WptAllRbtn.Enabled = False
                WptAllDataRbtn.Enabled = False
                EditSavedPlansToolStripMenuItem.Enabled = False
            End If


            If isMapLoaded Then 'Enable airfields if there is no map there is no airfields.
                AddCreateMapAirfieldsToolStripMenuItem.Enabled = True
            Else 'Make airfields accessable only if a map is loaded.
                AddCreateMapAirfieldsToolStripMenuItem.Enabled = False
            End If

            'Load the waypoints into the comboBox
            LegCBx.Items.Clear()
            ' The combo box is rebuilt from scratch on every call. With no waypoints it stays
            ' empty, and Enabled keeps its previous value.
            For CBXCount = 0 To ThisAircraftFP.WaypointsList.Count - 1
                LegCBx.Items.Add(ThisAircraftFP.WaypointsList(CBXCount).Name)
                LegCBx.Enabled = True
            Next
            'After Deleting a leg recalculate the entire flightplan.
            ReCalcFlightPlanForAircraft()
        End If
    End Sub
    ''' <summary>
    ''' Toggle True is the normal state. False locks everything except airfield editing.
    ''' </summary>
    Public Sub DisableAllForAirfieldCreate(ByVal Toggle As Boolean)
        'If Toggle is True then The righclickcontxt is ENABLED AND Airfield mode is off we are doing things generally.
        If Toggle Then
            MapPbox.ContextMenuStrip = RightClickContextMenu
        Else
            MapPbox.ContextMenuStrip = AirFieldEditRightClickContextMenu
        End If

        ZoominBtn.Enabled = Toggle
        ZoomOutBtn.Enabled = Toggle
        LoadToolStripMenuItem.Enabled = Toggle
        AircraftToolStripMenuItem.Enabled = Toggle
        PilotToolStripMenuItem.Enabled = Toggle
        AdvancedFlightPlanDetailsToolStripMenuItem.Enabled = Toggle
        PlanOverviewCreateBriefToolStripMenuItem.Enabled = Toggle
        EditSavedPlansToolStripMenuItem.Enabled = Toggle
        SpeedInTb.Enabled = Toggle
        CurFuelTb.Enabled = Toggle
        PPHTb.Enabled = Toggle
        TimerBtn.Enabled = Toggle
        UseRulerBtn.Enabled = Toggle
        StartFlightPlanBtn.Enabled = Toggle
        FinalizeBtn.Enabled = Toggle
        RbViewLegs.Enabled = Toggle
        RbViewWpt.Enabled = Toggle
        LegDetailRbtn.Enabled = Toggle
        WptDetailRbtn.Enabled = Toggle
        LegAllRbtn.Enabled = Toggle
        WptAllRbtn.Enabled = Toggle
        LegAllDataRbtn.Enabled = Toggle
        WptAllDataRbtn.Enabled = Toggle
        chbDivert.Enabled = Toggle
        chbMapRelatedWaypoints.Enabled = Toggle

    End Sub
    ''' <summary>
    ''' Refresh repaints MapPbox and wipes everything drawn through the old myGraphics. Overlays are
    ''' then redrawn in a fixed order, so later items appear on top: flight plans over airfields,
    ''' and the ruler last. With ReDrawRequired False only the clear happens.
    ''' </summary>
    Public Sub SafelyRefreshMapPbox(ByVal ReDrawRequired As Boolean)
        isRefreshingMapPbox = True
        MapPbox.Refresh()   'The mappox refresh is egential this essentially detects a paint event and calls in to rebuild the myGraphics.Graphics by rebuilding "CreatGrahics from MapPbox"
        'When we refresh the Desk the ruler disappears 
        'When we redraw the ruler it will never be drawn again as ThisRulerleg.IsRulerPaintedOnDesk is still True
        isRefreshingMapPbox = False
        ThisRulerLeg.isRulerPaintedOnMap = False


        ' Every Draw method paints through myGraphics, so this new Graphics must exist before any
        ' of the calls below.
        If Not IsNothing(myGraphics) Then myGraphics.Dispose()
        myGraphics = MapPbox.CreateGraphics()
        GC.Collect()

        If ReDrawRequired Then DrawMapOverlays()

    End Sub
    ''' <summary>
    ''' A repaint that SafelyRefreshMapPbox did not ask for (a menu, text box or window closing over
    ''' the map) shows the bare map image, so the overlays are drawn again into that paint.
    ''' </summary>
    Private Sub MapPbox_Paint(sender As Object, e As PaintEventArgs) Handles MapPbox.Paint
        If isRefreshingMapPbox Then Return
        Dim MapGraphics As Graphics = myGraphics
        myGraphics = e.Graphics
        Try
            DrawMapOverlays()
        Finally
            myGraphics = MapGraphics
        End Try
    End Sub
    ''' <summary>
    ''' Draws, through myGraphics, every overlay that GRL asks for.
    ''' </summary>
    Private Sub DrawMapOverlays()
        ' Airfields are drawn before their waypoints so the waypoints sit on top.
        If GRL.AirfieldNeedRepaint Then DrawAirfieldsOnMap(False)
        If GRL.AirfieldWaypointsNeedRepaint Then DrawAirfieldsOnMap(True)
        If GRL.MapObjectsNeedsRepaint Then DrawObjectsOnMap()
        If GRL.MapPOINeedsRepaint Then DrawMapWptOnMap()
        If GRL.MapConNeedsRepaint Then DrawMapConOnMap()

        If GRL.MultipleFlightPlansNeedRepaint Then DrawMultipleFlightPlansOnMapasLegs(False)
        If GRL.MultipleFlightPlansNeedRepaintWithDetails Then DrawMultipleFlightPlansOnMapasLegs(True)
        If GRL.LegDivertsNeedRepaint Then DrawEmergencyDiverts()
        If GRL.MultipleWaypointsNeedRepaint Then DrawMultipleWaypointsOnMap(False)
        If GRL.MultipleWaypointsNeedRepaintWithDetails Then DrawMultipleWaypointsOnMap(True)  ''Only draw the Temporary Waypoint while a new waypoint has just been added.

        If GRL.FlightPlanNeedsRepaint Then DrawFlightPlansOnMapasLegs(False)
        If GRL.FlightPlanNeedsRepaintWithDetails Then DrawFlightPlansOnMapasLegs(True)
        If GRL.WaypointsNeedRepaint Then DrawWaypointsOnMap(False)
        If GRL.WaypointsNeedRepaintWithDetails Then DrawWaypointsOnMap(True)  ''Only draw the Temporary Waypoint while a new waypoint has just been added.
        If GRL.MissionObjectsAndNeedRepaint Then DrawNotesOnMap()
        If GRL.RulerNeedsRepaint Then DrawRulerOnMap()

    End Sub
    ''' <summary>
    ''' Draws a 10 px diamond centred on each map waypoint. For a point at (100,100) the corners are
    ''' a (100,95), b (105,100), c (100,105) and d1 (95,100).
    ''' </summary>
    Public Sub DrawMapWptOnMap()
        Dim d As Point
        Dim a As Point
        Dim b As Point
        Dim c As Point
        Dim d1 As Point
        Dim ThisActualPoint As Point
        For WptCount = 0 To MapWaypoints.Count - 1
            d.X = MapWaypoints(WptCount).MyPoint.X - 20
            d.Y = MapWaypoints(WptCount).MyPoint.Y
            'This point is the center of our diamind
            ThisActualPoint = MapWaypoints(WptCount).MyPoint
            a.X = d.X + 20
            a.Y = d.Y - 5
            b.X = a.X + 5
            b.Y = a.Y + 5
            c.X = b.X - 5
            c.Y = b.Y + 5
            d1.X = c.X - 5
            d1.Y = c.Y - 5

            myGraphics.DrawLine(DefaultOutlinePen, a, b) 'Draws halo and outer layer line
            myGraphics.DrawLine(DefaultOutlinePen, b, c)
            myGraphics.DrawLine(DefaultOutlinePen, c, d1)
            myGraphics.DrawLine(DefaultOutlinePen, d1, a)


            ' The name is written 7 px below the centre, just under the diamond.
            ThisActualPoint.Y = ThisActualPoint.Y + 7
            myGraphics.DrawString(MapWaypoints(WptCount).Name, DefaultMapObjectFont, DefaultEnemyBrush, ThisActualPoint) 'Writes the information about the leg next to the Map waypoint
        Next

    End Sub
    Public Sub DrawMapConOnMap()
        Dim ThisMapObject As Point
        For ThisMapObjectCount = 0 To MapConcepts.Count - 1
            ThisMapObject = MapConcepts(ThisMapObjectCount).ThisMapItemLocation
            ' The shadow is drawn first. The text then goes 1 px right and 1 px up, so the shadow
            ' shows below and to the left.
            myGraphics.DrawString(MapConcepts(ThisMapObjectCount).Concept, DefaultMapObjectFont, DefaultNotesShadowBrush, ThisMapObject) 'Writes the information about the Drop shadow
            ThisMapObject.Y -= 1
            ThisMapObject.X += 1
            myGraphics.DrawString(MapConcepts(ThisMapObjectCount).Concept, DefaultMapObjectFont, DefaultEnemyBrush, ThisMapObject) 'Writes the information about the Drop shadow
        Next
    End Sub
End Class
