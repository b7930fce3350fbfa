''' <summary>
''' Defines the serializable data objects of a map-based flight planner: aircraft and crew,
''' waypoints and flight legs, airfields with runways and radios, map markers and notes, a pixel
''' ruler, and whole mission and map packages, many of them tagged with a FileTypesToDisk member and
''' a version number. Control runs from MissionFlightPlan down to AircraftFlightplan, which owns a
''' Waypoint list and a FlightLeg list where leg i joins waypoint i to waypoint i+1. Assigning the
''' aircraft, the legs or the waypoints pushes cruise speed and fuel rate into the legs, which
''' recompute flight minutes, climb rates and fuel at each leg end. Leg arrival times must be worked
''' out before MissionFlightPlan builds its takeoff and task timing lists, which read them. The
''' Ruler turns pixel distances and screen directions into nautical miles and whole-degree bearings,
''' and SavedFileBinder limits which types a saved file may bring back when it is read.
''' </summary>
Public Class ClsRequiredClasses

    Dim LockWindowsFromOpeningDuringSave As Boolean = False

    ''' <summary>
    ''' Holds two fixed message texts; both properties hand back the strings set in the fields, and
    ''' their setters keep nothing, so the texts can only change where the fields are declared.
    ''' </summary>
    Public Class ShotgunPErrorMessages
        Dim GlobalEasterMessageHeader As String = "Hey! Whatryoudoing!"
        Dim GlobalNaughty As String = "Naughty Naughty! you teasing me"
        Dim Tally As Integer = 0
        Dim isInit As Boolean = True

        Public Property WhatareYouMessage() As String
            Get
                Return GlobalEasterMessageHeader
            End Get
            Set(value As String)

            End Set
        End Property

        Public Property NaughtyMessage() As String
            Get
                Return GlobalNaughty
            End Get
            Set(value As String)

            End Set
        End Property


    End Class
    Public Class PeekingAView
        'Stores the map as a Bitmap during a window change,
        'so the Bitmap can be discarded afterwards.

        Dim Map As Bitmap
        Dim Width As Integer
        Dim Height As Integer


        ''' <summary>
        ''' Keeps the Bitmap object passed in together with the window width and height at that
        ''' moment. None of the three properties can change these afterwards, because their setters
        ''' store nothing, so a new PeekingAView is needed for each snapshot.
        ''' </summary>
        Public Sub New(TheMap As Bitmap, CurrentWidth As Integer, CurrentHeight As Integer)
            Me.Map = TheMap
            Me.Width = CurrentWidth
            Me.Height = CurrentHeight
        End Sub

        Public Property TheMap() As Bitmap
            Get
                Return Map
            End Get
            Set(value As Bitmap)

            End Set
        End Property

        Public Property itsWidthAtViewingTime() As Integer
            Get
                Return Width
            End Get
            Set(value As Integer)

            End Set
        End Property
        Public Property itsHeightAtViewingTime() As Integer
            Get
                Return Height
            End Get
            Set(value As Integer)

            End Set
        End Property

    End Class

    ''' <summary>
    ''' Every member has an explicit number, so reordering the list does not change the value a
    ''' stored job reads back as. Aircraft gives its placeholder pilot the YeahSurePiLOt job and its
    ''' placeholder co-pilot TheGuyInTheBack.
    ''' </summary>
    Public Enum DriverJob
        Pilot = 0
        CoPilot = 1
        WZO = 2
        RIO = 3
        YeahSurePiLOt = 4
        TheGuyInTheBack = 5
        DoorGunner = 6
        Navigator = 7
        Crew = 8
        NoPosition = 9
    End Enum

    ''' <summary>
    ''' Members take the numbers 0 to 14 in the order listed, so inserting one shifts every later
    ''' number. Many saved classes return their own member from MySaveObject; AicraftFlightPlan and
    ''' AssignedPilot are spelled as here and must be matched exactly when compared.
    ''' </summary>
    Public Enum FileTypesToDisk
        Ruler
        MapObject
        MapConcept
        MapWaypoint
        Airfields
        AicraftFlightPlan
        MissionFlightPlan
        Pilot
        Waypoint
        CustomVisualSettings
        CollectionOfAircraft
        MapPackage
        Aircraft
        AircraftPackage
        AssignedPilot
    End Enum

    ''' <summary>
    ''' Only TwoSeatTwoCrew and TwoSeatMultiCrew make an Aircraft create its MultiCrew list; for the
    ''' other two kinds MultiCrew stays Nothing. FlightsRadioContact names the co-pilot in the crew
    ''' text for all three two-seat kinds and only the pilot for SingleSeat.
    ''' </summary>
    Public Enum CrewinAircraft
        SingleSeat
        TwoSeat
        TwoSeatTwoCrew
        TwoSeatMultiCrew
    End Enum

    ''' <summary>
    ''' The colour choices for smoke markers: the MapObject constructor that takes a description
    ''' casts its item to this enum and keeps it as SmokeBrush.
    ''' </summary>
    Public Enum BrushColour
        White
        Blue
        Red
        Green
        Yellow
        Purple
        Beige
    End Enum

    ' The main window's mode requests take these as their CallFrom and intent numbers.
    Public Enum CurrentDisplayMode
        LookingAtGroundFacts = 0
        EditingAirfields = 1
    End Enum

    ''' <summary>
    ''' Its one member is numbered 1, so the default value 0 of a variable of this type matches no
    ''' member; the same holds for CurrentGroundMode below.
    ''' </summary>
    Public Enum CurrentEditMode
        ApplyingRunways = 1
    End Enum

    Public Enum CurrentGroundMode
        lookingatmaminstallations = 1
    End Enum
#Region "GrounForce and AirForce Classes"
    ''' <summary>
    ''' Members take numbers by position, starting with TakeOff at 0. A FlightLeg built by the
    ''' divert constructor sets no task and so reads as TakeOff, which BuildTaskTimingList would
    ''' count as a task if such a leg sat in a plan's LegsList.
    ''' </summary>
    Public Enum TaskType
        TakeOff
        Attack 'so when I CAP, I can target the best target available not just squaddie aircraft as don't want to waste them on ground
        SearchForTOO
        RearmAndOrRefuel
        LoiterWait
        AARefuel
        CAS
        CSAR
        CAP
        Patrol
        JoinUp
        InTransit
        ''' <summary>
        ''' The timing pass in BuildTaskTimingList skips legs marked NOTASK or InTransit.
        ''' </summary>
        NOTASK
        Unknown
        Land
        RunningOps
        RadarService
    End Enum

    ''' <summary>
    ''' None is what the AirForce constructor for a plain aircraft or helicopter sets. The radar
    ''' constructor sets nothing here, so such an aircraft reads Basket, the first member.
    ''' </summary>
    Public Enum TypeOfTanker
        Basket
        Boom
        BoomAndBasket
        None
    End Enum


    ''' <summary>
    ''' Left is the first member, so a Runway made with the parameterless constructor reads Left for
    ''' both ends. The orientation chosen for one end decides the suffix of both runway names, Left
    ''' pairing with Right and Center with Center.
    ''' </summary>
    Public Enum RunwayOrientation
        Left
        Center
        Right
    End Enum

    ''' <summary>
    ''' Every AirFieldWaypoint constructor starts at NotSetYet. WaypointDetailsOnMap prints two
    ''' heights only for Between, as LowerBound-HeightRuleUpperAndMain; every other member prints
    ''' its name and one height.
    ''' </summary>
    Public Enum FlightRules
        Below
        Between
        Above
        NotBelow
        NotAbove
        At
        NotSetYet
    End Enum

