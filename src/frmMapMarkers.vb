''' <summary>
''' Lets the user delete map objects, concepts, waypoints and divert legs from the mission plan and
''' divert list that frmMainMap supplies on load. Each collection is shown in its own checked list
''' box, one entry per item in the same order, so a box's selected index is also the index to
''' remove. Picking an entry enables that box's Delete button. A click removes the item, redraws the
''' main map, rebuilds all four boxes and disables every Delete button.
''' </summary>
Public Class frmMapMarkers
    Private WhatToSaveinpackage As ClsRequiredClasses.MissionFlightPlan

    Private DivertList As List(Of ClsRequiredClasses.FlightLeg)

    Private Sub frmMapMarkers_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        WhatToSaveinpackage = frmMainMap.GetMissionPlanToSave()
        DivertList = frmMainMap.ListOfDivertLegsToEdit()

        refreshData()

    End Sub

    ''' <summary>
    ''' Each box is cleared before it is refilled, which keeps box index i equal to list index i.
    ''' Without the clear, entries would be duplicated and the Delete handlers would remove the
    ''' wrong items.
    ''' </summary>
    Public Sub refreshData()
        chbMapObjects.Items.Clear()

        chbMapConcepts.Items.Clear()

        chbMapWaypoints.Items.Clear()

        chbDiverts.Items.Clear()

        If WhatToSaveinpackage.ListOfMapObjects.Count > 0 Then
            For i = 0 To WhatToSaveinpackage.ListOfMapObjects.Count - 1
                chbMapObjects.Items.Add(WhatToSaveinpackage.ListOfMapObjects.Item(i).DescriptionOfObject)
            Next
        End If

        If WhatToSaveinpackage.ListOfMapConcepts.Count > 0 Then
            For i = 0 To WhatToSaveinpackage.ListOfMapConcepts.Count - 1
                chbMapConcepts.Items.Add(WhatToSaveinpackage.ListOfMapConcepts.Item(i).Concept)
            Next
        End If

        If WhatToSaveinpackage.ListOfMapWaypoints.Count > 0 Then
            For i = 0 To WhatToSaveinpackage.ListOfMapWaypoints.Count - 1
                chbMapWaypoints.Items.Add(WhatToSaveinpackage.ListOfMapWaypoints.Item(i).Name)
            Next
        End If

        If DivertList.Count > 0 Then
            For i = 0 To DivertList.Count - 1
                ' The text joins the source leg value and the airfield name, so a source value of
                ' 3 and airfield Alpha shows as "3 Landing at Alpha".
                chbDiverts.Items.Add(DivertList.Item(i).WhereDidYouComeFrom & " Landing at " & DivertList.Item(i).DivertAirfieldName)
            Next
        End If
    End Sub

    Private Sub chbMapObjects_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chbMapObjects.SelectedIndexChanged
        ' The button is enabled only once a selection exists, so its click handler can use
        ' SelectedIndex as a list position.
        btnDeleteObject.Enabled = True
    End Sub

    Private Sub chbMapConcepts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chbMapConcepts.SelectedIndexChanged
        btnDeleteConcept.Enabled = True
    End Sub

    Private Sub chbMapWaypoints_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chbMapWaypoints.SelectedIndexChanged
        btnDeleteWpt.Enabled = True
    End Sub

    Private Sub btnDeleteObject_Click(sender As Object, e As EventArgs) Handles btnDeleteObject.Click
        btnDeleteObject.Enabled = False
        WhatToSaveinpackage.ListOfMapObjects.RemoveAt(chbMapObjects.SelectedIndex)
        refreshthemapAndData()
    End Sub

    Private Sub btnDeleteConcept_Click(sender As Object, e As EventArgs) Handles btnDeleteConcept.Click
        btnDeleteConcept.Enabled = False
        WhatToSaveinpackage.ListOfMapConcepts.RemoveAt(chbMapConcepts.SelectedIndex)
        refreshthemapAndData()
    End Sub

    Private Sub btnDeleteWpt_Click(sender As Object, e As EventArgs) Handles btnDeleteWpt.Click
        btnDeleteWpt.Enabled = False
        WhatToSaveinpackage.ListOfMapWaypoints.RemoveAt(chbMapWaypoints.SelectedIndex)
        refreshthemapAndData()
    End Sub

    Private Sub refreshthemapAndData()
        ' The main map is redrawn first, then all four boxes are rebuilt from the edited lists.
        frmMainMap.SafelyRefreshMapPbox(True)
        refreshData()
        ' The rebuilt lists have no selection, so no Delete button has anything to remove.
        btnDeleteObject.Enabled = False
        btnDeleteConcept.Enabled = False
        btnDeleteWpt.Enabled = False
        btnDeleteDiverts.Enabled = False
    End Sub

    Private Sub btnDeleteDiverts_Click(sender As Object, e As EventArgs) Handles btnDeleteDiverts.Click
        btnDeleteDiverts.Enabled = False
        ' The leg the divert left from no longer has one, as after Remove Divert From Leg.
        With WhatToSaveinpackage.ThisAircraftFP.LegsList(DivertList(chbDiverts.SelectedIndex).WhereDidYouComeFrom)
            .HasDivert = False
            .OwnsADivertLeg = False
        End With
        ' This entry is removed only after the flags are cleared, because the With block above
        ' reads its WhereDidYouComeFrom to find the leg.
        DivertList.RemoveAt(chbDiverts.SelectedIndex)
        refreshthemapAndData()
    End Sub

    Private Sub chbDiverts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chbDiverts.SelectedIndexChanged
        btnDeleteDiverts.Enabled = True
    End Sub
End Class
