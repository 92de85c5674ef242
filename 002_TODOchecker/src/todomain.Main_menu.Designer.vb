Partial Class todomain
    Inherits System.Windows.Forms.Form

    Public WithEvents MainMenu1 As MenuStrip
    Public WithEvents tree_menu As ToolStripMenuItem
    Public WithEvents t_add As ToolStripMenuItem
    Public WithEvents t_nam As ToolStripMenuItem
    Public WithEvents t_dell As ToolStripMenuItem
    Public WithEvents list_menu As ToolStripMenuItem
    Public WithEvents l_add As ToolStripMenuItem
    Public WithEvents l_nam As ToolStripMenuItem
    Public WithEvents l_dell As ToolStripMenuItem
    Public WithEvents l_up As ToolStripMenuItem
    Public WithEvents l_down As ToolStripMenuItem
    Public WithEvents option_help As ToolStripMenuItem
    Public WithEvents edit As ToolStripMenuItem
    Public WithEvents OpenFileDialog1 As OpenFileDialog
End Class