''' <summary>
''' Describes one air-defence system: names, the RWR symbol text, whether it is a radar, its reach
''' in nautical miles, its altitude in feet and a danger rating. The parameterless constructor
''' leaves text Nothing and numbers zero, and every property can be set afterwards.
''' </summary>
<Serializable>
    Public Class AntiAir
        Dim Nme As String
        Dim Nto As String
        Dim rwr As String
        Dim Rdr As Boolean
        Dim Rng As Double
        Dim Alt As Integer
        Dim lethal As Integer

        Public Sub New(Name As String, NatoDesignation As String, RWRSymbol As String, IsRadar As Boolean, RangeNm As Double,
                       AltitudeFt As Integer, DangerRating As Integer)

            Me.Nme = Name
            Me.Nto = NatoDesignation
            Me.rwr = RWRSymbol
            Me.Rdr = IsRadar
            Me.Rng = RangeNm
            Me.Alt = AltitudeFt
            Me.lethal = DangerRating

        End Sub

        Public Sub New()

        End Sub

        Public Property Name() As String
            Get
                Return Nme
            End Get
            Set(value As String)
                Me.Nme = value
            End Set
        End Property

        Public Property NatoDesignation() As String
            Get
                Return Nto
            End Get
            Set(value As String)
                Me.Nto = value
            End Set
        End Property

        Public Property RWRSymbol() As String
            Get
                Return rwr
            End Get
            Set(value As String)
                Me.rwr = value
            End Set
        End Property

        Public Property IsRadar() As Boolean
            Get
                Return Rdr
            End Get
            Set(value As Boolean)
                Me.Rdr = value
            End Set
        End Property

        Public Property RangeNm() As Double
            Get
                Return Rng
            End Get
            Set(value As Double)
                Me.Rng = value
            End Set
        End Property

        Public Property AltitudeFt() As Integer
            Get
                Return Alt
            End Get
            Set(value As Integer)
                Me.Alt = value
            End Set
        End Property

        Public Property DangerRating() As Integer
            Get
                Return lethal
            End Get
            Set(value As Integer)
                Me.lethal = value
            End Set
        End Property


    End Class

    ''' <summary>
    ''' A ground unit, marked as anti-air or not. The three-argument constructor leaves AADetails
    ''' Nothing, so before a MapObject labels this unit as a radar spike or as anti-air, an AntiAir
    ''' must be supplied through the four-argument constructor or the AADetails setter.
    ''' </summary>
    <Serializable>
    Public Class GroundForce

        Dim anti As AntiAir
        Dim isAA As Boolean
        Dim Typ As String
        Dim Rle As String


        Public Sub New(isAntiAaircraft As Boolean, Type As String, Role As String)
            isAA = isAntiAaircraft
            Typ = Type
            Rle = Role
        End Sub

        Public Sub New(isAntiAaircraft As Boolean, AA As AntiAir, Type As String, Role As String)
            Me.isAA = isAntiAaircraft
            anti = AA
            Me.Typ = Type
            Me.Rle = Role
        End Sub

        Public Property isAAircraft() As Boolean
            Get
                Return isAA
            End Get
            Set(value As Boolean)
                Me.isAA = value
            End Set
        End Property

        Public Property AADetails() As AntiAir
            Get
                Return anti
            End Get
            Set(value As AntiAir)
                Me.anti = value
            End Set
        End Property

        Public Property Type() As String
            Get
                Return Typ
            End Get
            Set(value As String)
                Me.Typ = value
            End Set
        End Property

        Public Property Role() As String
            Get
                Return Rle
            End Get
            Set(value As String)
                Me.Rle = value
            End Set
        End Property


    End Class

    ''' <summary>
    ''' An air unit for the map. Each constructor fills only part of the state: the tanker one
    ''' leaves the helicopter flag False, the radar one leaves the tanker kind at its first member
    ''' and the helicopter flag False, and the helicopter one sets the tanker kind to None and the
    ''' tanker flag False.
    ''' </summary>
    <Serializable>
    Public Class AirForce

        'Pretty similar to GroundForce, but has aircraft performance data and airfield location attached
        'Idea is it will sort through list of airfields and by comparing aircraft fuel max, weight to
        'calculation it will show suitable airfields with distance
        Dim isTanker As Boolean
        Dim isRadar As Boolean
        Dim WhatTanker As TypeOfTanker
        Dim AOO As Integer
        Dim Typ As String
        Dim Rle As String
        Dim Heli As Boolean

        ''' <summary>
        ''' Role is held in the text field Rle; reading Role converts that text back to a TaskType.
        ''' </summary>
        Public Sub New(isATanker As Boolean, BoomOrBasket As TypeOfTanker, pixelAreaOfOps As Integer, TypeOfAircraft As String, Role As TaskType)
            Me.isTanker = isATanker
            WhatTanker = BoomOrBasket
            AOO = pixelAreaOfOps
            Typ = TypeOfAircraft
            Rle = Role
        End Sub

        Public Sub New(isARadar As Boolean, TypeOfAircraft As String, Role As TaskType)
            Me.isRadar = isARadar
            Me.Typ = TypeOfAircraft
            Me.Rle = Role
        End Sub

        Public Sub New(TypeOfAircraft As String, Role As TaskType, isHelicopter As Boolean)
            isTanker = False
            WhatTanker = TypeOfTanker.None
            Typ = TypeOfAircraft
            Rle = Role
            Me.Heli = isHelicopter
        End Sub


        Public Sub New()

        End Sub

        Public Property IsThisATanker() As Boolean
            Get
                Return isTanker
            End Get
            Set(value As Boolean)
                Me.isTanker = value
            End Set
        End Property

        Public Property IsThisARadar() As Boolean
            Get
                Return isRadar
            End Get
            Set(value As Boolean)
                Me.isRadar = value
            End Set
        End Property

        Public Property IsThisAHeli() As Boolean
            Get
                Return Heli
            End Get
            Set(value As Boolean)
                Me.Heli = value
            End Set
        End Property

        Public Property BoomOrDroge() As TypeOfTanker
            Get
                Return WhatTanker
            End Get
            Set(value As TypeOfTanker)
                Me.WhatTanker = value
            End Set
        End Property

        Public Property AircraftName() As String
            Get
                Return Typ
            End Get
            Set(value As String)
                Me.Typ = value
            End Set
        End Property


        Public Property Role() As TaskType
            Get
                Return Rle
            End Get
            Set(value As TaskType)
                Me.Rle = value
            End Set
        End Property


    End Class
#End Region
#Region "FlightplanClasses"

    ''' <summary>
    ''' One leg of a flight plan between two map points. Setting Distance or PlannedSpeed recomputes
    ''' the leg's minutes in the air and, once CalculateRates has supplied an altitude difference,
    ''' its climb or descent rate; AircraftFlightplan later fills in fuel at each end and the
    ''' arrival time.
    ''' </summary>
    <Serializable>
    Public Class FlightLeg
        'Will assign integers to tasks for sorting purposes
        'Tasks are stored in files by their number, so adding a new task in the middle of the TaskType enum
        'breaks the tasks stored in files
        'Can add new tasks at end of AND NOT anywhere else
        Dim Wpt1 As Point
        Dim Wpt2 As Point
        Dim GAPLEG As Boolean  'do not allow distance to be scratched on here. Will set distance manually and gap calculation will occur
        ''' <summary>
        ''' Starts at (-1,-1), outside any map image, until LegDivertLocation is set.
        ''' </summary>
        Dim DivertPoint As Point = New Point(-1, -1) 'location - relative to original?
        Dim HasDiv As Boolean = False
        Dim DivertHasAleg As Boolean = False

        Dim FlightPlanOnMap As Boolean 'is the plan on a map-ie exists and has legs and it is visible on a map
        Dim Radial As Integer
        Dim DistanceInNM As Double
        Dim DistanceInSM As Double
        Dim DistanceInKm As Double

        Dim Nme As String
        Dim SavedName As String
        ''' <summary>
        ''' The text "Nothing" here is an ordinary string, not the VB keyword; it fills the name and
        ''' details of a new leg and is restored by empty.
        ''' </summary>
        Dim DefaultEmpty As String = "Nothing"
        Dim Dets As String
        Dim Atitude As String
        Dim Rate As Integer
        Dim AltDiffFt As Integer
        Dim LegSpeed As Integer
        Dim LegFlightTime As Integer                'time it takes to fly leg in seconds
        Dim TimeIncludingTaskAndUpTo As Integer   'time since start - put in when on a plan with more than one leg
        Dim FlagADVSetup As Boolean = False
        Dim WhatTask As TaskType
        Dim ETT As Integer = 0
        Dim HasETT As Boolean

        Dim FuelSt As Integer
        Dim FuelEd As Integer
        Dim PPMFlU As Integer
        Dim NeedsRefuel As Boolean
        Dim Bingo As Boolean
        Dim ThisLegIsARefuel As Boolean = False
        Dim isADivertLeg As Boolean = False
        ''' <summary>
        ''' AddressOfDivertStart and AddressOfDivertEnd are list positions set together by the
        ''' divert constructor; the end position starts at -1 on any leg made another way.
        ''' </summary>
        Dim AddressOfDivertStart As Integer
        Dim NameOfAirfieldImDivertingto As String = "Field or Safe Strip"
        Dim AddressOfDivertEnd As Integer = -1

        ''' <summary>
        ''' Every constructor except the divert one gives a leg the same defaults: details
        ''' "Nothing", the label "Level Flight" with a zero rate, and the InTransit task. The two
        ''' points default to (0,0) unless they are passed in.
        ''' </summary>
        Public Sub New(LegName As String)
            Me.Nme = LegName
            Details = DefaultEmpty
            Atitude = "Level Flight"
            Rate = 0
            Me.WhatTask = TaskType.InTransit
        End Sub

        Public Sub New()
            Nme = DefaultEmpty
            Details = DefaultEmpty
            Atitude = "Level Flight"
            Rate = 0
            WhatTask = TaskType.InTransit
        End Sub

        Public Sub New(p1 As Point, p2 As Point)
            Wpt1 = p1
            Wpt2 = p2

            Nme = DefaultEmpty
            Details = DefaultEmpty
            Atitude = "Level Flight"
            Rate = 0
            WhatTask = TaskType.InTransit
        End Sub

        ''' <summary>
        ''' Marks the leg as a divert leg and records where it starts and ends in the lists, plus
        ''' the name of the place it goes to. It sets no name, details or task, so Details reads
        ''' Nothing and MyTask reads TakeOff, the first TaskType member, unlike legs from the other
        ''' constructors.
        ''' </summary>
        Public Sub New(amIADivertLeg As Boolean, WhatLegAddressinList As Integer, WhatAirfieldinList As Integer, NameOfWaypointAndOrAirfieldImDivertingto As String)
            isADivertLeg = True
            AddressOfDivertStart = WhatLegAddressinList
            AddressOfDivertEnd = WhatAirfieldinList
            Me.NameOfAirfieldImDivertingto = NameOfWaypointAndOrAirfieldImDivertingto
        End Sub

        Public Property MyTask() As TaskType
            Get
                Return WhatTask
            End Get
            Set(value As TaskType)
                Me.WhatTask = value
            End Set
        End Property

        Public Property HasDivert() As Boolean
            Get
                Return HasDiv
            End Get
            Set(value As Boolean)
                Me.HasDiv = value
            End Set
        End Property

        Public Property LegDivertLocation() As Point
            Get
                Return DivertPoint
            End Get
            Set(value As Point)
                Me.DivertPoint = value
            End Set
        End Property

        Public Property OwnsADivertLeg() As Boolean
            Get
                Return DivertHasAleg
            End Get
            Set(value As Boolean)
                Me.DivertHasAleg = value
            End Set
        End Property

        Public Property HasExtraTaskTime() As Boolean
            Get
                Return HasETT
            End Get
            Set(value As Boolean)
                Me.HasETT = value
            End Set
        End Property

        ''' <summary>
        ''' Setting this True also clears NeedsToRefuel, while setting it False leaves that flag as
        ''' it was. PrepareLegFuelData reads it on the following leg: a leg with this flag starts
        ''' with the aircraft's full fuel capacity instead of what the leg before it left.
        ''' </summary>
        Public Property RefuellingatEndOfLeg() As Boolean
            Get
                Return ThisLegIsARefuel
            End Get
            Set(value As Boolean)
                Me.ThisLegIsARefuel = value
                If value Then
                    NeedsRefuel = False
                End If

            End Set
        End Property

        Public Property MySavedName() As String
            Get
                Return SavedName
            End Get
            Set(value As String)
                SavedName = value
            End Set

        End Property

        ''' <summary>
        ''' Any positive value also sets HasExtraTaskTime; zero or a negative value leaves that flag
        ''' as it was, so clearing the minutes does not clear the flag.
        ''' CalculateTOAForLegAndWaypoint adds these minutes into TotalTOA.
        ''' </summary>
        Public Property ExtraTaskTimeMin() As Integer
            Get
                Return ETT
            End Get
            Set(value As Integer)
                If value > 0 Then
                    HasETT = True
                End If
                Me.ETT = value
            End Set
        End Property

        Public Property Details() As String
            Get
                Return Dets
            End Get
            Set(value As String)
                Me.Dets = value

            End Set
        End Property

        Public Property FirstWaypoint() As Point
            Get
                Return Wpt1
            End Get
            Set(value As Point)
                Me.Wpt1 = value
            End Set
        End Property

        Public Property SecondWaypoint() As Point
            Get
                Return Wpt2
            End Get
            Set(value As Point)
                Me.Wpt2 = value
            End Set
        End Property

        ''' <summary>
        ''' Whole degrees as given; nothing in this class derives it from the two points.
        ''' Ruler.CalculateBearingofPath produces values in the same 0 to 360 style.
        ''' </summary>
        Public Property Bearing() As Integer
            Get
                Return Radial
            End Get
            Set(value As Integer)
                Me.Radial = value
            End Set
        End Property

        ''' <summary>
        ''' Worked example: setting 100 nm stores 115.1 statute miles and 185.2 km, each rounded to
        ''' one decimal, then recomputes flight time and rate for the current speed. On a gap leg
        ''' the whole assignment is ignored, so the leg keeps its previous distances in all three
        ''' units.
        ''' </summary>
        Public Property Distance() As Double
            Get
                Return DistanceInNM
            End Get
            Set(value As Double)
                If Not GAPLEG Then
                    Me.DistanceInNM = value
                    DistanceInSM = Math.Round(value * 1.15078, 1)
                    DistanceInKm = Math.Round(value * 1.852, 1)
                    CalculateRatesFromSpeedOrDistanceChange()
                End If
            End Set
        End Property

        ''' <summary>
        ''' Statute-mile and kilometre figures come only from the Distance setter; assigning them
        ''' here keeps nothing.
        ''' </summary>
        Public Property DistanceSm() As Double
            Get
                Return DistanceInSM
            End Get
            Set(value As Double)

            End Set
        End Property

        Public Property DistanceKm() As Double
            Get
                Return DistanceInKm
            End Get
            Set(value As Double)

            End Set
        End Property

        Public Property UpLevelDown() As String
            Get
                Return Atitude
            End Get
            Set(value As String)
                Me.Atitude = value
            End Set
        End Property

        Public Property RateFPM() As Integer
            Get
                Return Rate
            End Get
            Set(value As Integer)
                Me.Rate = value
            End Set
        End Property

        ''' <summary>
        ''' Changing the speed recomputes flight time at once from the current distance; a speed of
        ''' zero or below leaves the old flight time in place. AircraftFlightplan sets this from the
        ''' aircraft's cruise speed when an aircraft is assigned or speeds are reset.
        ''' </summary>
        Public Property PlannedSpeed() As Integer
            Get
                Return LegSpeed
            End Get
            Set(value As Integer)
                LegSpeed = value
                CalculateRatesFromSpeedOrDistanceChange()
            End Set
        End Property

        ''' <summary>
        ''' Changes only through Distance or PlannedSpeed; PrepareLegFuelData multiplies it by the
        ''' fuel rate per minute to get the fuel burned on the leg.
        ''' </summary>
        Public Property TimeFlyingLeg() As Integer
            Get
                Return LegFlightTime
            End Get
            Set(value As Integer)  ' Read Only - no need to set it

            End Set
        End Property

        ''' <summary>
        ''' Cumulative minutes from the start of the plan to the end of this leg, extra task time
        ''' included, written by CalculateTOAForLegAndWaypoint; BuildTaskTimingList adds the plan's
        ''' Zulu time to it.
        ''' </summary>
        Public Property TotalTOA() As Integer
            Get
                Return TimeIncludingTaskAndUpTo
            End Get

            Set(value As Integer)
                TimeIncludingTaskAndUpTo = value
            End Set
        End Property

        Public Property isPaintedOnMap() As Boolean

            Get
                Return FlightPlanOnMap
            End Get
            Set(value As Boolean)
                Me.FlightPlanOnMap = value
            End Set
        End Property

        ''' <summary>
        ''' FuelAtStart and FuelAtEnd are pounds written by AircraftFlightplan's fuel pass;
        ''' FuelAtEnd can go below zero on a leg that runs dry, and that value is carried into the
        ''' next leg.
        ''' </summary>
        Public Property FuelAtStart() As Integer
            Get
                Return FuelSt
            End Get
            Set(value As Integer)
                FuelSt = value
            End Set
        End Property

        Public Property FuelAtEnd() As Integer
            Get
                Return FuelEd
            End Get
            Set(value As Integer)
                FuelEd = value
            End Set
        End Property

        Public Property NeedsToRefuel() As Boolean
            Get
                Return NeedsRefuel
            End Get
            Set(value As Boolean)
                NeedsRefuel = value
            End Set
        End Property

        Public Property isBingoFuel() As Boolean
            Get
                Return Bingo
            End Get
            Set(value As Boolean)
                Bingo = value
            End Set
        End Property

        ''' <summary>
        ''' Pounds burned per minute, copied from the aircraft's FuelPPM, which is a whole number
        ''' rounded from the aircraft's average.
        ''' </summary>
        Public Property PPMFuelUsage() As Integer
            Get
                Return PPMFlU
            End Get
            Set(value As Integer)
                PPMFlU = value
            End Set
        End Property

        ''' <summary>
        ''' While True, Distance assignments, CalculateRates and the private speed and distance
        ''' recalculation all do nothing, so any figures wanted on the leg must be set before the
        ''' flag is turned on.
        ''' </summary>
        Public Property isAGapLeg() As Boolean
            Get
                Return GAPLEG
            End Get
            Set(value As Boolean)
                GAPLEG = value
            End Set
        End Property

        Public Property AmIADivertLeg() As Boolean
            Get
                Return isADivertLeg
            End Get
            Set(value As Boolean)
                isADivertLeg = value
            End Set
        End Property

        Public Property WhereDidYouComeFrom() As Integer
            Get
                Return AddressOfDivertStart
            End Get
            Set(value As Integer)
                AddressOfDivertStart = value
            End Set
        End Property

        Public Property WhereDidYouGo() As Integer
            Get
                Return AddressOfDivertEnd
            End Get
            Set(value As Integer)
                AddressOfDivertEnd = value
            End Set
        End Property

        Public Property DivertAirfieldName() As String
            Get
                Return NameOfAirfieldImDivertingto
            End Get
            Set(value As String)
                NameOfAirfieldImDivertingto = value
            End Set
        End Property

        ''' <summary>
        ''' Sets the Climb, Level or Descent label and the altitude difference from the two waypoint
        ''' altitudes, then the rate in feet per minute when distance, speed and flight time are
        ''' known. Example: from 2000 ft to 8000 ft on a 15-minute leg gives Climb, 6000 ft and 400
        ''' fpm. A descent stores a positive difference, so its rate is positive too. The level
        ''' label written here is "Level", not the constructors' "Level Flight".
        ''' </summary>
        Public Sub CalculateRates(Wp1Alt As Integer, Wp2Alt As Integer)  'did not want to waste an extra waypoint variable, so 
            'so used these 2 altditude variables instead
            'Usage distance = nm flown, speed - average for both points, rate - average

            'first check for a Gap Leg and if it is a gap leg, Halt immediate any calculations
            If Not GAPLEG Then


                'what happens when Distance changes - the other calculated data must change too
                If Wp1Alt < Wp2Alt Then
                    Atitude = "Climb"
                    AltDiffFt = Wp2Alt - Wp1Alt
                ElseIf Wp1Alt.Equals(Wp2Alt) Then
                    Atitude = "Level"
                    AltDiffFt = 0
                    Rate = 0
                Else
                    Atitude = "Descent"
                    AltDiffFt = Wp1Alt - Wp2Alt
                End If

                'Rates calculated from the altitude difference and the time flying the leg

                If Not DistanceInNM.Equals(0) And Not LegSpeed.Equals(0) And Not AltDiffFt.Equals(0) And Not LegFlightTime.Equals(0) Then
                    ' The division gives a fraction that becomes a whole number when stored
                    ' through RateFPM; for example 1000 ft over 3 minutes stores 333.
                    RateFPM = AltDiffFt / LegFlightTime
                    FlagADVSetup = True
                End If
            End If
        End Sub

        ''' <summary>
        ''' Called from the Distance and PlannedSpeed setters after either changes, so the two can
        ''' be set in any order; a non-zero flight time appears only once both are non-zero.
        ''' </summary>
        Private Sub CalculateRatesFromSpeedOrDistanceChange()
            'picking up change in nm or speed should go to here. Recalc values.
            If Not GAPLEG Then
                If LegSpeed > 0 Then
                    ' The hour and second factors cancel, leaving distance divided by speed times
                    ' 60: 120 nm at 480 kt gives 15 minutes. Math.Round rounds exact halves to the
                    ' even number, so 0.5 minutes gives 0 and 2.5 gives 2, and a flight time of 0
                    ' then blocks the rate step below.
                    LegFlightTime = Math.Round(DistanceInNM / 60 / 60 / (LegSpeed / 60 / 60) * 60, 0)
                End If

                'if you multiply it by 60 you get minutes per hour calculations of D speed per minute. hours/60 is minutes

                If Not DistanceInNM.Equals(0) And Not LegSpeed.Equals(0) And Not AltDiffFt.Equals(0) And Not LegFlightTime.Equals(0) Then
                    ' Runs only when distance, speed, altitude difference and flight time are all
                    ' non-zero, so it never divides by zero. AltDiffFt is set only by
                    ' CalculateRates, so until that has run this rate is left as it was. Flight
                    ' time is in minutes, as in CalculateRates.
                    RateFPM = AltDiffFt / LegFlightTime
                    FlagADVSetup = True
                End If
            End If
        End Sub

        ''' <summary>
        ''' Resets the figures built up by editing but leaves the waypoints, name, task, extra task
        ''' time, fuel figures, divert data and the gap flag untouched; UpLevelDown reads Nothing
        ''' afterwards rather than "Level Flight".
        ''' </summary>
        Public Sub empty()
            'makes sure the data is empty, as the Waypoint List and Aircraft List were not being blank empty
            Radial = 0
            DistanceInNM = 0
            DistanceInSM = 0
            DistanceInKm = 0
            SavedName = DefaultEmpty
            Details = DefaultEmpty
            Atitude = Nothing
            Rate = 0
            AltDiffFt = 0
            LegSpeed = 0
            LegFlightTime = 0
            FlagADVSetup = False

        End Sub

    End Class

    ''' <summary>
    ''' A named entry or exit point of an airfield with a height rule. Loc = Nothing in the
    ''' parameterless constructor gives the point (0,0). OwnerAddress starts at -1 unless it is
    ''' passed to the constructor that takes an owner.
    ''' </summary>
    <Serializable>
    Public Class AirFieldWaypoint
        Dim Loc As Point
        Dim Rle As FlightRules
        Dim LwrBound As Integer
        Dim RuleHeight As Integer
        Dim OwnerAddress As Integer = -1
        Dim LatN As String
        Dim LatE As String
        Dim LatS As String
        Dim LatW As String
        Dim Nme As String

        Public Sub New()
            Rle = FlightRules.NotSetYet
            Loc = Nothing
            LatN = "No Data"
            LatE = "No Data"
            LatS = "No Data"
            LatW = "No Data"
            Nme = "No Data"
        End Sub

        Public Sub New(p As Point)
            Rle = FlightRules.NotSetYet
            Loc = p
            LatN = "No Data"
            LatE = "No Data"
            LatS = "No Data"
            LatW = "No Data"
            Nme = "No Data"
        End Sub

        Public Sub New(p As Point, Owner As Integer)
            Rle = FlightRules.NotSetYet
            Loc = p
            LatN = "No Data"
            LatE = "No Data"
            LatS = "No Data"
            LatW = "No Data"
            Nme = "No Data"
            OwnerAddress = Owner
        End Sub

        ''' <summary>
        ''' Takes a point, a number and a name; the name replaces "No Data", and the owner stays at
        ''' -1.
        ''' </summary>
        Public Sub New(p As Point, a As Integer, n As String)
            Rle = FlightRules.NotSetYet
            Loc = p
            LatN = "No Data"
            LatE = "No Data"
            LatS = "No Data"
            LatW = "No Data"
            Nme = n
        End Sub

        Public Property MyPoint() As Point
            Get
                Return Loc
            End Get
            Set(value As Point)
                Loc = value
            End Set
        End Property

        Public Property LatLongNorth() As String
            Get
                Return LatN
            End Get
            Set(value As String)
                LatN = value
            End Set
        End Property

        Public Property LatLongSouth() As String
            Get
                Return LatS
            End Get
            Set(value As String)
                LatS = value
            End Set
        End Property

        Public Property LatLongEast() As String
            Get
                Return LatE
            End Get
            Set(value As String)
                LatE = value
            End Set
        End Property

        Public Property LatLongWest() As String
            Get
                Return LatW
            End Get
            Set(value As String)
                LatW = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Nme
            End Get
            Set(value As String)
                Nme = value
            End Set
        End Property

        Public Property RulesOfEntry() As FlightRules
            Get
                Return Rle
            End Get
            Set(value As FlightRules)
                Rle = value
            End Set
        End Property

        ''' <summary>
        ''' Used only by the Between rule, as the lower of the two printed heights.
        ''' </summary>
        Public Property LowerBound() As Integer
            Get
                Return LwrBound
            End Get
            Set(value As Integer)
                LwrBound = value
            End Set
        End Property

        Public Property HeightRuleUpperAndMain() As Integer
            Get
                Return RuleHeight
            End Get
            Set(value As Integer)
                RuleHeight = value
            End Set
        End Property

        ''' <summary>
        ''' Example: Between with lower bound 2000 and height 5000 reads "Between 2000-5000"; Above
        ''' with height 10000 reads "Above 10000". Before a rule is chosen it reads "NotSetYet 0".
        ''' </summary>
        Public Property WaypointDetailsOnMap() As String
            Get
                Dim RuleText As String
                If Rle = FlightRules.Between Then
                    RuleText = Rle.ToString & " " & LwrBound & "-" & RuleHeight
                Else
                    RuleText = Rle.ToString & " " & RuleHeight
                End If
                Return RuleText
            End Get
            Set(value As String)

            End Set
        End Property

        Public Property WhoOwnsThisWpt() As Integer
            Get
                Return OwnerAddress
            End Get
            Set(value As Integer)
                OwnerAddress = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A named radio channel and frequency, both held as text. The Main field is reported through
    ''' isThisExternal and starts False.
    ''' </summary>
    <Serializable>
    Public Class RadioChannels
        Dim Des As String
        Dim Chn As String
        Dim Freq As String
        Dim Main As Boolean

        Public Sub New(Who As String, Channel As String, Frequency As String)
            Des = Who
            Chn = Channel
            Freq = Frequency
        End Sub

        Public Property WhoAreYou() As String
            Get
                Return Des
            End Get
            Set(value As String)
                Des = value
            End Set
        End Property

        Public Property Channel() As String
            Get
                Return Chn
            End Get
            Set(value As String)
                Chn = value
            End Set
        End Property

        Public Property Frequency() As String
            Get
                Return Freq
            End Get
            Set(value As String)
                Freq = value
            End Set
        End Property

        ''' <summary>
        ''' Joins who, channel and frequency with single spaces, for example "Tower 3 123.4";
        ''' AirFields.DetailString lists one of these per line.
        ''' </summary>
        Public Property FullString() As String
            Get
                Return Des & " " & Chn & " " & Freq
            End Get
            Set(value As String)
                Freq = value
            End Set
        End Property

        Public Property isThisExternal() As Boolean
            Get
                Return Main
            End Get
            Set(value As Boolean)
                Main = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A runway with its two opposite bearings and the side letters that make its name. Names are
    ''' built only when an orientation is set, by the first constructor or by either orientation
    ''' setter, using the bearings held at that moment.
    ''' </summary>
    <Serializable>
    Public Class Runway
        Dim Alt As Integer
        Dim RWYB1 As Integer
        Dim RWYB2 As Integer
        Dim LCR1 As RunwayOrientation
        Dim LCR2 As RunwayOrientation
        Dim Run1Name As String
        Dim Run2Name As String

        ''' <summary>
        ''' Example: bearings 9 and 27 with Left give "9L" and "27R", shown by RunwayName as "9L
        ''' 27R". Bearings are joined as plain numbers, so 9 is not padded to 09.
        ''' </summary>
        Public Sub New(Bearing1 As Integer, Bearing2 As Integer, LeftCenterOrRightForBearing1 As RunwayOrientation)
            RWYB1 = Bearing1
            RWYB2 = Bearing2
            LCR1 = LeftCenterOrRightForBearing1
            If LCR1 = RunwayOrientation.Left Then
                Run1Name = RWYB1 & "L"
                Run2Name = RWYB2 & "R"
            End If
            If LCR1 = RunwayOrientation.Center Then
                Run1Name = RWYB1 & "C"
                Run2Name = RWYB2 & "C"
            End If
            If LCR1 = RunwayOrientation.Right Then
                Run1Name = RWYB1 & "R"
                Run2Name = RWYB2 & "L"
            End If
        End Sub

        Public Sub New()

        End Sub

        Public Property AltitudeASL() As Integer
            Get
                Return Alt
            End Get
            Set(value As Integer)
                Alt = value
            End Set
        End Property

        Public Property Bearing1() As Integer
            Get
                Return RWYB1
            End Get
            Set(value As Integer)
                RWYB1 = value
            End Set
        End Property

        Public Property Bearing2() As Integer
            Get
                Return RWYB2
            End Get
            Set(value As Integer)
                RWYB2 = value
            End Set
        End Property

        ''' <summary>
        ''' Set Bearing1 and Bearing2 before this, because changing a bearing later does not rebuild
        ''' the names. Both names are rewritten here, so whichever of the two orientation setters
        ''' runs last decides the pair.
        ''' </summary>
        Public Property LeftCenterOrRightR1() As RunwayOrientation
            Get
                Return LCR1
            End Get
            Set(value As RunwayOrientation)
                LCR1 = value
                If LCR1 = RunwayOrientation.Left Then
                    Run1Name = RWYB1 & "L"
                    Run2Name = RWYB2 & "R"
                End If
                If LCR1 = RunwayOrientation.Center Then
                    Run1Name = RWYB1 & "C"
                    Run2Name = RWYB2 & "C"
                End If
                If LCR1 = RunwayOrientation.Right Then
                    Run1Name = RWYB1 & "R"
                    Run2Name = RWYB2 & "L"
                End If
            End Set
        End Property

        ''' <summary>
        ''' Mirror of LeftCenterOrRightR1 seen from the second end: Left here gives the second end L
        ''' and the first end R.
        ''' </summary>
        Public Property LeftCenterOrRightR2() As RunwayOrientation
            Get
                Return LCR2
            End Get
            Set(value As RunwayOrientation)
                LCR2 = value
                If LCR2 = RunwayOrientation.Left Then
                    Run2Name = RWYB2 & "L"
                    Run1Name = RWYB1 & "R"
                End If
                If LCR2 = RunwayOrientation.Center Then
                    Run2Name = RWYB2 & "C"
                    Run1Name = RWYB1 & "C"
                End If
                If LCR2 = RunwayOrientation.Right Then
                    Run2Name = RWYB2 & "R"
                    Run1Name = RWYB1 & "L"
                End If
            End Set
        End Property

        ''' <summary>
        ''' With no orientation ever set, both names are Nothing and this reads a single space.
        ''' </summary>
        Public Property RunwayName() As String
            Get
                Return Run1Name & " " & Run2Name
            End Get
            Set(value As String)

            End Set
        End Property

    End Class

    ''' <summary>
    ''' A bare line between two map points used for measuring. It counts as complete only once both
    ''' ends have been given, by the two-point constructor or by both setters; setting (0,0) still
    ''' counts as given.
    ''' </summary>
    Public Class Leg
        Dim Nme As String
        Dim HasStart As Boolean = False
        Dim HasEnd As Boolean = False
        Dim IsComplete As Boolean = False
        Dim p1 As Point
        Dim p2 As Point
        ''' <summary>
        ''' Sets both ends, so a leg built here is complete and reads as valid.
        ''' </summary>
        Public Sub New(p1in As Point, p2in As Point)
            p1 = p1in
            p2 = p2in
            IsComplete = True
            HasStart = True
            HasEnd = True
        End Sub
        Public Sub New()
            p1 = Nothing
            p2 = Nothing
            HasStart = False
            HasEnd = False
        End Sub

        ''' <summary>
        ''' Marks the start as given; the leg becomes complete only if the end has also been given.
        ''' Setting a point never clears completeness once it is reached.
        ''' </summary>
        Public Property StartPoint() As Point
            Get
                Return p1
            End Get
            Set(value As Point)
                p1 = value
                HasStart = True
                If HasStart And HasEnd Then
                    IsComplete = True
                End If
            End Set
        End Property


        Public Property EndPoint() As Point
            Get
                Return p2
            End Get
            Set(value As Point)
                p2 = value
                HasEnd = True
                If HasStart And HasEnd Then
                    IsComplete = True
                End If
        End Set
        End Property

        Public Property ValidLeg() As Boolean
            Get
                Return IsComplete
            End Get
            Set(value As Boolean)

            End Set
        End Property


        Public Property Name() As String
            Get
                Return Nme
            End Get
            Set(value As String)
                Nme = value
            End Set
        End Property

        ''' <summary>
        ''' Resets both points to (0,0), drops the name and marks both ends unset, so ValidLeg reads
        ''' False until both ends are set again.
        ''' </summary>
        Public Sub empty()
            'clears the leg so it can be reused
            p1 = Nothing
            p2 = Nothing
            Nme = Nothing
            IsComplete = False
            HasStart = False
            HasEnd = False

        End Sub
    End Class
    ''' <summary>
    ''' A measured line for the ruler tool, with distance in three units and a speed. Unlike Leg,
    ''' its end setters ignore any point whose X or Y is zero or negative, so a point on the image's
    ''' top row or left column does not count as an end.
    ''' </summary>
    Public Class RulerLeg
        Dim Nme As String
        Dim IsComplete As Boolean = False
        Dim HasStart As Boolean = False
        Dim HasEnd As Boolean = False
        Dim p1 As Point
        Dim p2 As Point
        Dim Radial As Integer
        Dim DistanceInNM As Double
        Dim DistanceInSM As Double
        Dim DistanceInKm As Double
        Dim LegSpeed As Integer
        Dim LegFlightTime As Integer                'time it takes to fly leg in seconds
        Dim RulerOMap As Boolean
        Public Sub New(p1in As Point, p2in As Point)
            p1 = p1in
            p2 = p2in
            IsComplete = True
            HasStart = True
            HasEnd = True
        End Sub
        Public Sub New()
            p1 = Nothing
            p2 = Nothing
            IsComplete = False
            HasStart = False
            HasEnd = False
        End Sub

        Public Property Bearing() As Integer
            Get
                Return Radial
            End Get
            Set(value As Integer)
                Me.Radial = value
            End Set
        End Property

        ''' <summary>
        ''' Stores nautical miles and rounds the statute and kilometre figures to one decimal, for
        ''' example 50 nm gives 57.5 sm and 92.6 km; unlike FlightLeg there is no gap check and no
        ''' time recalculation.
        ''' </summary>
        Public Property Distance() As Double
            Get
                Return DistanceInNM
            End Get
            Set(value As Double)
                Me.DistanceInNM = value
                DistanceInSM = Math.Round(value * 1.15078, 1)
                DistanceInKm = Math.Round(value * 1.852, 1)
            End Set
        End Property

        Public Property DistanceSm() As Double
            Get
                Return DistanceInSM
            End Get
            Set(value As Double)

            End Set
        End Property

        Public Property DistanceKm() As Double
            Get
                Return DistanceInKm
            End Get
            Set(value As Double)

            End Set
        End Property

        Public Property PlannedSpeed() As Integer
            Get
                Return LegSpeed
            End Get
            Set(value As Integer)
                LegSpeed = value
            End Set
        End Property
        ''' <summary>
        ''' Returns the whole-number field as text; nothing is stored through the setter.
        ''' </summary>
        Public Property TimeFlyingLeg() As String
            Get
                Return LegFlightTime
            End Get
            Set(value As String)  ' Read Only - no need to set it

            End Set
        End Property
        Public Property StartPoint() As Point
            Get
                Return p1
            End Get
            Set(value As Point)
                If value.X > 0 And value.Y > 0 Then
                    p1 = value
                    HasStart = True
                    If HasStart And HasEnd Then
                        IsComplete = True
                    End If
                End If
            End Set
        End Property


        Public Property EndPoint() As Point
            Get
                Return p2
            End Get
            Set(value As Point)
                If value.X > 0 And value.Y > 0 Then
                    p2 = value
                    HasEnd = True
                    If HasStart And HasEnd Then
                        IsComplete = True
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Reading re-derives completeness from the two end flags, so it agrees with the setters
        ''' even on an object built by the parameterless constructor.
        ''' </summary>
        Public Property ValidLeg() As Boolean
            Get
                If HasStart And HasEnd Then
                    IsComplete = True
                End If

                Return IsComplete
            End Get
            Set(value As Boolean)

            End Set
        End Property

        Public Property Name() As String
            Get
                Return Nme
            End Get
            Set(value As String)
                Nme = value
            End Set
        End Property

        Public Property isRulerPaintedOnMap() As Boolean

            Get
                Return RulerOMap
            End Get
            Set(value As Boolean)
                Me.RulerOMap = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A type of aircraft with its performance figures and crew. CruiseSpeed, FuelPPM and
    ''' FuelCapacityLbs feed AircraftFlightplan's leg and fuel passes. Most performance properties
    ''' can only be read, as their setters keep nothing; FuelPPM, the callsign, crew, current fuel
    ''' and formation position can be changed.
    ''' </summary>
    <Serializable>
    Public Class Aircraft 'these are not unique - the nomenclature is for a class of aircraft
        Dim ObjectType As FileTypesToDisk = FileTypesToDisk.Aircraft
        Dim VersionSavedIn As Double = 1
        Dim WhichAircraftAmIOnTheFlight As Integer = 0 'should be assigned when flight is started
        Dim FixedWing As Boolean
        Dim CSign As String = "None"
        Dim AName As String
        Dim ANato As String
        Dim ACSpeed As Integer
        Dim AMSpeed As Integer
        Dim ACeilingFt As Integer
        Dim AMaxWeightLbs As Integer
        Dim AMaxFuelLbs As Integer
        Dim AveragePPM As Double = 0  'PPM stands for Pounds Per Minute
        Dim HowManySpots As CrewinAircraft
        Dim CFuel As Integer = 0
        Dim HasPilot As Boolean
        Dim HasCoPilot As Boolean
        Dim myPilot As AssignedPilot
        Dim myCoPilot As AssignedPilot
        Dim myMultiCrew As List(Of AssignedPilot)

        ''' <summary>
        ''' The pilot and co-pilot start as placeholders named "Empty" with tail number 0; they are
        ''' made with the full AssignedPilot constructor, so their isEmpty flag reads False.
        ''' MultiCrew is created only for the two multi-crew kinds and is Nothing otherwise.
        ''' </summary>
        Public Sub New(Wing As Boolean, name As String, nato As String, cruise As Integer, max As Integer, ceiling As Integer, weight As Integer, fuel As Integer,
                       ppm As Double, Callsign As String, HowMany As CrewinAircraft)
            FixedWing = Wing
            AName = name
            ANato = nato
            ACSpeed = cruise
            AMSpeed = max
            ACeilingFt = ceiling
            AMaxWeightLbs = weight
            AMaxFuelLbs = fuel
            AveragePPM = ppm
            CSign = Callsign
            HowManySpots = HowMany

            If HowManySpots.Equals(CrewinAircraft.TwoSeatTwoCrew) Or HowManySpots.Equals(CrewinAircraft.TwoSeatMultiCrew) Then
                myMultiCrew = New List(Of AssignedPilot)
            End If


            myPilot = New AssignedPilot("Empty", "Empty", DriverJob.YeahSurePiLOt, "Empty", 0)
            myCoPilot = New AssignedPilot("Empty", "Empty", DriverJob.TheGuyInTheBack, "Empty", 0)


        End Sub

        ''' <summary>
        ''' Same as the constructor above without a callsign, so the callsign stays "None", the
        ''' value FlightsRadioContact checks before leaving the callsign out.
        ''' </summary>
        Public Sub New(Wing As Boolean, name As String, nato As String, cruise As Integer, max As Integer, ceiling As Integer, weight As Integer, fuel As Integer,
                       ppm As Double, HowMany As CrewinAircraft)
            FixedWing = Wing
            AName = name
            ANato = nato
            ACSpeed = cruise
            AMSpeed = max
            ACeilingFt = ceiling
            AMaxWeightLbs = weight
            AMaxFuelLbs = fuel
            AveragePPM = ppm
            HowManySpots = HowMany

            If HowManySpots.Equals(CrewinAircraft.TwoSeatTwoCrew) Or HowManySpots.Equals(CrewinAircraft.TwoSeatMultiCrew) Then
                myMultiCrew = New List(Of AssignedPilot)
            End If

            myPilot = New AssignedPilot("Empty", "Empty", DriverJob.YeahSurePiLOt, "Empty", 0)
            myCoPilot = New AssignedPilot("Empty", "Empty", DriverJob.TheGuyInTheBack, "Empty", 0)


        End Sub


        Public Property MySaveObject() As FileTypesToDisk
            Get
                Return ObjectType
            End Get
            Set(value As FileTypesToDisk)

            End Set
        End Property

        Public Property VersionOfObject() As Double
            Get
                Return VersionSavedIn
            End Get
            Set(value As Double)

            End Set
        End Property


        Public Property WhatKindOfCrew() As CrewinAircraft
            Get
                Return HowManySpots
            End Get
            Set(value As CrewinAircraft)

            End Set
        End Property


        Public Property Pilot() As AssignedPilot
            Get
                Return myPilot
            End Get
            Set(value As AssignedPilot)
                Me.myPilot = value
            End Set
        End Property

        Public Property CoPilot() As AssignedPilot
            Get
                Return myCoPilot
            End Get
            Set(value As AssignedPilot)
                Me.myCoPilot = value
            End Set
        End Property


        Public Property MultiCrew() As List(Of AssignedPilot)
            Get
                Return myMultiCrew
            End Get
            Set(value As List(Of AssignedPilot))
                myMultiCrew = value
            End Set
        End Property

        ''' <summary>
        ''' The fixed-wing flag is returned as text, "True" or "False".
        ''' </summary>
        Public Property isFixedWing() As String
            Get
                Return FixedWing
            End Get
            Set(value As String)

            End Set
        End Property

        Public Property Name() As String
            Get
                Return AName
            End Get
            Set(value As String)

            End Set
        End Property

        Public Property Nato() As String
            Get
                Return ANato
            End Get
            Set(value As String)

            End Set
        End Property

        Public Property CruiseSpeed() As Integer
            Get
                Return ACSpeed
            End Get
            Set(value As Integer)

            End Set
        End Property

        Public Property MaxSpeed() As Integer
            Get
                Return AMSpeed
            End Get
            Set(value As Integer)

            End Set
        End Property

        Public Property CeilingFt() As Integer
            Get
                Return ACeilingFt
            End Get
            Set(value As Integer)

            End Set
        End Property

        Public Property MaxWeightLbs() As Integer
            Get
                Return AMaxWeightLbs
            End Get
            Set(value As Integer)

            End Set
        End Property

        Public Property FuelCapacityLbs() As Integer
            Get
                Return AMaxFuelLbs
            End Get
            Set(value As Integer)

            End Set
        End Property

        ''' <summary>
        ''' The average is stored as a Double but read and written as a whole number, with halves
        ''' rounded to the even number: 12.5 reads as 12 and 13.5 as 14. Setting it replaces the
        ''' average with that whole number.
        ''' </summary>
        Public Property FuelPPM() As Integer
            Get
                Return AveragePPM
            End Get
            Set(value As Integer)
                Me.AveragePPM = value
            End Set
        End Property

        Public Property AirCraftCallsign() As String
            Get
                Return CSign
            End Get
            Set(value As String)
                CSign = value
            End Set

        End Property

        ''' <summary>
        ''' Starts at 0; neither the constructors nor CreateClone set it.
        ''' </summary>
        Public Property CurrentFuel() As Integer
            Get
                Return CFuel
            End Get
            Set(value As Integer)
                Me.CFuel = value
            End Set
        End Property

        ''' <summary>
        ''' 1 is the flight lead; AircraftFlightplan numbers each later aircraft by the count of its
        ''' list at the moment it is added.
        ''' </summary>
        Public Property PositionInFormation() As Integer
            Get
                Return WhichAircraftAmIOnTheFlight

            End Get
            Set(value As Integer)
                WhichAircraftAmIOnTheFlight = value

            End Set
        End Property

        ''' <summary>
        ''' Builds a new aircraft from the type figures and callsign, with fresh placeholder crew;
        ''' current fuel, formation position and any assigned crew are not carried over. The result
        ''' is typed as Object, so callers reach its members by late binding or a cast.
        ''' </summary>
        Public Function CreateClone()
            Return New Aircraft(FixedWing, AName, ANato, ACSpeed, AMSpeed, ACeilingFt, AMaxWeightLbs, AMaxFuelLbs, AveragePPM, CSign, HowManySpots)
        End Function

    End Class

    ''' <summary>
    ''' Wraps a list of Aircraft, created empty, under the AircraftPackage tag.
    ''' </summary>
    <Serializable>
    Public Class AircraftPackage
        'Only really saving individual aircraft
        Dim ObjectType As FileTypesToDisk = FileTypesToDisk.AircraftPackage
        Dim VersionSavedIn As Double = 1
        Dim ListOfAircraft As List(Of Aircraft)

        Public Sub New()
            ListOfAircraft = New List(Of Aircraft)
        End Sub

        Public Property MySaveObject() As FileTypesToDisk
            Get
                Return ObjectType
            End Get
            Set(value As FileTypesToDisk)

            End Set
        End Property


        Public Property VersionOfObject() As Double
            Get
                Return VersionSavedIn
            End Get
            Set(value As Double)

            End Set
        End Property

        Public Property ListOfAllAircraft() As List(Of Aircraft)
            Get
                Return ListOfAircraft
            End Get
            Set(value As List(Of Aircraft))
                ListOfAircraft = value

            End Set
        End Property
    End Class

    ''' <summary>
    ''' Converts pixel lengths on the map into nautical miles from one calibration: PixelLength
    ''' pixels stand for NmPerPixel nautical miles, so NmPerPixel holds the miles for the whole
    ''' measured length, not for one pixel.
    ''' </summary>
    <Serializable>
    Public Class Ruler
        Dim ObjectType As FileTypesToDisk = FileTypesToDisk.Ruler
        Dim VersionSavedIn As Double = 1
        Dim NmPPMeasure As Integer = 0
        Dim PMeasureForNm As Integer = 0
        Dim PixelPathDistance As Double = 0

        Public Sub New(Pixels As Integer, Nm As Integer)
            NmPPMeasure = Pixels
            PMeasureForNm = Nm
        End Sub


        Public Property MySaveObject() As FileTypesToDisk
            Get
                Return ObjectType
            End Get
            Set(value As FileTypesToDisk)

            End Set
        End Property


        Public Property VersionOfObject() As Double
            Get
                Return VersionSavedIn
            End Get
            Set(value As Double)

            End Set
        End Property

        ''' <summary>
        ''' Pixels in the calibration measure; zero makes FindNmDistance return 0.
        ''' </summary>
        Public Property PixelLength() As Integer
            Get
                Return NmPPMeasure
            End Get
            Set(value As Integer)
                NmPPMeasure = value
            End Set
        End Property

        Public Property NmPerPixel() As Integer
            Get
                Return PMeasureForNm
            End Get
            Set(value As Integer)
                PMeasureForNm = value
            End Set
        End Property

        Public Property DrawnPathDistance() As Double
            Get
                Return PixelPathDistance

            End Get
            Set(value As Double)
                PixelPathDistance = value

            End Set
        End Property

        ''' <summary>
        ''' Scales the path by calibration miles over calibration pixels and rounds to one decimal:
        ''' a ruler of 200 pixels for 50 nm turns a 340-pixel path into 85.0 nm. If either
        ''' calibration number is zero the result is 0 rather than a division by zero.
        ''' </summary>
        Public Function FindNmDistance(PPathD As Double) As Double 'PixelPathDistance To Nm Distance
            Dim NmPQ As Double
            If Not NmPPMeasure = 0 And Not PMeasureForNm = 0 And Not PMeasureForNm = 0 Then
                NmPQ = Math.Round((PPathD / NmPPMeasure) * PMeasureForNm, 1)
            Else
                NmPQ = 0

            End If
            Return NmPQ 'returns 0 if any of numbers returning as zero
        End Function

        ''' <summary>
        ''' Straight-line pixel length between the leg's two ends by Pythagoras: from (0,0) to
        ''' (30,40) is 50. The point overload below works the same way.
        ''' </summary>
        Public Function MeasureDrawnPathInPixels(LegIn As Leg) As Double
            'measures the pixel distance between the start and end of the leg
            Dim LEnd As Point = LegIn.EndPoint
            Dim LStart As Point = LegIn.StartPoint

            'Get difference from end at 1 and end at 2
            Dim Diff1 As Double = LEnd.X - LStart.X
            Dim Diff2 As Double = LEnd.Y - LStart.Y

            Diff1 = Diff1 * Diff1
            Diff2 = Diff2 * Diff2

            Return (Math.Sqrt(Diff1 + Diff2))

        End Function


        ''' <summary>
        ''' Turns the screen angle into a compass-style bearing. Atan2 measures clockwise from the
        ''' right because screen Y grows downward; adding 90 puts straight up at 0. Examples: up 0,
        ''' right 90, down 180, left 270, up-left -45+360 = 315. Before rounding the value lies from
        ''' 0 to just under 360, so 359.6 comes out as 360.
        ''' </summary>
        Public Function CalculateBearingofPath(LegIn As Leg) As Double
            Dim BearingDegrees As Double = Math.Atan2((LegIn.EndPoint.Y - LegIn.StartPoint.Y),
                                                 (LegIn.EndPoint.X - LegIn.StartPoint.X)) * 180 / Math.PI
            'BearingDegrees is in degrees from start point to end point
            BearingDegrees += 90
            If BearingDegrees < 0 Then
                BearingDegrees = BearingDegrees + 360
            End If


            Return Math.Round(BearingDegrees, 0)
        End Function

        ''' <summary>
        ''' Same calculation as the Leg overload, taking the two points directly.
        ''' </summary>
        Public Function CalculateBearingofPath(p1 As Point, p2 As Point) As Double
            'BearingDegrees bearing from start to end is in degrees
            Dim BearingDegrees As Double = Math.Atan2((p2.Y - p1.Y),
                                                 (p2.X - p1.X)) * 180 / Math.PI

            BearingDegrees += 90
            If BearingDegrees < 0 Then
                BearingDegrees = BearingDegrees + 360
            End If


            Return Math.Round(BearingDegrees, 0)
        End Function

        Public Function MeasureDrawnPathInPixels(p1 As Point, p2 As Point) As Double
            'measures the pixel distance between the two points
            Dim LEnd As Point = p2
            Dim LStart As Point = p1

            'Get difference from end at 1 and end at 2
            Dim Diff1 As Double = LEnd.X - LStart.X
            Dim Diff2 As Double = LEnd.Y - LStart.Y

            Diff1 = Diff1 * Diff1
            Diff2 = Diff2 * Diff2

            Return (Math.Sqrt(Diff1 + Diff2))

        End Function
    End Class
#End Region
    ''' <summary>
    ''' A marker placed on the map: the item it stands for (a GroundForce, an AirForce or a smoke
    ''' colour), its location, a heading and a type number read as TypeOfObjectOne. The description
    ''' is built once in the constructor, so later changes to the item or the type do not update it.
    ''' </summary>
    <Serializable>
    Public Class MapObject

        Dim ObjectType As FileTypesToDisk = FileTypesToDisk.MapObject
        Dim VersionSavedIn As Double = 1
        Dim MapItem As Object
        Dim MapItemLocation As Point
        Dim head As Integer
        Dim type As Integer
        Dim Brush As BrushColour
        Dim Descriptor As String
        ''' <summary>
        ''' Numbered by position from NA at 0; the constructor casts the type number to this enum to
        ''' start the marker's description.
        ''' </summary>
        Enum TypeOfObjectOne
            NA
            Smoke
            Radarspike
            Friendly
            Enemy
            FriendlyAir
            EnemyAir

        End Enum

        Dim CastAsType As TypeOfObjectOne

        ''' <summary>
        ''' Example: type 3 with a GroundForce of type "Tank" that is not anti-air gives "Friendly
        ''' Tank"; if it is anti-air, the NATO name and " RWR:" symbol follow. A type number outside
        ''' the enum prints as the number itself. For type 2, Radarspike, the item must be a
        ''' GroundForce with AADetails set, or reading those details fails.
        ''' </summary>
        Public Sub New(ItemOnMap As Object, LocationOnMap As Point, OType As Integer)
            Me.MapItem = ItemOnMap
            Me.MapItemLocation = LocationOnMap
            Me.type = OType
            CastAsType = type
            Descriptor = CastAsType.ToString

            If type.Equals(TypeOfObjectOne.Radarspike) Then

                Descriptor = Descriptor & " " & ThisItemAsGroundForce.AADetails.NatoDesignation & " RWR:" & ThisItemAsGroundForce.AADetails.RWRSymbol

            Else

                If MapItem.GetType() Is GetType(GroundForce) Then

                    Descriptor = Descriptor & " " & ThisItemAsGroundForce.Type

                    If ThisItemAsGroundForce.isAAircraft Then

                        Descriptor = Descriptor & " " & ThisItemAsGroundForce.AADetails.NatoDesignation & " RWR:" & ThisItemAsGroundForce.AADetails.RWRSymbol

                    End If

                ElseIf MapItem.GetType() Is GetType(AirForce) Then

                    Descriptor = Descriptor & " " & ThisItemAsAirForce.AircraftName

                End If
            End If
        End Sub

        Public Sub New(ItemOnMap As Object, LocationOnMap As Point, OType As Integer, Des As String)
            Me.MapItem = ItemOnMap
            Me.MapItemLocation = LocationOnMap
            Me.type = OType
            ' This overload always labels the item as Smoke, whatever OType says, and leaves
            ' CastAsType at NA. The item is the smoke's colour, which DrawObjectsOnMap reads as
            ' SmokeBrush.
            Descriptor = "Smoke " & Des
            Brush = CType(ItemOnMap, BrushColour)

        End Sub

        Public Sub New()


        End Sub

        Public Property MySaveObject() As FileTypesToDisk
            Get
                Return ObjectType
            End Get
            Set(value As FileTypesToDisk)

            End Set
        End Property

        Public Property VersionOfObject() As Double
            Get
                Return VersionSavedIn
            End Get
            Set(value As Double)

            End Set
        End Property

        ''' <summary>
        ''' Replacing the item does not rebuild the description or the smoke colour.
        ''' </summary>
        Public Property ThisItem() As Object
            Get
                Return MapItem
            End Get
            Set(value As Object)
                MapItem = value
            End Set
        End Property

        Public Property SmokeBrush() As BrushColour
            Get
                Return Brush
            End Get
            Set(value As BrushColour)
                Me.Brush = value
            End Set
        End Property


        Public Property WhatType() As Integer
            Get
                Return type
            End Get
            Set(value As Integer)
                Me.type = value
            End Set
        End Property


        Public Property ThisMapItemLocation() As Point
            Get
                Return MapItemLocation
            End Get
            Set(value As Point)
                MapItemLocation = value
            End Set
        End Property

        Public Property Heading() As Integer
            Get
                Return head
            End Get
            Set(value As Integer)
                head = value
            End Set
        End Property

        ''' <summary>
        ''' Hands back the item as a GroundForce; reading it while the item is of another class
        ''' throws an invalid cast.
        ''' </summary>
        Public Property ThisItemAsGroundForce() As GroundForce

            Get
                Return MapItem
            End Get
            Set(value As GroundForce)

            End Set
        End Property

        Public Property ThisItemAsAirForce() As AirForce

            Get
                Return MapItem
            End Get
            Set(value As AirForce)

            End Set
        End Property

        ''' <summary>
        ''' Returns the text built by the constructor; the parameterless constructor leaves it
        ''' Nothing.
        ''' </summary>
        Public Property DescriptionOfObject() As Object
            Get
                Return Descriptor
            End Get
            Set(value As Object)

            End Set
        End Property

    End Class
    ''' <summary>
    ''' A free-text note pinned to a map location. The two-argument constructor sets only the
    ''' location and the text; the item, heading and type stay unset.
    ''' </summary>
    <Serializable>
    Public Class MapConcept

        Dim ObjectType As FileTypesToDisk = FileTypesToDisk.MapConcept
        Dim VersionSavedIn As Double = 1
        Dim MapItem As Object
        Dim MapItemLocation As Point
        Dim head As Integer
        Dim type As Integer
        Dim Con As String

        Public Sub New(LocationOnMap As Point, Concept As String)
            Me.MapItemLocation = LocationOnMap
            Con = Concept
        End Sub

        Public Sub New()


        End Sub

        Public Property MySaveObject() As FileTypesToDisk
            Get
                Return ObjectType
            End Get
            Set(value As FileTypesToDisk)

            End Set
        End Property


        Public Property VersionOfObject() As Double
            Get
                Return VersionSavedIn
            End Get
            Set(value As Double)

            End Set
        End Property


        Public Property ThisItem() As Object
            Get
                Return MapItem
            End Get
            Set(value As Object)
                MapItem = value
            End Set
        End Property


        Public Property WhatType() As Integer
            Get
                Return type
            End Get
            Set(value As Integer)
                Me.type = value
            End Set
        End Property


        Public Property ThisMapItemLocation() As Point
            Get
                Return MapItemLocation
            End Get
            Set(value As Point)
                MapItemLocation = value
            End Set
        End Property

        Public Property Concept() As String
            Get
                Return Con
            End Get
            Set(value As String)
                Me.Con = value
            End Set
        End Property

    End Class

    <Serializable>
    Public Class AirFields
        'Basically runways are waypoints in their own right
        '(and airfields associated with it - i.e. Siroki can go to Mostar for example and vice versa)
        'Every runway has a set of lines on it - that can be read
        'If your x y data goes 1350, 2049 while the loading map is 900 x 530, you have to hugely increase it, if
        'the original template was 3000 x 4000 then a smaller change occurs.
        'So the very original map size used to create the points X,Y must be saved.

        Dim ObjectType As FileTypesToDisk = FileTypesToDisk.Airfields
        Dim AirFieldLoc As Point
        Dim AirportName As String = "NoName"
        Dim OMapH As Integer = 0      'Saving the original map height and width of the original map,
        Dim OMapW As Integer = 0      'So when loaded up, I will know the dimensions of the original map and
        Dim SMapH As Integer = 0      'how to translate the x and y locations of the saved map when loaded
        Dim SMapW As Integer = 0
        Dim Runways As List(Of Runway)

        Dim Plates As List(Of String)
        Dim EntryExitPoints As List(Of AirFieldWaypoint)
        Dim RadioFreq As List(Of RadioChannels)
        Dim LatN As String = "No Data"
        Dim LatE As String = "No Data"
        Dim LatS As String = "No Data"
        Dim LatW As String = "No Data"
        Dim altASL As Integer = 0           'altitude above sea level
        Dim HasPlates As Boolean = False

        Dim Dstrng As String
        Dim VersionSavedIn As Double = 1
        'Details as string for ease of support
        'Airfield Plates will also be a list of string for each one
        Public Sub New(p As Point)
            AirFieldLoc = p
            Runways = New List(Of Runway)
            EntryExitPoints = New List(Of AirFieldWaypoint)  'will go for markers if any, gate if any open if shut, grid keys and so on
            Plates = New List(Of String)
            RadioFreq = New List(Of RadioChannels)
        End Sub

        Public Property MySaveObject() As FileTypesToDisk
            Get
                Return ObjectType
            End Get
            Set(value As FileTypesToDisk)

            End Set
        End Property


        Public Property VersionOfObject() As Double
            Get
                Return VersionSavedIn
            End Get
            Set(value As Double)

            End Set
        End Property

        ''' <summary>
        ''' Reading or replacing the list refreshes HasPlates, but adding to the list in place does
        ''' not; DetailString shows HasPlates as last refreshed, so read this property first to
        ''' bring it up to date. Assigning Nothing throws when Count is read.
        ''' </summary>
        Public Property AirfieldPlates() As List(Of String)
            Get
                If Plates.Count > 0 Then
                    HasPlates = True
                Else
                    HasPlates = False
                End If
                Return Plates

            End Get
            Set(value As List(Of String))
                Plates = value
                If Plates.Count > 0 Then
                    HasPlates = True
                Else
                    HasPlates = False
                End If
            End Set
        End Property

        Public Property AllRunways() As List(Of Runway)
            Get
                Return Runways
            End Get
            Set(value As List(Of Runway))
                Runways = value
            End Set
        End Property

        Public Property AllRadios() As List(Of RadioChannels)
            Get
                Return RadioFreq
            End Get
            Set(value As List(Of RadioChannels))
                RadioFreq = value
            End Set
        End Property


        Public Property ThisMapItemLocation() As Point
            Get
                Return AirFieldLoc
            End Get
            Set(value As Point)
                AirFieldLoc = value
            End Set
        End Property


        Public Property AirfieldName() As String
            Get
                Return AirportName
            End Get
            Set(value As String)
                AirportName = value
            End Set
        End Property

        ''' <summary>
        ''' A whole-number altitude exposed as text: setting text that is not a number throws an
        ''' invalid cast, and reading gives the digits.
        ''' </summary>
        Public Property AltitudeASL() As String
            Get
                Return altASL
            End Get
            Set(value As String)
                altASL = value
            End Set
        End Property

        Public Property GPSN() As String
            Get
                Return LatN
            End Get
            Set(value As String)
                LatN = value
            End Set
        End Property

        Public Property GPSE() As String
            Get
                Return LatE
            End Get
            Set(value As String)
                LatE = value
            End Set
        End Property

        Public Property GPSS() As String
            Get
                Return LatS
            End Get
            Set(value As String)
                LatS = value
            End Set
        End Property

        Public Property GPSW() As String
            Get
                Return LatW
            End Get
            Set(value As String)
                LatW = value
            End Set
        End Property

        ''' <summary>
        ''' Example: name "North Field", altitude 120, two runways and one radio give "North Field",
        ''' then "Alt ASL: 120 Has Plates: False", one line per runway name, a blank line, then one
        ''' line per radio.
        ''' </summary>
        Public Property DetailString() As String
            Get
                Dstrng = Me.AirportName & vbCrLf & "Alt ASL: " & Me.altASL & " Has Plates: " & Me.HasPlates.ToString & vbCrLf
                For i As Integer = 0 To Runways.Count - 1
                    Dstrng = Dstrng & Runways(i).RunwayName & vbCrLf
                Next
                Dstrng &= vbCrLf
                For i As Integer = 0 To RadioFreq.Count - 1
                    Dstrng = Dstrng & RadioFreq(i).FullString & vbCrLf
                Next

                Return Dstrng

            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' Only records the original and saved map sizes; no stored point is rescaled here.
        ''' </summary>
        Public Sub PrepareAirfieldsForSaving(OriginalMapH As Integer, OriginalMapW As Integer, SavedMapH As Integer, savedMapW As Integer)
            OMapH = OriginalMapH   'records the original map used
            OMapW = OriginalMapW
            SMapH = SavedMapH
            SMapW = savedMapW

        End Sub

        Public Property EntryAndExitPoints() As List(Of AirFieldWaypoint)
            Get
                Return EntryExitPoints
            End Get
            Set(value As List(Of AirFieldWaypoint))
                EntryExitPoints = value

            End Set
        End Property

    End Class

