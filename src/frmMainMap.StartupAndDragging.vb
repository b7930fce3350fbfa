' Sets up the main map form and handles pressing and dragging items on the map. The Load handler
' builds the shared lists, the built-in aircraft, ground force and air force catalogues, and the
' drawing pens and fonts. It then fills the right-click and aircraft menus from those catalogues,
' so menu positions follow list order. The properties near the top wrap mode flags whose backing
' fields live in other parts of the class. A left press records where a drag began, and
' MouseCollision and DivertToNearAirfieldCollision say what is being dragged; DraggingItemsOnMap
' then moves that item to the cursor, recalculates the plan and redraws.
Imports ShotgunPinboard.ClsRequiredClasses
Partial Public Class frmMainMap
    Inherits Form

    ''' <summary>
    ''' Only runs the designer setup; the lists, menus, pens and collision items are all built later
    ''' in frmMainMap_Load, not here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "               Publicly Accessible Properties and Functions"
    'Variables used for Encapsulation (Which hide publicly accessible information from other classes. See region below)
    Private LockWindowsFromOpening As Boolean = False 'this is used for locking other windows made to edit items on the map from opening

    ''' <summary>
    ''' Each mode property passes straight through to one backing field. Setting one does not clear
    ''' any other, so switching modes means setting every flag that has to change.
    ''' </summary>
    Public Property isinReadyMode As Boolean
        Get
            Return ReadyMode
        End Get
        Set(value As Boolean)
            ReadyMode = value
        End Set
    End Property

    Public Property isinRulerMode As Boolean
        Get
            Return RulerMode
        End Get
        Set(value As Boolean)
            RulerMode = value
        End Set
    End Property

    Public Property isinFlightPlanMode As Boolean
        Get
            Return FlightPlanMode
        End Get
        Set(value As Boolean)
            FlightPlanMode = value
        End Set
    End Property

    Public Property isinCreateAirfieldsMode As Boolean
        Get
            Return AirfieldsMode
        End Get
        Set(value As Boolean)
            AirfieldsMode = value
        End Set
    End Property

    ''' <summary>
    ''' Any assignment here also forces ready mode on, so setting isMapLoaded to False still leaves
    ''' isinReadyMode True.
    ''' </summary>
    Public Property isMapLoaded As Boolean
        Get
            Return MapLoad
        End Get
        Set(value As Boolean)
            MapLoad = value
            isinReadyMode = True
        End Set
    End Property

    ''' <summary>
    ''' Like isMapLoaded, any assignment here, True or False, also turns ready mode on.
    ''' </summary>
    Public Property MapJustLoaded As Boolean
        Get
            Return MapJLoaded
        End Get
        Set(value As Boolean)
            MapJLoaded = value
            isinReadyMode = True
        End Set
    End Property

    Public Property isInEditRulerMode As Boolean
        Get
            Return RulerEdit
        End Get
        Set(value As Boolean)
            RulerEdit = value
        End Set
    End Property

    Public Property AreObjectsOnMap As Boolean
        Get
            Return ObjectsOMap
        End Get
        Set(value As Boolean)
            ObjectsOMap = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes a Boolean flag as an Integer through VB conversions. True reads back as -1 and False
    ''' as 0. On set, 0 becomes False and any other number, such as 1 or -1, becomes True.
    ''' </summary>
    Public Property AircraftSelectedForDefaultPlan As Integer
        Get
            Return CInt(FPHasAircraftAssigned)
        End Get
        Set(value As Integer)
            FPHasAircraftAssigned = CBool(value)
        End Set
    End Property

    Public Property WhatModeAreWeIn As Integer
        Get
            Return Mode
        End Get
        Set(value As Integer)
            Mode = value
        End Set
    End Property

#Region "Encapsulation"

    Public Function GetLockWindowsFromOpening() 'See above for what this var is for, See below to understand more about what encapsulation actually is
        Return LockWindowsFromOpening
    End Function

    Public Sub SetLockWindowsFromOpening(ByVal Locked As Boolean) ' this should hide the actual information from other classes, notably edit saved flightplans, so it uses public sub as a middleman ..... Actually its Encapsulation which is a way of hiding data from other classes, e.g.. GetLockWindowsFromOpening and SetLockWindowsFromOpening are both Public subs and this is the only way ather classes can see if the main form is within the right mode to import files, and the only way they can access the value they do not actually get dicrectly the connection is indirect. 
        LockWindowsFromOpening = Locked
    End Sub

#End Region


#End Region

