Imports ShotgunPinboard.ClsRequiredClasses

''' <summary>
''' Lists, for each aircraft of the flight open in frmAdvancedFlightPlanEdit, the crew in each seat
''' and each one's radio channels, marking the flight's external channel.
''' </summary>
Public Class frmRadioListCheatSheet
    ''' <summary>
    ''' Rebuilds the whole text on Shown and again on every Activated, so coming back to the window
    ''' picks up crew and radio edits made in the editor since; each aircraft gives a "#" header,
    ''' its seat lines and a blank separator.
    ''' </summary>
    Private Sub frmRadioListCheatSheet_Shown(sender As Object, e As EventArgs) Handles Me.Shown, Me.Activated
        Dim Lines As New List(Of String)
        Dim Flight As List(Of Aircraft) = frmAdvancedFlightPlanEdit.GetAircraftOnFlight()
        For Each Jet As Aircraft In Flight
            Lines.Add("#" & Jet.PositionInFormation & " " & Jet.Name & " " & Jet.Nato & " " & Jet.AirCraftCallsign)
            AddSeat(Lines, "Pilot", Jet.Pilot)
            AddSeat(Lines, "CoPilot", Jet.CoPilot)
            ' Aircraft without extra crew can have Nothing here, so the loop is guarded.
            If Not IsNothing(Jet.MultiCrew) Then
                For Each Crew As AssignedPilot In Jet.MultiCrew
                    AddSeat(Lines, "Crew", Crew)
                Next
            End If
            Lines.Add("")
        Next
        txbRadioList.Text = String.Join(vbCrLf, Lines)
    End Sub

    ''' <summary>
    ''' An empty seat adds no line, and a seat with no channel list gets only its name line;
    ''' otherwise each channel follows, indented deeper than the seat.
    ''' </summary>
    Private Sub AddSeat(Lines As List(Of String), Seat As String, Who As AssignedPilot)
        If IsNothing(Who) Then Exit Sub
        Lines.Add("  " & Seat & ": " & Who.Callsign & " " & Who.PilotFormalName & " (" & Who.DriverTask.ToString & ")")
        If IsNothing(Who.PilotRadioChannels) Then Exit Sub
        For Each Radio As RadioChannels In Who.PilotRadioChannels
            Lines.Add("    " & Radio.Channel & " " & Radio.Frequency & " " & Radio.WhoAreYou & If(Radio.isThisExternal, " [External]", ""))
        Next
    End Sub
End Class
