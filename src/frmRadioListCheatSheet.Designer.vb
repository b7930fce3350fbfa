<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRadioListCheatSheet
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.txbRadioList = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txbRadioList
        '
        Me.txbRadioList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txbRadioList.Multiline = True
        Me.txbRadioList.Name = "txbRadioList"
        Me.txbRadioList.ReadOnly = True
        Me.txbRadioList.ScrollBars = System.Windows.Forms.ScrollBars.Both
        '
        'frmRadioListCheatSheet
        '
        Me.ClientSize = New System.Drawing.Size(480, 400)
        Me.Controls.Add(Me.txbRadioList)
        Me.Name = "frmRadioListCheatSheet"
        Me.Text = "Radio List"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txbRadioList As TextBox
End Class
