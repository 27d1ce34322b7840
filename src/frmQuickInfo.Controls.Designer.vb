Partial Class frmQuickInfo
    Inherits System.Windows.Forms.Form

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnaRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtRename As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents mnuRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tips As System.Windows.Forms.ToolTip
    Friend WithEvents FormSizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuR1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuR2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuR3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuR4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuR5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCols As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuC1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuC2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuC3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuC4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuC5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
End Class
