Partial Module PublicFunctions


    ''' <summary>
    ''' Pastes comma-separated clipboard text into MyDataGridView and returns how many cells were
    ''' written. One value fills the whole selection. A block starts at a single selected cell, or
    ''' must match a rectangular, fully editable selection of the same size. Both parameters are
    ''' ByRef but are never reassigned here.
    ''' </summary>
    Public Function intPasteCSVObjectIntoDataGridView(ByRef CSVDataObject As System.Windows.Forms.IDataObject, ByRef MyDataGridView As System.Windows.Forms.DataGridView) As Integer
        '
        ' Paste clipboard text values - to the DataGridView
        '
        Dim NumValuesPasted As Integer = 0
        ' Exit Function returns the Integer default, so the caller gets 0 after the warning.
        If CSVDataObject Is Nothing Then
            MsgBox("Warning: Could not paste data - invalid clipboard source object.")
            Exit Function
        Else
            ' Only the comma-separated format is read. Without it the warning below shows and 0 is
            ' returned.
            If CSVDataObject.GetDataPresent(DataFormats.CommaSeparatedValue) Then
                ' Typical retrieval of noNames objects uses approach such as GetData(DataFormats.StringFormat)
                ' However, with non-Western languages with non-single byte characters, a problem occurs
                ' That data is retrieved as a stream, and will fail with above approach, 
                ' because System.Windows.Forms.DataFormats.StringFormat does not do the conversion of ANSI 
                ' character to Unicode char32 properly, if string contains non-single byte character like "TAB"

                Dim MyString As String
                Dim bRetrievedAsStream As Boolean = False
                Try
                    ' GetData returns an Object. If the data comes back as a stream, converting it
                    ' to String throws, and the Catch below reads the same format again as a
                    ' stream.
                    MyString = CSVDataObject.GetData(DataFormats.CommaSeparatedValue)
                Catch ex As Exception
                    ' The stream is decoded in the system ANSI code page unless it starts with a
                    ' byte order mark.
                    Using MyReader As IO.StreamReader = New IO.StreamReader(CType(CSVDataObject.GetData(DataFormats.CommaSeparatedValue), IO.Stream), System.Text.Encoding.Default)
                        MyString = MyReader.ReadToEnd()
                    End Using
                    bRetrievedAsStream = True
                End Try

                ' Splits only on CR+LF, so a text that uses bare LF stays one line.
                ' RemoveEmptyEntries drops blank lines. Example: "1,2" CRLF CRLF "3,4" CRLF gives
                ' two entries, and the later line indexes count only non-empty lines.
                Dim MyLines() As String = MyString.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                If MyLines.Length = 0 Then
                    MsgBox("Warning: Could not paste data - invalid clipboard source object.")
                    Exit Function
                End If
                    Dim LinesInSource As Integer
                    ' In the stream case the last split entry is never pasted. Example: three
                    ' non-empty entries give LinesInSource = 2, so only MyLines(0) and MyLines(1)
                    ' are read.
                    If (bRetrievedAsStream) Then     ' See note above why we retrieve nonSystemStrings as a stream
                        ' we get the lines in source, minus one, because the last vbcrlf in stream is ignored, and should not mean a new empty line to be pasted
                        LinesInSource = MyLines.Length - 1
                    Else
                        LinesInSource = MyLines.Length
                    End If
                    ' MyLines(0) is read after the empty case is refused above, so at least one
                    ' non-empty line is required. Values are split on every comma with no quote handling: "a,b" in
                    ' quotes still becomes two values.
                    Dim FirstLineArray() As String = MyLines(0).Split(",".ToCharArray())
                    ' Only the first line's width sets the source shape. Later lines are not
                    ' compared with it, and each one writes as many values as it has, up to the
                    ' grid's last column.
                    Dim ValuesInSourceFirstLine As Integer = FirstLineArray.Length

                    ' One value on one line fills every selected cell. With no cells selected this
                    ' writes nothing, shows no message and returns 0.
                    If LinesInSource = 1 And ValuesInSourceFirstLine = 1 Then
                        'Handle special case - target is multiple cells, source (in clipboard) only has a single value
                        ' this is a special case of "Fill selected cells with same value"
                        For Each LDGVC As DataGridViewCell In MyDataGridView.SelectedCells
                            Try
                                With LDGVC
                                    If Not .ReadOnly Then
                                        ' Converts the text to the cell's ValueType. A failure
                                        ' leaves that cell as it was and does not add to the
                                        ' count, and the other selected cells are still filled.
                                        .Value = Convert.ChangeType(FirstLineArray(0), .ValueType)
                                        NumValuesPasted = NumValuesPasted + 1
                                    End If      ' Not ReadOnly
                                End With
                            Catch Ex As Exception
                                ' Just leave value unchanged (for cells bound to Combobox, where we cannot add the text value into list if allowuserAddvalues is false
                            End Try ' Try convert text value to correct datatype
                        Next LDGVC
                    Else
                        ' Proceed to "normal" case - source table is rectangular, but unequal to a single value
                        ' However, source table may not be of regular "rectangular"shape, as some lines may have different numbers 
                        ' of values separated by TAB"delimited" values.  
                        ' We will only handle certain special cases.

                        'Find out how many values and lines in selection target so we can compare them
                        Dim iStartRow As Integer = 0
                        Dim iStartColumn As Integer = 0
                        Dim DestinationIsSuitable As Boolean = False

                        ' 0 cells refuses the paste, 1 cell is a start point that can grow right
                        ' and down, and 2 or more must match the source shape exactly.
                        Select Case MyDataGridView.SelectedCells.Count
                            Case 0 'do nothing
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target."
                                MyMsgBoxStyle = vbExclamation + vbOKOnly
                                MyMsgBoxTitle = "StateCU - Paste Data"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            Case 1
                                'Handle special case - target is a single cell, source (in clipboard) is multiple cells
                                'Do a "normal" paste, starting from this cell.

                                With MyDataGridView.SelectedCells(0)
                                    iStartRow = .RowIndex
                                    iStartColumn = .ColumnIndex
                                End With
                                ' Only the start cell is checked here. Other cells reached by the
                                ' paste are tested one by one when written, and read-only ones are
                                ' skipped without a message.
                                If MyDataGridView.Item(iStartColumn, iStartRow).ReadOnly Then
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cell must be editable."
                                    MyMsgBoxStyle = vbExclamation + vbOKOnly
                                    MyMsgBoxTitle = "StateCU - Paste Data"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                Else
                                    DestinationIsSuitable = True
                                End If
                            Case Else
                                'Check whether source and destination selection, when both are handled as a simple rectangular range,
                                'have the same shape (number of rows and columns)
                                With MyDataGridView.SelectedCells
                                    ' The selection size must equal source lines times first-line
                                    ' values. Example: 3 lines of 4 values needs exactly 12
                                    ' selected cells, or the paste is refused.
                                    If .Count = LinesInSource * ValuesInSourceFirstLine Then
                                        ' see if selected subset of cells is a rectangular, or just some cells scattered about
                                        Dim iStartRowTemp As Integer = 99999
                                        Dim iEndRowTemp As Integer = -99999
                                        Dim ScatteredCellsSelected As Boolean = False
                                        For iRow As Integer = 0 To .Count - 1
                                            If .Item(iRow).RowIndex > iEndRowTemp Then iEndRowTemp = .Item(iRow).RowIndex
                                            If .Item(iRow).RowIndex < iStartRowTemp Then iStartRowTemp = .Item(iRow).RowIndex
                                            ' Unlike the single-value fill, which skips read-only
                                            ' cells, one read-only cell in a multi-cell selection
                                            ' refuses the whole paste.
                                            If .Item(iRow).ReadOnly Then ScatteredCellsSelected = True
                                        Next iRow
                                        If ScatteredCellsSelected Then
                                            ' If some selected target cells are readOnly, we can conclude they were not selected as a contiguous range.
                                            MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cells must be editable."
                                            MyMsgBoxStyle = vbExclamation + vbOKOnly
                                            MyMsgBoxTitle = "StateCU - Paste Data"
                                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                        Else
                                            ' Count equals lines times values, and every selected
                                            ' cell is distinct. If the row span and the column
                                            ' span below also equal lines and values, the cells
                                            ' must fill that box exactly. Example: 6 cells, rows
                                            ' 4..6, columns 2..3 means a full 3 by 2 block, not a
                                            ' scattered pick.
                                            If LinesInSource = iEndRowTemp - iStartRowTemp + 1 Then
                                                ' We now know that the source and target have the same number of LINES (rows), but 
                                                ' they may have different number of values.  
                                                ' See if we have the same number of columns ("Values")
                                                Dim iStartColumnTemp As Integer = 99999
                                                Dim iEndColumnTemp As Integer = -99999
                                                For iRow As Integer = 0 To .Count - 1 ' (the selected cells collection contains cells in the same array-order)
                                                    If .Item(iRow).ColumnIndex > iEndColumnTemp Then iEndColumnTemp = .Item(iRow).ColumnIndex
                                                    If .Item(iRow).ColumnIndex < iStartColumnTemp Then iStartColumnTemp = .Item(iRow).ColumnIndex
                                                Next iRow
                                                ' The column span is compared only with the first
                                                ' line's width.
                                                If ValuesInSourceFirstLine = iEndColumnTemp - iStartColumnTemp + 1 Then
                                                    ' We know target has same numbers of columns AND rows. 
                                                    iStartRow = iStartRowTemp
                                                    iStartColumn = iStartColumnTemp
                                                    DestinationIsSuitable = True
                                                Else
                                                    ' Source and destination sizes differ (number of values - how many values separated by Tab
                                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                                    MyMsgBoxStyle = vbExclamation + vbOKOnly
                                                    MyMsgBoxTitle = "StateCU - Paste Data"
                                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                                End If      ' Target has same numbers of columns
                                            Else
                                                ' Source and destination sizes differ (number of lines - how many LF or CRLF terminators)
                                                MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                                MyMsgBoxStyle = vbExclamation + vbOKOnly
                                                MyMsgBoxTitle = "StateCU - Paste Data"
                                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                            End If ' Number of LINEs in target is same as source
                                        End If  ' Selected cells is a contiguous rectangle
                                    Else
                                        MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                        MyMsgBoxStyle = vbExclamation + vbOKOnly
                                        MyMsgBoxTitle = "StateCU - Paste Data"
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    End If

                                End With    'myDatagrid.SelectedCells
                        End Select

                        If DestinationIsSuitable Then
                            ' We have determined that (a) destination is "good", and 
                            ' (2) source (target) has same number of lines and values.  At least as a rectangular range.
                            ' We must not assume that every source line has the same number of values, or every target line has the same number of cells!
                            ' CHECK SOURCE VALUES FOR VALIDITY 
                            Dim bSourceValuesAreOK As Boolean = True
                            Dim ControlID As Integer = 0
                            Dim SourceLineCounter As Integer = 0                  ' Current line from the clipboard source
                            ' Runs over every line before any cell is written, so a rejected line
                            ' leaves the grid unchanged.
                            For IndexSourceLine As Integer = 0 To LinesInSource - 1
                                If SourceLineCounter < LinesInSource Then
                                    If MyLines(IndexSourceLine).Length > 0 Then
                                        Try
                                            FirstLineArray = MyLines(IndexSourceLine).Split(",".ToCharArray())
                                        Catch ex As Exception
                                            bSourceValuesAreOK = False
                                            ControlID = 3  'Not possible to see what data field this was
                                        End Try
                                    Else
                                        ' A line of length zero refuses the whole paste before any
                                        ' write.
                                        bSourceValuesAreOK = False
                                        ControlID = 4        'Not possible to see what field this was
                                    End If
                                End If  'SourceLineCounter < NumLinesInSource
                            Next IndexSourceLine

                            If bSourceValuesAreOK Then
                                ' Parse the source line (in the clipboard), 
                                ' and put values sequentially until we reach the end of either the source or the target
                                Dim iCurentTargetRow As Integer = iStartRow
                                ' The target row moves on once per source line, even when nothing
                                ' is written. Source line k always goes to row iStartRow + k, and
                                ' lines that fall below the last grid row are dropped.
                                For IndexSourceLine As Integer = 0 To LinesInSource - 1
                                    ' see if we're ready to run out of room in the target
                                    If iCurentTargetRow <= MyDataGridView.Rows.Count - 1 Then
                                        ' go ahead and populate a line
                                        If MyLines(IndexSourceLine).Length > 0 Then
                                            ' One Try covers the whole line. If one value fails to
                                            ' convert, the rest of that line is skipped. Cells
                                            ' already written on that line keep their new values,
                                            ' and the loop goes on with the next line.
                                            Try
                                                ' Extract the line - but we still need to parse the line into the cells
                                                FirstLineArray = MyLines(IndexSourceLine).Split(",".ToCharArray())
                                                For Valuecounter As Integer = 0 To FirstLineArray.Length - 1
                                                    ' Insert the value from the str() array of values from the line in source
                                                    ' Check for overflow to the right of the grid (too many columns of data in source (clipboard))
                                                    If iStartColumn + Valuecounter <= MyDataGridView.Columns.Count - 1 Then
                                                        With MyDataGridView
                                                            If Not .Item(iStartColumn + Valuecounter, iCurentTargetRow).ReadOnly Then
                                                                .Item(iStartColumn + Valuecounter, iCurentTargetRow).Value = Convert.ChangeType(FirstLineArray(Valuecounter), .Item(iStartColumn + Valuecounter, iCurentTargetRow).ValueType)
                                                                NumValuesPasted = NumValuesPasted + 1
                                                            End If  ' Not ReadOnly
                                                        End With    ' myDataGrid
                                                    Else
                                                        ' we ran out of room to the right - ignore remainder of values in source line
                                                    End If  ' Columns are within range of target
                                                Next Valuecounter
                                            Catch ex As Exception
                                                ' this should never happen, because we already solidified our source values.
                                                'Card enough ot already have tested for proper values - but pandora's box is open - 
                                                ' and  we do not specifically test for valid value - values could still contain long string, 
                                                ' which should only be prevented once user tries to move to a different cell
                                            End Try
                                        Else
                                            ' the line/row in the source is an empty line. Just leave target control contents void, and move to the next row.
                                        End If  ' MyLines(IndexSourceLine).Length > 0
                                        ' The source value was not a valid entry in a list controlbox.
                                        ' If we were to add it to the base listn then the target datatype might not translate
                                    Else
                                        ' we ran out of room in the target.
                                        ' ignore remainder lines
                                    End If  ' (IndexCell < LinesInSource...
                                    ' 4/7/2006 Fix for event validation error when pasting summary to newly-created alias.
                                    ' Original code indexed rows[] incorrectly, based on "line number" in source.
                                    ' The code did not handle blank lines or lines with different numbers of "columns".
                                    ' We need to track by row in target, one line at a time, leaving cell null if there is
                                    ' not enough data left in the source.
                                    iCurentTargetRow = iCurentTargetRow + 1
                                Next IndexSourceLine    ' Counts lines in the source, rather than the destination/target.  
                            Else
                                ' Every case gives the same text, so the user cannot tell which
                                ' check failed.
                                Select Case ControlID
                                    Case 3      'invalid clipboard object
                                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                                    Case 4      ' Invalid value was typed into a listbox control (not an option in list)
                                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                                    Case Else    'other control (textbox, combobox, etc)
                                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                                End Select
                                MyMsgBoxStyle = vbExclamation + vbOKOnly
                                MyMsgBoxTitle = "StateCU - Paste Data"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            End If ' SourceValuesAreOK
                        Else
                            ' destination not suitable for reasons above
                        End If      ' Destination is suitable
                    End If ' "Special cases" test

            Else
                MsgBox("Warning: Could not paste data - invalid clipboard source object.")
                Exit Function
            End If
        End If
        ' Counts only cells actually written. Read-only cells and values that fail to convert or
        ' fall outside the grid are not counted.
        Return NumValuesPasted
    End Function 'intPasteCSVObjectIntoDataGridView
    ''' <summary>
    ''' Same paste as intPasteCSVObjectIntoDataGridView, but every value must parse as a Single and
    ''' be -999 or lie between minimum_value and maximum_value. Returns the number of cells written,
    ''' or 0 when the paste is refused.
    ''' </summary>
    Public Function intPasteCSVObjectIntoDataGridViewConstrained(ByRef CSVDataObject As System.Windows.Forms.IDataObject, ByRef MyDataGridView As System.Windows.Forms.DataGridView, minimum_value As Single, maximum_value As Single) As Integer
        '
        ' Paste clipboard text values - to the DataGridView
        '
        Dim NumValuesPasted As Integer = 0
        ' Returns 0 after the warning, as in the unconstrained paste.
        If CSVDataObject Is Nothing Then
            MsgBox("Warning: Could not paste data - invalid clipboard source object.")
            Exit Function
        Else
            If CSVDataObject.GetDataPresent(DataFormats.CommaSeparatedValue) Then
                ' Typical retrieval of noNames objects uses approach such as GetData(DataFormats.StringFormat)
                ' However, with non-Western languages with non-single byte characters, a problem occurs
                ' That data is retrieved as a stream, and will fail with above approach, 
                ' because System.Windows.Forms.DataFormats.StringFormat does not do the conversion of ANSI 
                ' character to Unicode char32 properly, if string contains non-single byte character like "TAB"

                Dim MyString As String
                Dim bRetrievedAsStream As Boolean = False
                Try
                    MyString = CSVDataObject.GetData(DataFormats.CommaSeparatedValue)
                Catch ex As Exception
                    Using MyReader As IO.StreamReader = New IO.StreamReader(CType(CSVDataObject.GetData(DataFormats.CommaSeparatedValue), IO.Stream), System.Text.Encoding.Default)
                        MyString = MyReader.ReadToEnd()
                    End Using
                    bRetrievedAsStream = True
                End Try

                Dim MyLines() As String = MyString.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                If MyLines.Length = 0 Then
                    MsgBox("Warning: Could not paste data - invalid clipboard source object.")
                    Exit Function
                End If
                Dim LinesInSource As Integer
                If (bRetrievedAsStream) Then     ' See note above why we retrieve nonSystemStrings as a stream
                    ' we get the lines in source, minus one, because the last vbcrlf in stream is ignored, and should not mean a new empty line to be pasted
                    LinesInSource = MyLines.Length - 1
                Else
                    LinesInSource = MyLines.Length
                End If
                Dim FirstLineArray() As String = MyLines(0).Split(",".ToCharArray())
                Dim ValuesInSourceFirstLine As Integer = FirstLineArray.Length

                ' A non-number or out-of-range single value shows a message and changes no cells.
                If LinesInSource = 1 And ValuesInSourceFirstLine = 1 Then
                    'Handle special case - target is multiple cells, source (in clipboard) only has a single value
                    ' this is a special case of "Fill selected cells with same value"
                    ' Added check for values, 2016-08-09
                    Dim fx As Single
                    Dim fvalue As Single
                    ' TryParse uses the current culture's number format. The comma split runs
                    ' first, so "1,5" is two values, never one decimal number.
                    If Single.TryParse(FirstLineArray(0), fx) Then
                        fvalue = fx
                        ' The limits are inclusive. -999 is accepted whatever the limits are, and
                        ' it parses exactly, so "-999.0" matches too. If minimum is above maximum,
                        ' only -999 passes.
                        If (fvalue = -999 OrElse ((fvalue >= minimum_value) AndAlso (fvalue <= maximum_value))) Then
                            For Each LDGVC As DataGridViewCell In MyDataGridView.SelectedCells
                                Try
                                    With LDGVC
                                        If Not .ReadOnly Then
                                            ' The parsed Single is written, not the clipboard
                                            ' text, so "2.50" reaches a text column as the
                                            ' Single's own string.
                                            .Value = Convert.ChangeType(fx, .ValueType)
                                            NumValuesPasted = NumValuesPasted + 1
                                        End If      ' Not ReadOnly
                                    End With
                                Catch Ex As Exception
                                    ' Just leave value unchanged (for cells bound to Combobox, where we cannot add the text value into list if allowuserAddvalues is false
                                End Try ' Try convert text value to correct datatype
                            Next LDGVC
                        Else
                            ' The limits appear in the message in the current culture's number
                            ' format.
                            MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value: outside allowable bounds. Valid values are " & minimum_value & " to " & maximum_value & "."
                            MyMsgBoxStyle = vbExclamation + vbOKOnly
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End If
                    Else
                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value: not a number. Must be a number between " & minimum_value & " and " & maximum_value & "."
                        MyMsgBoxStyle = vbExclamation + vbOKOnly
                        MyMsgBoxTitle = "StateCU - Paste Data"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    End If
                Else
                    ' Proceed to "normal" case - source table is rectangular, but unequal to a single value
                    ' However, source table may not be of regular "rectangular"shape, as some lines may have different numbers 
                    ' of values separated by TAB"delimited" values.  
                    ' We will only handle certain special cases.

                    'Find out how many values and lines in selection target so we can compare them
                    Dim iStartRow As Integer = 0
                    Dim iStartColumn As Integer = 0
                    Dim DestinationIsSuitable As Boolean = False

                    Select Case MyDataGridView.SelectedCells.Count
                        Case 0 'do nothing
                            MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target."
                            MyMsgBoxStyle = vbExclamation + vbOKOnly
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        Case 1
                            'Handle special case - target is a single cell, source (in clipboard) is multiple cells
                            'Do a "normal" paste, starting from this cell.

                            With MyDataGridView.SelectedCells(0)
                                iStartRow = .RowIndex
                                iStartColumn = .ColumnIndex
                            End With
                            If MyDataGridView.Item(iStartColumn, iStartRow).ReadOnly Then
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cell must be editable."
                                MyMsgBoxStyle = vbExclamation + vbOKOnly
                                MyMsgBoxTitle = "StateCU - Paste Data"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            Else
                                DestinationIsSuitable = True
                            End If
                        Case Else
                            'Check whether source and destination selection, when both are handled as a simple rectangular range,
                            'have the same shape (number of rows and columns)
                            With MyDataGridView.SelectedCells
                                If .Count = LinesInSource * ValuesInSourceFirstLine Then
                                    ' see if selected subset of cells is a rectangular, or just some cells scattered about
                                    Dim iStartRowTemp As Integer = 99999
                                    Dim iEndRowTemp As Integer = -99999
                                    Dim ScatteredCellsSelected As Boolean = False
                                    For iRow As Integer = 0 To .Count - 1
                                        If .Item(iRow).RowIndex > iEndRowTemp Then iEndRowTemp = .Item(iRow).RowIndex
                                        If .Item(iRow).RowIndex < iStartRowTemp Then iStartRowTemp = .Item(iRow).RowIndex
                                        If .Item(iRow).ReadOnly Then ScatteredCellsSelected = True
                                    Next iRow
                                    If ScatteredCellsSelected Then
                                        ' If some selected target cells are readOnly, we can conclude they were not selected as a contiguous range.
                                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cells must be editable."
                                        MyMsgBoxStyle = vbExclamation + vbOKOnly
                                        MyMsgBoxTitle = "StateCU - Paste Data"
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    Else
                                        If LinesInSource = iEndRowTemp - iStartRowTemp + 1 Then
                                            ' We now know that the source and target have the same number of LINES (rows), but 
                                            ' they may have different number of values.  
                                            ' See if we have the same number of columns ("Values")
                                            Dim iStartColumnTemp As Integer = 99999
                                            Dim iEndColumnTemp As Integer = -99999
                                            For iRow As Integer = 0 To .Count - 1 ' (the selected cells collection contains cells in the same array-order)
                                                If .Item(iRow).ColumnIndex > iEndColumnTemp Then iEndColumnTemp = .Item(iRow).ColumnIndex
                                                If .Item(iRow).ColumnIndex < iStartColumnTemp Then iStartColumnTemp = .Item(iRow).ColumnIndex
                                            Next iRow
                                            If ValuesInSourceFirstLine = iEndColumnTemp - iStartColumnTemp + 1 Then
                                                ' We know target has same numbers of columns AND rows. 
                                                iStartRow = iStartRowTemp
                                                iStartColumn = iStartColumnTemp
                                                DestinationIsSuitable = True
                                            Else
                                                ' Source and destination sizes differ (number of values - how many values separated by Tab
                                                MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                                MyMsgBoxStyle = vbExclamation + vbOKOnly
                                                MyMsgBoxTitle = "StateCU - Paste Data"
                                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                            End If      ' Target has same numbers of columns
                                        Else
                                            ' Source and destination sizes differ (number of lines - how many LF or CRLF terminators)
                                            MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                            MyMsgBoxStyle = vbExclamation + vbOKOnly
                                            MyMsgBoxTitle = "StateCU - Paste Data"
                                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                        End If ' Number of LINEs in target is same as source
                                    End If  ' Selected cells is a contiguous rectangle
                                Else
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                    MyMsgBoxStyle = vbExclamation + vbOKOnly
                                    MyMsgBoxTitle = "StateCU - Paste Data"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                End If

                            End With    'myDatagrid.SelectedCells
                    End Select

                    If DestinationIsSuitable Then
                        ' We have determined that (a) destination is "good", and 
                        ' (2) source (target) has same number of lines and values.  At least as a rectangular range.
                        ' We must not assume that every source line has the same number of values, or every target line has the same number of cells!
                        ' CHECK SOURCE VALUES FOR VALIDITY 
                        Dim bSourceValuesAreOK As Boolean = True
                        Dim ControlID As Integer = 0
                        ' Every value on every line is parsed and range-checked before anything is
                        ' written. One bad value blocks the whole paste.
                        For IndexSourceLine As Integer = 0 To LinesInSource - 1
                            If MyLines(IndexSourceLine).Length > 0 Then
                                Try
                                    FirstLineArray = MyLines(IndexSourceLine).Split(",".ToCharArray())
                                    For Valuecounter As Integer = 0 To FirstLineArray.Length - 1
                                        Dim fx As Single
                                        Dim fvalue As Single
                                        ' Check for invalid "values" (not a number, outside alloiwed range
                                        If Single.TryParse(FirstLineArray(Valuecounter), fx) Then
                                            fvalue = fx
                                            If Not (fvalue = -999 OrElse ((fvalue >= minimum_value) AndAlso (fvalue <= maximum_value))) Then
                                                ' Value is outside of allowed range
                                                bSourceValuesAreOK = False
                                                ControlID = 1
                                            End If
                                        Else
                                            ' Value does not parse at all
                                            bSourceValuesAreOK = False
                                            ControlID = 2
                                        End If
                                    Next Valuecounter
                                Catch ex As Exception
                                    bSourceValuesAreOK = False
                                    ControlID = 3  'Not possible to see what data field this was
                                End Try
                            Else
                                bSourceValuesAreOK = False
                                ControlID = 4        'Not possible to see what field this was
                            End If
                        Next IndexSourceLine

                        If bSourceValuesAreOK Then
                            ' Parse the source line (in the clipboard), 
                            ' and put values sequentially until we reach the end of either the source or the target
                            Dim iCurentTargetRow As Integer = iStartRow
                            For IndexSourceLine As Integer = 0 To LinesInSource - 1
                                ' see if we're ready to run out of room in the target
                                If iCurentTargetRow <= MyDataGridView.Rows.Count - 1 Then
                                    ' go ahead and populate a line
                                    If MyLines(IndexSourceLine).Length > 0 Then
                                        Try
                                            ' Extract the line - but we still need to parse the line into the cells
                                            FirstLineArray = MyLines(IndexSourceLine).Split(",".ToCharArray())
                                            For Valuecounter As Integer = 0 To FirstLineArray.Length - 1
                                                ' Insert the value from the str() array of values from the line in source
                                                ' Check for overflow to the right of the grid (too many columns of data in source (clipboard))
                                                Dim fx As Single
                                                Dim fvalue As Single
                                                ' Check for invalid "values" (not a number, outside allowed range
                                                If Single.TryParse(FirstLineArray(Valuecounter), fx) Then
                                                    fvalue = fx
                                                    ' AndAlso binds tighter than OrElse, so this has the
                                                    ' same grouping as the pre-pass test: -999, or
                                                    ' within the inclusive limits. Adding brackets keeps
                                                    ' it the same; regrouping OrElse first would change
                                                    ' which values are written.
                                                    If (fvalue = -999 OrElse (fvalue >= minimum_value) AndAlso (fvalue <= maximum_value)) Then
                                                        ' Values past the grid's last column are dropped.
                                                        ' Rows below the last grid row were already dropped
                                                        ' above.
                                                        If iStartColumn + Valuecounter <= MyDataGridView.Columns.Count - 1 Then
                                                            With MyDataGridView
                                                                If Not .Item(iStartColumn + Valuecounter, iCurentTargetRow).ReadOnly Then
                                                                    ' Writes the parsed Single, converted to the cell's
                                                                    ' ValueType. A failed conversion ends this line, as
                                                                    ' in the unconstrained paste.
                                                                    .Item(iStartColumn + Valuecounter, iCurentTargetRow).Value = Convert.ChangeType(fx, .Item(iStartColumn + Valuecounter, iCurentTargetRow).ValueType)
                                                                    NumValuesPasted = NumValuesPasted + 1
                                                                End If  ' Not ReadOnly
                                                            End With    ' myDataGrid
                                                        Else
                                                            ' we ran out of room to the right - ignore remainder of values in source line
                                                        End If  ' Columns are within range of target
                                                    Else
                                                        ' outside of range - ignored because of > range checking already done (ignore the next value)
                                                    End If
                                                Else
                                                    ' could not parse value as single - ignore
                                                End If
                                            Next Valuecounter
                                        Catch ex As Exception
                                            ' this should never happen, because we already solidified our source values.
                                            'Card enough ot already have tested for proper values - but pandora's box is open - 
                                            ' and  we do not specifically test for valid value - values could still contain long string, 
                                            ' which should only be prevented once user tries to move to a different cell
                                        End Try
                                    Else
                                        ' the line/row in the source is an empty line. Just leave target control contents void, and move to the next row.
                                    End If  ' MyLines(IndexSourceLine).Length > 0
                                    ' The source value was not a valid entry in a list controlbox.
                                    ' If we were to add it to the base listn then the target datatype might not translate
                                Else
                                    ' we ran out of room in the target.
                                    ' ignore remainder lines
                                End If  ' (IndexCell < LinesInSource...
                                ' 4/7/2006 Fix for event validation error when pasting summary to newly-created alias.
                                ' Original code indexed rows[] incorrectly, based on "line number" in source.
                                ' The code did not handle blank lines or lines with different numbers of "columns".
                                ' We need to track by row in target, one line at a time, leaving cell null if there is
                                ' not enough data left in the source.
                                iCurentTargetRow = iCurentTargetRow + 1
                            Next IndexSourceLine    ' Counts lines in the source, rather than the destination/target.  
                        Else
                            ' Only cases 1 and 2 name the cause and the limits. The other cases
                            ' share one message.
                            Select Case ControlID
                                Case 1  ' Number was outside of allowed range
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value in source data: outside allowable values. Must be a number between " & minimum_value & " and " & maximum_value & "."
                                Case 2      'string was not parsed as a decimal number (for example, letters or symbols
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value in source data: not a number. Must be a number between " & minimum_value & " and " & maximum_value & "."
                                Case 3      'invalid clipboard object
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                                Case 4      ' Invalid value was typed into a listbox control (not an option in list)
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                                Case Else    'other control (textbox, combobox, etc)
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                            End Select
                            MyMsgBoxStyle = vbExclamation + vbOKOnly
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End If ' SourceValuesAreOK
                    Else
                        ' destination not suitable for reasons above
                    End If      ' Destination is suitable
                End If ' "Special cases" test

            Else
                MsgBox("Warning: Could not paste data - invalid clipboard source object.")
                Exit Function
            End If
        End If
        ' Values that fail to parse, are out of range, hit read-only cells or fall outside the
        ' grid are not counted.
        Return NumValuesPasted
    End Function 'intPasteCSVObjectIntoDataGridViewConstrained

End Module
