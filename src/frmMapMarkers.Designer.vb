<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMapMarkers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.chbMapConcepts = New System.Windows.Forms.ComboBox()
        Me.chbMapWaypoints = New System.Windows.Forms.ComboBox()
        Me.btnDeleteObject = New System.Windows.Forms.Button()
        Me.btnDeleteConcept = New System.Windows.Forms.Button()
        Me.chbMapObjects = New System.Windows.Forms.ComboBox()
        Me.btnDeleteWpt = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chbDiverts = New System.Windows.Forms.ComboBox()
        Me.btnDeleteDiverts = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chbMapConcepts
        '
        Me.chbMapConcepts.FormattingEnabled = True
        Me.chbMapConcepts.Location = New System.Drawing.Point(78, 40)
        Me.chbMapConcepts.Name = "chbMapConcepts"
        Me.chbMapConcepts.Size = New System.Drawing.Size(314, 21)
        Me.chbMapConcepts.TabIndex = 0
        '
        'chbMapWaypoints
        '
        Me.chbMapWaypoints.FormattingEnabled = True
        Me.chbMapWaypoints.Location = New System.Drawing.Point(78, 67)
        Me.chbMapWaypoints.Name = "chbMapWaypoints"
        Me.chbMapWaypoints.Size = New System.Drawing.Size(314, 21)
        Me.chbMapWaypoints.TabIndex = 1
        '
        'btnDeleteObject
        '
        Me.btnDeleteObject.Enabled = False
        Me.btnDeleteObject.Location = New System.Drawing.Point(398, 10)
        Me.btnDeleteObject.Name = "btnDeleteObject"
        Me.btnDeleteObject.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteObject.TabIndex = 2
        Me.btnDeleteObject.Text = "Delete"
        Me.btnDeleteObject.UseVisualStyleBackColor = True
        '
        'btnDeleteConcept
        '
        Me.btnDeleteConcept.Enabled = False
        Me.btnDeleteConcept.Location = New System.Drawing.Point(398, 38)
        Me.btnDeleteConcept.Name = "btnDeleteConcept"
        Me.btnDeleteConcept.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteConcept.TabIndex = 3
        Me.btnDeleteConcept.Text = "Delete"
        Me.btnDeleteConcept.UseVisualStyleBackColor = True
        '
        'chbMapObjects
        '
        Me.chbMapObjects.FormattingEnabled = True
        Me.chbMapObjects.Location = New System.Drawing.Point(78, 12)
        Me.chbMapObjects.Name = "chbMapObjects"
        Me.chbMapObjects.Size = New System.Drawing.Size(314, 21)
        Me.chbMapObjects.TabIndex = 4
        '
        'btnDeleteWpt
        '
        Me.btnDeleteWpt.Enabled = False
        Me.btnDeleteWpt.Location = New System.Drawing.Point(398, 65)
        Me.btnDeleteWpt.Name = "btnDeleteWpt"
        Me.btnDeleteWpt.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteWpt.TabIndex = 5
        Me.btnDeleteWpt.Text = "Delete"
        Me.btnDeleteWpt.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Physical:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Notes:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Waypoints:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Diverts:"
        '
        'chbDiverts
        '
        Me.chbDiverts.FormattingEnabled = True
        Me.chbDiverts.Location = New System.Drawing.Point(78, 94)
        Me.chbDiverts.Name = "chbDiverts"
        Me.chbDiverts.Size = New System.Drawing.Size(314, 21)
        Me.chbDiverts.TabIndex = 10
        '
        'btnDeleteDiverts
        '
        Me.btnDeleteDiverts.Enabled = False
        Me.btnDeleteDiverts.Location = New System.Drawing.Point(398, 92)
        Me.btnDeleteDiverts.Name = "btnDeleteDiverts"
        Me.btnDeleteDiverts.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteDiverts.TabIndex = 11
        Me.btnDeleteDiverts.Text = "Delete"
        Me.btnDeleteDiverts.UseVisualStyleBackColor = True
        '
        'frmMapMarkers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(489, 188)
        Me.Controls.Add(Me.btnDeleteDiverts)
        Me.Controls.Add(Me.chbDiverts)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnDeleteWpt)
        Me.Controls.Add(Me.chbMapObjects)
        Me.Controls.Add(Me.btnDeleteConcept)
        Me.Controls.Add(Me.btnDeleteObject)
        Me.Controls.Add(Me.chbMapWaypoints)
        Me.Controls.Add(Me.chbMapConcepts)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmMapMarkers"
        Me.Text = "Delete Map Markers"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chbMapConcepts As ComboBox
    Friend WithEvents chbMapWaypoints As ComboBox
    Friend WithEvents btnDeleteObject As Button
    Friend WithEvents btnDeleteConcept As Button
    Friend WithEvents chbMapObjects As ComboBox
    Friend WithEvents btnDeleteWpt As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents chbDiverts As ComboBox
    Friend WithEvents btnDeleteDiverts As Button
End Class
