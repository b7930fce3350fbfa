''' <summary>
''' Lists the main map's flight plans in a combo box, shows the chosen plan's pilot, aircraft and
''' waypoint count, and sends the chosen index and on-hold choice back to the main map before
''' closing.
''' </summary>
Public Class frmEditExistingPlan
    Private AllMissionflightplans As ClsRequiredClasses.MissionFlightPlan

    Private Sub frmEditExistingPlan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        redoFormContent()
    End Sub

    Public Sub redoFormContent()
        AllMissionflightplans = frmMainMap.GetMissionFlightPlans()
        ' Items go in list order, so each combo index is also that plan's index in ListOfAllPlans,
        ' which the handlers below rely on.
        For i = 0 To AllMissionflightplans.ListOfAllPlans.Count - 1
            cmbFlightPlanList.Items.Add(AllMissionflightplans.ListOfAllPlans(i).PlanName)
        Next
    End Sub

    Private Sub cmbFlightPlanList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFlightPlanList.SelectedIndexChanged
        ' A plan with no aircraft skips reading the pilot, which is only reached through the
        ' aircraft.
        If IsNothing(AllMissionflightplans.ListOfAllPlans(cmbFlightPlanList.SelectedIndex).Aircraft) Then
            lblIDriver.Text = "Pilot:"
            lblAircraft.Text = "No Aircraft Assigned"
        Else
            lblIDriver.Text = "Pilot:" & AllMissionflightplans.ListOfAllPlans(cmbFlightPlanList.SelectedIndex).Aircraft.Pilot.Callsign
            lblAircraft.Text = AllMissionflightplans.ListOfAllPlans(cmbFlightPlanList.SelectedIndex).Aircraft.Name
        End If
        lblNWpts.Text = AllMissionflightplans.ListOfAllPlans(cmbFlightPlanList.SelectedIndex).WaypointsList.Count & " Waypoints in plan"
    End Sub

    Private Sub btnEditThisOne_Click(sender As Object, e As EventArgs) Handles btnEditThisOne.Click
        ' SelectedIndex is -1 when no plan was chosen.
        frmMainMap.WantToEditExistingPlan(cmbFlightPlanList.SelectedIndex, cbxOnHold.Checked)
        Me.Close()
    End Sub
End Class
