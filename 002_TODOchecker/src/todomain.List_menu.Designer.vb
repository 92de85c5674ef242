Partial Class todomain
    Inherits System.Windows.Forms.Form

    Friend WithEvents l_line As ToolStripMenuItem
    Friend WithEvents l_copy As ToolStripMenuItem
    Friend WithEvents t_csv As ToolStripMenuItem
    Friend WithEvents l_clear As ToolStripMenuItem
    Friend WithEvents b_add As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents b_dell As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents b_select As ToolStripMenuItem
End Class
