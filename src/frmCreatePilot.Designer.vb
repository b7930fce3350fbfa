<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreatePilot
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
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.SaveBtn = New System.Windows.Forms.Button()
        Me.NmTxt = New System.Windows.Forms.TextBox()
        Me.CallTxt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSaveToDisk = New System.Windows.Forms.Button()
        Me.txbLarpTitle = New System.Windows.Forms.TextBox()
        Me.txbPreferredTailNum = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxPreferredJob = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CancelBtn
        '
        Me.CancelBtn.Location = New System.Drawing.Point(246, 142)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(81, 23)
        Me.CancelBtn.TabIndex = 11
        Me.CancelBtn.Text = "Cancel/Done"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'SaveBtn
        '
        Me.SaveBtn.Location = New System.Drawing.Point(159, 142)
        Me.SaveBtn.Name = "SaveBtn"
        Me.SaveBtn.Size = New System.Drawing.Size(81, 23)
        Me.SaveBtn.TabIndex = 10
        Me.SaveBtn.Text = "Save to Plan"
        Me.SaveBtn.UseVisualStyleBackColor = True
        '
        'NmTxt
        '
        Me.NmTxt.Location = New System.Drawing.Point(125, 30)
        Me.NmTxt.Name = "NmTxt"
        Me.NmTxt.Size = New System.Drawing.Size(199, 20)
        Me.NmTxt.TabIndex = 9
        '
        'CallTxt
        '
        Me.CallTxt.Location = New System.Drawing.Point(125, 6)
        Me.CallTxt.Name = "CallTxt"
        Me.CallTxt.Size = New System.Drawing.Size(103, 20)
        Me.CallTxt.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(62, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Full Name:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(73, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Callsign:"
        '
        'btnSaveToDisk
        '
        Me.btnSaveToDisk.Location = New System.Drawing.Point(9, 142)
        Me.btnSaveToDisk.Name = "btnSaveToDisk"
        Me.btnSaveToDisk.Size = New System.Drawing.Size(118, 23)
        Me.btnSaveToDisk.TabIndex = 18
        Me.btnSaveToDisk.Text = "Save to Plan and File"
        Me.btnSaveToDisk.UseVisualStyleBackColor = True
        '
        'txbLarpTitle
        '
        Me.txbLarpTitle.Location = New System.Drawing.Point(125, 56)
        Me.txbLarpTitle.Name = "txbLarpTitle"
        Me.txbLarpTitle.Size = New System.Drawing.Size(103, 20)
        Me.txbLarpTitle.TabIndex = 19
        Me.txbLarpTitle.Text = "Lt."
        '
        'txbPreferredTailNum
        '
        Me.txbPreferredTailNum.Location = New System.Drawing.Point(125, 82)
        Me.txbPreferredTailNum.Name = "txbPreferredTailNum"
        Me.txbPreferredTailNum.Size = New System.Drawing.Size(57, 20)
        Me.txbPreferredTailNum.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(89, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Title:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Preffered Tail Number:"
        '
        'cbxPreferredJob
        '
        Me.cbxPreferredJob.FormattingEnabled = True
        Me.cbxPreferredJob.Location = New System.Drawing.Point(125, 109)
        Me.cbxPreferredJob.Name = "cbxPreferredJob"
        Me.cbxPreferredJob.Size = New System.Drawing.Size(199, 21)
        Me.cbxPreferredJob.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(36, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Preffered ""JOB"""
        '
        'frmCreatePilot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(339, 171)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbxPreferredJob)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txbPreferredTailNum)
        Me.Controls.Add(Me.txbLarpTitle)
        Me.Controls.Add(Me.btnSaveToDisk)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.SaveBtn)
        Me.Controls.Add(Me.NmTxt)
        Me.Controls.Add(Me.CallTxt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmCreatePilot"
        Me.Text = "Report For Duty"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents SaveBtn As System.Windows.Forms.Button
    Friend WithEvents NmTxt As System.Windows.Forms.TextBox
    Friend WithEvents CallTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSaveToDisk As System.Windows.Forms.Button
    Friend WithEvents txbLarpTitle As System.Windows.Forms.TextBox
    Friend WithEvents txbPreferredTailNum As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxPreferredJob As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
