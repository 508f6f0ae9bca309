Partial Class Plantillado
    Inherits System.Windows.Forms.Form

    Public WithEvents MainMenu1 As MenuStrip
    Public WithEvents mnufile As ToolStripMenuItem
    Public WithEvents mnuexit As ToolStripMenuItem
End Class
