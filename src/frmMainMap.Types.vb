
' Declares the form's shared types: status codes, the kinds of map element a collision check can
' name, a small record that names one such element, and a set of repaint flags. A
' CollisionDetectionItem pairs a CollisionDetectionOptions kind with an Integer position and,
' optionally, a second Integer. GraphicsRefreshList keeps one Boolean per drawable layer. Its
' CreatingAirfieldsMode setter saves fourteen of those flags, leaves only the two airfield layers
' on, and puts the saved values back when the mode is cleared. The True and False assignments are
' therefore expected to come in pairs.
Partial Public Class frmMainMap
    Inherits System.Windows.Forms.Form
#Region "Globals"
    ''' <summary>
    ''' With no explicit values the members number from 0 in order, so Init is 0 and
    ''' NotInFlightPlanMode is 9. Inserting a member shifts every later number.
    ''' </summary>
    Public Enum AppstatStrings As Integer
        Init
        Waiting
        Pathcomplete
        PathNotcomplete
        MapLoaded
        MapNotLoaded
        InRulerMode
        NotInRulerMode
        InFlightPlanMode
        NotInFlightPlanMode
    End Enum
    ''' <summary>
    ''' NoCollision is 0, so a field of this type that was never assigned reads as NoCollision.
    ''' </summary>
    Public Enum CollisionDetectionOptions As Integer
        NoCollision
        RulerStart
        RulerEnd
        Waypoint
        MapObject
        MapWaypoint
        MapConcept
        Airfield
        AirfieldWpt
    End Enum
    ''' <summary>
    ''' Names one map element: WhatItem says which kind it is, WhereIsIt holds an Integer position,
    ''' and EntryAndExitList holds a second Integer position.
    ''' </summary>
    Public Class CollisionDetectionItem
        Private Wht As CollisionDetectionOptions
        Private InList As Integer
        ''' <summary>
        ''' Backs EntryAndExitList. The two-argument constructor leaves it at 0, so a 0 here cannot
        ''' be told apart from a deliberately passed 0.
        ''' </summary>
        Private airfieldWpt As Integer
        Public Property WhatItem() As CollisionDetectionOptions
            Get
                Return Wht
            End Get
            Set(ByVal value As CollisionDetectionOptions)
                Wht = value
            End Set
        End Property
        Public Property WhereIsIt() As Integer
            Get
                Return InList
            End Get
            Set(ByVal value As Integer)
                InList = value
            End Set
        End Property
        Public Property EntryAndExitList() As Integer
            Get
                Return airfieldWpt
            End Get
            Set(ByVal value As Integer)
                airfieldWpt = value
            End Set
        End Property
        ''' <summary>
        ''' Leaves airfieldWpt at its Integer default of 0.
        ''' </summary>
        Public Sub New(ByVal WhatIsIt As CollisionDetectionOptions, ByVal WhereIsIt As Integer)
            Wht = WhatIsIt
            InList = WhereIsIt
        End Sub
        ''' <summary>
        ''' Sets all three fields. For example, New(CollisionDetectionOptions.AirfieldWpt, 2, 1)
        ''' gives WhatItem AirfieldWpt, WhereIsIt 2 and EntryAndExitList 1.
        ''' </summary>
        Public Sub New(ByVal WhatIsIt As CollisionDetectionOptions, ByVal WhereIsIt As Integer, ByVal EntryExit As Integer)
            Wht = WhatIsIt
            InList = WhereIsIt
            airfieldWpt = EntryExit
        End Sub
    End Class
    ''' <summary>
    ''' Each property reads and writes one private Boolean with no side effects, except
    ''' CreatingAirfieldsMode. Every flag starts False.
    ''' </summary>
    Public Class GraphicsRefreshList
        Public Property RulerNeedsRepaint() As Boolean
            Get
                Return Rlr
            End Get
            Set(ByVal value As Boolean)
                Rlr = value
            End Set
        End Property
        Public Property FlightPlanNeedsRepaint() As Boolean
            Get
                Return Fpl
            End Get
            Set(ByVal value As Boolean)
                Fpl = value
            End Set
        End Property
        Public Property FlightPlanNeedsRepaintWithDetails() As Boolean
            Get
                Return FpD
            End Get
            Set(ByVal value As Boolean)
                FpD = value
            End Set
        End Property
        Public Property MapObjectsNeedsRepaint() As Boolean
            Get
                Return MpO
            End Get
            Set(ByVal value As Boolean)
                MpO = value
            End Set
        End Property
        Public Property MultipleFlightPlansNeedRepaint() As Boolean
            Get
                Return MultiFp
            End Get
            Set(ByVal value As Boolean)
                MultiFp = value
            End Set
        End Property
        Public Property MultipleFlightPlansNeedRepaintWithDetails() As Boolean
            Get
                Return MultiFpD
            End Get
            Set(ByVal value As Boolean)
                MultiFpD = value
            End Set
        End Property
        Public Property WaypointsNeedRepaint() As Boolean
            Get
                Return Wpt
            End Get
            Set(ByVal value As Boolean)
                Wpt = value
            End Set
        End Property
        Public Property WaypointsNeedRepaintWithDetails() As Boolean
            Get
                Return WpD
            End Get
            Set(ByVal value As Boolean)
                WpD = value
            End Set
        End Property
        Public Property MultipleWaypointsNeedRepaint() As Boolean
            Get
                Return MultiWpt
            End Get
            Set(ByVal value As Boolean)
                MultiWpt = value
            End Set
        End Property
        Public Property MultipleWaypointsNeedRepaintWithDetails() As Boolean
            Get
                Return MultiWptD
            End Get
            Set(ByVal value As Boolean)
                MultiWptD = value
            End Set
        End Property
        Public Property AirfieldNeedRepaint() As Boolean
            Get
                Return Air
            End Get
            Set(ByVal value As Boolean)
                Air = value
            End Set
        End Property
        Public Property AirfieldWaypointsNeedRepaint() As Boolean
            Get
                Return Awpt
            End Get
            Set(ByVal value As Boolean)
                Awpt = value
            End Set
        End Property
        Public Property MissionObjectsAndNeedRepaint() As Boolean
            Get
                Return Mno
            End Get
            Set(ByVal value As Boolean)
                Mno = value
            End Set
        End Property
        Public Property LegDivertsNeedRepaint() As Boolean
            Get
                Return Dvrt
            End Get
            Set(ByVal value As Boolean)
                Dvrt = value
            End Set
        End Property
        ''' <summary>
        ''' Unlike the fourteen flags above, MapPOI and MapCon are neither saved nor overwritten by
        ''' CreatingAirfieldsMode, so they keep whatever value they have through that mode.
        ''' </summary>
        Public Property MapPOINeedsRepaint() As Boolean
            Get
                Return MapPOI
            End Get
            Set(ByVal value As Boolean)
                MapPOI = value
            End Set
        End Property
        Public Property MapConNeedsRepaint() As Boolean
            Get
                Return MapCon
            End Get
            Set(ByVal value As Boolean)
                MapCon = value
            End Set
        End Property
        ''' <summary>
        ''' Setting True copies fourteen flags into their bkup fields, then forces Air and Awpt on
        ''' and the rest off; setting False copies the saved values back. Setting True twice in a
        ''' row overwrites the backups with the airfield-only values, so the later False restores
        ''' that state instead of the earlier one. Setting False with no earlier True restores the
        ''' initial all-False backups and clears all fourteen flags.
        ''' </summary>
        Public Property CreatingAirfieldsMode() As Boolean
            Get
                Return CreateAirfields
            End Get
            Set(ByVal value As Boolean)
                CreateAirfields = value
                If value = True Then
                    ' These copies must run before the assignments below, or the backups would
                    ' hold the forced values instead of the caller's.
                    Rlrbkup = Rlr
                    Fplbkup = Fpl
                    FpDbkup = FpD
                    Wptbkup = Wpt
                    WpDbkup = WpD
                    MpObkup = MpO
                    MultiFpbkup = MultiFp
                    MultiFpDbkup = MultiFpD
                    MultiWptbkup = MultiWpt
                    MultiWptDbkup = MultiWptD
                    Airbkup = Air
                    Awptbkup = Awpt
                    Mnobkup = Mno
                    Dvrtbkup = Dvrt
                    Rlr = False
                    Fpl = False
                    FpD = False
                    Wpt = False
                    WpD = False
                    MpO = False
                    MultiFp = False
                    MultiFpD = False
                    MultiWpt = False
                    MultiWptD = False
                    Air = True
                    Awpt = True
                    Mno = False
                    Dvrt = False
                Else
                    ' Reads every flag back from the saved values, so any change made to these
                    ' fourteen flags while the mode was on is discarded.
                    Rlr = Rlrbkup
                    Fpl = Fplbkup
                    FpD = FpDbkup
                    Wpt = Wptbkup
                    WpD = WpDbkup
                    MpO = MpObkup
                    MultiFp = MultiFpbkup
                    MultiFpD = MultiFpDbkup
                    MultiWpt = MultiWptbkup
                    MultiWptD = MultiWptDbkup
                    Air = Airbkup
                    Awpt = Awptbkup
                    Mno = Mnobkup
                    Dvrt = Dvrtbkup
                End If
            End Set
        End Property
        ''' <summary>
        ''' Private flags backing the properties above, one per layer, all False until set.
        ''' </summary>
        Private Rlr As Boolean
        Private Fpl As Boolean
        Private FpD As Boolean
        Private Wpt As Boolean
        Private WpD As Boolean
        Private MpO As Boolean
        Private MultiFp As Boolean
        Private MultiFpD As Boolean
        Private MultiWpt As Boolean
        Private MultiWptD As Boolean
        Private Air As Boolean
        Private Awpt As Boolean
        Private Mno As Boolean
        Private Dvrt As Boolean
        Private MapPOI As Boolean
        Private MapCon As Boolean
        Private CreateAirfields As Boolean
        Private Afld As Boolean
        ''' <summary>
        ''' Holds the values saved when CreatingAirfieldsMode becomes True. MapPOI, MapCon and Afld
        ''' have no counterpart here.
        ''' </summary>
        Private Rlrbkup As Boolean
        Private Fplbkup As Boolean
        Private FpDbkup As Boolean
        Private Wptbkup As Boolean
        Private WpDbkup As Boolean
        Private MpObkup As Boolean
        Private MultiFpbkup As Boolean
        Private MultiFpDbkup As Boolean
        Private MultiWptbkup As Boolean
        Private MultiWptDbkup As Boolean
        Private Airbkup As Boolean
        Private Awptbkup As Boolean
        Private Mnobkup As Boolean
        Private Dvrtbkup As Boolean
    End Class

#End Region
End Class
