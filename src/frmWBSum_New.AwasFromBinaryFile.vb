' Loads a binary data file, whose path is typed into Text1, into the form's shared arrays and then
' writes a tab-delimited import file to MyFileName. The binary file is read strictly in order, so
' the sequence of FileGet calls is the file layout: first five header counts, then one descriptor
' per structure variable, then one per time-series variable, then every structure record, and
' finally every time-series value. While reading, it fills the structure and field combo boxes and
' records which variables hold the structure ID, structure name, year and structure index. The
' writing pass emits three monthly series per structure that is neither a basin nor a sub-basin
' structure: pumping (_pmp), deep percolation (_dp) and surface-water return (_sw). One progress
' bar is reused for both passes, and its Maximum is reset before each pass.
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.IO

Partial Friend Class frmWBSum_New
    Inherits System.Windows.Forms.Form

    '- First part of file

    '- Structure data

    '- Time Series data

    '- Arrays to hold data for Time Series Listing Report

    Public Sub CreateAWASImportFileFromBinaryFile(ByVal MyFileName As String)

        '  Output the data to the import files for review in Excel
        Dim iStr As Integer, iTS As Integer, iStrVar As Integer, iTSVar As Integer, ResponseType As Short
        Dim specificStringItem As String
        Dim teststring As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1), MyFreeFile As Short
        Dim iMode As Short, iAccess As Short, iShare As Short, iRecLen As Short
        Dim myIRecord As Integer
        Dim myFilePath As String
        Dim StringInputDataFileInBinaryFormat As String

        ' The number of time steps to display is the count of selected years times NumTSA. For
        ' example, 1950 to 1952 with NumTSA = 12 gives 3 * 12 = 36. NumTSA here holds whatever
        ' value it has when the method starts, because this file's value is only read below.
        NumTSToDisplay = (Val(GetItemString(EndYearList, EndYearList.SelectedIndex)) - Val(GetItemString(BeginYearList, BeginYearList.SelectedIndex)) + 1) * NumTSA
        ' The last dimension starts at 1 and is grown further down with ReDim Preserve once NumStr
        ' is known. ReDim Preserve can only change the last dimension, so the first two bounds set
        ' here are the ones that stay.
        ReDim varTSDataToDisplay(3, NumTSToDisplay, 1)
        ReDim cStrIDToDisplay(3, 1), cStrNameToDisplay(3, 1), cFieldNameToDisplay(3, 1)
        ' The input path comes from the text box, while MyFileName names the file that is written.
        StringInputDataFileInBinaryFormat = Text1.Text

        '  Time series listing is NOT already being displayed in the
        '  last FindText window.
        '  Initialize the number of records in the arrays to zero
        NumStrFldFileTuplesToDisplayTotal = 0
        'Obtain an unassigned file number
        MyFreeFile = FreeFile()
        '  Open file as binary
        FileOpen(MyFreeFile, StringInputDataFileInBinaryFormat, OpenMode.Binary, OpenAccess.Read, OpenShare.Default, -1)
        '  Assign iMode = 32 to open in OpenMode.Binary
        '  Assign iAccess = 1 to open access to OpenAccess.Read
        '  Assign iShare = 0 to open access to OpenShare.Default
        '  Assign iRecLen = -1 to use default record buffer size
        FileGet(MyFreeFile, NumStr) '  Number of structures
        ' The header counts are read in this fixed order, and every later loop bound depends on
        ' them. Reordering these reads would misalign every byte that follows.
        FileGet(MyFreeFile, NumTS) '  Number of time series
        FileGet(MyFreeFile, NumStrVar) '  Number of structure variables
        FileGet(MyFreeFile, NumTSVar) '  Number of time series variables
        FileGet(MyFreeFile, NumTSA) '  Number of time series per year

        ReadDataFileHeaderRecordProgressBar.Minimum = 0
        '+ 2 for file reads above and (2 * NumStr) for collecting information for the list boxes
        ReadDataFileHeaderRecordProgressBar.Maximum = 2 + NumStr + NumStr
        ReadDataFileHeaderRecordProgressBar.Value = 0
        ReadDataFileHeaderRecordProgressBar.Visible = True
        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1

        Cursor.Current = Cursors.WaitCursor

        '  Read (and populate arrays with) header information
        '  Get STR info
        Dim m As Integer
        ' Each structure-variable descriptor is a fixed-width type code, a length, a fixed-width
        ' name, an in-report flag and a fixed-width report header. The text fields are built byte
        ' by byte with Chr and keep any padding, which is why the name comparisons below use Trim.
        For iStrVar = 1 To NumStrVar
            StrVarType(iStrVar) = ""
            For m = 1 To ciStrVarTypeLength
                FileGet(MyFreeFile, byteValue)
                StrVarType(iStrVar) = StrVarType(iStrVar) & Chr(byteValue)
            Next m
            FileGet(MyFreeFile, StrVarLen(iStrVar))
            StrVarName(iStrVar) = ""
            For m = 1 To ciStrVarNameLength
                FileGet(MyFreeFile, byteValue)
                StrVarName(iStrVar) = StrVarName(iStrVar) & Chr(byteValue)
            Next m
            FileGet(MyFreeFile, StrVarInReport(iStrVar))
            StrVarReportHeader(iStrVar) = ""
            For m = 1 To ciStrVarReportHeaderLength
                FileGet(MyFreeFile, byteValue)
                StrVarReportHeader(iStrVar) = StrVarReportHeader(iStrVar) & Chr(byteValue)
            Next m
            ' The match ignores case and padding. If several variables match, the last one wins.
            ' If none matches, the field index keeps its earlier value.
            If LCase(Trim(StrVarName(iStrVar))) = "structure id" Then iStrIDField = iStrVar
            If LCase(Trim(StrVarName(iStrVar))) = "structure name" Then iStrNameField = iStrVar
        Next iStrVar
        FieldListComboBox.Items.Clear()
        ' The field combo is cleared here so that the time-series descriptor loop below can fill
        ' it in file order.
        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1

        '  Get TS info
        FieldListCount = 0
        For iTSVar = 1 To NumTSVar
            TSVarType(iTSVar) = ""
            For m = 1 To ciTSVarTypeLength
                FileGet(MyFreeFile, byteValue)
                TSVarType(iTSVar) = TSVarType(iTSVar) & Chr(byteValue)
            Next m
            FileGet(MyFreeFile, TSVarLen(iTSVar))
            TSVarName(iTSVar) = ""
            For m = 1 To ciTSVarNameLength
                FileGet(MyFreeFile, byteValue)
                TSVarName(iTSVar) = TSVarName(iTSVar) & Chr(byteValue)
            Next m
            FileGet(MyFreeFile, TSVarInReport(iTSVar))
            TSVarUnits(iTSVar) = ""
            For m = 1 To ciTSVarUnitsLength
                FileGet(MyFreeFile, byteValue)
                TSVarUnits(iTSVar) = TSVarUnits(iTSVar) & Chr(byteValue)
            Next m

            ' Only variables accepted by OKToDisplay reach the combo. FieldListTSVarIndex maps the
            ' 1-based position in the list back to the variable's index, so a combo selection can
            ' be turned into a column of varTSData.
            If OKToDisplay(TSVarName(iTSVar)) Then
                ' Load the list box at the same time.
                FieldListCount = FieldListCount + 1
                FieldListTSVarIndex(FieldListCount) = iTSVar
                FieldListTSVarName(FieldListCount) = TSVarName(iTSVar)
                FieldListComboBox.Items.Add(FieldListTSVarName(FieldListCount))
            End If

            ' These indexes are needed later to find each structure's start year and the structure
            ' index of each block of time-series records.
            If LCase(Trim(TSVarName(iTSVar))) = "year" Then iYearField = iTSVar
            If LCase(Trim(TSVarName(iTSVar))) = "structure index" Then iStructureIndexField = iTSVar
        Next iTSVar
        '  Get STR Data
        ReDim varStructureData(NumStr, NumStrVar)
        Dim k As Integer
        StructureListComboBox.Items.Clear()
        ' The "all structures" entry takes combo position 0, so structure iStr appears at combo
        ' index iStr.
        StructureListComboBox.Items.Add("" & strAllStructures & "")

        For iStr = 1 To NumStr
            ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
            For iStrVar = 1 To NumStrVar
                ' The type code decides how many bytes are consumed: "I" reads an Integer, "R"
                ' reads a Single, and "C" reads StrVarLen bytes. The comparison is on the
                ' untrimmed string, so a padded code falls through to Case Else.
                Select Case StrVarType(iStrVar)
                    Case "I"
                        Try
                            FileGet(MyFreeFile, myIRecord)
                        Catch ex As Exception
                            MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbCrLf & ex.Message
                            MyMsgBoxStyle = vbCritical
                            MyMsgBoxTitle = "Check Binary Data File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            ' On any read failure the file is closed and the method returns,
                            ' leaving the arrays filled only up to the failing record.
                            FileClose(MyFreeFile)
                            Exit Sub
                        End Try
                        varStructureData(iStr, iStrVar) = myIRecord

                    Case "R"
                        Dim myRecord As Single
                        Try
                            FileGet(MyFreeFile, myRecord)
                        Catch ex As Exception
                            MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbCrLf & ex.Message
                            MyMsgBoxStyle = vbCritical
                            MyMsgBoxTitle = "Check Binary Data File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            FileClose(MyFreeFile)
                            Exit Sub
                        End Try
                        varStructureData(iStr, iStrVar) = myRecord

                    Case "C"
                        '  Variable is a string, read one byte/character at a time and convert it to
                        '  a character, accumulating the string
                        specificStringItem = ""
                        For k = 1 To StrVarLen(iStrVar)
                            Try
                                FileGet(MyFreeFile, byteValue)
                            Catch ex As Exception
                                MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbCrLf & ex.Message
                                MyMsgBoxStyle = vbCritical
                                MyMsgBoxTitle = "Check Binary Data File"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                FileClose(MyFreeFile)
                                Exit Sub
                            End Try
                            specificStringItem = specificStringItem & Chr(byteValue)
                        Next k
                        varStructureData(iStr, iStrVar) = specificStringItem
                    ' An unknown type code stops the load, because its byte width cannot be known
                    ' and every later read would be misaligned.
                    Case Else
                        MyMsgBoxPrompt = "Error: Failed reading BD1 file.  Encountered an unsupported variable type in the file."
                        MyMsgBoxStyle = vbCritical
                        MyMsgBoxTitle = "Check Binary Data File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        FileClose(MyFreeFile)
                        Exit Sub
                End Select
            Next iStrVar
            ' Each entry is shown as "ID (Name)", using the field indexes found during the
            ' descriptor pass.
            StructureListComboBox.Items.Add(Trim(CStr(varStructureData(iStr, iStrIDField))) & " (" & Trim(CStr(varStructureData(iStr, iStrNameField))) & ")")

        Next iStr
        '  Get TS Data
        ReDim varTSData(NumStr, NumTS, NumTSVar)
        ReDim iStrIndexPointer(NumStr)
        For iStr = 1 To NumStr
            ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
            For iTS = 1 To NumTS
                For iTSVar = 1 To NumTSVar
                    Select Case TSVarType(iTSVar)
                        Case "I"
                            Try
                                FileGet(MyFreeFile, myIRecord)
                            Catch ex As Exception
                                MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbCrLf & ex.Message
                                MyMsgBoxStyle = vbCritical
                                MyMsgBoxTitle = "Check Binary Data File"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                FileClose(MyFreeFile)
                                Exit Sub
                            End Try
                            varTSData(iStr, iTS, iTSVar) = myIRecord

                        Case "R"
                            Dim myRecord As Single
                            Try
                                FileGet(MyFreeFile, myRecord)
                            Catch ex As Exception
                                MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbCrLf & ex.Message
                                MyMsgBoxStyle = vbCritical
                                MyMsgBoxTitle = "Check Binary Data File"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                FileClose(MyFreeFile)
                                Exit Sub
                            End Try
                            varTSData(iStr, iTS, iTSVar) = myRecord

                        Case "C"
                            '  Variable is a string, read one short character at a time and convert it to
                            '  a character, accumulating the string
                            specificStringItem = ""
                            For k = 1 To TSVarLen(iTSVar)
                                Try
                                    FileGet(MyFreeFile, byteValue)
                                Catch ex As Exception
                                    MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbCrLf & ex.Message
                                    MyMsgBoxStyle = vbCritical
                                    MyMsgBoxTitle = "Check Binary Data File"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    FileClose(MyFreeFile)
                                    Exit Sub
                                End Try
                                specificStringItem = specificStringItem & Chr(byteValue)
                            Next k
                            varTSData(iStr, iTS, iTSVar) = specificStringItem
                        Case Else
                            MyMsgBoxPrompt = "Error: Failed reading BD1 file.  Encountered an unsupported variable type in the file."
                            MyMsgBoxStyle = vbCritical
                            MyMsgBoxTitle = "Check Binary Data File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            FileClose(MyFreeFile)
                            Exit Sub
                    End Select
                Next iTSVar
            Next iTS
            ' The structure-index value of a structure's first time step maps that index to its
            ' row. For example, if row 3 carries index 5, then iStrIndexPointer(5) = 3. The
            ' writing pass relies on this to look up series by iStrIndex.
            iStrIndexPointer(varTSData(iStr, 1, iStructureIndexField)) = iStr
        Next iStr
        ' The first year comes from the year field of the first structure's first time step. The
        ' end year is derived from the step count: NumTS = 600 with NumTSA = 12 gives Int(50)
        ' years, so a start of 1950 ends in 1999.
        iBeginYear = CShort(varTSData(1, 1, iYearField))
        iEndYear = CShort(iBeginYear + Int(NumTS / NumTSA) - 1)
        '  Close the binary time series data file
        FileClose(MyFreeFile)
        ReadDataFileHeaderRecordProgressBar.Visible = False
        ReadDataFileHeaderRecordProgressBar.Value = 0

        '  Prepare for reading/writing time series data
        ReadDataFileHeaderRecordProgressBar.Minimum = 0
        ' Each written structure advances the bar three times per month over the year range.
        ' Structures that are skipped advance nothing, so the bar never passes this bound when
        ' there are 12 steps per year.
        ReadDataFileHeaderRecordProgressBar.Maximum = 3 * NumTS * NumStr
        ReadDataFileHeaderRecordProgressBar.Value = 0
        ReadDataFileHeaderRecordProgressBar.Visible = True
        NumStrToDisplay(1) = NumStr
        NumStrToDisplay(2) = NumStr
        NumStrToDisplay(3) = NumStr
        '  Resize display arrays based on new data (not initial dim statement)
        If UBound(varTSDataToDisplay, 3) < NumStr Then
            ReDim Preserve varTSDataToDisplay(3, NumTSToDisplay, NumStr)
            ReDim Preserve cStrIDToDisplay(3, NumStr)
            ReDim Preserve cStrNameToDisplay(3, NumStr)
            ReDim Preserve cFieldNameToDisplay(3, NumStr)
        End If
        '  Determine the index for the first time series to display
        iBeginTSIndex = 1 + (Val(GetItemString(BeginYearList, BeginYearList.SelectedIndex)) - iBeginYear) * NumTSA
        '  Determine the index for the last time series to display
        iEndTSIndex = iBeginTSIndex + ((Val(GetItemString(EndYearList, EndYearList.SelectedIndex)) - Val(GetItemString(BeginYearList, BeginYearList.SelectedIndex)) + 1) * NumTSA) - 1

        Call CompleteStateCUFileName(MyFileName)

        Using sw As New StreamWriter(MyFileName)
        ' The first line holds the year range written twice, followed by fixed "Monthly",
        ' "Calendar" and "Show in Output" tokens.
        sw.WriteLine(iBeginYear.ToString & vbTab & iEndYear.ToString & vbTab & iBeginYear.ToString & vbTab & iEndYear.ToString & vbTab & "Monthly" & vbTab & "Calendar" & vbTab & "Show in Output")
        Dim TempID As String
        Dim TempName As String
        For iStrIndex = 1 To NumStr
            TempID = Trim(varStructureData(iStrIndex, iStrIDField).ToString)
            TempName = Trim(varStructureData(iStrIndex, iStrNameField).ToString)

            ' The basin check is called with (ID, Name). After the swap, TempName holds the ID and
            ' TempID holds the name, so passing (TempName, TempID) also gives the sub-basin check
            ' (ID, Name).
            Dim NotBasinStructure As Boolean = Not CheckForBasinStructure(TempID, TempName)
            TempName = Trim(varStructureData(iStrIndex, iStrIDField).ToString) ' Swap things
            TempID = Trim(varStructureData(iStrIndex, iStrNameField).ToString)
            ' Only structures that fail both checks produce output, and each one writes three
            ' series, each a header line followed by one line per year.
            If NotBasinStructure And Not CheckForSubBasinStructure(TempName, TempID) Then

                TempID = Trim(varStructureData(iStrIndex, iStrIDField).ToString) & "_pmp"
                If PumpingFieldIndex > 0 Then
                    TempName = "Structure " & Trim(varStructureData(iStrIndex, iStrIDField).ToString) & " " & Trim(varStructureData(iStrIndex, iStrNameField).ToString) & " Pumping (" & Trim(TSVarName(PumpingFieldIndex).ToString) & ")"
                Else
                    TempName = "Structure " & Trim(varStructureData(iStrIndex, iStrIDField).ToString) & " " & Trim(varStructureData(iStrIndex, iStrNameField).ToString) & " Pumping (zero - no pumping in this scenario)"
                End If
                ' The pumping header wraps the name in double quotes and is tagged "Well". The
                ' other columns are fixed constants.
                sw.WriteLine(TempID & vbTab & """" & TempName & """" & vbTab & "0" & vbTab & "Well" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "Alluvial Aquifer" & vbTab & "0 (Partial Segments Off)" & vbTab & "0" & vbTab & "0" & vbTab & "1")
                Dim iBeginYear2 As Short = 0
                Dim j As Short = 0
                Dim i As Integer = 0
                ' The counter i runs continuously across years, so year 2, month 3 reads step 15.
                ' The row layout assumes 12 time steps per year.
                For iBeginYear2 = iBeginYear To iEndYear
                    Dim LineStartText As String = iBeginYear2.ToString
                    For j = 1 To 12
                        i = i + 1
                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                        ' With no pumping field, every month is written as 0.0.
                        If FoundPumpingField Then
                            Dim PumpValue As Single = 0.0
                            ' All should be single after new version of ArcCUFormat
                            Single.TryParse(varTSData(iStrIndexPointer(iStrIndex), i, PumpingFieldIndex).ToString(), PumpValue)
                            If PumpValue = -999 Then
                                PumpValue = 0.0
                            End If

                            LineStartText = LineStartText & vbTab & PumpValue.ToString("#####0.0")
                        Else
                            LineStartText = LineStartText & vbTab & "0.0"
                        End If
                    Next j
                    sw.WriteLine(LineStartText)
                Next iBeginYear2

                ' Deep percolation and surface-water return split the same variable,
                ' UnusedFieldIndex. With SWReturnPercentage = 30 and a value of 10, _dp writes 7.0
                ' and _sw writes 3.0, and the labels read 70.0% and 30.0%.
                TempID = Trim(varStructureData(iStrIndex, iStrIDField).ToString) & "_dp"
                TempName = "Structure " & Trim(varStructureData(iStrIndex, iStrIDField).ToString) & " " & Trim(varStructureData(iStrIndex, iStrNameField).ToString) & " Deep Perc (" & (100.0 - SWReturnPercentage).ToString("##0.0") & "% of " & Trim(TSVarName(UnusedFieldIndex).ToString) & ")"
                sw.WriteLine(TempID & vbTab & TempName & vbTab & "0" & vbTab & "Recharge" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "Alluvial Aquifer" & vbTab & "0 (Partial Segments Off)" & vbTab & "0" & vbTab & "0" & vbTab & "1")
                ' The counter is reset so that this series starts again from the structure's first
                ' time step.
                i = 0
                For iBeginYear2 = iBeginYear To iEndYear
                    Dim LineStartText As String = iBeginYear2.ToString
                    For j = 1 To 12
                        i = i + 1
                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                        Dim PumpValue As Single = 0.0
                        Single.TryParse(varTSData(iStrIndexPointer(iStrIndex), i, UnusedFieldIndex).ToString(), PumpValue)
                        If PumpValue = -999 Then
                            PumpValue = 0.0
                        End If
                        ' This applies the (1 - percentage/100) share to each month, after -999
                        ' has been zeroed.
                        LineStartText = LineStartText & vbTab & ((1.0 - SWReturnPercentage / 100.0) * PumpValue).ToString("#####0.0")
                    Next j
                    sw.WriteLine(LineStartText)
                Next iBeginYear2

                TempID = Trim(varStructureData(iStrIndex, iStrIDField).ToString) & "_sw"
                TempName = "Structure " & Trim(varStructureData(iStrIndex, iStrIDField).ToString) & " " & Trim(varStructureData(iStrIndex, iStrNameField).ToString) & " SW Return (" & SWReturnPercentage.ToString("##0.0") & "% of " & Trim(TSVarName(UnusedFieldIndex).ToString) & ")"
                sw.WriteLine(TempID & vbTab & TempName & vbTab & "0" & vbTab & "Recharge" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "Alluvial Aquifer" & vbTab & "0 (Partial Segments Off)" & vbTab & "0" & vbTab & "0" & vbTab & "1")
                i = 0
                For iBeginYear2 = iBeginYear To iEndYear
                    Dim LineStartText As String = iBeginYear2.ToString
                    For j = 1 To 12
                        i = i + 1
                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                        Dim PumpValue As Single = 0.0
                        Single.TryParse(varTSData(iStrIndexPointer(iStrIndex), i, UnusedFieldIndex).ToString(), PumpValue)
                        If PumpValue = -999 Then
                            PumpValue = 0.0
                        End If
                        ' This applies the percentage/100 share, so before rounding _dp plus _sw
                        ' equals the source value.
                        LineStartText = LineStartText & vbTab & (SWReturnPercentage / 100.0 * PumpValue).ToString("#####0.0")
                    Next j
                    sw.WriteLine(LineStartText)
                Next iBeginYear2
            End If
        Next iStrIndex
        ' Flush and Close run before the Using block disposes the writer. Disposal alone would
        ' also close it.
        sw.Flush()
        sw.Close()
        End Using
        ' The bar and cursor are restored only on this successful path, because the error paths
        ' return earlier.
        ReadDataFileHeaderRecordProgressBar.Visible = False
        Cursor.Current = Cursors.Default
    End Sub

End Class
