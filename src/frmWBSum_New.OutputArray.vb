Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
#If Not DataViewObjectDev Then
#End If
Partial Friend Class frmWBSum_New
#If Not DataViewObjectDev Then
    Inherits System.Windows.Forms.Form
#End If

    '********************************************************************************************

    'Retrieve data from binary files and place into warehouse DB tables.  This code reads binary files in output files
    'format version BO1 created by StateCU meaning that a time series for all stations for a given time series variable
    'are contiguous.

    'Created from xxxReadModelRun() and xxxReadModelToDB() and modified for filter purposes.
    'Give iYearField = Short value (separate LoadTSToWB... subroutine used for annual, monthly, and daily time series
    Public Sub CreateOutputArrayFromDataView()
        Dim iTS As Integer, iTSVar As Integer, iStrVar As Integer
        Dim varReadValue As Integer
        Dim sngReadValue As Single
        Dim iStr As Integer, j As Integer
        Dim iFileNumber As Short
        Dim cReadValue As New VB6.FixedLengthString(1)
        Dim stringReadValue As String
        Dim cWorkString As String
        Dim iTSIndex As Integer
        Dim iDataViewRecord As Short
        Dim bFileLoaded As Boolean

        'Determine the number of time series to display
        NumTSToDisplay = (Val(VB6.GetItemString(EndYearList, EndYearList.SelectedIndex)) - Val(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) + 1) * NumTSA

        ' Year span times steps per year. Example: begin 1950, end 1952 and NumTSA 12 give (1952 -
        ' 1950 + 1) * 12 = 36 steps per row. The third dimension starts at 1 and is widened only
        ' when an all-structures row needs more stations.
        ReDim varTSDataToDisplay(NumDataViewRecords, NumTSToDisplay, 1)
        ReDim cStrIDToDisplay(NumDataViewRecords, 1)
        ReDim cStrNameToDisplay(NumDataViewRecords, 1)
        ReDim cFieldNameToDisplay(NumDataViewRecords, 1)

        'Read the input files specified by the user and store in arrays suitable for report generating

        Dim cPreviousFileName As String = ""
        ' The total is rebuilt from zero on every call.
        NumStrFldFileTuplesToDisplayTotal = 0
        For iDataViewRecord = 1 To NumDataViewRecords

            ' Column 7 holds the file name. Only consecutive rows that name the same file reuse
            ' the arrays already loaded. A file named again after a different one is read again
            ' from the start.
            With DataViewOptionsFlexGrid

                'Open the Structure Data

                'Open the output files for structure data and read the variable number and type.

                'If the file name is the same FileName as the last loop iteration, don't recheck variables and
                'just read in the next TS.

                If .TextMatrix(iDataViewRecord, 7) <> cPreviousFileName Then

                    'Store the previous file name so that a check on a file can be done next pass in order to not
                    'reopen a file that is allready open.
                    cPreviousFileName = .TextMatrix(iDataViewRecord, 7)

                    'Open the structure data file for input
                    iFileNumber = FreeFile()
                    ' Each newly named file is opened for binary reading. Its header is five
                    ' 4-byte Integers read in this order: NumStr, NumTS, NumStrVar, NumTSVar,
                    ' NumTSA. Every later read is sized by these counts, so the reads below must
                    ' match the file byte for byte. One wrong length shifts every value after it.
                    FileOpen(iFileNumber, cPreviousFileName, OpenMode.Binary, OpenAccess.Read)
                    bFileLoaded = False
                    Try

                    'Get the following data from processing date part of basin summary file
                    'First, get the number of structures, time steps, and time series variables
                    FileGet(iFileNumber, NumStr)
                    FileGet(iFileNumber, NumTS)
                    FileGet(iFileNumber, NumStrVar)
                    FileGet(iFileNumber, NumTSVar)
                    FileGet(iFileNumber, NumTSA)
                    'If this is a subsequent file selected, all the structures might not be selected in
                    'the DB and the progress bar is based on the selected data that are in the DB.
                    'Since the progress bar could be too small for this file, the addition of NumStr
                    'should be added if this is the first file selected in the DB.
                    ReadDataFileHeaderRecordProgressBar.Minimum = 0
                    ' One tick is added after the header and one after the string variable
                    ' definitions. Each of the two station loops adds one tick per station, so 2 +
                    ' NumStr + NumStr is reached exactly. Any new increment in this block needs a
                    ' larger Maximum, because setting Value above Maximum raises an exception.
                    ReadDataFileHeaderRecordProgressBar.Maximum = 2 + NumStr + NumStr
                    ReadDataFileHeaderRecordProgressBar.Value = 0
                    ReadDataFileHeaderRecordProgressBar.Visible = True
                    ' First tick, for the header.
                    ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1

                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    'Second, read the variable type and length
                    For iStrVar = 1 To NumStrVar
                        ' The string definition arrays are not resized here, so they must already
                        ' reach index NumStrVar. Each definition is a 1-byte type, an Integer
                        ' length, a 24-byte name, an Integer report flag and a
                        ' ciStrVarReportHeaderLength-byte header. Names keep their padding.
                        StrVarType(iStrVar) = ""
                        For j = 1 To ciStrVarTypeLength
                            FileGet(iFileNumber, byteValue)
                            StrVarType(iStrVar) = StrVarType(iStrVar) & Chr(byteValue)
                        Next j
                        FileGet(iFileNumber, StrVarLen(iStrVar))

                        StrVarName(iStrVar) = ""
                        For j = 1 To ciStrVarNameLength
                            FileGet(iFileNumber, byteValue)
                            StrVarName(iStrVar) = StrVarName(iStrVar) & Chr(byteValue)
                        Next j
                        FileGet(iFileNumber, StrVarInReport(iStrVar)) '  'put into var 1 = true, 0 = false

                        StrVarReportHeader(iStrVar) = ""
                        For j = 1 To ciStrVarReportHeaderLength 'variable used to hold 60 characters.  if the variable length gets longer, need to change this
                            FileGet(iFileNumber, byteValue)
                            StrVarReportHeader(iStrVar) = StrVarReportHeader(iStrVar) & Chr(byteValue)
                        Next j

                        'Record the index of the variables STATION_ID & NAME
                        If LCase(Trim(StrVarName(iStrVar))) = "structure id" Then iStrIDField = iStrVar
                        ' Matches are trimmed and case-insensitive. If no variable matches, the
                        ' index keeps its value from an earlier file.
                        If LCase(Trim(StrVarName(iStrVar))) = "structure name" Then iStrNameField = iStrVar

                    Next iStrVar

                    'Read Time Series Variables
                    'Clear the field list and redimension the field list and structure list arrays
                    'so that only those that should be displayed get displayed
                    FieldListComboBox.Items.Clear()
                    ' Tick for the finished string variable definitions.
                    ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                    FieldListCount = 0
                    For iTSVar = 1 To NumTSVar
                        ' The time series definition arrays must already reach index NumTSVar.
                        ' Each definition is a 1-byte type, an Integer length, a 24-byte name, an
                        ' Integer report flag and 10 bytes of units.
                        TSVarType(iTSVar) = ""
                        For j = 1 To ciTSVarTypeLength
                            FileGet(iFileNumber, byteValue)
                            TSVarType(iTSVar) = TSVarType(iTSVar) & Chr(byteValue)
                        Next j
                        FileGet(iFileNumber, TSVarLen(iTSVar))

                        TSVarName(iTSVar) = ""
                        For j = 1 To ciTSVarNameLength
                            FileGet(iFileNumber, byteValue)
                            TSVarName(iTSVar) = TSVarName(iTSVar) & Chr(byteValue)
                        Next j
                        FileGet(iFileNumber, TSVarInReport(iTSVar)) 'variable to specify if needed for summary = true, false

                        TSVarUnits(iTSVar) = ""
                        For j = 1 To ciTSVarUnitsLength
                            FileGet(iFileNumber, byteValue)
                            TSVarUnits(iTSVar) = TSVarUnits(iTSVar) & Chr(byteValue)
                        Next j
                        ' FieldListTSVarIndex and FieldListTSVarName are 1-based in the order
                        ' items are added, so entry k pairs with combo item k - 1.
                        If OKToDisplay(TSVarName(iTSVar)) Then
                            FieldListCount = FieldListCount + 1
                            FieldListTSVarIndex(FieldListCount) = iTSVar
                            FieldListTSVarName(FieldListCount) = TSVarName(iTSVar)
                            FieldListComboBox.Items.Add(FieldListTSVarName(FieldListCount))
                        End If

                        'Record the index of the variables YEAR and STRUCTURE_INDEX
                        If LCase(Trim(TSVarName(iTSVar))) = "year" Then iYearField = iTSVar
                        ' Trimmed, case-insensitive matches. When none is found, the index keeps
                        ' its earlier value.
                        If LCase(Trim(TSVarName(iTSVar))) = "structure index" Then iStructureIndexField = iTSVar

                    Next iTSVar
                    '****************************************************************
                    'Processing the structure data
                    '****************************************************************
                    'Redimensoin the structure array
                    'Read the data for each structure.
                    ReDim varStructureData(NumStr, NumStrVar)
                    StructureListComboBox.Items.Clear()
                    ' "All Structures" takes combo item 0, so station iStr sits at item iStr.
                    StructureListComboBox.Items.Add(strAllStructures)
                    For iStr = 1 To NumStr
                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1

                        'Retrieve the string variables
                        For iStrVar = 1 To NumStrVar
                            Select Case StrVarType(iStrVar)
                                Case "I"
                                    Try
                                        FileGet(iFileNumber, varReadValue)
                                    Catch oError As Exception
                                        MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbCrLf & oError.Message
                                        MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                                        MyMsgBoxTitle = "Check Binary Data File"
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                        Exit Sub
                                    End Try
                                    varStructureData(iStr, iStrVar) = varReadValue
                                Case "R"
                                    Try
                                        FileGet(iFileNumber, sngReadValue)
                                    Catch oError As Exception
                                        MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbCrLf & oError.Message
                                        MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                                        MyMsgBoxTitle = "Check Binary Data File"
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                        Exit Sub
                                    End Try
                                    varStructureData(iStr, iStrVar) = sngReadValue
                                Case "C"
                                    cWorkString = ""
                                    For j = 1 To StrVarLen(iStrVar)
                                        Try
                                            FileGet(iFileNumber, byteValue)
                                        Catch oError As Exception
                                            MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbCrLf & oError.Message
                                            MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                                            MyMsgBoxTitle = "Check Binary Data File"
                                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                            Exit Sub
                                        End Try
                                        cWorkString = cWorkString & Chr(byteValue)
                                    Next
                                    varStructureData(iStr, iStrVar) = cWorkString
                                ' An unknown type code leaves the byte length of the value
                                ' unknown. Nothing after it can be located, so loading stops.
                                Case Else
                                    MyMsgBoxPrompt = "Error: Failed reading BD1 file.  Encountered an unsupported variable type in the file."
                                    MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                                    MyMsgBoxTitle = "Check Binary Data File"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    Exit Sub
                            End Select
                        Next

                        'Put the station name and ID in the structure combo box
                        StructureListComboBox.Items.Add(Trim(varStructureData(iStr, iStrIDField)) & " (" & Trim(varStructureData(iStr, iStrNameField)) & ")")
                    Next
                    '****************************************************************
                    'Processing the time series data
                    '****************************************************************
                    'Redimension the array to hold the values.
                    ReDim varTSData(NumStr, NumTS, NumTSVar)

                    'Process the time series data.
                    'Read the data for each TS all stations for the selected
                    'variable:
                    'Redimension the variable Index array.
                    ReDim iStrIndexPointer(NumStr)     'Pointer to the starting record in time series array
                    'for a particular station for the selected variable.
                    For iStr = 1 To NumStr
                        'NOTE GUESSTIMATE FROM ASCII FILE AT THIS TIME.  ADJUST WITH TIME
                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1

                        'Station Dimension
                        For iTS = 1 To NumTS
                            'Time Series Dimension

                            'Read the data for each time series variable for this time step.
                            'NOTE: IF A BINARY TABLE IS USED, I CAN ELIMINATE WHICH DATA ARE READ OF WRITTEN
                            'PER MY DOCUMENTATION.

                            For iTSVar = 1 To NumTSVar
                                ' Time series records are ordered station by station, then time
                                ' step by time step, then each variable in definition order.
                                Select Case TSVarType(iTSVar)

                                    Case "I"
                                        'Null is not allowed
                                        Try
                                            FileGet(iFileNumber, varReadValue)
                                        Catch oError As Exception
                                            MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbCrLf & oError.Message
                                            MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                                            MyMsgBoxTitle = "Check Binary Data File"
                                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                            Exit Sub
                                        End Try
                                        varTSData(iStr, iTS, iTSVar) = varReadValue
                                    Case "R"
                                        'Null is not allowed
                                        Try
                                            FileGet(iFileNumber, sngReadValue)
                                        Catch oError As Exception
                                            MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbCrLf & oError.Message
                                            MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                                            MyMsgBoxTitle = "Check Binary Data File"
                                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                            Exit Sub
                                        End Try
                                        varTSData(iStr, iTS, iTSVar) = sngReadValue
                                    Case "C"
                                        'Null is not allowed
                                        stringReadValue = ""
                                        'Not only that, must read a "INTEGER NUMBER OF SPACES equal to the
                                        'length of the string.
                                        For j = 1 To TSVarLen(iTSVar)
                                            Try
                                                FileGet(iFileNumber, byteValue)
                                            Catch oError As Exception
                                                MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbCrLf & oError.Message
                                                MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                                                MyMsgBoxTitle = "Check Binary Data File"
                                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                                Exit Sub
                                            End Try
                                            stringReadValue = stringReadValue & Chr(byteValue)
                                        Next
                                        varTSData(iStr, iTS, iTSVar) = stringReadValue
                                    ' As for structure records, an unknown type makes the rest of
                                    ' the file unreadable.
                                    Case Else
                                        MyMsgBoxPrompt = "Error: Failed reading BD1 file.  Encountered an unsupported variable type in the file."
                                        MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                                        MyMsgBoxTitle = "Check Binary Data File"
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                        Exit Sub
                                End Select
                            Next

                        Next
                        'Entering the NEXT STATION
                        'Store the index of the first TS for the next structure.
                        '                    Station           Time Step        Variable
                        '                    iiStr             1                iStructure Index variable Number
                        iStrIndexPointer(varTSData(iStr, 1, iStructureIndexField)) = iStr

                    Next

                    'Begin and end year of the data set from the first time step
                    iBeginYear = varTSData(1, 1, iYearField)
                    'NOTE: this assumed monthly TS. Does not holds for daily or multiyear.
                    iEndYear = iBeginYear + Int(NumTS / NumTSA) - 1
                    bFileLoaded = True
                    Finally

                    'Close the binary input file
                    FileClose(iFileNumber)

                    ' The copy branches below set their own Maximum, so the bar is reset once the
                    ' file is loaded.
                    ReadDataFileHeaderRecordProgressBar.Visible = False
                    ReadDataFileHeaderRecordProgressBar.Value = 0
                    If Not bFileLoaded Then System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    End Try
                End If

                ' Column 2 holds either strAllStructures or one station's ID and name text.
                If DataViewOptionsFlexGrid.TextMatrix(iDataViewRecord, 2) = strAllStructures Then
                    'All stations option used.  Increment the number of stations to display counter by the number
                    'for this file.
                    'Initialize the progress bar
                    ReadDataFileHeaderRecordProgressBar.Minimum = 0
                    ' Each station adds NumTSVar ticks plus one per displayed step. This Maximum
                    ' holds only while the displayed period has no more steps than NumTS.
                    ReadDataFileHeaderRecordProgressBar.Maximum = (NumTSVar + NumTS) * NumStr
                    ReadDataFileHeaderRecordProgressBar.Value = 0
                    ReadDataFileHeaderRecordProgressBar.Visible = True
                    ' An all-structures row adds NumStr to the running total of station, field and
                    ' file combinations.
                    NumStrToDisplay(iDataViewRecord) = NumStr
                    NumStrFldFileTuplesToDisplayTotal = NumStrFldFileTuplesToDisplayTotal + NumStrToDisplay(iDataViewRecord)

                    'Redimension the counter array if necessary
                    If UBound(varTSDataToDisplay, 3) < NumStr Then
                        ' With Preserve only the last dimension may change, so the first two
                        ' bounds must stay exactly as set by the ReDim at the top of this method.
                        ReDim Preserve varTSDataToDisplay(NumDataViewRecords, NumTSToDisplay, NumStr)
                        ReDim Preserve cStrIDToDisplay(NumDataViewRecords, NumStr)
                        ReDim Preserve cStrNameToDisplay(NumDataViewRecords, NumStr)
                        ReDim Preserve cFieldNameToDisplay(NumDataViewRecords, NumStr)
                    End If

                    'Transfer the All stations time series data from the large time series array to the array to be displayed.
                    'The unit of the to be displayed array is a stations values that want to be displayed as indexed by
                    'the data view record.

                    'Only put in the needed data.
                    'First, determine the indexs for the period to display
                    iBeginTSIndex = 1 + ((Val(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) - iBeginYear) * NumTSA)
                    ' Offsets are counted from the first year in the file. Example: the file
                    ' starts in 1948, begin is 1950, end is 1952 and NumTSA is 12. The begin index
                    ' is 1 + (1950 - 1948) * 12 = 25 and the end index is 25 + 36 - 1 = 60. A
                    ' begin year before the file's first year gives an index below 1.
                    iEndTSIndex = iBeginTSIndex + ((Val(VB6.GetItemString(EndYearList, EndYearList.SelectedIndex)) - Val(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) + 1) * NumTSA) - 1

                    'Station loop
                    For iStrIndex = 1 To NumStr
                        'Station ID and name.

                        cStrIDToDisplay(iDataViewRecord, iStrIndex) = Trim(varStructureData(iStrIndex, iStrIDField))
                        cStrNameToDisplay(iDataViewRecord, iStrIndex) = Trim(varStructureData(iStrIndex, iStrNameField))

                        For iTSVar = 1 To NumTSVar
                            ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1

                            ' Exact comparison with the padded name. The last match wins and no
                            ' match leaves iColIndex unchanged.
                            If TSVarName(iTSVar) = DataViewOptionsFlexGrid.TextMatrix(iDataViewRecord, 4) Then
                                iColIndex = iTSVar
                                cFieldNameToDisplay(iDataViewRecord, iStrIndex) = Trim(TSVarName(iTSVar))
                            End If
                        Next
                        iTSIndex = 0
                        For iTS = iBeginTSIndex To iEndTSIndex
                            iTSIndex = iTSIndex + 1
                            ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1

                            ' iStrIndexPointer maps a structure index value to a row of varTSData.
                            ' Slot iStrIndex therefore gets the row whose structure index equals
                            ' iStrIndex. iTSIndex restarts at 1 for each station.
                            varTSDataToDisplay(iDataViewRecord, iTSIndex, iStrIndex) = varTSData(iStrIndexPointer(iStrIndex), iTS, iColIndex)
                        Next
                        'Entering the NEXT STATION
                    Next
                Else
                    ReadDataFileHeaderRecordProgressBar.Minimum = 0
                    ' The ticks are NumStr for the station search, NumTSVar for the field match
                    ' and one per displayed step. The displayed steps must again not exceed NumTS.
                    ReadDataFileHeaderRecordProgressBar.Maximum = NumTSVar + NumTS + NumStr
                    ReadDataFileHeaderRecordProgressBar.Value = 0
                    ReadDataFileHeaderRecordProgressBar.Visible = True
                    ' A single-station row always fills slot 1 and adds one to the total.
                    NumStrToDisplay(iDataViewRecord) = 1
                    NumStrFldFileTuplesToDisplayTotal = NumStrFldFileTuplesToDisplayTotal + NumStrToDisplay(iDataViewRecord)
                    'Not all stations option.  Only this station should be put in the
                    'Determine the index fo the station
                    For iStr = 1 To NumStr
                        'NOTE GUESSTIMATE FROM ASCII FILE AT THIS TIME.  ADJUST WITH TIME
                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1

                        ' This text must be built exactly as the station combo entries are: the
                        ' trimmed ID, a space and the trimmed name in parentheses. If no station
                        ' matches, iStrIndex keeps its value from an earlier row.
                        If DataViewOptionsFlexGrid.TextMatrix(iDataViewRecord, 2) = Trim(varStructureData(iStr, iStrIDField)) & " (" & Trim(varStructureData(iStr, iStrNameField)) & ")" Then
                            iStrIndex = iStr
                            'Store the STr ID and name
                            cStrIDToDisplay(iDataViewRecord, 1) = Trim(varStructureData(iStr, iStrIDField))
                            cStrNameToDisplay(iDataViewRecord, 1) = Trim(varStructureData(iStr, iStrNameField))
                        End If
                    Next

                    'Determine the index of the variable to store
                    For iTSVar = 1 To NumTSVar
                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1

                        ' Column 4 is compared exactly with the untrimmed 24-character name. If
                        ' several names match, the last one wins. If none does, iColIndex keeps
                        ' its earlier value.
                        If TSVarName(iTSVar) = DataViewOptionsFlexGrid.TextMatrix(iDataViewRecord, 4) Then
                            iColIndex = iTSVar
                            cFieldNameToDisplay(iDataViewRecord, 1) = Trim(TSVarName(iTSVar))
                        End If
                    Next

                    'NOTE GUESSTIMATE FROM ASCII FILE AT THIS TIME.  ADJUST WITH TIME

                    'Determine the start and stop indexes to TS array to transfer to the TS ot be displayed array
                    iBeginTSIndex = 1 + ((Val(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) - iBeginYear) * NumTSA)
                    ' Same offsets as in the all-structures branch. Example: a 1948 file with 1950
                    ' to 1952 and 12 steps per year copies steps 25 to 60.
                    iEndTSIndex = iBeginTSIndex + ((Val(VB6.GetItemString(EndYearList, EndYearList.SelectedIndex)) - Val(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) + 1) * NumTSA) - 1
                    iTSIndex = 0
                    For iTS = iBeginTSIndex To iEndTSIndex
                        iTSIndex = iTSIndex + 1
                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1

                        varTSDataToDisplay(iDataViewRecord, iTSIndex, 1) = varTSData(iStrIndexPointer(iStrIndex), iTS, iColIndex)
                    Next
                End If
                'Entering the NEXT Data View REcord.
                ReadDataFileHeaderRecordProgressBar.Value = 0
            End With
        Next
        ' The bar is hidden and the cursor restored only after every data view row has been
        ' copied.
        ReadDataFileHeaderRecordProgressBar.Visible = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
End Class
#If Not DataViewObjectDev Then
#End If
