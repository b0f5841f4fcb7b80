Option Explicit On
Imports System
Imports System.Object
Imports System.IO
Imports System.Data
Imports System.math
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Drawing
Imports System.Drawing.Font
Imports System.Data.SqlClient
Imports System.Diagnostics
Imports Microsoft.Office.Interop
Imports Excel = Microsoft.Office.Interop.Excel

Partial Module PublicFunctions
    ''' <summary>
    ''' Pastes comma-separated numbers from the clipboard into a DataGridView, accepting only values
    ''' from minimum_value to maximum_value inclusive. Returns the number of cells written; every
    ''' rejection shows a message box and returns 0. A 1 by 1 value goes into all selected cells. A
    ''' larger block is anchored at a single selected cell, or must exactly fill a multi-cell
    ''' selection.
    ''' </summary>
    Public Function intPasteCSVObjectIntoDataGridViewConstrainedNoMissing(ByRef CSVDataObject As System.Windows.Forms.IDataObject, ByRef MyDataGridView As System.Windows.Forms.DataGridView, minimum_value As System.Single, maximum_value As System.Single) As Integer

        '   Function:   intPasteCSVObjectIntoDataGridViewConstrainedNoMissing, added 5.4.14
        '
        '   Purpose:    Returns the number of grid cells that received a pasted value.

        Dim intReturnCode As Integer = 0
        ' A missing data object, or one without the CSV format, only shows a warning. Nothing is
        ' written and 0 is returned.
        If Not (CSVDataObject Is Nothing) Then
            If CSVDataObject.GetDataPresent(System.Windows.Forms.DataFormats.CommaSeparatedValue) Then
                Dim strBuffer As String
                Dim assumeTextFormat As Boolean = False
                ' GetData for the CSV format can return either a String or a Stream. Assigning a
                ' Stream to a String throws, and the Catch then reads the same data through a
                ' StreamReader and marks it as stream data.
                Try
                    strBuffer = CSVDataObject.GetData(System.Windows.Forms.DataFormats.CommaSeparatedValue)
                Catch ex As Exception
                    Dim reader As StreamReader
                    reader = New StreamReader(CType(CSVDataObject.GetData(System.Windows.Forms.DataFormats.CommaSeparatedValue), System.IO.Stream))
                    strBuffer = reader.ReadToEnd()
                    assumeTextFormat = True
                End Try
                ' Rows are split on CRLF only, and RemoveEmptyEntries drops blank lines, so
                ' "1,2\r\n3,4\r\n" gives two rows, not three. A trailing line break never adds a
                ' row.
                Dim CSVtxtArray() As String = strBuffer.Split(New String() {Microsoft.VisualBasic.vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim intNumRows As Integer '  Number of CSV rows
                ' When the data came from a stream, the last split entry is left out of
                ' intNumRows, so it is neither validated nor pasted; "1,2\r\n3,4\r\n<tail>" counts
                ' as two rows.
                If assumeTextFormat Then
                    intNumRows = CSVtxtArray.Length - 1
                Else
                    intNumRows = CSVtxtArray.Length
                End If
                ' The column count comes from the first row only. Later rows are validated and
                ' pasted using their own field counts, so a row with more fields writes more
                ' columns than intNumCols.
                Dim CSVRowTextArray() = CSVtxtArray(0).Split(New Char() {CChar(",")})
                Dim intNumCols As Integer '  Number of CSV columns
                intNumCols = CSVRowTextArray.Length

                '   A variety of possibilities exist for the number of rows and columns in the CSV array 
                '   and the number of lists in the selected cells array.
                '
                '   One row, one column and one selected cell will use the single value paste method.
                '   Multiple rows and/or columns and one selected cell will use the range method.
                '   If the number of rows times the number of columns (intNumRows and intNumCols)
                '   equals the number of selected cells, as well as having the same shape, then the single values will be pasted into the corresponding grid location.
                If intNumRows = 1 And intNumCols = 1 Then
                    Dim CSVvalueSng As Single
                    ' Single.TryParse reads the text with the current culture, so the decimal
                    ' separator follows the user's regional settings. Commas never reach it
                    ' because the text was already split on them.
                    If Single.TryParse(CSVRowTextArray(0), CSVvalueSng) Then ' Check for numeric
                        Select Case CSVvalueSng
                            ' Case a To b is inclusive at both ends: with bounds 0 to 1, a value
                            ' of 1 is accepted and 1.0001 is rejected.
                            Case minimum_value To maximum_value
                                '   Scenario 1: One row, one column
                                For Each cell As DataGridViewCell In MyDataGridView.SelectedCells
                                    Try
                                        With cell
                                            '   Have to hope the upper left value is the UL of the cell area selected by user
                                            If Not (.ReadOnly) Then
                                                ' If ChangeType throws, for example on a null
                                                ' ValueType, the Catch skips the cell and it is not
                                                ' counted.
                                                .Value = System.Convert.ChangeType(CSVvalueSng, .ValueType)
                                                intReturnCode = intReturnCode + 1
                                            End If
                                        End With
                                    Catch ex As Exception
                                    End Try
                                Next cell
                            Case Else
                                ' An out-of-bounds single value writes nothing, and 0 is returned.
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value: outside allowable bounds. Valid values are " & CStr(minimum_value) & " to " & CStr(maximum_value) & "."
                                MyMsgBoxStyle = vbExclamation
                                MyMsgBoxTitle = "StateCU - Paste Data"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End Select
                    Else
                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value: not a number. Must be a number between " & CStr(minimum_value) & " and " & CStr(maximum_value) & "."
                        MyMsgBoxStyle = vbExclamation
                        MyMsgBoxTitle = "StateCU - Paste Data"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    End If
                Else
                    Dim intUpperLeftGridRowInt As Integer = 0
                    Dim intUpperLeftGridColInt As Integer = 0
                    Dim range_ok As Boolean = False
                    '   Scenario 3:
                    '   Logical decision process for controlling this work
                    Select Case MyDataGridView.SelectedCells.Count
                        ' With nothing selected there is no anchor, so a multi-value paste is
                        ' refused and 0 is returned.
                        Case Is = 0
                            '   Not ok
                            MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target."
                            MyMsgBoxStyle = vbExclamation
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        ' With one selected cell, the block is anchored there and extends right
                        ' and down. Only the anchor's ReadOnly flag is checked here; other
                        ' read-only cells inside the block are skipped one by one during the
                        ' paste, with no message.
                        Case Is = 1
                            With MyDataGridView.SelectedCells.Item(0)
                                intUpperLeftGridRowInt = .RowIndex
                                intUpperLeftGridColInt = .ColumnIndex
                            End With
                            If MyDataGridView.Item(intUpperLeftGridColInt, intUpperLeftGridRowInt).ReadOnly Then
                                ' Not OK
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cell must be editable."
                                MyMsgBoxStyle = vbExclamation
                                MyMsgBoxTitle = "StateCU - Paste Data"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            Else
                                range_ok = True
                            End If
                        Case Else
                            Dim selCellCol As DataGridViewSelectedCellCollection = MyDataGridView.SelectedCells
                            ' The selection must hold exactly intNumRows * intNumCols cells, and
                            ' its bounding box must span exactly intNumRows rows and intNumCols
                            ' columns. Together these mean the selection fills the rectangle. A 2
                            ' by 3 block needs 6 cells over 2 rows and 3 columns; 6 cells spread
                            ' over 3 rows are refused.
                            If selCellCol.Count = intNumRows * intNumCols Then
                                '   See if the selected cells has same shape and upper left cell as the CSV array
                                Dim intMin As Integer = 99999
                                Dim intMax As Integer = -99999
                                Dim bolRowIsReadOnly As Boolean = False
                                '   Get min and max row values form collection
                                For index As Integer = 0 To selCellCol.Count - 1
                                    If selCellCol.Item(index).RowIndex > intMax Then
                                        intMax = selCellCol.Item(index).RowIndex
                                    End If
                                    If selCellCol.Item(index).RowIndex < intMin Then
                                        intMin = selCellCol.Item(index).RowIndex
                                    End If
                                    ' With a multi-cell selection, a single read-only cell rejects
                                    ' the whole paste. This differs from the single-anchor case,
                                    ' where read-only cells are just skipped.
                                    If selCellCol.Item(index).ReadOnly = True Then
                                        bolRowIsReadOnly = True
                                    End If
                                Next
                                If bolRowIsReadOnly Then
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cells must be editable."
                                    MyMsgBoxStyle = vbExclamation
                                    MyMsgBoxTitle = "StateCU - Paste Data"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                Else
                                    If intNumRows = intMax - intMin + 1 Then
                                        '   Have the right number of rows, look at columns
                                        Dim intMC_min As Integer = 99999
                                        Dim intMC_max As Integer = -99999
                                        '   Get min and max column values
                                        For index As Integer = 0 To selCellCol.Count - 1
                                            If selCellCol.Item(index).ColumnIndex > intMC_max Then
                                                intMC_max = selCellCol.Item(index).ColumnIndex
                                            End If
                                            If selCellCol.Item(index).ColumnIndex < intMC_min Then
                                                intMC_min = selCellCol.Item(index).ColumnIndex
                                            End If
                                        Next
                                        If intNumCols = intMC_max - intMC_min + 1 Then
                                            ' The anchor is the smallest row and the smallest
                                            ' column of the selection, so the order in which the
                                            ' user picked the cells does not matter.
                                            intUpperLeftGridRowInt = intMin
                                            intUpperLeftGridColInt = intMC_min
                                            range_ok = True
                                        Else
                                            ' Not OK
                                            MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                            MyMsgBoxStyle = vbExclamation
                                            MyMsgBoxTitle = "StateCU - Paste Data"
                                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                        End If
                                    Else
                                        ' Not ok
                                        MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                        MyMsgBoxStyle = vbExclamation
                                        MyMsgBoxTitle = "StateCU - Paste Data"
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    End If
                                End If
                            Else
                                ' Not ok
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                MyMsgBoxStyle = vbExclamation
                                MyMsgBoxTitle = "StateCU - Paste Data"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            End If
                    End Select

                    '   At this point we know the input and output data sets are the same shape
                    If range_ok Then
                        ' Every field is validated before any cell is written, so one bad value
                        ' anywhere leaves the grid untouched. InvalidValueType keeps the last
                        ' failure found in row-major order: with a maximum of 3, "5,x" reports
                        ' code 2 (not a number), not code 1.
                        Dim blnCSVtxtArray_OK As Boolean = True
                        Dim InvalidValueType As Integer = 0
                        '   Check the CSV array before pasting
                        For index1 As Integer = 0 To intNumRows - 1 ' Rows
                            If CSVtxtArray(index1).Length > 0 Then ' Consider the scenario where the last row may be empty
                                Try
                                    Dim CSVFloat As Single
                                    '   Test numeric data and constraints
                                    CSVRowTextArray = CSVtxtArray(index1).Split(New Char() {CChar(",")})
                                    ' All fields of each row are tested, not just the first
                                    ' intNumCols. An empty field, such as the middle of "1,,2",
                                    ' fails TryParse and rejects the whole paste with code 2.
                                    For index2 As Integer = 0 To CSVRowTextArray.Length - 1 ' Columns
                                        '   Test for data type 
                                        If Single.TryParse(CSVRowTextArray(index2), CSVFloat) Then ' Check for numeric
                                            Select Case CSVFloat
                                                Case minimum_value To maximum_value
                                                    ' Value is within bounds
                                                Case Else
                                                    blnCSVtxtArray_OK = False
                                                    InvalidValueType = 1
                                            End Select
                                        Else ' not a number
                                            blnCSVtxtArray_OK = False
                                            InvalidValueType = 2
                                        End If
                                    Next '   index2 = 0 To CSVRowTextArray.Length - 1
                                Catch ex As Exception
                                    ' A failure while splitting or testing a row is reported as
                                    ' code 3, and it also blocks the paste.
                                    blnCSVtxtArray_OK = False
                                    InvalidValueType = 3
                                End Try
                            Else ' Last row might be empty, if row contains no data
                                blnCSVtxtArray_OK = False
                                InvalidValueType = 4
                            End If
                        Next '   index1 = 0 To intNumRows - 1 ' Rows
                        '   If CSV array has passed all tests, iterate through it and store values in grid
                        Dim intTmpRowInt As Integer
                        Dim intTmpColInt As Integer
                        Dim sngTmp As Single
                        '   Loop through all rows of the CSV reader
                        If blnCSVtxtArray_OK Then
                            intTmpRowInt = intUpperLeftGridRowInt
                            '   Loop through all rows of the CSV reader
                            For index3 As Integer = 0 To intNumRows - 1 ' Rows
                                '   Make sure grid row is valid, i.e., don't paste past bottom of grid.
                                If intTmpRowInt <= MyDataGridView.Rows.Count - 1 Then ' Check row bounds
                                    If CSVtxtArray(index3).Length > 0 Then ' Consider the scenario where the last row may be empty
                                        Try
                                            CSVRowTextArray = CSVtxtArray(index3).Split(New Char() {CChar(",")})
                                            '   Loop through all columns of the CSV reader
                                            For index4 As Integer = 0 To CSVRowTextArray.Length - 1 ' Columns
                                                ' Values are parsed again from the text. Validation
                                                ' has already passed, so every field here is numeric
                                                ' and within bounds.
                                                If Single.TryParse(CSVRowTextArray(index4), sngTmp) Then ' Check for numeric
                                                    Select Case sngTmp
                                                        Case minimum_value To maximum_value
                                                            ' Fields past the right edge are dropped silently,
                                                            ' and rows past the bottom are skipped by the row
                                                            ' check above. Neither case raises a message, so the
                                                            ' count can be smaller than the block size.
                                                            If intUpperLeftGridColInt + index4 <= MyDataGridView.Columns.Count - 1 Then
                                                                '   Make sure grid column is valid, i.e., don't paste past right edge of grid
                                                                intTmpColInt = intUpperLeftGridColInt + index4
                                                                If Not (MyDataGridView.Item(intTmpColInt, intTmpRowInt).ReadOnly) Then
                                                                    ' The value is converted to the cell's ValueType.
                                                                    ' Into an Integer column a Single is rounded to the
                                                                    ' nearest even integer at .5, so 2.5 becomes 2 and
                                                                    ' 3.5 becomes 4. A throw here ends the rest of this
                                                                    ' CSV row, while the cells already written stay
                                                                    ' written.
                                                                    MyDataGridView.Item(intTmpColInt, intTmpRowInt).Value = System.Convert.ChangeType(sngTmp, MyDataGridView.Item(intTmpColInt, intTmpRowInt).ValueType)
                                                                    intReturnCode = intReturnCode + 1
                                                                End If
                                                            Else
                                                                ' Do not paste past right edge of grid
                                                            End If
                                                        Case Else
                                                            ' Invalid value for grid
                                                    End Select
                                                Else ' not a number, do not paste
                                                    ' Invalid value for grid
                                                End If
                                            Next '   index4 = 0 To CSVRowTextArray.Length - 1
                                        Catch ex As Exception
                                        End Try
                                    Else ' Last row might be empty, if row contains no data
                                        ' Invalid row for grid
                                    End If
                                Else ' intTmpRowInt > MyDataGridView.Rows.Count - 1, beyond bottom bounds of grid
                                    ' Invalid row for grid
                                End If
                                ' The grid row advances for every CSV row, including skipped ones,
                                ' so later CSV rows stay aligned with their grid rows.
                                intTmpRowInt += 1
                            Next '   index3 = 0 To intNumRows - 1 ' Rows
                        Else
                            '   If the source array fails QC then show an error message and don't paste any data
                            '
                            '   Report error for failed QC checks
                            Select Case InvalidValueType
                                Case 1
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value in source data: outside allowable values. Must be an integer between " & CStr(minimum_value) & " and " & CStr(maximum_value) & "."
                                Case 2
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value in source data: not an integer. Must be an integer between " & CStr(minimum_value) & " and " & CStr(maximum_value) & "."
                                Case 3
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                                Case 4
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                                Case Else
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                            End Select
                            MyMsgBoxStyle = vbExclamation
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End If
                    Else
                        '   Paste not allowed if source data is not same shape as target data
                    End If
                End If
            Else
                MsgBox("Warning: Could not paste data - invalid clipboard source object.")
            End If
        Else
            MsgBox("Warning: Could not paste data - invalid clipboard source object.")
        End If
        ' The count includes only cells actually written, so a block partly off the grid or over
        ' read-only cells returns fewer than rows times columns.
        Return intReturnCode
    End Function ' intPasteCSVObjectIntoDataGridViewConstrainedNoMissing

    ''' <summary>
    ''' This is the Integer counterpart of intPasteCSVObjectIntoDataGridViewConstrainedNoMissing,
    ''' with Int32 bounds and the same selection rules. Values must parse with Integer.TryParse, so
    ''' "2.5" or "1e3" is rejected rather than rounded.
    ''' </summary>
    Public Function intPasteCSVObjectIntoDataGridViewConstrainedNoMissingInteger(ByRef CSVDataObject As System.Windows.Forms.IDataObject, ByRef MyDataGridView As System.Windows.Forms.DataGridView, minimum_value As System.Int32, maximum_value As System.Int32) As Integer

        '   Function:   intPasteCSVObjectIntoDataGridViewConstrainedNoMissingInteger, added 5.4.14
        '
        '   Purpose:    Returns the number of grid cells that received a pasted value.

        Dim intReturnCode As Integer = 0
        If Not (CSVDataObject Is Nothing) Then
            If CSVDataObject.GetDataPresent(System.Windows.Forms.DataFormats.CommaSeparatedValue) Then
                Dim strBuffer As String
                Dim assumeTextFormat As Boolean = False
                ' As in the Single version, a Stream result makes the String assignment throw, and
                ' the Catch reads the data through a StreamReader instead.
                Try
                    strBuffer = CSVDataObject.GetData(System.Windows.Forms.DataFormats.CommaSeparatedValue)
                Catch ex As Exception
                    Dim reader As StreamReader
                    reader = New StreamReader(CType(CSVDataObject.GetData(System.Windows.Forms.DataFormats.CommaSeparatedValue), System.IO.Stream))
                    strBuffer = reader.ReadToEnd()
                    assumeTextFormat = True
                End Try
                ' Split on CRLF only, with blank lines dropped, so a trailing line break never
                ' adds a row.
                Dim CSVtxtArray() As String = strBuffer.Split(New String() {Microsoft.VisualBasic.vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim intNumRows As Integer '  Number of CSV rows
                ' Stream data has its last split entry left out of the row count, so that entry is
                ' never validated or pasted.
                If assumeTextFormat Then
                    intNumRows = CSVtxtArray.Length - 1
                Else
                    intNumRows = CSVtxtArray.Length
                End If
                ' The column count comes from the first row only; later rows are pasted using
                ' their own field counts.
                Dim CSVRowTextArray() = CSVtxtArray(0).Split(New Char() {CChar(",")})
                Dim intNumCols As Integer '  Number of CSV columns
                intNumCols = CSVRowTextArray.Length

                '   A variety of possibilities exist for the number of rows and columns in the CSV array 
                '   and the number of lists in the selected cells array.
                '
                '   One row, one column and one selected cell will use the single value paste method.
                '   Multiple rows and/or columns and one selected cell will use the range method.
                '   If the number of rows times the number of columns (intNumRows and intNumCols)
                '   equals the number of selected cells, as well as having the same shape, then the single values will be pasted into the corresponding grid location.
                If intNumRows = 1 And intNumCols = 1 Then
                    Dim CSVInteger As Integer
                    ' Integer.TryParse accepts leading and trailing whitespace and a sign, but no
                    ' decimal point, so " 7" passes and "7.0" gets the not-an-integer message.
                    If Integer.TryParse(CSVRowTextArray(0), CSVInteger) Then ' Check for numeric
                        Select Case CSVInteger
                            ' Inclusive at both ends: with bounds 1 to 12, both 1 and 12 pass and
                            ' 13 is rejected.
                            Case minimum_value To maximum_value
                                '   Scenario 1: One row, one column
                                For Each cell As DataGridViewCell In MyDataGridView.SelectedCells
                                    Try
                                        With cell
                                            '   Have to hope the upper left value is the UL of the cell area selected by user
                                            If Not (.ReadOnly) Then
                                                ' The value is written into every selected editable
                                                ' cell. A throw skips the cell without counting it,
                                                ' and no selection returns 0 silently.
                                                .Value = System.Convert.ChangeType(CSVInteger, .ValueType)
                                                intReturnCode = intReturnCode + 1
                                            End If
                                        End With
                                    Catch ex As Exception
                                    End Try
                                Next cell
                            Case Else
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value: outside allowable bounds. Valid values are " & CStr(minimum_value) & " to " & CStr(maximum_value) & "."
                                MyMsgBoxStyle = vbExclamation
                                MyMsgBoxTitle = "StateCU - Paste Data"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End Select
                    Else
                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value: not an integer. Must be an integer between " & CStr(minimum_value) & " and " & CStr(maximum_value) & "."
                        MyMsgBoxStyle = vbExclamation
                        MyMsgBoxTitle = "StateCU - Paste Data"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    End If
                Else
                    Dim intUpperLeftGridRowInt As Integer = 0
                    Dim intUpperLeftGridColInt As Integer = 0
                    Dim range_ok As Boolean = False
                    '   Scenario 3:
                    '   Logical decision process for controlling this work
                    Select Case MyDataGridView.SelectedCells.Count
                        Case Is = 0
                            '   Not ok
                            MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target."
                            MyMsgBoxStyle = vbExclamation
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        ' A single selected cell anchors the block; only the anchor's ReadOnly
                        ' flag is checked here, and other read-only cells are skipped during the
                        ' paste.
                        Case Is = 1
                            With MyDataGridView.SelectedCells.Item(0)
                                intUpperLeftGridRowInt = .RowIndex
                                intUpperLeftGridColInt = .ColumnIndex
                            End With
                            If MyDataGridView.Item(intUpperLeftGridColInt, intUpperLeftGridRowInt).ReadOnly Then
                                ' Not OK
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cell must be editable."
                                MyMsgBoxStyle = vbExclamation
                                MyMsgBoxTitle = "StateCU - Paste Data"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            Else
                                range_ok = True
                            End If
                        Case Else
                            Dim selCellCol As DataGridViewSelectedCellCollection = MyDataGridView.SelectedCells
                            ' The cell count must equal rows times columns, and the bounding box
                            ' must match both dimensions, so the selection exactly fills the
                            ' rectangle.
                            If selCellCol.Count = intNumRows * intNumCols Then
                                '   See if the selected cells has same shape and upper left cell as the CSV array
                                Dim intMin As Integer = 99999
                                Dim intMax As Integer = -99999
                                Dim bolRowIsReadOnly As Boolean = False
                                '   Get min and max row values form collection
                                For index As Integer = 0 To selCellCol.Count - 1
                                    If selCellCol.Item(index).RowIndex > intMax Then
                                        intMax = selCellCol.Item(index).RowIndex
                                    End If
                                    If selCellCol.Item(index).RowIndex < intMin Then
                                        intMin = selCellCol.Item(index).RowIndex
                                    End If
                                    ' Any read-only cell in a multi-cell selection rejects the
                                    ' whole paste.
                                    If selCellCol.Item(index).ReadOnly = True Then
                                        bolRowIsReadOnly = True
                                    End If
                                Next
                                If bolRowIsReadOnly Then
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cells must be editable."
                                    MyMsgBoxStyle = vbExclamation
                                    MyMsgBoxTitle = "StateCU - Paste Data"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                Else
                                    If intNumRows = intMax - intMin + 1 Then
                                        '   Have the right number of rows, look at columns
                                        Dim intMC_min As Integer = 99999
                                        Dim intMC_max As Integer = -99999
                                        '   Get min and max column values
                                        For index As Integer = 0 To selCellCol.Count - 1
                                            If selCellCol.Item(index).ColumnIndex > intMC_max Then
                                                intMC_max = selCellCol.Item(index).ColumnIndex
                                            End If
                                            If selCellCol.Item(index).ColumnIndex < intMC_min Then
                                                intMC_min = selCellCol.Item(index).ColumnIndex
                                            End If
                                        Next
                                        If intNumCols = intMC_max - intMC_min + 1 Then
                                            ' The anchor is the smallest row and column,
                                            ' independent of selection order.
                                            intUpperLeftGridRowInt = intMin
                                            intUpperLeftGridColInt = intMC_min
                                            range_ok = True
                                        Else
                                            ' Not OK
                                            MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                            MyMsgBoxStyle = vbExclamation
                                            MyMsgBoxTitle = "StateCU - Paste Data"
                                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                        End If
                                    Else
                                        ' Not ok
                                        MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                        MyMsgBoxStyle = vbExclamation
                                        MyMsgBoxTitle = "StateCU - Paste Data"
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    End If
                                End If
                            Else
                                ' Not ok
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                MyMsgBoxStyle = vbExclamation
                                MyMsgBoxTitle = "StateCU - Paste Data"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            End If
                    End Select

                    '   At this point we know the input and output data sets are the same shape
                    If range_ok Then
                        ' The whole block is validated before any write. InvalidValueType keeps
                        ' the last failure, so "0,x" with bounds 1 to 12 reports code 2.
                        Dim blnCSVtxtArray_OK As Boolean = True
                        Dim InvalidValueType As Integer = 0
                        '   Check the CSV array before pasting
                        For index1 As Integer = 0 To intNumRows - 1 ' Rows
                            If CSVtxtArray(index1).Length > 0 Then ' Consider the scenario where the last row may be empty
                                Try
                                    Dim CSVInt As Integer
                                    '   Test numeric data and constraints
                                    CSVRowTextArray = CSVtxtArray(index1).Split(New Char() {CChar(",")})
                                    ' Every field of every row is tested; an empty field, as in
                                    ' "1,,2", rejects the paste with code 2.
                                    For index2 As Integer = 0 To CSVRowTextArray.Length - 1 ' Columns
                                        '   Test for data type 
                                        If Integer.TryParse(CSVRowTextArray(index2), CSVInt) Then ' Check for numeric
                                            Select Case CSVInt
                                                Case minimum_value To maximum_value
                                                    ' Value is within bounds
                                                Case Else
                                                    blnCSVtxtArray_OK = False
                                                    InvalidValueType = 1
                                            End Select
                                        Else ' not an integer
                                            blnCSVtxtArray_OK = False
                                            InvalidValueType = 2
                                        End If
                                    Next '   index2 = 0 To CSVRowTextArray.Length - 1
                                Catch ex As Exception
                                    blnCSVtxtArray_OK = False
                                    InvalidValueType = 3
                                End Try
                            Else ' Last row might be empty, if row contains no data
                                blnCSVtxtArray_OK = False
                                InvalidValueType = 4
                            End If
                        Next '   index1 = 0 To intNumRows - 1 ' Rows
                        '   If CSV array has passed all tests, iterate through it and store values in grid
                        Dim intTmpRowInt As Integer
                        Dim intTmpColInt As Integer
                        Dim intTmp As Integer
                        '   Loop through all rows of the CSV reader
                        If blnCSVtxtArray_OK Then
                            intTmpRowInt = intUpperLeftGridRowInt
                            '   Loop through all rows of the CSV reader
                            For index3 As Integer = 0 To intNumRows - 1 ' Rows
                                '   Make sure grid row is valid, i.e., don't paste past bottom of grid.
                                If intTmpRowInt <= MyDataGridView.Rows.Count - 1 Then ' Check row bounds
                                    If CSVtxtArray(index3).Length > 0 Then ' Consider the scenario where the last row may be empty
                                        Try
                                            CSVRowTextArray = CSVtxtArray(index3).Split(New Char() {CChar(",")})
                                            '   Loop through all columns of the CSV reader
                                            For index4 As Integer = 0 To CSVRowTextArray.Length - 1 ' Columns
                                                If Integer.TryParse(CSVRowTextArray(index4), intTmp) Then ' Check for numeric
                                                    Select Case intTmp
                                                        Case minimum_value To maximum_value
                                                            ' Columns past the right edge and rows past the
                                                            ' bottom are dropped without a message, and they are
                                                            ' not counted.
                                                            If intUpperLeftGridColInt + index4 <= MyDataGridView.Columns.Count - 1 Then
                                                                '   Make sure grid column is valid, i.e., don't paste past right edge of grid
                                                                intTmpColInt = intUpperLeftGridColInt + index4
                                                                If Not (MyDataGridView.Item(intTmpColInt, intTmpRowInt).ReadOnly) Then
                                                                    MyDataGridView.Item(intTmpColInt, intTmpRowInt).Value = System.Convert.ChangeType(intTmp, MyDataGridView.Item(intTmpColInt, intTmpRowInt).ValueType)
                                                                    intReturnCode = intReturnCode + 1
                                                                End If
                                                            Else
                                                                ' Do not paste past right edge of grid
                                                            End If
                                                        Case Else
                                                            ' Invalid value for grid
                                                    End Select
                                                Else ' not an integer, do not paste
                                                    ' Invalid value for grid
                                                End If
                                            Next '   index4 = 0 To CSVRowTextArray.Length - 1
                                        Catch ex As Exception
                                        End Try
                                    Else ' Last row might be empty, if row contains no data
                                        ' Invalid row for grid
                                    End If
                                Else ' intTmpRowInt > MyDataGridView.Rows.Count - 1, beyond bottom bounds of grid
                                    ' Invalid row for grid
                                End If
                                ' The grid row advances for every CSV row, so later rows stay
                                ' aligned even when one is skipped.
                                intTmpRowInt += 1
                            Next '   index3 = 0 To intNumRows - 1 ' Rows
                        Else
                            '   If the source array fails QC then show an error message and don't paste any data
                            '
                            '   Report error for failed QC checks
                            Select Case InvalidValueType
                                Case 1
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value in source data: outside allowable values. Must be an integer between " & CStr(minimum_value) & " and " & CStr(maximum_value) & "."
                                Case 2
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value in source data: not an integer. Must be an integer between " & CStr(minimum_value) & " and " & CStr(maximum_value) & "."
                                Case 3
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                                Case 4
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                                Case Else
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                            End Select
                            MyMsgBoxStyle = vbExclamation
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End If
                    Else
                        '   Paste not allowed if source data is not same shape as target data
                    End If
                End If
            Else
                MsgBox("Warning: Could not paste data - invalid clipboard source object.")
            End If
        Else
            MsgBox("Warning: Could not paste data - invalid clipboard source object.")
        End If
        Return intReturnCode
    End Function ' intPasteCSVObjectIntoDataGridViewConstrainedNoMissingInteger

End Module
