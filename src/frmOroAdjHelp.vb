' SHELL: to be written (lead's compile placeholder).
Friend Class frmOroAdjHelp
    Inherits System.Windows.Forms.Form
End Class
