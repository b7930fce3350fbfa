Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Partial Public Class frmMainMap
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public Sub SavingPilotToDisk(Pilot As ClsRequiredClasses.AssignedPilot)
        ' Serializes the pilot passed in to a file the user picks. The stream starts as Nothing so
        ' that the Catch can tell whether the FileStream was opened before the failure.
        Dim SavingMapStream As System.IO.Stream = Nothing
        Dim DataPackageSaveDialogue As New SaveFileDialog()
        Dim DataPackageBinaryFormatter As New BinaryFormatter
        Dim DataPackageMemStream As New MemoryStream()
        DataPackageSaveDialogue.Title = "Save File"
        ' SavedPackagesFullpath is created in frmMainMap_Load if it is missing, so the dialog
        ' opens in a folder that exists.
        DataPackageSaveDialogue.InitialDirectory = DG.SavedPackagesFullpath
        DataPackageSaveDialogue.Filter = "spt files (*.spt)|*.spt|All files (*.*)|*.*"
        DataPackageSaveDialogue.FilterIndex = 1
        DataPackageSaveDialogue.RestoreDirectory = True
        DataPackageSaveDialogue.ShowDialog()
        ' The dialog's result is not tested. Only a non-empty FileName leads to a write, so
        ' closing the dialog without choosing a name writes nothing.
        If DataPackageSaveDialogue.FileName <> "" Then
            Try
                ' FileMode.Create truncates an existing file of the same name, so saving over an
                ' earlier pilot replaces it.
                SavingMapStream = New FileStream(DataPackageSaveDialogue.FileName, FileMode.Create)
                ' BinaryFormatter writes the whole object graph reachable from Pilot. Any object
                ' in it whose type is not serializable throws here, and the Catch shows the
                ' exception.
                DataPackageBinaryFormatter.Serialize(SavingMapStream, Pilot)
                SavingMapStream.Close()
            Catch objExcepcion As Exception
                ' If the FileStream constructor threw, SavingMapStream is still Nothing and there
                ' is nothing to close.
                If Not IsNothing(SavingMapStream) Then SavingMapStream.Close()
                MsgBox(objExcepcion.ToString)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reads one pilot from a file and appends it to ListOfAvailablePilots. The roster is never
    ''' replaced here, so loading the same file twice lists that pilot twice.
    ''' </summary>
    Public Sub LoadingPilotFromDisk()
        Dim LoadingPilotStream As System.IO.Stream = Nothing
        Dim LoadingPilotBF As New BinaryFormatter
        Dim LoadingPilotSDialog As New OpenFileDialog
        Dim DataPackageMemStream As New MemoryStream()
        ' The binder is attached before Deserialize so that SavedFileBinder chooses the type for
        ' each type name stored in the file.
        LoadingPilotBF.Binder = New ClsRequiredClasses.SavedFileBinder
        LoadingPilotSDialog.Title = "Open File"
        LoadingPilotSDialog.InitialDirectory = DG.SavedPackagesFullpath
        LoadingPilotSDialog.Filter = "spt files (*.spt)|*.spt|All files (*.*)|*.*"
        LoadingPilotSDialog.FilterIndex = 1
        LoadingPilotSDialog.RestoreDirectory = True
        LoadingPilotSDialog.ShowDialog()
        If LoadingPilotSDialog.FileName.Equals("") Then
            'uhhh dont' do anything.
        Else
            Try
                LoadingPilotStream = New FileStream(LoadingPilotSDialog.FileName, FileMode.Open)
                ' If the file holds anything other than an AssignedPilot, such as a saved roster
                ' list, CType throws. The Catch then reports it and the roster is left unchanged.
                ListOfAvailablePilots.Add(CType(LoadingPilotBF.Deserialize(LoadingPilotStream), ClsRequiredClasses.AssignedPilot))
                LoadingPilotStream.Close()
            Catch ex As Exception
                If Not IsNothing(LoadingPilotStream) Then LoadingPilotStream.Close()
                MsgBox(ex.ToString & "Could not load File")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Saves only the newest aircraft, which is the last entry of AllAircraft. AllAircraft must not
    ''' be empty, or the index below is -1 and throws before the dialog opens.
    ''' </summary>
    Public Sub SavingAircraftToDisk()
        Dim SavingAircraftStream As System.IO.Stream = Nothing
        Dim DataPackageSaveDialogue As New SaveFileDialog()
        Dim SavingAircraftBinaryFormatter As New BinaryFormatter
        Dim DataPackageMemStream As New MemoryStream()
        Dim NewlyAddedAircraft As ClsRequiredClasses.Aircraft 'Only the newest aircraft is saved (others  already will be saved, this is a irratating limitation, I couldn't get arrays or lists to act right, so you only can save one at a time.
        ' For example, with the three built-in aircraft plus one custom aircraft, Count is 4 and
        ' index 3 is saved.
        NewlyAddedAircraft = AllAircraft(AllAircraft.Count - 1)
        DataPackageSaveDialogue.Title = "Save File"
        DataPackageSaveDialogue.InitialDirectory = DG.SavedPackagesFullpath
        DataPackageSaveDialogue.Filter = "spa files (*.spa)|*.spa|All files (*.*)|*.*"
        DataPackageSaveDialogue.FilterIndex = 1
        DataPackageSaveDialogue.RestoreDirectory = True
        DataPackageSaveDialogue.ShowDialog()
        If DataPackageSaveDialogue.FileName <> "" Then
            Try
                SavingAircraftStream = New FileStream(DataPackageSaveDialogue.FileName, FileMode.Create)
                SavingAircraftBinaryFormatter.Serialize(SavingAircraftStream, NewlyAddedAircraft)
                SavingAircraftStream.Close()
            Catch objExcepcion As Exception
                If Not IsNothing(SavingAircraftStream) Then SavingAircraftStream.Close()
                MsgBox(objExcepcion.ToString)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Wraps the whole aircraft list in an AircraftPackage rather than saving a bare list. The
    ''' loader in LoadCustomAircraftToolStripMenuItem_Click uses this to tell a package from a
    ''' single Aircraft in the same .spa file type.
    ''' </summary>
    Public Sub SavingAllAircraftToDisk()
        Dim SavingAircraftStream As System.IO.Stream = Nothing
        Dim DataPackageSaveDialogue As New SaveFileDialog()
        Dim SavingAircraftBinaryFormatter As New BinaryFormatter
        Dim DataPackageMemStream As New MemoryStream()
        Dim NewlyAddedAircraft As New ClsRequiredClasses.AircraftPackage
        ' The package holds the same List object as AllAircraft, not a separate list.
        NewlyAddedAircraft.ListOfAllAircraft = AllAircraft
        DataPackageSaveDialogue.Title = "Save File"
        DataPackageSaveDialogue.InitialDirectory = DG.SavedPackagesFullpath
        DataPackageSaveDialogue.Filter = "spa files (*.spa)|*.spa|All files (*.*)|*.*"
        DataPackageSaveDialogue.FilterIndex = 1
        DataPackageSaveDialogue.RestoreDirectory = True
        DataPackageSaveDialogue.ShowDialog()
        If DataPackageSaveDialogue.FileName <> "" Then
            Try
                SavingAircraftStream = New FileStream(DataPackageSaveDialogue.FileName, FileMode.Create)
                SavingAircraftBinaryFormatter.Serialize(SavingAircraftStream, NewlyAddedAircraft)
                SavingAircraftStream.Close()
            Catch objExcepcion As Exception
                If Not IsNothing(SavingAircraftStream) Then SavingAircraftStream.Close()
                MsgBox(objExcepcion.ToString)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Appends one loaded aircraft and rebuilds the aircraft menu, so the new entry appears last,
    ''' after the two fixed items.
    ''' </summary>
    Public Sub LoadingAircraftFromDisk(air As ClsRequiredClasses.Aircraft)
        AllAircraft.Add(air)
        UpdateUsableAircraftInAircraftMenu()
    End Sub
    Public Sub LoadingAllAircraftFromDisk(allair As ClsRequiredClasses.AircraftPackage)
        ' Replaces AllAircraft outright. The built-in aircraft and any added since are kept only
        ' if they were in the saved package.
        AllAircraft = allair.ListOfAllAircraft
        UpdateUsableAircraftInAircraftMenu()
    End Sub

    Private Sub LoadPilotToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadPilotToolStripMenuItem.Click
        LoadingPilotFromDisk()
    End Sub

    ''' <summary>
    ''' Loads either a single Aircraft or an AircraftPackage from a .spa file and decides which one
    ''' it is after deserializing.
    ''' </summary>
    Private Sub LoadCustomAircraftToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadCustomAircraftToolStripMenuItem.Click
        Dim LoadingAircraftStream As System.IO.Stream = Nothing
        Dim LoadingAircraftBF As New BinaryFormatter
        Dim LoadingAircraftSDialog As New OpenFileDialog
        Dim DataPackageMemStream As New MemoryStream()
        LoadingAircraftBF.Binder = New ClsRequiredClasses.SavedFileBinder
        LoadingAircraftSDialog.Title = "Open File"
        LoadingAircraftSDialog.InitialDirectory = DG.SavedPackagesFullpath
        LoadingAircraftSDialog.Filter = "spa files (*.spa)|*.spa|All files (*.*)|*.*"
        LoadingAircraftSDialog.FilterIndex = 1
        LoadingAircraftSDialog.RestoreDirectory = True
        LoadingAircraftSDialog.ShowDialog()
        If LoadingAircraftSDialog.FileName.Equals("") Then
            'uhhh dont' do anything.
        Else
            Try
                LoadingAircraftStream = New FileStream(LoadingAircraftSDialog.FileName, FileMode.Open)
                ' The object is read and the stream closed before the type check, so the file is
                ' released whichever branch runs.
                Dim stuffloaded = LoadingAircraftBF.Deserialize(LoadingAircraftStream)
                LoadingAircraftStream.Close()
                Dim loaded = stuffloaded
                ' TryCast gives Nothing instead of throwing, so anything that is not an Aircraft
                ' goes to the package branch. If the object is neither type, the package branch
                ' receives Nothing, and the exception that follows is shown by the Catch.
                If IsNothing(TryCast(loaded, ClsRequiredClasses.Aircraft)) Then
                    LoadingAllAircraftFromDisk(TryCast(loaded, ClsRequiredClasses.AircraftPackage)) ' if a package of aircraft is added
                Else
                    LoadingAircraftFromDisk(TryCast(loaded, ClsRequiredClasses.Aircraft))
                End If
            Catch ex As Exception
                If Not IsNothing(LoadingAircraftStream) Then LoadingAircraftStream.Close()
                MsgBox(ex.ToString & "Could not load File")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Gathers the map image, ruler, airfields, notes, waypoints and current flight plan into one
    ''' MissionFlightPlan and passes it on to be saved.
    ''' </summary>
    Private Sub SaveOnlyMapAndDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveOnlyMapAndDataToolStripMenuItem.Click
        Dim Pack As New ClsRequiredClasses.MapPackage
        Dim MFP As New ClsRequiredClasses.MissionFlightPlan
        ' AirfieldsOnMap is stored twice: in the map package and directly on the
        ' MissionFlightPlan.
        Pack.AirfieldsList = AirfieldsOnMap
        Pack.MapsSetRuler = CurrentRuler
        Pack.MapinPackage = MapLoadedCopyBMP
        ' Both the map's original dimensions and MapPbox's size at save time are recorded.
        Pack.TheMapsOriginalX = MapOriginalWidth
        Pack.TheMapsOriginalY = MapOriginalHeight
        Pack.TheMapsSavedX = MapPbox.Width
        Pack.TheMapsSavedY = MapPbox.Height
        MFP.MapPackageIncluded = Pack
        MFP.ListOfMapObjects = MapObjects
        MFP.ListOfMapConcepts = MapConcepts
        MFP.ListOfMapWaypoints = MapWaypoints
        MFP.ListOfAirfields = AirfieldsOnMap
        MFP.ThisAircraftFP = ThisAircraftFP
        SavingMapPackageToDisk(MFP)
    End Sub

    Private Sub LoadMapAndDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadMapAndDataToolStripMenuItem.Click
        ' This differs from the handler below only in the Boolean passed to
        ' LoadingMapPackageFromDisk. Both refresh the GUI data afterwards.
        LoadingMapPackageFromDisk(True)
        UpdateGUIData()
    End Sub

    Private Sub LoadOnlyMapAndMapDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadOnlyMapAndMapDataToolStripMenuItem.Click
        LoadingMapPackageFromDisk(False)
        UpdateGUIData()
    End Sub


    ''' <summary>
    ''' Enter with text adds a map waypoint at the spot recorded by the last right click, then hides
    ''' the editor. Escape (character 27) closes it without adding anything. Enter on an empty box
    ''' adds nothing.
    ''' </summary>
    Private Sub MapWaypointTextbox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MapWaypointTextbox.KeyPress
        If CStr(e.KeyChar) = vbCr And MapWaypointTextbox.Text <> "" Then
            MapWaypoints.Add(New ClsRequiredClasses.MapWaypoint(RightMouseDownCord, MapWaypointTextbox.Text))
            ' Ticking the box raises chbMapRelatedWaypoints_CheckedChanged if it was unticked,
            ' which sets the repaint flag so the new waypoint is drawn.
            chbMapRelatedWaypoints.Checked = True
            MapWaypointTextbox.Visible = False
            MapWaypointTextbox.Enabled = False
            MapWaypointTextbox.Text = ""
            SafelyRefreshMapPbox(True)
            UpdateGUIData()
        End If
        If e.KeyChar.Equals(Chr(27)) Then
            MapWaypointTextbox.Visible = False
            MapWaypointTextbox.Enabled = False
            MapWaypointTextbox.Text = ""
        End If
        ' The map is refreshed on every key press, including ordinary typed characters.
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' GRL.MapPOINeedsRepaint mirrors the checkbox. DraggingItemsOnMap also checks the box itself
    ''' before moving map waypoints.
    ''' </summary>
    Private Sub chbMapRelatedWaypoints_CheckedChanged(sender As Object, e As EventArgs) Handles chbMapRelatedWaypoints.CheckedChanged
        If chbMapRelatedWaypoints.Checked = True Then
            GRL.MapPOINeedsRepaint = True
        Else
            GRL.MapPOINeedsRepaint = False
        End If
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' Works the same way as the waypoint textbox above, but adds a MapConcept to MapConcepts and
    ''' uses chbMapConcepts.
    ''' </summary>
    Private Sub txbMapConcept_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbMapConcept.KeyPress
        If CStr(e.KeyChar) = vbCr And txbMapConcept.Text <> "" Then
            MapConcepts.Add(New ClsRequiredClasses.MapConcept(RightMouseDownCord, txbMapConcept.Text))
            chbMapConcepts.Checked = True
            txbMapConcept.Visible = False
            txbMapConcept.Enabled = False
            txbMapConcept.Text = ""
            SafelyRefreshMapPbox(True)
            UpdateGUIData()
        End If
        If e.KeyChar.Equals(Chr(27)) Then
            txbMapConcept.Visible = False
            txbMapConcept.Enabled = False
            txbMapConcept.Text = ""
        End If
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' GRL.MapConNeedsRepaint mirrors the checkbox, and concept dragging is also allowed only while
    ''' it is ticked.
    ''' </summary>
    Private Sub chbMapConcepts_CheckedChanged(sender As Object, e As EventArgs) Handles chbMapConcepts.CheckedChanged
        If chbMapConcepts.Checked = True Then
            GRL.MapConNeedsRepaint = True
        Else
            GRL.MapConNeedsRepaint = False
        End If
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' The note editor opens only while the waypoint editor is hidden, so the two in-map textboxes
    ''' are never open together. It is placed at RightMouseDownCord, which MapPbox_MouseDown updates
    ''' only while both editors are hidden.
    ''' </summary>
    Private Sub AddMapNotesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddMapNotesToolStripMenuItem.Click
        If MapWaypointTextbox.Visible.Equals(False) Then
            txbMapConcept.Location = RightMouseDownCord
            txbMapConcept.Visible = True
            txbMapConcept.Enabled = True
            txbMapConcept.BringToFront()
        End If

    End Sub


    Public Function GiveMePilotRoster() As List(Of ClsRequiredClasses.AssignedPilot)
        ' The form's own list is returned, not a copy, so changes made by callers change the
        ' roster.
        Return ListOfAvailablePilots
    End Function

    Private Sub ViewPlatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewPlatesToolStripMenuItem.Click
        frmKneeboard.Show()
        frmKneeboard.BringToFront()
    End Sub

    ''' <summary>
    ''' Saves the whole roster as one List(Of AssignedPilot) to an .spr file, which is a separate
    ''' file type from the single-pilot .spt files.
    ''' </summary>
    Private Sub SavePilotRosterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavePilotRosterToolStripMenuItem.Click
        Dim SavingMapStream As System.IO.Stream = Nothing
        Dim DataPackageSaveDialogue As New SaveFileDialog()
        Dim DataPackageBinaryFormatter As New BinaryFormatter
        Dim DataPackageMemStream As New MemoryStream()
        DataPackageSaveDialogue.Title = "Save File"
        DataPackageSaveDialogue.InitialDirectory = DG.SavedPackagesFullpath
        DataPackageSaveDialogue.Filter = "spr files (*.spr)|*.spr|All files (*.*)|*.*"
        DataPackageSaveDialogue.FilterIndex = 1
        DataPackageSaveDialogue.RestoreDirectory = True
        DataPackageSaveDialogue.ShowDialog()
        If DataPackageSaveDialogue.FileName <> "" Then
            Try
                SavingMapStream = New FileStream(DataPackageSaveDialogue.FileName, FileMode.Create)
                DataPackageBinaryFormatter.Serialize(SavingMapStream, ListOfAvailablePilots)
                SavingMapStream.Close()
            Catch objExcepcion As Exception
                If Not IsNothing(SavingMapStream) Then SavingMapStream.Close()
                MsgBox(objExcepcion.ToString)
            End Try
        End If
    End Sub

    Private Sub LoadPilotRosterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadPilotRosterToolStripMenuItem.Click
        Dim LoadingPilotStream As System.IO.Stream = Nothing
        Dim LoadingPilotBF As New BinaryFormatter
        Dim LoadingPilotSDialog As New OpenFileDialog
        Dim DataPackageMemStream As New MemoryStream()
        LoadingPilotBF.Binder = New ClsRequiredClasses.SavedFileBinder
        LoadingPilotSDialog.Title = "Open File"
        LoadingPilotSDialog.InitialDirectory = DG.SavedPackagesFullpath
        LoadingPilotSDialog.Filter = "spr files (*.spr)|*.spr|All files (*.*)|*.*"
        LoadingPilotSDialog.FilterIndex = 1
        LoadingPilotSDialog.RestoreDirectory = True
        LoadingPilotSDialog.ShowDialog()
        If LoadingPilotSDialog.FileName <> "" Then
            Try
                LoadingPilotStream = New FileStream(LoadingPilotSDialog.FileName, FileMode.Open)
                ' Replaces the roster rather than adding to it. The file must hold a List(Of
                ' AssignedPilot), so a single-pilot .spt file fails the cast and the old roster
                ' stays.
                ListOfAvailablePilots = CType(LoadingPilotBF.Deserialize(LoadingPilotStream), List(Of ClsRequiredClasses.AssignedPilot))
                LoadingPilotStream.Close()

            Catch ex As Exception
                If Not IsNothing(LoadingPilotStream) Then LoadingPilotStream.Close()
                MsgBox(ex.ToString)
            End Try
        End If
    End Sub

    Private Sub chbViewZulu_CheckedChanged(sender As Object, e As EventArgs) Handles chbViewZulu.CheckedChanged
        SafelyRefreshMapPbox(True)
    End Sub

    ''' <summary>
    ''' The markers window opens only while LockWindowsFromOpening is False. Other classes change
    ''' that flag through SetLockWindowsFromOpening.
    ''' </summary>
    Private Sub DeleteMapMarkersAndDiverts()
        If LockWindowsFromOpening.Equals(False) Then
            frmMapMarkers.Show()
            frmMapMarkers.BringToFront()
        End If
    End Sub

    Private Sub frmMainMap_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' MsgBox returns 1 for OK and 2 for Cancel, so only Cancel stops the form from closing.
        ' The warning appears on every close, whether or not anything has changed.
        Dim MM As Integer = 1
        MM = MsgBox("Unsaved work will be lost", MsgBoxStyle.OkCancel)
        If MM.Equals(2) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub ViewRosterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewRosterToolStripMenuItem.Click
        frmPilotRosterView.Show()
        frmPilotRosterView.BringToFront()
    End Sub

    Private Sub PlanOverviewCreateBriefToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlanOverviewCreateBriefToolStripMenuItem.Click
        ' The overview is blocked while a saved plan is being edited, so the two views do not run
        ' at once.
        If isEditingAPlan = False Then
            ViewPlanOverviewData()
        Else
            MsgBox("Currently editing a plan")
        End If
    End Sub

    Private Sub AdvancedFlightPlanDetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdvancedFlightPlanDetailsToolStripMenuItem.Click
        AdvancedFlightPlanDetails()
    End Sub

    Private Sub DeleteMapMarkersAndDivertsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMapMarkersAndDivertsToolStripMenuItem.Click
        DeleteMapMarkersAndDiverts()
    End Sub

    Private Sub frmMainMap_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' The scroll panel ends 100 pixels above the bottom group box. For example, if
        ' BottomMenuGb is at Y 600, the panel becomes 500 high.
        MapScrollPanel.Height = BottomMenuGb.Location.Y - 100
    End Sub

    Public Function GimmeASizedCopyOfTheMapToWorkWith() As ClsRequiredClasses.PeekingAView
        ' The view is built from MapPbox's current image and its current, possibly zoomed, width
        ' and height.
        Return New ClsRequiredClasses.PeekingAView(MapPbox.Image, MapPbox.Width, MapPbox.Height)
    End Function
    Public Function GetPathToSaveFiles() As String
        ' Returns the application startup folder set in frmMainMap_Load, not the saved-packages
        ' folder.
        Return DG.AppLocationString
    End Function

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True. The base Dispose sits in Finally,
        ' so it runs even if components.Dispose throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
