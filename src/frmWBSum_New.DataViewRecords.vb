' Keeps a grid of data-view records that each name a StateCU binary (.BD1) output file, and reads
' a chosen file's header to fill the structure list, the time-series variable list and the begin
' and end year lists. The user picks a file with Browse, which puts its path in Text1, then adds
' rows. AddRecordRoutine fills each new row with placeholder cells, which the combo-box handler
' later fills. ReadFileHeaderIntoControlLists reads the file strictly in sequence, so its reads
' must follow the file's layout exactly. DirtyFlag is set by edits, cleared by
' ResetDataViewOptions and checked before closing. NumDataViewRecords always matches the number of
' data rows below the grid's header row.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmWBSum_New
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region 
    ''' <summary>
    ''' Placeholder text put in the ID (NAME) and DATA TYPE cells of each new row until the user
    ''' chooses real values.
    ''' </summary>
    Private Const strDefault As String = "[double-click here]"
    Private Const strAllStructures As String = "All Structures"
    ''' <summary>
    ''' In this file it is only used as the width of the INTERVAL column in ResetDataViewOptions.
    ''' </summary>
    Private Const MaxNumStrSTMReport As Integer = 1000
    ''' <summary>
    ''' Upper limit on grid rows, checked before AddRecordRoutine is called.
    ''' </summary>
    Private Const MaxNumDataViewRecords As Integer = 200
    ''' <summary>
    ''' Number of bytes read for each structure variable's report header; the file layout fixes it,
    ''' so changing it shifts every later read.
    ''' </summary>
    Private Const ciStrVarReportHeaderLength As Integer = 60
    ''' <summary>
    ''' A data file must be chosen before the row limit is checked, so an empty Text1 is reported
    ''' even when the grid is full.
    ''' </summary>
    Private Sub AddRecordCommandButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AddRecordCommandButton.Click
        'Allow user to add record into data view.

        If Text1.Text = "" Then
            '   If user has not selected a data file then tell the user and do not add record
            MyMsgBoxPrompt = "Must select a StateCU binary file (*.BD1) data source before adding rows."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        ElseIf NumDataViewRecords >= MaxNumDataViewRecords Then
            '   If number of data view records has reached the limit then tell the user and do not add record
            MyMsgBoxPrompt = "A maximum of " & MaxNumDataViewRecords & " data records can be added to the report."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        Else
            ' The current path in Text1 is stored in the new row's SOURCE FILE NAME column.
            AddRecordRoutine(Text1.Text)
        End If
    End Sub

    ''' <summary>
    ''' Appends one record row to the grid and styles its cells: gray for cells with fixed text,
    ''' white for the two placeholder cells. Row 0 is the header, so the grid must hold
    ''' NumDataViewRecords + 1 rows.
    ''' </summary>
    Public Sub AddRecordRoutine(ByRef DataSourceFileName As String)
        Dim iRow As Short

        ' A new row counts as an unsaved edit, so closing or deleting all will ask for
        ' confirmation.
        DirtyFlag = True
        NumDataViewRecords = NumDataViewRecords + 1
        StatusBarLabel.Text = "After selecting the time series data, select the time period and then choose a graph, summary report or table."

        With DataViewOptionsFlexGrid
            ' For example, with 3 records already present the count becomes 4, Rows becomes 5 and
            ' the new row is index 4.
            .Rows = NumDataViewRecords + 1
            iRow = .Rows - 1
            .Row = iRow
            .Col = 0
            .CellFontBold = True
            .CellAlignment = 4

            .Col = 1
            .CellBackColor = System.Drawing.SystemColors.InactiveBorder
            .CellForeColor = System.Drawing.Color.Black

            .Col = 2
            .CellBackColor = System.Drawing.Color.White
            .CellForeColor = System.Drawing.Color.Black

            .Col = 3
            .CellBackColor = System.Drawing.SystemColors.InactiveBorder
            .CellForeColor = System.Drawing.Color.Black

            .Col = 4
            .CellBackColor = System.Drawing.Color.White
            .CellForeColor = System.Drawing.Color.Black

            .Col = 5
            .CellBackColor = System.Drawing.SystemColors.InactiveBorder
            .CellForeColor = System.Drawing.Color.Black

            .Col = 6
            .CellBackColor = System.Drawing.SystemColors.InactiveBorder
            .CellForeColor = System.Drawing.Color.Black

            .Col = 7
            .CellBackColor = System.Drawing.SystemColors.InactiveBorder
            .CellForeColor = System.Drawing.Color.Black

            ' Column 0 holds the record number, which equals the row index;
            ' DeleteRecordCommandButton_Click renumbers to keep it that way.
            .set_TextMatrix(NumDataViewRecords, 0, NumDataViewRecords)
            .set_TextMatrix(NumDataViewRecords, 1, "CU Structure")
            .set_TextMatrix(NumDataViewRecords, 2, strDefault)
            .set_TextMatrix(NumDataViewRecords, 3, "Month")
            .set_TextMatrix(NumDataViewRecords, 4, strDefault)
            ' Units stay blank until a data type is chosen; FieldListComboBox_SelectedIndexChanged
            ' writes them into the cell right of the data type.
            .set_TextMatrix(NumDataViewRecords, 5, "")
            .set_TextMatrix(NumDataViewRecords, 6, "StateCU Output")
            .set_TextMatrix(NumDataViewRecords, 7, DataSourceFileName)

            ' ResetDataViewOptions disables the grid, so it is enabled again once it has a record.
            .Enabled = True
        End With

    End Sub
    ''' <summary>
    ''' Reads the .BD1 header in file order: five counts, the structure variable descriptors, the
    ''' time-series variable descriptors, every structure's attribute values, then one time-step
    ''' record. Each read advances the file position, so skipping or reordering any read corrupts
    ''' everything after it.
    ''' </summary>
    Sub ReadFileHeaderIntoControlLists(ByRef DataSourceFileName As String)
        '**************************************************************
        ' Purpose:     Read the header portion of a StateCU binary output file
        '                 header to determine the variables that
        '                 are available for graphing. Place into
        '                 structure name and data variable combo boxes.
        ' Updates:
        '   Date         Reason
        '   8/9/1999     Original Creation
        '   7/20/2000    Files moved to My Documents, Application.Path
        '                  no longer works
        '   8/18/2000    Modify so that various control lists
        '                  are placed within the routine
        '   7/13/2009    alter start to look at time series variable name
        '                   rather than just lay 4 variables down.
        '***************************************************************
        Dim FieldListArrayIndex As Short
        Dim iVar, iTSVar, i As Short
        Dim iStr, iChar As Integer
        Dim iDataFile As Short
        Dim iTS As Integer
        Dim iVarInt As System.Int32
        Dim iVarReal As System.Single
        Dim strDummy, sAttVal As String
        Dim sTest As New VB6.FixedLengthString(1)

        ' initialize the dataset for reading
        iDataFile = FreeFile()
        ' The file is opened read-only in binary mode, and it is closed on each return path in
        ' this routine.
        FileOpen(iDataFile, DataSourceFileName, OpenMode.Binary, OpenAccess.Read)

        ' read first five values as NumStr, NumTS, NumStrVar, NumTSVar, NumTSA
        FileGet(iDataFile, NumStr)
        FileGet(iDataFile, NumTS)
        FileGet(iDataFile, NumStrVar)
        FileGet(iDataFile, NumTSVar)
        FileGet(iDataFile, NumTSA)

        With DataViewOptionsFlexGrid
            ReadDataFileHeaderRecordProgressBar.Minimum = 0
            ' One step for each descriptor, each structure attribute value and each value of the
            ' single time-step record; for example NumStrVar 4, NumTSVar 6, NumStr 10 gives 4 + 6
            ' + 40 + 6 = 56.
            ReadDataFileHeaderRecordProgressBar.Maximum = NumStrVar + NumTSVar + (NumStr * NumStrVar) + NumTSVar
            ReadDataFileHeaderRecordProgressBar.Value = 0
            ReadDataFileHeaderRecordProgressBar.Visible = True
        End With

        ' read the structure attributes
        For iVar = 1 To NumStrVar
            ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
            StrVarType(iVar) = ""
            For iChar = 1 To ciStrVarTypeLength
                FileGet(iDataFile, byteValue)
                StrVarType(iVar) = StrVarType(iVar) & Chr(byteValue)
            Next iChar
            FileGet(iDataFile, StrVarLen(iVar))
            StrVarName(iVar) = ""
            For iChar = 1 To ciStrVarNameLength
                FileGet(iDataFile, byteValue)
                StrVarName(iVar) = StrVarName(iVar) & Chr(byteValue)
            Next iChar
            FileGet(iDataFile, StrVarInReport(iVar))
            StrVarReportHeader(iVar) = ""
            For iChar = 1 To ciStrVarReportHeaderLength
                FileGet(iDataFile, byteValue)
                StrVarReportHeader(iVar) = StrVarReportHeader(iVar) & Chr(byteValue)
            Next iChar
            ' Names are trimmed and lower-cased before matching; if no variable matches,
            ' iStrIDField and iStrNameField keep whatever value they already held.
            If LCase(Trim(StrVarName(iVar))) = "structure id" Then iStrIDField = iVar
            If LCase(Trim(StrVarName(iVar))) = "structure name" Then iStrNameField = iVar
        Next iVar

        'Add the time series variable names to the combo box
        FieldListComboBox.Items.Clear()
        FieldListCount = 0
        For iVar = 1 To NumTSVar
            ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
            TSVarType(iVar) = ""
            For iChar = 1 To ciTSVarTypeLength
                FileGet(iDataFile, byteValue)
                TSVarType(iVar) = TSVarType(iVar) & Chr(byteValue)
            Next iChar
            FileGet(iDataFile, TSVarLen(iVar))
            TSVarName(iVar) = ""
            For iChar = 1 To ciTSVarNameLength
                FileGet(iDataFile, byteValue)
                TSVarName(iVar) = TSVarName(iVar) & Chr(byteValue)
            Next iChar
            FileGet(iDataFile, TSVarInReport(iVar))
            TSVarUnits(iVar) = ""
            For iChar = 1 To ciTSVarUnitsLength
                FileGet(iDataFile, byteValue)
                TSVarUnits(iVar) = TSVarUnits(iVar) & Chr(byteValue)
            Next iChar
            ' Only variables accepted by OKToDisplay go into the list. FieldListTSVarIndex maps a
            ' 1-based list position to the variable index, e.g. if variable 1 is hidden and
            ' variable 2 shown, position 1 maps to 2.
            If OKToDisplay(TSVarName(iVar)) Then
                FieldListCount = FieldListCount + 1
                FieldListTSVarIndex(FieldListCount) = iVar
                FieldListTSVarName(FieldListCount) = TSVarName(iVar)
                FieldListComboBox.Items.Add(FieldListTSVarName(FieldListCount))
            End If
            ' The year variable's index is kept so the first time-step record can give the
            ' starting year.
            If LCase(Trim(TSVarName(iVar))) = "year" Then iYearField = iVar
        Next iVar

        ' now, read the real variable values at each structure
        ReDim varStructureData(NumStr, NumStrVar)
        StructureListComboBox.Items.Clear()
        ' Adding this entry first puts structure N at combo-box index N.
        StructureListComboBox.Items.Add(strAllStructures)
        For iStr = 1 To NumStr
            For iVar = 1 To NumStrVar
                ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                ' make sure it has a real variable
                ' read variable based on its type
                Select Case (StrVarType(iVar))
                    Case "I"
                        FileGet(iDataFile, iVarInt)
                        varStructureData(iStr, iVar) = iVarInt
                    Case "R"
                        FileGet(iDataFile, iVarReal)
                        varStructureData(iStr, iVar) = iVarReal
                    Case "C"
                        sAttVal = ""
                        For i = 1 To StrVarLen(iVar)
                            FileGet(iDataFile, byteValue)
                            sAttVal = sAttVal + Chr(byteValue)
                        Next i
                        varStructureData(iStr, iVar) = sAttVal
                    ' After an unknown type the position of the data that follows can't be known,
                    ' so reading stops with the lists only partly filled.
                    Case Else
                        ' error condition
                        MyMsgBoxPrompt = "Error: Failed reading BD1 file.  Encountered an unsupported variable type in the file."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check Binary Data File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        FileClose(iDataFile)
                        ReadDataFileHeaderRecordProgressBar.Visible = False
                        Exit Sub
                End Select
            Next iVar
            ' Each structure appears as its trimmed ID followed by its trimmed name in
            ' parentheses, for example "0100 (North Ditch)".
            StructureListComboBox.Items.Add(Trim(CStr(varStructureData(iStr, iStrIDField))) & " (" & Trim(CStr(varStructureData(iStr, iStrNameField))) & ")")
        Next iStr
        ' now, read the real variable values at each times' step of each structure
        ReDim varTSData(NumStr, NumTS, NumTSVar)
        ' Both outer loops run once, so only the first structure's first time-step record is read;
        ' that is enough to find the starting year.
        For iStr = 1 To 1
            For iTS = 1 To 1
                For iTSVar = 1 To NumTSVar
                    ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                    ' read variable based on its type
                    Select Case (TSVarType(iTSVar))
                        Case "I"
                            FileGet(iDataFile, iVarInt)
                            varTSData(iStr, iTS, iTSVar) = iVarInt
                        Case "R"
                            FileGet(iDataFile, iVarReal)
                            varTSData(iStr, iTS, iTSVar) = iVarReal
                        Case "C"
                            sAttVal = ""
                            For i = 1 To TSVarLen(iTSVar)
                                FileGet(iDataFile, byteValue)
                                sAttVal = sAttVal + Chr(byteValue)
                            Next i
                            varTSData(iStr, iTS, iTSVar) = sAttVal
                        Case Else
                            ' error condition
                            MyMsgBoxPrompt = "Error: Failed reading BD1 file.  Encountered an unsupported variable type in the file."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check Binary Data File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            FileClose(iDataFile)
                            ReadDataFileHeaderRecordProgressBar.Visible = False
                            Exit Sub
                    End Select
                Next iTSVar
            Next iTS
        Next iStr

        'Set the begin and end years
        iBeginYear = varTSData(1, 1, iYearField)
        ' For example NumTS 120 and NumTSA 12 with a begin year of 1990 give 1990 + 10 - 1 = 1999.
        iEndYear = (iBeginYear + Int(NumTS / NumTSA) - 1)

        With BeginYearList
            ' When year lists are already filled from an earlier file, the range is narrowed to
            ' the overlap of both ranges; otherwise the lists are filled fresh.
            If (.Items.Count > 0 And EndYearList.Items.Count > 0) Then
                ' The old range is read from the first and last items of BeginYearList.
                iBeginYearOld = Val(VB6.GetItemString(BeginYearList, 0))
                iEndYearOld = Val(VB6.GetItemString(BeginYearList, BeginYearList.Items.Count - 1))
                bShrinkYearList = False

                ' For example, an old range 1980-2000 and a new range 1990-2010 become 1990-2000.
                ' A new range wholly inside the old one replaces it, and one covering the old
                ' range entirely leaves the lists unchanged.
                If (iBeginYear > iBeginYearOld) Then
                    If (iEndYear < iEndYearOld) Then
                        bShrinkYearList = True
                    Else
                        bShrinkYearList = True
                        iEndYear = iEndYearOld
                    End If
                Else
                    If (iEndYear < iEndYearOld) Then
                        bShrinkYearList = True
                        iBeginYear = iBeginYearOld
                    Else
                        'no need to resize the list.
                    End If
                End If

                ' Disjoint ranges leave the begin year after the end year, e.g. old 1980-1990 and
                ' new 2000-2010 give 2000 to 1990, which would produce an empty list.
                If bShrinkYearList And iEndYear < iBeginYear Then
                    ' The new range does not overlap the loaded range, so the lists are kept.
                    MyMsgBoxPrompt = "The years in this file do not overlap the years already loaded. The year lists are unchanged."
                    MyMsgBoxStyle = MsgBoxStyle.Exclamation
                    MyMsgBoxTitle = "Check Binary Data File"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    bShrinkYearList = False
                End If

                If bShrinkYearList Then
                    BeginYearList.Items.Clear()
                    EndYearList.Items.Clear()
                    For iVar = iBeginYear To iEndYear
                        BeginYearList.Items.Add(VB6.Format(iVar))
                        EndYearList.Items.Add(VB6.Format(iVar))
                    Next iVar
                    BeginYearList.SelectedIndex = (0)
                    ' The end list selects its last item, so the whole overlap is chosen by
                    ' default.
                    EndYearList.SelectedIndex = (iEndYear - iBeginYear)
                End If
            Else
                ' ResetDataViewOptions disables both lists, so the first file loaded enables them
                ' again.
                BeginYearList.Enabled = True
                EndYearList.Enabled = True
                BeginYearList.Items.Clear()
                EndYearList.Items.Clear()
                For iVar = iBeginYear To iEndYear
                    BeginYearList.Items.Add(VB6.Format(iVar))
                    EndYearList.Items.Add(VB6.Format(iVar))
                Next iVar
                BeginYearList.SelectedIndex = (0)
                EndYearList.SelectedIndex = (iEndYear - iBeginYear)
            End If
        End With

        ' The progress bar is hidden and zeroed so the next read starts from an empty bar.
        FileClose(iDataFile)
        ReadDataFileHeaderRecordProgressBar.Visible = False
        ReadDataFileHeaderRecordProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Asks for confirmation only when there are unsaved edits, and a No answer leaves the window
    ''' open.
    ''' </summary>
    Private Sub CloseWindow_Click()
        'Close the window.

        If DirtyFlag Then
            MyMsgBoxPrompt = "Warning: You will lose any unsaved edits to the created records.  Are you sure you want to exit?"
            MyMsgBoxStyle = MsgBoxStyle.Question + MsgBoxStyle.YesNo
            MyMsgBoxTitle = Me.Text
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            If MyMsgBoxResponse = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the form to its starting state: the grid header is rebuilt, the grid is disabled,
    ''' the lists are emptied, and Text1 is pre-filled with a .BD1 file beside the scenario file if
    ''' one exists.
    ''' </summary>
    Sub ResetDataViewOptions()
        ' resets data view settings

        DataViewOptionsFlexGrid.Clear()
        NumDataViewRecords = 0
        Dim strPath As String

        With DataViewOptionsFlexGrid
            .Enabled = False
            ' One blank data row stays below the header; AddRecordRoutine sets Rows to count + 1,
            ' so the first added record reuses row 1.
            .Rows = 2
            .FixedRows = 1
            .Cols = 8
            .FixedCols = 1

            .set_ColWidth(0, 1, 400)
            .set_ColAlignment(0, 4)

            .Row = 0
            .Col = 1
            .CellFontBold = True
            .set_TextMatrix(0, 1, "STATION TYPE")
            .set_ColWidth(1, 1500)
            .set_ColAlignment(1, 9)

            .Row = 0
            .Col = 2
            .CellFontBold = True
            .set_TextMatrix(0, 2, "ID (NAME)")
            .set_ColWidth(2, 2800)
            .set_ColAlignment(2, 1)

            .Row = 0
            .Col = 3
            .CellFontBold = True
            .set_TextMatrix(0, 3, "INTERVAL")
            .set_ColWidth(3, MaxNumStrSTMReport)
            .set_ColAlignment(3, 9)

            .Row = 0
            .Col = 4
            .CellFontBold = True
            .set_TextMatrix(0, 4, "DATA TYPE")
            .set_ColWidth(4, 2000)
            .set_ColAlignment(4, 9)

            .Row = 0
            .Col = 5
            .CellFontBold = True
            .set_TextMatrix(0, 5, "UNITS")
            .set_ColWidth(5, 800)
            .set_ColAlignment(5, 9)

            .Row = 0
            .Col = 6
            .CellFontBold = True
            .set_TextMatrix(0, 6, "I/O TYPE")
            .set_ColWidth(6, 1500)
            .set_ColAlignment(6, 9)

            .Row = 0
            .Col = 7
            .CellFontBold = True
            .set_TextMatrix(0, 7, "SOURCE FILE NAME")
            .set_ColWidth(7, 3000)
            .set_ColAlignment(7, 7)

        End With

        With StructureListComboBox
            .Items.Clear()
            .Visible = False
        End With

        With FieldListComboBox
            .Items.Clear()
            .Visible = False
        End With

        With ReadDataFileHeaderRecordProgressBar
            .Minimum = 0
            .Maximum = 100
            .Value = 0
            .Enabled = False
            .Visible = False
        End With

        With BeginYearList
            .Items.Clear()
            .Enabled = False
        End With

        With EndYearList
            .Items.Clear()
            .Enabled = False
        End With

        With RecordNumberBox
            .Text = ""
            .Refresh()
            .Enabled = False
            .Visible = False
        End With

        ' The path is left empty when no scenario file name is set.
        strPath = ""
        If scenfull = "" Then
            'do nothing
        Else
            ' The last four characters of scenfull are replaced with ".BD1", e.g.
            ' "C:\Runs\model.xyz" becomes "C:\Runs\model.BD1".
            strPath = Microsoft.VisualBasic.Left(scenfull, Len(scenfull) - 4) & ".BD1"
            ' Performs a check existence function
            If My.Computer.FileSystem.FileExists(strPath) Then
                ' Place the path name in the text box for the user.
                Text1.Text = strPath
            Else
                'NO FILE
            End If
        End If

        StatusBarLabel.Text = "To Start: Select a Binary Data File and then Add Records; or Open a Previously Saved Record Set from the File Menu."
        ' Clearing the flag lets the form close afterwards without a warning prompt.
        DirtyFlag = False
    End Sub

    ''' <summary>
    ''' The path the user picks goes into Text1, which the Add button later uses as the data source.
    ''' </summary>
    Private Sub BrowseCommandButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BrowseCommandButton.Click

        ' Browse button allows user to search for file names

        Dim response As System.Windows.Forms.DialogResult

        'Change the "filter" to show StateCU Binary Data Output Files for the dialog box
        CommonDialog1Open.CheckFileExists = True
        CommonDialog1Open.CheckPathExists = True
        CommonDialog1Open.Filter = "All Files (*.*)|*.*|StateCU Binary Time Series Data Files (*.bd1)|*.bd1"
        ' FilterIndex is 1-based, so 2 selects the .bd1 filter rather than All Files.
        CommonDialog1Open.FilterIndex = 2
        response = CommonDialog1Open.ShowDialog()
        ' A cancelled dialog leaves Text1 as it was.
        If response = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        With Text1
            .Text = CommonDialog1Open.FileName
            .SelectionStart = 500
        End With
    End Sub

    ''' <summary>
    ''' Me.Close raises FormClosing, which asks about unsaved edits.
    ''' </summary>
    Private Sub CloseFormButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CloseFormButton.Click
        ' Exit from program.  Similar to selecting "Exit" from File menu
        Me.Close()

    End Sub

    ''' <summary>
    ''' Clears everything only after a Yes answer; any other response keeps the records.
    ''' </summary>
    Private Sub DeleteAllRecordsCommandButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeleteAllRecordsCommandButton.Click
        'Delete all records from data view and erase all Data View Option values

        MyMsgBoxPrompt = "Warning: You will lose any unsaved edits to the created records.  Are you sure you want to delete all the records?"
        MyMsgBoxStyle = MsgBoxStyle.Question + MsgBoxStyle.YesNo
        MyMsgBoxTitle = "StateCU Time Series Data Tool"
        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        If MyMsgBoxResponse = MsgBoxResult.Yes Then
            ResetDataViewOptions()
        End If
    End Sub

    ''' <summary>
    ''' Removes the grid's current row and renumbers the rest. With fewer than two records it resets
    ''' the whole view instead, which also handles an empty grid.
    ''' </summary>
    Private Sub DeleteRecordCommandButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeleteRecordCommandButton.Click
        'Delete the record selected by the user

        Dim i As Short

        If NumDataViewRecords < 2 Then
            ' if only one record, call delete all records function
            ResetDataViewOptions()
        Else
            NumDataViewRecords = NumDataViewRecords - 1
            DataViewOptionsFlexGrid.RemoveItem(DataViewOptionsFlexGrid.Row)
            ' Renumbering keeps column 0 equal to the row index, e.g. deleting record 2 of 4
            ' leaves records numbered 1 to 3.
            For i = 1 To NumDataViewRecords
                DataViewOptionsFlexGrid.set_TextMatrix(i, 0, CStr(i))
            Next i
            DirtyFlag = True
        End If
    End Sub

    Public Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        ' Exit program.  Same action as "Close" button.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Writes the chosen variable into the grid cell that opened the list (LastRow, LastCol) and
    ''' its units into the next column. UserSelected keeps changes made by code from writing into
    ''' the grid.
    ''' </summary>
    Private Sub FieldListComboBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FieldListComboBox.SelectedIndexChanged
        ' The user selects Time Series variable from the list

        If UserSelected Then
            DataViewOptionsFlexGrid.set_TextMatrix(LastRow, LastCol, FieldListComboBox.Text)
            ' SelectedIndex is 0-based while FieldListTSVarIndex is 1-based, hence the + 1 before
            ' looking up the variable's units.
            DataViewOptionsFlexGrid.set_TextMatrix(LastRow, LastCol + 1, TSVarUnits(FieldListTSVarIndex(FieldListComboBox.SelectedIndex + 1)))
            FieldListComboBox.Visible = False
            DirtyFlag = True
        End If

    End Sub

    ''' <summary>
    ''' Asks before closing only when there are unsaved edits; a No answer cancels the close.
    ''' </summary>
    Private Sub frmWBSum_New_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cancel starts from the incoming value, so when nothing is dirty the close proceeds as
        ' the event requested.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        If DirtyFlag = True Then
            If UnloadMode > CloseReason.None Then
                MyMsgBoxPrompt = "Warning: You will lose any unsaved changes to the created records.  Are you sure you want to close this window?"
            Else
                MyMsgBoxPrompt = "Warning: You will lose any unsaved changes to the created records.  Are you sure you want to close this window?"
            End If
            MyMsgBoxStyle = MsgBoxStyle.Question + MsgBoxStyle.YesNo
            MyMsgBoxTitle = Me.Text
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            If MyMsgBoxResponse = MsgBoxResult.No Then
                Cancel = True
            Else
                Cancel = False
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' The shared InpFile1 variable passes the current data file path to the info window, so it
    ''' must be set before the window is shown.
    ''' </summary>
    Public Sub menuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menuInputFileInfo.Click
        ' open the file info window
        InpFile1 = Text1.Text
        frmInputFileInfo.Show()
    End Sub
End Class
