' SHELL: to be written (lead's compile placeholder).
Friend Class StateCUWizardAssumptionsForm
    Inherits System.Windows.Forms.Form
End Class
