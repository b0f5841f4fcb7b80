' SHELL: to be written (lead's compile placeholder).
Friend Class frmOutputFileInfo
    Inherits System.Windows.Forms.Form
End Class
