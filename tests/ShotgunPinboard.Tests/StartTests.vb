''' <summary>
''' Checks a fresh main window's start-up state, what loading a map image alone turns on, the About
''' text, and the airfield editor's preview. Each test builds its window with the Ui helpers and
''' reads controls only inside Run, on the UI thread. The editor test also maps clicks in the
''' preview back to map coordinates.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowLoadsWithSavedPackagesAndMenus()
        Dim Main = NewMainWindow()
        Run(Sub()
                ' The Saved Packages folder must exist under the start-up path once the window is
                ' shown.
                Assert.True(Directory.Exists(Path.Combine(Application.StartupPath, "Saved Packages")))
                Assert.Equal("ShotgunPinboard", Main.Text)
                Assert.True(Main.AircraftToolStripMenuItem.DropDownItems.Count > 2)
                Assert.True(Main.FForcesToolStripMenuItem.DropDownItems.Count > 0)
                ' The smoke menu is expected to offer exactly seven entries.
                Assert.Equal(7, Main.SmokeToolStripMenuItem.DropDownItems.Count)
                Assert.Equal("Ready to Load a map", Main.lblMode.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub LoadMapImageOnlyShowsTheImageInReadyMode()
        Dim Main = MainWindowWithMap(900, 700)
        Run(Sub()
                Assert.Equal(New Size(900, 700), Main.MapPbox.Image.Size)
                Assert.Equal("Ready", Main.lblMode.Text)
                ' Zoom, ruler and flight plan buttons are enabled only once a map is loaded.
                Assert.True(Main.ZoominBtn.Enabled)
                Assert.True(Main.UseRulerBtn.Enabled)
                Assert.True(Main.StartFlightPlanBtn.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersion()
        Dim Main = NewMainWindow()
        Run(Sub() Main.AboutToolStripMenuItem.PerformClick())
        Pump()
        Run(Sub() Assert.Equal("ShotgunPinboard V1", ShotgunPinboard.My.MyProject.Forms.FrmAbout.LblNameAndVersion.Text))
    End Sub

    <Fact>
    Public Sub AirfieldEditorPreviewShowsAirfieldAndRightClickedWaypoint()
        Dim Main = MainWindowWithMap()
        Run(Sub() Main.CreateToolStripMenuItem.PerformClick())
        RightClick(Main.MapPbox, New Point(400, 300))
        ' The menu item is clicked separately after the right-click, which is what
        ' RightClickAndChoose combines.
        Run(Sub() Main.AddAirfieldToolStripMenuItem.PerformClick())
        Run(Sub() Main.EditToolStripMenuItem.PerformClick())
        Pump()
        Dim Editor = OnUi(Function() Forms.frmEditAirfields)
        Dim Box = Editor.EditWaypointpBox
        ' Middle is the centre of the preview box, where the airfield is drawn.
        Dim Middle As New Point(CInt(Box.Width / 2), CInt(Box.Height / 2))
        Run(Sub()
                Dim Preview As Bitmap = Box.Image
                ' The runway mark is drawn from 5 left of the centre.
                Assert.NotEqual(Color.White.ToArgb, Preview.GetPixel(Middle.X, Middle.Y - 3).ToArgb)
            End Sub)
        ' The preview offsets map one-to-one to the map: (+60,+40) from the centre becomes
        ' (460,340) from the airfield at (400,300).
        RightClick(Box, New Point(Middle.X + 60, Middle.Y + 40))
        Run(Sub() Editor.AddAirfieldWaypointToolStripMenuItem.PerformClick())
        Run(Sub()
                Dim Waypoint = Main.GetAirfieldsOnMap()(0).EntryAndExitPoints(0)
                Assert.Equal(New Point(460, 340), Waypoint.MyPoint)
                ' The editor's waypoint list must show the new entry at once.
                Assert.Equal(1, Editor.cmbAFWaypointList.Items.Count)
                Dim Preview As Bitmap = Box.Image
                ' The waypoint's diamond has its top corner 5 above the point.
                Assert.NotEqual(Color.White.ToArgb, Preview.GetPixel(Middle.X + 60, Middle.Y + 35).ToArgb)
            End Sub)
    End Sub
End Class
