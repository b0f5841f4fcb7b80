' Copies a grid of daily climate data, one row per year and month with the days across the
' columns, into a new Excel workbook built from a template in the application's directory. Two
' routines do the same work, one reading an MSFlexGrid and one a DataGridView. Each attaches to a
' running Excel or starts one, then adds the workbook. It then walks the rows, writing the whole
' table to the "Raw Data" sheet and a flattened date and value column pair to the "Processed Data"
' sheet, and finally makes Excel visible. Message text and style go through the module-level
' MyMsgBox variables.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.VisualBasic.Compatibility

Partial Module ExcelCharting

    ''' <summary>
    ''' Reads the FlexGrid, where row 0 holds column titles and every later row holds year, month
    ''' and day values. Errors are handled only by the On Error Resume Next below and the Err
    ''' checks, so a failing Excel call after workbook creation does not stop the routine.
    ''' </summary>
    Sub CreateExcelChartFromDailyClimateDataFlexGrid(ByRef MSFlexGridtoChart As MSFlexGridLib.MSFlexGrid, ByRef strExcelMonthlyDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
        Dim ExcelApp As Microsoft.Office.Interop.Excel.Application
        Dim StateCUIExcelWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim StateCUIWSRaw As Microsoft.Office.Interop.Excel.Worksheet
        Dim StateCUIWSGraph As Microsoft.Office.Interop.Excel.Worksheet
        Dim StateCUIExcelChart As Microsoft.Office.Interop.Excel.Chart
        Dim DateOpt(0, 0) As Date
        Dim DateRangeStart, DateRangeEnd As Date
        Dim ValueOpt(0, 0) As Single
        Dim RawDataValuesOpt(0, 0) As Object

        On Error Resume Next
        ' Omitting the path makes GetObject attach to an Excel already running; Err is set only
        ' when none is found, which sends control to CreateObject.
        ExcelApp = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then
            Err.Clear()
            'If no open instance of Excel is found, then open new one
            ExcelApp = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
            ' Clears Err before Workbooks.Add, so the number and description shown in the failure
            ' message come from Add and not from the earlier GetObject miss.
            Err.Clear()
            StateCUIExcelWorkBook = ExcelApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            'If opening new workbook based on template failed, show error and exit function
            If StateCUIExcelWorkBook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                ' Excel is quit only in this branch, where this routine started it; when an
                ' existing instance was used, it is left running.
                ExcelApp.Quit()
                Exit Sub
            End If
        Else
            StateCUIExcelWorkBook = ExcelApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            'If opening new workbook based on template failed, show error and exit function
            If StateCUIExcelWorkBook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If
        ' The template must contain sheets named "Raw Data" and "Processed Data" and a chart sheet
        ' named "Chart".
        StateCUIWSRaw = StateCUIExcelWorkBook.Worksheets("Raw Data")
        StateCUIWSGraph = StateCUIExcelWorkBook.Worksheets("Processed Data")
        StateCUIExcelChart = StateCUIExcelWorkBook.Charts("Chart")
        'Now have raw data, graph worksheet and chart!

        Dim intColumnCounterToOutput As Short
        Dim MonthCounter As Short
        Dim DayCounter As Short
        Dim YearCounter As Short
        Dim intFirstMonthToGraf As Short
        Dim intFirstYearToGraf As Short
        Dim intLastMonthToGraf As Short
        Dim intLastYearToGraf As Short
        Dim DayCounterMax As Short
        Dim ValuesWritten As Short
        Dim RowCounterForExcelOutput As Short
        Dim ValuesToGraf As Short
        Dim FirstDayRowTitle As Short
        Dim FirstDayProcessedTitle As Short
        Dim FirstDayProcessedData As Short
        ' On "Processed Data", the title sits in row 25 and the axis labels in row 26, both two
        ' and one rows above row 27. Dates go in column A and values in column B from row 27 down.
        FirstDayRowTitle = 27
        FirstDayProcessedTitle = 1
        FirstDayProcessedData = 2

        ' The first data row is row 1, because FlexGrid row 0 is the title row; the last row gives
        ' the final year and month.
        intFirstYearToGraf = Val(MSFlexGridtoChart.TextMatrix(1, 0))
        intFirstMonthToGraf = Val(MSFlexGridtoChart.TextMatrix(1, 1))
        intLastYearToGraf = Val(MSFlexGridtoChart.TextMatrix(MSFlexGridtoChart.Rows - 1, 0))
        intLastMonthToGraf = Val(MSFlexGridtoChart.TextMatrix(MSFlexGridtoChart.Rows - 1, 1))
        'Determine total days to graph by determining the start date and end+1 date
        DateRangeStart = DateSerial(intFirstYearToGraf, intFirstMonthToGraf, 1)
        ' Month + 1 rolls over through DateSerial. For example, a last row of 1999/12 gives
        ' DateSerial(1999, 13, 1), which is 1 January 2000, the day after the range.
        DateRangeEnd = DateSerial(intLastYearToGraf, intLastMonthToGraf + 1, 1)
        ' The difference in OLE date days is the day count. For example, rows from 2000/1 to
        ' 2000/3 give 1 April minus 1 January, which is 91. As a Short, this caps the span at
        ' 32767 days.
        ValuesToGraf = CShort(DateRangeEnd.ToOADate - DateRangeStart.ToOADate)

        ReDim DateOpt(ValuesToGraf - 1, 0)
        ReDim ValueOpt(ValuesToGraf - 1, 0)
        ' Has one array row per grid row, title row included, and 34 columns: year, month, 31 days
        ' and one further grid column.
        ReDim RawDataValuesOpt(MSFlexGridtoChart.Rows - 1, 33)
        ValuesWritten = 0
        ' The first pass copies the title row as shown, reading every grid column, so the grid
        ' must have at most 34 columns to fit the array.
        For RowCounterForExcelOutput = 1 To MSFlexGridtoChart.Rows
            If RowCounterForExcelOutput = 1 Then
                For intColumnCounterToOutput = 1 To MSFlexGridtoChart.Cols
                    RawDataValuesOpt(RowCounterForExcelOutput - 1, intColumnCounterToOutput - 1) = MSFlexGridtoChart.TextMatrix(RowCounterForExcelOutput - 1, intColumnCounterToOutput - 1)
                Next intColumnCounterToOutput
            Else
                RawDataValuesOpt(RowCounterForExcelOutput - 1, 0) = MSFlexGridtoChart.TextMatrix(RowCounterForExcelOutput - 1, 0)
                RawDataValuesOpt(RowCounterForExcelOutput - 1, 1) = MSFlexGridtoChart.TextMatrix(RowCounterForExcelOutput - 1, 1)
                YearCounter = Val(MSFlexGridtoChart.TextMatrix(RowCounterForExcelOutput - 1, 0))
                MonthCounter = Val(MSFlexGridtoChart.TextMatrix(RowCounterForExcelOutput - 1, 1))
                'Figure out the total days in the month being evaluated
                DayCounterMax = CShort(DateSerial(YearCounter, MonthCounter + 1, 1).ToOADate - DateSerial(YearCounter, MonthCounter, 1).ToOADate)
                ' Takes the month length from the difference between the first days of consecutive
                ' months. For example, 2001/2 gives 1 March minus 1 February, which is 28, so days
                ' 29 to 31 are not added to the series.
                For DayCounter = 1 To DayCounterMax
                    intColumnCounterToOutput = DayCounter + 2
                    RawDataValuesOpt(RowCounterForExcelOutput - 1, intColumnCounterToOutput - 1) = MSFlexGridtoChart.TextMatrix(RowCounterForExcelOutput - 1, intColumnCounterToOutput - 1)
                    ValuesWritten = ValuesWritten + 1
                    ' ValuesWritten runs across all rows, so DateOpt and ValueOpt form one
                    ' continuous daily series. This matches the ValuesToGraf sizing only when the
                    ' rows are consecutive months in order with no gaps or repeats.
                    DateOpt(ValuesWritten - 1, 0) = DateSerial(YearCounter, MonthCounter, DayCounter)
                    ValueOpt(ValuesWritten - 1, 0) = Val(MSFlexGridtoChart.TextMatrix(RowCounterForExcelOutput - 1, intColumnCounterToOutput - 1))
                Next DayCounter
                ' Columns past the month's last day, for example grid columns 32 and 33 for a
                ' 30-day month, are copied into the raw table only, never into the series.
                For intColumnCounterToOutput = DayCounterMax + 2 + 1 To 34
                    RawDataValuesOpt(RowCounterForExcelOutput - 1, intColumnCounterToOutput - 1) = MSFlexGridtoChart.TextMatrix(RowCounterForExcelOutput - 1, intColumnCounterToOutput - 1)
                Next intColumnCounterToOutput
            End If
        Next RowCounterForExcelOutput
        'Write out raw data based on Flex Grid
        With StateCUIWSRaw
            ' The sheet is cleared first so a smaller grid leaves no earlier rows. The table then
            ' goes to row 2 onward in one block assignment, and the title goes in A1.
            .UsedRange.ClearContents()
            .Range(.Cells(2, 1), .Cells(MSFlexGridtoChart.Rows + 1, 34)).Value = VB6.CopyArray(RawDataValuesOpt)
            .Cells(1, 1).Value = strChartTitle
        End With

        With StateCUIWSGraph
            ' Clears 35001 rows from row 27, which covers any series a Short count can produce, so
            ' a shorter run leaves no stale dates below.
            .Range(.Cells(FirstDayRowTitle, FirstDayProcessedTitle), .Cells(FirstDayRowTitle + 35000, FirstDayProcessedTitle)).ClearContents()
            ' The range is exactly ValuesWritten rows tall, matching the N-by-1 DateOpt array.
            .Range(.Cells(FirstDayRowTitle, FirstDayProcessedTitle), .Cells(FirstDayRowTitle - 1 + ValuesWritten, FirstDayProcessedTitle)).Value = VB6.CopyArray(DateOpt)
            .Cells(FirstDayRowTitle - 2, FirstDayProcessedTitle).Value = strChartTitle
            .Cells(FirstDayRowTitle - 1, FirstDayProcessedTitle).Value = strXAxisLabel
            .Cells(FirstDayRowTitle - 1, FirstDayProcessedData).Value = strYAxisLabel
            .Range(.Cells(FirstDayRowTitle, FirstDayProcessedData), .Cells(FirstDayRowTitle + 35000, FirstDayProcessedData)).ClearContents()
            .Range(.Cells(FirstDayRowTitle, FirstDayProcessedData), .Cells(FirstDayRowTitle - 1 + ValuesWritten, FirstDayProcessedData)).Value = VB6.CopyArray(ValueOpt)
        End With
        ' The workbook is neither saved nor closed; showing Excel hands it to the user.
        ExcelApp.Visible = True
    End Sub

    ''' <summary>
    ''' Does the same as the FlexGrid routine, except that every DataGridView row is data and the
    ''' raw title row is built in code. Cells are addressed as Item(column, row).
    ''' </summary>
    Sub CreateExcelChartFromDailyClimateDataDataGridView(ByRef DataGridViewtoChart As DataGridView, ByRef strExcelMonthlyDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
        Dim ExcelApp As Microsoft.Office.Interop.Excel.Application
        Dim StateCUIExcelWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim StateCUIWSRaw As Microsoft.Office.Interop.Excel.Worksheet
        Dim StateCUIWSGraph As Microsoft.Office.Interop.Excel.Worksheet
        Dim StateCUIExcelChart As Microsoft.Office.Interop.Excel.Chart
        Dim DateOpt(0, 0) As Date
        Dim DateRangeStart, DateRangeEnd As Date
        Dim ValueOpt(0, 0) As Single
        Dim RawDataValuesOpt(0, 0) As Object

        On Error Resume Next
        ExcelApp = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then
            Err.Clear()
            'If no open instance of Excel is found, then open new one
            ExcelApp = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
            Err.Clear()
            StateCUIExcelWorkBook = ExcelApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            'If opening new workbook based on template failed, show error and exit function
            If StateCUIExcelWorkBook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                ExcelApp.Quit()
                Exit Sub
            End If
        Else
            StateCUIExcelWorkBook = ExcelApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            'If opening new workbook based on template failed, show error and exit function
            If StateCUIExcelWorkBook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If
        StateCUIWSRaw = StateCUIExcelWorkBook.Worksheets("Raw Data")
        StateCUIWSGraph = StateCUIExcelWorkBook.Worksheets("Processed Data")
        StateCUIExcelChart = StateCUIExcelWorkBook.Charts("Chart")
        'Now have raw data, graph worksheet and chart!

        Dim intColumnCounterToOutput As Short
        Dim MonthCounter As Short
        Dim DayCounter As Short
        Dim YearCounter As Short
        Dim intFirstMonthToGraf As Short
        Dim intFirstYearToGraf As Short
        Dim intLastMonthToGraf As Short
        Dim intLastYearToGraf As Short
        Dim DayCounterMax As Short
        Dim ValuesWritten As Short
        Dim RowCounterForExcelOutput As Short
        Dim ValuesToGraf As Short
        Dim FirstDayRowTitle As Short
        Dim FirstDayProcessedTitle As Short
        Dim FirstDayProcessedData As Short
        FirstDayRowTitle = 27
        FirstDayProcessedTitle = 1
        FirstDayProcessedData = 2

        ' Row 0 is the first data row here. With Option Strict Off, each cell Value is converted
        ' to Short implicitly on assignment.
        intFirstYearToGraf = DataGridViewtoChart.Item(0, 0).Value
        intFirstMonthToGraf = DataGridViewtoChart.Item(1, 0).Value
        intLastYearToGraf = DataGridViewtoChart.Item(0, DataGridViewtoChart.Rows.Count - 1).Value
        intLastMonthToGraf = DataGridViewtoChart.Item(1, DataGridViewtoChart.Rows.Count - 1).Value
        'Determine total days to graph by determining the start date and end+1 date
        DateRangeStart = DateSerial(intFirstYearToGraf, intFirstMonthToGraf, 1)
        DateRangeEnd = DateSerial(intLastYearToGraf, intLastMonthToGraf + 1, 1)
        ValuesToGraf = CShort(DateRangeEnd.ToOADate - DateRangeStart.ToOADate)

        ReDim DateOpt(ValuesToGraf - 1, 0)
        ReDim ValueOpt(ValuesToGraf - 1, 0)
        ' Has Rows.Count + 1 array rows: row 0 for the built titles and row N for grid row N - 1.
        ReDim RawDataValuesOpt(DataGridViewtoChart.Rows.Count, 33)
        ValuesWritten = 0
        ' Titles fill columns 0 to 32 as Year, Month and Day1 to Day31; column 33 has no title.
        RawDataValuesOpt(0, 0) = "Year"
        RawDataValuesOpt(0, 1) = "Month"
        For intColumnCounterToOutput = 1 To 31
            RawDataValuesOpt(0, intColumnCounterToOutput + 1) = "Day" & intColumnCounterToOutput
        Next

        ' The loop counter starts at 1 so that array row r holds grid row r - 1, below the title
        ' row.
        For RowCounterForExcelOutput = 1 To DataGridViewtoChart.Rows.Count
            'Write year (column 0) and month (column 1) to raw values array
            RawDataValuesOpt(RowCounterForExcelOutput, 0) = DataGridViewtoChart.Item(0, RowCounterForExcelOutput - 1).Value
            RawDataValuesOpt(RowCounterForExcelOutput, 1) = DataGridViewtoChart.Item(1, RowCounterForExcelOutput - 1).Value
            YearCounter = DataGridViewtoChart.Item(0, RowCounterForExcelOutput - 1).Value
            MonthCounter = DataGridViewtoChart.Item(1, RowCounterForExcelOutput - 1).Value
            'Figure out the total days in the month being evaluated
            DayCounterMax = CShort(DateSerial(YearCounter, MonthCounter + 1, 1).ToOADate - DateSerial(YearCounter, MonthCounter, 1).ToOADate)
            For DayCounter = 1 To DayCounterMax
                intColumnCounterToOutput = DayCounter + 2
                'put each value on this row into the array of data to print out
                RawDataValuesOpt(RowCounterForExcelOutput, intColumnCounterToOutput - 1) = DataGridViewtoChart.Item(intColumnCounterToOutput - 1, RowCounterForExcelOutput - 1).Value

                ValuesWritten = ValuesWritten + 1
                DateOpt(ValuesWritten - 1, 0) = DateSerial(YearCounter, MonthCounter, DayCounter)
                'fill value array
                ValueOpt(ValuesWritten - 1, 0) = DataGridViewtoChart.Item(intColumnCounterToOutput - 1, RowCounterForExcelOutput - 1).Value
            Next DayCounter
            ' Copies the columns after the month's last day into the raw table only, up to column
            ' index 33.
            For intColumnCounterToOutput = DayCounterMax + 2 + 1 To 34
                RawDataValuesOpt(RowCounterForExcelOutput, intColumnCounterToOutput - 1) = DataGridViewtoChart.Item(intColumnCounterToOutput - 1, RowCounterForExcelOutput - 1).Value
            Next intColumnCounterToOutput
        Next RowCounterForExcelOutput
        With StateCUIWSRaw
            .UsedRange.ClearContents()
            ' Spans rows 2 to Rows.Count + 2, which is Rows.Count + 1 rows, matching the array's
            ' height including the title row.
            .Range(.Cells(2, 1), .Cells(DataGridViewtoChart.Rows.Count + 2, 34)).Value = VB6.CopyArray(RawDataValuesOpt)
            .Cells(1, 1).Value = strChartTitle
        End With

        With StateCUIWSGraph
            .Range(.Cells(FirstDayRowTitle, FirstDayProcessedTitle), .Cells(FirstDayRowTitle + 35000, FirstDayProcessedTitle)).ClearContents()
            .Range(.Cells(FirstDayRowTitle, FirstDayProcessedTitle), .Cells(FirstDayRowTitle - 1 + ValuesWritten, FirstDayProcessedTitle)).Value = VB6.CopyArray(DateOpt)
            .Cells(FirstDayRowTitle - 2, FirstDayProcessedTitle).Value = strChartTitle
            .Cells(FirstDayRowTitle - 1, FirstDayProcessedTitle).Value = strXAxisLabel
            .Cells(FirstDayRowTitle - 1, FirstDayProcessedData).Value = strYAxisLabel
            .Range(.Cells(FirstDayRowTitle, FirstDayProcessedData), .Cells(FirstDayRowTitle + 35000, FirstDayProcessedData)).ClearContents()
            .Range(.Cells(FirstDayRowTitle, FirstDayProcessedData), .Cells(FirstDayRowTitle - 1 + ValuesWritten, FirstDayProcessedData)).Value = VB6.CopyArray(ValueOpt)
        End With
        ' As in the FlexGrid routine, the filled workbook is left open and unsaved in the now
        ' visible Excel.
        ExcelApp.Visible = True
    End Sub

End Module
