' Resets module-level scenario state and parses single lines from text lists that pair an
' identifier with a name. The two Initialize routines set the file-name strings, GIS file names
' and their flags, the record year bounds, the idcode arrays and the OroPptAdj/OroTmpAdj table to
' empty strings or zero. CommentLine tests only the first character of a line for '#'.
' GetRCUParameters and GetGISParameters each strip a trailing '#' comment from the caller's
' string, split the rest into an ID and a name, and return True only when both parts are non-empty
' after trimming.
Partial Module OpenScenario
    ''' <summary>
    ''' Each GIS file name is cleared together with its paired flag, so a flag of 0 always goes with
    ''' an empty name after this runs.
    ''' </summary>
    Public Sub InitializeScenarioFileNames()
        ccufile = ""
        clifile = ""
        strFile = ""
        tmpfile = ""
        pptfile = ""
        fdfile = ""
        cchfile = ""
        kbcfile = ""
        cdsfile = ""
        ddhfile = ""
        pvhfile = ""
        ipyfile = ""
        ddrfile = ""
        admfile = ""
        addfile = ""
        dddfile = ""
        drafile = ""
        kpmfile = ""
        tmxfile = ""
        tmnfile = ""
        pdyfile = ""
        solfile = ""
        vapfile = ""
        wndfile = ""
        kmhfile = ""

        gisfile = ""
        gisflag = 0
        stategis = ""
        stateflag = 0
        divgis = ""
        divflag = 0
        hydrogis = ""
        hydroflag = 0
        strucgis = ""
        strucflag = 0
        climgis = ""
        climflag = 0

    End Sub

    ''' <summary>
    ''' The idcode arrays are cleared up to their current UBound, so resizing them needs no change
    ''' here. The OroPptAdj and OroTmpAdj table uses fixed bounds instead.
    ''' </summary>
    Public Sub InitializeScenarioVariables()
        Dim i, j As Short

        intRecBegYr = 0
        intRecEndYr = 0

        For i = 0 To UBound(idcodep)
            idcodep(i) = 0
        Next i
        For i = 0 To UBound(idcodet)
            idcodet(i) = 0
        Next i
        For i = 0 To UBound(idcodef)
            idcodef(i) = 0
        Next i
        For i = 0 To UBound(idcodef)
            idcodef(i) = 0
        Next i

        For i = 0 To UBound(idcodetmx)
            idcodetmx(i) = 0
        Next i
        For i = 0 To UBound(idcodetmn)
            idcodetmn(i) = 0
        Next i
        For i = 0 To UBound(idcodepdy)
            idcodepdy(i) = 0
        Next i
        For i = 0 To UBound(idcodewnd)
            idcodewnd(i) = 0
        Next i
        For i = 0 To UBound(idcodevap)
            idcodevap(i) = 0
        Next i
        For i = 0 To UBound(idcodesol)
            idcodesol(i) = 0
        Next i
        ' The bounds 1 to 800 and 1 to 5 are hard-coded. Index 0 in either dimension is left as
        ' is, and the arrays must be at least this large or an out-of-range error is raised.
        For i = 1 To 800
            For j = 1 To 5
                OroPptAdj(i, j) = ""
                OroTmpAdj(i, j) = ""
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Leading spaces count, so '  # note' is not treated as a comment. An empty line gives an
    ''' empty Left result and so returns False.
    ''' </summary>
    Public Function CommentLine(ByRef strFileLine As String) As Boolean

        Select Case LCase(Left(strFileLine, 1))
            Case "#"
                Return True
            Case Else
                Return False
        End Select

    End Function

    ''' <summary>
    ''' Accepts 'ID = Name', 'ID = "Name"' or 'Name, ID'; the comma form puts the name first.
    ''' Because strRCUFileLine is ByRef, removing a trailing comment also shortens the caller's
    ''' string.
    ''' </summary>
    Public Function GetRCUParameters(ByRef strRCUFileLine As String, ByRef rcuName As String, ByRef rcuID As String) As Boolean
        Dim index As Short
        Dim pos As Short
        Dim separator As String
        Dim flag As Boolean

        '   Remove any comments
        separator = "#"
        pos = InStr(1, strRCUFileLine, separator)
        ' A '#' at position 1 means the whole line is a comment. The function then returns False
        ' at once and leaves rcuName and rcuID as the caller passed them.
        Select Case pos
            Case 0
            Case 1
                flag = False
                GetRCUParameters = flag
                Exit Function
            Case Else
                ' Example: 'A1 = Basin # note' becomes 'A1 = Basin ' before it is split.
                strRCUFileLine = Left(strRCUFileLine, pos - 1)
        End Select

        '   Determine type of format (i.e. RCU, Name or RCU, "Name")
        index = InStr(1, strRCUFileLine, "=")
        ' The '=' form is tested first, so a line holding both '=' and ',' is split at the '='.
        If index = 0 Then
            '       Next try RCU, Name format
            index = InStr(1, strRCUFileLine, ",")
            If index = 0 Then
                '   Give up
                rcuName = ""
                rcuID = ""
                flag = False
            Else
                rcuName = Trim(Mid$(strRCUFileLine, 1, index - 1))
                rcuID = Trim(Mid$(strRCUFileLine, index + 1))
                '           Allow more than 3 numbers for rcuID, e.g. large number of hydrology units
                index = InStr(1, rcuID, " ")
                If index = 0 Then
                Else
                    ' The ID is cut at its first space: 'Upper, 1203 extra' gives rcuName 'Upper'
                    ' and rcuID '1203'.
                    rcuID = Mid$(rcuID, 1, index - 1)
                End If
                If Len(rcuName) = 0 Or Len(rcuID) = 0 Then
                    flag = False
                Else
                    flag = True
                End If
            End If
        Else
            rcuID = Trim(Mid$(strRCUFileLine, 1, index - 1))
            rcuName = Trim(Mid$(strRCUFileLine, index + 1))
            index = InStr(1, rcuName, Chr(34))
            ' The position of the first quote decides the name form. At 0 the trimmed text is
            ' taken as is, and at 1 the name is quoted. Any later position, such as a quote inside
            ' an unquoted name, is rejected.
            Select Case index
                Case 0
                    If Len(rcuName) = 0 Or Len(rcuID) = 0 Then
                        flag = False
                    Else
                        flag = True
                    End If
                Case 1
                    ' The opening quote is dropped and the text up to the closing quote is kept:
                    ' 'X7 = "North Fork" tail' gives rcuName 'North Fork'. Text after the closing
                    ' quote is ignored, and a missing closing quote returns False.
                    rcuName = (Mid$(rcuName, 2))
                    index = InStr(1, rcuName, Chr(34))
                    If index = 0 Then
                        flag = False
                        GetRCUParameters = flag
                        Exit Function
                    End If
                    rcuName = Mid$(rcuName, 1, index - 1)
                    If Len(rcuName) = 0 Or Len(rcuID) = 0 Then
                        flag = False
                    Else
                        flag = True
                    End If
                Case Else
                    '           The name format is unknown (i.e. no quotes)
                    flag = False
            End Select
        End If
        GetRCUParameters = flag

    End Function

    ''' <summary>
    ''' Parses the same way as GetRCUParameters, with one more form. When neither '=' nor ',' is
    ''' present, 'ID : Name' or 'ID : "Name"' is tried, splitting at the first colon with the ID on
    ''' the left. The ByRef line is shortened in the same way when a comment is stripped.
    ''' </summary>
    Public Function GetGISParameters(ByRef strGISFileLine As String, ByRef gisName As String, ByRef gisID As String) As Boolean
        Dim index As Short
        Dim pos As Short
        Dim separator As String
        Dim flag As Boolean

        '   Remove any comments
        separator = "#"
        pos = InStr(1, strGISFileLine, separator)
        ' As in GetRCUParameters, a line that starts with '#' returns False without touching
        ' gisName or gisID.
        Select Case pos
            Case 0
            Case 1
                flag = False
                GetGISParameters = flag
                Exit Function
            Case Else
                strGISFileLine = Left(strGISFileLine, pos - 1)
        End Select

        '   Determine type of format (i.e. RCU, Name or RCU, "Name")
        index = InStr(1, strGISFileLine, "=")
        If index = 0 Then
            '       Next try RCU, Name format
            index = InStr(1, strGISFileLine, ",")
            If index = 0 Then
                ' The tests run in the order '=', ',', ':', so 'A:B, C' is split at the comma,
                ' giving gisName 'A:B' and gisID 'C'.
                index = InStr(1, strGISFileLine, ":")
                If index = 0 Then
                    '   Give up
                    gisName = ""
                    gisID = ""
                    flag = False
                Else
                    ' The colon form reuses the quoted-name handling of the '=' branch: 'H4 :
                    ' "Delta"' gives gisID 'H4' and gisName 'Delta'.
                    gisID = Trim(Mid$(strGISFileLine, 1, index - 1))
                    gisName = Trim(Mid$(strGISFileLine, index + 1))
                    index = InStr(1, gisName, Chr(34))
                    Select Case index
                        Case 0
                            If Len(gisName) = 0 Or Len(gisID) = 0 Then
                                flag = False
                            Else
                                flag = True
                            End If
                        Case 1
                            gisName = (Mid$(gisName, 2))
                            index = InStr(1, gisName, Chr(34))
                            If index = 0 Then
                                flag = False
                                GetGISParameters = flag
                                Exit Function
                            End If
                            gisName = Mid$(gisName, 1, index - 1)
                            If Len(gisName) = 0 Or Len(gisID) = 0 Then
                                flag = False
                            Else
                                flag = True
                            End If
                        Case Else
                            '           The name format is unknown (i.e. no quotes)
                            flag = False
                    End Select
                End If
            Else
                gisName = Trim(Mid$(strGISFileLine, 1, index - 1))
                gisID = Trim(Mid$(strGISFileLine, index + 1))
                '           Allow more than 3 numbers for gisID, e.g. large number of hydrology units
                index = InStr(1, gisID, " ")
                If index = 0 Then
                Else
                    gisID = Mid$(gisID, 1, index - 1)
                End If
                If Len(gisName) = 0 Or Len(gisID) = 0 Then
                    flag = False
                Else
                    flag = True
                End If
            End If
        Else
            ' In the '=' form the ID is left of the sign: 'G12 = "Lake"' gives gisID 'G12' and
            ' gisName 'Lake'.
            gisID = Trim(Mid$(strGISFileLine, 1, index - 1))
            gisName = Trim(Mid$(strGISFileLine, index + 1))
            index = InStr(1, gisName, Chr(34))
            Select Case index
                Case 0
                    If Len(gisName) = 0 Or Len(gisID) = 0 Then
                        flag = False
                    Else
                        flag = True
                    End If
                Case 1
                    gisName = (Mid$(gisName, 2))
                    index = InStr(1, gisName, Chr(34))
                    If index = 0 Then
                        flag = False
                        GetGISParameters = flag
                        Exit Function
                    End If
                    gisName = Mid$(gisName, 1, index - 1)
                    If Len(gisName) = 0 Or Len(gisID) = 0 Then
                        flag = False
                    Else
                        flag = True
                    End If
                Case Else
                    '           The name format is unknown (i.e. no quotes)
                    flag = False
            End Select
        End If
        ' When False is returned after a split, gisName and gisID may still hold partial values,
        ' so callers should check the result before using them.
        GetGISParameters = flag

    End Function

End Module
