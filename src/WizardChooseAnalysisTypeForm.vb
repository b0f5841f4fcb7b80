' SHELL: to be written (lead's compile placeholder).
Friend Class WizardChooseAnalysisTypeForm
    Inherits System.Windows.Forms.Form
End Class
