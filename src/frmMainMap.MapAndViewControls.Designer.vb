Partial Class frmMainMap
    Inherits System.Windows.Forms.Form

    Friend WithEvents LoadPilotToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RulerEditTextbox As TextBox
    Friend WithEvents MapPbox As PictureBox
    Friend WithEvents MapScrollPanel As Panel
    Friend WithEvents FFTimeLbl As Label
    Friend WithEvents ArrivalLbl As Label
    Friend WithEvents KmTotalLbl As Label
    Friend WithEvents SmTotalLbl As Label
    Friend WithEvents NmTotalLbl As Label
    Friend WithEvents KmLbl As Label
    Friend WithEvents SmLbl As Label
    Friend WithEvents TopMenuGb As GroupBox
    Friend WithEvents NmLbl As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lblMode As Label
    Friend WithEvents NewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label4 As Label
    Friend WithEvents AddFirstLegBtn As Button
    Friend WithEvents RbViewWpt As RadioButton
    Friend WithEvents RbViewLegs As RadioButton
    Friend WithEvents WptDetailRbtn As RadioButton
    Friend WithEvents LegDetailRbtn As RadioButton
    Friend WithEvents WptAllDataRbtn As RadioButton
    Friend WithEvents LegAllDataRbtn As RadioButton
    Friend WithEvents WptAllRbtn As RadioButton
    Friend WithEvents LegAllRbtn As RadioButton
    Friend WithEvents FriendlyAirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FriendlyTankerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FriendlyRadarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FriendlyHeliToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FriendlyAirCreateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnemyAirToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnemyTankerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnemyRadarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnemyHeliToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnemyAirCreateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CreateCustomAndSaveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddCreateMapAirfieldsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddDivertToLegToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents chbDivert As CheckBox
    Friend WithEvents DeleteLastWaypointToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cbxMapVisibility As CheckBox
End Class
