Partial Module OpenScenario

    'DESCRIPTION: Splits a string by a delimiter but ignores those inside a string qualifier
    '
    'EXAMPLE: SmartSplit2("A , 'B,X', C, 'D,X,Y,Z'", ",", "'", True)
    '   Returns: {"A ", " 'B,X'", " C", " 'D,X,Y,Z'"}
    '
    'ARGUMENTS:
    '   expression as string:
    '       String to be split
    '   delimiter as string:
    '       Delimiter by which to instr the string
    '   qualifier as string:
    '       String qualifier that prevents the string from being split even if the delimiter is found within
    '   ignoreCase as boolean:
    '       Whether to ignore case when looking for the delimiter or qualifier
    '
    'RETURNS: The split string in an array of strings

    Public Function SmartSplit2(ByVal expression As String, ByVal delimiter As String, _
     ByVal qualifier As String, ByVal ignoreCase As Boolean) As String()
        'Options -- Adjust as needed
        '   Multiline: If the string being tested consists of multiple lines, $ in the RegEx expression
        '       will match both the end of the string as well as the end of each line
        '       so that it behaves as expected
        '   Compiled: Increases performance of regular expression at expense of construction time
        '       Recommended as RegEx will be executed 1+ times.  More times = higher benefit
        Dim regexOptions As System.Text.RegularExpressions.RegexOptions = _
                System.Text.RegularExpressions.RegexOptions.Multiline Or _
                System.Text.RegularExpressions.RegexOptions.Compiled
        'If option is set, make regex case insensitive
        If ignoreCase Then _
            regexOptions = regexOptions Or System.Text.RegularExpressions.RegexOptions.IgnoreCase

        'Contruct regular expression using passed parameters
        'Where the delimiter occurs
        Dim rgx As String = String.Format( _
                "{0}(?=(?:[^{1}]*{1}[^{1}]*{1})*(?![^{1}]*{1}))", _
                System.Text.RegularExpressions.Regex.Escape(delimiter), _
                System.Text.RegularExpressions.Regex.Escape(qualifier))
        'Split and return string
        Dim regex As New System.Text.RegularExpressions.Regex _
            (rgx, regexOptions)
        ' A delimiter splits only when the text after it holds an even number of qualifiers, so
        ' delimiters inside a quoted section stay put. The qualifier sits inside a character
        ' class, so it is meant to be one character. The groups are non-capturing, which keeps
        ' Regex.Split from adding their matched text to the result. Qualifiers stay in the pieces,
        ' and a trailing delimiter yields a final empty element.
        Return regex.Split(expression)
    End Function

    ''' <summary>
    ''' Same purpose as SmartSplit2 but scans one character at a time. Example:
    ''' SmartSplit1("A,'B,C',D", ",", "'", False) returns {"A", "'B,C'", "D"}.
    ''' </summary>
    Public Function SmartSplit1(ByVal expression As String, ByVal delimiter As String, _
         ByVal qualifier As String, ByVal ignoreCase As Boolean) As String()
        Dim inString As Boolean = False
        Dim startPos As Integer = 0
        Dim splitList As New ArrayList()
        Dim retArray() As String
        For i As Integer = 0 To expression.Length - 1
            ' The qualifier is tested before the delimiter, so a character matching both counts as
            ' a qualifier. A Nothing qualifier disables quoting, and a Nothing delimiter returns
            ' the whole string as one element.
            If Not qualifier Is Nothing AndAlso _
             String.Compare _
             (expression.Substring(i, qualifier.Length), _
              qualifier, ignoreCase) = 0 Then

                ' Each qualifier flips the quoted state, so an unmatched qualifier suppresses
                ' splitting for the rest of the string.
                inString = Not inString
            ElseIf Not inString AndAlso Not delimiter Is Nothing AndAlso _
            String.Compare _
            (expression.Substring(i, delimiter.Length), _
            delimiter, ignoreCase) = 0 Then
                splitList.Add(expression.Substring(startPos, i - startPos))
                ' Skipping exactly one character assumes a one-character delimiter.
                startPos = i + 1
            End If
        Next
        ' Unlike SmartSplit2, no trailing empty element is added: "A,B," gives {"A", "B"}.
        If startPos < expression.Length Then
            splitList.Add(expression.Substring(startPos, expression.Length - startPos))
        End If
        ' With no pieces, the bounds 0 To -1 give an empty array, as happens for an empty
        ' expression.
        ReDim retArray(0 To splitList.Count - 1)
        splitList.CopyTo(retArray)
        Return retArray
    End Function


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'GetFirstDelimitedParameter
    '
    'Purpose
    '   This function extracts the first comma delimited parameter from the passed string 
    'Variable Dictionary (alphabetically)
    ' strDelimiter      The input/output character used to separate parameters
    ' strComment        The input/output character used to denote a comment i.e., #
    '   strString           The input string array that contains the line read from the SMS *.map file
    '   strOut              The output string that contains the result of the function
    ' I               An Integer that tells the location of the comment character in strString
    ' j               An Integer that tells the location of the comma in strString
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function GetFirstDelimitedParameter(ByRef strString As String, ByRef strDelimiter As String, ByRef strComment As String) As String
        ' strString is ByRef and is consumed: each call returns the first field and leaves the
        ' rest of the line in strString, so repeated calls walk along the line.
        Dim strOut As String
        Dim I, j As Short
        If strString = "" Then
            strString = ""
            strOut = ""
            GetFirstDelimitedParameter = strOut
            Exit Function
        End If

        'Strip any comments
        I = InStr(1, strString, strComment)
        ' A comment at column 1 empties the line. Otherwise everything from the comment character
        ' on is dropped before the delimiter is searched.
        Select Case I
            Case 0
            Case 1
                strString = ""
                strOut = ""
                GetFirstDelimitedParameter = strOut
                Exit Function
            Case Else
                strString = Mid(strString, 1, I - 1)
        End Select
        ' Only the remaining line is trimmed, not the returned field. Example: "3 ,4 # note" with
        ' "," and "#" returns "3 " and leaves "4" in strString.
        strString = Trim(strString)

        If strString = "" Then
            strString = ""
            strOut = ""
            GetFirstDelimitedParameter = strOut
            Exit Function
        End If
        ' Mid with j - 1 and j + 1 assumes a one-character delimiter.
        j = InStr(1, strString, strDelimiter)
        Select Case j
            Case 0
                strOut = strString
                strString = ""
            ' A leading delimiter means an empty field. ",5" returns "" and leaves "5" for the
            ' next call.
            Case 1
                strOut = ""
                strString = Mid(strString, 2)
            Case Else
                strOut = Mid(strString, 1, j - 1)
                strString = Mid(strString, j + 1)
        End Select
        GetFirstDelimitedParameter = strOut
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' GetSecondSpaceDelimitedParameter
    '
    'Purpose
    '   This function extracts the second space delimited parameter from passed input file line
    ' Variable dictionary (alphabetically)
    '   i               The location of the "#" character which denotes the start of a comment
    '   j               The location of the first space in the string
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function GetSecondSpaceDelimitedParameter(ByRef strFileLine As String) As String
        ' strFileLine is ByRef, so the caller's line comes back trimmed with any comment removed.
        Dim I, j As Short
        Dim strPound As String

        strPound = "#"
        ' The comment character is fixed at "#" here, unlike GetFirstDelimitedParameter.
        I = InStr(1, strFileLine, strPound)
        If I = 1 Then
            GetSecondSpaceDelimitedParameter = ""
            'Comment character start in column 1 so return a null string
            Exit Function
        ElseIf I = 0 Then
            'do nothing
        Else
            'Comment, so do not consider the rest of the line
            strFileLine = Mid(strFileLine, 1, I - 1)
        End If

        ' Trimming first means leading spaces cannot make the first space be taken as the end of
        ' the first parameter.
        strFileLine = Trim(strFileLine)
        If Len(strFileLine) = 0 Then
            'Null string so return a null string
            GetSecondSpaceDelimitedParameter = ""
            Exit Function
        End If

        'Eliminate 1st parameter up to the first space
        j = InStr(1, strFileLine, " ")
        ' Everything after the first space is returned, not just the second token, and spaces
        ' between tokens are kept. "KEY   5 6" returns "  5 6".
        If j = 0 Then
            'No space so return a null string
            GetSecondSpaceDelimitedParameter = ""
            Exit Function
        End If
    
        'Good file image line
        GetSecondSpaceDelimitedParameter = Mid(strFileLine, j + 1)
    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'CheckForRequired_files
    '
    'Purpose
    '   This function checks for neccessary files before building the Dam Break condition file.
    'Variable Dictionary:
    '   ioption_        The flag that determines the type of solution method
    '       = 1         CU method section
    '       = 5         Dam break mehod section
    '   iclim_      The flag that determines if the station data is from CU climate runoff file or grid cell runoff file.
    '       iclim=0     data from CU climate runoff file
    '   iprec_  the flag that dtermines which option used to input precipitation
    '       0           no precip
    '       1           input once
    '       2           daily
    '       3           hourly
    '       4           intensity duration
    '   pptfile     variable that records gage file name
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function CheckForRequiredFiles(ByRef ioption_ As Short, ByRef iclim_ As Short, ByRef iprec_ As Short) As Boolean


        'Check for optional variable of precipitation
        Select Case ioption_

            ' Only flags 1 and 5 lead to a file check, and flag 2 always passes with no check.
            ' Every False result first shows a critical message box, so the call waits until the
            ' user dismisses it. The ByRef arguments are only read.
            Case 0
                MyMsgBoxPrompt = "Error:  Invalid CU method flag. " & ioption_ & " is not a valid value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check Input File"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                CheckForRequiredFiles = False

            ' Under flag 1, precipitation options 1 and 2 require pptfile, and 3 to 5 are rejected
            ' outright.
            Case 1
                Select Case (iclim_)
                    Case 0
                        Select Case (iprec_)
                            Case 0
                                CheckForRequiredFiles = True
                            Case 1, 2
                                If pptfile = "" Then
                                    MyMsgBoxPrompt = "Error: PPT file not specified."
                                    MyMsgBoxStyle = MsgBoxStyle.Critical
                                    MyMsgBoxTitle = "Check Required Files"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    CheckForRequiredFiles = False
                                Else
                                    CheckForRequiredFiles = True
                                End If
                            Case 3, 4, 5
                                MyMsgBoxPrompt = "Error: Invalid precip method selected for BC method."
                                MyMsgBoxStyle = MsgBoxStyle.Critical
                                MyMsgBoxTitle = "Check Required Files"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                CheckForRequiredFiles = False
                            Case Else
                                MyMsgBoxPrompt = "Error: Invalid precip method (iprec)."
                                MyMsgBoxStyle = MsgBoxStyle.Critical
                                MyMsgBoxTitle = "Check Required Files"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                CheckForRequiredFiles = False
                        End Select

                    ' This branch is identical to the iclim_ = 0 branch, so a change to one
                    ' usually belongs in both.
                    Case 1
                        Select Case (iprec_)
                            Case 0
                                CheckForRequiredFiles = True

                            Case 1, 2
                                If pptfile = "" Then
                                    MyMsgBoxPrompt = "Error: PPT file not specified."
                                    MyMsgBoxStyle = MsgBoxStyle.Critical
                                    MyMsgBoxTitle = "Check Required Files"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    CheckForRequiredFiles = False
                                Else
                                    CheckForRequiredFiles = True
                                End If
                            Case 3, 4, 5
                                MyMsgBoxPrompt = "Error: Invalid precip method selected for BC method."
                                MyMsgBoxStyle = MsgBoxStyle.Critical
                                MyMsgBoxTitle = "Check Required Files"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                CheckForRequiredFiles = False
                            Case Else
                                MyMsgBoxPrompt = "Error: Invalid precip method (iprec)."
                                MyMsgBoxStyle = MsgBoxStyle.Critical
                                MyMsgBoxTitle = "Check Required Files"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                CheckForRequiredFiles = False
                        End Select

                    Case Else
                        MyMsgBoxPrompt = "Error: Invalid climate station scenario flag (iclim)."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check Required Files"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        CheckForRequiredFiles = False
                End Select

            Case 2
                CheckForRequiredFiles = True

            Case 3
                MyMsgBoxPrompt = "Error: Invalid CU method flag. " & ioption_ & " is not a valid value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check Required Files"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                CheckForRequiredFiles = False

            Case 4
                MyMsgBoxPrompt = "Error: Invalid CU method flag. " & ioption_ & " is not a valid value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check Required Files"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                CheckForRequiredFiles = False

            ' Under flag 5 every precipitation option from 1 to 5 requires pdyfile instead of
            ' pptfile. Options 1 and 2 pass here without pptfile.
            Case 5
                Select Case (iclim_)
                    Case 0  'Climate data
                        Select Case (iprec_)
                            Case 0
                                CheckForRequiredFiles = True
                            ' iprec_ = 0 needs no file under either climate source.
                            Case 1 To 5
                                If pdyfile = "" Then
                                    MyMsgBoxPrompt = "Error: PDY file not specified."
                                    MyMsgBoxStyle = MsgBoxStyle.Critical
                                    MyMsgBoxTitle = "Check Required Files"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    CheckForRequiredFiles = False
                                Else
                                    CheckForRequiredFiles = True
                                End If
                            Case Else
                                MyMsgBoxPrompt = "Error: Invalid precip method (iprec)."
                                MyMsgBoxStyle = MsgBoxStyle.Critical
                                MyMsgBoxTitle = "Check Required Files"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                CheckForRequiredFiles = False
                        End Select
                    Case 1  'Grid cell data
                        Select Case (iprec_)
                            Case 0
                                CheckForRequiredFiles = True
                            Case 1 To 5
                                If pdyfile = "" Then
                                    MyMsgBoxPrompt = "Error: PDY file not specified."
                                    MyMsgBoxStyle = MsgBoxStyle.Critical
                                    MyMsgBoxTitle = "Check Required Files"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    CheckForRequiredFiles = False
                                Else
                                    CheckForRequiredFiles = True
                                End If
                            Case Else
                                MyMsgBoxPrompt = "Error: Invalid precip method (iprec)."
                                MyMsgBoxStyle = MsgBoxStyle.Critical
                                MyMsgBoxTitle = "Check Required Files"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                CheckForRequiredFiles = False
                        End Select
                    Case Else
                        MyMsgBoxPrompt = "Error: Invalid climate station scenario flag (iclim)."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check Required Files"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        CheckForRequiredFiles = False
                End Select

            Case Else
                MyMsgBoxPrompt = "Error: Invalid CU method flag. " & ioption_ & " is not a valid value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check Required Files"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                CheckForRequiredFiles = False

        End Select
        Exit Function

    End Function

End Module