#Region "Flightplan Relevant Classes"

    ''' <summary>
    ''' One flight's route: waypoints and the legs between them, the assigned aircraft and any more
    ''' aircraft in formation. Leg i runs from waypoint i to waypoint i+1, so the passes here expect
    ''' exactly one more waypoint than legs. Assigning the aircraft, the legs or the waypoints
    ''' pushes speeds and fuel rates into the legs and reruns the rate and fuel passes.
    ''' </summary>
    <Serializable>
    Public Class AircraftFlightplan

        'A list of flight legs and waypoints for one flight.
        'Leg 2 links point 2 to point 3; point data stays with the point, whereas the leg out to point 3 is the leg
        'so the leg has its own distance, speed and so on but the flight has its own fuel burn

        Dim ObjectType As FileTypesToDisk = FileTypesToDisk.AicraftFlightPlan
        Dim NameFP As String = "" 'only aircraft flight plan really has a name
        Dim Air As Aircraft
        Dim AirCopy As Aircraft
        Dim AircraftList As List(Of Aircraft)
        Dim hasCopilot As Boolean = False
        Dim HowManyAircraftOnPlan As Integer = 1
        Dim HasAircraftAssigned As Boolean

        Dim Type As String
        Dim FlCallsign As String               'ignore for now, will put in where needed
        Dim Legs As List(Of FlightLeg)
        Dim DivertLegs As List(Of FlightLeg)
        Dim WptList As List(Of Waypoint)              'could add links to another waypoint via FLIGHT to make it a FLIGHT waypoint object for CAP points
        Dim NMtotal As Double = 0
        Dim SMtotal As Double = 0
        Dim KMtotal As Double = 0
        Dim LOCKPLAN As Boolean = False

        Dim MissionType As TaskType = TaskType.NOTASK
        Dim IDinList As Integer = -1

        Dim LegsFuelFirstRun As Boolean = False
        ''' <summary>
        ''' Set to the aircraft's full capacity when an aircraft is assigned, and used as the first
        ''' leg's starting fuel.
        ''' </summary>
        Dim PerLegCalcFuel As Integer  'calculates and recalculates fuel if any changes to distance or speed
        Dim FuelatStartofPlan As Integer  'doesn't change followed by fuel within leg to leg recalcualtions
        Dim PPMFuelUsage As Integer
        Dim NeedsRefuel As Boolean
        Dim Bingo As Boolean
        ''' <summary>
        ''' NeedsRefuelAt and BingoAt hold the index of the latest leg that raised each warning.
        ''' </summary>
        Dim NeedsRefuelAt As Integer
        Dim BingoAt As Integer
        Dim VersionSavedIn As Double = 1
        Dim RadioFreq As RadioChannels
        Dim MissionZuluTimeinMinutes As Integer 'or timer

        Public Sub New(NameOfFPlan As String)

            WptList = New List(Of Waypoint)
            Legs = New List(Of FlightLeg)       'will be loaded FROM afterwards
            DivertLegs = New List(Of FlightLeg) 'need to load divert lists too
            AircraftList = New List(Of Aircraft)

        End Sub

        Public Property MySaveObject() As FileTypesToDisk
            Get
                Return ObjectType
            End Get
            Set(value As FileTypesToDisk)

            End Set
        End Property

        Public Property VersionOfObject() As Double
            Get
                Return VersionSavedIn
            End Get
            Set(value As Double)

            End Set
        End Property

        Public Property PlanName() As String
            Get
                Return NameFP
            End Get
            Set(value As String)
                NameFP = value
            End Set
        End Property

        ''' <summary>
        ''' Start time of the plan in minutes; BuildTakeoffTimingList orders plans by it and
        ''' BuildTaskTimingList adds leg arrival minutes to it.
        ''' </summary>
        Public Property ZuluTime() As Integer
            Get
                Return MissionZuluTimeinMinutes
            End Get
            Set(value As Integer)
                MissionZuluTimeinMinutes = value
            End Set
        End Property


        ''' <summary>
        ''' With a callsign the text reads like "Plan A 2 Ship Type X Raven", then a new line with
        ''' channel, frequency and crew, the count being the length of AircraftOnFlight. With the
        ''' callsign "None" it drops the callsign and counts with NumberOfAircraftOnPlan instead.
        ''' The crew text names the co-pilot for the three two-seat kinds and only the pilot
        ''' otherwise; placeholder crew print as "Empty".
        ''' </summary>
        Public Property FlightsRadioContact() As String
            Get
                Dim Freq As String = "No Radio Frequency"
                Dim CrewCallSign As String
                Dim Channel As String
                Dim IsOrNotSingleSeat As Boolean = False
                ' With no radio channel or no aircraft assigned, the text is "No Radio Frequency"
                ' and nothing else is read.
                If Not IsNothing(RadioFreq) AndAlso Not IsNothing(Air) Then

                    Channel = RadioFreq.Channel & " " & RadioFreq.Frequency
                    CrewCallSign = "Flight Lead " & Me.Air.Pilot.Callsign & " And " & Me.Air.CoPilot.Callsign
                    If Me.Aircraft.WhatKindOfCrew.Equals(CrewinAircraft.TwoSeat) Or Me.Aircraft.WhatKindOfCrew.Equals(CrewinAircraft.TwoSeatTwoCrew) Or Me.Aircraft.WhatKindOfCrew.Equals(CrewinAircraft.TwoSeatMultiCrew) Then
                        CrewCallSign = "Flight Lead " & Me.Air.Pilot.Callsign & " And " & Me.Air.CoPilot.Callsign
                    Else
                        CrewCallSign = "Flight Lead " & Me.Air.Pilot.Callsign
                    End If

                    If Not IsNothing(Air) Then

                        If Not Me.Air.AirCraftCallsign = "None" Then

                            Freq = Me.PlanName & " " & Me.AircraftOnFlight.Count & " Ship " & Me.Air.Name & " " & Me.Air.AirCraftCallsign & vbCrLf _
                           & Channel & " " & CrewCallSign
                            IsOrNotSingleSeat = True
                        End If
                    End If

                    ' IsOrNotSingleSeat is set once the callsign form has been written, which
                    ' keeps this second form from replacing it.
                    If Not IsNothing(Air) And Not IsOrNotSingleSeat Then

                        Freq = Me.PlanName & " " & Me.HowManyAircraftOnPlan & " Ship " & Me.Air.Name & vbCrLf _
                           & Channel & " " & CrewCallSign
                    End If

                End If

                Return Freq
            End Get
            Set(value As String)

            End Set
        End Property

        Public Property FlightsExternalRadioContactFreqNum() As RadioChannels
            Get
                Return RadioFreq
            End Get
            Set(value As RadioChannels)
                RadioFreq = value
            End Set
        End Property

        ''' <summary>
        ''' Starts at -1 until the plan is given a place in a list.
        ''' </summary>
        Public Property PositionInList() As Integer
            Get
                Return IDinList
            End Get
            Set(value As Integer)
                IDinList = value
            End Set
        End Property

        ''' <summary>
        ''' Used for the ship count only when the aircraft has no callsign; with a callsign the
        ''' count comes from AircraftOnFlight.
        ''' </summary>
        Public Property NumberOfAircraftOnPlan() As Integer
            Get
                Return HowManyAircraftOnPlan
            End Get
            Set(value As Integer)
                HowManyAircraftOnPlan = value
            End Set
        End Property

        Public Property MyTask() As TaskType
            Get
                Return MissionType
            End Get
            Set(value As TaskType)
                MissionType = value
            End Set
        End Property


        ''' <summary>
        ''' Expects an aircraft to be assigned and the new list to hold at least one leg: only the
        ''' last leg receives the cruise speed and fuel rate, which recomputes its flight time, and
        ''' then climb rates and leg fuel are recomputed across the whole plan.
        ''' </summary>
        Public Property LegsList() As List(Of FlightLeg)
            Get
                Return Legs
            End Get
            Set(value As List(Of FlightLeg))
                Legs = value
                Legs(Legs.Count - 1).PlannedSpeed = Air.CruiseSpeed  'then repaint whole thing
                Legs(Legs.Count - 1).PPMFuelUsage = Air.FuelPPM
                CalculateFPMRates()
                PrepareLegFuelData()

            End Set
        End Property


        Public Property DivertLegsList() As List(Of FlightLeg)
            Get
                Return DivertLegs
            End Get
            Set(value As List(Of FlightLeg))
                DivertLegs = value
            End Set
        End Property

        'Keeps records of the divert legs

        Public Property WaypointsList() As List(Of Waypoint)
            Get
                Return WptList
            End Get
            Set(value As List(Of Waypoint))
                ' Replacing the waypoints touches only the last existing leg and reruns rates and
                ' fuel, so the legs list must already hold at least one leg and an aircraft must
                ' be assigned.
                WptList = value
                Legs(Legs.Count - 1).PlannedSpeed = Air.CruiseSpeed  'then repaint whole thing
                Legs(Legs.Count - 1).PPMFuelUsage = Air.FuelPPM
                CalculateFPMRates()
                PrepareLegFuelData()
            End Set
        End Property


        Public Property FlightCallsign() As String
            Get
                Return FlCallsign
            End Get
            Set(value As String)
                FlCallsign = value
            End Set
        End Property

        Public Property FlightType() As String
            Get
                Return Type
            End Get
            Set(value As String)
                Type = value
            End Set
        End Property

        Private Function AircraftCopy() As Aircraft
            Return AirCopy
        End Function

        ''' <summary>
        ''' Every assignment resets plan fuel to the aircraft's capacity and gives every leg its
        ''' cruise speed and fuel rate, overwriting speeds set by hand. Once the formation list
        ''' holds an aircraft, later assignments change this property but not AircraftOnFlight or
        ''' the clone base.
        ''' </summary>
        Public Property Aircraft() As Aircraft
            Get
                Return Air
            End Get
            Set(value As Aircraft)
                Air = value
                Dim Counter As Integer = AircraftList.Count
                If Counter.Equals(0) Then
                    ' AirCopy is a copy with no callsign, the base for the CLONE machine. List
                    ' entry 0 is the assigned aircraft itself, the flight lead, and keeps its
                    ' callsign.
                    AirCopy = value.CreateClone()
                    AirCopy.AirCraftCallsign = ""
                    AircraftList.Add(value)
                    AircraftList(0).PositionInFormation = 1
                End If
                ' Fuel starts full: the first leg will begin at FuelCapacityLbs when
                ' PrepareLegFuelData next runs.
                HasAircraftAssigned = True
                PPMFuelUsage = Air.FuelPPM
                FuelatStartofPlan = Air.FuelCapacityLbs
                PerLegCalcFuel = Air.FuelCapacityLbs

                For i As Integer = 0 To Legs.Count - 1
                    Legs(i).PlannedSpeed = Air.CruiseSpeed
                    Legs(i).PPMFuelUsage = Air.FuelPPM
                Next

            End Set
        End Property

        ''' <summary>
        ''' Needs an aircraft to have been assigned first, because the clone base is made then. Each
        ''' clone gets a blank callsign and the new list count as its position: the lead is 1, the
        ''' first added aircraft 2, the next 3.
        ''' </summary>
        Public Sub AddAnotherAircraftToThisFlight()
            AircraftList.Add(AircraftCopy.CreateClone)  'cloning from the private original copy
            AircraftList(AircraftList.Count - 1).AirCraftCallsign = ""     '0 based, so clone back 1 from count
            AircraftList(AircraftList.Count - 1).PositionInFormation = AircraftList.Count
        End Sub

        Public Property AircraftOnFlight() As List(Of Aircraft)
            Get
                Return AircraftList
            End Get
            Set(value As List(Of Aircraft))
                AircraftList = value
            End Set
        End Property

        Public Property HasAircraft() As Boolean
            'Bottom line is you can't make a plan, or if you call up a plan without the aircraft there is a snag
            'Solution is to be able to pick up an aircraft, put it on a plan, or LOAD the plan from disk
            'save, or plan to disk, then overlay aircraft FROM DISK
            Get
                Return HasAircraftAssigned
            End Get
            Set(value As Boolean)

            End Set
        End Property


        ''' <summary>
        ''' Re-summed on every read: legs of 50, 75.5 and 20 nm give 145.5. The statute and
        ''' kilometre totals add the per-leg rounded figures, so they can differ slightly from
        ''' converting this total.
        ''' </summary>
        Public Property TotalNm() As Double
            Get
                NMtotal = 0
                For i = 0 To Legs.Count - 1
                    NMtotal += Legs(i).Distance
                Next

                Return NMtotal
            End Get
            Set(value As Double)

            End Set
        End Property


        Public Property TotalSm() As Double
            Get
                SMtotal = 0
                For i = 0 To Legs.Count - 1
                    SMtotal += Legs(i).DistanceSm
                Next

                Return SMtotal
            End Get
            Set(value As Double)

            End Set
        End Property

        Public Property TotalKm() As Double
            Get
                KMtotal = 0
                For i = 0 To Legs.Count - 1
                    KMtotal += Legs(i).DistanceKm
                Next

                Return KMtotal
            End Get
            Set(value As Double)

            End Set
        End Property


        ''' <summary>
        ''' Gives (-1,-1), outside any map image, when there are no waypoints yet.
        ''' </summary>
        Public Property LastWaypointAsPointAdded() As Point
            Get
                If WaypointsList.Count > 0 Then
                    Return WaypointsList(WaypointsList.Count - 1).MyPoint
                Else
                    Return New Point(-1, -1)
                End If
            End Get
            Set(value As Point)

            End Set
        End Property

        Public Property ThisPlanIsLocked() As Boolean
            Get
                Return LOCKPLAN
            End Get
            Set(value As Boolean)
                Me.LOCKPLAN = value
            End Set
        End Property

        ''' <summary>
        ''' Reading this reruns the leg fuel pass when an aircraft is assigned; the value returned
        ''' is the LegsFuelFirstRun flag.
        ''' </summary>
        Public Property CalculateFuelUsage() As Boolean
            Get
                If HasAircraftAssigned Then
                    PrepareLegFuelData()
                End If
                Return LegsFuelFirstRun
            End Get
            Set(value As Boolean)

            End Set
        End Property


        ''' <summary>
        ''' Example in minutes: waypoints with extra time 5, 0 and 10 and legs flown in 15 and 20
        ''' with no leg extra time give the first leg 5+0+15 = 20 and the second 20+10+20 = 50. The
        ''' first leg counts both its end waypoints and each later leg adds only its far waypoint,
        ''' so no waypoint is counted twice. The waypoint list must hold at least one more entry
        ''' than the legs list.
        ''' </summary>
        Public Sub CalculateTOAForLegAndWaypoint()
            'Subtotal funtion for total TimeIncludingTaskAndUpTo - GET ALL ON PLAN
            'Need to pass through all legs until the legs total time
            'ie First leg, add first wpt extra task, add 1st leg, allocate total
            'Then second wpt, leg and so on until end.
            Dim tempTOA As Integer

            For i As Integer = 0 To Legs.Count - 1
                If i = 0 Then
                    tempTOA = WptList(i).ExtraTaskTimeMin + WptList(i + 1).ExtraTaskTimeMin + Legs(i).ExtraTaskTimeMin + _
                        Legs(i).TimeFlyingLeg
                    Legs(i).TotalTOA = tempTOA
                Else
                    tempTOA += WptList(i + 1).ExtraTaskTimeMin + Legs(i).ExtraTaskTimeMin + Legs(i).TimeFlyingLeg
                    Legs(i).TotalTOA = tempTOA
                End If
            Next
        End Sub

        ''' <summary>
        ''' Fills only zero values, so speeds or fuel rates already on a leg are kept; with no
        ''' aircraft assigned it does nothing.
        ''' </summary>
        Public Sub WaypointJustAdded() 'sets speed and fuel usage on legs that have none yet
            If Not IsNothing(Air) Then
                For i As Integer = 0 To Legs.Count - 1
                    If Legs(i).PPMFuelUsage = 0 Then
                        Legs(i).PPMFuelUsage = Air.FuelPPM
                    End If
                    If Legs(i).PlannedSpeed = 0 Then
                        Legs(i).PlannedSpeed = Air.CruiseSpeed
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Fuel first, then climb rates, then arrival times; all three read each leg's
        ''' TimeFlyingLeg, which the speed and distance setters keep current.
        ''' </summary>
        Public Sub CompleteLegAndWptCalculations()
            'including TOA, FPM
            PrepareLegFuelData()
            CalculateFPMRates()
            CalculateTOAForLegAndWaypoint()
        End Sub


        ''' <summary>
        ''' Unlike WaypointJustAdded, this overwrites every leg's speed and fuel rate, including
        ''' ones set by hand; each speed change recomputes that leg's flight time.
        ''' </summary>
        Public Sub ResetAllPlanSpeedsDefaultAircraftCruise()
            'at time of painting with aircraft, can assign aircraft cruise as default speed
            If HasAircraft Then
                For i = 0 To Legs.Count - 1
                    Legs(i).PlannedSpeed = Air.CruiseSpeed  'then repaint whole thing
                    Legs(i).PPMFuelUsage = Air.FuelPPM
                Next
            End If
        End Sub

        ''' <summary>
        ''' Walks the legs in order, carrying fuel forward: each leg ends with its start fuel less
        ''' fuel rate times minutes, and the next leg starts with that amount, or with full capacity
        ''' when the next leg is marked RefuellingatEndOfLeg. The plan-level NeedsRefuel and Bingo
        ''' flags are overwritten on every leg, so after the loop they describe the last leg only.
        ''' </summary>
        Private Sub PrepareLegFuelData()

            If HasAircraft And Legs.Count > 0 Then
                Legs(0).FuelAtStart = PerLegCalcFuel
                Dim temp
                For i As Integer = 0 To Legs.Count - 1
                    temp = Legs(i).FuelAtStart - Legs(i).PPMFuelUsage * Legs(i).TimeFlyingLeg
                    Legs(i).FuelAtEnd = temp

                    'if no refuel, fuel after leg will be fuel before the next leg
                    'otherwise fuel at start of the next leg is full

                    'if i goes beyond leg count - 1, there is no next leg
                    If i + 1 <= Legs.Count - 1 Then
                        If Not Legs(i + 1).RefuellingatEndOfLeg Then
                            Legs(i + 1).FuelAtStart = temp

                        Else
                            Legs(i + 1).FuelAtStart = Air.FuelCapacityLbs
                        End If
                    End If

                    ' Warning test: after one more leg's burn, would less than 30 minutes of fuel
                    ' remain? Example: rate 50 lb/min, 20-minute leg, start 3000 lb: the end is
                    ' 2000, less another 1000 leaves 1000, under the 1500 reserve, so the leg is
                    ' flagged.
                    If temp - Legs(i).PPMFuelUsage * Legs(i).TimeFlyingLeg < (Legs(i).PPMFuelUsage * 30) Then

                        NeedsRefuel = True
                        NeedsRefuelAt = i
                        Legs(i).NeedsToRefuel = True
                    Else
                        NeedsRefuel = False
                        Legs(i).NeedsToRefuel = False
                    End If

                    ' Bingo means the leg ends on zero or negative fuel; the negative amount is
                    ' still stored in FuelAtEnd and carried into the next leg.
                    If temp <= 0 Then
                        Bingo = True
                        BingoAt = i
                        Legs(i).isBingoFuel = True
                    Else
                        Bingo = False
                        Legs(i).isBingoFuel = False
                    End If

                Next

            End If

        End Sub

        ''' <summary>
        ''' Leg i gets the altitudes of waypoints i and i+1; the last waypoint starts no leg. The
        ''' legs list needs at least as many entries as there are waypoints minus one.
        ''' </summary>
        Private Sub CalculateFPMRates()
            For i As Integer = 0 To WaypointsList.Count - 1
                If i + 1 <= WaypointsList.Count - 1 Then
                    Legs(i).CalculateRates(WaypointsList(i).Altitude, WaypointsList(i + 1).Altitude)
                End If
            Next
        End Sub

    End Class
    ''' <summary>
    ''' Everything kept for a mission: its flight plans, map markers, notes, airfields, pilots, map
    ''' package and briefing, plus two timing lists built from the plans. The constructor creates
    ''' the plan, marker, note, pilot and timing lists; ListOfMapWaypoints and ListOfAirfields read
    ''' Nothing until assigned.
    ''' </summary>
    <Serializable>
