' SHELL: to be written (lead's compile placeholder).
Friend Class StructureDiversionTypesSelectionForm
    Inherits System.Windows.Forms.Form
    Public WDID As String
End Class
