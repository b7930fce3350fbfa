' Lets the user browse, add and remove the plate images of one airfield taken from
' frmEditAirfields, and hands the edited airfield back to that form when Save is clicked. Each
' plate is stored as a path that starts at the "Saved Packages" folder. PlateFile joins that path
' to the save-files root before the image is loaded into the picture box. ViewPos is the shared
' index of the shown plate: each button moves it, loads that image and drops the plate from the
' list if its image cannot be loaded.
Imports System.ComponentModel
Imports System.IO
Public Class frmAddEditPlates
    ''' <summary>
    ''' Filled on load from frmEditAirfields; every handler reads and edits its AirfieldPlates list.
    ''' </summary>
    Dim Airfield As ClsRequiredClasses.AirFields
    ''' <summary>
    ''' Index into AirfieldPlates of the plate on show; the handlers keep it at 0 or above.
    ''' </summary>
    Dim ViewPos As Integer = 0
    Dim WhichAirfieldPlateEdit As Integer
    ''' <summary>
    ''' Save-files root ending in "\", so a stored plate path can be appended to it directly.
    ''' </summary>
    Dim StartSearchIn As String
    Dim SaveString As String
    Private Sub frmAddEditPlates_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        StartSearchIn = frmMainMap.GetPathToSaveFiles & "\"
        MsgBox("Warning: Plates need to be stored under " & StartSearchIn & "Saved Packages\ in a folder structure of your choosing i.e \Nevada\Plates etc" & vbNewLine & "This is so you can share, The recipient of your Map and or Mission File needs to use the same folder structure for plates")
        ' The airfield and its position in frmEditAirfields' list are read first, and the position
        ' is sent back on save.
        Airfield = frmEditAirfields.GetSelectedAirfield
        WhichAirfieldPlateEdit = frmEditAirfields.WhichAirfieldinList
        If Airfield.AirfieldPlates.Count > 0 Then
            Try
                pbPlateView.Load(PlateFile(Airfield.AirfieldPlates.Item(ViewPos)))
                lblLocation.Text = Airfield.AirfieldPlates.Item(ViewPos)
            Catch ex As Exception
                MsgBox("Could not find image " & Airfield.AirfieldPlates.Item(ViewPos))
                ' A plate whose image fails to load is dropped. If it was the only plate,
                ' Math.Min(0 + 1, 0) makes the label read "0 of 0" rather than "1 of 0".
                Airfield.AirfieldPlates.RemoveAt(ViewPos)
            End Try
            lblOneOf.Text = Math.Min(ViewPos + 1, Airfield.AirfieldPlates.Count) & " of " & Airfield.AirfieldPlates.Count
        Else
            lblOneOf.Text = "0 of 0"
        End If
    End Sub

    Private Sub btnForward_Click(sender As Object, e As EventArgs) Handles btnForward.Click
        If Airfield.AirfieldPlates.Count > 0 Then
            ' Forward wraps around: with 3 plates, ViewPos 2 goes to 0.
            If ViewPos >= (Airfield.AirfieldPlates.Count - 1) Then
                ViewPos = 0
                Try
                    pbPlateView.Load(PlateFile(Airfield.AirfieldPlates.Item(ViewPos)))
                    lblLocation.Text = Airfield.AirfieldPlates.Item(ViewPos)
                Catch ex As Exception
                    MsgBox("Could not find image " & Airfield.AirfieldPlates.Item(ViewPos))
                    Airfield.AirfieldPlates.RemoveAt(ViewPos)
                End Try
            Else
                ViewPos += 1
                Try
                    pbPlateView.Load(PlateFile(Airfield.AirfieldPlates.Item(ViewPos)))
                    lblLocation.Text = Airfield.AirfieldPlates.Item(ViewPos)
                Catch ex As Exception
                    MsgBox("Could not find image " & Airfield.AirfieldPlates.Item(ViewPos))
                    Airfield.AirfieldPlates.RemoveAt(ViewPos)
                End Try
            End If
            lblOneOf.Text = (ViewPos + 1) & " of " & Airfield.AirfieldPlates.Count
        End If
        GC.Collect()
    End Sub

    Private Sub btnback_Click(sender As Object, e As EventArgs) Handles btnback.Click
        If Airfield.AirfieldPlates.Count > 0 Then

            ' Back wraps the other way: from ViewPos 0 it moves to the last plate.
            If ViewPos > 0 Then
                ViewPos -= 1
                Try
                    pbPlateView.Load(PlateFile(Airfield.AirfieldPlates.Item(ViewPos)))
                    lblLocation.Text = Airfield.AirfieldPlates.Item(ViewPos)
                Catch ex As Exception
                    MsgBox("Could not find image " & Airfield.AirfieldPlates.Item(ViewPos))
                    Airfield.AirfieldPlates.RemoveAt(ViewPos)
                End Try
            Else
                ViewPos = Airfield.AirfieldPlates.Count - 1
                Try
                    pbPlateView.Load(PlateFile(Airfield.AirfieldPlates.Item(ViewPos)))
                    lblLocation.Text = Airfield.AirfieldPlates.Item(ViewPos)
                Catch ex As Exception
                    MsgBox("Could not find image " & Airfield.AirfieldPlates.Item(ViewPos))
                    Airfield.AirfieldPlates.RemoveAt(ViewPos)
                    ' The last plate was the one dropped, so the position moves onto the new last.
                    ViewPos = Math.Max(Airfield.AirfieldPlates.Count - 1, 0)
                End Try
            End If
            lblOneOf.Text = Math.Min(ViewPos + 1, Airfield.AirfieldPlates.Count) & " of " & Airfield.AirfieldPlates.Count
        End If
        GC.Collect()
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        ' Removes only while ViewPos still indexes a plate.
        If ViewPos < Airfield.AirfieldPlates.Count Then
            Airfield.AirfieldPlates.RemoveAt(ViewPos)
        End If
        If Not Airfield.AirfieldPlates.Count.Equals(0) Then
            ' Moves to the previous plate after a removal. With 3 plates and ViewPos 2, removing
            ' leaves 2 plates, and ViewPos 1 is the new last one.
            If ViewPos > 0 Then
                ViewPos -= 1
            Else
                ViewPos = 0
            End If
            If Airfield.AirfieldPlates.Count > 0 Then
                Try
                    pbPlateView.Load(PlateFile(Airfield.AirfieldPlates.Item(ViewPos)))
                    lblLocation.Text = Airfield.AirfieldPlates.Item(ViewPos)
                Catch ex As Exception
                    MsgBox("Could not find image " & Airfield.AirfieldPlates.Item(ViewPos))
                    Airfield.AirfieldPlates.RemoveAt(ViewPos)
                End Try
            End If
            lblOneOf.Text = (ViewPos + 1) & " of " & Airfield.AirfieldPlates.Count
        Else
            lblOneOf.Text = "0 of 0"
            ' The list is empty, so the old image is cleared from the picture box.
            pbPlateView.Image = Nothing
            pbPlateView.Refresh()
        End If
        GC.Collect()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim fd As New OpenFileDialog
        fd.Title = "Choose a Plate"
        fd.InitialDirectory = StartSearchIn & "\Saved Packages"
        fd.FileName = ""
        fd.Filter = "Image Files(*.BMP;*.JPG;*.GIF;*.PNG)|*.BMP;*.JPG;*.GIF;*.PNG|All files (*.*)|*.*"
        fd.ShowDialog()
        Dim stemp() As String
        Dim sTempNum As Integer
        Try
            If Not fd.FileName = "" Then
                ' Separators are made "\" so the split works on any system. For example,
                ' ".../Saved Packages/Nevada/a.png" gives the parts "...", "Saved Packages",
                ' "Nevada" and "a.png".
                stemp = Split(fd.FileName.Replace(IO.Path.DirectorySeparatorChar, "\"c), "\", -1)
                ' Keeps the index of the last "Saved Packages" part; if there is none, sTempNum
                ' stays 0 and the whole path is stored.
                For i As Integer = 0 To stemp.Count - 1
                    If stemp(i).Equals("Saved Packages") Then
                        sTempNum = i
                    End If
                Next
                SaveString = ""
                ' Rejoins the parts from "Saved Packages" onwards with "\", with no trailing
                ' separator, e.g. "Saved Packages\Nevada\a.png".
                For i As Integer = sTempNum To stemp.Count - 1
                    If i < stemp.Count - 1 Then
                        SaveString = SaveString & stemp(i) & "\"
                    Else
                        SaveString = SaveString & stemp(i)
                    End If
                Next
                pbPlateView.Refresh()
                ' The image is loaded before the plate is added, so a file that fails to load goes
                ' to the Catch and never enters the list.
                pbPlateView.Load(fd.FileName)
                Airfield.AirfieldPlates.Add(SaveString)
                btnSave.Enabled = True
                ' The new plate is last in the list, so the view moves to it.
                ViewPos = Airfield.AirfieldPlates.Count - 1
                lblOneOf.Text = (ViewPos + 1) & " of " & Airfield.AirfieldPlates.Count
                lblLocation.Text = Airfield.AirfieldPlates.Item(ViewPos)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        GC.Collect()

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Passes the edited airfield and its original list position back to frmEditAirfields.
        frmEditAirfields.IhaveEditedAnAirfield(Airfield, WhichAirfieldPlateEdit)
        lblLocation.Text = "Saved"
    End Sub

    ''' <summary>
    ''' The plate's file. Stored plates keep "\" between folders, which Mono would read as part of
    ''' a file name, so it becomes this system's separator.
    ''' </summary>
    Private Function PlateFile(Plate As String) As String
        Return (StartSearchIn & Plate).Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    Private Sub frmAddEditPlates_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Forces a collection when the form closes, as the image handlers do after each change.
        GC.Collect()
    End Sub
End Class
