<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKneeboard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKneeboard))
        Me.pbKneeboard = New System.Windows.Forms.PictureBox()
        Me.lblNumOfNum = New System.Windows.Forms.Label()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        CType(Me.pbKneeboard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbKneeboard
        '
        Me.pbKneeboard.Location = New System.Drawing.Point(12, 40)
        Me.pbKneeboard.Name = "pbKneeboard"
        Me.pbKneeboard.Size = New System.Drawing.Size(530, 612)
        Me.pbKneeboard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbKneeboard.TabIndex = 0
        Me.pbKneeboard.TabStop = False
        '
        'lblNumOfNum
        '
        Me.lblNumOfNum.AutoSize = True
        Me.lblNumOfNum.Location = New System.Drawing.Point(242, 11)
        Me.lblNumOfNum.Name = "lblNumOfNum"
        Me.lblNumOfNum.Size = New System.Drawing.Size(34, 13)
        Me.lblNumOfNum.TabIndex = 1
        Me.lblNumOfNum.Text = "0 of 0"
        '
        'btnPrev
        '
        Me.btnPrev.Location = New System.Drawing.Point(12, 11)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(75, 23)
        Me.btnPrev.TabIndex = 2
        Me.btnPrev.Text = "Previous"
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(467, 11)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 3
        Me.btnNext.Text = "Next"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'frmKneeboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(556, 664)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.lblNumOfNum)
        Me.Controls.Add(Me.pbKneeboard)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmKneeboard"
        Me.Text = "Kneeboard"
        CType(Me.pbKneeboard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pbKneeboard As PictureBox
    Friend WithEvents lblNumOfNum As Label
    Friend WithEvents btnPrev As Button
    Friend WithEvents btnNext As Button
End Class
