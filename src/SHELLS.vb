' SHELL: to be written (lead's compile placeholders).
Partial Module PublicFunctions
    Sub CreateMonthlySingleStructureFileFromDataTable(ByVal myFileName As String, ByVal headerLines() As String, ByVal commentRecords() As String, ByVal headerRecord As String, ByVal rows() As DataRow)
    End Sub
End Module
