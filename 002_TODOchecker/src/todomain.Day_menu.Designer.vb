Partial Class todomain
    Inherits System.Windows.Forms.Form

    Friend WithEvents d_before As ToolStripMenuItem
    Friend WithEvents d_today As ToolStripMenuItem
    Friend WithEvents d_next As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Public WithEvents S_help As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator
    Public WithEvents ver As ToolStripMenuItem
    Friend WithEvents t_before As ToolStripMenuItem
    Friend WithEvents t_next As ToolStripMenuItem
    Friend WithEvents l_fusen As ToolStripMenuItem
End Class
