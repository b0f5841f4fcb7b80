Option Strict Off
Option Explicit On
Imports System.IO

Partial Module PublicFunctions

    ''' <summary>
    ''' Rewrites a monthly file with one record a structure and year (the DDH or PVH layout that
    ''' openscen reads into DDHFileData): the new header lines, the file's own comment records, its
    ''' period and units record, then each row as year (1-4), structure (6-17), the twelve months in
    ''' the row's column order, 8 wide from column 18, and the 10-wide total.
    ''' </summary>
    Public Sub CreateMonthlySingleStructureFileFromDataTable(ByVal myFileName As String, ByVal headerLines() As String, ByVal commentRecords() As String, ByVal headerRecord As String, ByVal rows() As DataRow)
        Using f As New StreamWriter(myFileName)
            For Each line As String In headerLines
                f.WriteLine(line)
            Next
            For Each line As String In commentRecords
                If line IsNot Nothing Then f.WriteLine(line)
            Next
            f.WriteLine(headerRecord)
            For Each row As DataRow In rows
                Dim record As String = row("Year").ToString.PadLeft(4) & " " & row("Structure").ToString.PadRight(12)
                For month As Integer = 2 To 13
                    record = record & Format(row(month), "0.0").PadLeft(8)
                Next
                f.WriteLine(record & Format(row("Tot"), "0.0").PadLeft(10))
            Next
        End Using
    End Sub

End Module
