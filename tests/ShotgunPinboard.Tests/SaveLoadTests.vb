''' <summary>
''' Round-trips the program's files: a full package, a map-only package, pilot and roster files, and
''' single-aircraft and whole-catalogue files. Each is saved from one main window and loaded into a
''' fresh one, then checked against what was built. BuildPackage and SavePackage make the shared
''' starting point. Every dialog takes its path from FilesToChoose, so each path is queued just
''' before the click that opens that dialog. The last test feeds every loader a file holding an
''' unrelated serialized type. It expects a message and an unchanged roster, catalogue and mode.
''' </summary>
Public Class SaveLoadTests
    ''' <summary>A map with a saved plan, the current plan, a red smoke, an airfield, a POI, a note and a roster pilot.</summary>
    Private Function BuildPackage() As frmMainMap
        ' The 1000 by 800 size is what the load tests check as the image size after loading.
        Dim Main = MainWindowWithMap(1000, 800)
        Run(Sub() Main.PilotsCreated(New AssignedPilot("Iceman", "Tom Kazansky", DriverJob.Pilot, "LT", 7)))
        Run(Sub() Main.CreateToolStripMenuItem.PerformClick())
        RightClickAndChoose(Main, New Point(500, 350), Main.AddAirfieldToolStripMenuItem)
        Run(Sub() Main.CreateToolStripMenuItem.PerformClick())
        ' Entry 2 of the smoke menu is expected to draw red, which the load tests count with
        ' RedPixels around (150,300).
        RightClickAndChoose(Main, New Point(150, 300), OnUi(Function() Main.SmokeToolStripMenuItem.DropDownItems(2)))
        RightClickAndChoose(Main, New Point(250, 300), Main.AddMapPOIToolStripMenuItem)
        Run(Sub() Main.MapWaypointTextbox.Text = "Bridge")
        Press(Main.MapWaypointTextbox, ChrW(13))
        RightClickAndChoose(Main, New Point(350, 300), Main.AddMapNotesToolStripMenuItem)
        Run(Sub() Main.txbMapConcept.Text = "SAM ring")
        Press(Main.txbMapConcept, ChrW(13))
        Run(Sub() Main.AircraftToolStripMenuItem.DropDownItems(2).PerformClick())
        Run(Sub() Main.StartFlightPlanBtn.PerformClick())
        For Each Where In {New Point(100, 100), New Point(300, 100), New Point(600, 500), New Point(700, 500)}
            RightClickAndChoose(Main, Where, Main.RightClickContextMenu.Items(0))
            ' After the second waypoint the plan is finalized and a new one is started, so one
            ' plan is saved and the current plan keeps (600,500) and (700,500).
            If Where.X = 300 Then Run(Sub()
                                          Main.FinalizeBtn.PerformClick()
                                          Main.StartFlightPlanBtn.PerformClick()
                                      End Sub)
        Next
        Return Main
    End Function

    ''' <summary>Saves the whole package with File › Save Map and Plan to File.</summary>
    Private Function SavePackage(Main As frmMainMap) As String
        Dim File = TempFile("full.spm")
        Run(Sub() Main.SaveMapAndDataToolStripMenuItem.PerformClick())
        Pump()
        ' The overview form opens first and its package button then opens the save dialog, so the
        ' path is queued only after Pump.
        FilesToChoose.Enqueue(File)
        Run(Sub() Forms.frmOverviewOfData.btnSaveMapandPlan.PerformClick())
        Return File
    End Function

    <Fact>
    Public Sub FullPackageComesBackDrawnInReadyMode()
        Dim Before = BuildPackage()
        Dim File = SavePackage(Before)
        Dim Main = NewMainWindow()
        FilesToChoose.Enqueue(File)
        Run(Sub() Main.LoadMapAndDataToolStripMenuItem.PerformClick())
        Pump()
        Run(Sub()
                Assert.Equal(New Size(1000, 800), Main.MapPbox.Image.Size)
                Assert.Equal("Ready", Main.lblMode.Text)
                Assert.True(Main.ZoominBtn.Enabled)
                ' One saved plan must appear both in the mission plans and in the selector, while
                ' the unsaved current plan comes back with its last waypoint at (700,500).
                Assert.Single(Main.GetMissionFlightPlans().ListOfAllPlans)
                Assert.Equal(1, Main.CmbMissionPlanDataSelector.Items.Count)
                Assert.Equal(New Point(700, 500), Main.GetAircraftFlightPlan().WaypointsList.Last.MyPoint)
                Assert.Equal(New Point(500, 350), Main.GetAirfieldsOnMap().Single().ThisMapItemLocation)
                Assert.Equal("Iceman", Main.GiveMePilotRoster().Single().Callsign)
            End Sub)
        ' The ruler's pixel length must survive the round trip unchanged.
        Assert.Equal(1733, CType(Peek(Main, "CurrentRuler"), Ruler).PixelLength)
        Assert.Equal(BrushColour.Red, CType(Peek(Main, "MapObjects"), List(Of MapObject)).Single().SmokeBrush)
        Assert.Equal("Bridge", CType(Peek(Main, "MapWaypoints"), List(Of MapWaypoint)).Single().Name)
        Assert.Single(CType(Peek(Main, "MapConcepts"), List(Of MapConcept)))
        ' The smoke is checked on screen as well as in the list, so the load must also redraw it.
        Assert.True(RedPixels(Main, New Point(150, 300)) > 10)
    End Sub

    <Fact>
    Public Sub MapOnlyLoadBringsTheMapAndMarkersButNoPlansAndKeepsTheRoster()
        Dim Before = BuildPackage()
        Dim Full = SavePackage(Before)
        Dim MapOnly = TempFile("map.spm")
        FilesToChoose.Enqueue(MapOnly)
        ' The map-only file is saved from the same window after the full package, so both files
        ' describe the same map.
        Run(Sub() Before.SaveOnlyMapAndDataToolStripMenuItem.PerformClick())
        Dim Main = NewMainWindow()
        ' A different pilot is put in the new window's roster, and neither map-only load may
        ' replace it.
        Run(Sub() Main.PilotsCreated(New AssignedPilot("Viper", "Mike Metcalf", DriverJob.Pilot, "CDR", 1)))
        ' The same map-only load is run on both files, so even the full package must come in
        ' without its plans or current plan.
        For Each File In {MapOnly, Full}
            FilesToChoose.Enqueue(File)
            Run(Sub() Main.LoadOnlyMapAndMapDataToolStripMenuItem.PerformClick())
            Pump()
            Run(Sub()
                    Assert.Equal(New Size(1000, 800), Main.MapPbox.Image.Size)
                    Assert.Equal(New Point(500, 350), Main.GetAirfieldsOnMap().Single().ThisMapItemLocation)
                    Assert.Empty(Main.GetMissionFlightPlans().ListOfAllPlans)
                    Assert.Empty(Main.CmbMissionPlanDataSelector.Items)
                    Assert.Empty(Main.GetAircraftFlightPlan().LegsList)
                    Assert.Equal("Viper", Main.GiveMePilotRoster().Single().Callsign)
                End Sub)
            Assert.Equal("Bridge", CType(Peek(Main, "MapWaypoints"), List(Of MapWaypoint)).Single().Name)
            Assert.True(RedPixels(Main, New Point(150, 300)) > 10)
        Next
    End Sub

    <Fact>
    Public Sub PilotAndRosterFilesLoadBack()
        Dim Main = NewMainWindow()
        Dim Pilot = TempFile("pilot.spt")
        Dim Roster = TempFile("roster.spr")
        Run(Sub() Main.PilotsCreated(New AssignedPilot("Hollywood", "Rick Neven", DriverJob.CoPilot, "LT", 3)))
        FilesToChoose.Enqueue(Pilot)
        ' True makes this call use the queued pilot path, so the pilot file holds Jester alone,
        ' while the roster file saved next holds both pilots.
        Run(Sub() Main.PilotsCreated(New AssignedPilot("Jester", "Ron Kerner", DriverJob.RIO, "LCDR", 5), True))
        FilesToChoose.Enqueue(Roster)
        Run(Sub() Main.SavePilotRosterToolStripMenuItem.PerformClick())
        Main = NewMainWindow()
        FilesToChoose.Enqueue(Pilot)
        Run(Sub() Main.LoadPilotToolStripMenuItem.PerformClick())
        Assert.Equal({"Jester RIO"}, Main.GiveMePilotRoster().Select(Function(p) p.Callsign & " " & p.DriverTask.ToString))
        FilesToChoose.Enqueue(Roster)
        Run(Sub() Main.LoadPilotRosterToolStripMenuItem.PerformClick())
        ' The roster file replaces the one pilot already loaded: the result is the saved order,
        ' and Jester does not appear twice.
        Assert.Equal({"Hollywood CoPilot", "Jester RIO"}, Main.GiveMePilotRoster().Select(Function(p) p.Callsign & " " & p.DriverTask.ToString))
    End Sub

    <Fact>
    Public Sub AircraftPackageReplacesTheListAndASingleAircraftIsAdded()
        Dim Main = NewMainWindow()
        Dim OneAircraft = TempFile("one.spa")
        Dim Package = TempFile("all.spa")
        Run(Sub() Main.TakeNewAircraft(False, "Huey", "UH-1", 90, 110, 12000, 9000, 1400, 10, CrewinAircraft.TwoSeatMultiCrew))
        ' PackageSize is the catalogue count with Huey included, which the whole-catalogue file
        ' must restore.
        Dim PackageSize = CType(Peek(Main, "AllAircraft"), List(Of Aircraft)).Count
        FilesToChoose.Enqueue(OneAircraft)
        ' False saves the one aircraft and True saves the whole catalogue.
        Run(Sub() Main.SaveAircraftToDisk(False))
        FilesToChoose.Enqueue(Package)
        Run(Sub() Main.SaveAircraftToDisk(True))
        Main = NewMainWindow()
        Dim Catalogue = Function() CType(Peek(Main, "AllAircraft"), List(Of Aircraft))
        Dim Builtin = Catalogue().Count
        FilesToChoose.Enqueue(OneAircraft)
        Run(Sub() Main.LoadCustomAircraftToolStripMenuItem.PerformClick())
        ' A single-aircraft file adds one entry to the built-in catalogue and puts it last in the
        ' menu.
        Assert.Equal(Builtin + 1, Catalogue().Count)
        Assert.Equal("Huey UH-1", OnUi(Function() Main.AircraftToolStripMenuItem.DropDownItems(Main.AircraftToolStripMenuItem.DropDownItems.Count - 1).Text))
        FilesToChoose.Enqueue(Package)
        Run(Sub() Main.LoadCustomAircraftToolStripMenuItem.PerformClick())
        ' The whole-catalogue file replaces the list rather than adding to it, and the menu keeps
        ' two entries besides the aircraft, consistent with the first aircraft sitting at index 2.
        Assert.Equal(PackageSize, Catalogue().Count)
        Assert.Equal(PackageSize + 2, OnUi(Function() Main.AircraftToolStripMenuItem.DropDownItems.Count))
    End Sub

    <Fact>
    Public Sub AFileHoldingAnotherKindOfObjectIsRefusedBeforeItIsMade()
        Dim Main = NewMainWindow()
        Run(Sub() Main.PilotsCreated(New AssignedPilot("Viper", "Mike Metcalf", DriverJob.Pilot, "CDR", 1)))
        Dim Catalogue = CType(Peek(Main, "AllAircraft"), List(Of Aircraft)).Count
        Dim File = TempFile("version.spm")
        Using Stream = IO.File.Create(File)
            ' BinaryFormatter writes a well-formed serialized object, but of a type none of the
            ' four loaders expects.
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(Stream, New Version(1, 2))
        End Using
        For Each Load In {Main.LoadMapAndDataToolStripMenuItem, Main.LoadPilotToolStripMenuItem, Main.LoadPilotRosterToolStripMenuItem, Main.LoadCustomAircraftToolStripMenuItem}
            ' Messages are cleared each time so Single sees only the message from this load.
            Messages.Clear()
            FilesToChoose.Enqueue(File)
            Run(Sub() Load.PerformClick())
            Assert.Contains("The file holds System.Version, which this program does not save.", Messages.Single())
        Next
        ' The roster, the catalogue count and the start mode must all be as they were before the
        ' four refused loads.
        Assert.Equal("Viper", Main.GiveMePilotRoster().Single().Callsign)
        Assert.Equal(Catalogue, CType(Peek(Main, "AllAircraft"), List(Of Aircraft)).Count)
        Assert.Equal("Ready to Load a map", OnUi(Function() Main.lblMode.Text))
    End Sub
End Class