Public Class MissionFlightPlan


        Dim ObjectType As FileTypesToDisk = FileTypesToDisk.MissionFlightPlan
        'Inside here will be flight paintings on same map - basically every spot on every map will do for every plan

        Dim CollectionOfPlans As List(Of AircraftFlightplan)
        Dim inUseFP As AircraftFlightplan
        Dim CollectionOfMapObjects As List(Of MapObject)
        Dim CollectionOfMapConcepts As List(Of MapConcept)
        Dim CollectionOfMapWaypointss As List(Of MapWaypoint)
        Dim CollectionOfAirfields As List(Of AirFields)
        Dim PilotRoster As List(Of AssignedPilot)
        Dim MapPack As MapPackage
        Dim MissionName As String
        Dim AircraftCustomColour As Color
        Dim PilotCustomColour As Color
        Dim Briefing As String
        Dim VersionSavedIn As Double = 1
        Dim MissionTime As Date
        'Mission Date
        'In ZULU TIME

        Public Sub New()
            CollectionOfPlans = New List(Of AircraftFlightplan)
            CollectionOfMapObjects = New List(Of MapObject)
            CollectionOfMapConcepts = New List(Of MapConcept)
            PilotRoster = New List(Of AssignedPilot)
            ZuluRadioTakeoffTimingList = New List(Of ZuluBasic)
            ZuluTaskTimingList = New List(Of ZuluAdvanced)
        End Sub

        Public Property ListOfAllPlans() As List(Of AircraftFlightplan)
            Get
                Return CollectionOfPlans
            End Get
            Set(value As List(Of AircraftFlightplan))
                CollectionOfPlans = value
            End Set
        End Property

        Public Property ListOfMapObjects() As List(Of MapObject)
            Get
                Return CollectionOfMapObjects
            End Get
            Set(value As List(Of MapObject))
                CollectionOfMapObjects = value
            End Set
        End Property

        ''' <summary>
        ''' The plan being worked on; this setter stores it as given and does not add it to
        ''' ListOfAllPlans.
        ''' </summary>
        Public Property ThisAircraftFP() As AircraftFlightplan
            Get
                Return inUseFP
            End Get
            Set(value As AircraftFlightplan)
                Me.inUseFP = value
            End Set
        End Property


        Public Property ListOfAirfields() As List(Of AirFields)
            Get
                Return CollectionOfAirfields
            End Get
            Set(value As List(Of AirFields))
                CollectionOfAirfields = value
            End Set
        End Property

        Public Property ListOfMapConcepts() As List(Of MapConcept)
            Get
                Return CollectionOfMapConcepts
            End Get
            Set(value As List(Of MapConcept))
                CollectionOfMapConcepts = value
            End Set
        End Property

        Public Property ListOfMapWaypoints() As List(Of MapWaypoint)
            Get
                Return CollectionOfMapWaypointss
            End Get
            Set(value As List(Of MapWaypoint))
                CollectionOfMapWaypointss = value
            End Set
        End Property


        Public Property PilotRosterAtSave() As List(Of AssignedPilot)
            Get
                Return PilotRoster

            End Get
            Set(value As List(Of AssignedPilot))
                PilotRoster = value

            End Set
        End Property

        Public Property MissionBriefingText() As String
            Get
                Return Briefing
            End Get
            Set(value As String)
                Me.Briefing = value
            End Set
        End Property

        Public Property MapPackageIncluded() As MapPackage
            Get
                Return MapPack
            End Get
            Set(value As MapPackage)
                MapPack = value
            End Set
        End Property

        Public Property MySaveObject() As FileTypesToDisk
            Get
                Return ObjectType
            End Get
            Set(value As FileTypesToDisk)

            End Set
        End Property


        Public Property VersionOfObject() As Double
            Get
                Return VersionSavedIn
            End Get
            Set(value As Double)

            End Set
        End Property

        ''' <summary>
        ''' Created in the constructor and replaced by BuildTakeoffTimingList and
        ''' BuildTaskTimingList on each run.
        ''' </summary>
        Dim ZuluRadioTakeoffTimingList As List(Of ZuluBasic)
        Dim ZuluTaskTimingList As List(Of ZuluAdvanced)

        Public Property ZuluTime() As List(Of ZuluBasic)
            Get
                Return ZuluRadioTakeoffTimingList
            End Get
            Set(value As List(Of ZuluBasic))
                ZuluRadioTakeoffTimingList = value
            End Set
        End Property

        Public Property ZuluTimeTaskList() As List(Of ZuluAdvanced)
            Get
                Return ZuluTaskTimingList
            End Get
            Set(value As List(Of ZuluAdvanced))
                ZuluTaskTimingList = value
            End Set
        End Property

        ''' <summary>
        ''' Pairs a plan's index in ListOfAllPlans with that plan's start time in minutes.
        ''' </summary>
        <Serializable>
        Public Class ZuluBasic
            'Single Zulu time simply says when Zulu time is and where its located
            Dim WhatPlanAddress As Integer
            Dim ZuluTime As Integer
            Public Sub New(loc As Integer, Time As Integer)
                WhatPlanAddress = loc
                ZuluTime = Time

            End Sub
            Public Sub New()

            End Sub

            Public Property WhereInList() As Integer
                Get
                    Return WhatPlanAddress
                End Get
                Set(value As Integer)
                    WhatPlanAddress = value
                End Set
            End Property

            Public Property WhenInZulu() As Integer
                Get
                    Return ZuluTime
                End Get
                Set(value As Integer)
                    ZuluTime = value
                End Set
            End Property
        End Class
        ''' <summary>
        ''' One timed event: plan index, leg or waypoint index, time in minutes, the task and
        ''' whether it sits on a leg or a waypoint, with airfield and entry point indexes and
        ''' take-off and landing flags. The twelve-argument constructor is the only way to set the
        ''' bingo flag, because BingoWarning keeps nothing assigned to it.
        ''' </summary>
        <Serializable>
        Public Class ZuluAdvanced
            'Multiple tasks on multiple plans kicking in at different times - could say an Eg:-
            'plan 1, Leg 1, Task 1, 23:14 or Plan2, Wpt 1, Task1, 2359, TakeOff=Y, Land = Y or N
            Dim WhatPlanAddress As Integer
            Dim WhatTaskAddress As Integer
            Dim thisTask As TaskType
            Dim airfieldAddress As Integer
            Dim AirWptAddress As Integer
            Dim ZuluTime As Integer
            Dim airfieldTO As Boolean
            Dim AirWptTO As Boolean
            Dim airfieldLnd As Boolean
            Dim AirWptLnd As Boolean
            Dim LegOrWpt As String
            Dim BingoFuel As Boolean
            Public Sub New(loc As Integer, TaskLoc As Integer, Time As Integer, Whattask As TaskType, LegOrOnTheWpt As String, addressA As Integer, AddressW As Integer,
                           TOAir As Boolean, TOWpt As Boolean, LandAir As Boolean, LandWpt As Boolean)
                WhatPlanAddress = loc
                WhatTaskAddress = TaskLoc
                ZuluTime = Time
                thisTask = Whattask
                LegOrWpt = LegOrOnTheWpt
                airfieldTO = TOAir
                AirWptTO = TOWpt
                airfieldLnd = LandAir
                AirWptLnd = LandWpt
                airfieldAddress = addressA
                AirWptAddress = AddressW

            End Sub

            Public Sub New(loc As Integer, TaskLoc As Integer, Time As Integer, Whattask As TaskType, LegOrOnTheWpt As String, addressA As Integer, AddressW As Integer,
                          TOAir As Boolean, TOWpt As Boolean, LandAir As Boolean, LandWpt As Boolean, BingoWarning As Boolean)
                WhatPlanAddress = loc
                WhatTaskAddress = TaskLoc
                ZuluTime = Time
                thisTask = Whattask
                LegOrWpt = LegOrOnTheWpt
                airfieldTO = TOAir
                AirWptTO = TOWpt
                airfieldLnd = LandAir
                AirWptLnd = LandWpt
                airfieldAddress = addressA
                AirWptAddress = AddressW
                BingoFuel = BingoWarning

            End Sub
            Public Sub New()

            End Sub
            Public Property WhereInList() As Integer
                Get
                    Return WhatPlanAddress
                End Get
                Set(value As Integer)
                    WhatPlanAddress = value
                End Set
            End Property
            Public Property WhereInTask() As Integer
                Get
                    Return WhatTaskAddress
                End Get
                Set(value As Integer)
                    WhatTaskAddress = value
                End Set
            End Property
            Public Property WhatTask() As TaskType
                Get
                    Return thisTask
                End Get
                Set(value As TaskType)
                    thisTask = value
                End Set
            End Property

            Public Property WhenInZuluTime() As Integer
                Get
                    Return ZuluTime
                End Get
                Set(value As Integer)
                    ZuluTime = value
                End Set
            End Property

            Public Property TaskOnLegOrWpt() As String
                Get
                    Return LegOrWpt
                End Get
                Set(value As String)
                    LegOrWpt = value
                End Set
            End Property

            Public Property AddressOfAirfield() As Integer
                Get
                    Return airfieldAddress
                End Get
                Set(value As Integer)
                    airfieldAddress = value
                End Set
            End Property

            Public Property AddressOfWaypoint() As Integer
                Get
                    Return AirWptAddress
                End Get
                Set(value As Integer)
                    AirWptAddress = value
                End Set
            End Property

            ''' <summary>
            ''' These four flags are Booleans exposed as Integer: True reads as -1 and False as 0,
            ''' and setting any non-zero number stores True.
            ''' </summary>
            Public Property TakingOffAirfield() As Integer
                Get
                    Return airfieldTO
                End Get
                Set(value As Integer)
                    airfieldTO = value
                End Set
            End Property

            Public Property TakingOffAirfieldWaypoint() As Integer
                Get
                    Return AirWptTO
                End Get
                Set(value As Integer)
                    AirWptTO = value
                End Set
            End Property

            Public Property LandingAirfield() As Integer
                Get
                    Return airfieldLnd
                End Get
                Set(value As Integer)
                    airfieldLnd = value
                End Set
            End Property

            Public Property LandingAirfieldWaypoint() As Integer
                Get
                    Return AirWptLnd
                End Get
                Set(value As Integer)
                    AirWptLnd = value
                End Set
            End Property

            Public Property BingoWarning() As Boolean
                Get
                    Return BingoFuel
                End Get
                Set(value As Boolean)

                End Set
            End Property

        End Class

        ''' <summary>
        ''' Rebuilds the takeoff list as every plan ordered by start time, earliest first, with ties
        ''' kept in plan order. ZuluLevelCollator starts with a 0 that the inner check skips, and
        ''' then records each plan index as it is added so that no plan goes in twice.
        ''' </summary>
        Public Sub BuildTakeoffTimingList() 'for organising 

            'setting up a sort of tower list. Get the address of the highest item in the list and move it
            'down to the 0 slot. Loop until last has a 0. Take all from 1 to end, inspect and so on until the 0,1 layer is done
            ZuluRadioTakeoffTimingList = New List(Of ZuluBasic)

            For i As Integer = 0 To CollectionOfPlans.Count - 1
                ZuluRadioTakeoffTimingList.Add(New ZuluBasic(i, CollectionOfPlans(i).ZuluTime))
            Next

            'Takes the first WHEN to see when it should come in, and creates a list of levels
            'going zero ones twos threes until they run out

            Dim Timing As Integer = 0
            Dim ZuluList As List(Of ZuluBasic) = New List(Of ZuluBasic)
            Dim ZuluLevelCollator As List(Of Integer) = New List(Of Integer)
            ZuluLevelCollator.Add(0)
            Dim SameLevelFlag As Boolean = False

            ' Example: plan times 30, 10, 10 and 20. The first pass, at 10, adds plans 1 and 2;
            ' the second, again at 10, adds nothing; the third, at 20, adds plan 3; the last, at
            ' 30, adds plan 0, giving the order 1, 2, 3, 0. With no plans there are no passes and
            ' the list ends up empty.
            For h As Integer = 0 To ZuluRadioTakeoffTimingList.Count - 1
                ' Pass h lets in every plan not yet listed whose time is at most the h-th earliest.
                Timing = ZuluRadioTakeoffTimingList.Select(Function(z) z.WhenInZulu).OrderBy(Function(t) t).ElementAt(h)
                For i As Integer = 0 To ZuluRadioTakeoffTimingList.Count - 1
                    SameLevelFlag = False
                    If ZuluRadioTakeoffTimingList(i).WhenInZulu <= Timing Then
                        'if level 0 is 0, take original value 0 and look through 1 to end for 0
                        For j As Integer = 1 To ZuluLevelCollator.Count - 1
                            If ZuluRadioTakeoffTimingList(i).WhereInList.Equals(ZuluLevelCollator(j)) Then
                                SameLevelFlag = True
                            End If
                        Next
                    Else
                        SameLevelFlag = True
                    End If

                    If Not SameLevelFlag Then
                        ZuluList.Add(ZuluRadioTakeoffTimingList(i))
                        ZuluLevelCollator.Add(i)
                    End If
                Next
            Next
            ZuluRadioTakeoffTimingList = ZuluList

        End Sub
        ''' <summary>
        ''' Builds entries for every plan's task legs, bingo legs and waypoints, timed as the plan's
        ''' Zulu minutes plus an arrival time. It reads TotalTOA, so each plan's
        ''' CalculateTOAForLegAndWaypoint must have run first or leg times read 0. Entries are added
        ''' plan by plan in list order and are not sorted by time.
        ''' </summary>
        Public Sub BuildTaskTimingList()
            ZuluTaskTimingList = New List(Of ZuluAdvanced)
            'Each Plan has time until landing or told to or automatically
            'Lets just deal with tasks to begin with

            For i As Integer = 0 To CollectionOfPlans.Count - 1                             'Cycle through every flight
                For Z As Integer = 0 To CollectionOfPlans(i).LegsList.Count - 1      'Cycle every leg back and forth
                    'for every leg on every plan. Divert legs will be incorporated later, as they can get extended in delays
                    If Not CollectionOfPlans(i).LegsList(Z).MyTask = TaskType.NOTASK And Not CollectionOfPlans(i).LegsList(Z).MyTask = TaskType.InTransit Then
                        ZuluTaskTimingList.Add(New ZuluAdvanced(i, Z, (CollectionOfPlans(i).LegsList(Z).TotalTOA + CollectionOfPlans(i).ZuluTime), _
                                        CollectionOfPlans(i).LegsList(Z).MyTask, "Task On Leg", -1, -1, False, False, False, False))
                    End If

                    ' A bingo leg gets its own entry with the warning flag, so a bingo leg that
                    ' also carries a task appears twice at the same time. Example: plan Zulu 600
                    ' and leg TotalTOA 50 give 650.
                    If CollectionOfPlans(i).LegsList(Z).isBingoFuel Then
                        ZuluTaskTimingList.Add(New ZuluAdvanced(i, Z, (CollectionOfPlans(i).LegsList(Z).TotalTOA + CollectionOfPlans(i).ZuluTime), _
                                        CollectionOfPlans(i).LegsList(Z).MyTask, "Task On Leg", -1, -1, False, False, False, False, True))
                    End If


                Next

                ' Unlike legs, every waypoint gets an entry, whatever its task.
                For Z As Integer = 0 To CollectionOfPlans(i).WaypointsList.Count - 1      'Cycle every waypoint and set

                    'a waypoint only appears on one leg here
                    Dim WaypointLegLocation As Integer = CollectionOfPlans(i).WaypointsList(Z).What2LegsDoIAppearIn.X
                    Dim WPT2AppearsonPoint As Point = CollectionOfPlans(i).WaypointsList(Z).What2LegsDoIAppearIn

                    ' Only X is used as the leg index; a point of (0,0) means no leg, so the
                    ' waypoint takes the plan's start time. A waypoint whose point has X 0 and a
                    ' non-zero Y uses leg 0.
                    If WPT2AppearsonPoint.X.Equals(0) And WPT2AppearsonPoint.Y.Equals(0) Then
                        WaypointLegLocation = -1
                    End If

                    ' Entries without a leg carry the take-off airfield and entry indexes, entries
                    ' on a leg carry the landing ones; all four take-off and landing flags are
                    ' copied in both cases.
                    If WaypointLegLocation.Equals(-1) Then
                        'Waypoint is the launching and/or landing waypoint without a leg, so time is immediate
                        ZuluTaskTimingList.Add(New ZuluAdvanced(i, Z, (CollectionOfPlans(i).ZuluTime), _
                                       CollectionOfPlans(i).WaypointsList(Z).MyTask, "Task On Wpt", CollectionOfPlans(i).WaypointsList(Z).TakeOffFrom,
                    CollectionOfPlans(i).WaypointsList(Z).TakeOffFromWPT, CollectionOfPlans(i).WaypointsList(Z).AmITakingOffFromAirfield, CollectionOfPlans(i).WaypointsList(Z).IAmTakingOffFromWpt,
                    CollectionOfPlans(i).WaypointsList(Z).AmILandingAtAirfield, CollectionOfPlans(i).WaypointsList(Z).IAmLandingAtWpt))
                    Else
                        'waypoint at the end of a leg uses the leg's time of arrival
                        ZuluTaskTimingList.Add(New ZuluAdvanced(i, Z, (CollectionOfPlans(i).LegsList(WaypointLegLocation).TotalTOA + CollectionOfPlans(i).ZuluTime), _
                                       CollectionOfPlans(i).WaypointsList(Z).MyTask, "Task On Wpt", CollectionOfPlans(i).WaypointsList(Z).LandAt,
                    CollectionOfPlans(i).WaypointsList(Z).LandAtWPT, CollectionOfPlans(i).WaypointsList(Z).AmITakingOffFromAirfield, CollectionOfPlans(i).WaypointsList(Z).IAmTakingOffFromWpt,
                    CollectionOfPlans(i).WaypointsList(Z).AmILandingAtAirfield, CollectionOfPlans(i).WaypointsList(Z).IAmLandingAtWpt))
                    End If

                Next


            Next

        End Sub
    End Class

    ''' <summary>
    ''' A crew member with callsign, name, title, job, tail number and own radio list. Only the
    ''' parameterless constructor marks it as an empty shell through isEmpty; the formation number
    ''' starts at 1.
    ''' </summary>
    <Serializable>
    Public Class AssignedPilot
        'A pilot assigned to an aircraft, with callsign, formal name, title and job
        Dim ObjectType As FileTypesToDisk = FileTypesToDisk.AssignedPilot
        Dim MyCallsign As String
        Dim FullName As String
        Dim LarpTitle As String = "No Title"
        Dim PilotJob As DriverJob
        Dim WhatAircraftAmIFlyinginFormation As Integer = 1
        Dim VersionSavedIn As Double = 1
        Dim TNum As Integer = 0
        Dim Radiolist As List(Of RadioChannels)
        Dim EmptyShell As Boolean = False

        Public Sub New()

            EmptyShell = True
            Radiolist = New List(Of RadioChannels)

        End Sub

        Public Sub New(Callsign As String, FormalName As String, PilotsTask As DriverJob, Title As String, TailNumber As Integer)
            MyCallsign = Callsign
            FullName = FormalName
            PilotJob = PilotsTask
            LarpTitle = Title
            TNum = TailNumber
            Radiolist = New List(Of RadioChannels)
        End Sub

        Public Property MySaveObject() As FileTypesToDisk
            Get
                Return ObjectType
            End Get
            Set(value As FileTypesToDisk)

            End Set
        End Property

        Public Property VersionOfObject() As Double
            Get
                Return VersionSavedIn
            End Get
            Set(value As Double)

            End Set
        End Property

        Public Property PilotRadioChannels() As List(Of RadioChannels)
            Get
                Return Radiolist
            End Get
            Set(value As List(Of RadioChannels))
                Radiolist = value
            End Set
        End Property


        Public Property isEmpty() As Boolean
            Get
                Return EmptyShell
            End Get
            Set(value As Boolean)

            End Set
        End Property

        Public Property TailNumber() As Integer

            Get
                Return TNum
            End Get
            Set(value As Integer)
                Me.TNum = value

            End Set
        End Property

        Public Property Callsign() As String

            Get
                Return MyCallsign
            End Get
            Set(value As String)
                Me.MyCallsign = value

            End Set
        End Property

        Public Property MilTitle() As String
            Get
                Return LarpTitle

            End Get
            Set(value As String)
                Me.LarpTitle = value

            End Set
        End Property

        Public Property PilotFormalName() As String
            Get
                Return FullName

            End Get
            Set(value As String)
                Me.FullName = value

            End Set
        End Property


        Public Property DriverTask() As DriverJob
            Get
                Return PilotJob

            End Get
            Set(value As DriverJob)
                Me.PilotJob = value

            End Set
        End Property

        Public Property WhatNumberInFormation() As Integer
            Get
                Return WhatAircraftAmIFlyinginFormation

            End Get
            Set(value As Integer)
                Me.WhatAircraftAmIFlyinginFormation = value

            End Set
        End Property

        ''' <summary>
        ''' Copies callsign, name, job, title and tail number into a new pilot with an empty radio
        ''' list and formation number 1, so radios and formation place are not carried over.
        ''' </summary>
        Public Function CloneME() As AssignedPilot
            Return New AssignedPilot(MyCallsign, FullName, PilotJob, LarpTitle, TNum)
        End Function


    End Class

    ''' <summary>
    ''' A point on a flight plan with altitude, position text, extra task time and take-off or
    ''' landing choices. Altitude feeds leg climb rates through CalculateFPMRates, and extra task
    ''' time feeds arrival times. The airfield and entry indexes start at -1 and the four flags at
    ''' False until chosen.
    ''' </summary>
    <Serializable>
    Public Class Waypoint

        Dim ObjectType As FileTypesToDisk = FileTypesToDisk.Waypoint
        Dim Loc As Point
        Dim TheAudacity As Point      'Really want this accepting a point at times
        Dim LatN As String = "No Data"
        Dim LatE As String = "No Data"
        Dim LatS As String = "No Data"
        Dim LatW As String = "No Data"
        Dim alt As Integer = 0
        Dim Nme As String = "No Data"
        Dim ETT As Integer = 0      'Extra Task Time for delays and incidents. Important for planning total flights
        Dim WhatTask As TaskType
        Dim HasETT As Boolean
        Dim TOAirfield As Integer = -1      'Which airfield do you take off from?
        Dim TOEntryExit As Integer = -1     'Which entry exit preferred to launch from? No need for the point - it's in the AirFieldWaypoint class
        Dim LDAirfield As Integer = -1      'Which airfield do you land at?
        Dim LDEntryExit As Integer = -1     'Which entry exit you use to get into the airfield
        Dim TOFROMAF As Boolean = False
        Dim LDATAF As Boolean = False
        Dim TOFROMWPT As Boolean = False    'if you say you are doing TO/LD from WPT, then the entry exit doesn't matter so much
        Dim LDATWPT As Boolean = False
        Dim VersionSavedIn As Double = 1

        Public Sub New()

            Loc = Nothing
            WhatTask = TaskType.InTransit

        End Sub

        Public Sub New(p As Point)
            Loc = p
            WhatTask = TaskType.InTransit

        End Sub

        Public Sub New(p As Point, a As Integer)
            Loc = p
            alt = a

            WhatTask = TaskType.InTransit
        End Sub

        Public Sub New(p As Point, a As Integer, n As String)
            Loc = p
            alt = a
            Nme = n
            WhatTask = TaskType.InTransit
        End Sub

        Public Property MySaveObject() As FileTypesToDisk
            Get
                Return ObjectType
            End Get
            Set(value As FileTypesToDisk)

            End Set
        End Property


        Public Property VersionOfObject() As Double
            Get
                Return VersionSavedIn
            End Get
            Set(value As Double)

            End Set
        End Property

        Public Property MyPoint() As Point
            Get
                Return Loc

            End Get
            Set(value As Point)
                Loc = value
            End Set
        End Property

        ''' <summary>
        ''' Reads and writes the same field as VersionOfObject, which can only be read; this is the
        ''' way to change it.
        ''' </summary>
        Public Property VersionNumber() As Double
            Get
                Return VersionSavedIn

            End Get
            Set(value As Double)
                VersionSavedIn = value
            End Set
        End Property

        Public Property MyTask() As TaskType
            Get
                Return WhatTask
            End Get
            Set(value As TaskType)
                Me.WhatTask = value
            End Set
        End Property

        ''' <summary>
        ''' As with FlightLeg, any positive value sets HasExtraTaskTime and zero does not clear it.
        ''' CalculateTOAForLegAndWaypoint adds these minutes to the leg that ends here, and the
        ''' first waypoint's minutes to the first leg as well.
        ''' </summary>
        Public Property ExtraTaskTimeMin() As Integer

            Get
                Return ETT
            End Get
            Set(value As Integer)
                If value > 0 Then
                    HasETT = True
                End If
                Me.ETT = value
            End Set
        End Property

        Public Property HasExtraTaskTime() As Boolean

            Get
                Return HasETT
            End Get
            Set(value As Boolean)
                Me.HasETT = value
            End Set
        End Property

        ''' <summary>
        ''' Two leg indexes held in a Point; BuildTaskTimingList uses X as the leg whose arrival
        ''' time applies and treats (0,0) as no leg.
        ''' </summary>
        Public Property What2LegsDoIAppearIn() As Point
            Get
                Return TheAudacity

            End Get
            Set(value As Point)
                TheAudacity = value

            End Set

        End Property

        Public Property LatLongNorth() As String
            Get
                Return LatN

            End Get
            Set(value As String)
                LatN = value

            End Set
        End Property

        Public Property LatLongSouth() As String
            Get
                Return LatS
            End Get
            Set(value As String)
                LatS = value
            End Set
        End Property

        Public Property LatLongEast() As String
            Get
                Return LatE
            End Get
            Set(value As String)
                LatE = value
            End Set
        End Property

        Public Property LatLongWest() As String
            Get
                Return LatW
            End Get
            Set(value As String)
                LatW = value
            End Set
        End Property

        Public Property Altitude() As Integer
            Get
                Return alt
            End Get
            Set(value As Integer)
                Me.alt = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Nme
            End Get
            Set(value As String)
                Me.Nme = value
            End Set
        End Property

        ''' <summary>
        ''' Example, with only a name "Alpha" and altitude 3000 set: six lines "Alpha", " N:No
        ''' Data", " E:No Data", " S: No Data", " W: No Data" and " Alt: 3000".
        ''' </summary>
        Public Property WaypointDetailsOnMap() As String
            Get
                Return Nme & vbCrLf & " N:" & Me.LatN & vbCrLf & " E:" & Me.LatE & vbCrLf & " S: " & Me.LatS & vbCrLf & " W: " & Me.LatW _
                    & vbCrLf & " Alt: " & alt

            End Get
            Set(value As String)

            End Set
        End Property

        Public Property TakeOffFrom() As Integer
            Get
                Return TOAirfield
            End Get
            Set(value As Integer)
                TOAirfield = value
            End Set
        End Property

        Public Property AmITakingOffFromAirfield() As Boolean
            Get
                Return TOFROMAF
            End Get
            Set(value As Boolean)
                TOFROMAF = value
            End Set
        End Property

        Public Property LandAt() As Integer
            Get
                Return LDAirfield
            End Get
            Set(value As Integer)
                LDAirfield = value
            End Set
        End Property

        Public Property AmILandingAtAirfield() As Boolean
            Get
                Return LDATAF
            End Get
            Set(value As Boolean)
                LDATAF = value
            End Set
        End Property


        Public Property TakeOffFromWPT() As Integer
            Get
                Return TOEntryExit
            End Get
            Set(value As Integer)
                TOEntryExit = value
            End Set
        End Property

        Public Property LandAtWPT() As Integer
            Get
                Return LDEntryExit
            End Get
            Set(value As Integer)
                LDEntryExit = value
            End Set
        End Property

        Public Property IAmTakingOffFromWpt() As Boolean
            Get
                Return TOFROMWPT
            End Get
            Set(value As Boolean)
                TOFROMWPT = value
            End Set
        End Property

        Public Property IAmLandingAtWpt() As Boolean
            Get
                Return LDATWPT
            End Get
            Set(value As Boolean)
                LDATWPT = value
            End Set
        End Property

    End Class

