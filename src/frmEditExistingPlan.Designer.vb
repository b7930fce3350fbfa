<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditExistingPlan
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmbFlightPlanList = New System.Windows.Forms.ComboBox()
        Me.lblIDriver = New System.Windows.Forms.Label()
        Me.lblAircraft = New System.Windows.Forms.Label()
        Me.lblNWpts = New System.Windows.Forms.Label()
        Me.btnEditThisOne = New System.Windows.Forms.Button()
        Me.cbxOnHold = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'cmbFlightPlanList
        '
        Me.cmbFlightPlanList.FormattingEnabled = True
        Me.cmbFlightPlanList.Location = New System.Drawing.Point(13, 13)
        Me.cmbFlightPlanList.Name = "cmbFlightPlanList"
        Me.cmbFlightPlanList.Size = New System.Drawing.Size(267, 21)
        Me.cmbFlightPlanList.TabIndex = 0
        '
        'lblIDriver
        '
        Me.lblIDriver.AutoSize = True
        Me.lblIDriver.Location = New System.Drawing.Point(10, 37)
        Me.lblIDriver.Name = "lblIDriver"
        Me.lblIDriver.Size = New System.Drawing.Size(35, 13)
        Me.lblIDriver.TabIndex = 1
        Me.lblIDriver.Text = "Driver"
        '
        'lblAircraft
        '
        Me.lblAircraft.AutoSize = True
        Me.lblAircraft.Location = New System.Drawing.Point(10, 50)
        Me.lblAircraft.Name = "lblAircraft"
        Me.lblAircraft.Size = New System.Drawing.Size(40, 13)
        Me.lblAircraft.TabIndex = 2
        Me.lblAircraft.Text = "Aircraft"
        '
        'lblNWpts
        '
        Me.lblNWpts.AutoSize = True
        Me.lblNWpts.Location = New System.Drawing.Point(10, 63)
        Me.lblNWpts.Name = "lblNWpts"
        Me.lblNWpts.Size = New System.Drawing.Size(65, 13)
        Me.lblNWpts.TabIndex = 3
        Me.lblNWpts.Text = "NWaypoints"
        '
        'btnEditThisOne
        '
        Me.btnEditThisOne.Location = New System.Drawing.Point(286, 12)
        Me.btnEditThisOne.Name = "btnEditThisOne"
        Me.btnEditThisOne.Size = New System.Drawing.Size(75, 23)
        Me.btnEditThisOne.TabIndex = 4
        Me.btnEditThisOne.Text = "Edit Plan"
        Me.btnEditThisOne.UseVisualStyleBackColor = True
        '
        'cbxOnHold
        '
        Me.cbxOnHold.AutoSize = True
        Me.cbxOnHold.Location = New System.Drawing.Point(367, 15)
        Me.cbxOnHold.Name = "cbxOnHold"
        Me.cbxOnHold.Size = New System.Drawing.Size(270, 17)
        Me.cbxOnHold.TabIndex = 5
        Me.cbxOnHold.Text = "Check to put current plan on hold uncheck to erase"
        Me.cbxOnHold.UseVisualStyleBackColor = True
        '
        'frmEditExistingPlan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(642, 84)
        Me.Controls.Add(Me.cbxOnHold)
        Me.Controls.Add(Me.btnEditThisOne)
        Me.Controls.Add(Me.lblNWpts)
        Me.Controls.Add(Me.lblAircraft)
        Me.Controls.Add(Me.lblIDriver)
        Me.Controls.Add(Me.cmbFlightPlanList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEditExistingPlan"
        Me.Text = "Edit Existing"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmbFlightPlanList As ComboBox
    Friend WithEvents lblIDriver As Label
    Friend WithEvents lblAircraft As Label
    Friend WithEvents lblNWpts As Label
    Friend WithEvents btnEditThisOne As Button
    Friend WithEvents cbxOnHold As CheckBox
End Class
