<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConversions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConversions))
        Me.KmRb = New System.Windows.Forms.RadioButton()
        Me.SmRb = New System.Windows.Forms.RadioButton()
        Me.NmRb = New System.Windows.Forms.RadioButton()
        Me.KmTxt = New System.Windows.Forms.TextBox()
        Me.SmTxt = New System.Windows.Forms.TextBox()
        Me.NmTxt = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'KmRb
        '
        Me.KmRb.AutoSize = True
        Me.KmRb.Location = New System.Drawing.Point(224, 38)
        Me.KmRb.Name = "KmRb"
        Me.KmRb.Size = New System.Drawing.Size(40, 17)
        Me.KmRb.TabIndex = 11
        Me.KmRb.TabStop = True
        Me.KmRb.Text = "Km"
        Me.KmRb.UseVisualStyleBackColor = True
        '
        'SmRb
        '
        Me.SmRb.AutoSize = True
        Me.SmRb.Location = New System.Drawing.Point(118, 38)
        Me.SmRb.Name = "SmRb"
        Me.SmRb.Size = New System.Drawing.Size(40, 17)
        Me.SmRb.TabIndex = 10
        Me.SmRb.TabStop = True
        Me.SmRb.Text = "Sm"
        Me.SmRb.UseVisualStyleBackColor = True
        '
        'NmRb
        '
        Me.NmRb.AutoSize = True
        Me.NmRb.Location = New System.Drawing.Point(12, 38)
        Me.NmRb.Name = "NmRb"
        Me.NmRb.Size = New System.Drawing.Size(41, 17)
        Me.NmRb.TabIndex = 9
        Me.NmRb.TabStop = True
        Me.NmRb.Text = "Nm"
        Me.NmRb.UseVisualStyleBackColor = True
        '
        'KmTxt
        '
        Me.KmTxt.Location = New System.Drawing.Point(224, 12)
        Me.KmTxt.Name = "KmTxt"
        Me.KmTxt.Size = New System.Drawing.Size(100, 20)
        Me.KmTxt.TabIndex = 8
        '
        'SmTxt
        '
        Me.SmTxt.Location = New System.Drawing.Point(118, 12)
        Me.SmTxt.Name = "SmTxt"
        Me.SmTxt.Size = New System.Drawing.Size(100, 20)
        Me.SmTxt.TabIndex = 7
        '
        'NmTxt
        '
        Me.NmTxt.Location = New System.Drawing.Point(12, 12)
        Me.NmTxt.Name = "NmTxt"
        Me.NmTxt.Size = New System.Drawing.Size(100, 20)
        Me.NmTxt.TabIndex = 6
        '
        'frmConversions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(352, 61)
        Me.Controls.Add(Me.KmRb)
        Me.Controls.Add(Me.SmRb)
        Me.Controls.Add(Me.NmRb)
        Me.Controls.Add(Me.KmTxt)
        Me.Controls.Add(Me.SmTxt)
        Me.Controls.Add(Me.NmTxt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConversions"
        Me.Text = "Conversions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents KmRb As RadioButton
    Friend WithEvents SmRb As RadioButton
    Friend WithEvents NmRb As RadioButton
    Friend WithEvents KmTxt As TextBox
    Friend WithEvents SmTxt As TextBox
    Friend WithEvents NmTxt As TextBox
End Class