#Region "               Global Declarations"
    '################################        Form Level Variables                 ################################
    Dim MousePosCord As New Point
    ''' <summary>
    ''' Set to True by a left press in MapPbox_MouseDown, whether the press lands on empty map or on
    ''' a hit item.
    ''' </summary>
    Dim IsMouseLeftDragging As Boolean = False
    Dim PathComplete As Boolean = False


    Dim MapZoomWPercent As Integer = 0 'this is used to see what percentage the map has been zoomed on so i can multiply all map objects by that to keep them the same ratio on the map when using the map object search aircraft function.


    ''' <summary>
    ''' These index fields start at -1, which matches no list position, so -1 stands for nothing
    ''' hovered, selected or dragged.
    ''' </summary>
    Dim WaypointMouseOver As Integer = -1
    Dim SelectedWaypoint As Integer = -1
    Dim MapObjectDragged As Integer = -1
    ''' <summary>
    ''' Set together with IsMouseLeftDragging when a left press lands on a hit item, or on an
    ''' airfield in airfields mode, but not when the press is on empty map.
    ''' </summary>
    Private DraggingWptPlans As Boolean = False




    '################################        Timer vars                                           ################################
    Dim Timerseconds As Integer = 0
    Dim timerfirstrun As Boolean = True
    Dim timeminutes As Integer
    Dim timerhours As Integer


    '################################        Form size constants                              ################################
    Dim MainFormOriginalW As Integer = 1291  '    1291                    
    Dim MainFormOriginalH As Integer = 719          '    719
    Dim CurrentFormW As Integer = 0 ' taken from the window's own size when it loads
    Dim CurrentFormH As Integer = 0


    'Variables for calculating how far the ruler should be on the map
    Dim defaultRulerPixels As Integer = 1733 'headerrulerpixels - first ruler setting 
    Dim defaultRulerNM As Integer = 150 'headerrulermiles

    Dim isFlightPlanInProgress As Boolean = False
    ''' <summary>
    ''' Set to True by AircraftSelected and back to False by AircraftUNSelected.
    ''' </summary>
    Dim isAircraftSelected As Boolean = False


    ''' <summary>
    ''' Multi-line help text built with vbNewLine, one step per line, in working order: load a map,
    ''' draw and size the ruler, switch to flight plan mode, then add waypoints.
    ''' </summary>
    Dim TooltipStringForMapbox As String = "Start by loading a map or a saved file" & vbNewLine &
                                           "click the Ruler button to switch to ruler mode" & vbNewLine &
                                           "draw a Ruler line and setting its correct size" & vbNewLine &
                                           "Then click Flight plan Mode and right click to set this ruler as the first Leg" & vbNewLine &
                                           "Right click to add the next waypoints"

    Dim TooltipStringForStartingFP As String = "Right click and select Edit Ruler to adjust the distance according to your Map size"
#End Region

#Region "               Class Wide Variables needed by this class"

#Region "               Class Wide Variables needed accross multiple classes"


#End Region

    Dim RReadyMode As Boolean = False
    Dim RRulerMode As Boolean = False
    Dim RFlightPlanMode As Boolean = False
#End Region

#Region "Class Wide Constants"
    Dim SmokeOffset As Integer = 10
    Dim RWRSpikeOffset As Integer = 20
    'mode strings for label lblmode
    Dim MODEStringInit As String = "initializing"
    ''' <summary>
    ''' Mode label texts. Load shows "Init" first rather than MODEStringInit, and it ends by showing
    ''' MODEStringLoadaMap.
    ''' </summary>
    Dim MODEStringReady As String = "Ready"
    Dim MODEStringRulerMode As String = "Ruler Mode"
    Dim MODEStringFlightPlanMode As String = "Flight Plan Mode"
    Dim MODEStringEditingPlan As String = "Editing Saved Plan"
    Dim MODEStringLoadaMap As String = "Ready to Load a map"
    Dim MODEStringCreateAirfields As String = "Creating Airfields"


#End Region

#Region "Class Only Bespoke Procedures"

    ''' <summary>
    ''' Runs once when the form loads and has to finish before the user touches the map. The mouse
    ''' handlers read MouseCollision and DivertToNearAirfieldCollision, and the pens and fonts only
    ''' come into being here through initGraphics.
    ''' </summary>
    Private Sub frmMainMap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DG = New clsGlobalDeets
        DG.AppLocationString = Application.StartupPath
        CurrentFormW = Me.Width
        CurrentFormH = Me.Height

        ' Makes sure the saved packages folder exists before anything is saved into it; the folder
        ' is only created when it is missing.
        If System.IO.Directory.Exists(DG.SavedPackagesFullpath) Then 'check if data directory already exists, otherwise create it
        Else
            System.IO.Directory.CreateDirectory(DG.SavedPackagesFullpath)
        End If

        GRL = New GraphicsRefreshList


        ' Both collision items start as NoCollision with index 0. The first MouseDown therefore
        ' sees an empty spot, and DraggingItemsOnMap moves nothing until a hit sets them.
        MouseCollision = New CollisionDetectionItem(CollisionDetectionOptions.NoCollision, 0)
        DivertToNearAirfieldCollision = New CollisionDetectionItem(CollisionDetectionOptions.NoCollision, 0)
        Text = DG.Name
        lblMode.Text = "Init"
        ' Zero delays make the tooltip appear at once, and appear again straight away when the
        ' pointer moves to another control.
        ToolTip1.InitialDelay = 0
        ToolTip1.ReshowDelay = 0
        ' Each shared list and plan object is created empty here. Methods below such as
        ' DraggingItemsOnMap and RecalculateSavedLegsAfterZoom index into them and would fail if
        ' they were Nothing.
        ThisRulerLeg = New RulerLeg
        ThisAircraftFP = New AircraftFlightplan("Default")
        ThisFlightLeg = New FlightLeg
        ListOfAvailablePilots = New List(Of AssignedPilot)
        MapObjects = New List(Of MapObject)
        MapConcepts = New List(Of MapConcept)
        MapWaypoints = New List(Of MapWaypoint)
        AirfieldsOnMap = New List(Of AirFields)
        SmokeColourList = New List(Of Color)
        AllMissionflightplans = New MissionFlightPlan

        ' The catalogues have to exist before UpdateUsableAircraftInAircraftMenu and the menu
        ' loops below, which all read AllAircraft, AllGroundVehicles and AllAirVehicles.
        AllAircraft = initAircraft()
        AllGroundVehicles = initGroundForces()
        AllAirVehicles = initAirForces()
        UpdateUsableAircraftInAircraftMenu()

        ' Called after the catalogues are built and before any drawing; it creates the Graphics
        ' from MapPbox along with every pen, brush and font.
        initGraphics()


        ThisFlightPlan = New List(Of FlightLeg)
        CurrentRuler = New Ruler(1733, 150)

        ' The edit text boxes become children of MapPbox, so they sit on top of the map picture
        ' and their locations are measured in MapPbox coordinates.
        MapPbox.Controls.Add(RulerEditTextbox)
        MapPbox.Controls.Add(MapWaypointTextbox)
        MapPbox.Controls.Add(txbMapConcept)

        ' Right-clicking the map opens this menu, and its first three items start disabled.
        MapPbox.ContextMenuStrip = RightClickContextMenu

        RightClickContextMenu.Items(0).Enabled = False
        RightClickContextMenu.Items(1).Enabled = False
        RightClickContextMenu.Items(2).Enabled = False

        'Preset Smoke Colours add in 
        With SmokeColourList
            ' The order of this list sets the order of the smoke submenu, so submenu position N
            ' matches SmokeColourList(N).
            .Add(Color.White)
            .Add(Color.Blue)
            .Add(Color.Red)
            .Add(Color.Green)
            .Add(Color.Yellow)
            .Add(Color.Purple)
            .Add(Color.Beige)
        End With
        For loopindex As Integer = 0 To SmokeColourList.Count - 1
            ' Beige is listed under the label "WP" instead of its colour name. Every other colour
            ' uses Color.Name, such as "White" or "Blue".
            If SmokeColourList(loopindex).Equals(Color.Beige) Then
                SmokeToolStripMenuItem.DropDownItems.Add("WP")

            Else
                SmokeToolStripMenuItem.DropDownItems.Add(SmokeColourList(loopindex).Name)
            End If

        Next
        ' Only ground forces flagged as anti-air add a radar spike entry, labelled with their RWR
        ' symbol, in catalogue order.
        For Loopindexx As Integer = 0 To AllGroundVehicles.Count - 1
            If AllGroundVehicles(Loopindexx).isAAircraft Then
                RadarSpikeToolStripMenuItem.DropDownItems.Add(AllGroundVehicles(Loopindexx).AADetails.RWRSymbol)
            End If

        Next

        ' Each ground force goes into both a friendly and an enemy submenu: anti-air units by
        ' their AADetails name and the rest by Type. The two submenus of a pair therefore list the
        ' same entries in the same order.
        For Loopitemsandvariables As Integer = 0 To AllGroundVehicles.Count - 1

            If AllGroundVehicles(Loopitemsandvariables).isAAircraft Then
                FAAToolStripMenuItem.DropDownItems.Add(AllGroundVehicles(Loopitemsandvariables).AADetails.Name)
                EAAToolStripMenuItem.DropDownItems.Add(AllGroundVehicles(Loopitemsandvariables).AADetails.Name)


            Else
                FForcesToolStripMenuItem.DropDownItems.Add(AllGroundVehicles(Loopitemsandvariables).Type)
                EForcesToolStripMenuItem.DropDownItems.Add(AllGroundVehicles(Loopitemsandvariables).Type)
            End If
        Next
        'add Tankers and Radar Planes to the list

        For TankerRadarHeli As Integer = 0 To AllAirVehicles.Count - 1
            ' The three checks are independent, so one air vehicle can be added to more than one
            ' friendly and enemy pair if several of its flags are set.
            If AllAirVehicles(TankerRadarHeli).IsThisATanker Then
                FriendlyTankerToolStripMenuItem.DropDownItems.Add(AllAirVehicles(TankerRadarHeli).AircraftName)
                EnemyTankerToolStripMenuItem.DropDownItems.Add(AllAirVehicles(TankerRadarHeli).AircraftName)
            End If


            If AllAirVehicles(TankerRadarHeli).IsThisARadar Then
                FriendlyRadarToolStripMenuItem.DropDownItems.Add(AllAirVehicles(TankerRadarHeli).AircraftName)
                EnemyRadarToolStripMenuItem.DropDownItems.Add(AllAirVehicles(TankerRadarHeli).AircraftName)


            End If
            If AllAirVehicles(TankerRadarHeli).IsThisAHeli Then
                FriendlyHeliToolStripMenuItem.DropDownItems.Add(AllAirVehicles(TankerRadarHeli).AircraftName)
                EnemyHeliToolStripMenuItem.DropDownItems.Add(AllAirVehicles(TankerRadarHeli).AircraftName)

            End If
        Next


        lblMode.Text = MODEStringLoadaMap


        initAutoLoadPersonalSettings()
    End Sub


    ''' <summary>
    ''' Rebuilds the aircraft menu from scratch. It clears all items, puts back the two
    ''' custom-aircraft items first, then adds one entry per AllAircraft item, so aircraft entries
    ''' start at position 2 in AllAircraft order. It can be called again after AllAircraft changes,
    ''' because nothing from the previous build is left.
    ''' </summary>
    Public Sub UpdateUsableAircraftInAircraftMenu()
        AircraftToolStripMenuItem.DropDownItems.Clear()
        AircraftToolStripMenuItem.DropDownItems.Add(CreateCustomAndSaveToolStripMenuItem)
        AircraftToolStripMenuItem.DropDownItems.Add(LoadCustomAircraftToolStripMenuItem)
        For Loopitemsandvariables As Integer = 0 To AllAircraft.Count - 1
            ' An aircraft whose callsign is "None" shows only its name and NATO name, for example
            ' "A10C Warthog"; any other callsign is appended after a further space.
            If Not AllAircraft(Loopitemsandvariables).AirCraftCallsign = "None" Then
                AircraftToolStripMenuItem.DropDownItems.Add(AllAircraft(Loopitemsandvariables).Name & " " & AllAircraft(Loopitemsandvariables).Nato & " " & AllAircraft(Loopitemsandvariables).AirCraftCallsign)
            Else
                AircraftToolStripMenuItem.DropDownItems.Add(AllAircraft(Loopitemsandvariables).Name & " " & AllAircraft(Loopitemsandvariables).Nato)

            End If

        Next

    End Sub

    Public Sub initAutoLoadPersonalSettings()

    End Sub

    ''' <summary>
    ''' Requires ThisAircraftFP.Aircraft to be set, because the title and every detail label are
    ''' filled from it. The plan figures are refreshed through UpdateGUIData only when the plan
    ''' already has legs.
    ''' </summary>
    Public Sub AircraftSelected()
        isAircraftSelected = True
        Me.Text = DG.Name + ": " + (ThisAircraftFP.Aircraft.Name + " " + ThisAircraftFP.Aircraft.Nato)
        CruiseLbl.Text = "Cruise Est: " & ThisAircraftFP.Aircraft.CruiseSpeed & "Kn"
        MaxSpLbl.Text = "Max Speed: " & ThisAircraftFP.Aircraft.MaxSpeed & "Kn"
        CeilingLbl.Text = "Ceiling: " & ThisAircraftFP.Aircraft.CeilingFt & "Ft"
        TOWeightLbl.Text = "Max T/O Weight: " & ThisAircraftFP.Aircraft.MaxWeightLbs & "Lbs"
        FuelCapLbl.Text = "Fuel Capacity: " & ThisAircraftFP.Aircraft.FuelCapacityLbs & "Lbs"
        ' A FuelPPM of 0 is shown as N/A rather than as 0.
        If ThisAircraftFP.Aircraft.FuelPPM.Equals(0) Then
            PPMLbl.Text = "PPM at Cruise Est: " & "N/A"
        Else
            PPMLbl.Text = "PPM at Cruise Est: " & ThisAircraftFP.Aircraft.FuelPPM
        End If
        If ThisAircraftFP.LegsList.Count > 0 Then
            UpdateGUIData()
        End If

    End Sub
    ''' <summary>
    ''' Puts every aircraft label back to its blank caption and the distance labels to 0. Unlike
    ''' AircraftSelected, it then calls UpdateGUIData whether or not any legs exist.
    ''' </summary>
    Public Sub AircraftUNSelected()
        isAircraftSelected = False
        Me.Text = DG.Name
        CruiseLbl.Text = "Cruise Est: "
        MaxSpLbl.Text = "Max Speed: "
        CeilingLbl.Text = "Ceiling: "
        TOWeightLbl.Text = "Max T/O Weight: "
        FuelCapLbl.Text = "Fuel Capacity: "
        PPMLbl.Text = "PPM at Cruise Est: "
        FFTimeLbl.Text = "Fuel Time:"
        ArrivalLbl.Text = "Est Arrival Time: "
        NmLbl.Text = "Nm: 0"
        SmLbl.Text = "Sm: 0"
        KmLbl.Text = "Km: 0"
        UpdateGUIData()

    End Sub


#Region "Multi Class Graphics Drawing Pens and Brushes"
    'done here so i don't have to every time i refresh the graphics 

#End Region



    ''' <summary>
    ''' Builds the air vehicle catalogue in the order added, which is the order Load uses to fill
    ''' the tanker, radar and heli submenus. Tankers pass a tanker type, radar aircraft pass only a
    ''' flag and a name, and the generic fixed wing and heli entries pass a name plus a Boolean.
    ''' </summary>
    Public Function initAirForces()
        Dim ListOfTankers As New List(Of AirForce)
        Dim S3B = New AirForce(True, TypeOfTanker.Basket, 0, "S3-B Tanker", TaskType.AARefuel)
        Dim KC135MPRS = New AirForce(True, TypeOfTanker.BoomAndBasket, 0, "KC-135 MPRS", TaskType.AARefuel)
        Dim KC135b = New AirForce(True, TypeOfTanker.Boom, 0, "KC-135", TaskType.AARefuel)
        Dim KC30 = New AirForce(True, TypeOfTanker.Basket, 0, "KC-130", TaskType.AARefuel)

        Dim Planes = New AirForce("Fixed Wing", TaskType.RunningOps, False)
        Dim Helicopter = New AirForce("Heli", TaskType.RunningOps, True)

        Dim SentryAWACs = New AirForce(True, "Boeing E-3 Sentry", TaskType.RadarService)
        Dim BeriavA50 = New AirForce(True, "Beriev A-50", TaskType.RadarService)

        ListOfTankers.Add(S3B)
        ListOfTankers.Add(KC135MPRS)
        ListOfTankers.Add(KC135b)
        ListOfTankers.Add(KC30)
        ListOfTankers.Add(Planes)
        ListOfTankers.Add(Helicopter)
        ListOfTankers.Add(SentryAWACs)
        ListOfTankers.Add(BeriavA50)


        Return ListOfTankers
    End Function

    Private Sub MainForm_Shown(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' Returns three built-in aircraft in the order A10C, F/A-18C, F-16, which is the order they
    ''' follow the two custom items in the aircraft menu.
    ''' </summary>
    Public Function initAircraft() As List(Of Aircraft)
        Dim ListOFAircraft As New List(Of Aircraft)
        Dim A10C = New Aircraft(True, "A10C", "Warthog", 220, 377, 33000, 46476, 11000, 50, CrewinAircraft.SingleSeat)
        Dim FA18C = New Aircraft(True, "F/A-18C", "Hornet", 300, 1034, 50000, 51900, 10860, 416, CrewinAircraft.SingleSeat)
        Dim F16 = New Aircraft(True, "F-16", "Falcon", 480, 800, 50000, 42300, 7000, 166, CrewinAircraft.SingleSeat)

        ListOFAircraft.Add(A10C)
        ListOFAircraft.Add(FA18C)
        ListOFAircraft.Add(F16)
        Return ListOFAircraft

    End Function

    ''' <summary>
    ''' Returns the ground force catalogue. The order comes from the Add calls below rather than
    ''' from the declarations, and Load walks this list to fill the radar spike, anti-air and forces
    ''' submenus.
    ''' </summary>
    Public Function initGroundForces() As List(Of GroundForce)
        Dim listOFgroundforces As New List(Of GroundForce)
        'forces
        Dim SoldierGroundForces = New GroundForce(False, "Soldier/s", "Ground Forces")
        Dim Humvee = New GroundForce(False, "Humvee", "Vehicle")
        Dim TruckTroopTransport = New GroundForce(False, "Truck", "Troop/Trans/Fuel/Other")
        Dim Tank = New GroundForce(False, "Tank", "Vehicle")
        Dim ARTILLERY = New GroundForce(False, "Artillery", "Vehicle")
        Dim Ship = New GroundForce(False, "Ship", "Vehicle")
        Dim AircraftCarrier = New GroundForce(False, "Aircraft Carrier", "Vehicle")
        Dim BuildingsInstallations = New GroundForce(False, "Building/s", "Vehicle")
        'SA-3 Goa complex 
        Dim AAGoa = New AntiAir("SA-3", "Nyeva", "3", True, 13.5, 82200, 7)
        Dim SAFOURTHREE = New GroundForce(True, AAGoa, "Vehicle", "AA Launcher")
        'SA-6 Gainful 
        Dim AAGainful = New AntiAir("SA-6 Gainful", "Kub", "6", True, 13, 46000, 7)
        Dim SAFOURSIX = New GroundForce(True, AAGainful, "Vehicle", "AA Launcher")
        'SA-8 Gecko
        Dim AAGecko = New AntiAir("SA-8 Gecko", "Osa", "8", True, 5.4, 19700, 3)
        Dim SAEIGHTGECKO = New GroundForce(True, AAGecko, "Vehicle", "AA Launcher")
        'SA-9 Strela
        Dim AAStrela = New AntiAir("SA-9 Strela", "Strela", "M", False, 2.3, 11500, 5)
        Dim SANINESTRELA = New GroundForce(True, AAStrela, "Vehicle", "AA Launcher")
        'SA-10 S-300PS Triple Ouad Track?
        Dim AASA10STRACK = New AntiAir("SA-10s", "S300", "10", False, 25.5, 98500, 10)
        Dim SATENTRACK = New GroundForce(True, AASA10STRACK, "installation", "AA Track Radar")
        'SA-10 S-300PS Big Bird Search
        Dim AASA10SBB = New AntiAir("SA-10 Big Bird", "S300", "BB", False, 25.5, 98500, 10)
        Dim SATENBB = New GroundForce(True, AASA10SBB, "Vehicle", "AA Search Radar")
        'SA-10 S-300PS Big ClamShell Search
        Dim AASA10SCS = New AntiAir("SA-10 Clam Shell", "S300", "CS", False, 25.5, 98500, 10)
        Dim SATENCS = New GroundForce(True, AASA10SCS, "installation", "AA Search Radar")
        'SA-11 Gadfly
        Dim AASA11G = New AntiAir("SA-11 Gadfly", "Buk", "11", False, 13, 39400, 7)
        Dim SAELEVENGAD = New GroundForce(True, AASA11G, "Vehicle", "Launcher")
        'SA-11 Snow Drift Search
        Dim AASA11SD = New AntiAir("SA-11 Snow Drift", "Snow Drift", "SD", False, 13, 39400, 7)
        Dim SAELEVENSD = New GroundForce(True, AASA11SD, "Vehicle", "AA Search Radar")
        'SA-13 Gopher
        Dim AASA13G = New AntiAir("SA-13 Gopher", "Strela-10", "13", False, 2.7, 11500, 4)
        Dim SATHIRTEEN13 = New GroundForce(True, AASA13G, "Vehicle", "Launcher")
        'SA-18 Grouse Missile
        Dim AASA18G = New AntiAir("SA-18", "Igla", "M", False, 3, 10000, 5)
        Dim SAEIGHTEEN = New GroundForce(True, AASA18G, "Soldier", "IR AA")
        'SA-19 Grouse Tunguska?
        Dim AASA19G = New AntiAir("SA-19 Grouse", "Tunguska", "S6", False, 6.5, 19700, 7)
        Dim SANINETEENGRO = New GroundForce(True, AASA19G, "Vehicle", "Launcher and Gun")
        'ZSU-23-4 Shilka Gun Dish
        Dim AAZSU23GD = New AntiAir("ZSU-23-4 Gun Dish", "Shilka", "A", False, 1.4, 49000, 7)
        Dim ZSUGUNDISH = New GroundForce(True, AAZSU23GD, "Vehicle", "Gun Dish")


        listOFgroundforces.Add(SoldierGroundForces)
        listOFgroundforces.Add(Humvee)
        listOFgroundforces.Add(TruckTroopTransport)
        listOFgroundforces.Add(Tank)
        listOFgroundforces.Add(ARTILLERY)
        listOFgroundforces.Add(Ship)
        listOFgroundforces.Add(AircraftCarrier)
        listOFgroundforces.Add(BuildingsInstallations)
        listOFgroundforces.Add(SAFOURTHREE)
        listOFgroundforces.Add(SAFOURSIX)
        listOFgroundforces.Add(SAEIGHTGECKO)
        listOFgroundforces.Add(SANINESTRELA)
        listOFgroundforces.Add(SATENTRACK)
        ' SATENCS is added before SATENBB even though it is declared after it, so the Clam Shell
        ' entry comes before the Big Bird one in every submenu.
        listOFgroundforces.Add(SATENCS)
        listOFgroundforces.Add(SATENBB)
        listOFgroundforces.Add(SAELEVENGAD)
        listOFgroundforces.Add(SAELEVENSD)
        listOFgroundforces.Add(SATHIRTEEN13)
        listOFgroundforces.Add(SAEIGHTEEN)
        listOFgroundforces.Add(SANINETEENGRO)
        listOFgroundforces.Add(ZSUGUNDISH)
        Return listOFgroundforces




    End Function
#End Region

#Region "Form Graphics Procedures"




#Region " initialise and re-initialise Graphics"


    ''' <summary>
    ''' Initialises all colours for graphics
    ''' </summary>
    Public Sub initGraphics()
        ' The Graphics is taken once from MapPbox and kept in myGraphics, so this must run after
        ' MapPbox exists.
        myGraphics = MapPbox.CreateGraphics()


        'Defining the drawing pens
        DefaultOutlinePen = New Pen(System.Drawing.Brushes.Black, 3)
        DefaultRulerPen = New Pen(System.Drawing.Brushes.Yellow, 1)
        DefaultFuelWarnPen = New Pen(System.Drawing.Brushes.Orange, 1)
        DefaultBingoPen = New Pen(System.Drawing.Brushes.Red, 1)
        DefaultPlanPen = New Pen(System.Drawing.Brushes.LimeGreen, 2)
        SavedPlanPen = New Pen(System.Drawing.Brushes.DarkBlue, 2)
        DefaultWarningPen = New Pen(System.Drawing.Brushes.Red, 2)
        DefaultRdrSpikepen = New Pen(System.Drawing.Brushes.LimeGreen, 2)
        DefaultFriendlyPen = New Pen(System.Drawing.Brushes.Blue, 2)
        DefaultRunwayPen = New Pen(System.Drawing.Brushes.DarkGray, 2)
        DefaultEnemyPen = New Pen(System.Drawing.Brushes.Red, 2)
        DefaultWaypointPen = New Pen(System.Drawing.Brushes.LightGreen, 1)
        SavedWaypointPen = New Pen(System.Drawing.Brushes.DarkBlue, 1)

        DefaultFriendlyBrush = System.Drawing.Brushes.Blue
        DefaultEnemyBrush = System.Drawing.Brushes.Red
        DefaultNMBrush = System.Drawing.Brushes.Red
        DefaultBearingBrush = System.Drawing.Brushes.Blue
        DefaultFlightplanBrush = System.Drawing.Brushes.Black
        RadarSpikeBrush = System.Drawing.Brushes.LimeGreen
        DefaultNotesShadowBrush = System.Drawing.Brushes.Black


        'Defining the font
        DefaultDetailsFont = New Font("Arial", 11)
        QuickBrush = New SolidBrush(Color.Black)
        RdrSpikeFont = New Font("Arial", 18)
        SmokeDetailsFont = New Font("Arial", 18)
        SmokeDetailsGhostFont = New Font("Arial", 20)
        DefaultMapObjectFont = New Font("Arial", 9)
        DefaultNotesShadowFont = New Font("Arial", 10)



    End Sub

#End Region

#Region "Map Processing Procedures"


    ''' <summary>
    ''' Decides at the moment of the press what a drag will move. It stores the press point in
    ''' LeftMouseDown and sets the flags that DraggingItemsOnMap works with. The point is read from
    ''' MousePosition converted to MapPbox coordinates, not from e.Location.
    ''' </summary>
    Private Sub MapPbox_MouseDown(sender As Object, e As MouseEventArgs) Handles MapPbox.MouseDown

        StopDraggingOnRightClick(e)

        ' This reads MouseCollision as it stands after StopDraggingOnRightClick has run. An empty spot with
        ' the left button starts a drag, and in ruler mode also starts a new ruler leg.
        If MouseCollision.WhatItem.Equals(CollisionDetectionOptions.NoCollision) Then
            If e.Button.Equals(MouseButtons.Left) Then
                IsMouseLeftDragging = True
                LeftMouseDown = MapPbox.PointToClient(MousePosition)
                If isinRulerMode Then
                    ' A press only sets StartPoint of the new ruler leg; EndPoint keeps whatever
                    ' value it had.
                    ThisRulerLeg.StartPoint = LeftMouseDown
                End If

            ElseIf e.Button.Equals(MouseButtons.Right) Then
                ' The right-click spot is recorded only when neither edit text box is open, so
                ' while one is open the previous RightMouseDownCord is kept.
                If Not txbMapConcept.Visible.Equals(True) And Not MapWaypointTextbox.Visible.Equals(True) Then
                    RightMouseDownCord = MapPbox.PointToClient(MousePosition)

                End If
            End If

        ElseIf e.Button.Equals(MouseButtons.Left) And Not MouseCollision.WhatItem.Equals(CollisionDetectionOptions.NoCollision) Then
            LeftMouseDown = MapPbox.PointToClient(MousePosition)
            IsMouseLeftDragging = True
            DraggingWptPlans = True
        End If




        ' Airfield hits are checked separately from MouseCollision and only in airfields mode, so a
        ' press can set up both kinds of drag at once.
        If DivertToNearAirfieldCollision.WhatItem.Equals(CollisionDetectionOptions.Airfield) And isinCreateAirfieldsMode Then
            If e.Button.Equals(MouseButtons.Left) Then
                IsMouseLeftDragging = True
                DraggingWptPlans = True
                LeftMouseDown = MapPbox.PointToClient(MousePosition)
            End If

        End If
        ' Same handling for an airfield's entry or exit waypoint; which point gets dragged is held
        ' in DivertToNearAirfieldCollision.EntryAndExitList.
        If DivertToNearAirfieldCollision.WhatItem.Equals(CollisionDetectionOptions.AirfieldWpt) And isinCreateAirfieldsMode Then
            If e.Button.Equals(MouseButtons.Left) Then
                IsMouseLeftDragging = True
                DraggingWptPlans = True
                LeftMouseDown = MapPbox.PointToClient(MousePosition)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Moves whatever MouseCollision or DivertToNearAirfieldCollision currently points at to the mouse.
    ''' WhereIsIt must still be a valid index into the matching list while the drag lasts. The plan
    ''' is then recalculated and the map redrawn on every call, even if nothing moved.
    ''' </summary>
    Public Sub DraggingItemsOnMap()
        ' Ruler ends move only in ruler mode, and only the end that was hit moves.
        If isinRulerMode Then
            If MouseCollision.WhatItem.Equals(CollisionDetectionOptions.RulerStart) Then
                ThisRulerLeg.StartPoint = MapPbox.PointToClient(MousePosition)
            End If
            If MouseCollision.WhatItem.Equals(CollisionDetectionOptions.RulerEnd) Then
                ThisRulerLeg.EndPoint = MapPbox.PointToClient(MousePosition)
            End If

        End If
        If isinFlightPlanMode Then
            ' The waypoint is moved in place by its index, and then every leg of the current plan
            ' is recomputed, not just the two legs that touch it.
            If MouseCollision.WhatItem.Equals(CollisionDetectionOptions.Waypoint) Then
                ThisAircraftFP.WaypointsList(MouseCollision.WhereIsIt).MyPoint = MapPbox.PointToClient(MousePosition)
                RecalculateAllLegsAfterWaypointMoved() 'This function is used to calculate new bearings and distances when a waypoint has changed location in legs affected


            End If

        End If

        ' Map objects move in any mode, while the map waypoints and map concepts below move only
        ' when their checkbox is ticked.
        If MouseCollision.WhatItem.Equals(CollisionDetectionOptions.MapObject) Then
            MapObjects(MouseCollision.WhereIsIt).ThisMapItemLocation = MapPbox.PointToClient(MousePosition)

        End If
        If chbMapRelatedWaypoints.Checked Then
            If MouseCollision.WhatItem.Equals(CollisionDetectionOptions.MapWaypoint) Then
                MapWaypoints(MouseCollision.WhereIsIt).MyPoint = MapPbox.PointToClient(MousePosition)
            End If
        End If

        If chbMapConcepts.Checked Then
            If MouseCollision.WhatItem.Equals(CollisionDetectionOptions.MapConcept) Then
                MapConcepts(MouseCollision.WhereIsIt).ThisMapItemLocation = MapPbox.PointToClient(MousePosition)
            End If

        End If

        ' Airfield and airfield waypoint moves depend only on DivertToNearAirfieldCollision, not
        ' on the current mode.
        If DivertToNearAirfieldCollision.WhatItem.Equals(CollisionDetectionOptions.Airfield) Then
            AirfieldsOnMap(DivertToNearAirfieldCollision.WhereIsIt).ThisMapItemLocation = MapPbox.PointToClient(MousePosition)

        End If
        ' For Airfield, WhereIsIt indexes AirfieldsOnMap directly. For AirfieldWpt, it picks the
        ' airfield and EntryAndExitList picks the point inside that airfield.
        If DivertToNearAirfieldCollision.WhatItem.Equals(CollisionDetectionOptions.AirfieldWpt) Then
            AirfieldsOnMap(DivertToNearAirfieldCollision.WhereIsIt).EntryAndExitPoints(DivertToNearAirfieldCollision.EntryAndExitList).MyPoint = MapPbox.PointToClient(MousePosition)


        End If
        ' These three run on every call, in this order, so the labels and the redraw use the newly
        ' calculated plan even when nothing moved.
        ThisAircraftFP.CompleteLegAndWptCalculations()
        UpdateGUIData()
        SafelyRefreshMapPbox(True)


    End Sub
    ''' <summary>
    ''' Leg N is rebuilt from waypoint N and waypoint N+1, so with 4 waypoints legs 0, 1 and 2 are
    ''' recalculated and the last waypoint starts no leg. With 0 or 1 waypoints nothing changes.
    ''' LegsList must hold at least one fewer entry than WaypointsList.
    ''' </summary>
    Public Sub RecalculateAllLegsAfterWaypointMoved()
        For LoopwpIndex As Integer = 0 To ThisAircraftFP.WaypointsList.Count - 1

            ' Skips the final index, which has no following waypoint to end a leg at.
            If Not LoopwpIndex + 1 > (ThisAircraftFP.WaypointsList.Count - 1) Then
                ThisAircraftFP.LegsList(LoopwpIndex) = CalculateDistanceAndBearingMovingWaypoints(ThisAircraftFP.LegsList(LoopwpIndex), ThisAircraftFP.WaypointsList(LoopwpIndex).MyPoint, ThisAircraftFP.WaypointsList(LoopwpIndex + 1).MyPoint)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Applies the same leg rule as RecalculateAllLegsAfterWaypointMoved to each saved plan in
    ''' AllMissionflightplans, one plan at a time; the current plan ThisAircraftFP is not touched.
    ''' </summary>
    Public Sub RecalculateSavedLegsAfterZoom()
        For loopmissionindex As Integer = 0 To AllMissionflightplans.ListOfAllPlans.Count - 1

            For LoopwpIndex As Integer = 0 To AllMissionflightplans.ListOfAllPlans(loopmissionindex).WaypointsList.Count - 1

                If Not LoopwpIndex + 1 > (AllMissionflightplans.ListOfAllPlans(loopmissionindex).WaypointsList.Count - 1) Then
                    AllMissionflightplans.ListOfAllPlans(loopmissionindex).LegsList(LoopwpIndex) = CalculateDistanceAndBearingMovingWaypoints(AllMissionflightplans.ListOfAllPlans(loopmissionindex).LegsList(LoopwpIndex), AllMissionflightplans.ListOfAllPlans(loopmissionindex).WaypointsList(LoopwpIndex).MyPoint, AllMissionflightplans.ListOfAllPlans(loopmissionindex).WaypointsList(LoopwpIndex + 1).MyPoint)
                End If
            Next
        Next
    End Sub


    ''' <summary>
    ''' Returns a new Waypoint at NewPoint with the listed fields copied from WptFrom, which is only
    ''' read. Any Waypoint field not copied here keeps whatever the Waypoint(Point) constructor
    ''' gives it, so a field added to Waypoint has to be copied here too if it is to survive a move.
    ''' </summary>
    Public Function WaypointPreserveDataWithNewPoint(WptFrom As Waypoint, NewPoint As Point) As Waypoint

        Dim NewWpt As Waypoint = New Waypoint(NewPoint)
        NewWpt.What2LegsDoIAppearIn = WptFrom.What2LegsDoIAppearIn
        NewWpt.Altitude = WptFrom.Altitude
        NewWpt.LatLongEast = WptFrom.LatLongEast
        NewWpt.LatLongNorth = WptFrom.LatLongNorth
        NewWpt.LatLongSouth = WptFrom.LatLongSouth
        NewWpt.LatLongWest = WptFrom.LatLongWest
        NewWpt.Name = WptFrom.Name
        NewWpt.HasExtraTaskTime = WptFrom.HasExtraTaskTime
        NewWpt.ExtraTaskTimeMin = WptFrom.ExtraTaskTimeMin
        NewWpt.MyTask = WptFrom.MyTask
        NewWpt.VersionNumber = WptFrom.VersionNumber
        Return NewWpt

    End Function

#End Region

#End Region

#Region "Visibility of various controls"

#End Region

End Class
