Option Strict Off
Option Explicit On
Partial Friend Class frmWBSum_New
    Inherits System.Windows.Forms.Form

    ' The report buttons and their View menu twins. Each checks the data view rows, reads the
    ' selected series out of the binary files, then hands them to its report.

    Private Sub TabularDataButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TabularDataButton.Click, Tabular.Click
        If Not DataViewFitsReport("table", MaxNumStrTabular, MaxNumStrTabular, MaxNumDataViewRecords) Then Exit Sub
        CreateOutputArrayFromDataView()
        DisplayOutputArrayInTabularForm()
        TabularReportForm.Show()
        TabularReportForm.Activate()
    End Sub

    Private Sub GraphButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GraphButton.Click, Graph.Click
        If Not DataViewFitsReport("graph", MaxNumStrGraph, MaxNumStrGraph, MaxNumDataViewRecords) Then Exit Sub
        CreateOutputArrayFromDataView()
        ' The chart is built from the tabular grid, as the table window's own Graph button does.
        DisplayOutputArrayInTabularForm()
        TabularReportForm.GraphButton_Click(eventSender, eventArgs)
    End Sub

    Private Sub SummaryButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SummaryButton.Click, Summary.Click
        If Not DataViewFitsReport("summary", MaxNumStrSummary, MaxNumStrSummary, MaxNumDataViewRecords) Then Exit Sub
        CreateOutputArrayFromDataView()
        DisplayOutputArrayInSummaryForm()
    End Sub

    Private Sub STMReportButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles STMReportButton.Click
        If Not DataViewFitsReport("StateMod STM file", MaxNumStrSTMReport, MaxNumStrSTMReport, MaxNumFldSTMReport) Then Exit Sub
        CreateOutputArrayFromDataView()
        WriteOutputArrayToSTMReportFile()
    End Sub

    Private Sub CCRReportButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CCRReportButton.Click
        If Not DataViewFitsReport("custom columnar report", MaxNumFldCCRReport, MaxNumStrCCRReport, MaxNumFldCCRReport) Then Exit Sub
        CreateOutputArrayFromDataView()
        WriteOutputArrayToCCRReportFile()
    End Sub

    Private Sub AWASImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AWASImport.Click
        If Not DataViewFitsReport("AWAS import file", MaxNumStrAWAS, MaxNumStrAWAS, MaxNumDataViewRecords) Then Exit Sub
        CreateOutputArrayFromDataView()
        If frmAWASOutputParametersDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            DisplayOutputArrayInAWASForm()
        End If
        ' Unloaded, so that the next time it opens filled from the data view as it then stands.
        frmAWASOutputParametersDialog.Dispose()
    End Sub

    ''' <summary>
    ''' Writes every structure of the source file. The series are the model's output parameters
    ''' (bpopulatedatatables): pumping is "GW Diversion" (zero when the file has none), the unused
    ''' water the first of "SW_Non_Consumed" and "SW_Non_Consumed_Total"; the user gives the share
    ''' of the unused water that returns as surface water, in percent, and the file to write.
    ''' </summary>
    Private Sub AWASButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AWASButton.Click
        Dim iTSVar As Short
        Dim strPercentage As String

        If Text1.Text = "" Then
            MyMsgBoxPrompt = "Must select a StateCU binary file (*.BD1) data source before creating an AWAS import file."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Sub
        End If
        ' Fills the year lists and the variable names of the source file.
        ReadFileHeaderIntoControlLists(Text1.Text)

        FoundPumpingField = False
        PumpingFieldIndex = 0
        FoundUnusedField = False
        UnusedFieldIndex = 0
        For iTSVar = 1 To NumTSVar
            Select Case Trim(TSVarName(iTSVar))
                Case "GW Diversion"
                    FoundPumpingField = True
                    PumpingFieldIndex = iTSVar
                Case "SW_Non_Consumed", "SW_Non_Consumed_Total"
                    If Not FoundUnusedField Then UnusedFieldIndex = iTSVar
                    FoundUnusedField = True
            End Select
        Next iTSVar
        If Not FoundUnusedField Then
            MyMsgBoxPrompt = "Error: The binary file has no SW_Non_Consumed variable, so the return flows for the AWAS import file can not be made."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Binary Data File"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Sub
        End If

        ' The share of the unused water that returns to the stream; the rest is deep percolation.
        strPercentage = InputBox("SW return, percent of " & Trim(TSVarName(UnusedFieldIndex)) & ":", "IDS AWAS Import File", CStr(SWReturnPercentage))
        If strPercentage = "" Then Exit Sub
        SWReturnPercentage = Val(strPercentage)

        CommonDialog2Save.OverwritePrompt = True
        CommonDialog2Save.Filter = "All Files (*.*)|*.*|IDS AWAS Import Files (*.txt)|*.txt"
        CommonDialog2Save.FilterIndex = 2
        CommonDialog2Save.FileName = ""
        CommonDialog2Save.Title = "Create IDS AWAS Import File"
        If CommonDialog2Save.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        CreateAWASImportFileFromBinaryFile(CommonDialog2Save.FileName)
    End Sub

    ''' <summary>
    ''' Runs CheckDataViewGrid and holds the selection to the report's limits, telling the user
    ''' when it does not fit. The series count is the number of structure and data type pairs.
    ''' </summary>
    Private Function DataViewFitsReport(ByVal ReportName As String, ByVal MaxNumSeries As Integer, ByVal MaxNumStructures As Integer, ByVal MaxNumFields As Integer) As Boolean
        NoData = False
        CheckDataViewGrid()
        If NoData Then Return False

        MyMsgBoxPrompt = ""
        If NumStrFldFileTuplesToDisplayTotal > MaxNumSeries Then
            MyMsgBoxPrompt = "Error: A maximum of " & MaxNumSeries & " time series (structure and data type pairs) can be included in the " & ReportName & ". The data view selects " & NumStrFldFileTuplesToDisplayTotal & "."
        ElseIf NumStructuresToDisplayTotal > MaxNumStructures Then
            MyMsgBoxPrompt = "Error: A maximum of " & MaxNumStructures & " structure(s) can be included in the " & ReportName & ". The data view selects " & NumStructuresToDisplayTotal & "."
        ElseIf NumFieldsToDisplayTotal > MaxNumFields Then
            MyMsgBoxPrompt = "Error: A maximum of " & MaxNumFields & " data type(s) can be included in the " & ReportName & ". The data view selects " & NumFieldsToDisplayTotal & "."
        End If
        If MyMsgBoxPrompt <> "" Then
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Fills TabularReportForm's grid with the series to display: four header rows (ID, name, data
    ''' type, units) over one column per series, then one row per month dated "yyyy-mm" in column 0,
    ''' the form that its Graph and Export buttons read.
    ''' </summary>
    Public Sub DisplayOutputArrayInTabularForm()
        Dim iRecord, iStr, iTS As Integer
        Dim iCol As Integer = 0
        Dim iFirstYear As Integer = Val(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex))

        With TabularReportForm.TabularReportGrid
            .Clear()
            .Cols = 1 + NumStrFldFileTuplesToDisplayTotal
            .Rows = 4 + NumTSToDisplay
            .FixedCols = 1
            .FixedRows = 4
            .set_TextMatrix(3, 0, "Date")
            For iTS = 1 To NumTSToDisplay
                .set_TextMatrix(3 + iTS, 0, CStr(iFirstYear + (iTS - 1) \ NumTSA) & "-" & VB6.Format((iTS - 1) Mod NumTSA + 1, "00"))
            Next iTS
            For iRecord = 1 To NumDataViewRecords
                For iStr = 1 To NumStrToDisplay(iRecord)
                    iCol = iCol + 1
                    .set_TextMatrix(0, iCol, cStrIDToDisplay(iRecord, iStr))
                    .set_TextMatrix(1, iCol, cStrNameToDisplay(iRecord, iStr))
                    .set_TextMatrix(2, iCol, cFieldNameToDisplay(iRecord, iStr))
                    .set_TextMatrix(3, iCol, Trim(DataViewOptionsFlexGrid.get_TextMatrix(iRecord, 5)))
                    For iTS = 1 To NumTSToDisplay
                        .set_TextMatrix(3 + iTS, iCol, VB6.Format(varTSDataToDisplay(iRecord, iTS, iStr), "0.00"))
                    Next iTS
                Next iStr
            Next iRecord
        End With
    End Sub
End Class
