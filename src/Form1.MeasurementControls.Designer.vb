Partial Class Form1

    Friend WithEvents ToolStripStatusLabel_VoltageSet As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_Current As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_ErrMax As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_Terminal As ToolStripStatusLabel
    Friend WithEvents CheckBox_FIT As CheckBox
    Friend WithEvents Label16 As Label
    Friend WithEvents NumericUpDown_Filter As NumericUpDown
    Friend WithEvents ToolStripButton_Start As ToolStripButton
    Friend WithEvents ToolStripButton_Stop As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripButton_Save As ToolStripButton
    Friend WithEvents ToolStripButton_Open As ToolStripButton
    Friend WithEvents ToolStripButton_Clear As ToolStripButton
    Friend WithEvents ToolStripButton_PNG As ToolStripButton
    Friend WithEvents ToolStripButton_CSV As ToolStripButton
    Friend WithEvents ToolStripButton_Copy As ToolStripButton
    Friend WithEvents WindowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DebugWindowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripProgressBar1 As ToolStripProgressBar
    Friend WithEvents AboutToolStripMenuItem1 As ToolStripMenuItem
End Class
