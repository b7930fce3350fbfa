''' <summary>
''' Fills the name-and-version label with FullDetails from a new clsGlobalDeets whenever the form
''' appears.
''' </summary>
Public Class FrmAbout
    ''' <summary>
    ''' Runs on each Shown event, so the label text is rebuilt every time the form is displayed.
    ''' </summary>
    Private Sub FrmAbout_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim Deets As New ShotgunPinboard.clsGlobalDeets
        LblNameAndVersion.Text = Deets.FullDetails
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub
End Class
