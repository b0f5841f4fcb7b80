Option Strict Off
Option Explicit On
Imports NetTopologySuite.IO.Esri.Dbf

Partial Module PublicFunctions

    ''' <summary>
    ''' Reads a dBase table (the attribute table of a GIS layer) into one DataTable of ds, a column
    ''' for each field. Returns False when the file cannot be read. The file is closed again before
    ''' the function returns, so the caller can delete it.
    ''' </summary>
    Public Function dbf_load_into_dataset(ByVal dbfFile As String, ByRef ds As DataSet) As Boolean
        Try
            Using reader As New DbfReader(dbfFile)
                Dim table As DataTable = ds.Tables.Add(IO.Path.GetFileNameWithoutExtension(dbfFile))
                For Each field As Fields.DbfField In reader.Fields
                    table.Columns.Add(field.Name, GetType(Object))
                Next
                For Each record In reader
                    Dim row As DataRow = table.NewRow()
                    For Each fieldName As String In record.GetNames()
                        row(fieldName) = If(record(fieldName), DBNull.Value)
                    Next
                    table.Rows.Add(row)
                Next
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
