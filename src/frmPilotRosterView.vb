''' <summary>
''' On load, copies the callsign of each pilot in the roster returned by
''' frmMainMap.GiveMePilotRoster onto its own label, enabling and showing that label. The 40 labels
''' are gathered in order into ControlList, so roster position x is written to ControlList(x).
''' </summary>
Public Class frmPilotRosterView
    Dim Roster As List(Of ClsRequiredClasses.AssignedPilot) '---Get me the Pilot Roster from the main window if it's loaded
    ''' <summary>
    ''' Holds the 40 labels in the same order as roster positions.
    ''' </summary>
    Dim ControlList As List(Of Label)

    Private Sub frmPilotRosterView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Roster = New List(Of ClsRequiredClasses.AssignedPilot)
        ControlList = New List(Of Label)
        ' Replaces the empty list created above with the main map's roster.
        Roster = frmMainMap.GiveMePilotRoster() '---Grab the Pilot Roster
        ' The order of these Add calls decides placement: roster entry 0 goes to lbl1 and entry 39
        ' to lbl40.
        ControlList.Add(lbl1)
        ControlList.Add(lbl2)
        ControlList.Add(lbl3)
        ControlList.Add(lbl4)
        ControlList.Add(lbl5)
        ControlList.Add(lbl6)
        ControlList.Add(lbl7)
        ControlList.Add(lbl8)
        ControlList.Add(lbl9)
        ControlList.Add(lbl10)
        ControlList.Add(lbl11)
        ControlList.Add(lbl12)
        ControlList.Add(lbl13)
        ControlList.Add(lbl14)
        ControlList.Add(lbl15)
        ControlList.Add(lbl16)
        ControlList.Add(lbl17)
        ControlList.Add(lbl18)
        ControlList.Add(lbl19)
        ControlList.Add(lbl20)
        ControlList.Add(lbl21)
        ControlList.Add(lbl22)
        ControlList.Add(lbl23)
        ControlList.Add(lbl24)
        ControlList.Add(lbl25)
        ControlList.Add(lbl26)
        ControlList.Add(lbl27)
        ControlList.Add(lbl28)
        ControlList.Add(lbl29)
        ControlList.Add(lbl30)
        ControlList.Add(lbl31)
        ControlList.Add(lbl32)
        ControlList.Add(lbl33)
        ControlList.Add(lbl34)
        ControlList.Add(lbl35)
        ControlList.Add(lbl36)
        ControlList.Add(lbl37)
        ControlList.Add(lbl38)
        ControlList.Add(lbl39)
        ControlList.Add(lbl40)
        '---Roster load
        For x = 0 To Roster.Count - 1

            ' Every roster index needs a matching label, so up to 40 entries can be shown. An
            ' empty roster skips the loop, and labels past Roster.Count are not touched here.
            ControlList(x).Enabled = True
            ControlList(x).Visible = True
            ControlList(x).Text = Roster(x).Callsign

        Next
    End Sub
End Class
