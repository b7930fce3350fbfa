''' <summary>
''' Drives the airfield editor over a main window holding one airfield, and checks that its edits
''' reach the map's airfield object and, through pixel reads, the drawn map. OpenOnAnAirfield sets
''' Main and Editor for each test. Field reads the map's first airfield again on each call, so
''' assertions see what the editor saved. Controls are worked on the UI thread through Run and OnUi,
''' with Pump letting new windows show before Forms hands them out. Messages holds the texts the
''' program reported, and a path queued in FilesToChoose is what the plate window's Add picks up.
''' </summary>
Public Class AirfieldEditorTests
    Private Main As frmMainMap
    Private Editor As frmEditAirfields

    ''' <summary>
    ''' One airfield at (400, 300) made in Create Airfields Mode, with the map showing airfields and
    ''' their waypoints, open in Edit Airfield Details beside that part of the map.
    ''' </summary>
    Private Sub OpenOnAnAirfield()
        Main = MainWindowWithMap()
        ' Create mode stays on after this; ViewPlatesPagesThroughTheAirfieldsPlates clicks it
        ' again before hovering.
        Run(Sub() Main.CreateToolStripMenuItem.PerformClick())
        RightClickAndChoose(Main, New Point(400, 300), Main.AddAirfieldToolStripMenuItem)
        Run(Sub() Main.chbAfWithWpt.Checked = True)
        Run(Sub() Main.EditToolStripMenuItem.PerformClick())
        Pump()
        Editor = OnUi(Function() Forms.frmEditAirfields)
        ' Moved to x 880 so the editor does not cover the map around (400, 300), which the pixel
        ' checks read.
        Run(Sub() Editor.Left = 880)
        Pump()
    End Sub

    Private Function Field() As AirFields
        Return Main.GetAirfieldsOnMap()(0)
    End Function

    <Fact>
    Public Sub NameAltitudeAndGpsReachTheMapsAirfield()
        OpenOnAnAirfield()
        Run(Sub()
                Editor.txbASLAlt.Text = "1500"
                Editor.txbAirfieldGPSN.Text = "36 14"
                ' The first save keeps the unchanged name, after which the button stays disabled
                ' until the name text changes. The altitude and GPS typed before it are there once
                ' the new name is saved.
                Editor.btnAirfieldNameSave.PerformClick()
                Assert.False(Editor.btnAirfieldNameSave.Enabled)
                Editor.txbAirfieldName.Text = "Nellis"
                Assert.True(Editor.btnAirfieldNameSave.Enabled)
                Editor.btnAirfieldNameSave.PerformClick()
            End Sub)
        Assert.Equal({"Nellis", "1500", "36 14"}, {Field.AirfieldName, CStr(Field.AltitudeASL), Field.GPSN})
        ' DetailString begins with the name, a line break and the altitude.
        Assert.StartsWith("Nellis" & vbCrLf & "Alt ASL: 1500", Field.DetailString)
    End Sub

    <Fact>
    Public Sub RunwayIsAddedEditedAndDeleted()
        OpenOnAnAirfield()
        Run(Sub()
                Editor.txbRunwayBearing.Text = "3"
                Editor.txbRunwayBearingOtherend.Text = "21"
                Editor.cmbLCR.SelectedIndex = 0
                ' Bearings 3 and 21 with the first L/C/R choice give "3L 21R", L at one end and R
                ' at the other; index 1, below, puts C at both ends.
                Editor.btnNewRunway.PerformClick()
            End Sub)
        Assert.Equal("3L 21R", Field.AllRunways.Single().RunwayName)
        ' A bearing that is not a number is reported; nothing is added or changed.
        Run(Sub()
                Editor.txbRunwayBearing.Text = "N"
                Editor.txbRunwayBearingOtherend.Text = "21"
                Editor.btnNewRunway.PerformClick()
                Editor.cmbRwyList.SelectedIndex = 0
                Editor.txbRunwayBearing.Text = ""
                Editor.btnSaveRunwayEdit.PerformClick()
            End Sub)
        ' Both failures report the same text, so the last two messages are compared.
        Assert.Equal({"Could not save. No Data", "Could not save. No Data"}, Messages.Skip(Messages.Count - 2))
        Assert.Equal("3L 21R", Field.AllRunways.Single().RunwayName)
        Run(Sub()
                Editor.cmbRwyList.SelectedIndex = 0
                Editor.txbRunwayBearing.Text = "4"
                Editor.txbRunwayBearingOtherend.Text = "22"
                Editor.cmbLCR.SelectedIndex = 1
                Editor.btnSaveRunwayEdit.PerformClick()
            End Sub)
        Assert.Equal("4C 22C", Field.AllRunways.Single().RunwayName)
        Run(Sub()
                Editor.cmbRwyList.SelectedIndex = 0
                Editor.btnDeleteSelectedRunway.PerformClick()
            End Sub)
        Assert.Empty(Field.AllRunways)
    End Sub

    <Fact>
    Public Sub RadioIsAddedEditedAndDeleted()
        OpenOnAnAirfield()
        Run(Sub()
                Editor.txbRadioWho.Text = "Tower"
                Editor.txbRadioChannel.Text = "uhf"
                Editor.TxbRadioFreq.Text = "327.0"
                Editor.btnAddFreq.PerformClick()
            End Sub)
        ' The channel is upper-cased, and FullString joins who, channel and frequency with spaces.
        Assert.Equal("Tower UHF 327.0", Field.AllRadios.Single().FullString)
        ' The airfield's details on the map, the radio line among them.
        Dim Details As New Rectangle(415, 265, 200, 100)
        ' Pixels of the details box before the edit; they must differ afterwards, showing the edit
        ' redrew the map.
        Dim Before = MapShows(Main, Details)
        Run(Sub()
                Editor.cmbRadioFreqList.SelectedIndex = 0
                Editor.txbRadioWho.Text = "Ground"
                Editor.btnSaveRadioEdit.PerformClick()
            End Sub)
        Assert.Equal("Ground UHF 327.0", Field.AllRadios.Single().FullString)
        Assert.NotEqual(Before, MapShows(Main, Details))
        Run(Sub()
                Editor.cmbRadioFreqList.SelectedIndex = 0
                Editor.btnDeleteSelectedFrequency.PerformClick()
            End Sub)
        Assert.Empty(Field.AllRadios)
    End Sub

    <Fact>
    Public Sub WaypointIsAddedInThePreviewEditedAndDeleted()
        OpenOnAnAirfield()
        Dim Box = Editor.EditWaypointpBox
        ' Centre of the editor's waypoint preview box.
        Dim Middle = OnUi(Function() New Point(CInt(Box.Width / 2), CInt(Box.Height / 2)))
        ' Delete with no waypoint to delete is reported.
        Run(Sub() Editor.btnDeletAirWpt.PerformClick())
        ' Messages.Last is the newest text reported.
        Assert.StartsWith("There is a mismatch", Messages.Last)
        ' The waypoint's diamond on the map, drawn in black and grey.
        Dim Diamond = Function() MapShows(Main, New Rectangle(343, 293, 15, 15)).Where(Function(c) c.R < 180 AndAlso c.G < 180 AndAlso c.B < 180).Count
        Assert.Equal(0, Diamond())
        ' A right-click 50 pixels left of the preview's centre places the waypoint at (350, 300),
        ' 50 map pixels left of the airfield at (400, 300); the preview is thus centred on the
        ' airfield at the map's scale.
        RightClick(Box, New Point(Middle.X - 50, Middle.Y))
        Run(Sub() Editor.AddAirfieldWaypointToolStripMenuItem.PerformClick())
        Assert.Equal(New Point(350, 300), Field.EntryAndExitPoints.Single().MyPoint)
        Assert.True(Diamond() > 10)
        Run(Sub()
                Editor.cmbAFWaypointList.SelectedIndex = 0
                Editor.txbEntryPName.Text = "Gate"
                Editor.cmbFlightRules.SelectedIndex = 1
                Editor.txbRuleLower.Text = "500"
                Editor.txbRuleUpper.Text = "2000"
                Editor.btnSaveWptChanges.PerformClick()
            End Sub)
        Assert.Equal("Gate", Field.EntryAndExitPoints.Single().Name)
        ' Rule index 1 with limits 500 and 2000 reads "Between 500-2000" on the map.
        Assert.Equal("Between 500-2000", Field.EntryAndExitPoints.Single().WaypointDetailsOnMap)
        Run(Sub()
                Editor.cmbAFWaypointList.SelectedIndex = 0
                Editor.btnDeletAirWpt.PerformClick()
            End Sub)
        Assert.Empty(Field.EntryAndExitPoints)
        ' The deleted waypoint's diamond is gone from the map as well.
        Assert.Equal(0, Diamond())
    End Sub

    ''' <summary>Two plate images under Saved Packages, added to the airfield with Add/Edit Plates.</summary>
    Private Function AddTwoPlates() As frmAddEditPlates
        ' The plates live under the startup path, and the plate window shows each by its path
        ' relative to that folder.
        Dim Folder = Path.Combine(Application.StartupPath, "Saved Packages", "TestPlates")
        Directory.CreateDirectory(Folder)
        For Each Name In {"ils.png", "taxi.png"}
            Using Plate As New Bitmap(40, 60)
                Plate.Save(Path.Combine(Folder, Name), Imaging.ImageFormat.Png)
            End Using
        Next
        Run(Sub() Editor.btnAddEditPlates.PerformClick())
        Pump()
        Dim Plates = OnUi(Function() Forms.frmAddEditPlates)
        For Each Name In {"ils.png", "taxi.png"}
            ' Each path is queued just before its Add click, so ils is added first and taxi
            ' second.
            FilesToChoose.Enqueue(Path.Combine(Folder, Name))
            Run(Sub() Plates.btnAdd.PerformClick())
        Next
        Return Plates
    End Function

    <Fact>
    Public Sub PlatesAreAddedPagedRemovedAndSaved()
        OpenOnAnAirfield()
        Dim Plates = AddTwoPlates()
        Dim Shown = Function() OnUi(Function() Plates.lblOneOf.Text & " " & Plates.lblLocation.Text)
        ' After adding, the last plate added, taxi, is shown as 2 of 2.
        Assert.Equal("2 of 2 Saved Packages\TestPlates\taxi.png", Shown())
        ' Forward from the last plate wraps to the first, and back from the first wraps to the
        ' last.
        Run(Sub() Plates.btnForward.PerformClick())
        Assert.Equal("1 of 2 Saved Packages\TestPlates\ils.png", Shown())
        Run(Sub() Plates.btnback.PerformClick())
        Assert.Equal("2 of 2 Saved Packages\TestPlates\taxi.png", Shown())
        ' The shown image keeps the 40 by 60 size of the saved bitmap.
        Assert.Equal(New Size(40, 60), OnUi(Function() Plates.pbPlateView.Image.Size))
        Run(Sub()
                ' Remove drops the shown plate, taxi, and Save writes the remaining path list to
                ' the airfield.
                Plates.btnRemove.PerformClick()
                Plates.btnSave.PerformClick()
            End Sub)
        Assert.Equal("1 of 1", OnUi(Function() Plates.lblOneOf.Text))
        Assert.Equal({"Saved Packages\TestPlates\ils.png"}, Field.AirfieldPlates)
    End Sub

    <Fact>
    Public Sub ViewPlatesPagesThroughTheAirfieldsPlates()
        OpenOnAnAirfield()
        Run(Sub() AddTwoPlates().btnSave.PerformClick())
        ' Closing the editor and clicking Create again turns Create mode back off before plates
        ' are viewed.
        Run(Sub() Editor.Close())
        Run(Sub() Main.CreateToolStripMenuItem.PerformClick())
        ' View Plates is chosen with the pointer resting on the airfield, whose two plates the
        ' board then shows.
        Mouse(Main.MapPbox, "Move", New Point(402, 301), MouseButtons.None)
        Run(Sub() Main.ViewPlatesToolStripMenuItem.PerformClick())
        ' The pointer leaves the airfield (its tooltip can keep Mono busy) before the board is drawn.
        Mouse(Main.MapPbox, "Move", New Point(700, 700), MouseButtons.None)
        Pump()
        Dim Board = OnUi(Function() Forms.frmKneeboard)
        ' The Next button must stay inside the board at its opening width and after the board is
        ' widened by 150.
        For Each Growth In {0, 150}
            Run(Sub()
                    Board.Width += Growth
                    Assert.True(Board.ClientRectangle.Contains(Board.btnNext.Bounds), Board.btnNext.Bounds.ToString & " outside " & Board.ClientSize.ToString)
                End Sub)
        Next
        Dim Shown = Function() OnUi(Function() Board.lblNumOfNum.Text)
        Assert.Equal("1 of 2", Shown())
        Assert.NotNull(OnUi(Function() Board.pbKneeboard.Image))
        ' Next from the last plate wraps to the first; Prev from the first wraps to the last.
        Run(Sub() Board.btnNext.PerformClick())
        Assert.Equal("2 of 2", Shown())
        Run(Sub() Board.btnNext.PerformClick())
        Assert.Equal("1 of 2", Shown())
        Run(Sub() Board.btnPrev.PerformClick())
        Assert.Equal("2 of 2", Shown())
        ' No "Could not find" message means both saved plate files were found.
        Assert.Empty(Messages.Where(Function(m) m.StartsWith("Could not find")))
    End Sub
End Class