#End Region

    ''' <summary>
    ''' A named point on the map, separate from plan waypoints; VersionNumber writes the field that
    ''' VersionOfObject only reads.
    ''' </summary>
    <Serializable>
    Public Class MapWaypoint
        'Written as Point class with a Name
        'a line really depends on a leg and you can just assign leg a relationship to waypoint 1 and 2
        Dim ObjectType As FileTypesToDisk = FileTypesToDisk.MapWaypoint
        Dim Loc As Point
        Dim Nme As String
        Dim VersionSavedIn As Double = 1

        Public Sub New(p As Point, n As String)
            Loc = p
            Nme = n
        End Sub

        Public Property MySaveObject() As FileTypesToDisk
            Get
                Return ObjectType
            End Get
            Set(value As FileTypesToDisk)

            End Set
        End Property

        Public Property VersionOfObject() As Double
            Get
                Return VersionSavedIn
            End Get
            Set(value As Double)

            End Set
        End Property

        Public Property MyPoint() As Point
            Get
                Return Loc

            End Get
            Set(value As Point)
                Loc = value
            End Set
        End Property

        Public Property VersionNumber() As Double
            Get
                Return VersionSavedIn

            End Get
            Set(value As Double)
                VersionSavedIn = value
            End Set
        End Property


        Public Property Name() As String
            Get
                Return Nme
            End Get
            Set(value As String)
                Me.Nme = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds a list of Aircraft created empty. AircraftVersions writes the same version field that
    ''' VersionOfObject reads, and HowManyAircraft is counted from the list on each read.
    ''' </summary>
    <Serializable>
    Public Class CollectionOfAircraft

        'Purpose for existence is to hand over a whole base to a new base
        Dim ObjectType As FileTypesToDisk = FileTypesToDisk.CollectionOfAircraft

        Dim ListOfAircraft As List(Of Aircraft)
        Dim VersionSavedIn As Double = 1
        Public Sub New()
            ListOfAircraft = New List(Of Aircraft)
        End Sub


        Public Property MySaveObject() As FileTypesToDisk
            Get
                Return ObjectType
            End Get
            Set(value As FileTypesToDisk)

            End Set
        End Property

        Public Property VersionOfObject() As Double
            Get
                Return VersionSavedIn
            End Get
            Set(value As Double)

            End Set
        End Property


        Public Property AllAircraftinThisPackage() As List(Of Aircraft)
            Get
                Return ListOfAircraft
            End Get
            Set(value As List(Of Aircraft))
                Me.ListOfAircraft = value
            End Set
        End Property


        Public Property AircraftVersions() As Double
            Get
                Return VersionSavedIn
            End Get
            Set(value As Double)
                Me.VersionSavedIn = value
            End Set
        End Property


        Public Property HowManyAircraft() As Integer
            Get
                Return ListOfAircraft.Count
            End Get
            Set(value As Integer)

            End Set
        End Property

    End Class
    ''' <summary>
    ''' Bundles a map image with its ruler, airfields and original and saved sizes. The
    ''' parameterless constructor makes an empty airfield list and leaves the ruler and image
    ''' Nothing.
    ''' </summary>
    <Serializable>
    Public Class MapPackage

        'Ruler, list of airfields and path of image to attempt to load
        Dim ObjectType As FileTypesToDisk = FileTypesToDisk.MapPackage
        Dim MapRuler As Ruler
        Dim VersionSavedIn As Double = 1
        Dim MapAF As List(Of AirFields)
        Dim SavedMap As Bitmap
        Dim MapNameAndLocation As String
        Dim MapXOriginal As Integer
        Dim MapYOriginal As Integer
        Dim MapXSaved As Integer
        Dim MapYSaved As Integer
        Dim ReadyToSave As Boolean
        Dim HasRuler As Boolean
        Dim HasAirfields As Boolean
        Dim HasMap As Boolean


        Public Sub New()
            MapAF = New List(Of AirFields)
            ReadyToSave = False

        End Sub
        ''' <summary>
        ''' The image is drawn into a new Bitmap, so the package holds its own image and the caller
        ''' may dispose theirs. The airfield list passed in is kept as that same list object.
        ''' OkToSave is stored, but IsItOKToSave recomputes the flag on every read.
        ''' </summary>
        Public Sub New(ThisRuler As Ruler, Airfields As List(Of AirFields), SavedMapLocation As String,
                       OriginalX As Integer, OriginalY As Integer, SavedX As Integer, SavedY As Integer, OkToSave As Boolean, GimmeMap As Bitmap)
            SavedMap = New Bitmap(GimmeMap)
            MapAF = New List(Of AirFields)
            MapRuler = ThisRuler
            MapAF = Airfields
            MapNameAndLocation = SavedMapLocation
            MapXOriginal = OriginalX
            MapYOriginal = OriginalY
            MapXSaved = SavedX
            MapYSaved = SavedY
            ReadyToSave = OkToSave


        End Sub

        Public Property MySaveObject() As FileTypesToDisk
            Get
                Return ObjectType
            End Get
            Set(value As FileTypesToDisk)

            End Set
        End Property


        Public Property VersionOfObject() As Double
            Get
                Return VersionSavedIn
            End Get
            Set(value As Double)

            End Set
        End Property

        ''' <summary>
        ''' Ready only when a ruler and an airfield list exist and all four map sizes are non-zero;
        ''' an empty airfield list passes, and the image is not part of the check.
        ''' </summary>
        Public Sub CheckData()
            Dim NoGo As Boolean = False
            If IsNothing(MapRuler) Then
                'no ruler
                NoGo = True
            End If

            If IsNothing(MapAF) Then
                NoGo = True
            End If

            If MapXOriginal.Equals(0) Then
                NoGo = True
            End If

            If MapYOriginal.Equals(0) Then
                NoGo = True
            End If

            If MapXSaved.Equals(0) Then
                NoGo = True
            End If

            If MapYSaved.Equals(0) Then
                NoGo = True
            End If

            If Not NoGo Then
                ReadyToSave = True
            Else
                ReadyToSave = False
            End If

        End Sub

        Public Property MapsSetRuler() As Ruler
            Get
                Return MapRuler
            End Get
            Set(value As Ruler)
                Me.MapRuler = value
            End Set
        End Property


        Public Property AirfieldsList() As List(Of AirFields)
            Get
                Return MapAF

            End Get
            Set(value As List(Of AirFields))
                Me.MapAF = value
            End Set

        End Property

        Public Property TheMapsOriginalX() As Integer
            Get
                Return MapXOriginal
            End Get
            Set(value As Integer)
                Me.MapXOriginal = value
            End Set
        End Property

        Public Property TheMapsOriginalY() As Integer
            Get
                Return MapYOriginal

            End Get
            Set(value As Integer)
                Me.MapYOriginal = value

            End Set
        End Property

        Public Property TheMapsSavedX() As Integer
            Get
                Return MapXSaved

            End Get
            Set(value As Integer)
                Me.MapXSaved = value

            End Set
        End Property


        Public Property TheMapsSavedY() As Integer
            Get
                Return MapYSaved

            End Get
            Set(value As Integer)
                Me.MapYSaved = value

            End Set
        End Property

        ''' <summary>
        ''' Reading runs CheckData, so the answer reflects the current data rather than any earlier
        ''' flag.
        ''' </summary>
        Public Property IsItOKToSave() As Boolean
            Get
                CheckData()
                Return ReadyToSave

            End Get
            Set(value As Boolean)

            End Set
        End Property

        Public Property MapinPackage() As Bitmap
            Get
                Return SavedMap
            End Get
            Set(value As Bitmap)
                Me.SavedMap = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Given to the binary formatter before it reads a saved file: it makes only this program's own
    ''' saved classes and the framework types they hold (lists, numbers, text, dates, points, colours
    ''' and the map image), and refuses any other type a file names before it is built.
    ''' </summary>
    Public Class SavedFileBinder
        Inherits Runtime.Serialization.SerializationBinder
        ''' <summary>
        ''' The open List(Of ) entry lets any list through as long as its element type passes.
        ''' Double, Integer and Boolean pass as primitives; Date is not a primitive, which is why it
        ''' is named here, and a Decimal would be refused.
        ''' </summary>
        Private Shared ReadOnly FrameworkTypes As Type() = {GetType(String), GetType(Date), GetType(List(Of )), GetType(Point), GetType(Color), GetType(Bitmap)}

        ''' <summary>
        ''' The type is looked up from the name the file gives plus its assembly; a name that does
        ''' not resolve, or that resolves to a type not allowed, ends the read with a
        ''' SerializationException naming that type.
        ''' </summary>
        Public Overrides Function BindToType(assemblyName As String, typeName As String) As Type
            Dim Found As Type = Type.GetType(typeName & ", " & assemblyName)
            If Not IsNothing(Found) AndAlso Allowed(Found) Then Return Found
            Throw New Runtime.Serialization.SerializationException("The file holds " & typeName & ", which this program does not save.")
        End Function

        ''' <summary>
        ''' Example: List(Of Aircraft) passes because the open List(Of ) is listed and Aircraft
        ''' belongs to this program's assembly; an Aircraft() array passes through its element type;
        ''' a list of a type from another library fails on its argument. Enums declared here pass as
        ''' part of this assembly.
        ''' </summary>
        Private Shared Function Allowed(Kind As Type) As Boolean
            If Kind.IsArray Then Return Allowed(Kind.GetElementType())
            If Kind.IsConstructedGenericType Then Return Allowed(Kind.GetGenericTypeDefinition()) AndAlso Kind.GetGenericArguments().All(AddressOf Allowed)
            Return Kind.Assembly Is GetType(SavedFileBinder).Assembly OrElse Kind.IsPrimitive OrElse FrameworkTypes.Contains(Kind)
        End Function
    End Class

End Class
