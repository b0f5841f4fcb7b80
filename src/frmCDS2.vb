' SHELL: to be written (lead's compile placeholder).
Friend Class frmCDS2
    Inherits System.Windows.Forms.Form
End Class
