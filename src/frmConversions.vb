''' <summary>
''' Converts a distance among nautical miles, statute miles and kilometres across three text boxes,
''' where each unit's radio button marks its box as the input. Typing a number there rewrites the
''' other two boxes. Nautical miles are the pivot, so the other two units convert to each other
''' through the nautical value. Escape on the form or in any box calls
''' frmMainMap.LeaveEditRulerFormsAndTextBox.
''' </summary>
Public Class frmConversions
    Private Sub ConvertForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub NmRb_CheckedChanged(sender As Object, e As EventArgs) Handles NmRb.CheckedChanged
    End Sub

    Private Sub SmRb_CheckedChanged(sender As Object, e As EventArgs) Handles SmRb.CheckedChanged
    End Sub

    Private Sub KmRb_CheckedChanged(sender As Object, e As EventArgs) Handles KmRb.CheckedChanged
    End Sub

    Private Sub NmTxt_TextChanged(sender As Object, e As EventArgs) Handles NmTxt.TextChanged
        ' A box's handler does nothing unless its own radio is checked, so text written into boxes
        ' whose radios are unchecked is not converted back.
        If NmRb.Checked Then
            ' Non-numeric or empty text leaves the other boxes unchanged.
            If IsNumeric(NmTxt.Text) Then
                SmTxt.Clear()
                KmTxt.Clear()
                ' The text is coerced to a number implicitly; 10 nm gives 11.5078 sm and
                ' 18.5200088896 km.
                SmTxt.Text = NmTxt.Text * 1.15078
                KmTxt.Text = NmTxt.Text * 1.85200088896
            End If
        End If
    End Sub

    Private Sub SmTxt_TextChanged(sender As Object, e As EventArgs) Handles SmTxt.TextChanged
        If SmRb.Checked Then
            If IsNumeric(SmTxt.Text) Then
                NmTxt.Clear()
                KmTxt.Clear()
                NmTxt.Text = SmTxt.Text / 1.15078
                ' Kilometres come from the nautical text just written: 11.5078 sm gives 10 nm,
                ' then 18.5200088896 km.
                KmTxt.Text = NmTxt.Text * 1.85200088896
            End If
        End If
    End Sub

    Private Sub KmTxt_TextChanged(sender As Object, e As EventArgs) Handles KmTxt.TextChanged
        If KmRb.Checked Then
            If IsNumeric(KmTxt.Text) Then
                NmTxt.Clear()
                SmTxt.Clear()
                ' Dividing by the factor that NmTxt_TextChanged multiplies by keeps both
                ' directions inverse.
                NmTxt.Text = KmTxt.Text / 1.85200088896
                SmTxt.Text = NmTxt.Text * 1.15078
            End If
        End If
    End Sub

    Private Sub frmConversions_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar.Equals(ChrW(Keys.Escape)) Then 'Converts the numeric value to a Char and check for Escape key
            frmMainMap.LeaveEditRulerFormsAndTextBox()
        End If
    End Sub

    ''' <summary>
    ''' Each box repeats the form's Escape check so that Escape works whichever box has focus.
    ''' </summary>
    Private Sub NmTxt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NmTxt.KeyPress
        If e.KeyChar.Equals(ChrW(Keys.Escape)) Then 'Converts the numeric value to a Char and check for Escape key
            frmMainMap.LeaveEditRulerFormsAndTextBox()
        End If
    End Sub

    Private Sub SmTxt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SmTxt.KeyPress
        If e.KeyChar.Equals(ChrW(Keys.Escape)) Then 'Converts the numeric value to a Char and check for Escape key
            frmMainMap.LeaveEditRulerFormsAndTextBox()
        End If
    End Sub

    Private Sub KmTxt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles KmTxt.KeyPress
        If e.KeyChar.Equals(ChrW(Keys.Escape)) Then 'Converts the numeric value to a Char and check for Escape key
            frmMainMap.LeaveEditRulerFormsAndTextBox()
        End If
    End Sub
End Class
