<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAddEditPlates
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
        Me.pbPlateView = New System.Windows.Forms.PictureBox()
        Me.btnback = New System.Windows.Forms.Button()
        Me.btnForward = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblOneOf = New System.Windows.Forms.Label()
        Me.lblLocation = New System.Windows.Forms.Label()
        CType(Me.pbPlateView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbPlateView
        '
        Me.pbPlateView.Location = New System.Drawing.Point(44, 12)
        Me.pbPlateView.Name = "pbPlateView"
        Me.pbPlateView.Size = New System.Drawing.Size(365, 516)
        Me.pbPlateView.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbPlateView.TabIndex = 0
        Me.pbPlateView.TabStop = False
        '
        'btnback
        '
        Me.btnback.Location = New System.Drawing.Point(13, 13)
        Me.btnback.Name = "btnback"
        Me.btnback.Size = New System.Drawing.Size(25, 23)
        Me.btnback.TabIndex = 1
        Me.btnback.Text = "<"
        Me.btnback.UseVisualStyleBackColor = True
        '
        'btnForward
        '
        Me.btnForward.Location = New System.Drawing.Point(415, 12)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(25, 23)
        Me.btnForward.TabIndex = 2
        Me.btnForward.Text = ">"
        Me.btnForward.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(415, 447)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 3
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(415, 476)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 23)
        Me.btnRemove.TabIndex = 4
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(415, 505)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblOneOf
        '
        Me.lblOneOf.AutoSize = True
        Me.lblOneOf.Location = New System.Drawing.Point(416, 42)
        Me.lblOneOf.Name = "lblOneOf"
        Me.lblOneOf.Size = New System.Drawing.Size(33, 13)
        Me.lblOneOf.TabIndex = 6
        Me.lblOneOf.Text = "None"
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(13, 536)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(36, 13)
        Me.lblLocation.TabIndex = 7
        Me.lblLocation.Text = "Empty"
        '
        'frmAddEditPlates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(498, 559)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.lblOneOf)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnForward)
        Me.Controls.Add(Me.btnback)
        Me.Controls.Add(Me.pbPlateView)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmAddEditPlates"
        Me.Text = "Add/Edit Plates"
        CType(Me.pbPlateView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pbPlateView As PictureBox
    Friend WithEvents btnback As Button
    Friend WithEvents btnForward As Button
    Friend WithEvents btnAdd As Button
    Friend WithEvents btnRemove As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents lblOneOf As Label
    Friend WithEvents lblLocation As Label
End Class
