' Draws the active flight plan's waypoints and the airfields onto the map picture box, hit-tests a
' mouse point against what is on the map, loads a map image, lays out the panels when the form is
' resized, and zooms the map in. Drawing goes through myGraphics, which LoadAMap creates from the
' picture box after an image is chosen. Each hit test returns a CollisionDetectionItem, sets or
' clears DetectColPlan or DetectColAirfield, and then calls CursorControlDetect. Zooming scales
' every stored map point by the same growth factors as the picture box, so later drawing and hit
' tests stay aligned with the stretched image.
Option Explicit On
Imports ShotgunPinboard.ClsRequiredClasses


Partial Public Class frmMainMap
    Inherits System.Windows.Forms.Form

    'Drawing On the map varibles

    'clean map varibles

    'Objects on the map varibles

    'Context menu support ( searching on the map) varibles
    'These are the generic functions(i.e without the map) needed to draw.

    Public Sub DrawWaypointsOnMap(ByVal WithDetails As Boolean)
        'just draws the waypoints.
        Dim WptPoint As Point
        Dim pt1 As Point
        Dim pt2 As Point
        Dim pt3 As Point
        Dim pt4 As Point

        ' Each waypoint gets a diamond marker. With details on, it also gets three text lines
        ' stacked upward from just below the point: the map details, then the task with its extra
        ' minutes, then the plan name.
        For I = 0 To ThisAircraftFP.WaypointsList.Count - 1
            pt1.X = ThisAircraftFP.WaypointsList(I).MyPoint.X - 20
            pt1.Y = ThisAircraftFP.WaypointsList(I).MyPoint.Y
            WptPoint = ThisAircraftFP.WaypointsList(I).MyPoint
            WptPoint.Y = WptPoint.Y + 5
            ' Text starts 5 pixels below the waypoint and each later line moves 20 up. For a
            ' waypoint at (100,50), the details sit at Y 55, the task at Y 35 and the plan name at
            ' Y 15.
            If WithDetails Then
                myGraphics.DrawString(ThisAircraftFP.WaypointsList(I).WaypointDetailsOnMap, DefaultMapObjectFont, DefaultFlightplanBrush, WptPoint)
                WptPoint.Y = WptPoint.Y - 20
                myGraphics.DrawString(ThisAircraftFP.WaypointsList(I).MyTask.ToString & " " & ThisAircraftFP.WaypointsList(I).ExtraTaskTimeMin & "Min", DefaultMapObjectFont, DefaultFriendlyBrush, WptPoint)
                WptPoint.Y = WptPoint.Y - 20
                myGraphics.DrawString(ThisAircraftFP.PlanName, DefaultMapObjectFont, DefaultFlightplanBrush, WptPoint)
            End If
            ' pt1 was set 20 left only so that pt2.X lands back on the waypoint's X. For a
            ' waypoint at (100,50) the corners come out as (100,45), (105,50), (100,55) and
            ' (95,50), a diamond reaching 5 pixels from the centre on each side.
            pt2.X = pt1.X + 20
            pt2.Y = pt1.Y - 5
            pt3.X = pt2.X + 5
            pt3.Y = pt2.Y + 5
            pt4.X = pt3.X - 5
            pt4.Y = pt3.Y + 5
            pt1.X = pt4.X - 5
            pt1.Y = pt4.Y - 5
            ' Each edge is drawn with the outline pen first and then with the waypoint pen over
            ' the same segment, so the waypoint pen's stroke shows on top.
            myGraphics.DrawLine(DefaultOutlinePen, pt2, pt3)
            myGraphics.DrawLine(DefaultOutlinePen, pt3, pt4)
            myGraphics.DrawLine(DefaultOutlinePen, pt4, pt1)
            myGraphics.DrawLine(DefaultOutlinePen, pt1, pt2)
            myGraphics.DrawLine(DefaultWaypointPen, pt2, pt3)
            myGraphics.DrawLine(DefaultWaypointPen, pt3, pt4)
            myGraphics.DrawLine(DefaultWaypointPen, pt4, pt1)
            myGraphics.DrawLine(DefaultWaypointPen, pt1, pt2)
            ' A negative SelectedWaypoint matches no index. The selected waypoint gets a third
            ' pass in the warning pen over its diamond.
            If SelectedWaypoint >= 0 Then
                If I = SelectedWaypoint Then
                    myGraphics.DrawLine(DefaultWarningPen, pt2, pt3)
                    myGraphics.DrawLine(DefaultWarningPen, pt3, pt4)
                    myGraphics.DrawLine(DefaultWarningPen, pt4, pt1)
                    myGraphics.DrawLine(DefaultWarningPen, pt1, pt2)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws every airfield as a thin runway rectangle. When AndWpt is set, it also draws the
    ''' airfield's detail text and a labelled diamond for each of its entry and exit points.
    ''' </summary>
    Public Sub DrawAirfieldsOnMap(ByVal AndWpt As Boolean)
        Dim MyPoint As Point
        Dim pt1 As Point
        Dim pt2 As Point
        Dim pt3 As Point
        Dim pt4 As Point
        For I = 0 To AirfieldsOnMap.Count - 1
            MyPoint = AirfieldsOnMap(I).ThisMapItemLocation
            ' The rectangle is 20 wide and 2 high, starting 5 left and 3 above the airfield point.
            ' An airfield at (200,100) therefore spans X 195 to 215 and Y 97 to 99.
            myGraphics.DrawRectangle(DefaultRunwayPen, New Rectangle(AirfieldsOnMap(I).ThisMapItemLocation.X - 5, AirfieldsOnMap(I).ThisMapItemLocation.Y - 3, 20, 2))
            If AndWpt Then
                ' The detail text is anchored 20 pixels right of and 30 pixels above the airfield
                ' point.
                myGraphics.DrawString(AirfieldsOnMap(I).DetailString, DefaultMapObjectFont, DefaultFriendlyBrush, New Point(AirfieldsOnMap(I).ThisMapItemLocation.X + 20, AirfieldsOnMap(I).ThisMapItemLocation.Y - 30))
                For T = 0 To AirfieldsOnMap(I).EntryAndExitPoints.Count - 1
                    ' The corners are traced from 5 above the point. For a point at (60,40) they
                    ' are (60,35), (65,40), (60,45) and (55,40), a diamond centred on the point.
                    ' It is drawn in the outline pen and then in the runway pen.
                    pt1.X = AirfieldsOnMap(I).EntryAndExitPoints(T).MyPoint.X
                    pt1.Y = AirfieldsOnMap(I).EntryAndExitPoints(T).MyPoint.Y - 5
                    pt2.X = pt1.X + 5
                    pt2.Y = pt1.Y + 5
                    pt3.X = pt2.X - 5
                    pt3.Y = pt2.Y + 5
                    pt4.X = pt3.X - 5
                    pt4.Y = pt3.Y - 5
                    myGraphics.DrawLine(DefaultOutlinePen, pt1, pt2)
                    myGraphics.DrawLine(DefaultOutlinePen, pt2, pt3)
                    myGraphics.DrawLine(DefaultOutlinePen, pt3, pt4)
                    myGraphics.DrawLine(DefaultOutlinePen, pt4, pt1)
                    myGraphics.DrawLine(DefaultRunwayPen, pt1, pt2)
                    myGraphics.DrawLine(DefaultRunwayPen, pt2, pt3)
                    myGraphics.DrawLine(DefaultRunwayPen, pt3, pt4)
                    myGraphics.DrawLine(DefaultRunwayPen, pt4, pt1)
                    ' MyPoint is reused here for the labels. The details go 10 pixels right of the
                    ' entry point and the name goes a further 10 pixels below them.
                    MyPoint = AirfieldsOnMap(I).EntryAndExitPoints(T).MyPoint
                    MyPoint.X = MyPoint.X + 10
                    myGraphics.DrawString(AirfieldsOnMap(I).EntryAndExitPoints(T).WaypointDetailsOnMap, DefaultMapObjectFont, DefaultFriendlyBrush, MyPoint)
                    MyPoint.Y = MyPoint.Y + 10
                    myGraphics.DrawString(AirfieldsOnMap(I).EntryAndExitPoints(T).Name, DefaultMapObjectFont, DefaultFriendlyBrush, MyPoint)
                Next
            End If
        Next
    End Sub

    Public Sub DrawNotesOnMap()


    End Sub

    ''' <summary>
    ''' Only a right click clears both dragging flags. Any other button leaves them as they are.
    ''' </summary>
    Public Sub StopDraggingOnRightClick(e As MouseEventArgs)
        If e.Button.Equals(MouseButtons.Left) Then
            'being delt with in the mouse left special funtion.
        Else
            If e.Button.Equals(MouseButtons.Right) Then
                IsMouseLeftDragging = False
                DraggingWptPlans = False
                'edit check replaced by context menu
            End If
        End If
    End Sub


    ''' <summary>
    ''' Appends the given leg to the list passed in, so the caller's list is changed.
    ''' </summary>
    Private Sub addToFlightleg(ByVal ThisFlorRL As FlightLeg, ByVal AddtoThis As List(Of ClsRequiredClasses.FlightLeg))
        AddtoThis.Add(ThisFlorRL)
    End Sub

    ''' <summary>
    ''' Hit-tests P against each airfield centre and each entry or exit point. A hit means lying
    ''' strictly inside a box 10 pixels either side of the point, so an airfield at (200,100) is hit
    ''' for X 191 to 209 and Y 91 to 109. The loops never stop early, so the last match wins. An
    ''' entry point hit replaces a hit on its own airfield or on any earlier one. With no match the
    ''' result is NoCollision with index 0.
    ''' </summary>
    Public Function DetectAirFieldCollisions(ByVal P As Point) As CollisionDetectionItem
        Dim X As Integer
        Dim Y As Integer
        Dim Buff As Integer = 10
        DetectAirFieldCollisions = New CollisionDetectionItem(CollisionDetectionOptions.NoCollision, 0)
        X = P.X
        Y = P.Y
        'done in that order to save time.
        If AirfieldsOnMap.Count > 0 Then
            For I = 0 To AirfieldsOnMap.Count - 1
                If X < AirfieldsOnMap(I).ThisMapItemLocation.X + Buff And X > AirfieldsOnMap(I).ThisMapItemLocation.X - Buff And Y < AirfieldsOnMap(I).ThisMapItemLocation.Y + Buff And Y > AirfieldsOnMap(I).ThisMapItemLocation.Y - Buff Then
                    DetectAirFieldCollisions = New CollisionDetectionItem(CollisionDetectionOptions.Airfield, I)
                    DetectColAirfield = True
                End If
                For T = 0 To AirfieldsOnMap(I).EntryAndExitPoints.Count - 1
                    If X < AirfieldsOnMap(I).EntryAndExitPoints(T).MyPoint.X + Buff And X > AirfieldsOnMap(I).EntryAndExitPoints(T).MyPoint.X - Buff And Y < AirfieldsOnMap(I).EntryAndExitPoints(T).MyPoint.Y + Buff And Y > AirfieldsOnMap(I).EntryAndExitPoints(T).MyPoint.Y - Buff Then
                        DetectAirFieldCollisions = New CollisionDetectionItem(CollisionDetectionOptions.AirfieldWpt, I, T)
                        DetectColAirfield = True
                    End If
                Next
            Next
        End If

        ' DetectColAirfield is only ever set to True inside the loops, so it has to be cleared
        ' here when nothing matched.
        If DetectAirFieldCollisions.WhatItem.Equals(CollisionDetectionOptions.NoCollision) Then DetectColAirfield = False
        CursorControlDetect()
    End Function

    ''' <summary>
    ''' Checks only airfield centres, not entry or exit points, using a wider box of 20 pixels
    ''' either side. A hit shows the airfield's name as a tooltip on the map and enables and shows
    ''' the view-plates menu item. A miss hides and disables that item. When several airfields
    ''' overlap, the last one in the list supplies the result and the final tooltip.
    ''' </summary>
    Public Function DetectAirFieldCollisionsOpenPlates(ByVal P As Point) As CollisionDetectionItem
        Dim X As Integer
        Dim Y As Integer
        Dim Buff As Integer = 20
        DetectAirFieldCollisionsOpenPlates = New CollisionDetectionItem(CollisionDetectionOptions.NoCollision, 0)
        X = P.X
        Y = P.Y
        'done in that order to save time.
        If AirfieldsOnMap.Count > 0 Then
            For I = 0 To AirfieldsOnMap.Count - 1
                If X < AirfieldsOnMap(I).ThisMapItemLocation.X + Buff And X > AirfieldsOnMap(I).ThisMapItemLocation.X - Buff And Y < AirfieldsOnMap(I).ThisMapItemLocation.Y + Buff And Y > AirfieldsOnMap(I).ThisMapItemLocation.Y - Buff Then
                    DetectAirFieldCollisionsOpenPlates = New CollisionDetectionItem(CollisionDetectionOptions.Airfield, I)
                    DetectColAirfield = True
                    ToolTip1.Show(AirfieldsOnMap(I).AirfieldName, MapPbox)
                    ViewPlatesToolStripMenuItem.Enabled = True
                    ViewPlatesToolStripMenuItem.Visible = True
                End If
            Next
        End If

        If DetectAirFieldCollisionsOpenPlates.WhatItem.Equals(CollisionDetectionOptions.NoCollision) Then
            DetectColAirfield = False
            ViewPlatesToolStripMenuItem.Enabled = False
            ViewPlatesToolStripMenuItem.Visible = False
        End If
        CursorControlDetect()
    End Function

    ''' <summary>
    ''' Checks in priority order: ruler ends, then the current plan's waypoints, map objects, map
    ''' waypoints and finally concepts. A later group is checked only while HaveFound is still
    ''' False. Within a group every entry is tested and the last match wins. Each box spans 10
    ''' pixels either side of the point, exclusive.
    ''' </summary>
    Public Function DetectCollisions(ByVal P As Point) As CollisionDetectionItem
        'what do I detect?
        'the ruler ends and the wpt ends that are on top of me for inital junk.
        'the rest later.
        Dim X As Integer
        Dim Y As Integer
        Dim Buff As Integer = 10
        DetectCollisions = New CollisionDetectionItem(CollisionDetectionOptions.NoCollision, 0)
        X = P.X
        Y = P.Y
        'done in that order to save time.
        Dim HaveFound As Boolean = False
        ' Ruler ends can only be hit while the ruler leg is valid, is painted on the map and ruler
        ' edit mode is on. If the two ends lie within 10 pixels of each other, the end test runs
        ' second and wins.
        If (ThisRulerLeg.ValidLeg AndAlso ThisRulerLeg.isRulerPaintedOnMap) And isInEditRulerMode Then
            If X < ThisRulerLeg.StartPoint.X + Buff And X > ThisRulerLeg.StartPoint.X - Buff Then
                If Y < ThisRulerLeg.StartPoint.Y + Buff And Y > ThisRulerLeg.StartPoint.Y - Buff Then
                    HaveFound = True
                    DetectCollisions = New CollisionDetectionItem(CollisionDetectionOptions.RulerStart, 0)
                    DetectColPlan = True
                End If
            End If
            If X < ThisRulerLeg.EndPoint.X + Buff And X > ThisRulerLeg.EndPoint.X - Buff Then
                If Y < ThisRulerLeg.EndPoint.Y + Buff And Y > ThisRulerLeg.EndPoint.Y - Buff Then
                    HaveFound = True
                    DetectCollisions = New CollisionDetectionItem(CollisionDetectionOptions.RulerEnd, 0)
                    DetectColPlan = True
                End If
            End If
        End If
        If HaveFound = False Then 'do not check less important objects.
            If ThisAircraftFP.WaypointsList.Count > 0 Then
                For I = 0 To ThisAircraftFP.WaypointsList.Count - 1
                    If X < ThisAircraftFP.WaypointsList(I).MyPoint.X + Buff And X > ThisAircraftFP.WaypointsList(I).MyPoint.X - Buff Then
                        If Y < ThisAircraftFP.WaypointsList(I).MyPoint.Y + Buff And Y > ThisAircraftFP.WaypointsList(I).MyPoint.Y - Buff Then
                            HaveFound = True
                            DetectCollisions = New CollisionDetectionItem(CollisionDetectionOptions.Waypoint, I)
                            DetectColPlan = True
                        End If
                    End If
                Next
            End If
            If HaveFound = False Then
                If MapObjects.Count > 0 Then
                    For I = 0 To MapObjects.Count - 1
                        If X < MapObjects(I).ThisMapItemLocation.X + Buff And X > MapObjects(I).ThisMapItemLocation.X - Buff Then
                            If Y < MapObjects(I).ThisMapItemLocation.Y + Buff And Y > MapObjects(I).ThisMapItemLocation.Y - Buff Then
                                HaveFound = True
                                DetectCollisions = New CollisionDetectionItem(CollisionDetectionOptions.MapObject, I)
                                DetectColPlan = True
                            End If
                        End If
                    Next
                End If
            End If
            If HaveFound = False Then
                If MapWaypoints.Count > 0 Then
                    For I = 0 To MapWaypoints.Count - 1
                        If X < MapWaypoints(I).MyPoint.X + Buff And X > MapWaypoints(I).MyPoint.X - Buff Then
                            If Y < MapWaypoints(I).MyPoint.Y + Buff And Y > MapWaypoints(I).MyPoint.Y - Buff Then
                                HaveFound = True
                                DetectCollisions = New CollisionDetectionItem(CollisionDetectionOptions.MapWaypoint, I)
                                ' A tooltip is shown for every matching map waypoint, so with
                                ' overlaps the last name shown matches the returned index.
                                ToolTip1.Show(MapWaypoints(I).Name, MapPbox)
                                DetectColPlan = True
                            End If
                        End If
                    Next
                End If
            End If
            If HaveFound = False Then
                If MapConcepts.Count > 0 Then
                    ' This loop leaves HaveFound unchanged. Nothing is checked after it, so the
                    ' result is still the last matching concept.
                    For I = 0 To MapConcepts.Count - 1
                        If X < MapConcepts(I).ThisMapItemLocation.X + Buff And X > MapConcepts(I).ThisMapItemLocation.X - Buff Then
                            If Y < MapConcepts(I).ThisMapItemLocation.Y + Buff And Y > MapConcepts(I).ThisMapItemLocation.Y - Buff Then
                                DetectCollisions = New CollisionDetectionItem(CollisionDetectionOptions.MapConcept, I)
                                ToolTip1.Show(MapConcepts(I).Concept, MapPbox)
                                DetectColPlan = True
                            End If
                        End If
                    Next
                End If
            End If
        End If
        ' DetectColPlan is only ever set to True above, so it is cleared here when no group
        ' matched.
        If DetectCollisions.WhatItem.Equals(CollisionDetectionOptions.NoCollision) Then DetectColPlan = False
        CursorControlDetect()

    End Function

    Private Sub ChooseMapToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChooseMapToolStripMenuItem.Click
        LoadAMap()
    End Sub

    ''' <summary>
    ''' Clearing FileName before ShowDialog means a cancelled dialog leaves it empty, and the load
    ''' block is skipped. The picture box is then sized to the image's own pixel size. That size is
    ''' kept as MapOriginalWidth and MapOriginalHeight, which zoom code can measure against.
    ''' </summary>
    Public Sub LoadAMap()
        reset()
        OpenFileDialog1.Title = "Choose Map"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter =
            "Image Files(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF|All files (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        If Not OpenFileDialog1.FileName = "" Then
            MapPbox.Refresh()
            MapPbox.Load(OpenFileDialog1.FileName)
            MapPbox.Width = MapPbox.Image.Width
            MapPbox.Height = MapPbox.Image.Height
            MapOriginalWidth = MapPbox.Width
            MapOriginalHeight = MapPbox.Height
            ' The ruler is recreated for each newly loaded map, and myGraphics is rebuilt from the
            ' resized box.
            CurrentRuler = New Ruler(1733, 150)
            isMapLoaded = True
            myGraphics = MapPbox.CreateGraphics()
            RbViewWpt.Checked = True
        End If
        ' This runs whenever an original size is known, including after a cancelled dialog while
        ' an earlier map stays loaded. It builds a white 32-bit premultiplied ARGB bitmap of the
        ' original map size.
        If Not MapOriginalWidth.Equals(0) Then
            ' The last blank map is let go unless the box still shows it.
            If Not IsNothing(BlankMapBMP) AndAlso BlankMapBMP IsNot MapPbox.Image Then BlankMapBMP.Dispose()
            BlankMapBMP = New System.Drawing.Bitmap(MapOriginalWidth, MapOriginalHeight, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
            ' The Graphics object is disposed straight after clearing, because it is only needed
            ' to paint the bitmap white once.
            Dim g As Graphics = Graphics.FromImage(BlankMapBMP)
            g.Clear(Color.White)
            g.Dispose()
            GC.Collect()
        End If
        MapJustLoaded = True
        ' CType on a reference type only casts, so MapLoadedCopyBMP refers to the same Image
        ' object the picture box displays.
        MapLoadedCopyBMP = CType(MapPbox.Image, Bitmap)
        SafelyRefreshMapPbox(True)
        UpdateGUIData()
        CompleteRequestReadyMode(0, 1)
    End Sub
    Public Sub reset()

    End Sub

    ''' <summary>
    ''' Scrolling the panel redraws the map so the overlays are repainted over the newly visible
    ''' area.
    ''' </summary>
    Private Sub MapScrollPanel_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles MapScrollPanel.Scroll
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' Compares the new form size with the stored CurrentFormW and CurrentFormH, and splits each
    ''' change into a size and a direction. A width going from 1000 to 900 gives changeinW 100 and
    ''' increaseW -1. An unchanged width goes to the Else branch with a change of 0. The stored
    ''' sizes are updated so the next resize is measured from this one.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As EventArgs)
        Dim increaseW As Integer
        Dim increaseH As Integer
        Dim changeinW As Integer
        Dim changeinH As Integer
        If Me.Width < CurrentFormW Then
            changeinW = CurrentFormW - Me.Width
            increaseW = -1
            CurrentFormW = Me.Width
        Else
            changeinW = Me.Width - CurrentFormW
            increaseW = 1
            CurrentFormW = Me.Width
        End If
        If Me.Height < CurrentFormH Then
            changeinH = CurrentFormH - Me.Height
            increaseH = -1
            CurrentFormH = Me.Height
        Else
            changeinH = Me.Height - CurrentFormH
            increaseH = 1
            CurrentFormH = Me.Height
        End If
        resizeMainFormitems(increaseW, increaseH, changeinW, changeinH)
    End Sub

    ''' <summary>
    ''' The right group box follows the right edge, while the map panel and the top and bottom group
    ''' boxes stretch with the width. The bottom group box follows the bottom edge, while the map
    ''' panel and the right group box stretch with the height. Direction values other than 1 or -1
    ''' change nothing.
    ''' </summary>
    Public Sub resizeMainFormitems(ByVal increaseW As Integer, ByVal increaseH As Integer, ByVal changeinW As Integer, ByVal changeinH As Integer)
        If increaseW = -1 Then
            RightMenuGb.Location = New Point(RightMenuGb.Location.X - changeinW, RightMenuGb.Location.Y)
            MapScrollPanel.Width = MapScrollPanel.Width - changeinW
            TopMenuGb.Width = TopMenuGb.Width - changeinW
            BottomMenuGb.Width = BottomMenuGb.Width - changeinW
        ElseIf increaseW = 1 Then
            RightMenuGb.Location = New Point(RightMenuGb.Location.X + changeinW, RightMenuGb.Location.Y)
            MapScrollPanel.Width = MapScrollPanel.Width + changeinW
            TopMenuGb.Width = TopMenuGb.Width + changeinW
            BottomMenuGb.Width = BottomMenuGb.Width + changeinW
        End If
        If increaseH = -1 Then
            BottomMenuGb.Location = New Point(BottomMenuGb.Location.X, BottomMenuGb.Location.Y - changeinH)
            MapScrollPanel.Height = MapScrollPanel.Height - changeinH
            RightMenuGb.Height = RightMenuGb.Height - changeinH
        ElseIf increaseH = 1 Then
            BottomMenuGb.Location = New Point(BottomMenuGb.Location.X, BottomMenuGb.Location.Y + changeinH)
            MapScrollPanel.Height = MapScrollPanel.Height + changeinH
            RightMenuGb.Height = RightMenuGb.Height + changeinH
        End If


    End Sub


    Private Sub UseRulerBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UseRulerBtn.Click
        CompleteRequestRulerMode(1, 3)
    End Sub

    ''' <summary>
    ''' Marking Enter as handled stops the key press from being processed further.
    ''' </summary>
    Private Sub MainForm_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Passing 1 makes the zoom measure its growth against the current size, not the size at load.
    ''' </summary>
    Private Sub ZoominBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ZoominBtn.Click
        MapIsBigger(1)
    End Sub

    ''' <summary>
    ''' Grows the box by 500 pixels in height and 500 times the aspect ratio in width, so the shape
    ''' is kept. It then scales every stored point by the same relative growth. For a 1000x800 box
    ''' the aspect ratio is 1.25, giving 1625x1300. Both factors are then 0.625, so a point at
    ''' (400,200) moves to (650,325).
    ''' </summary>
    Public Sub MapIsBigger(ByVal called As Integer)
        'called = 1 if user clickd on zoom out/in
        Dim AspectRatio As Double = MapPbox.Width / MapPbox.Height
        Dim percentdiffX As Double
        Dim percentdiffY As Double
        Dim OriginalLenthX As Integer
        Dim OriginalLenthY As Integer
        ' Only called = 1 measures the growth from the current box size. Any other value measures
        ' it from the size recorded at load, so the factors then cover all the growth since
        ' loading.
        If called = 1 Then
            OriginalLenthX = MapPbox.Width
            OriginalLenthY = MapPbox.Height
        Else
            OriginalLenthX = MapOriginalWidth
            OriginalLenthY = MapOriginalHeight
        End If
        ' StretchImage makes the image fill the enlarged box, so image pixels and the scaled
        ' points grow together.
        MapPbox.Width = CType(MapPbox.Width + 500 * AspectRatio, Integer)
        MapPbox.Height = MapPbox.Height + 500
        MapPbox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        MapPbox.Refresh()
        percentdiffX = (MapPbox.Width - OriginalLenthX) / OriginalLenthX
        percentdiffY = (MapPbox.Height - OriginalLenthY) / OriginalLenthY
        MapSavedWidth = MapPbox.Width
        MapSavedHeight = MapPbox.Height
        ' The ruler's pixel length uses only the X factor, which relies on both factors being
        ' about equal as the aspect-kept growth gives. It is rescaled before the legs below are
        ' measured again, so they keep their distances.
        CurrentRuler.PixelLength = CType(CurrentRuler.PixelLength + (CurrentRuler.PixelLength * percentdiffX), Integer)
        ' Each scaled point is passed to the New Point constructor as a Double and converted to
        ' Integer by rounding. The rebuilt waypoint is written back into the list, and the plan's
        ' legs are recalculated after every single waypoint move.
        If ThisAircraftFP.WaypointsList.Count > 0 Then
            For I = 0 To ThisAircraftFP.WaypointsList.Count - 1
                ThisAircraftFP.WaypointsList(I) = WaypointPreserveDataWithNewPoint(ThisAircraftFP.WaypointsList(I), New Point(ThisAircraftFP.WaypointsList(I).MyPoint.X + (ThisAircraftFP.WaypointsList(I).MyPoint.X * percentdiffX), ThisAircraftFP.WaypointsList(I).MyPoint.Y + (ThisAircraftFP.WaypointsList(I).MyPoint.Y * percentdiffY)))
                RecalculateAllLegsAfterWaypointMoved()
            Next
        End If

        ' Divert locations on the current plan's legs are scaled by the same factors as the
        ' waypoints they belong to.
        For I = 0 To ThisAircraftFP.LegsList.Count - 1
            If ThisAircraftFP.LegsList(I).HasDivert Then
                ThisAircraftFP.LegsList(I).LegDivertLocation = New Point(ThisAircraftFP.LegsList(I).LegDivertLocation.X + (ThisAircraftFP.LegsList(I).LegDivertLocation.X * percentdiffX), ThisAircraftFP.LegsList(I).LegDivertLocation.Y + (ThisAircraftFP.LegsList(I).LegDivertLocation.Y * percentdiffY))
            End If
        Next
        If ThisRulerLeg.ValidLeg Then
            ThisRulerLeg.StartPoint = New Point(ThisRulerLeg.StartPoint.X + (ThisRulerLeg.StartPoint.X * percentdiffX), ThisRulerLeg.StartPoint.Y + (ThisRulerLeg.StartPoint.Y * percentdiffY))
            ThisRulerLeg.EndPoint = New Point(ThisRulerLeg.EndPoint.X + (ThisRulerLeg.EndPoint.X * percentdiffX), ThisRulerLeg.EndPoint.Y + (ThisRulerLeg.EndPoint.Y * percentdiffY))
        End If
        ' Every saved plan's waypoints and divert locations are scaled the same way, so switching
        ' plans after a zoom still lines up with the map. RecalculateSavedLegsAfterZoom runs after
        ' each waypoint.
        If AllMissionflightplans.ListOfAllPlans.Count > 0 Then
            For I = 0 To AllMissionflightplans.ListOfAllPlans.Count - 1
                For J = 0 To AllMissionflightplans.ListOfAllPlans.Item(I).WaypointsList.Count - 1
                    AllMissionflightplans.ListOfAllPlans.Item(I).WaypointsList.Item(J) = WaypointPreserveDataWithNewPoint(AllMissionflightplans.ListOfAllPlans.Item(I).WaypointsList.Item(J), New Point(AllMissionflightplans.ListOfAllPlans.Item(I).WaypointsList.Item(J).MyPoint.X + (AllMissionflightplans.ListOfAllPlans.Item(I).WaypointsList.Item(J).MyPoint.X * percentdiffX), AllMissionflightplans.ListOfAllPlans.Item(I).WaypointsList.Item(J).MyPoint.Y + (AllMissionflightplans.ListOfAllPlans.Item(I).WaypointsList.Item(J).MyPoint.Y * percentdiffY)))
                    RecalculateSavedLegsAfterZoom()
                Next
            Next
            For I = 0 To AllMissionflightplans.ListOfAllPlans.Count - 1
                For J = 0 To AllMissionflightplans.ListOfAllPlans.Item(I).LegsList.Count - 1
                    If AllMissionflightplans.ListOfAllPlans.Item(I).LegsList.Item(J).HasDivert Then
                        AllMissionflightplans.ListOfAllPlans.Item(I).LegsList.Item(J).LegDivertLocation = New Point(AllMissionflightplans.ListOfAllPlans.Item(I).LegsList.Item(J).LegDivertLocation.X + (AllMissionflightplans.ListOfAllPlans(I).LegsList.Item(J).LegDivertLocation.X * percentdiffX), AllMissionflightplans.ListOfAllPlans.Item(I).LegsList.Item(J).LegDivertLocation.Y + (AllMissionflightplans.ListOfAllPlans.Item(I).LegsList.Item(J).LegDivertLocation.Y * percentdiffY))
                    End If
                Next
            Next
        End If
        ' The remembered mouse positions are scaled as well, so an interaction already in progress
        ' keeps referring to the same spot on the enlarged map. The explicit CType rounds each
        ' product back to Integer.
        LeftMouseDown.X = CType(LeftMouseDown.X + (LeftMouseDown.X * percentdiffX), Integer)
        LeftMouseDown.Y = CType(LeftMouseDown.Y + (LeftMouseDown.Y * percentdiffY), Integer)
        LeftMouseUp.X = CType(LeftMouseUp.X + (LeftMouseUp.X * percentdiffX), Integer)
        LeftMouseUp.Y = CType(LeftMouseUp.Y + (LeftMouseUp.Y * percentdiffY), Integer)
        RightMouseDown.X = CType(RightMouseDown.X + (RightMouseDown.X * percentdiffX), Integer)
        RightMouseDown.Y = CType(RightMouseDown.Y + (RightMouseDown.Y * percentdiffY), Integer)
        RightMouseUp.X = CType(RightMouseUp.X + (RightMouseUp.X * percentdiffX), Integer)
        RightMouseUp.Y = CType(RightMouseUp.Y + (RightMouseUp.Y * percentdiffY), Integer)
        MousePosCord.X = CType(MousePosCord.X + (MousePosCord.X * percentdiffX), Integer)
        MousePosCord.Y = CType(MousePosCord.Y + (MousePosCord.Y * percentdiffY), Integer)
        ' Map objects, concepts, map waypoints, airfields and their entry and exit points are all
        ' scaled, so the hit tests above keep matching what is drawn.
        If MapObjects.Count > 0 Then
            For I = 0 To MapObjects.Count - 1
                MapObjects.Item(I).ThisMapItemLocation = New Point(MapObjects.Item(I).ThisMapItemLocation.X + (MapObjects.Item(I).ThisMapItemLocation.X * percentdiffX), MapObjects.Item(I).ThisMapItemLocation.Y + (MapObjects.Item(I).ThisMapItemLocation.Y * percentdiffY))
            Next
        End If
        If MapConcepts.Count > 0 Then
            For I = 0 To MapConcepts.Count - 1
                MapConcepts.Item(I).ThisMapItemLocation = New Point(MapConcepts.Item(I).ThisMapItemLocation.X + (MapConcepts.Item(I).ThisMapItemLocation.X * percentdiffX), MapConcepts.Item(I).ThisMapItemLocation.Y + (MapConcepts.Item(I).ThisMapItemLocation.Y * percentdiffY))
            Next
        End If
        If MapWaypoints.Count > 0 Then
            For I = 0 To MapWaypoints.Count - 1
                MapWaypoints.Item(I).MyPoint = New Point(MapWaypoints.Item(I).MyPoint.X + (MapWaypoints.Item(I).MyPoint.X * percentdiffX), MapWaypoints.Item(I).MyPoint.Y + (MapWaypoints.Item(I).MyPoint.Y * percentdiffY))
            Next
        End If
        If AirfieldsOnMap.Count > 0 Then
            For I = 0 To AirfieldsOnMap.Count - 1
                AirfieldsOnMap.Item(I).ThisMapItemLocation = New Point(AirfieldsOnMap.Item(I).ThisMapItemLocation.X + (AirfieldsOnMap.Item(I).ThisMapItemLocation.X * percentdiffX), AirfieldsOnMap.Item(I).ThisMapItemLocation.Y + (AirfieldsOnMap.Item(I).ThisMapItemLocation.Y * percentdiffY))
                If AirfieldsOnMap.Item(I).EntryAndExitPoints.Count > 0 Then
                    For J = 0 To AirfieldsOnMap.Item(I).EntryAndExitPoints.Count - 1
                        AirfieldsOnMap.Item(I).EntryAndExitPoints.Item(J).MyPoint = New Point(AirfieldsOnMap.Item(I).EntryAndExitPoints.Item(J).MyPoint.X + (AirfieldsOnMap.Item(I).EntryAndExitPoints.Item(J).MyPoint.X * percentdiffX), AirfieldsOnMap.Item(I).EntryAndExitPoints.Item(J).MyPoint.Y + (AirfieldsOnMap.Item(I).EntryAndExitPoints.Item(J).MyPoint.Y * percentdiffY))
                    Next
                End If
            Next
        End If
        ' This must run after LegsList has been rescaled, because each divert leg is rebuilt in
        ' place from its leg's SecondWaypoint to its own end (airfield, airfield waypoint or open
        ' spot) scaled like every other point. WhereDidYouComeFrom must be a valid LegsList index.
        For I = 0 To ThisAircraftFP.DivertLegsList.Count - 1
            Dim Divert As FlightLeg = ThisAircraftFP.DivertLegsList(I)
            Divert.LegDivertLocation = New Point(Divert.SecondWaypoint.X + (Divert.SecondWaypoint.X * percentdiffX), Divert.SecondWaypoint.Y + (Divert.SecondWaypoint.Y * percentdiffY))
            CalculateDistanceAndBearingMovingWaypoints(Divert, ThisAircraftFP.LegsList(Divert.WhereDidYouComeFrom).SecondWaypoint, Divert.LegDivertLocation)
        Next
        ' Redraws the map so the overlays appear at their new scaled positions.
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' Zoom out is only allowed while the map box is at least as wide and as tall as the scroll
    ''' panel, so it cannot start from a map already smaller than its viewport.
    ''' </summary>
    Private Sub ZoomoutBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ZoomOutBtn.Click
        If MapPbox.Width >= MapScrollPanel.Width And MapPbox.Height >= MapScrollPanel.Height Then
            MapIsSmaller(1)
        End If
    End Sub
End Class
