Option Strict Off
Option Explicit On
Friend Class TabularReportForm
    Inherits System.Windows.Forms.Form

    Private Sub CloseFormButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CloseFormButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes each data row of the grid as tab-separated text; any runtime error closes the file
    ''' and is reported at L2.
    ''' </summary>
    Private Sub ExportButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExportButton.Click
        ' Save data in the grid to a text file

        Dim ofs As Short
        ' set the common save dialog to save files as tab delimited text files
        On Error GoTo L2
        Me.CommonDialog1Save.OverwritePrompt = True
        Me.CommonDialog1Save.Filter = "All Files (*.*)|*.*|Tab Delimited Text File (*.txt)|*.txt"
        ' FilterIndex is 1-based, so 2 preselects the *.txt filter.
        Me.CommonDialog1Save.FilterIndex = 2
        Dim result As System.Windows.Forms.DialogResult = CommonDialog1Save.ShowDialog()
        ' Exit the sub if the user pushes the Cancel button of the dialog box.
        If result = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' determine the next available file handle
        ofs = FreeFile()

        ' delete file, if necessary.
        If Dir(CommonDialog1Save.FileName) <> "" Then
            ' The user has already confirmed the overwrite through OverwritePrompt.
            Kill(CommonDialog1Save.FileName)
        End If

        ' open the output file.
        FileOpen(ofs, CommonDialog1Save.FileName, OpenMode.Output)
        ' loop through each row of the grid - skip rows whose first column is empty or "date"
        With TabularReportGrid
            Dim r As Integer
            Dim c As Short
            Dim buffer As String
            For r = 0 To .Rows - 1

                ' check for empty string and compare "date" in lower case

                Select Case Trim(LCase(.TextMatrix(r, 0)))
                    ' Blank rows and the "Date" header row, matched trimmed and in any case, write
                    ' nothing.
                    Case ""

                    Case "date"


                    Case Else


                        ' The first column (the date label) is written as it stands; only the
                        ' value columns are reformatted.
                        buffer = .TextMatrix(r, 0) & vbTab
                        For c = 1 To .Cols - 1
                            ' Each value is right-aligned in nine characters, and Val turns
                            ' non-numeric text into 0. For example, "12.5" formats as "12.50" (5
                            ' characters) and gets 4 leading spaces.
                            buffer = buffer & Space(Math.Max(0, 9 - Len(VB6.Format(Val(.TextMatrix(r, c)), "######0.00")))) & VB6.Format(Val(.TextMatrix(r, c)), "######0.00") & vbTab
                        Next c

                        ' Write the data to the output file
                        PrintLine(ofs, buffer)

                End Select
            Next r

        End With

        ' Close the output file so it can be opened with notepad.
        FileClose(ofs)
        Exit Sub


' Errors raised after On Error, including from the dialog or file calls, land here; the file
' is closed and the error is shown.
L2: 
        MsgBox("Export failed: " & Err.Description, MsgBoxStyle.Exclamation)
        If ofs <> 0 Then FileClose(ofs)
    End Sub

    Private Sub TabularReportForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

    End Sub

    Friend Sub GraphButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GraphButton.Click

        ' use this sub to send the data in the flex grid to an excel chart on a new sheet
        Dim TSIdentifierText As String
        Dim SeriesLabelFieldText As String
        Dim SheetTitle As String
        ' set the templates names
        Dim MonthlyTSChartTemplateName As String
        ' identify the monthly data fields - should match the column headers in the flex grid
        TSIdentifierText = "Time Series Data"
        SeriesLabelFieldText = "Date"

        SheetTitle = "StateCU Time Series Data"
        ' Set template name for monthly data (note that the same name is used as the name for a corresponding sheet
        ' in the respective template
        MonthlyTSChartTemplateName = "StateCUMonthlyTimeSeriesChart.xlt"
        ' Create the graph
        ExcelCharting.CreateExcelChartFromMonthlyTabularTimeSeriesFlexGrid(TabularReportGrid, MonthlyTSChartTemplateName, SeriesLabelFieldText, TSIdentifierText, SheetTitle)

    End Sub

    Private Sub SummaryButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SummaryButton.Click
        frmWBSum_New.DisplayOutputArrayInSummaryForm()
    End Sub

End Class
