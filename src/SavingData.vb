''' <summary>
''' Shows a fixed message with no control box while an editor writes its file, so the caller must
''' close it. The twin of LoadingData.
''' </summary>
Friend Class SavingData
    Inherits LoadingData

    Public Sub New()
        MyBase.New()
        Me.Name = "SavingData"
        Me.LoadingDataLabel.Text = "Please wait, saving data to files..."
    End Sub

End Class
