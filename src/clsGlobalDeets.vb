''' <summary>
''' The program's name and version, and the folders it saves and loads under.
''' </summary>
Public Class clsGlobalDeets
    Public ReadOnly Property Name As String = "ShotgunPinboard"
    Public ReadOnly Property Vnum As Double = 1
    Public Property AppLocationString As String = Application.StartupPath

    Public ReadOnly Property FullDetails As String
        Get
            Return Name & " V" & Vnum
        End Get
    End Property

    Public ReadOnly Property SavedPackagesFullpath As String
        Get
            Return IO.Path.Combine(AppLocationString, "Saved Packages")
        End Get
    End Property
End Class
