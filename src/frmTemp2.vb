' SHELL: to be written (lead's compile placeholder).
Friend Class frmTemp2
    Inherits System.Windows.Forms.Form
End Class
