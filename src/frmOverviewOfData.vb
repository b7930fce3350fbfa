' Shows a summary of the mission package from the main map form, lets the user write or
' auto-generate a briefing, and saves the package to disk through the main map form. On Load the
' package is fetched once, checkboxes are ticked for each part that has content, and the takeoff
' and task timing lists are built. The brief generator then reads ZuluTime and ZuluTimeTaskList
' from that same object. Generated or typed text only reaches the package when Save Brief is
' pressed. Closing the form releases the main map's window lock.
Imports System.ComponentModel

Public Class frmOverviewOfData
    ''' <summary>
    ''' Package shared by every handler on this form; it is set on Load and all later reads and
    ''' writes go through this one reference.
    ''' </summary>
    Private WhatToSaveinpackage As ClsRequiredClasses.MissionFlightPlan

    Private Sub frmOverviewOfData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        WhatToSaveinpackage = frmMainMap.GetMissionPlanToSave()
        txbBrief.Text = WhatToSaveinpackage.MissionBriefingText
        ' Checkboxes are only ever set to True here and never cleared, so they report which parts
        ' of the package contain data.
        If WhatToSaveinpackage.ListOfMapObjects.Count > 0 Then chbMapObjects.Checked = True
        If WhatToSaveinpackage.ListOfMapConcepts.Count > 0 Then chbMapConcepts.Checked = True
        If WhatToSaveinpackage.ListOfMapWaypoints.Count > 0 Then chbMapWaypoints.Checked = True
        ' AndAlso matters: with a plain And the AirfieldsList access would still run when
        ' MapPackageIncluded is Nothing and throw.
        If Not IsNothing(WhatToSaveinpackage.MapPackageIncluded) AndAlso WhatToSaveinpackage.MapPackageIncluded.AirfieldsList.Count > 0 Then chbAirfields.Checked = True
        ' Map is ticked whenever a map package exists, even one with no airfields.
        If Not IsNothing(WhatToSaveinpackage.MapPackageIncluded) Then chbMap.Checked = True


        If WhatToSaveinpackage.ThisAircraftFP.WaypointsList.Count > 0 Then chbFlightPlan.Checked = True
        ' The label is only rewritten when plans exist; with 3 stored plans it reads "Stored
        ' Flight Plans: YES 3".
        If WhatToSaveinpackage.ListOfAllPlans.Count > 0 Then lblMultiPass.Text = "Stored Flight Plans: YES " & WhatToSaveinpackage.ListOfAllPlans.Count

        ' Both timing lists are built here, before any button can be pressed, because
        ' btnGenBasicBrief_Click reads ZuluTime and ZuluTimeTaskList.
        WhatToSaveinpackage.BuildTakeoffTimingList()
        WhatToSaveinpackage.BuildTaskTimingList()
    End Sub

    Private Sub btnSaveBrief_Click(sender As Object, e As EventArgs) Handles btnSaveBrief.Click
        ' This is the only step that copies the brief back into the package; generating a brief
        ' changes only the textbox.
        WhatToSaveinpackage.MissionBriefingText = txbBrief.Text
    End Sub

    Private Sub btnGenBasicBrief_Click(sender As Object, e As EventArgs) Handles btnGenBasicBrief.Click
        txbBrief.Text = ""
        Dim Arft As String = "Arriving at"
        ' One line per plan, taken from its first aircraft and that pilot's first radio channel.
        ' Any exception, such as an empty aircraft or channel list, ends this loop and shows a
        ' message. Lines already added stay, and the rest of the brief is still generated.
        Try
            For f As Integer = 0 To WhatToSaveinpackage.ListOfAllPlans.Count - 1
                txbBrief.Text = txbBrief.Text & "Flight " _
                                & WhatToSaveinpackage.ListOfAllPlans(f).AircraftOnFlight(0).Pilot.PilotRadioChannels(0).WhoAreYou & " " _
                                & WhatToSaveinpackage.ListOfAllPlans(f).AircraftOnFlight.Count & " Ship " _
                                & WhatToSaveinpackage.ListOfAllPlans(f).AircraftOnFlight(0).Name & " Flight Lead " _
                                & WhatToSaveinpackage.ListOfAllPlans(f).AircraftOnFlight(0).Pilot.Callsign & " " _
                                & WhatToSaveinpackage.ListOfAllPlans(f).AircraftOnFlight(0).Pilot.MilTitle & " " _
                                & WhatToSaveinpackage.ListOfAllPlans(f).AircraftOnFlight(0).Pilot.PilotFormalName & " " _
                                & "Tail# " _
                                & WhatToSaveinpackage.ListOfAllPlans(f).AircraftOnFlight(0).Pilot.TailNumber & Chr(13) & Chr(10)
            Next
        Catch ex As Exception
            MsgBox("Cannot Generate Radio Details: No Radio Frequencies added, Or editing a saved plan")
        End Try


        txbBrief.Text = txbBrief.Text & Chr(13) & Chr(10)
        ' Departure lines follow the order of ZuluTime; each entry's WhereInList indexes
        ' ListOfAllPlans.
        For mmm As Integer = 0 To WhatToSaveinpackage.ZuluTime.Count - 1
            txbBrief.Text = txbBrief.Text & "Flight " _
                                & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTime(mmm).WhereInList).PlanName & " " _
                                & "Departing at Zulu Time: " _
                                & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTime(mmm).WhereInList).ZuluTime & Chr(13) & Chr(10)
        Next


        'Leg sequence would be dep time, takeoff action, enroute from point A to B (If no Tasks associated) 
        'ETA to target, rearm task, refuel task, etc, end point marker
        txbBrief.Text = txbBrief.Text & "------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        ' Each timing entry is written as a waypoint event, a bingo warning or a leg task. Entries
        ' of one plan are grouped by the blank-line check at the end of the loop.
        For N As Integer = 0 To WhatToSaveinpackage.ZuluTimeTaskList.Count - 1

            ' Exact, case-sensitive string match; any other TaskOnLegOrWpt value falls to the Else
            ' branch.
            If WhatToSaveinpackage.ZuluTimeTaskList(N).TaskOnLegOrWpt.Equals("Task On Wpt") Then
                ' LineWritten lets at most one of the six airfield branches below write a line.
                ' Because the waypoint variants are tested first, an entry with both
                ' TakingOffAirfieldWaypoint and TakingOffAirfield gets the "Exiting from" form.
                Dim LineWritten As Boolean = False
                If WhatToSaveinpackage.ZuluTimeTaskList(N).WhatTask.Equals(ClsRequiredClasses.TaskType.TakeOff) And WhatToSaveinpackage.ZuluTimeTaskList(N).TakingOffAirfieldWaypoint And LineWritten = False Then
                    ' AddressOfAirfield indexes ListOfAirfields, and AddressOfWaypoint indexes
                    ' that airfield's EntryAndExitPoints.
                    txbBrief.Text = txbBrief.Text & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).PlanName & " Departing From " & WhatToSaveinpackage.ListOfAirfields(WhatToSaveinpackage.ZuluTimeTaskList(N).AddressOfAirfield).AirfieldName & " Exiting from " & WhatToSaveinpackage.ListOfAirfields(WhatToSaveinpackage.ZuluTimeTaskList(N).AddressOfAirfield).EntryAndExitPoints(WhatToSaveinpackage.ZuluTimeTaskList(N).AddressOfWaypoint).Name & " at Zulu " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhenInZuluTime & Chr(13) & Chr(10)
                    LineWritten = True
                End If
                If WhatToSaveinpackage.ZuluTimeTaskList(N).WhatTask.Equals(ClsRequiredClasses.TaskType.TakeOff) And WhatToSaveinpackage.ZuluTimeTaskList(N).TakingOffAirfield And LineWritten = False Then
                    txbBrief.Text = txbBrief.Text & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).PlanName & " Departing From " & WhatToSaveinpackage.ListOfAirfields(WhatToSaveinpackage.ZuluTimeTaskList(N).AddressOfAirfield).AirfieldName & " at Zulu " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhenInZuluTime & Chr(13) & Chr(10)
                    LineWritten = True
                End If
                If WhatToSaveinpackage.ZuluTimeTaskList(N).WhatTask.Equals(ClsRequiredClasses.TaskType.Land) And WhatToSaveinpackage.ZuluTimeTaskList(N).LandingAirfieldWaypoint And LineWritten = False Then
                    txbBrief.Text = txbBrief.Text & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).PlanName & " Landing at " & WhatToSaveinpackage.ListOfAirfields(WhatToSaveinpackage.ZuluTimeTaskList(N).AddressOfAirfield).AirfieldName & " Via " & WhatToSaveinpackage.ListOfAirfields(WhatToSaveinpackage.ZuluTimeTaskList(N).AddressOfAirfield).EntryAndExitPoints(WhatToSaveinpackage.ZuluTimeTaskList(N).AddressOfWaypoint).Name & " at Zulu " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhenInZuluTime & Chr(13) & Chr(10)
                    LineWritten = True
                End If
                If WhatToSaveinpackage.ZuluTimeTaskList(N).WhatTask.Equals(ClsRequiredClasses.TaskType.Land) And WhatToSaveinpackage.ZuluTimeTaskList(N).LandingAirfield And LineWritten = False Then
                    txbBrief.Text = txbBrief.Text & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).PlanName & " Landing at " & WhatToSaveinpackage.ListOfAirfields(WhatToSaveinpackage.ZuluTimeTaskList(N).AddressOfAirfield).AirfieldName & " at Zulu " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhenInZuluTime & Chr(13) & Chr(10)
                    LineWritten = True
                End If
                If WhatToSaveinpackage.ZuluTimeTaskList(N).WhatTask.Equals(ClsRequiredClasses.TaskType.RearmAndOrRefuel) And WhatToSaveinpackage.ZuluTimeTaskList(N).LandingAirfieldWaypoint And LineWritten = False Then
                    ' Allotted minutes come from the plan's waypoint at WhereInTask, not from a
                    ' leg.
                    txbBrief.Text = txbBrief.Text & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).PlanName & " Rearm / Refuel at " & WhatToSaveinpackage.ListOfAirfields(WhatToSaveinpackage.ZuluTimeTaskList(N).AddressOfAirfield).AirfieldName & " Via " & WhatToSaveinpackage.ListOfAirfields(WhatToSaveinpackage.ZuluTimeTaskList(N).AddressOfAirfield).EntryAndExitPoints(WhatToSaveinpackage.ZuluTimeTaskList(N).AddressOfWaypoint).Name & " at Zulu " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhenInZuluTime & " Alotted Task minutes " & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).WaypointsList(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInTask).ExtraTaskTimeMin & Chr(13) & Chr(10)
                    LineWritten = True
                End If
                If WhatToSaveinpackage.ZuluTimeTaskList(N).WhatTask.Equals(ClsRequiredClasses.TaskType.RearmAndOrRefuel) And WhatToSaveinpackage.ZuluTimeTaskList(N).LandingAirfield And LineWritten = False Then
                    txbBrief.Text = txbBrief.Text & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).PlanName & " Rearm / Refuel at " & WhatToSaveinpackage.ListOfAirfields(WhatToSaveinpackage.ZuluTimeTaskList(N).AddressOfAirfield).AirfieldName & " at Zulu " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhenInZuluTime & " Alotted Task minutes " & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).WaypointsList(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInTask).ExtraTaskTimeMin & Chr(13) & Chr(10)
                    LineWritten = True
                End If
                ' And binds tighter than Or. The branches above only fire for TakeOff, Land and
                ' RearmAndOrRefuel, so LineWritten is still False for every NOTASK or InTransit
                ' entry. Waypoints are shown 1-based: WhereInTask 0 prints "Waypoint 1".
                If WhatToSaveinpackage.ZuluTimeTaskList(N).WhatTask.Equals(ClsRequiredClasses.TaskType.NOTASK) Or WhatToSaveinpackage.ZuluTimeTaskList(N).WhatTask.Equals(ClsRequiredClasses.TaskType.InTransit) And LineWritten = False Then
                    Arft = "Passing"
                    txbBrief.Text = txbBrief.Text & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).PlanName & " " & Arft & " Waypoint " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInTask + 1 & " at Zulu " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhenInZuluTime & Chr(13) & Chr(10)
                Else
                    ' Reached for tasks other than NOTASK and InTransit, and writes only when no
                    ' airfield branch matched.
                    If LineWritten = False Then
                        ' Not binds tighter than And. The generic line is used when the task is
                        ' neither RearmAndOrRefuel nor flagged LandingAirfield, and it prints the
                        ' enum name via ToString. For example, a RearmAndOrRefuel entry with
                        ' neither landing flag falls to the Else branch.
                        If Not WhatToSaveinpackage.ZuluTimeTaskList(N).WhatTask.Equals(ClsRequiredClasses.TaskType.RearmAndOrRefuel) And Not WhatToSaveinpackage.ZuluTimeTaskList(N).LandingAirfield Then
                            txbBrief.Text = txbBrief.Text & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).PlanName & " " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhatTask.ToString & " at Waypoint " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInTask + 1 & " at Zulu " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhenInZuluTime & " Allotted Task minutes " & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).WaypointsList(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInTask).ExtraTaskTimeMin & Chr(13) & Chr(10)
                        Else
                            ' Speed comes from the leg whose index is the waypoint's
                            ' What2LegsDoIAppearIn.X in the same plan's LegsList.
                            txbBrief.Text = txbBrief.Text & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).PlanName & " Magically " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhatTask.ToString & " at Waypoint " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInTask + 1 & ",In Mid Air! at " & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).LegsList(WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).WaypointsList(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInTask).What2LegsDoIAppearIn.X).PlannedSpeed & " Kts" & Chr(13) & Chr(10) & " be watching the sky at around " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhenInZuluTime & " Minutes From Zulu, The Alotted Time for this miracle is " & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).WaypointsList(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInTask).ExtraTaskTimeMin & " Minutes" & Chr(13) & Chr(10)
                        End If
                    End If
                End If
            Else
                ' For entries that are not "Task On Wpt", a bingo warning takes precedence over
                ' any leg task. WhereInTask is printed as is, without the +1 used for waypoints.
                If WhatToSaveinpackage.ZuluTimeTaskList(N).BingoWarning Then
                    txbBrief.Text = txbBrief.Text & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).PlanName _
                        & " WARNING: Bingo Fuel on Leg " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInTask _
                        & " Before Zulu " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhenInZuluTime & " *" & Chr(13) & Chr(10)
                Else
                    ' A leg task's minutes are read from LegsList at WhereInTask. An entry that is
                    ' neither bingo nor "Task On Leg" writes nothing.
                    If WhatToSaveinpackage.ZuluTimeTaskList(N).TaskOnLegOrWpt.Equals("Task On Leg") And Not WhatToSaveinpackage.ZuluTimeTaskList(N).WhatTask.Equals(ClsRequiredClasses.TaskType.RearmAndOrRefuel) Then
                        txbBrief.Text = txbBrief.Text & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).PlanName _
                            & " Task On Leg " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInTask _
                            & " at Zulu " & WhatToSaveinpackage.ZuluTimeTaskList(N).WhenInZuluTime _
                            & " Alotted Task minutes " & WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).LegsList(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInTask).ExtraTaskTimeMin & Chr(13) & Chr(10)
                    ElseIf WhatToSaveinpackage.ZuluTimeTaskList(N).TaskOnLegOrWpt.Equals("Task On Leg") And WhatToSaveinpackage.ZuluTimeTaskList(N).WhatTask.Equals(ClsRequiredClasses.TaskType.RearmAndOrRefuel) Then
                        ' A rearm/refuel task placed on a leg gets this warning line instead of a
                        ' timing line.
                        txbBrief.Text = txbBrief.Text & "HEY! WHAT ARE YOU DOING?!?!?     " & WhatToSaveinpackage.ZuluTimeTaskList(N).TaskOnLegOrWpt & " Rearm / Refuel?????" & Chr(13) & Chr(10)
                    End If
                End If
            End If


            ' This outer check is what keeps N + 1 in range. The inner condition uses And, so both
            ' sides are evaluated, and on its own it would index past the end on the last entry.
            If N + 1 <= WhatToSaveinpackage.ZuluTimeTaskList.Count - 1 Then
                ' A blank line is added only where PlanName changes between neighbours, so plans
                ' ordered A, A, B, A give three groups.
                If N < WhatToSaveinpackage.ZuluTimeTaskList.Count - 1 _
                    And WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N).WhereInList).PlanName _
                    <> WhatToSaveinpackage.ListOfAllPlans(WhatToSaveinpackage.ZuluTimeTaskList(N + 1).WhereInList).PlanName _
                    Then txbBrief.Text = txbBrief.Text & Chr(13) & Chr(10)
            End If
        Next


    End Sub


    Private Sub btnSaveMapandPlan_Click(sender As Object, e As EventArgs) Handles btnSaveMapandPlan.Click
        ' Saves the shared package as it is now; the brief text is included only if Save Brief was
        ' pressed first.
        frmMainMap.SavingMapPackageToDisk(WhatToSaveinpackage)
    End Sub

    Private Sub frmOverviewOfData_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Runs on every close, whether or not anything was saved, so the main map can open other
        ' windows again.
        frmMainMap.SetLockWindowsFromOpening(False)
    End Sub
End Class
