' Edits the airfields placed on the main map. On load the form takes the airfield list from
' frmMainMap and fills the airfield combo box. Choosing an airfield fills its runway, radio and
' entry/exit waypoint combo boxes and their text boxes. Every add, edit or delete changes that
' list, passes it back with frmMainMap.UpdateAirfieldsOnMap, then rebuilds the combo boxes, and
' the Retain fields let SaveAirfieldData select the same entries again. A preview box shows the
' selected airfield and its waypoints, drawn into a bitmap by DrawAirfieldNoWaypointChanges, and a
' right-click menu adds a waypoint at the clicked spot converted to map coordinates.
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports ShotgunPinboard.ClsRequiredClasses


''' <summary>
''' Each list here is filled in the order of its collection, so a combo box index is also the index
''' into AirfieldsOnMap or into the selected airfield's AllRunways, AllRadios or EntryAndExitPoints.
''' </summary>
Public Class frmEditAirfields
    ''' <summary>
    ''' Edits change the items of this list in place, and the whole list is passed back to the main
    ''' map after each change.
    ''' </summary>
    Dim AirfieldsOnMap As List(Of AirFields)
    ''' <summary>
    ''' Last selected indexes, with -1 meaning none. They outlive the clearing and refilling of the
    ''' combo boxes, so rePopulateCore and SaveAirfieldData can select the same entries again.
    ''' </summary>
    Dim RetainAirfieldSelectedIndex As Integer = -1
    Dim RetainRunwaySelectedIndex As Integer = -1
    Dim RetainRadioSelectedIndex As Integer = -1
    Dim RetainAirWaypointsSelectedIndex As Integer = -1
    Dim RetainFlightRulesSelectedIndex As Integer = -1
    ''' <summary>
    ''' Airfield index recorded when the plates form is opened; WhichAirfieldinList returns it.
    ''' </summary>
    Dim WhichAirfieldPlateEdit As Integer
    ''' <summary>
    ''' Client position in the preview box of the last right mouse press. A waypoint added from the
    ''' context menu is placed at this point.
    ''' </summary>
    Dim RightMouseDownCord As Point
    'plate draw
    Dim myGraphics As Graphics
    ''' <summary>
    ''' Preview drawing resources. Each waypoint diamond is drawn with OutlinePen first and then
    ''' with RunwayPen, or with SelectedRunwayPen for the selected waypoint.
    ''' </summary>
    Dim RunwayPen = New Pen(Brushes.Black, 2)
    Dim SelectedRunwayPen = New Pen(Brushes.LightGreen, 2)
    Dim MapObjectFont = New Font("Arial", 9)
    Dim FriendlyBrush = Brushes.Black
    Dim OutlinePen = New Pen(Brushes.Black, 3)
    ''' <summary>
    ''' Pixel size of the bitmap that clearEntrypointBmpview creates for the preview.
    ''' </summary>
    Dim FullWidth As Integer = 472
    Dim FullHeight As Integer = 278

    ''' <summary>
    ''' Order matters: the preview gets a blank bitmap before anything draws on it, and the context
    ''' menu is attached so a right click in the preview opens the add-waypoint menu.
    ''' </summary>
    Private Sub frmEditAirfields_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        clearEntrypointBmpview()
        chbCheckPlacement.Checked = False
        EditWaypointpBox.ContextMenuStrip = EditAirfieldRightClickContextMenuStrip

        ' Must be assigned before PopulateFormContent, which reads it. Edits made in this form go
        ' to this list and are pushed to the main map with UpdateAirfieldsOnMap.
        AirfieldsOnMap = frmMainMap.GetAirfieldsOnMap
        myGraphics = EditWaypointpBox.CreateGraphics
        PopulateFormContent()

    End Sub
    ''' <summary>
    ''' Returns the list item itself, not a copy of the fields. An airfield must be selected,
    ''' because with index -1 List.Item throws ArgumentOutOfRangeException.
    ''' </summary>
    Function GetSelectedAirfield() As AirFields
        Return AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex)

    End Function

    ''' <summary>
    ''' Tells the plates form which airfield it edits; btnAddEditPlates_Click sets the value just
    ''' before it opens that form.
    ''' </summary>
    Function WhichAirfieldinList() As Integer
        Return WhichAirfieldPlateEdit


    End Function


    ''' <summary>
    ''' Replaces the preview image with a new white 472 by 278 bitmap, which wipes every earlier
    ''' drawing, so the airfield has to be drawn again after any call.
    ''' </summary>
    Sub clearEntrypointBmpview()
        EditWaypointpBox.Image = New Bitmap(FullWidth, FullHeight, PixelFormat.Format32bppPArgb)
        System.Drawing.Graphics.FromImage(EditWaypointpBox.Image).Clear(Color.White)
        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' Blanks every runway, radio and waypoint field and the preview, then fills the three lists
    ''' again from the selected airfield. Clearing the items also clears their selections, and this
    ''' method restores none of them.
    ''' </summary>
    Private Sub rePopulateDependants()
        cmbRwyList.Items.Clear()
        cmbRadioFreqList.Items.Clear()
        cmbAFWaypointList.Items.Clear()
        cmbRwyList.Text = ""
        cmbRadioFreqList.Text = ""
        cmbAFWaypointList.Text = ""
        txbRunwayBearing.Text = ""
        txbRunwayBearingOtherend.Text = ""
        txbRadioWho.Text = ""
        txbRadioChannel.Text = ""
        TxbRadioFreq.Text = ""
        txbEntryPName.Text = ""
        txbRuleLower.Text = ""

        txbRuleUpper.Text = ""
        txbAwptGPSN.Text = ""
        txbAwptGPSE.Text = ""
        txbAwptGPSS.Text = ""
        txbAwptGPSW.Text = ""
        clearEntrypointBmpview()
        ' With no airfield selected, Item(-1) throws in the first loop and the Catch leaves all
        ' three lists empty.
        Try


            For a = 0 To AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRunways.Count - 1
                cmbRwyList.Items.Add(AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRunways.Item(a).RunwayName)
            Next
            For a = 0 To AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios.Count - 1
                cmbRadioFreqList.Items.Add(AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios(a).WhoAreYou)
            Next
            For a = 0 To AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Count - 1
                cmbAFWaypointList.Items.Add(AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(a).Name)
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the chosen airfield's name, altitude, GPS fields and list counts, then rebuilds the
    ''' dependent lists and redraws the preview.
    ''' </summary>
    Private Sub cmbAirfieldList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAirfieldList.SelectedIndexChanged
        RetainAirfieldSelectedIndex = cmbAirfieldList.SelectedIndex
        cmbAirfieldList.SelectedIndex = RetainAirfieldSelectedIndex
        txbAirfieldName.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AirfieldName
        lblNumWPTS.Text = "Number of Waypoints: " & AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Count
        txbASLAlt.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AltitudeASL
        txbAirfieldGPSN.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).GPSN
        txbAirfieldGPSE.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).GPSE
        txbAirfieldGPSS.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).GPSS
        txbAirfieldGPSW.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).GPSW
        lblNumRWY.Text = "Number of Runways: " & AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRunways.Count
        lblNumStations.Text = "Number of Radio Stations: " & AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios.Count
        lblNumWPTS.Text = "Number of Waypoints: " & AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Count

        ' After the rebuild the waypoint list has no selection, so the redraw below highlights no
        ' waypoint.
        rePopulateDependants()
        EditWaypointpBox.Refresh()
        DrawAirfieldNoWaypointChanges(cmbAirfieldList.SelectedIndex)

    End Sub

    ''' <summary>
    ''' Shows both bearings and the runway side. cmbLCR holds Left, Center and Right in that order
    ''' (see PopulateFormContent), so the stored side value serves directly as the list index.
    ''' </summary>
    Private Sub cmbRwyList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRwyList.SelectedIndexChanged
        RetainRunwaySelectedIndex = cmbRwyList.SelectedIndex
        lblNumRWY.Text = "Number of Runways: " & AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRunways.Count
        txbRunwayBearing.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRunways.Item(cmbRwyList.SelectedIndex).Bearing1
        txbRunwayBearingOtherend.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRunways.Item(cmbRwyList.SelectedIndex).Bearing2
        cmbLCR.SelectedIndex = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRunways.Item(cmbRwyList.SelectedIndex).LeftCenterOrRightR1

    End Sub

    ''' <summary>
    ''' Copies the chosen radio's name, channel and frequency into the edit boxes, taking the radio
    ''' at the same index in AllRadios.
    ''' </summary>
    Private Sub cmbRadioFreqList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRadioFreqList.SelectedIndexChanged
        RetainRadioSelectedIndex = cmbRadioFreqList.SelectedIndex
        txbRadioWho.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios(cmbRadioFreqList.SelectedIndex).WhoAreYou
        txbRadioChannel.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios(cmbRadioFreqList.SelectedIndex).Channel
        TxbRadioFreq.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios(cmbRadioFreqList.SelectedIndex).Frequency
    End Sub

    ''' <summary>
    ''' Loads the chosen waypoint into the edit fields. Setting cmbFlightRules first runs its
    ''' handler, which enables or disables the lower-bound box before the bounds are shown. The
    ''' redraw then draws this waypoint with the highlight pen.
    ''' </summary>
    Private Sub cmbAFWaypointList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAFWaypointList.SelectedIndexChanged
        RetainAirWaypointsSelectedIndex = cmbAFWaypointList.SelectedIndex
        cmbFlightRules.SelectedIndex = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).RulesOfEntry
        txbEntryPName.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).Name
        txbRuleLower.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).LowerBound
        txbRuleUpper.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).HeightRuleUpperAndMain
        txbAwptGPSN.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).LatLongNorth
        txbAwptGPSE.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).LatLongEast
        txbAwptGPSS.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).LatLongSouth
        txbAwptGPSW.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).LatLongWest
        EditWaypointpBox.Refresh()
        DrawAirfieldNoWaypointChanges(cmbAirfieldList.SelectedIndex)

    End Sub

    ''' <summary>
    ''' Index 1 is FlightRules.Between in the order PopulateFormContent adds the rules. SaveWptData
    ''' also writes a lower bound only for this index, so the lower-bound box is enabled just for
    ''' it.
    ''' </summary>
    Private Sub cmbFlightRules_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFlightRules.SelectedIndexChanged
        RetainFlightRulesSelectedIndex = cmbFlightRules.SelectedIndex
        If cmbFlightRules.SelectedIndex.Equals(1) Then
            txbRuleLower.Enabled = True
        Else
            txbRuleLower.Enabled = False
        End If
        btnSaveWptChanges.Enabled = True
    End Sub


    ''' <summary>
    ''' Writes the airfield text boxes into the selected airfield without checking them, passes the
    ''' list to the main map, then rebuilds the lists and selects the same airfield, runway, radio,
    ''' waypoint and rule again.
    ''' </summary>
    Private Sub SaveAirfieldData()
        ' Read before rePopulateCore clears the airfield items, because clearing them resets
        ' SelectedIndex to -1.
        RetainAirfieldSelectedIndex = cmbAirfieldList.SelectedIndex
        If cmbAirfieldList.SelectedIndex >= 0 Then
            AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AirfieldName = txbAirfieldName.Text
            AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AltitudeASL = txbASLAlt.Text
            AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AltitudeASL = txbASLAlt.Text
            AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).GPSN = txbAirfieldGPSN.Text
            AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).GPSE = txbAirfieldGPSE.Text
            AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).GPSS = txbAirfieldGPSS.Text
            AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).GPSW = txbAirfieldGPSW.Text
            frmMainMap.UpdateAirfieldsOnMap(AirfieldsOnMap)
        Else
            ' With no airfield selected nothing is written, but the rebuild and redraw below still
            ' run.
            DropDownListTypingError()
        End If
        ' rePopulateCore selects RetainAirfieldSelectedIndex again when it is not -1. That raises
        ' SelectedIndexChanged, which fills the fields back from the saved object.
        rePopulateCore()
        cmbAirfieldList.SelectedIndex = RetainAirfieldSelectedIndex
        rePopulateDependants()
        ' rePopulateDependants blanks the preview, so the airfield is drawn again after it.
        DrawAirfieldNoWaypointChanges(cmbAirfieldList.SelectedIndex)
        Try

            ' These restores run in order inside the Try. An index past the end of its new list
            ' (kept from another airfield) is not restored. And does not short-circuit, so with no
            ' airfield selected Item(-1) throws here and the rest is skipped.
            If RetainRunwaySelectedIndex > -1 And AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRunways.Count > RetainRunwaySelectedIndex Then
                cmbRwyList.SelectedIndex = RetainRunwaySelectedIndex
            End If
            If RetainRadioSelectedIndex > -1 And AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios.Count > RetainRadioSelectedIndex Then
                cmbRadioFreqList.SelectedIndex = RetainRadioSelectedIndex
            End If
            If RetainAirWaypointsSelectedIndex > -1 And AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Count > RetainAirWaypointsSelectedIndex Then
                cmbAFWaypointList.SelectedIndex = RetainAirWaypointsSelectedIndex
            End If
            ' Only checks that the airfield has waypoints; the retained index always points to one
            ' of the seven fixed rule items.
            If RetainFlightRulesSelectedIndex > -1 And AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Count > 0 Then
                cmbFlightRules.SelectedIndex = RetainFlightRulesSelectedIndex
            End If
            ' Reached only when none of the restores above throws, so on a throw the save button
            ' stays enabled.
            btnAirfieldNameSave.Enabled = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnAirfieldNameSave_Click(sender As Object, e As EventArgs) Handles btnAirfieldNameSave.Click
        SaveAirfieldData()
    End Sub

    ''' <summary>
    ''' Rebuilds the airfield names from AirfieldsOnMap, so a renamed airfield shows its new name,
    ''' and blanks the airfield fields.
    ''' </summary>
    Private Sub rePopulateCore()


        cmbAirfieldList.Items.Clear()
        For a = 0 To AirfieldsOnMap.Count - 1
            cmbAirfieldList.Items.Add(AirfieldsOnMap.Item(a).AirfieldName)
        Next

        txbAirfieldName.Text = ""
        lblNumWPTS.Text = "Number of Waypoints: "
        txbASLAlt.Text = ""
        txbAirfieldGPSN.Text = ""
        txbAirfieldGPSE.Text = ""
        txbAirfieldGPSS.Text = ""
        txbAirfieldGPSW.Text = ""
        ' Selecting again raises cmbAirfieldList_SelectedIndexChanged, which fills the fields just
        ' blanked and rebuilds the runway, radio and waypoint lists. With no retained index
        ' everything stays blank.
        If RetainAirfieldSelectedIndex > -1 Then cmbAirfieldList.SelectedItem = RetainAirfieldSelectedIndex : cmbAirfieldList.SelectedIndex = RetainAirfieldSelectedIndex
    End Sub

    Sub DropDownListTypingError()
        MsgBox("Could not save. The drop down list will not search or match typed in names. You need to select them from the list")
    End Sub

    Sub NothingToSave()
        MsgBox("Could not save. No Data")
    End Sub

    ''' <summary>
    ''' Adds a runway to the selected airfield from the two bearing boxes and the side chosen in
    ''' cmbLCR. Both bearings have to pass IsNumeric before anything is added.
    ''' </summary>
    Private Sub btnNewRunway_Click(sender As Object, e As EventArgs) Handles btnNewRunway.Click
        If cmbAirfieldList.SelectedIndex >= 0 Then
            If IsNumeric(txbRunwayBearing.Text) And IsNumeric(txbRunwayBearingOtherend.Text) Then
                If cmbLCR.SelectedIndex <> -1 Then
                    ' Empty or non-numeric bearing text adds nothing and is reported. Decimal text
                    ' is rounded, to even on .5.
                    AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRunways.Add(New Runway(CInt(txbRunwayBearing.Text), CInt(txbRunwayBearingOtherend.Text), cmbLCR.SelectedIndex))

                Else
                    ' With no side chosen (index -1), Center is used.
                    AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRunways.Add(New Runway(CInt(txbRunwayBearing.Text), CInt(txbRunwayBearingOtherend.Text), RunwayOrientation.Center))
                End If
                frmMainMap.UpdateAirfieldsOnMap(AirfieldsOnMap)
                cmbRwyList.Text = ""
                ' The airfield is still selected, so RetainAirfieldSelectedIndex holds it and
                ' rePopulateCore selects it again. That rebuilds the runway list, with the new
                ' runway at the end.
                rePopulateCore()

            Else NothingToSave()
            End If

        Else
            DropDownListTypingError()
        End If
    End Sub

    ''' <summary>
    ''' Adds a radio only when name, channel and frequency are all non-empty. The channel is stored
    ''' in upper case, so "ch1" becomes "CH1", and the new entry is listed last after the rebuild.
    ''' </summary>
    Private Sub btnAddFreq_Click(sender As Object, e As EventArgs) Handles btnAddFreq.Click
        If cmbAirfieldList.SelectedIndex >= 0 Then
            If txbRadioWho.Text <> "" And txbRadioChannel.Text <> "" And TxbRadioFreq.Text <> "" Then
                AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios.Add(New RadioChannels(txbRadioWho.Text, txbRadioChannel.Text.ToUpper, TxbRadioFreq.Text))
                frmMainMap.UpdateAirfieldsOnMap(AirfieldsOnMap)
                rePopulateCore()
            Else NothingToSave()
            End If
        Else
            DropDownListTypingError()
        End If

    End Sub

    ''' <summary>
    ''' Fills the fixed choice lists and the airfield names at load. The item order matters: stored
    ''' runway sides and waypoint RulesOfEntry values are used as indexes into cmbLCR and
    ''' cmbFlightRules, and elsewhere index 1 of cmbFlightRules is treated as Between.
    ''' </summary>
    Private Sub PopulateFormContent()

        cmbAirfieldList.Items.Clear()
        cmbRwyList.Items.Clear()
        cmbRadioFreqList.Items.Clear()
        cmbAFWaypointList.Items.Clear()
        cmbLCR.Items.Clear()
        cmbFlightRules.Items.Clear()

        cmbLCR.Items.Add(RunwayOrientation.Left)
        cmbLCR.Items.Add(RunwayOrientation.Center)
        cmbLCR.Items.Add(RunwayOrientation.Right)

        cmbFlightRules.Items.Add(FlightRules.Below)
        cmbFlightRules.Items.Add(FlightRules.Between)
        cmbFlightRules.Items.Add(FlightRules.Above)
        cmbFlightRules.Items.Add(FlightRules.NotBelow)
        cmbFlightRules.Items.Add(FlightRules.NotAbove)
        cmbFlightRules.Items.Add(FlightRules.At)
        cmbFlightRules.Items.Add(FlightRules.NotSetYet)

        For a = 0 To AirfieldsOnMap.Count - 1
            cmbAirfieldList.Items.Add(AirfieldsOnMap.Item(a).AirfieldName)
        Next
        Select Case cmbAirfieldList.SelectedIndex
            Case -1
                ' The message appears only when there are no airfields at all. When airfields
                ' exist, frmEditAirfields_Shown selects the first one.
                If AirfieldsOnMap.Count.Equals(0) Then MsgBox("No Airfields exist")
            Case Else
                cmbAirfieldList.SelectedIndex = 0
                txbAirfieldName.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AirfieldName
                lblNumWPTS.Text = "Number of Waypoints: " & AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Count
                txbASLAlt.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AltitudeASL
                txbAirfieldGPSN.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).GPSN
                txbAirfieldGPSE.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).GPSE
                txbAirfieldGPSS.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).GPSS
                txbAirfieldGPSW.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).GPSW
                If AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios.Count > 0 Then
                    For a = 0 To AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios.Count - 1
                        If Not IsNothing(AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios(a)) Then
                            cmbRadioFreqList.Items.Add(AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios(a).WhoAreYou)
                        End If
                    Next
                    If cmbRadioFreqList.SelectedIndex >= 0 Then
                        cmbRadioFreqList.SelectedIndex = RetainRadioSelectedIndex 'possibly 0
                        txbRadioWho.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios(cmbRadioFreqList.SelectedIndex).WhoAreYou
                        txbRadioChannel.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios(cmbRadioFreqList.SelectedIndex).Channel
                        TxbRadioFreq.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios(cmbRadioFreqList.SelectedIndex).Frequency
                    End If
                End If
                If cmbAirfieldList.SelectedIndex >= 0 Then
                    If AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRunways.Count > 0 Then
                        For a = 0 To AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRunways.Count - 1
                            cmbRwyList.Items.Add(AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRunways.Item(a).RunwayName)
                        Next
                    End If
                End If
                If AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Count > 0 Then
                    For a = 0 To AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Count - 1
                        cmbAFWaypointList.Items.Add(AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(a).Name)
                    Next
                    txbEntryPName.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Item(cmbAFWaypointList.SelectedIndex).Name

                    cmbFlightRules.SelectedIndex = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Item(cmbAFWaypointList.SelectedIndex).RulesOfEntry
                    txbRuleLower.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Item(cmbAFWaypointList.SelectedIndex).LowerBound
                    txbRuleUpper.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Item(cmbAFWaypointList.SelectedIndex).HeightRuleUpperAndMain
                    txbAwptGPSN.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Item(cmbAFWaypointList.SelectedIndex).LatLongNorth
                    txbAwptGPSE.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Item(cmbAFWaypointList.SelectedIndex).LatLongEast
                    txbAwptGPSS.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Item(cmbAFWaypointList.SelectedIndex).LatLongSouth
                    txbAwptGPSW.Text = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Item(cmbAFWaypointList.SelectedIndex).LatLongWest
                End If
        End Select

    End Sub


    Private Sub btnSaveWptChanges_Click(sender As Object, e As EventArgs) Handles btnSaveWptChanges.Click
        SaveWptData()
    End Sub

    ''' <summary>
    ''' Writes the waypoint edit fields into the selected waypoint of the selected airfield.
    ''' RulesOfEntry takes the rule list index.
    ''' </summary>
    Private Sub SaveWptData()


        If cmbAirfieldList.SelectedIndex >= 0 Then
            If cmbAFWaypointList.SelectedIndex >= 0 Then
                AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).Name = txbEntryPName.Text
                AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).RulesOfEntry = cmbFlightRules.SelectedIndex
                ' LowerBound is written only for Between (index 1). For any other rule the
                ' waypoint keeps the lower bound it already had.
                If cmbFlightRules.SelectedIndex.Equals(1) Then
                    AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).LowerBound = txbRuleLower.Text
                    AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).HeightRuleUpperAndMain = txbRuleUpper.Text
                Else
                    AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).HeightRuleUpperAndMain = txbRuleUpper.Text
                End If
                AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).LatLongNorth = txbAwptGPSN.Text
                AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).LatLongEast = txbAwptGPSE.Text
                AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).LatLongSouth = txbAwptGPSS.Text
                AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints(cmbAFWaypointList.SelectedIndex).LatLongWest = txbAwptGPSW.Text
                frmMainMap.UpdateAirfieldsOnMap(AirfieldsOnMap)
                ' Selecting the airfield again rebuilds the waypoint list with no selection, so
                ' the waypoint fields are blank after a save.
                rePopulateCore()
            Else : MsgBox("No Waypoints to save to")
            End If
        Else
            DropDownListTypingError()
        End If
        ' Runs on every path, so the button is disabled even when nothing was saved. Editing any
        ' waypoint field enables it again.
        btnSaveWptChanges.Enabled = False

    End Sub

    ''' <summary>
    ''' Replaces the selected radio with a new RadioChannels object, upper-casing the channel as
    ''' adding does. Without both selections nothing happens and no message appears, and empty
    ''' fields are not checked here.
    ''' </summary>
    Private Sub btnSaveRadioEdit_Click(sender As Object, e As EventArgs) Handles btnSaveRadioEdit.Click
        If cmbAirfieldList.SelectedIndex >= 0 And cmbRadioFreqList.SelectedIndex >= 0 Then
            AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios(cmbRadioFreqList.SelectedIndex) = New RadioChannels(txbRadioWho.Text, txbRadioChannel.Text.ToUpper, TxbRadioFreq.Text)
            frmMainMap.UpdateAirfieldsOnMap(AirfieldsOnMap)
            rePopulateCore()
        End If
    End Sub

    Private Sub txbRadioChannel_TextChanged(sender As Object, e As EventArgs) Handles txbRadioChannel.TextChanged

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub TxbRadioFreq_TextChanged(sender As Object, e As EventArgs) Handles TxbRadioFreq.TextChanged

    End Sub

    Private Sub txbRadioWho_TextChanged(sender As Object, e As EventArgs) Handles txbRadioWho.TextChanged

    End Sub

    ''' <summary>
    ''' Replaces the selected runway with a new Runway object at the same index, so its place in
    ''' AllRunways and in the runway list stays the same.
    ''' </summary>
    Private Sub btnSaveRunwayEdit_Click(sender As Object, e As EventArgs) Handles btnSaveRunwayEdit.Click
        If cmbAirfieldList.SelectedIndex >= 0 And cmbRwyList.SelectedIndex >= 0 Then
            ' Empty or non-numeric bearing text saves nothing and is reported, as when adding. The
            ' selected side index is stored as it is.
            If IsNumeric(txbRunwayBearing.Text) And IsNumeric(txbRunwayBearingOtherend.Text) Then
                AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRunways(cmbRwyList.SelectedIndex) = New Runway(CInt(txbRunwayBearing.Text), CInt(txbRunwayBearingOtherend.Text), cmbLCR.SelectedIndex)
                frmMainMap.UpdateAirfieldsOnMap(AirfieldsOnMap)
                cmbRwyList.Text = ""
                rePopulateCore()
            Else NothingToSave()
            End If
        Else
            DropDownListTypingError()
        End If
    End Sub

    Private Sub MismatchCantSaveorDelete()
        MsgBox("There is a mismatch between the selected Airfield and the data being entered, Please re select from the drop down boxes and try again")

    End Sub

    ''' <summary>
    ''' Removing shifts the later runways down by one: deleting index 1 of three moves the third
    ''' runway to index 1. The rebuild makes the combo box indexes match AllRunways again.
    ''' </summary>
    Private Sub btnDeleteSelectedRunway_Click(sender As Object, e As EventArgs) Handles btnDeleteSelectedRunway.Click
        If cmbAirfieldList.SelectedIndex >= 0 And cmbRwyList.SelectedIndex >= 0 Then
            AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRunways.RemoveAt(cmbRwyList.SelectedIndex)
            frmMainMap.UpdateAirfieldsOnMap(AirfieldsOnMap)
            rePopulateCore()
        Else
            MismatchCantSaveorDelete()
        End If
    End Sub

    ''' <summary>
    ''' Same as the runway delete: the later radios move down one index and the lists are rebuilt to
    ''' match.
    ''' </summary>
    Private Sub btnDeleteSelectedFrequency_Click(sender As Object, e As EventArgs) Handles btnDeleteSelectedFrequency.Click
        If cmbAirfieldList.SelectedIndex >= 0 And cmbRadioFreqList.SelectedIndex >= 0 Then
            AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).AllRadios.RemoveAt(cmbRadioFreqList.SelectedIndex)
            frmMainMap.UpdateAirfieldsOnMap(AirfieldsOnMap)
            rePopulateCore()
        Else
            MismatchCantSaveorDelete()
        End If
    End Sub

    'airfield setup MAIN: names and GPS and ASL
    Private Sub txbAirfieldName_TextChanged(sender As Object, e As EventArgs) Handles txbAirfieldName.TextChanged
        ' Any change to an airfield field enables the airfield save button. Filling the boxes from
        ' code also raises TextChanged, so choosing an airfield enables it too.
        btnAirfieldNameSave.Enabled = True
    End Sub
    ''' <summary>
    ''' Enter (character 13) in any airfield field saves at once, the same as the save button.
    ''' </summary>
    Private Sub txbAirfieldName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbAirfieldName.KeyPress
        If e.KeyChar = Chr(13) Then SaveAirfieldData()

    End Sub
    Private Sub txbASLAlt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbASLAlt.KeyPress
        If e.KeyChar = Chr(13) Then SaveAirfieldData()

    End Sub

    Private Sub txbASLAlt_TextChanged(sender As Object, e As EventArgs) Handles txbASLAlt.TextChanged
        btnAirfieldNameSave.Enabled = True
    End Sub

    Private Sub txbAirfieldGPSN_TextChanged(sender As Object, e As EventArgs) Handles txbAirfieldGPSN.TextChanged
        btnAirfieldNameSave.Enabled = True
    End Sub

    Private Sub txbAirfieldGPSN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbAirfieldGPSN.KeyPress
        If e.KeyChar = Chr(13) Then SaveAirfieldData()

    End Sub

    Private Sub txbAirfieldGPSE_TextChanged(sender As Object, e As EventArgs) Handles txbAirfieldGPSE.TextChanged
        btnAirfieldNameSave.Enabled = True
    End Sub

    Private Sub txbAirfieldGPSE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbAirfieldGPSE.KeyPress
        If e.KeyChar = Chr(13) Then SaveAirfieldData()
    End Sub

    Private Sub txbAirfieldGPSS_TextChanged(sender As Object, e As EventArgs) Handles txbAirfieldGPSS.TextChanged
        btnAirfieldNameSave.Enabled = True
    End Sub

    Private Sub txbAirfieldGPSS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbAirfieldGPSS.KeyPress
        If e.KeyChar = Chr(13) Then SaveAirfieldData()

    End Sub

    Private Sub txbAirfieldGPSW_TextChanged(sender As Object, e As EventArgs) Handles txbAirfieldGPSW.TextChanged
        btnAirfieldNameSave.Enabled = True
    End Sub

    Private Sub txbAirfieldGPSW_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbAirfieldGPSW.KeyPress
        If e.KeyChar = Chr(13) Then SaveAirfieldData()

    End Sub

    'AF waypoints
    Private Sub txbEntryPName_TextChanged(sender As Object, e As EventArgs) Handles txbEntryPName.TextChanged
        ' The waypoint fields work the same way: any change enables the waypoint save button, and
        ' Enter calls SaveWptData.
        btnSaveWptChanges.Enabled = True
    End Sub
    Private Sub txbEntryPName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbEntryPName.KeyPress
        If e.KeyChar = Chr(13) Then SaveWptData()
    End Sub

    Private Sub txbRuleLower_TextChanged(sender As Object, e As EventArgs) Handles txbRuleLower.TextChanged
        btnSaveWptChanges.Enabled = True
    End Sub
    Private Sub txbRuleLower_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbRuleLower.KeyPress
        If e.KeyChar = Chr(13) Then SaveWptData()
    End Sub

    Private Sub txbRuleUpper_TextChanged(sender As Object, e As EventArgs) Handles txbRuleUpper.TextChanged
        btnSaveWptChanges.Enabled = True
    End Sub
    Private Sub txbRuleUpper_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbRuleUpper.KeyPress
        If e.KeyChar = Chr(13) Then SaveWptData()

    End Sub

    Private Sub txbAwptGPSN_TextChanged(sender As Object, e As EventArgs) Handles txbAwptGPSN.TextChanged
        btnSaveWptChanges.Enabled = True
    End Sub
    Private Sub txbAwptGPSN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbAwptGPSN.KeyPress
        If e.KeyChar = Chr(13) Then
            SaveWptData()
        End If
    End Sub

    Private Sub txbAwptGPSE_TextChanged(sender As Object, e As EventArgs) Handles txbAwptGPSE.TextChanged
        btnSaveWptChanges.Enabled = True
    End Sub
    Private Sub txbAwptGPSE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbAwptGPSE.KeyPress
        If e.KeyChar = Chr(13) Then SaveWptData()
    End Sub

    Private Sub txbAwptGPSS_TextChanged(sender As Object, e As EventArgs) Handles txbAwptGPSS.TextChanged
        btnSaveWptChanges.Enabled = True
    End Sub
    Private Sub txbAwptGPSS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbAwptGPSS.KeyPress
        If e.KeyChar = Chr(13) Then SaveWptData()
    End Sub

    Private Sub txbAwptGPSW_TextChanged(sender As Object, e As EventArgs) Handles txbAwptGPSW.TextChanged
        btnSaveWptChanges.Enabled = True
    End Sub
    Private Sub txbAwptGPSW_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbAwptGPSW.KeyPress
        If e.KeyChar = Chr(13) Then SaveWptData()

    End Sub

    ''' <summary>
    ''' Records the airfield index before showing the plates form. That form can read the index
    ''' through WhichAirfieldinList and hand back an edited airfield through IhaveEditedAnAirfield.
    ''' </summary>
    Private Sub btnAddEditPlates_Click(sender As Object, e As EventArgs) Handles btnAddEditPlates.Click
        If Not cmbAirfieldList.SelectedIndex.Equals(-1) Then
            WhichAirfieldPlateEdit = (cmbAirfieldList.SelectedIndex)

            frmAddEditPlates.Show()
            frmAddEditPlates.BringToFront()

        Else
            If AirfieldsOnMap.Count.Equals(0) Then MsgBox("No Airfields exist")
        End If


    End Sub
    ''' <summary>
    ''' Puts the edited object at index whichone and passes the list to the main map. The combo
    ''' boxes here are not rebuilt, so a changed name appears only after the next rebuild.
    ''' </summary>
    Sub IhaveEditedAnAirfield(edited As AirFields, whichone As Integer)
        AirfieldsOnMap.Item(whichone) = edited
        frmMainMap.UpdateAirfieldsOnMap(AirfieldsOnMap)


    End Sub

    Private Sub btnDeletAirWpt_Click(sender As Object, e As EventArgs) Handles btnDeletAirWpt.Click
        ' Needs both an airfield and a waypoint selected, as the other deletes do.
        If cmbAirfieldList.SelectedIndex >= 0 And cmbAFWaypointList.SelectedIndex >= 0 Then
            ' The later waypoints shift down one index. Rebuilding the lists and the preview keeps
            ' the combo box indexes and the diamonds matched to EntryAndExitPoints.
            AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.RemoveAt(cmbAFWaypointList.SelectedIndex)
            frmMainMap.UpdateAirfieldsOnMap(AirfieldsOnMap)
            rePopulateCore()
            rePopulateDependants()
            DrawAirfieldNoWaypointChanges(cmbAirfieldList.SelectedIndex)
        Else
            MismatchCantSaveorDelete()
        End If


    End Sub

    ''' <summary>
    ''' Runs after Load, once the form is visible. It selects the first airfield and draws it on the
    ''' bitmap that Load prepared.
    ''' </summary>
    Private Sub frmEditAirfields_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If AirfieldsOnMap.Count > 0 Then
            cmbAirfieldList.SelectedIndex = 0
            DrawAirfieldNoWaypointChanges(cmbAirfieldList.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Turns the right-click point into map coordinates. The preview centre stands for the
    ''' airfield's map location, so the click's offset from the centre is added to that location.
    ''' For a 472 by 278 box the middle is (236,139). A click at (200,150) with the airfield at
    ''' (1000,500) gives (964,511).
    ''' </summary>
    Private Sub AddAirfieldWaypointToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddAirfieldWaypointToolStripMenuItem.Click
        If cmbAirfieldList.SelectedIndex > -1 Then
            ' Width / 2 is a Double that is rounded when stored in the Integer field, to even on
            ' .5: a width of 473 gives 236.5, which becomes 236.
            Dim middle As Point = New Point((EditWaypointpBox.Width / 2), (EditWaypointpBox.Height / 2))
            Dim dblclick As Point = RightMouseDownCord
            Dim AFPoint As Point = AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).ThisMapItemLocation 'get the airfield's XY coordinates on the pinboard
            Dim xcalc As Integer = 0
            Dim ycalc As Integer = 0

            ' Both branches give AFPoint.X + (dblclick.X - middle.X); splitting them only keeps
            ' each subtraction non-negative. The Y branches below work the same way.
            If middle.X > dblclick.X Then
                xcalc = middle.X - dblclick.X
                xcalc = AFPoint.X - xcalc
            Else
                xcalc = dblclick.X - middle.X
                xcalc = AFPoint.X + xcalc
            End If
            If middle.Y > dblclick.Y Then
                ycalc = middle.Y - dblclick.Y
                ycalc = AFPoint.Y - ycalc
            Else
                ycalc = dblclick.Y - middle.Y
                ycalc = AFPoint.Y + ycalc
            End If
            dblclick = New Point(xcalc, ycalc) 'THATS THE LOCATION for 'dblclick'!

            ' The waypoint is added at the end, so after the rebuild it is the last item in the
            ' waypoint list.
            AirfieldsOnMap.Item(cmbAirfieldList.SelectedIndex).EntryAndExitPoints.Add((New AirFieldWaypoint(dblclick, cmbAirfieldList.SelectedIndex)))
            frmMainMap.UpdateAirfieldsOnMap(AirfieldsOnMap)
            rePopulateCore()
            rePopulateDependants()
            DrawAirfieldNoWaypointChanges(cmbAirfieldList.SelectedIndex)


        End If

    End Sub

    ''' <summary>
    ''' Draws the airfield at index into the preview's image, centred in the box at map scale as
    ''' DrawAirfieldsOnMap draws it, with the waypoint selected in cmbAFWaypointList highlighted.
    ''' </summary>
    Sub DrawAirfieldNoWaypointChanges(index As Integer)
        ' Index -1, meaning no airfield is selected, draws nothing.
        If index < 0 Then Exit Sub
        Dim Airfield As AirFields = AirfieldsOnMap.Item(index)
        Dim middle As Point = New Point((EditWaypointpBox.Width / 2), (EditWaypointpBox.Height / 2))
        ' Offset moves map coordinates into the preview. With middle (236,139) and the airfield at
        ' (1000,500), Offset is (-764,-361), so a waypoint at (964,511) lands at (200,150), the
        ' spot right-clicked to add it.
        Dim Offset As Point = New Point(middle.X - Airfield.ThisMapItemLocation.X, middle.Y - Airfield.ThisMapItemLocation.Y)
        Dim MyPoint As Point
        ' Draws over the current bitmap without clearing it, so old drawings go only if the caller
        ' replaced the bitmap first. The Using block disposes the Graphics.
        Using G As Graphics = Graphics.FromImage(EditWaypointpBox.Image)
            ' The airfield itself is a 20 by 2 bar that starts 5 pixels left of the centre, with
            ' its detail text above and to the right.
            G.DrawRectangle(RunwayPen, New Rectangle(middle.X - 5, middle.Y - 3, 20, 2))
            G.DrawString(Airfield.DetailString, MapObjectFont, FriendlyBrush, New Point(middle.X + 20, middle.Y - 30))
            For T = 0 To Airfield.EntryAndExitPoints.Count - 1
                MyPoint = Airfield.EntryAndExitPoints(T).MyPoint
                MyPoint.Offset(Offset)
                Dim Diamond() As Point = {New Point(MyPoint.X, MyPoint.Y - 5), New Point(MyPoint.X + 5, MyPoint.Y), New Point(MyPoint.X, MyPoint.Y + 5), New Point(MyPoint.X - 5, MyPoint.Y)}
                ' Each diamond is drawn twice: first a 3-pixel black outline, then a 2-pixel pen
                ' on top, light green for the waypoint selected in cmbAFWaypointList.
                G.DrawPolygon(OutlinePen, Diamond)
                G.DrawPolygon(If(T = cmbAFWaypointList.SelectedIndex, SelectedRunwayPen, RunwayPen), Diamond)
                ' Labels start 10 pixels right of the diamond centre: the map details first, then
                ' the name 10 pixels lower.
                MyPoint.X = MyPoint.X + 10
                G.DrawString(Airfield.EntryAndExitPoints(T).WaypointDetailsOnMap, MapObjectFont, FriendlyBrush, MyPoint)
                MyPoint.Y = MyPoint.Y + 10
                G.DrawString(Airfield.EntryAndExitPoints(T).Name, MapObjectFont, FriendlyBrush, MyPoint)
            Next
        End Using
        ' Marks the box for repainting so it shows the updated bitmap.
        EditWaypointpBox.Invalidate()
    End Sub

    Private Sub EditWaypointpBox_MouseDown(sender As Object, e As MouseEventArgs) Handles EditWaypointpBox.MouseDown
        If e.Button.Equals(MouseButtons.Right) Then
            ' PointToClient converts the screen cursor position into preview coordinates, the same
            ' space as the middle point used when a waypoint is added.
            RightMouseDownCord = EditWaypointpBox.PointToClient(Control.MousePosition)
        End If
    End Sub

    Private Sub frmEditAirfields_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Closing saves nothing. Field edits not yet saved with a button or Enter are not written
        ' to the airfield list.
        frmMainMap.LockMapZoom(False)
    End Sub
End Class
