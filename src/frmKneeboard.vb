''' <summary>
''' Pages through image file names from frmMainMap.ViewKneeboard, wrapping around at both ends.
''' </summary>
Public Class frmKneeboard
    Private Airfield As List(Of String)
    Private ViewPos As Integer = 0
    Private StartSearchIn As String


    Private Sub frmKneeboard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Names in Airfield are relative to the save-files folder; the backslash joins them to it.
        StartSearchIn = frmMainMap.GetPathToSaveFiles & "\"
        Airfield = frmMainMap.ViewKneeboard()
        If Airfield.Count > 0 Then
            Try
                pbKneeboard.Load(PlateFile(Airfield(ViewPos)))
            Catch
                MsgBox("Could not find image " & Airfield(ViewPos) & " File moved or was not saved under the Saved Packages Folder")
                ' An image that fails to load is dropped from the list. Nothing is shown, so the
                ' count reads 0 and Next shows the entry that moved up into the first place.
                Airfield.RemoveAt(ViewPos)
                ViewPos = -1
            End Try
            ' Shown 1-based: ViewPos 0 with three images reads "1 of 3".
            lblNumOfNum.Text = ViewPos + 1 & " of " & Airfield.Count
        Else
            lblNumOfNum.Text = "0 of 0"


        End If
        ' Font scaling moves the controls after SizeChanged first placed them, so they are placed again.
        frmKneeboard_SizeChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub frmKneeboard_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        lblNumOfNum.Location = New System.Drawing.Point(CInt(Me.Width / 2 - 20), 11)
        pbKneeboard.Location = New System.Drawing.Point(12, 40)

        ' Offsets are taken from the outer window size, which includes the border and caption.
        pbKneeboard.Width = Me.Width - 42
        pbKneeboard.Height = Me.Height - 91

        btnNext.Location = New System.Drawing.Point(Me.Width - 105, 11)
        ' Setting Width or Height raises SizeChanged again, so the layout reruns at the clamped
        ' size.
        If Me.Width < 395 Then

            Me.Width = 395
        End If
        If Me.Height < 483 Then

            Me.Height = 483
        End If
    End Sub


    Private Sub btnPrev_Click(sender As Object, e As EventArgs) Handles btnPrev.Click
        If Airfield.Count > 0 Then
            If ViewPos > 0 Then
                ViewPos -= 1
                Try

                    pbKneeboard.Load(PlateFile(Airfield(ViewPos)))
                Catch
                    MsgBox("Could not find image " & Airfield(ViewPos) & " File moved or was not saved under the Saved Packages Folder")
                    Airfield.RemoveAt(ViewPos)
                End Try

            Else
                ViewPos = Airfield.Count - 1
                Try

                    pbKneeboard.Load(PlateFile(Airfield(ViewPos)))
                Catch
                    MsgBox("Could not find image " & Airfield(ViewPos) & " File moved or was not saved under the Saved Packages Folder")
                    Airfield.RemoveAt(ViewPos)
                    ' Back to the first place, where it was before wrapping.
                    ViewPos = 0
                End Try

            End If
            lblNumOfNum.Text = ViewPos + 1 & " of " & Airfield.Count
        End If
        ' Forces a collection so images replaced by Load are released without waiting for an
        ' automatic one.
        GC.Collect()
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        If Airfield.Count > 0 Then
            If ViewPos < Airfield.Count - 1 Then
                ViewPos += 1
                Try
                    pbKneeboard.Load(PlateFile(Airfield(ViewPos)))
                Catch
                    MsgBox("Could not find image " & Airfield(ViewPos) & " File moved or was not saved under the Saved Packages Folder")
                    Airfield.RemoveAt(ViewPos)
                    ' The image before it is still the one shown; the next Next shows the entry
                    ' that moved up into its place.
                    ViewPos -= 1
                End Try

            Else
                ViewPos = 0
                Try

                    pbKneeboard.Load(PlateFile(Airfield(ViewPos)))
                Catch
                    MsgBox("Could not find image " & Airfield(ViewPos) & " File moved or was not saved under the Saved Packages Folder")
                    Airfield.RemoveAt(ViewPos)
                End Try

            End If
            lblNumOfNum.Text = ViewPos + 1 & " of " & Airfield.Count

        End If
        GC.Collect()
    End Sub

    ''' <summary>
    ''' The plate's file. Stored plates keep "\" between folders, which Mono would read as part of
    ''' a file name, so it becomes this system's separator.
    ''' </summary>
    Private Function PlateFile(Plate As String) As String
        Return (StartSearchIn & Plate).Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    Private Sub frmKneeboard_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        GC.Collect()
    End Sub
End Class
