Option Strict Off
Option Explicit On

Imports MSFlexGridLib
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.IO
Imports Microsoft.Office.Interop.Excel

Partial Module ExcelCharting

    '********************************************************************************************************************************************
    ' Excel charting routines.
    '********************************************************************************************************************************************
    Public Sub CreateExcelChartFromMonthlyDelayPatternFlexGrid( _
        ByRef MSFlexGridtoChart As MSFlexGrid, _
        ByRef strExcelAnnualDataTemplateFileName As String, _
        ByRef strXAxisLabel As String, _
        ByRef strYAxisLabel As String, _
        ByRef strChartTitle As String)

        Dim AppExcel As Microsoft.Office.Interop.Excel.Application
        Dim objExcelWorkbook As Microsoft.Office.Interop.Excel.Workbook
        Dim objExcelWorksheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim objExcelChart As Microsoft.Office.Interop.Excel.Chart

        Dim i As Short, j As Short
        Dim iDataCol As Short, iDataRow As Short, MaxColCount As Short
        Dim xValues(,) As String
        Dim yValues(,) As Single

        ReDim xValues(0, 0)
        ReDim yValues(0, 0)

        ' From here every error is swallowed, so each step after a failed call still runs; the Is
        ' Nothing checks below are the only points where a failure stops the routine.
        On Error Resume Next
        ' Reuses a running Excel if there is one; otherwise Err is set and a new instance is
        ' started below.
        AppExcel = CType(GetObject(, "Excel.Application"), Microsoft.Office.Interop.Excel.Application)
        If Err.Number <> 0 Then
            Err.Clear()
            'create a new instance


            AppExcel = CType(CreateObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)

                Exit Sub
            Else
                'Do Nothing....
            End If


            'open the new workbook from the template graphID file
            Err.Clear()
            ' Workbooks.Add opens a new, unsaved copy based on the template, which must sit in the
            ' application's own directory.
            objExcelWorkbook = AppExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)

            If (objExcelWorkbook Is Nothing) Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)

                AppExcel.Quit()
                Exit Sub
            End If

        Else
            'got the application pointer
            'open the new workbook from the template graphID file
            objExcelWorkbook = AppExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If (objExcelWorkbook Is Nothing) Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)

                Exit Sub
            Else
                'Do Nothing.....
            End If

        End If

        ' The template must supply a worksheet named "Data" and a chart sheet named "Chart".
        objExcelWorksheet = objExcelWorkbook.Worksheets.Item("Data")
        objExcelChart = objExcelWorkbook.Charts.Item("Chart")

        'figure out the number of columns and the number of rows

        iDataRow = 0
        iDataCol = 0
        MaxColCount = 0

        'figure out the number of records to dimension the array.
        For iDataCol = 1 To MSFlexGridtoChart.Rows - 1
            'look through the rows....

            If MSFlexGridtoChart.TextMatrix(iDataCol, 0) <> "" Then

                ' With Option Strict Off the cell text is compared as a number. iDataRow ends as
                ' the last grid row with a positive first column, so every row up to it is
                ' charted.
                If MSFlexGridtoChart.TextMatrix(iDataCol, 0) > 0 Then
                    'row contains data
                    iDataRow = iDataCol
                    'look for monthly values

                    For j = 1 To MSFlexGridtoChart.Cols - 1
                        If MSFlexGridtoChart.TextMatrix(iDataCol, j) <> "" Then
                            ' MaxColCount is the rightmost month column holding a positive value
                            ' in any counted row, so trailing all-zero months are dropped.
                            If CSng(MSFlexGridtoChart.TextMatrix(iDataCol, j)) > 0.0 Then
                                'contains a value, set the column
                                If j > MaxColCount Then MaxColCount = j
                            Else
                                'nothing to do here
                            End If
                        Else
                        End If
                    Next j
                Else
                    'row contains no data
                End If
            Else
            End If
        Next iDataCol

        'redefine arrays for data.

        ReDim xValues(0, iDataRow - 1)
        ' The first index is the month and the second is the series. Column 0 holds the grid's
        ' header row. For example, 3 patterns over 12 months gives yValues(11, 3), written to
        ' A3:D14.
        ReDim yValues(MaxColCount - 1, iDataRow + 1 - 1)

        'populate the data worksheet and put the graph on the data worksheet. This time will be defining the column headings for the
        'data (series name.....

        With objExcelWorksheet
            .Cells.Item(1, 1).Value = strChartTitle
            .Cells.Item(2, 1).Value = "Month"

            ' This clears leftovers from the template: headings in B2:T2 and data in A3:T20000.
            .Range(.Cells.Item(2, 2), .Cells.Item(2, 20)).ClearContents()
            .Range(.Cells.Item(3, 1), .Cells.Item(20000, 20)).ClearContents()
        End With

        For iDataCol = 1 To iDataRow
            'look through the series one at a time.....
            xValues(0, iDataCol - 1) = MSFlexGridtoChart.TextMatrix(iDataCol, 0)
        Next iDataCol

        ' This writes one series name per column from B2. For example, iDataRow = 3 fills B2:D2.
        objExcelWorksheet.Range(objExcelWorksheet.Cells.Item(2, 2), objExcelWorksheet.Cells.Item(2, iDataRow + 2 - 1)).Value = VB6.CopyArray(xValues)

        'now put in the values.....
        For i = 1 To MaxColCount
            ' Grid row 0 is read into column A, so the worksheet's first column holds the month
            ' labels used as x-values.
            For iDataCol = 0 To iDataRow
                yValues(i - 1, iDataCol + 1 - 1) = MSFlexGridtoChart.TextMatrix(iDataCol, i)
            Next iDataCol
        Next i

        'wrote the values, now dump them to the worksheet
        objExcelWorksheet.Range(objExcelWorksheet.Cells.Item(3, 1), objExcelWorksheet.Cells.Item(MaxColCount + 3 - 1, iDataRow + 2 - 1)).Value = VB6.CopyArray(yValues)

        'now try to build the graph by putting in the labels....


        'activate the chart
        With objExcelChart
            .Activate()
            'first get a range......
            'set the value property to the array.....
            For iDataCol = 1 To iDataRow
                ' Each series spans rows 3 to MaxColCount + 2 of its own column. For example, 12
                ' months gives rows 3–14.
                .SeriesCollection.Add(Source:=objExcelWorksheet.Range(objExcelWorksheet.Cells.Item(3, iDataCol + 1), objExcelWorksheet.Cells.Item(MaxColCount + 1 + 2 - 1, iDataCol + 1)))
                'assign the x- and y-values.....
                'set the x-values in column 1....and the data in rows 3 to N and columns 2 to N
                .SeriesCollection(iDataCol).XValues = objExcelWorksheet.Range(objExcelWorksheet.Cells.Item(3, 1), objExcelWorksheet.Cells.Item(MaxColCount + 1 + 2 - 1, 1)).Value
                .SeriesCollection(iDataCol).Values = objExcelWorksheet.Range(objExcelWorksheet.Cells.Item(3, iDataCol + 1), objExcelWorksheet.Cells.Item(MaxColCount + 1 + 2 - 1, iDataCol + 1)).Value
                ' The series name comes from the row-2 heading written above.
                .SeriesCollection(iDataCol).Name = objExcelWorksheet.Cells.Item(2, iDataCol + 1)
            Next iDataCol

            ' This assumes the template chart already has a title and axis titles.
            .ChartTitle.Text = strChartTitle
            .Axes(XlAxisType.xlCategory, XlAxisGroup.xlPrimary).AxisTitle.Text = "Month"
            .Axes(XlAxisType.xlValue, XlAxisGroup.xlPrimary).AxisTitle.Text = "Monthly Percentage of Total (%)"

            .Refresh()
        End With

        ' The data sheet is left active so it shows first.
        objExcelWorksheet.Activate()
        ' This is set only after filling, because a newly created Excel instance starts hidden.
        AppExcel.Visible = True

    End Sub

End Module
