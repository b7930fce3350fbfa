<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPilotRosterView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPilotRosterView))
        Me.lbl21 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl22 = New System.Windows.Forms.Label()
        Me.lbl23 = New System.Windows.Forms.Label()
        Me.lbl26 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl31 = New System.Windows.Forms.Label()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.lbl29 = New System.Windows.Forms.Label()
        Me.lbl30 = New System.Windows.Forms.Label()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.lbl28 = New System.Windows.Forms.Label()
        Me.lbl7 = New System.Windows.Forms.Label()
        Me.lbl18 = New System.Windows.Forms.Label()
        Me.lbl5 = New System.Windows.Forms.Label()
        Me.lbl34 = New System.Windows.Forms.Label()
        Me.lbl35 = New System.Windows.Forms.Label()
        Me.lbl15 = New System.Windows.Forms.Label()
        Me.lbl16 = New System.Windows.Forms.Label()
        Me.lbl33 = New System.Windows.Forms.Label()
        Me.lbl13 = New System.Windows.Forms.Label()
        Me.lbl17 = New System.Windows.Forms.Label()
        Me.lbl19 = New System.Windows.Forms.Label()
        Me.lbl40 = New System.Windows.Forms.Label()
        Me.lbl20 = New System.Windows.Forms.Label()
        Me.lbl38 = New System.Windows.Forms.Label()
        Me.lbl39 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.lbl9 = New System.Windows.Forms.Label()
        Me.lbl25 = New System.Windows.Forms.Label()
        Me.lbl32 = New System.Windows.Forms.Label()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.lbl37 = New System.Windows.Forms.Label()
        Me.lbl14 = New System.Windows.Forms.Label()
        Me.lbl27 = New System.Windows.Forms.Label()
        Me.lbl24 = New System.Windows.Forms.Label()
        Me.lbl36 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl21
        '
        Me.lbl21.AutoSize = True
        Me.lbl21.BackColor = System.Drawing.Color.Transparent
        Me.lbl21.Enabled = False
        Me.lbl21.Font = New System.Drawing.Font("Viner Hand ITC", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl21.ForeColor = System.Drawing.Color.Red
        Me.lbl21.Location = New System.Drawing.Point(177, 2)
        Me.lbl21.Name = "lbl21"
        Me.lbl21.Size = New System.Drawing.Size(63, 26)
        Me.lbl21.TabIndex = 37
        Me.lbl21.Text = "Empty"
        Me.lbl21.Visible = False
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.BackColor = System.Drawing.Color.Transparent
        Me.lbl1.Enabled = False
        Me.lbl1.Font = New System.Drawing.Font("Bahnschrift Condensed", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.ForeColor = System.Drawing.Color.ForestGreen
        Me.lbl1.Location = New System.Drawing.Point(18, 5)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(41, 19)
        Me.lbl1.TabIndex = 36
        Me.lbl1.Text = "Empty"
        Me.lbl1.Visible = False
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.BackColor = System.Drawing.Color.Transparent
        Me.lbl2.Enabled = False
        Me.lbl2.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.ForeColor = System.Drawing.Color.Red
        Me.lbl2.Location = New System.Drawing.Point(17, 33)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(49, 16)
        Me.lbl2.TabIndex = 39
        Me.lbl2.Text = "Empty"
        Me.lbl2.Visible = False
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.BackColor = System.Drawing.Color.Transparent
        Me.lbl3.Enabled = False
        Me.lbl3.Font = New System.Drawing.Font("Lucida Calligraphy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.ForeColor = System.Drawing.Color.Black
        Me.lbl3.Location = New System.Drawing.Point(9, 52)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(72, 21)
        Me.lbl3.TabIndex = 38
        Me.lbl3.Text = "Empty"
        Me.lbl3.Visible = False
        '
        'lbl22
        '
        Me.lbl22.AutoSize = True
        Me.lbl22.BackColor = System.Drawing.Color.Transparent
        Me.lbl22.Enabled = False
        Me.lbl22.Font = New System.Drawing.Font("Lucida Calligraphy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl22.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl22.Location = New System.Drawing.Point(170, 28)
        Me.lbl22.Name = "lbl22"
        Me.lbl22.Size = New System.Drawing.Size(72, 21)
        Me.lbl22.TabIndex = 41
        Me.lbl22.Text = "Empty"
        Me.lbl22.Visible = False
        '
        'lbl23
        '
        Me.lbl23.AutoSize = True
        Me.lbl23.BackColor = System.Drawing.Color.Transparent
        Me.lbl23.Enabled = False
        Me.lbl23.Font = New System.Drawing.Font("Monotype Corsiva", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl23.ForeColor = System.Drawing.Color.Black
        Me.lbl23.Location = New System.Drawing.Point(168, 52)
        Me.lbl23.Name = "lbl23"
        Me.lbl23.Size = New System.Drawing.Size(47, 18)
        Me.lbl23.TabIndex = 40
        Me.lbl23.Text = "Empty"
        Me.lbl23.Visible = False
        '
        'lbl26
        '
        Me.lbl26.AutoSize = True
        Me.lbl26.BackColor = System.Drawing.Color.Transparent
        Me.lbl26.Enabled = False
        Me.lbl26.Font = New System.Drawing.Font("Myanmar Text", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl26.ForeColor = System.Drawing.Color.Black
        Me.lbl26.Location = New System.Drawing.Point(191, 135)
        Me.lbl26.Name = "lbl26"
        Me.lbl26.Size = New System.Drawing.Size(40, 20)
        Me.lbl26.TabIndex = 43
        Me.lbl26.Text = "Empty"
        Me.lbl26.Visible = False
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.BackColor = System.Drawing.Color.Transparent
        Me.lbl4.Enabled = False
        Me.lbl4.Font = New System.Drawing.Font("Noto Sans Cond", 12.0!, System.Drawing.FontStyle.Italic)
        Me.lbl4.ForeColor = System.Drawing.Color.Black
        Me.lbl4.Location = New System.Drawing.Point(9, 77)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(45, 22)
        Me.lbl4.TabIndex = 42
        Me.lbl4.Text = "Empty"
        Me.lbl4.Visible = False
        '
        'lbl31
        '
        Me.lbl31.AutoSize = True
        Me.lbl31.BackColor = System.Drawing.Color.Transparent
        Me.lbl31.Enabled = False
        Me.lbl31.Font = New System.Drawing.Font("Poor Richard", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl31.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl31.Location = New System.Drawing.Point(170, 265)
        Me.lbl31.Name = "lbl31"
        Me.lbl31.Size = New System.Drawing.Size(49, 19)
        Me.lbl31.TabIndex = 51
        Me.lbl31.Text = "Empty"
        Me.lbl31.Visible = False
        '
        'lbl12
        '
        Me.lbl12.AutoSize = True
        Me.lbl12.BackColor = System.Drawing.Color.Transparent
        Me.lbl12.Enabled = False
        Me.lbl12.Font = New System.Drawing.Font("Myanmar Text", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl12.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl12.Location = New System.Drawing.Point(26, 293)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(40, 20)
        Me.lbl12.TabIndex = 50
        Me.lbl12.Text = "Empty"
        Me.lbl12.Visible = False
        '
        'lbl29
        '
        Me.lbl29.AutoSize = True
        Me.lbl29.BackColor = System.Drawing.Color.Transparent
        Me.lbl29.Enabled = False
        Me.lbl29.Font = New System.Drawing.Font("Lucida Calligraphy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl29.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl29.Location = New System.Drawing.Point(168, 208)
        Me.lbl29.Name = "lbl29"
        Me.lbl29.Size = New System.Drawing.Size(72, 21)
        Me.lbl29.TabIndex = 49
        Me.lbl29.Text = "Empty"
        Me.lbl29.Visible = False
        '
        'lbl30
        '
        Me.lbl30.AutoSize = True
        Me.lbl30.BackColor = System.Drawing.Color.Transparent
        Me.lbl30.Enabled = False
        Me.lbl30.Font = New System.Drawing.Font("Myanmar Text", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl30.ForeColor = System.Drawing.Color.Red
        Me.lbl30.Location = New System.Drawing.Point(177, 243)
        Me.lbl30.Name = "lbl30"
        Me.lbl30.Size = New System.Drawing.Size(40, 20)
        Me.lbl30.TabIndex = 48
        Me.lbl30.Text = "Empty"
        Me.lbl30.Visible = False
        '
        'lbl8
        '
        Me.lbl8.AutoSize = True
        Me.lbl8.BackColor = System.Drawing.Color.Transparent
        Me.lbl8.Enabled = False
        Me.lbl8.Font = New System.Drawing.Font("Myanmar Text", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl8.ForeColor = System.Drawing.Color.Black
        Me.lbl8.Location = New System.Drawing.Point(15, 192)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(40, 20)
        Me.lbl8.TabIndex = 47
        Me.lbl8.Text = "Empty"
        Me.lbl8.Visible = False
        '
        'lbl10
        '
        Me.lbl10.AutoSize = True
        Me.lbl10.BackColor = System.Drawing.Color.Transparent
        Me.lbl10.Enabled = False
        Me.lbl10.Font = New System.Drawing.Font("Lucida Handwriting", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl10.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl10.Location = New System.Drawing.Point(7, 237)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(63, 21)
        Me.lbl10.TabIndex = 46
        Me.lbl10.Text = "Empty"
        Me.lbl10.Visible = False
        '
        'lbl28
        '
        Me.lbl28.AutoSize = True
        Me.lbl28.BackColor = System.Drawing.Color.Transparent
        Me.lbl28.Enabled = False
        Me.lbl28.Font = New System.Drawing.Font("Lucida Calligraphy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl28.ForeColor = System.Drawing.Color.LimeGreen
        Me.lbl28.Location = New System.Drawing.Point(177, 178)
        Me.lbl28.Name = "lbl28"
        Me.lbl28.Size = New System.Drawing.Size(72, 21)
        Me.lbl28.TabIndex = 45
        Me.lbl28.Text = "Empty"
        Me.lbl28.Visible = False
        '
        'lbl7
        '
        Me.lbl7.AutoSize = True
        Me.lbl7.BackColor = System.Drawing.Color.Transparent
        Me.lbl7.Enabled = False
        Me.lbl7.Font = New System.Drawing.Font("Myanmar Text", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl7.ForeColor = System.Drawing.Color.Red
        Me.lbl7.Location = New System.Drawing.Point(12, 162)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(40, 20)
        Me.lbl7.TabIndex = 44
        Me.lbl7.Text = "Empty"
        Me.lbl7.Visible = False
        '
        'lbl18
        '
        Me.lbl18.AutoSize = True
        Me.lbl18.BackColor = System.Drawing.Color.Transparent
        Me.lbl18.Enabled = False
        Me.lbl18.Font = New System.Drawing.Font("Viner Hand ITC", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl18.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl18.Location = New System.Drawing.Point(-2, 487)
        Me.lbl18.Name = "lbl18"
        Me.lbl18.Size = New System.Drawing.Size(63, 26)
        Me.lbl18.TabIndex = 59
        Me.lbl18.Text = "Empty"
        Me.lbl18.Visible = False
        '
        'lbl5
        '
        Me.lbl5.AutoSize = True
        Me.lbl5.BackColor = System.Drawing.Color.Transparent
        Me.lbl5.Enabled = False
        Me.lbl5.Font = New System.Drawing.Font("Viner Hand ITC", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl5.ForeColor = System.Drawing.Color.DarkGreen
        Me.lbl5.Location = New System.Drawing.Point(14, 103)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(63, 26)
        Me.lbl5.TabIndex = 58
        Me.lbl5.Text = "Empty"
        Me.lbl5.Visible = False
        '
        'lbl34
        '
        Me.lbl34.AutoSize = True
        Me.lbl34.BackColor = System.Drawing.Color.Transparent
        Me.lbl34.Enabled = False
        Me.lbl34.Font = New System.Drawing.Font("Viner Hand ITC", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl34.ForeColor = System.Drawing.Color.Black
        Me.lbl34.Location = New System.Drawing.Point(168, 365)
        Me.lbl34.Name = "lbl34"
        Me.lbl34.Size = New System.Drawing.Size(63, 26)
        Me.lbl34.TabIndex = 57
        Me.lbl34.Text = "Empty"
        Me.lbl34.Visible = False
        '
        'lbl35
        '
        Me.lbl35.AutoSize = True
        Me.lbl35.BackColor = System.Drawing.Color.Transparent
        Me.lbl35.Enabled = False
        Me.lbl35.Font = New System.Drawing.Font("Myanmar Text", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl35.ForeColor = System.Drawing.Color.Red
        Me.lbl35.Location = New System.Drawing.Point(180, 392)
        Me.lbl35.Name = "lbl35"
        Me.lbl35.Size = New System.Drawing.Size(40, 20)
        Me.lbl35.TabIndex = 56
        Me.lbl35.Text = "Empty"
        Me.lbl35.Visible = False
        '
        'lbl15
        '
        Me.lbl15.AutoSize = True
        Me.lbl15.BackColor = System.Drawing.Color.Transparent
        Me.lbl15.Enabled = False
        Me.lbl15.Font = New System.Drawing.Font("Myanmar Text", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl15.ForeColor = System.Drawing.Color.Red
        Me.lbl15.Location = New System.Drawing.Point(15, 388)
        Me.lbl15.Name = "lbl15"
        Me.lbl15.Size = New System.Drawing.Size(40, 20)
        Me.lbl15.TabIndex = 55
        Me.lbl15.Text = "Empty"
        Me.lbl15.Visible = False
        '
        'lbl16
        '
        Me.lbl16.AutoSize = True
        Me.lbl16.BackColor = System.Drawing.Color.Transparent
        Me.lbl16.Enabled = False
        Me.lbl16.Font = New System.Drawing.Font("Viner Hand ITC", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl16.ForeColor = System.Drawing.Color.Black
        Me.lbl16.Location = New System.Drawing.Point(7, 408)
        Me.lbl16.Name = "lbl16"
        Me.lbl16.Size = New System.Drawing.Size(63, 26)
        Me.lbl16.TabIndex = 54
        Me.lbl16.Text = "Empty"
        Me.lbl16.Visible = False
        '
        'lbl33
        '
        Me.lbl33.AutoSize = True
        Me.lbl33.BackColor = System.Drawing.Color.Transparent
        Me.lbl33.Enabled = False
        Me.lbl33.Font = New System.Drawing.Font("Papyrus", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl33.ForeColor = System.Drawing.Color.Peru
        Me.lbl33.Location = New System.Drawing.Point(188, 330)
        Me.lbl33.Name = "lbl33"
        Me.lbl33.Size = New System.Drawing.Size(60, 25)
        Me.lbl33.TabIndex = 53
        Me.lbl33.Text = "Empty"
        Me.lbl33.Visible = False
        '
        'lbl13
        '
        Me.lbl13.AutoSize = True
        Me.lbl13.BackColor = System.Drawing.Color.Transparent
        Me.lbl13.Enabled = False
        Me.lbl13.Font = New System.Drawing.Font("Poor Richard", 13.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl13.ForeColor = System.Drawing.Color.OliveDrab
        Me.lbl13.Location = New System.Drawing.Point(10, 332)
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(54, 21)
        Me.lbl13.TabIndex = 52
        Me.lbl13.Text = "Empty"
        Me.lbl13.Visible = False
        '
        'lbl17
        '
        Me.lbl17.AutoSize = True
        Me.lbl17.BackColor = System.Drawing.Color.Transparent
        Me.lbl17.Enabled = False
        Me.lbl17.Font = New System.Drawing.Font("Perpetua", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl17.ForeColor = System.Drawing.Color.Black
        Me.lbl17.Location = New System.Drawing.Point(26, 453)
        Me.lbl17.Name = "lbl17"
        Me.lbl17.Size = New System.Drawing.Size(40, 18)
        Me.lbl17.TabIndex = 67
        Me.lbl17.Text = "Empty"
        Me.lbl17.Visible = False
        '
        'lbl19
        '
        Me.lbl19.AutoSize = True
        Me.lbl19.BackColor = System.Drawing.Color.Transparent
        Me.lbl19.Enabled = False
        Me.lbl19.Font = New System.Drawing.Font("Myanmar Text", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl19.ForeColor = System.Drawing.Color.ForestGreen
        Me.lbl19.Location = New System.Drawing.Point(10, 518)
        Me.lbl19.Name = "lbl19"
        Me.lbl19.Size = New System.Drawing.Size(54, 27)
        Me.lbl19.TabIndex = 66
        Me.lbl19.Text = "Empty"
        Me.lbl19.Visible = False
        '
        'lbl40
        '
        Me.lbl40.AutoSize = True
        Me.lbl40.BackColor = System.Drawing.Color.Transparent
        Me.lbl40.Enabled = False
        Me.lbl40.Font = New System.Drawing.Font("Viner Hand ITC", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl40.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl40.Location = New System.Drawing.Point(168, 545)
        Me.lbl40.Name = "lbl40"
        Me.lbl40.Size = New System.Drawing.Size(63, 26)
        Me.lbl40.TabIndex = 65
        Me.lbl40.Text = "Empty"
        Me.lbl40.Visible = False
        '
        'lbl20
        '
        Me.lbl20.AutoSize = True
        Me.lbl20.BackColor = System.Drawing.Color.Transparent
        Me.lbl20.Enabled = False
        Me.lbl20.Font = New System.Drawing.Font("Myanmar Text", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl20.ForeColor = System.Drawing.Color.Red
        Me.lbl20.Location = New System.Drawing.Point(10, 545)
        Me.lbl20.Name = "lbl20"
        Me.lbl20.Size = New System.Drawing.Size(40, 20)
        Me.lbl20.TabIndex = 63
        Me.lbl20.Text = "Empty"
        Me.lbl20.Visible = False
        '
        'lbl38
        '
        Me.lbl38.AutoSize = True
        Me.lbl38.BackColor = System.Drawing.Color.Transparent
        Me.lbl38.Enabled = False
        Me.lbl38.Font = New System.Drawing.Font("Viner Hand ITC", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl38.ForeColor = System.Drawing.Color.Black
        Me.lbl38.Location = New System.Drawing.Point(170, 487)
        Me.lbl38.Name = "lbl38"
        Me.lbl38.Size = New System.Drawing.Size(63, 26)
        Me.lbl38.TabIndex = 62
        Me.lbl38.Text = "Empty"
        Me.lbl38.Visible = False
        '
        'lbl39
        '
        Me.lbl39.AutoSize = True
        Me.lbl39.BackColor = System.Drawing.Color.Transparent
        Me.lbl39.Enabled = False
        Me.lbl39.Font = New System.Drawing.Font("Myanmar Text", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl39.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl39.Location = New System.Drawing.Point(191, 518)
        Me.lbl39.Name = "lbl39"
        Me.lbl39.Size = New System.Drawing.Size(40, 20)
        Me.lbl39.TabIndex = 61
        Me.lbl39.Text = "Empty"
        Me.lbl39.Visible = False
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.BackColor = System.Drawing.Color.Transparent
        Me.lbl6.Enabled = False
        Me.lbl6.Font = New System.Drawing.Font("Lucida Handwriting", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl6.ForeColor = System.Drawing.Color.Black
        Me.lbl6.Location = New System.Drawing.Point(7, 135)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(68, 21)
        Me.lbl6.TabIndex = 60
        Me.lbl6.Text = "Empty"
        Me.lbl6.Visible = False
        '
        'lbl9
        '
        Me.lbl9.AutoSize = True
        Me.lbl9.BackColor = System.Drawing.Color.Transparent
        Me.lbl9.Enabled = False
        Me.lbl9.Font = New System.Drawing.Font("Reem Kufi", 9.749999!, System.Drawing.FontStyle.Bold)
        Me.lbl9.ForeColor = System.Drawing.Color.Black
        Me.lbl9.Location = New System.Drawing.Point(16, 212)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(57, 25)
        Me.lbl9.TabIndex = 38
        Me.lbl9.Text = "Empty"
        Me.lbl9.Visible = False
        '
        'lbl25
        '
        Me.lbl25.AutoSize = True
        Me.lbl25.BackColor = System.Drawing.Color.Transparent
        Me.lbl25.Enabled = False
        Me.lbl25.Font = New System.Drawing.Font("Viner Hand ITC", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl25.ForeColor = System.Drawing.Color.Black
        Me.lbl25.Location = New System.Drawing.Point(170, 107)
        Me.lbl25.Name = "lbl25"
        Me.lbl25.Size = New System.Drawing.Size(43, 18)
        Me.lbl25.TabIndex = 41
        Me.lbl25.Text = "Empty"
        Me.lbl25.Visible = False
        '
        'lbl32
        '
        Me.lbl32.AutoSize = True
        Me.lbl32.BackColor = System.Drawing.Color.Transparent
        Me.lbl32.Enabled = False
        Me.lbl32.Font = New System.Drawing.Font("Viner Hand ITC", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl32.ForeColor = System.Drawing.Color.Red
        Me.lbl32.Location = New System.Drawing.Point(177, 293)
        Me.lbl32.Name = "lbl32"
        Me.lbl32.Size = New System.Drawing.Size(43, 18)
        Me.lbl32.TabIndex = 53
        Me.lbl32.Text = "Empty"
        Me.lbl32.Visible = False
        '
        'lbl11
        '
        Me.lbl11.AutoSize = True
        Me.lbl11.BackColor = System.Drawing.Color.Transparent
        Me.lbl11.Enabled = False
        Me.lbl11.Font = New System.Drawing.Font("Lucida Calligraphy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl11.ForeColor = System.Drawing.Color.LimeGreen
        Me.lbl11.Location = New System.Drawing.Point(12, 263)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(72, 21)
        Me.lbl11.TabIndex = 54
        Me.lbl11.Text = "Empty"
        Me.lbl11.Visible = False
        '
        'lbl37
        '
        Me.lbl37.AutoSize = True
        Me.lbl37.BackColor = System.Drawing.Color.Transparent
        Me.lbl37.Enabled = False
        Me.lbl37.Font = New System.Drawing.Font("Lucida Calligraphy", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl37.ForeColor = System.Drawing.Color.Green
        Me.lbl37.Location = New System.Drawing.Point(177, 445)
        Me.lbl37.Name = "lbl37"
        Me.lbl37.Size = New System.Drawing.Size(67, 21)
        Me.lbl37.TabIndex = 59
        Me.lbl37.Text = "Empty"
        Me.lbl37.Visible = False
        '
        'lbl14
        '
        Me.lbl14.AutoSize = True
        Me.lbl14.BackColor = System.Drawing.Color.Transparent
        Me.lbl14.Enabled = False
        Me.lbl14.Font = New System.Drawing.Font("Lucida Calligraphy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl14.ForeColor = System.Drawing.Color.LimeGreen
        Me.lbl14.Location = New System.Drawing.Point(9, 357)
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(72, 21)
        Me.lbl14.TabIndex = 62
        Me.lbl14.Text = "Empty"
        Me.lbl14.Visible = False
        '
        'lbl27
        '
        Me.lbl27.AutoSize = True
        Me.lbl27.BackColor = System.Drawing.Color.Transparent
        Me.lbl27.Enabled = False
        Me.lbl27.Font = New System.Drawing.Font("Viner Hand ITC", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl27.ForeColor = System.Drawing.Color.Red
        Me.lbl27.Location = New System.Drawing.Point(188, 155)
        Me.lbl27.Name = "lbl27"
        Me.lbl27.Size = New System.Drawing.Size(51, 21)
        Me.lbl27.TabIndex = 67
        Me.lbl27.Text = "Empty"
        Me.lbl27.Visible = False
        '
        'lbl24
        '
        Me.lbl24.AutoSize = True
        Me.lbl24.BackColor = System.Drawing.Color.Transparent
        Me.lbl24.Enabled = False
        Me.lbl24.Font = New System.Drawing.Font("Viner Hand ITC", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl24.ForeColor = System.Drawing.Color.LimeGreen
        Me.lbl24.Location = New System.Drawing.Point(175, 77)
        Me.lbl24.Name = "lbl24"
        Me.lbl24.Size = New System.Drawing.Size(63, 26)
        Me.lbl24.TabIndex = 68
        Me.lbl24.Text = "Empty"
        Me.lbl24.Visible = False
        '
        'lbl36
        '
        Me.lbl36.AutoSize = True
        Me.lbl36.BackColor = System.Drawing.Color.Transparent
        Me.lbl36.Enabled = False
        Me.lbl36.Font = New System.Drawing.Font("Viner Hand ITC", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl36.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbl36.Location = New System.Drawing.Point(179, 417)
        Me.lbl36.Name = "lbl36"
        Me.lbl36.Size = New System.Drawing.Size(43, 18)
        Me.lbl36.TabIndex = 69
        Me.lbl36.Text = "Empty"
        Me.lbl36.Visible = False
        '
        'frmPilotRosterView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(505, 577)
        Me.Controls.Add(Me.lbl36)
        Me.Controls.Add(Me.lbl24)
        Me.Controls.Add(Me.lbl27)
        Me.Controls.Add(Me.lbl17)
        Me.Controls.Add(Me.lbl19)
        Me.Controls.Add(Me.lbl40)
        Me.Controls.Add(Me.lbl20)
        Me.Controls.Add(Me.lbl14)
        Me.Controls.Add(Me.lbl38)
        Me.Controls.Add(Me.lbl39)
        Me.Controls.Add(Me.lbl6)
        Me.Controls.Add(Me.lbl37)
        Me.Controls.Add(Me.lbl18)
        Me.Controls.Add(Me.lbl5)
        Me.Controls.Add(Me.lbl34)
        Me.Controls.Add(Me.lbl35)
        Me.Controls.Add(Me.lbl15)
        Me.Controls.Add(Me.lbl11)
        Me.Controls.Add(Me.lbl16)
        Me.Controls.Add(Me.lbl32)
        Me.Controls.Add(Me.lbl33)
        Me.Controls.Add(Me.lbl13)
        Me.Controls.Add(Me.lbl31)
        Me.Controls.Add(Me.lbl12)
        Me.Controls.Add(Me.lbl29)
        Me.Controls.Add(Me.lbl30)
        Me.Controls.Add(Me.lbl8)
        Me.Controls.Add(Me.lbl10)
        Me.Controls.Add(Me.lbl28)
        Me.Controls.Add(Me.lbl7)
        Me.Controls.Add(Me.lbl26)
        Me.Controls.Add(Me.lbl4)
        Me.Controls.Add(Me.lbl25)
        Me.Controls.Add(Me.lbl22)
        Me.Controls.Add(Me.lbl23)
        Me.Controls.Add(Me.lbl9)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.lbl3)
        Me.Controls.Add(Me.lbl21)
        Me.Controls.Add(Me.lbl1)
        Me.Font = New System.Drawing.Font("Myanmar Text", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.LightCyan
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "frmPilotRosterView"
        Me.Text = "Roster"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl21 As Label
    Friend WithEvents lbl1 As Label
    Friend WithEvents lbl2 As Label
    Friend WithEvents lbl3 As Label
    Friend WithEvents lbl22 As Label
    Friend WithEvents lbl23 As Label
    Friend WithEvents lbl26 As Label
    Friend WithEvents lbl4 As Label
    Friend WithEvents lbl31 As Label
    Friend WithEvents lbl12 As Label
    Friend WithEvents lbl29 As Label
    Friend WithEvents lbl30 As Label
    Friend WithEvents lbl8 As Label
    Friend WithEvents lbl10 As Label
    Friend WithEvents lbl28 As Label
    Friend WithEvents lbl7 As Label
    Friend WithEvents lbl18 As Label
    Friend WithEvents lbl5 As Label
    Friend WithEvents lbl34 As Label
    Friend WithEvents lbl35 As Label
    Friend WithEvents lbl15 As Label
    Friend WithEvents lbl16 As Label
    Friend WithEvents lbl33 As Label
    Friend WithEvents lbl13 As Label
    Friend WithEvents lbl17 As Label
    Friend WithEvents lbl19 As Label
    Friend WithEvents lbl40 As Label
    Friend WithEvents lbl20 As Label
    Friend WithEvents lbl38 As Label
    Friend WithEvents lbl39 As Label
    Friend WithEvents lbl6 As Label
    Friend WithEvents lbl9 As Label
    Friend WithEvents lbl25 As Label
    Friend WithEvents lbl32 As Label
    Friend WithEvents lbl11 As Label
    Friend WithEvents lbl37 As Label
    Friend WithEvents lbl14 As Label
    Friend WithEvents lbl27 As Label
    Friend WithEvents lbl24 As Label
    Friend WithEvents lbl36 As Label
End Class
