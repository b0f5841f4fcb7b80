' SHELL: to be written (lead's compile placeholder).
Friend Class frmScenSave
    Inherits System.Windows.Forms.Form
End Class
