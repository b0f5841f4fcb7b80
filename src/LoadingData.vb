''' <summary>
''' Class whose constructor only runs the designer-generated InitializeComponent setup.
''' </summary>
Friend Class LoadingData

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
