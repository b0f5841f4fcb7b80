' SHELL: to be written (lead's compile placeholder).
Friend Class frmAWASOutputParametersDialog
    Inherits System.Windows.Forms.Form
    Public WithEvents BeginInputYearTextBox, EndInputYearTextBox, EndOutputYearTextBox As New System.Windows.Forms.TextBox
    Public WithEvents GroundwaterOptionsFlexGrid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
End Class
