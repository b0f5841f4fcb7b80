' SHELL: to be written (lead's compile placeholder).
Friend Class SavingData
    Inherits System.Windows.Forms.Form
End Class
