<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateNewAircraft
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txbName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txbNato = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txbCruise = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txbPPM = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblAst = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txbMaxSpeed = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txbCeiling = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txbMaxTOWeight = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txbMaxFuelCap = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txbGaltoP = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txbKgToP = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txbMtoFt = New System.Windows.Forms.TextBox()
        Me.lblGaltoLbs = New System.Windows.Forms.Label()
        Me.lblKgtoLbs = New System.Windows.Forms.Label()
        Me.lblMtstoFt = New System.Windows.Forms.Label()
        Me.btnSaveAircraft = New System.Windows.Forms.Button()
        Me.chbxUntickedAsFixedWing = New System.Windows.Forms.CheckBox()
        Me.txbAircraftCallsign = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblAircraftV = New System.Windows.Forms.Label()
        Me.chbIncludeAllAircraft = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbHowManySpots = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name: (F-18, F/16, DA40, 747)"
        '
        'txbName
        '
        Me.txbName.Location = New System.Drawing.Point(16, 30)
        Me.txbName.Name = "txbName"
        Me.txbName.Size = New System.Drawing.Size(148, 20)
        Me.txbName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(169, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nato: (Hornet, Falcon, DA40, 747)"
        '
        'txbNato
        '
        Me.txbNato.Location = New System.Drawing.Point(16, 69)
        Me.txbNato.Name = "txbNato"
        Me.txbNato.Size = New System.Drawing.Size(166, 20)
        Me.txbNato.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Cruise Speed Kn"
        '
        'txbCruise
        '
        Me.txbCruise.Location = New System.Drawing.Point(16, 108)
        Me.txbCruise.Name = "txbCruise"
        Me.txbCruise.Size = New System.Drawing.Size(83, 20)
        Me.txbCruise.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(226, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Fuel use at cruise speed in Pounds Per Minute"
        '
        'txbPPM
        '
        Me.txbPPM.Location = New System.Drawing.Point(16, 148)
        Me.txbPPM.Name = "txbPPM"
        Me.txbPPM.Size = New System.Drawing.Size(83, 20)
        Me.txbPPM.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(170, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "*"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(188, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "*"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(105, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(11, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "*"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(105, 151)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(11, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "*"
        '
        'lblAst
        '
        Me.lblAst.AutoSize = True
        Me.lblAst.Location = New System.Drawing.Point(12, 341)
        Me.lblAst.Name = "lblAst"
        Me.lblAst.Size = New System.Drawing.Size(67, 13)
        Me.lblAst.TabIndex = 12
        Me.lblAst.Text = "* Stuff to say"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 171)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Max Speed"
        '
        'txbMaxSpeed
        '
        Me.txbMaxSpeed.Location = New System.Drawing.Point(16, 187)
        Me.txbMaxSpeed.Name = "txbMaxSpeed"
        Me.txbMaxSpeed.Size = New System.Drawing.Size(83, 20)
        Me.txbMaxSpeed.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 210)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Ceiling in Ft"
        '
        'txbCeiling
        '
        Me.txbCeiling.Location = New System.Drawing.Point(16, 226)
        Me.txbCeiling.Name = "txbCeiling"
        Me.txbCeiling.Size = New System.Drawing.Size(83, 20)
        Me.txbCeiling.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(13, 249)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(129, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Max Take Off Weight Lbs"
        '
        'txbMaxTOWeight
        '
        Me.txbMaxTOWeight.Location = New System.Drawing.Point(16, 266)
        Me.txbMaxTOWeight.Name = "txbMaxTOWeight"
        Me.txbMaxTOWeight.Size = New System.Drawing.Size(100, 20)
        Me.txbMaxTOWeight.TabIndex = 18
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(13, 289)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(225, 13)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Max Fuel Capacity WITHOUT external Tanks "
        '
        'txbMaxFuelCap
        '
        Me.txbMaxFuelCap.Location = New System.Drawing.Point(16, 305)
        Me.txbMaxFuelCap.Name = "txbMaxFuelCap"
        Me.txbMaxFuelCap.Size = New System.Drawing.Size(100, 20)
        Me.txbMaxFuelCap.TabIndex = 20
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(494, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(117, 13)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "U.S Gallons to Lbs Est*"
        '
        'txbGaltoP
        '
        Me.txbGaltoP.Location = New System.Drawing.Point(497, 89)
        Me.txbGaltoP.Name = "txbGaltoP"
        Me.txbGaltoP.Size = New System.Drawing.Size(100, 20)
        Me.txbGaltoP.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(494, 112)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 13)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "Kg to lbs"
        '
        'txbKgToP
        '
        Me.txbKgToP.Location = New System.Drawing.Point(497, 126)
        Me.txbKgToP.Name = "txbKgToP"
        Me.txbKgToP.Size = New System.Drawing.Size(100, 20)
        Me.txbKgToP.TabIndex = 24
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(494, 149)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(83, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Meters to Feet**"
        '
        'txbMtoFt
        '
        Me.txbMtoFt.Location = New System.Drawing.Point(497, 163)
        Me.txbMtoFt.Name = "txbMtoFt"
        Me.txbMtoFt.Size = New System.Drawing.Size(100, 20)
        Me.txbMtoFt.TabIndex = 26
        '
        'lblGaltoLbs
        '
        Me.lblGaltoLbs.AutoSize = True
        Me.lblGaltoLbs.Location = New System.Drawing.Point(603, 92)
        Me.lblGaltoLbs.Name = "lblGaltoLbs"
        Me.lblGaltoLbs.Size = New System.Drawing.Size(55, 13)
        Me.lblGaltoLbs.TabIndex = 27
        Me.lblGaltoLbs.Text = "Gal to Lbs"
        '
        'lblKgtoLbs
        '
        Me.lblKgtoLbs.AutoSize = True
        Me.lblKgtoLbs.Location = New System.Drawing.Point(603, 129)
        Me.lblKgtoLbs.Name = "lblKgtoLbs"
        Me.lblKgtoLbs.Size = New System.Drawing.Size(52, 13)
        Me.lblKgtoLbs.TabIndex = 28
        Me.lblKgtoLbs.Text = "Kg to Lbs"
        '
        'lblMtstoFt
        '
        Me.lblMtstoFt.AutoSize = True
        Me.lblMtstoFt.Location = New System.Drawing.Point(603, 166)
        Me.lblMtstoFt.Name = "lblMtstoFt"
        Me.lblMtstoFt.Size = New System.Drawing.Size(48, 13)
        Me.lblMtstoFt.TabIndex = 29
        Me.lblMtstoFt.Text = "Mts to Ft"
        '
        'btnSaveAircraft
        '
        Me.btnSaveAircraft.Location = New System.Drawing.Point(463, 395)
        Me.btnSaveAircraft.Name = "btnSaveAircraft"
        Me.btnSaveAircraft.Size = New System.Drawing.Size(189, 23)
        Me.btnSaveAircraft.TabIndex = 30
        Me.btnSaveAircraft.Text = "Insert Into List and Save To Disk"
        Me.btnSaveAircraft.UseVisualStyleBackColor = True
        '
        'chbxUntickedAsFixedWing
        '
        Me.chbxUntickedAsFixedWing.AutoSize = True
        Me.chbxUntickedAsFixedWing.Location = New System.Drawing.Point(188, 32)
        Me.chbxUntickedAsFixedWing.Name = "chbxUntickedAsFixedWing"
        Me.chbxUntickedAsFixedWing.Size = New System.Drawing.Size(158, 17)
        Me.chbxUntickedAsFixedWing.TabIndex = 34
        Me.chbxUntickedAsFixedWing.Text = "Fixed Wing, Tick For Rotary"
        Me.chbxUntickedAsFixedWing.UseVisualStyleBackColor = True
        '
        'txbAircraftCallsign
        '
        Me.txbAircraftCallsign.Location = New System.Drawing.Point(396, 266)
        Me.txbAircraftCallsign.Name = "txbAircraftCallsign"
        Me.txbAircraftCallsign.Size = New System.Drawing.Size(256, 20)
        Me.txbAircraftCallsign.TabIndex = 35
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(303, 249)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(349, 13)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Add Permanent unchangable Forever Aircraft Callsign *Caution if Sharing"
        '
        'lblAircraftV
        '
        Me.lblAircraftV.AutoSize = True
        Me.lblAircraftV.Location = New System.Drawing.Point(13, 328)
        Me.lblAircraftV.Name = "lblAircraftV"
        Me.lblAircraftV.Size = New System.Drawing.Size(92, 13)
        Me.lblAircraftV.TabIndex = 37
        Me.lblAircraftV.Text = "Version Of Aircraft"
        '
        'chbIncludeAllAircraft
        '
        Me.chbIncludeAllAircraft.AutoSize = True
        Me.chbIncludeAllAircraft.Location = New System.Drawing.Point(423, 424)
        Me.chbIncludeAllAircraft.Name = "chbIncludeAllAircraft"
        Me.chbIncludeAllAircraft.Size = New System.Drawing.Size(235, 17)
        Me.chbIncludeAllAircraft.TabIndex = 38
        Me.chbIncludeAllAircraft.Text = "Include all Aircraft in list to create a package"
        Me.chbIncludeAllAircraft.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(122, 305)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(11, 13)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "*"
        '
        'cmbHowManySpots
        '
        Me.cmbHowManySpots.FormattingEnabled = True
        Me.cmbHowManySpots.Location = New System.Drawing.Point(352, 30)
        Me.cmbHowManySpots.Name = "cmbHowManySpots"
        Me.cmbHowManySpots.Size = New System.Drawing.Size(121, 21)
        Me.cmbHowManySpots.TabIndex = 40
        '
        'frmCreateNewAircraft
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 445)
        Me.Controls.Add(Me.cmbHowManySpots)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.chbIncludeAllAircraft)
        Me.Controls.Add(Me.lblAircraftV)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txbAircraftCallsign)
        Me.Controls.Add(Me.chbxUntickedAsFixedWing)
        Me.Controls.Add(Me.btnSaveAircraft)
        Me.Controls.Add(Me.lblMtstoFt)
        Me.Controls.Add(Me.lblKgtoLbs)
        Me.Controls.Add(Me.lblGaltoLbs)
        Me.Controls.Add(Me.txbMtoFt)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txbKgToP)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txbGaltoP)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txbMaxFuelCap)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txbMaxTOWeight)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txbCeiling)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txbMaxSpeed)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblAst)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txbPPM)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txbCruise)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txbNato)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txbName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmCreateNewAircraft"
        Me.Text = "Create New Aircraft"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txbName As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txbNato As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txbCruise As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txbPPM As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents lblAst As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txbMaxSpeed As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txbCeiling As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txbMaxTOWeight As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txbMaxFuelCap As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txbGaltoP As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents txbKgToP As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txbMtoFt As TextBox
    Friend WithEvents lblGaltoLbs As Label
    Friend WithEvents lblKgtoLbs As Label
    Friend WithEvents lblMtstoFt As Label
    Friend WithEvents btnSaveAircraft As Button
    Friend WithEvents chbxUntickedAsFixedWing As CheckBox
    Friend WithEvents txbAircraftCallsign As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents lblAircraftV As Label
    Friend WithEvents chbIncludeAllAircraft As CheckBox
    Friend WithEvents Label17 As Label
    Friend WithEvents cmbHowManySpots As ComboBox
End Class
