' Collects a call sign, name, preferred job, title and tail number, builds an AssignedPilot, and
' passes it to frmMainMap.PilotsCreated. The two save buttons run the same checks, but the disk
' button also passes True as a second argument. Both buttons are disabled on save and re-enabled
' by text edits.
Imports ShotgunPinboard.ClsRequiredClasses

Public Class frmCreatePilot

    Private iscrew As Boolean = False
    ''' <summary>
    ''' Holds only the most recently built pilot; each successful save overwrites it.
    ''' </summary>
    Private Pilot As AssignedPilot

    Private Sub frmCreatePilot_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cbxPreferredJob.Items.Add(DriverJob.Pilot)
        cbxPreferredJob.Items.Add(DriverJob.CoPilot)
        cbxPreferredJob.Items.Add(DriverJob.WZO)
        cbxPreferredJob.Items.Add(DriverJob.RIO)
        cbxPreferredJob.Items.Add(DriverJob.YeahSurePiLOt)
        cbxPreferredJob.Items.Add(DriverJob.TheGuyInTheBack)
        ' Preselects Pilot so the SelectedIndex >= 0 check in both save handlers passes by
        ' default.
        cbxPreferredJob.SelectedIndex = 0
    End Sub

    Private Sub SaveBtn_Click(sender As Object, e As EventArgs) Handles SaveBtn.Click

        ' If any field is empty, or the tail number is not a whole number, the click does nothing
        ' and shows no message.
        If Me.CallTxt.Text <> "" And Me.NmTxt.Text <> "" And Me.cbxPreferredJob.SelectedIndex >= 0 And Me.txbLarpTitle.Text <> "" And Integer.TryParse(Me.txbPreferredTailNum.Text, Nothing) Then
            btnSaveToDisk.Enabled = False
            Me.SaveBtn.Enabled = False
            ' CInt cannot fail here because TryParse already accepted the same text.
            Pilot = New AssignedPilot(CallTxt.Text, NmTxt.Text, cbxPreferredJob.SelectedItem, txbLarpTitle.Text, CInt(txbPreferredTailNum.Text))
            frmMainMap.PilotsCreated(Pilot)
            ' Clearing a non-empty box fires its TextChanged handler, which re-enables both
            ' buttons just disabled above.
            Me.CallTxt.Text = ""
            Me.NmTxt.Text = ""
            ' Title resets to "Lt." rather than empty; the selected job is kept for the next
            ' entry.
            Me.txbLarpTitle.Text = "Lt."
            Me.txbPreferredTailNum.Text = ""
        End If

    End Sub

    Private Sub CancelBtn_Click_1(sender As Object, e As EventArgs) Handles CancelBtn.Click
        Me.Close()
    End Sub

    Private Sub btnSaveToDisk_Click(sender As Object, e As EventArgs) Handles btnSaveToDisk.Click
        If Me.CallTxt.Text <> "" And Me.NmTxt.Text <> "" And Me.cbxPreferredJob.SelectedIndex >= 0 And Me.txbLarpTitle.Text <> "" And Integer.TryParse(Me.txbPreferredTailNum.Text, Nothing) Then
            SaveBtn.Enabled = False
            btnSaveToDisk.Enabled = False
            ' Unlike SaveBtn, title and tail number stay filled, and PilotsCreated runs after the
            ' boxes are cleared.
            Pilot = New AssignedPilot(CallTxt.Text, NmTxt.Text, cbxPreferredJob.SelectedItem, txbLarpTitle.Text, CInt(txbPreferredTailNum.Text))
            Me.CallTxt.Text = ""
            Me.NmTxt.Text = ""
            frmMainMap.PilotsCreated(Pilot, True)
        End If
    End Sub

    ''' <summary>
    ''' Only these three boxes re-enable saving; edits to the title or job do not.
    ''' </summary>
    Private Sub CallTxt_TextChanged(sender As Object, e As EventArgs) Handles CallTxt.TextChanged
        SaveBtn.Enabled = True
        btnSaveToDisk.Enabled = True
    End Sub

    Private Sub NmTxt_TextChanged(sender As Object, e As EventArgs) Handles NmTxt.TextChanged
        SaveBtn.Enabled = True
        btnSaveToDisk.Enabled = True
    End Sub

    Private Sub txbPreferredTailNum_TextChanged(sender As Object, e As EventArgs) Handles txbPreferredTailNum.TextChanged
        SaveBtn.Enabled = True
        btnSaveToDisk.Enabled = True
    End Sub
End Class
