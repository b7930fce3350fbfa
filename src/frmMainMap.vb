' Declares the shared state of the main map form. Pens, brushes and fonts are kept for drawing map
' items, along with mouse press and release points, map sizes for zooming, bitmaps of the loaded
' and blank map, and timer and calculated flight figures. Lists hold airfields, map objects,
' waypoints, aircraft and flight plans, and a set of Boolean flags records the current mode.
' Because these are class-level fields rather than parameters, every member of the class can read
' and change them, so the form's state carries over from one event to the next.
Imports System.Drawing.Imaging


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMainMap
    Inherits System.Windows.Forms.Form

    Private DG As clsGlobalDeets
    Private GRL As GraphicsRefreshList
    Private ListOfAvailablePilots As List(Of ClsRequiredClasses.AssignedPilot)
    Dim myGraphics As Graphics
    ''' <summary>True while SafelyRefreshMapPbox repaints the map; it then draws the overlays itself.</summary>
    Dim isRefreshingMapPbox As Boolean
    Dim myPen As Pen
    'Default map item drawing properties 
    Dim DefaultOutlinePen As Pen
    Dim DefaultRulerPen As Pen
    Dim DefaultFuelWarnPen As Pen
    Dim DefaultBingoPen As Pen
    Dim DefaultPlanPen As Pen
    Dim SavedPlanPen As Pen
    Dim DefaultWarningPen As Pen
    Dim DefaultNMBrush As Brush
    Dim DefaultBearingBrush As Brush
    Dim DefaultFlightplanBrush As Brush
    Dim DefaultRdrSpikepen As Pen
    Dim QuickBrush As SolidBrush
    Dim RadarSpikeBrush As Brush
    Dim DefaultFriendlyBrush As Brush
    Dim DefaultEnemyBrush As Brush
    Dim DefaultNotesShadowBrush As Brush
    Dim DefaultFriendlyPen As Pen
    Dim DefaultRunwayPen As Pen
    Dim DefaultEnemyPen As Pen
    Dim DefaultWaypointPen As Pen
    Dim SavedWaypointPen As Pen
    Dim DefaultDetailsFont As Font
    Dim DefaultMapObjectFont As Font

    Dim SmokeDetailsFont As Font
    Dim SmokeDetailsGhostFont As Font
    Dim RdrSpikeFont As Font
    Dim DefaultNotesShadowFont As Font

    '***************************************    Mouse Position and movement    **********************************************************
    Dim LeftMouseDown As Point
    ''' <summary>
    ''' Each button has its own pair of down and up points, so a left drag and a right drag can be
    ''' tracked at the same time without overwriting each other's start position.
    ''' </summary>
    Dim LeftMouseUp As Point
    Dim RightMouseDown As Point
    Dim RightMouseUp As Point
    Dim Bearing As Integer

    '***************************************    Map Zoom    **********************************************************

    'Map Zoomin does not resize map to original size everytime but instead has a copy for when the map is zoomed
    'and a copy for when the map size is resized as copying each time then resizing gives a lower image quality
    Dim MapOriginalWidth As Integer
    Dim MapOriginalHeight As Integer
    ''' <summary>
    ''' These sizes are Integer, so any scaled width or height stored here is a whole number of
    ''' pixels.
    ''' </summary>
    Dim MapSavedWidth As Integer
    Dim MapSavedHeight As Integer
    Dim RightMouseDownCord As Point

    '***************************************    Map data details selection and movement   **********************************************************

    Dim StopDetectCollisionsAirfieldEdit As Boolean


    '****************************************    Original map and copy of map   ******************************************************

    Dim MapLoadedCopyBMP As Bitmap
    ''' <summary>
    ''' As a Bitmap, this holds image memory until it is disposed, which matters when the map is
    ''' reloaded or replaced.
    ''' </summary>
    Dim BlankMapBMP As Bitmap

    '***************************************    Timer    **********************************************************
    Dim TimerSpeed As Integer
    Dim Timerfuel As Integer
    Dim TimerPPH As Integer
    Dim TimerTickTockFuel As Integer
    Dim TimerTickTockMinutes As Integer
    ''' <summary>
    ''' The range figure is a Double, while the fuel and minute counters are Integer, so only the
    ''' range can hold a fractional amount.
    ''' </summary>
    Dim TimerTickTockRange As Double

    Dim SpeedCalculated As Double
    Dim RangeCalculated As Double
    Dim FuelCalculated As Integer
    Dim TimeCalculated As Integer
    Dim MinutesCalculated As Integer
    Dim PPMCalculated As Integer
    '************************************************************************************************************************************************
    Dim AirfieldsOnMap As List(Of ClsRequiredClasses.AirFields)
    Dim MapObjects As List(Of ClsRequiredClasses.MapObject)
    Dim MapConcepts As List(Of ClsRequiredClasses.MapConcept)
    Dim MapWaypoints As List(Of ClsRequiredClasses.MapWaypoint)
    Dim SmokeColourList As List(Of Color)
    Dim ThisFlightPlan As List(Of ClsRequiredClasses.FlightLeg)
    Dim ThisAircraftFP As ClsRequiredClasses.AircraftFlightplan
    Dim AllMissionflightplans As ClsRequiredClasses.MissionFlightPlan
    Dim AircraftFPOnHold As ClsRequiredClasses.AircraftFlightplan
    Dim ThisRulerLeg As ClsRequiredClasses.RulerLeg
    Dim CurrentRuler As ClsRequiredClasses.Ruler
    Dim ThisFlightLeg As ClsRequiredClasses.FlightLeg
    Dim Waypoints As List(Of ClsRequiredClasses.Waypoint)

    ''' <summary>
    ''' Three separate collision items are kept so that a hit found for the mouse, for a divert to a
    ''' nearby airfield, or for a right click on an airfield does not replace the result held for
    ''' another purpose.
    ''' </summary>
    Dim MouseCollision As CollisionDetectionItem
    Dim DivertToNearAirfieldCollision As CollisionDetectionItem
    Dim RightMouseAirfieldCollision As CollisionDetectionItem
    Dim DetectColPlan As Boolean
    Dim DetectColAirfield As Boolean

    Dim AllAircraft As List(Of ClsRequiredClasses.Aircraft)
    Dim AllGroundVehicles As List(Of ClsRequiredClasses.GroundForce)
    Dim AllAirVehicles As List(Of ClsRequiredClasses.AirForce)
    Dim isEditingAPlan As Boolean
    ''' <summary>
    ''' System.Threading.Timer runs its callback on a thread-pool thread, not the UI thread. Any
    ''' control access from that callback must be marshalled with Invoke or BeginInvoke. These
    ''' fields also keep the timers referenced, because an unreferenced timer can be collected and
    ''' stop firing.
    ''' </summary>
    Dim FlightTimer As System.Threading.Timer
    Dim GroundObjectTimer As System.Threading.Timer

    '**************************************** App State ********************************************************
    Dim SavedDataSelectedToDisplay As Integer
    Dim CuState As AppstatStrings

    Dim RulCom As Boolean 'is ruler editing
    Dim LegCom As Boolean 'is plan editing
    Dim MapLoad As Boolean 'has a map been loaded
    Dim MapJLoaded As Boolean 'has map and ALL data been loaded
    Dim ReadyMode As Boolean
    Dim RulerMode As Boolean
    Dim RulerEdit As Boolean
    Dim FlightPlanMode As Boolean

    ''' <summary>
    ''' Together with the other mode flags, this is a separate Boolean rather than a value of Mode,
    ''' so more than one flag can be true at once unless the code clears the others.
    ''' </summary>
    Dim AirfieldsMode As Boolean

    Dim FPlanOmap As Boolean
    Dim ObjectsOMap As Boolean
    Dim Mode As Integer
    Dim FPHasAircraftAssigned As Boolean

    '**************************************** Map Objects Positions ***************************************************
    Dim GapLegNext As Boolean
    '********************************************************************************************************

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers in the class attach to these controls through Handles
    ''' clauses, and reassigning a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents chbViewZulu As CheckBox
    Friend WithEvents ViewRosterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents EditSavedPlansToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PlanOverviewCreateBriefToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AdvancedFlightPlanDetailsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteMapMarkersAndDivertsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ChbViewLethalRanges As CheckBox
    Friend WithEvents CreateToolStripMenuItem1 As ToolStripMenuItem

End Class
