''' <summary>
''' Collects a new aircraft's details, checks them, and passes them to frmMainMap.TakeNewAircraft
''' before calling frmMainMap.SaveAircraftToDisk. On load, the form fills the crew combo box with
''' four CrewinAircraft values and selects the first one, then shows the version label and the notes
''' text. Three converters rewrite their labels on each keystroke. KeyPress handlers on the six
''' numeric boxes drop letter keys, but pasted text is not filtered, so the save routine checks the
''' values again.
''' </summary>
Public Class frmCreateNewAircraft
    Private Sub frmCreateNewAircraft_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim clsGlobals As New clsGlobalDeets

        Dim srtFulltypes As String


        ' The 6.75 density stated here is the same multiplier the gallon converter uses.
        srtFulltypes = "* Must have for Operation and or must have for calculations. Gallons to Pounds maybe inacurate due to converting volume to weight" & vbCrLf &
                "It depends on the density of fuel and temperature." & vbCrLf &
                "This calculator uses 6.75 density @ 60f. Liters to Pounds is volume to weight and may not be accurate" & vbCrLf &
                "**Stop using meters for altitude"

        ' Save passes the list position rather than the item, so this add order fixes which index,
        ' 0 to 3, stands for each crew layout.
        cmbHowManySpots.Items.Add(ClsRequiredClasses.CrewinAircraft.SingleSeat)
        cmbHowManySpots.Items.Add(ClsRequiredClasses.CrewinAircraft.TwoSeat)
        cmbHowManySpots.Items.Add(ClsRequiredClasses.CrewinAircraft.TwoSeatTwoCrew)
        cmbHowManySpots.Items.Add(ClsRequiredClasses.CrewinAircraft.TwoSeatMultiCrew)

        ' Preselecting the first entry means save sends index 0, not -1, when the user never picks
        ' one.
        cmbHowManySpots.SelectedIndex = 0

        lblAircraftV.Text = "Version Of Aircraft " & clsGlobals.Vnum

        lblAst.Text = srtFulltypes

    End Sub

    Private Sub btnSaveAircraft_Click(sender As Object, e As EventArgs) Handles btnSaveAircraft.Click
        Dim intCruiseV As Integer
        Dim intMaxSpeed As Integer
        Dim intCeiling As Integer
        Dim intMaxWeightTO As Integer
        Dim intMaxFuelCap As Integer
        Dim intPPM As Integer
        Dim RotaryWing As Boolean

        ' A ticked box means fixed wing, so RotaryWing is its inverse and an unticked box saves a
        ' rotary-wing aircraft.
        If chbxUntickedAsFixedWing.Checked = True Then

            RotaryWing = False

        Else

            RotaryWing = True

        End If

        ' Or evaluates both sides, and either field being blank stops the save before any numeric
        ' field is read.
        If txbName.Text = "" Or txbNato.Text = "" Then
            MsgBox("At Minimum the Name and Nato are required, you can skip all the other details but you will not get any Time Speed or Fuel Data")
            Exit Sub
        End If

        ' A blank field becomes 0. Otherwise the text is implicitly converted to Integer, so 12.7
        ' becomes 13; text that is not a number is reported first and nothing is saved.
        If Not {txbCruise, txbMaxSpeed, txbCeiling, txbMaxTOWeight, txbMaxFuelCap, txbPPM}.All(Function(Box) Box.Text = "" OrElse IsNumeric(Box.Text)) Then
            MsgBox("Speeds, ceiling, weight, fuel and PPM take numbers only")
            Exit Sub
        End If
        If txbCruise.Text = "" Then
            intCruiseV = 0
        Else : intCruiseV = txbCruise.Text
        End If

        If txbMaxSpeed.Text = "" Then
            intMaxSpeed = 0
        Else : intMaxSpeed = txbMaxSpeed.Text
        End If

        If txbCeiling.Text = "" Then
            intCeiling = 0
        Else : intCeiling = txbCeiling.Text
        End If

        If txbMaxTOWeight.Text = "" Then
            intMaxWeightTO = 0
        Else : intMaxWeightTO = txbMaxTOWeight.Text
        End If

        If txbMaxFuelCap.Text = "" Then
            intMaxFuelCap = 0
        Else : intMaxFuelCap = txbMaxFuelCap.Text
        End If

        If txbPPM.Text = "" Then
            intPPM = 0
        Else : intPPM = txbPPM.Text

        End If


        ' A blank callsign selects the overload without a callsign argument; the crew index is the
        ' last argument in both calls.
        If txbAircraftCallsign.Text = "" Then
            frmMainMap.TakeNewAircraft(RotaryWing, txbName.Text, txbNato.Text, intCruiseV, intMaxSpeed, intCeiling, intMaxWeightTO, intMaxFuelCap, intPPM, cmbHowManySpots.SelectedIndex)
        Else
            frmMainMap.TakeNewAircraft(RotaryWing, txbName.Text, txbNato.Text, intCruiseV, intMaxSpeed, intCeiling, intMaxWeightTO, intMaxFuelCap, intPPM, txbAircraftCallsign.Text, cmbHowManySpots.SelectedIndex)

        End If

        ' This runs only after TakeNewAircraft has been called, and the check box state is passed
        ' straight through as the Boolean.
        If chbIncludeAllAircraft.Checked = True Then
            frmMainMap.SaveAircraftToDisk(True)

        Else : frmMainMap.SaveAircraftToDisk(False)

        End If
    End Sub

    Private Sub txbGaltoP_TextChanged(sender As Object, e As EventArgs) Handles txbGaltoP.TextChanged
        If IsNumeric(txbGaltoP.Text) Then

            ' Gallons become pounds at 6.75 per gallon, so 10 gives "67.5 Lbs". Non-numeric text
            ' leaves the label showing its last value.
            lblGaltoLbs.Text = CStr(CDbl(txbGaltoP.Text) * 6.75) & " Lbs"

        End If
    End Sub


    Private Sub txbKgToP_TextChanged(sender As Object, e As EventArgs) Handles txbKgToP.TextChanged
        If IsNumeric(txbKgToP.Text) Then

            ' Kilograms become pounds at 2.2 each, so 5 gives "11 Lbs".
            Me.lblKgtoLbs.Text = CStr(CDbl(txbKgToP.Text) * 2.2) & " Lbs"

        End If
    End Sub


    Private Sub txbMtoFt_TextChanged(sender As Object, e As EventArgs) Handles txbMtoFt.TextChanged

        If IsNumeric(txbMtoFt.Text) Then

            ' Meters become feet at 3.28 each, so 1000 gives "3280 Ft".
            Me.lblMtstoFt.Text = CStr(CDbl(txbMtoFt.Text) * 3.28) & " Ft"

        End If
    End Sub

    Private Sub txbCruise_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbCruise.KeyPress


        ' Only letters are blocked. Digits, "." and "-" still pass, so "12.5" can be typed, and
        ' Backspace is unaffected.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' Same letter-only filter as the cruise box; symbols and pasted text are left for the save
    ''' check.
    ''' </summary>
    Private Sub txbPPM_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbPPM.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txbMaxSpeed_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbMaxSpeed.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txbCeiling_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbCeiling.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txbMaxTOWeight_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbMaxTOWeight.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txbMaxFuelCap_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txbMaxFuelCap.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

End Class
