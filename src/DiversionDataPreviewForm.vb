' SHELL: to be written (lead's compile placeholder).
Friend Class DiversionDataPreviewForm
    Inherits System.Windows.Forms.Form
    Public WDID As String
End Class
