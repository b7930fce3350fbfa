<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOverviewOfData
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
        Me.chbMap = New System.Windows.Forms.CheckBox()
        Me.chbFlightPlan = New System.Windows.Forms.CheckBox()
        Me.chbAirfields = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chbMapConcepts = New System.Windows.Forms.CheckBox()
        Me.chbMapWaypoints = New System.Windows.Forms.CheckBox()
        Me.chbMapObjects = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblMultiPass = New System.Windows.Forms.Label()
        Me.txbBrief = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSaveBrief = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnGenBasicBrief = New System.Windows.Forms.Button()
        Me.btnSaveMapandPlan = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chbMap
        '
        Me.chbMap.AutoSize = True
        Me.chbMap.Enabled = False
        Me.chbMap.Location = New System.Drawing.Point(6, 19)
        Me.chbMap.Name = "chbMap"
        Me.chbMap.Size = New System.Drawing.Size(47, 17)
        Me.chbMap.TabIndex = 0
        Me.chbMap.Text = "Map"
        Me.chbMap.UseVisualStyleBackColor = True
        '
        'chbFlightPlan
        '
        Me.chbFlightPlan.AutoSize = True
        Me.chbFlightPlan.Enabled = False
        Me.chbFlightPlan.Location = New System.Drawing.Point(6, 19)
        Me.chbFlightPlan.Name = "chbFlightPlan"
        Me.chbFlightPlan.Size = New System.Drawing.Size(135, 17)
        Me.chbFlightPlan.TabIndex = 2
        Me.chbFlightPlan.Text = "Has 1 Open Flight Plan"
        Me.chbFlightPlan.UseVisualStyleBackColor = True
        '
        'chbAirfields
        '
        Me.chbAirfields.AutoSize = True
        Me.chbAirfields.Enabled = False
        Me.chbAirfields.Location = New System.Drawing.Point(6, 42)
        Me.chbAirfields.Name = "chbAirfields"
        Me.chbAirfields.Size = New System.Drawing.Size(62, 17)
        Me.chbAirfields.TabIndex = 5
        Me.chbAirfields.Text = "Airfields"
        Me.chbAirfields.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chbMapConcepts)
        Me.GroupBox1.Controls.Add(Me.chbMapWaypoints)
        Me.GroupBox1.Controls.Add(Me.chbMapObjects)
        Me.GroupBox1.Controls.Add(Me.chbMap)
        Me.GroupBox1.Controls.Add(Me.chbAirfields)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(147, 133)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Map Package"
        '
        'chbMapConcepts
        '
        Me.chbMapConcepts.AutoSize = True
        Me.chbMapConcepts.Enabled = False
        Me.chbMapConcepts.Location = New System.Drawing.Point(6, 111)
        Me.chbMapConcepts.Name = "chbMapConcepts"
        Me.chbMapConcepts.Size = New System.Drawing.Size(78, 17)
        Me.chbMapConcepts.TabIndex = 8
        Me.chbMapConcepts.Text = "Map Notes"
        Me.chbMapConcepts.UseVisualStyleBackColor = True
        '
        'chbMapWaypoints
        '
        Me.chbMapWaypoints.AutoSize = True
        Me.chbMapWaypoints.Enabled = False
        Me.chbMapWaypoints.Location = New System.Drawing.Point(6, 88)
        Me.chbMapWaypoints.Name = "chbMapWaypoints"
        Me.chbMapWaypoints.Size = New System.Drawing.Size(140, 17)
        Me.chbMapWaypoints.TabIndex = 7
        Me.chbMapWaypoints.Text = "Map Related Waypoints"
        Me.chbMapWaypoints.UseVisualStyleBackColor = True
        '
        'chbMapObjects
        '
        Me.chbMapObjects.AutoSize = True
        Me.chbMapObjects.Enabled = False
        Me.chbMapObjects.Location = New System.Drawing.Point(6, 65)
        Me.chbMapObjects.Name = "chbMapObjects"
        Me.chbMapObjects.Size = New System.Drawing.Size(105, 17)
        Me.chbMapObjects.TabIndex = 6
        Me.chbMapObjects.Text = "Markers On Map"
        Me.chbMapObjects.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblMultiPass)
        Me.GroupBox2.Controls.Add(Me.chbFlightPlan)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 197)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(146, 61)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Mission Package"
        '
        'lblMultiPass
        '
        Me.lblMultiPass.AutoSize = True
        Me.lblMultiPass.Location = New System.Drawing.Point(3, 39)
        Me.lblMultiPass.Name = "lblMultiPass"
        Me.lblMultiPass.Size = New System.Drawing.Size(117, 13)
        Me.lblMultiPass.TabIndex = 11
        Me.lblMultiPass.Text = "Stored Flight Plans: NO"
        '
        'txbBrief
        '
        Me.txbBrief.Location = New System.Drawing.Point(165, 31)
        Me.txbBrief.Multiline = True
        Me.txbBrief.Name = "txbBrief"
        Me.txbBrief.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txbBrief.Size = New System.Drawing.Size(487, 407)
        Me.txbBrief.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(162, 441)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Mission Brief"
        '
        'btnSaveBrief
        '
        Me.btnSaveBrief.Location = New System.Drawing.Point(562, 444)
        Me.btnSaveBrief.Name = "btnSaveBrief"
        Me.btnSaveBrief.Size = New System.Drawing.Size(90, 23)
        Me.btnSaveBrief.TabIndex = 24
        Me.btnSaveBrief.Text = "Save Brief"
        Me.btnSaveBrief.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Items in this package"
        '
        'btnGenBasicBrief
        '
        Me.btnGenBasicBrief.Location = New System.Drawing.Point(434, 444)
        Me.btnGenBasicBrief.Name = "btnGenBasicBrief"
        Me.btnGenBasicBrief.Size = New System.Drawing.Size(122, 23)
        Me.btnGenBasicBrief.TabIndex = 27
        Me.btnGenBasicBrief.Text = "Generate Basic Data"
        Me.btnGenBasicBrief.UseVisualStyleBackColor = True
        '
        'btnSaveMapandPlan
        '
        Me.btnSaveMapandPlan.Location = New System.Drawing.Point(12, 264)
        Me.btnSaveMapandPlan.Name = "btnSaveMapandPlan"
        Me.btnSaveMapandPlan.Size = New System.Drawing.Size(125, 23)
        Me.btnSaveMapandPlan.TabIndex = 28
        Me.btnSaveMapandPlan.Text = "Save Map and Plan"
        Me.btnSaveMapandPlan.UseVisualStyleBackColor = True
        '
        'frmOverviewOfData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 472)
        Me.Controls.Add(Me.btnSaveMapandPlan)
        Me.Controls.Add(Me.btnGenBasicBrief)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnSaveBrief)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txbBrief)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmOverviewOfData"
        Me.Text = "Overview / Check package for saving"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chbMap As CheckBox
    Friend WithEvents chbFlightPlan As CheckBox
    Friend WithEvents chbAirfields As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents txbBrief As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnSaveBrief As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents chbMapConcepts As CheckBox
    Friend WithEvents chbMapWaypoints As CheckBox
    Friend WithEvents chbMapObjects As CheckBox
    Friend WithEvents btnGenBasicBrief As Button
    Friend WithEvents lblMultiPass As Label
    Friend WithEvents btnSaveMapandPlan As Button
End Class
