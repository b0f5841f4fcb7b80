' SHELL: to be written (lead's compile placeholder).
Friend Class Newcrop
    Inherits System.Windows.Forms.Form
End Class
