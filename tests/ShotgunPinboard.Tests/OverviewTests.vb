''' <summary>
''' Builds saved flight plans in the main window and checks the text of the basic brief that the
''' plan overview generates. SavePlan picks a catalogue aircraft, starts a plan, drops waypoints by
''' right-click, lets a setup action edit the plan, pushes the plan back to the window and finalizes
''' it. Brief opens the overview form and returns its generated text, which the tests split into
''' CRLF lines. Main is shared by these helpers, so each test must set it before calling them.
''' </summary>
Public Class OverviewTests
    Private Main As frmMainMap

    ''' <summary>Saves a plan of the given waypoints for the first catalogue aircraft; Setup runs on the plan first.</summary>
    Private Sub SavePlan(Setup As Action(Of AircraftFlightplan), ParamArray Points() As Point)
        ' Index 2 is the entry the summary calls the first catalogue aircraft; StartTests only
        ' checks that the menu has more than two entries.
        Run(Sub() Main.AircraftToolStripMenuItem.DropDownItems(2).PerformClick())
        Run(Sub() Main.StartFlightPlanBtn.PerformClick())
        For Each Where In Points
            ' Item 0 of the right-click menu adds a waypoint, so two points make one leg and three
            ' make two, which the rearm test relies on when it indexes LegsList(1) and
            ' WaypointsList(2).
            RightClickAndChoose(Main, Where, Main.RightClickContextMenu.Items(0))
        Next
        Run(Sub()
                ' Edit, push back and Finalize share one UI call, so nothing else the window
                ' queues runs between them.
                Setup(Main.GetAircraftFlightPlan())
                Main.UpdateAircraftFlightPlan(Main.GetAircraftFlightPlan(), False)
                Main.FinalizeBtn.PerformClick()
            End Sub)
    End Sub

    Private Function Brief() As String
        Run(Sub() Main.PlanOverviewCreateBriefToolStripMenuItem.PerformClick())
        ' The overview form must be shown before its default instance is read.
        Pump()
        Return OnUi(Function()
                        Forms.frmOverviewOfData.btnGenBasicBrief.PerformClick()
                        Return Forms.frmOverviewOfData.txbBrief.Text
                    End Function)
    End Function

    Private Sub ThreePlans()
        Main = MainWindowWithMap()
        ' The Zulu times are given out of order so the brief has to sort them into Dodge 300, Uzi
        ' 450, Colt 600.
        For Each Flight In {("Colt", 600), ("Dodge", 300), ("Uzi", 450)}
            SavePlan(Sub(p)
                         p.PlanName = Flight.Item1
                         p.ZuluTime = Flight.Item2
                     End Sub, New Point(100, 100), New Point(300, 100))
        Next
    End Sub

    <Fact>
    Public Sub BriefListsEachDepartureOnceEarliestFirst()
        ThreePlans()
        ' Empty entries are kept by the split, but only departure lines survive the filter, so
        ' blank lines in the brief cannot change the result.
        Dim Departures = Brief().Split({vbCrLf}, StringSplitOptions.None).Where(Function(l) l.Contains("Departing at Zulu")).ToList()
        Assert.Equal({"Flight Dodge Departing at Zulu Time: 300", "Flight Uzi Departing at Zulu Time: 450", "Flight Colt Departing at Zulu Time: 600"}, Departures)
    End Sub

    <Fact>
    Public Sub RearmWaypointAndLegTasksPrintTheLegsOwnFiguresOnTheirOwnLines()
        Main = MainWindowWithMap()
        SavePlan(Sub(p)
                     p.PlanName = "Colt"
                     ' Leg 0 gets CAP with 15 minutes, leg 1 a rearm at 321 knots, and the third
                     ' waypoint (index 2, printed as Waypoint 3) a rearm of 20 minutes.
                     p.LegsList(0).MyTask = TaskType.CAP
                     p.LegsList(0).ExtraTaskTimeMin = 15
                     p.LegsList(1).PlannedSpeed = 321
                     p.LegsList(1).MyTask = TaskType.RearmAndOrRefuel
                     p.WaypointsList(2).MyTask = TaskType.RearmAndOrRefuel
                     p.WaypointsList(2).ExtraTaskTimeMin = 20
                 End Sub, New Point(100, 100), New Point(300, 100), New Point(300, 300))
        Dim Lines = Brief().Split({vbCrLf}, StringSplitOptions.None)
        Assert.Contains(Lines, Function(l) l.StartsWith("Colt Task On Leg 0 at Zulu") AndAlso l.EndsWith("Alotted Task minutes 15"))
        ' The rearm on leg 1 is expected as the mid-air line that quotes that leg's own 321 knots.
        Assert.Contains(Lines, Function(l) l.StartsWith("Colt Magically RearmAndOrRefuel at Waypoint 3,In Mid Air! at 321 Kts"))
        Assert.Contains(Lines, Function(l) l.StartsWith("HEY!") AndAlso l.EndsWith("Rearm / Refuel?????"))
    End Sub

    <Fact>
    Public Sub SavedBriefAndPackageLoadBack()
        ThreePlans()
        Dim File = TempFile("brief.spm")
        Brief()
        ' The queued path answers the save dialog that the package button opens.
        FilesToChoose.Enqueue(File)
        Run(Sub()
                Forms.frmOverviewOfData.txbBrief.Text = "Push at dawn"
                Forms.frmOverviewOfData.btnSaveBrief.PerformClick()
                Forms.frmOverviewOfData.btnSaveMapandPlan.PerformClick()
            End Sub)
        ' Save Brief must put the edited text into the window's mission plans before the package
        ' is written.
        Assert.Equal("Push at dawn", OnUi(Function() Main.GetMissionFlightPlans().MissionBriefingText))
        Assert.True(IO.File.Exists(File))
        ' A fresh window must read back the same brief and all three plans in the order they were
        ' saved.
        Main = NewMainWindow()
        FilesToChoose.Enqueue(File)
        Run(Sub() Main.LoadMapAndDataToolStripMenuItem.PerformClick())
        Dim Loaded = OnUi(Function() Main.GetMissionFlightPlans())
        Assert.Equal("Push at dawn", Loaded.MissionBriefingText)
        Assert.Equal({"Colt", "Dodge", "Uzi"}, Loaded.ListOfAllPlans.Select(Function(p) p.PlanName))
    End Sub
End Class
