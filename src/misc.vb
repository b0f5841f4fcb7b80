' Gathers helper routines for a desktop program: finding and launching an external text editor,
' moving text between MSFlexGrid controls and the clipboard, deleting scratch files with fixed
' names from the data folder, and reading text files. SetupExternalTextEditor sets the shared
' ExternalTextEditorCommandString and ExternalTextEditorExists values, and ShowLogFile and
' DisplayTextFileInEditor check those values before launching anything, so setup has to run first
' for either to open a file. The grid routines work through the control's Clip property, which
' reads and writes the current selection as text with tabs between columns and carriage returns
' between rows.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module misc
    
    Sub ShowLogFile()
        
        ' The log path is built by joining datapath and logfile directly, with no separator added
        ' between them.
        If ExternalTextEditorExists Then
            If My.Computer.FileSystem.FileExists(datapath & logfile) Then
                DisplayTextFileInEditor(datapath & logfile)
            Else
                MsgBox("Log file does not exist - run simulation")
            End If
        Else
            MsgBox("Error: no external text editor available. Set-up an external text editor from the Tools menu.")
        End If
        
    End Sub
    
    ''' <summary>
    ''' Returns False without launching anything if the file is missing, no editor is flagged, the
    ''' command string is empty, or the command is not an existing file. Returns True only after all
    ''' four checks pass.
    ''' </summary>
    Function DisplayTextFileInEditor(ByVal TextFileName As String) As Boolean
        
        If Not My.Computer.FileSystem.FileExists(TextFileName) Then
            DisplayTextFileInEditor = False
            Exit Function
        Else
            If Not ExternalTextEditorExists Then
                DisplayTextFileInEditor = False
                Exit Function
            Else
                If ExternalTextEditorCommandString = "" Then
                    DisplayTextFileInEditor = False
                    Exit Function
                Else
                    If Not My.Computer.FileSystem.FileExists(ExternalTextEditorCommandString) Then
                        DisplayTextFileInEditor = False
                        Exit Function
                    Else
                        ' True is set before Shell runs, so the result reports that the checks
                        ' passed, not that the editor started.
                        DisplayTextFileInEditor = True
                        ' An outside editor sees no mapping of "\" joins, so on a "/" system it gets "/".
                        If System.IO.Path.DirectorySeparatorChar = "/" Then TextFileName = Replace(TextFileName, "\", "/")
                        ' The file name is wrapped in double quotes so that a path containing
                        ' spaces reaches the editor as one argument. Shell returns without waiting
                        ' for the editor to close.
                        Dim x As Integer = Shell(ExternalTextEditorCommandString & " " & """" & TextFileName & """", AppWinStyle.NormalFocus)
                    End If
                End If
            End If
        End If
    End Function
    
    ''' <summary>
    ''' Clears both shared editor values first, so a failed search leaves the editor marked as
    ''' unavailable. It then tries the registered open command for .txt files, then notepad.exe,
    ''' then write.exe, and keeps the first candidate that exists on disk.
    ''' </summary>
    Function SetupExternalTextEditor() As Boolean
        '12/11/09
        'PROGRAM LOOKS IN THE REGISTRY to FIND A VALID EXTERNAL TEXT EDITOR
        Dim EditorString As String = ""
        Dim registrykey1 As Object = Nothing
        Dim registrykey2 As Object = Nothing
        Dim strArray() As String
        
        ExternalTextEditorCommandString = ""
        ExternalTextEditorExists = False
        
        With My.Computer.Registry
            ' With Nothing passed as the default, GetValue returns Nothing when the key or its
            ' default value is missing. That Nothing is what both Is Nothing tests below check
            ' for.
            registrykey1 = .GetValue("HKEY_CLASSES_ROOT\.txt", "", Nothing)
            If registrykey1 Is Nothing Then
            Else
                ' The .txt default value is a type name, and that type's shell\open\command
                ' default value holds the launch command line. Option Strict Off allows the Object
                ' value to be concatenated here.
                registrykey2 = .GetValue("HKEY_CLASSES_ROOT\" & registrykey1 & "\shell\open\command", "", Nothing)
            End If
        End With
        
        If registrykey2 Is Nothing Then
        Else
            ' The command line is split on spaces with Chr(34) given as the quote character, and
            ' only the first piece is kept. If that piece comes back as a quoted path, Mid drops
            ' the first and last characters; for example, a nine-character quoted value keeps the
            ' seven characters from position 2.
            strArray = SmartSplit1(registrykey2.ToString, " ", Chr(34), True)
            
            If Left(strArray(0), 1) = Chr(34) And Right(strArray(0), 1) = Chr(34) Then
                ExternalTextEditorCommandString = Mid(strArray(0), 2, Len(strArray(0)) - 2)
            Else
                ExternalTextEditorCommandString = strArray(0)
            End If
            
            ' Command lines whose first piece is not an existing file, such as a bare program name
            ' that relies on the search path, are discarded here so the fallbacks get a chance.
            If Not My.Computer.FileSystem.FileExists(ExternalTextEditorCommandString) Then
                ExternalTextEditorCommandString = ""
            End If
            
        End If
        
        'if he get's to here he couldn't find a registered txt command. try a little harder to find the notepad program
        If ExternalTextEditorCommandString = "" Then
            If My.Computer.FileSystem.FileExists(installation_drive_letter & "\windows\notepad.exe") Then
                ExternalTextEditorCommandString = installation_drive_letter & "\windows\notepad.exe"
            End If
        End If
        
        If ExternalTextEditorCommandString = "" Then
            If My.Computer.FileSystem.FileExists(installation_drive_letter & "\windows\system32\write.exe") Then
                ExternalTextEditorCommandString = installation_drive_letter & "\windows\system32\write.exe"
            End If
        End If
        
        If ExternalTextEditorCommandString = "" Then
            ExternalTextEditorExists = False
            SetupExternalTextEditor = False
        Else
            ExternalTextEditorExists = True
            SetupExternalTextEditor = True
        End If
        
    End Function
    
    
    ''' <summary>
    ''' Hides the grid while the selection changes, anchors the selection at intRow, intCol, extends
    ''' it to the last row and column, and scrolls row 1 to the top.
    ''' </summary>
    Sub SelectEntireGrid(ByRef MyFlexGrid As MSFlexGridLib.MSFlexGrid, ByRef intRow As Short, ByRef intCol As Short)
        With MyFlexGrid
            .Visible = False
            .Row = intRow
            .Col = intCol
            .RowSel = .Rows - 1
            .ColSel = .Cols - 1
            .TopRow = 1
            .Visible = True
        End With
    End Sub
    
    Sub CopyGridtoClipboard(ByRef MyFlexGrid As MSFlexGridLib.MSFlexGrid)
        Dim intRow, intCol As Short
        intRow = 0
        intCol = 0
        
        ' Anchoring at 0,0 includes the fixed first row and column in the copied text.
        SelectEntireGrid(MyFlexGrid, intRow, intCol)
        
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(MyFlexGrid.Clip)
    End Sub
    
    ''' <summary>
    ''' Anchors at 1,1 so the fixed first row and column are left unchanged. Text that does not fill
    ''' the selection affects only the cells it covers.
    ''' </summary>
    Sub PasteClipboardtoGrid(ByRef MyFlexGrid As MSFlexGridLib.MSFlexGrid)
        'assumes the grid is already at the correct size
        Dim ctxt As String
        Dim intRow, intCol As Short
        intRow = 1
        intCol = 1
        
        SelectEntireGrid(MyFlexGrid, intRow, intCol)
        
        ctxt = My.Computer.Clipboard.GetText()
        ' Clipboard text usually ends rows with CR LF, but Clip expects CR alone. Stripping
        ' Chr(10) turns "a" Tab "b" CR LF "c" into "a" Tab "b" CR "c".
        ctxt = RemoveChar(ctxt, Chr(10))
        ' Len is used as a condition here, so an empty clipboard leaves the grid unchanged.
        If Len(My.Computer.Clipboard.GetText()) Then MyFlexGrid.Clip = ctxt
        
    End Sub
    
    ''' <summary>
    ''' Builds a new string one character at a time and skips each character equal to sChar. The
    ''' input is not modified, and an empty input returns "".
    ''' </summary>
    Function RemoveChar(ByRef sValue As String, ByRef sChar As String) As String
        Dim intPosition As Integer
        Dim sOneChar As String
        Dim sNew As String
        sNew = ""
        For intPosition = 1 To Len(sValue)
            sOneChar = Mid(sValue, intPosition, 1)
            If sOneChar <> sChar Then
                sNew = sNew & sOneChar
            End If
        Next intPosition
        RemoveChar = sNew
    End Function
    
    Sub PrintGrid(ByRef MSFlexGridtoPrint As MSFlexGridLib.MSFlexGrid, ByRef title As String)
        
    End Sub
    
    
    ''' <summary>
    ''' Unlike CopyGridtoClipboard, this copies only the current selection, without selecting the
    ''' whole grid first.
    ''' </summary>
    Sub EditCopyfg2(ByRef MyFlexGrid As AxMSFlexGridLib.AxMSFlexGrid)
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(MyFlexGrid.Clip)
    End Sub
    
    ''' <summary>
    ''' Pastes over the current selection and leaves line-feed characters in place.
    ''' </summary>
    Sub EditPastefg2(ByRef MyFlexGrid As AxMSFlexGridLib.AxMSFlexGrid)
        If Len(My.Computer.Clipboard.GetText()) Then MyFlexGrid.Clip = My.Computer.Clipboard.GetText()
    End Sub
    
    ''' <summary>
    ''' Builds a clip of empty fields, ColSel tabs per row with a CR after each, repeated RowSel
    ''' times. For example, RowSel 2 and ColSel 3 give Tab Tab Tab CR Tab Tab Tab CR. Assigning it
    ''' to Clip writes blanks into the selection, starting at its top-left cell.
    ''' </summary>
    Sub EditDeletefg2(ByRef MyFlexGrid As AxMSFlexGridLib.AxMSFlexGrid)
        Dim rowcounter, colcounter As Short
        Dim sclip As String
        sclip = ""
        With MyFlexGrid
            For rowcounter = 1 To .RowSel
                For colcounter = 1 To .ColSel
                    sclip = sclip & Chr(9)
                Next colcounter
                sclip = sclip & Chr(13)
            Next rowcounter
            .Clip = sclip
        End With
    End Sub
    
    ''' <summary>
    ''' Works the same way as SelectEntireGrid anchored at 0,0, but on the ActiveX wrapper type used
    ''' by the other fg2 routines.
    ''' </summary>
    Sub EditSelectAllfg2(ByRef MyFlexGrid As AxMSFlexGridLib.AxMSFlexGrid)
        With MyFlexGrid
            .Visible = False
            .Row = 0
            .Col = 0
            .RowSel = .Rows - 1
            .ColSel = .Cols - 1
            .TopRow = 1
            .Visible = True
        End With
    End Sub
    
    Sub DeleteTempFiles()
        Dim tempchar As String
        tempchar = ""
        ' Mid with only a start position returns the last character, so "C:\data" becomes
        ' "C:\data\" and "C:\data\" stays unchanged.
        If Mid(datapath, Len(datapath)) = "\" Then
            tempchar = datapath
        Else
            tempchar = datapath & "\"
        End If
        ' Each file is deleted only if it exists, so a missing scratch file is not an error.
        If My.Computer.FileSystem.FileExists(tempchar & "tempipy") Then My.Computer.FileSystem.DeleteFile(tempchar & "tempipy")
        If My.Computer.FileSystem.FileExists(tempchar & "tempwnd") Then My.Computer.FileSystem.DeleteFile(tempchar & "tempwnd")
        If My.Computer.FileSystem.FileExists(tempchar & "tempvap") Then My.Computer.FileSystem.DeleteFile(tempchar & "tempvap")
        If My.Computer.FileSystem.FileExists(tempchar & "temptmx") Then My.Computer.FileSystem.DeleteFile(tempchar & "temptmx")
        If My.Computer.FileSystem.FileExists(tempchar & "temptmn") Then My.Computer.FileSystem.DeleteFile(tempchar & "temptmn")
        If My.Computer.FileSystem.FileExists(tempchar & "tempsol") Then My.Computer.FileSystem.DeleteFile(tempchar & "tempsol")
        If My.Computer.FileSystem.FileExists(tempchar & "temppdy") Then My.Computer.FileSystem.DeleteFile(tempchar & "temppdy")
        If My.Computer.FileSystem.FileExists(tempchar & "test") Then My.Computer.FileSystem.DeleteFile(tempchar & "test")
        If My.Computer.FileSystem.FileExists(tempchar & "tempddh") Then My.Computer.FileSystem.DeleteFile(tempchar & "tempddh")
        If My.Computer.FileSystem.FileExists(tempchar & "temppvh") Then My.Computer.FileSystem.DeleteFile(tempchar & "temppvh")
        If My.Computer.FileSystem.FileExists(tempchar & "tempddd") Then My.Computer.FileSystem.DeleteFile(tempchar & "tempddd")
        If My.Computer.FileSystem.FileExists(tempchar & "temporar") Then My.Computer.FileSystem.DeleteFile(tempchar & "temporar")
    End Sub
    
    ''' <summary>
    ''' The caller must size strRecordArray beforehand, because it is never resized here. Returns
    ''' the number of lines stored. It returns 0 for a missing file, an empty file, a read error, or
    ''' an array that is too small.
    ''' </summary>
    Function intReadTextFileRecordsIntoArray(ByRef strFileName As String, ByRef strRecordArray() As String) As Integer
        Dim file As New System.IO.FileInfo(strFileName)
        If file.Exists Then
            Dim intLine As Integer
            Try
                Using sr As System.IO.StreamReader = file.OpenText()
                With sr
                    intLine = 0
                    Do While .Peek >= 0
                        intLine = intLine + 1
                        'make sure fordm array can handle the size
                        If intLine - 1 > UBound(strRecordArray) Then
                            intReadTextFileRecordsIntoArray = 0
                            Exit Function
                        End If
                        strRecordArray(intLine - 1) = .ReadLine()
                    Loop
                    .Close()
                End With
                End Using
                intReadTextFileRecordsIntoArray = intLine
            Catch ex As Exception
                intReadTextFileRecordsIntoArray = 0
            End Try
        Else
            'file doesn't exist
            intReadTextFileRecordsIntoArray = 0
            Exit Function
        End If
    End Function
    
    ''' <summary>
    ''' Lines that begin with "#" are skipped. The first other line is read with the widths 6, 4,
    ''' 11, 4, 5, 5 and its fields are shown in message boxes. After that, the widths switch to 4,
    ''' 1, 12, twelve 8-character fields and 10, and the flag stops the message boxes from
    ''' repeating.
    ''' </summary>
    Function intReadMonthlySTMFileFixedWidth(ByRef strFileName As String) As Integer
        Dim file As New System.IO.FileInfo(strFileName)
        If file.Exists Then
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
   strFileName)
                MyReader.TextFieldType = FileIO.FieldType.FixedWidth
                Dim fwFixed() As Integer = {6, 4, 11, 4, 5, 5}
                Dim versionnumberok As Boolean = True
                MyReader.SetFieldWidths(fwFixed)
                
                Dim currentRow As String()
                
                While Not MyReader.EndOfData
                    Try
                        currentRow = MyReader.ReadFields()
                        If Left(currentRow(0), 1) = "#" Then
                            'do nothing
                        Else
                            If versionnumberok = True Then
                                MsgBox("Begin Year = " & currentRow(1))
                                MsgBox("End Year = " & currentRow(3))
                                MsgBox("Units = " & currentRow(4))
                                MsgBox("Year Type = " & currentRow(5))
                                Dim fwFixed1() As Integer = {4, 1, 12, 8, 8, 8, 8, 8, 8, 8, 8, 8, 8, 8, 8, 10}
                                MyReader.SetFieldWidths(fwFixed1)
                                versionnumberok = False
                            Else
                            End If
                        End If
                        
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        ' A line that does not fit the current widths is reported and skipped, and
                        ' the loop continues with the next line.
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try
                End While
            End Using
        End If
        
    End Function

End Module
