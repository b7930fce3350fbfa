''' <summary>
''' Works the pilot creator, the custom aircraft creator and the map marker editor through their
''' forms as a user would, always on the UI thread. Each form is reached through its default
''' instance after Pump lets it open, and file dialogs take paths from FilesToChoose in the order
''' the tests queue them. The results are then read back from the main window: the roster and menus
''' directly, and the private map lists through Peek. This shows each form's buttons reached the
''' window's own state.
''' </summary>
Public Class PilotAircraftMarkerTests
    <Fact>
    Public Sub CreatePilotKeepsTheChosenJobForRosterAndFile()
        Dim Main = NewMainWindow()
        Dim File = TempFile("goose.spt")
        Run(Sub() Main.CreatePilotToolStripMenuItem.PerformClick())
        Pump()
        Dim Create = OnUi(Function() Forms.frmCreatePilot)
        ' A tail number that is not a whole number saves nobody.
        Run(Sub()
                Create.CallTxt.Text = "Ice"
                Create.NmTxt.Text = "Ice Smith"
                Create.txbPreferredTailNum.Text = "1O1"
                Create.SaveBtn.PerformClick()
                ' No path is queued here, so any save dialog is cancelled; an empty roster
                ' afterwards shows that neither button added the pilot.
                Create.btnSaveToDisk.PerformClick()
            End Sub)
        Assert.Empty(Main.GiveMePilotRoster())
        ' Maverick is saved with SaveBtn only, while Goose goes through Save to Disk with a queued
        ' path and must both reach the roster and be written to the file.
        For Each Entry In {("Maverick", DriverJob.WZO, Nothing), ("Goose", DriverJob.RIO, File)}
            Run(Sub()
                    Create.CallTxt.Text = Entry.Item1
                    Create.NmTxt.Text = Entry.Item1 & " Smith"
                    ' The job is chosen as a DriverJob value, and the roster must report that same
                    ' value by name.
                    Create.cbxPreferredJob.SelectedItem = Entry.Item2
                    Create.txbPreferredTailNum.Text = "101"
                    If Entry.Item3 Is Nothing Then
                        Create.SaveBtn.PerformClick()
                    Else
                        FilesToChoose.Enqueue(Entry.Item3)
                        Create.btnSaveToDisk.PerformClick()
                    End If
                End Sub)
        Next
        Dim Roster = Main.GiveMePilotRoster()
        ' The roster keeps creation order, Maverick then Goose, and both read back tail number
        ' 101.
        Assert.Equal({"Maverick Maverick Smith WZO 101", "Goose Goose Smith RIO 101"}, Roster.Select(Function(p) p.Callsign & " " & p.PilotFormalName & " " & p.DriverTask.ToString & " " & p.TailNumber))
        Assert.True(IO.File.Exists(File))
        Run(Sub() Main.ViewRosterToolStripMenuItem.PerformClick())
        Pump()
        Run(Sub()
                ' With two pilots, lbl2 holds the second, Goose, and lbl3 stays hidden because
                ' there is no third.
                Assert.Equal("Goose", Forms.frmPilotRosterView.lbl2.Text)
                Assert.True(Forms.frmPilotRosterView.lbl2.Visible)
                Assert.False(Forms.frmPilotRosterView.lbl3.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub CreateCustomAndSaveAddsToTheMenuAndWritesIt()
        Dim Main = NewMainWindow()
        Dim File = TempFile("custom.spa")
        Run(Sub() Main.CreateCustomAndSaveToolStripMenuItem.PerformClick())
        Pump()
        ' The path is queued before the failed attempt, so that attempt must not use it; the file
        ' existing at the end shows the second attempt wrote it.
        FilesToChoose.Enqueue(File)
        ' The count taken here proves the refused save added no menu entry.
        Dim Before = OnUi(Function() Main.AircraftToolStripMenuItem.DropDownItems.Count)
        ' Text in a number box that is not a number is reported and nothing is made.
        Run(Sub()
                Dim Create = Forms.frmCreateNewAircraft
                Create.txbName.Text = "Phantom"
                Create.txbNato.Text = "F-4E"
                Create.txbCruise.Text = "4.8.0"
                Create.btnSaveAircraft.PerformClick()
            End Sub)
        ' Messages.Last is the text of the message box the refused save raised.
        Assert.Equal("Speeds, ceiling, weight, fuel and PPM take numbers only", Messages.Last)
        Assert.Equal(Before, OnUi(Function() Main.AircraftToolStripMenuItem.DropDownItems.Count))
        Run(Sub()
                Dim Create = Forms.frmCreateNewAircraft
                Create.txbCruise.Text = "480"
                Create.txbPPM.Text = "90"
                Create.txbAircraftCallsign.Text = "Ghost"
                Create.cmbHowManySpots.SelectedIndex = 1
                Create.btnSaveAircraft.PerformClick()
            End Sub)
        Dim Items = OnUi(Function() Main.AircraftToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToList())
        ' Name, NATO name and callsign are joined with spaces into the new entry, which is added
        ' at the end of the menu.
        Assert.Equal("Phantom F-4E Ghost", Items.Last)
        Assert.True(IO.File.Exists(File))
    End Sub

    <Fact>
    Public Sub DeleteMapMarkersAndDivertsLeavesMapAndPlanInStep()
        Dim Main = MainWindowWithMap()
        ' One marker of each kind is placed: a smoke, a POI named Bridge, a note, and then a
        ' two-waypoint plan whose leg gets a divert at (400,400).
        RightClickAndChoose(Main, New Point(100, 300), OnUi(Function() Main.SmokeToolStripMenuItem.DropDownItems(1)))
        RightClickAndChoose(Main, New Point(200, 300), Main.AddMapPOIToolStripMenuItem)
        Run(Sub() Main.MapWaypointTextbox.Text = "Bridge")
        ' Enter in the name box commits the POI, and below the note, without a button.
        Press(Main.MapWaypointTextbox, ChrW(13))
        RightClickAndChoose(Main, New Point(300, 300), Main.AddMapNotesToolStripMenuItem)
        Run(Sub() Main.txbMapConcept.Text = "SAM ring")
        Press(Main.txbMapConcept, ChrW(13))
        Run(Sub() Main.StartFlightPlanBtn.PerformClick())
        For Each Where In {New Point(100, 100), New Point(300, 100)}
            RightClickAndChoose(Main, Where, Main.RightClickContextMenu.Items(0))
        Next
        RightClickAndChoose(Main, New Point(400, 400), Main.AddDivertToLegToolStripMenuItem)
        Run(Sub() Main.DeleteMapMarkersAndDivertsToolStripMenuItem.PerformClick())
        Pump()
        Dim Markers = OnUi(Function() Forms.frmMapMarkers)
        Run(Sub()
                Markers.chbMapObjects.SelectedIndex = 0
                Markers.chbMapConcepts.SelectedIndex = 0
                Markers.btnDeleteObject.PerformClick()
                ' A concept was selected before the object was deleted, yet its button is disabled
                ' afterwards, so each list is selected again right before its own button is
                ' pressed.
                Assert.False(Markers.btnDeleteConcept.Enabled)
                For Each Pick In {(Markers.chbMapConcepts, Markers.btnDeleteConcept), (Markers.chbMapWaypoints, Markers.btnDeleteWpt), (Markers.chbDiverts, Markers.btnDeleteDiverts)}
                    Pick.Item1.SelectedIndex = 0
                    Pick.Item2.PerformClick()
                Next
            End Sub)
        Dim Plan = OnUi(Function() Main.GetAircraftFlightPlan())
        Assert.Empty(CType(Peek(Main, "MapObjects"), List(Of MapObject)))
        Assert.Empty(CType(Peek(Main, "MapConcepts"), List(Of MapConcept)))
        Assert.Empty(CType(Peek(Main, "MapWaypoints"), List(Of MapWaypoint)))
        Assert.Empty(Plan.DivertLegsList)
        ' Deleting the divert must clear both divert flags on leg 0, not only the divert list.
        Assert.False(Plan.LegsList(0).HasDivert Or Plan.LegsList(0).OwnsADivertLeg)
        RightClickAndChoose(Main, New Point(450, 400), Main.AddDivertToLegToolStripMenuItem)
        ' A new divert at (450,400) must be the only one, which shows the plan takes diverts again
        ' after a delete.
        Assert.Equal(New Point(450, 400), Plan.DivertLegsList.Single().SecondWaypoint)
    End Sub

    <Fact>
    Public Sub AContactAloneEnablesDeleteMapMarkersAndDiverts()
        Dim Main = MainWindowWithMap()
        ' With no markers on the map the item starts disabled, and one friendly-forces contact
        ' alone must enable it.
        Assert.False(OnUi(Function() Main.DeleteMapMarkersAndDivertsToolStripMenuItem.Enabled))
        RightClickAndChoose(Main, New Point(100, 300), OnUi(Function() Main.FForcesToolStripMenuItem.DropDownItems(0)))
        Assert.True(OnUi(Function() Main.DeleteMapMarkersAndDivertsToolStripMenuItem.Enabled))
    End Sub
End Class
