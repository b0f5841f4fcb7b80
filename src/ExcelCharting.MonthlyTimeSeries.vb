Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Module ExcelCharting
    Public Sub CreateExcelChartFromMonthlyTabularTimeSeriesFlexGrid(ByRef MSFlexGridtoChart As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByRef strExcelAnnualDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
        '******************************************************************************************************************************************************************************************
        'Purpose:   This SUBROUTINE takes monthly time series data from a flexgrid and creates a graph in Excel based on a template workbook.
        'Inputs:    The flexgrid to chart, the template file name and the titles of the chart and its axes.
        'Outputs:   Tabular Data on worksheet and graph of plotted data based on titles given as parameters.
        '******************************************************************************************************************************************************************************************
        Dim MyExcel As Microsoft.Office.Interop.Excel.Application
        Dim MyWorkbook As Microsoft.Office.Interop.Excel.Workbook
        Dim MyWorksheet As Microsoft.Office.Interop.Excel.Worksheet 'holds values
        Dim MyCharts As Microsoft.Office.Interop.Excel.Chart 'holds graph
        Dim LineNo As Integer
        Dim MonthNo As Short
        Dim intwaterYear As Short
        Dim DayNo As Short
        Dim DestinationRowStart As Integer
        Dim DestinationColStart As Short
        Dim DestinationRowStop As Integer
        Dim DestinationColStop As Short
        Dim PosIndex As Integer
        Dim RowNoPlusOffset As Integer
        Dim ColNoPlusOffset As Short
        Dim SeriesNo As Short
        Dim ColNo As Short

        'These are set to arbitrary (nonzero) sizes so they are always in an array on declaration.  This gives them array properties
        'When they are sent to Excel, they are redimensioned to be the correct size.
        Dim datedatearray(0, 0) As Date
        Dim monthlyvaluesarray(0, 0) As Single

        ' On Error Resume Next stays in force to the end of the sub, so any later failure, such as
        ' a missing sheet or series, is passed over and the next line still runs.
        On Error Resume Next 'This is very important here. This is a persisten problem
        'If we encounter an error in getting access to Excel, it sometimes retains that annoyance and always returns the first error encountered
        'This will set it to clear each time through
        MyExcel = CType(GetObject(, "Excel.Application"), Microsoft.Office.Interop.Excel.Application)
        ' GetObject with no path attaches to a running Excel. If none is running it fails, and a
        ' new instance is started instead.
        If Err.Number Then
            Err.Clear()
            MyExcel = CType(CreateObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)
            If Err.Number Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            Else
                ' The error is cleared before Add so that any error number shown in the message
                ' comes from opening the template.
                Err.Clear()
                ' The template is looked up in the application's folder. Add creates a new unsaved
                ' workbook based on it, so the template file itself is not written.
                MyWorkbook = MyExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
                If MyWorkbook Is Nothing Then
                    MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & CStr(Err.Number) & " " & Err.Description & "]"
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    MyExcel.Quit()
                    Exit Sub
                End If
            End If
        Else
            MyWorkbook = MyExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If MyWorkbook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & CStr(Err.Number) & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If 'err.Number"

        'Before we do too much here, determine the extent of the data available in the flexgrid
        Const iHeaderRows As Short = 4
        Const iHeaderCol As Short = 1 'These may move to constants in form as they can get more complicated if we start having multiple date columns for different sets of data e.g., to link with another reservoir
        ' These are counts of data rows and data columns. For example, Rows = 16 and Cols = 4 give
        ' 12 months and 3 series.
        Dim iGridRows As Integer = MSFlexGridtoChart.Rows - iHeaderRows
        Dim iGridCols As Short = MSFlexGridtoChart.Cols - iHeaderCol
        Dim iDataCol As Short

        ' The template must contain a worksheet named "Data" and a chart sheet named "Graph".
        MyWorksheet = CType(MyWorkbook.Worksheets("Data"), Microsoft.Office.Interop.Excel.Worksheet)
        MyCharts = CType(MyWorkbook.Charts("Graph"), Microsoft.Office.Interop.Excel.Chart)

        'keep in mind that the array position and the actual data series number differ by one in base.
        'e.g., array is filled 0 ,1, 2, ..., and series numbers are 1, 2, 3, ....

        'This version assumes the data are listed as a monthly time series, one row per month
        'January of first year
        '......
        'December of last year
        'with the dates in the first worksheet column and one worksheet column per flexgrid data column

        Const XVAL_OFFSET As Short = 1 'This is the number of columns that the dates are before that which the values are output
        ' Layout: the chart title is in row 1, the four grid header rows go to rows 2 to 5
        ' (YVAL_INIT_ROW - iHeaderRows = 2), and values start in row 6. Lowering this below 5
        ' would make the headers overwrite the title.
        Dim SERIES_TITLE_ROW As Short = 5 'The last row of the series titles; the values start in the row below
        Dim CHART_TITLE_ROW As Short = 1
        Dim CHART_TITLE_COL As Short = 1
        Dim XVAL_INIT_COL As Short = 1 'The column of the dates
        Dim YVAL_INIT_ROW As Short
        Dim YVAL_INIT_COL As Short = XVAL_INIT_COL + XVAL_OFFSET
        YVAL_INIT_ROW = SERIES_TITLE_ROW + 1

        Dim cal_year_row_start As Integer = iGridRows
        Dim cal_year_col_start As Short = iGridCols
        ' Both arrays have one column, so each fills a single-column range of iGridRows cells.
        ReDim datedatearray(iGridRows - 1, 0) 'iGridRows rows, 1 column
        ReDim monthlyvaluesarray(iGridRows - 1, 0) 'iGridRows rows, 1 column

        'along the data column based iteration
        'MSFLexGridtoChart.Rows is a count of rows, so this is one based but the limit is one too high, so this is OK
        With MSFlexGridtoChart
            For LineNo = 1 To iGridRows
                ' The year is the first four characters and the month the last two of grid column
                ' 0. For example, "1950-03" gives 1 March 1950. Val returns 0 for non-numeric
                ' text, and DateSerial turns month 0 into December of the year before.
                intwaterYear = CShort(Val(Left(.TextMatrix(iHeaderRows + (LineNo - 1), 0), 4)))
                MonthNo = CShort(Val(Right(.TextMatrix(iHeaderRows + (LineNo - 1), 0), 2)))

                DayNo = 1

                datedatearray(LineNo - 1, 0) = DateSerial(intwaterYear, MonthNo, DayNo)
            Next 'lineno
        End With

        'Load the X Values with the tabular data
        With MyWorksheet
            .Cells(CHART_TITLE_ROW, CHART_TITLE_COL).Value = strChartTitle
            .Cells(YVAL_INIT_ROW - 1, XVAL_INIT_COL).Value = "Date"

            DestinationRowStart = YVAL_INIT_ROW
            DestinationColStart = XVAL_INIT_COL
            ' This clears rows 6 to 30006 of the date column so that dates left over from the
            ' template beyond the new series do not remain.
            DestinationRowStop = YVAL_INIT_ROW + 30000
            DestinationColStop = XVAL_INIT_COL
            .Range(.Cells(DestinationRowStart, DestinationColStart), .Cells(DestinationRowStop, DestinationColStop)).ClearContents()
            DestinationRowStart = SERIES_TITLE_ROW + 1
            DestinationColStart = XVAL_INIT_COL
            DestinationRowStop = SERIES_TITLE_ROW + iGridRows
            DestinationColStop = XVAL_INIT_COL
            .Range(.Cells(DestinationRowStart, DestinationColStart), .Cells(DestinationRowStop, DestinationColStop))._Default = VB6.CopyArray(datedatearray)
        End With

        'Series begin in the second column of the Excel worksheet
        With MyWorksheet
            ' Clear the old data from the worksheet, the series titles first and then the values
            DestinationRowStart = YVAL_INIT_ROW - iHeaderRows
            DestinationRowStop = SERIES_TITLE_ROW
            DestinationColStart = YVAL_INIT_COL
            ' Column 2 + 50 = 52 (AZ), so series columns B to AZ are cleared.
            DestinationColStop = YVAL_INIT_COL + 50
            .Range(.Cells(DestinationRowStart, DestinationColStart), .Cells(DestinationRowStop, DestinationColStop)).ClearContents()
            DestinationRowStart = SERIES_TITLE_ROW + 1
            DestinationRowStop = SERIES_TITLE_ROW + 30000
            DestinationColStart = YVAL_INIT_COL
            DestinationColStop = YVAL_INIT_COL + 50
            .Range(.Cells(DestinationRowStart, DestinationColStart), .Cells(DestinationRowStop, DestinationColStop)).ClearContents()
        End With

        'iDataCol is the data column in the flexgrid; each one is written to its own worksheet column
        For iDataCol = iHeaderCol To iGridCols + iHeaderCol - 1
            'Load the Y Values with the tabular data
            'https://msdn.microsoft.com/en-us/library/office/bb225108(v=office.12).aspx
            ColNoPlusOffset = YVAL_INIT_COL + iDataCol - iHeaderCol
            'Write the header rows of the flexgrid column above the values
            For PosIndex = 0 To iHeaderRows - 1 'This will include series name too, but the original version did that
                ' Grid header row 0 goes to sheet row 2 and header row 3 goes to row 5.
                RowNoPlusOffset = YVAL_INIT_ROW - iHeaderRows + PosIndex
                MyWorksheet.Cells(RowNoPlusOffset, ColNoPlusOffset).Value = CStr(MSFlexGridtoChart.TextMatrix(PosIndex, iDataCol))
            Next

            'each column in the flex grid represents one series
            'Monthly values are row oriented in the flexgrid.
            For LineNo = 1 To iGridRows
                PosIndex = LineNo + iHeaderRows - 1
                ' Val gives 0 for blank or non-numeric cells, so those plot as zero. Only a value
                ' equal to -999 is blanked below.
                monthlyvaluesarray(LineNo - 1, 0) = CSng(Val(MSFlexGridtoChart.TextMatrix(PosIndex, iDataCol)))
            Next 'LineNo

            'Write an array to the named Excel range (much faster than Cells commands)
            With MyWorksheet
                DestinationRowStart = YVAL_INIT_ROW
                DestinationRowStop = YVAL_INIT_ROW + iGridRows - 1
                DestinationColStart = ColNoPlusOffset
                DestinationColStop = ColNoPlusOffset
                .Range(.Cells(DestinationRowStart, DestinationColStart), .Cells(DestinationRowStop, DestinationColStop))._Default = VB6.CopyArray(monthlyvaluesarray)

                'Quick loop to eliminate no data flags so values are skipped on graph.
                'Should speed largely because we blank the parameter and not send very large numbers which could mess up scaling when missing data are present
                For LineNo = 1 To iGridRows
                    ' -999 is exact in Single, so text such as "-999" or "-999.0" matches. Flagged
                    ' cells are blanked one by one after the bulk write.
                    If monthlyvaluesarray(LineNo - 1, 0) = -999 Then 'missing data flag
                        .Cells(DestinationRowStart + LineNo - 1, DestinationColStart).Value = "" 'empty cell string
                    End If
                Next 'LineNo
            End With
        Next iDataCol 'each flexgrid column

        'Prepare the Chart
        'Provide titles and axis labels liberally
        With MyCharts
            .Activate()
            .HasLegend = True
            .ChartTitle.Text = strChartTitle
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory).AxisTitle.Text = strXAxisLabel
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue).AxisTitle.Text = strYAxisLabel

            ' ColNo is the number of series defined in the template chart.
            ColNo = CShort(.SeriesCollection.Count)

            ' When the template has fewer series, the extra columns are still written to the
            ' sheet, but the loop below only charts the first ColNo of them.
            If iGridCols > ColNo Then
                MyMsgBoxPrompt = "Warning: the excel template workbook has fewer graph series (" & ColNo & ") than were selected to be graphed (" & iGridCols & ")." & " However, all the selected data are in the ""Data"" worksheet so the graph can be updated and pointed to the data." & "  Please increment the number of series in the template to prevent this from occurring, again, in the future."
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If

            'We Count series from the end down to 1 to avoid any possible errors with tracking series by name as they seem to get renamed and confused as more are deleted
            For SeriesNo = ColNo To 1 Step -1
                If SeriesNo <= iGridCols Then
                    'The dates column is the X values of every series
                    DestinationRowStart = YVAL_INIT_ROW
                    DestinationRowStop = YVAL_INIT_ROW + iGridRows - 1
                    DestinationColStart = XVAL_INIT_COL
                    DestinationColStop = XVAL_INIT_COL
                    ' Every kept series shares the same date range, A6 down to row 5 + iGridRows.
                    .SeriesCollection(SeriesNo).XValues = MyWorksheet.Range(MyWorksheet.Cells(DestinationRowStart, DestinationColStart), MyWorksheet.Cells(DestinationRowStop, DestinationColStop))._Default
                    ' Series n reads worksheet column n + 1, matching where flexgrid column n was
                    ' written because iHeaderCol is 1. For example, series 1 reads column B.
                    ColNoPlusOffset = YVAL_INIT_COL + SeriesNo - 1
                    DestinationRowStart = YVAL_INIT_ROW
                    DestinationRowStop = YVAL_INIT_ROW + iGridRows - 1
                    DestinationColStart = ColNoPlusOffset
                    DestinationColStop = ColNoPlusOffset
                    .SeriesCollection(SeriesNo).Values = MyWorksheet.Range(MyWorksheet.Cells(DestinationRowStart, DestinationColStart), MyWorksheet.Cells(DestinationRowStop, DestinationColStop))._Default
                Else
                    .SeriesCollection(SeriesNo).Delete() 'This is often needed for ONLY the first
                    .Legend.LegendEntries(SeriesNo).Delete() 'This is often needed for ONLY the first
                End If
            Next 'SeriesNo

            .Refresh()
            .HasLegend = True
        End With 'mycharts

        ' Excel is made visible only after all writing is done. The workbook is left open and
        ' unsaved for the user.
        MyExcel.Visible = True
    End Sub
End Module
