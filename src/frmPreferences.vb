''' <summary>
''' The preferences window: it holds no settings yet.
''' </summary>
Public Class frmPreferences
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Text = "Preferences"
    End Sub
End Class
