Partial Class frmWBSum_New
	Inherits System.Windows.Forms.Form
	Public WithEvents Open As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Save As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Exit_Renamed As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _File_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Graph As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Summary As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Tabular As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents AWASImport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents View As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menuInputFileInfo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Help As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
End Class
