' SHELL: to be written (lead's compile placeholder).
Friend Class frmAboutStateCU
    Inherits System.Windows.Forms.Form
End Class
