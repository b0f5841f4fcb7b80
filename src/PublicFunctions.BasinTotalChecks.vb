Option Strict Off
Option Explicit On

Partial Module PublicFunctions

    ''' <summary>
    ''' True for the basin total record of a binary output file (*.BD1): a record whose structure
    ''' ID or name, trimmed and in any case, is "Basin" or begins "Basin Total". The model writes one
    ''' record per structure of the scenario; such an aggregate is not a structure of its own, so
    ''' the AWAS import file leaves it out.
    ''' </summary>
    Public Function CheckForBasinStructure(ByVal id As String, ByVal name As String) As Boolean
        Dim s As String
        For Each s In New String() {LCase(Trim(id)), LCase(Trim(name))}
            If s = "basin" Or s Like "basin total*" Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' True for a sub-basin total record: one whose structure ID or name begins "Sub-basin",
    ''' "Subbasin" or "Sub basin", in any case.
    ''' </summary>
    Public Function CheckForSubBasinStructure(ByVal id As String, ByVal name As String) As Boolean
        Dim s As String
        For Each s In New String() {LCase(Trim(id)), LCase(Trim(name))}
            If s Like "sub-basin*" Or s Like "subbasin*" Or s Like "sub basin*" Then Return True
        Next
        Return False
    End Function

End Module
