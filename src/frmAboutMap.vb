' SHELL: to be written (lead's compile placeholder).
Friend Class frmAboutMap
    Inherits System.Windows.Forms.Form
    Public WithEvents Label1, Label2, Label3, Label4, Label5, Label6, Label7 As New System.Windows.Forms.Label
End Class
