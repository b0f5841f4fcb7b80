' Fills a workbook made from an Excel template with a monthly time series taken from a grid, then
' points the workbook's chart at that data and shows Excel; one routine reads an MSFlexGrid and
' the other a DataGridView. Each routine attaches to a running Excel or starts one, adds a
' workbook from a template file in the application folder, and flattens the grid's year rows and
' twelve month columns into one date column and one value column. It writes those columns to the
' sheet named Data and binds the first series of the chart sheet named Chart to them. Failures are
' reported through the shared MyMsgBox variables.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Module ExcelCharting
    ''' <summary>
    ''' Reads rows 1 through Rows-2 as years, so row 0 and the last grid row are skipped. Only the
    ''' cell in row 1, column 0 is read as a year, and columns 1 to 12 supply the monthly values.
    ''' The template file name is resolved against the application's directory.
    ''' </summary>
    Public Sub CreateExcelChartFromMonthlyFlexGrid(ByRef MSFlexGridtoChart As MSFlexGridLib.MSFlexGrid, ByRef bWaterYear As Boolean, ByRef strExcelMonthlyDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)

        Dim XLApp As Microsoft.Office.Interop.Excel.Application
        Dim ExcelWkBk As Microsoft.Office.Interop.Excel.Workbook
        Dim ExcelWkSht As Microsoft.Office.Interop.Excel.Worksheet
        Dim ExcelXLChart As Microsoft.Office.Interop.Excel.Chart

        ' Both arrays are two-dimensional with a single column, so assigning one to a vertical
        ' worksheet range fills one cell per row.
        Dim dtmColumnData(0, 0) As Date
        Dim iRowCount As Short

        Dim iYear As Short
        Dim iMonth As Short
        Dim iWaterMonthAdd As Short

        Dim fFlowData(0, 0) As Single

        ' From here on a failing statement is skipped rather than raised, so only the explicit
        ' checks below report problems.
        On Error Resume Next

        'Load the Excel Application Instance if Necessary
        XLApp = GetObject(, "Excel.Application")
        ' A non-zero error means no Excel instance was running to attach to.
        If Err.Number <> 0 Then
            Err.Clear()
            XLApp = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
            Err.Clear()
            ExcelWkBk = XLApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            ' If Workbooks.Add fails, the assignment is skipped and ExcelWkBk stays Nothing, so
            ' that is tested rather than Err.Number.
            If ExcelWkBk Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & ". [" & CStr(Err.Number) & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                ' Excel is closed here only because this routine started this instance itself.
                XLApp.Quit()
                Exit Sub
            End If
        Else
            ExcelWkBk = XLApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            If ExcelWkBk Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & ". [" & CStr(Err.Number) & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                ' The instance already existed before this call, so it is left running.
                Exit Sub
            End If
        End If

        ' The template must contain a worksheet named Data and a chart sheet named Chart with at
        ' least one series.
        ExcelWkSht = ExcelWkBk.Worksheets.Item("Data")
        ExcelXLChart = ExcelWkBk.Charts.Item("Chart")

        ' Example: a grid with 7 rows gives 5 years and 60 elements, indexed 0 to 59.
        ReDim dtmColumnData(12 * (MSFlexGridtoChart.Rows - 2) - 1, 0)
        ReDim fFlowData(12 * (MSFlexGridtoChart.Rows - 2) - 1, 0)

        iRowCount = 0
        ' In water-year mode, month numbers are shifted back by 3 so the series starts in October
        ' of the year before the first listed year.
        If bWaterYear Then
            iWaterMonthAdd = 3
        Else
            iWaterMonthAdd = 0
        End If
        For iYear = 1 To MSFlexGridtoChart.Rows - 2
            For iMonth = 1 To 12
                iRowCount = iRowCount + 1
                ' Dates are built by a running month count from one start year, with DateSerial
                ' rolling overflow into later years. For a start year Y, calendar mode gives count
                ' 13 as January of Y+1. Water-year mode gives count 1 as month -2, which is
                ' October of Y-1.
                dtmColumnData(iRowCount - 1, 0) = DateSerial(CInt(MSFlexGridtoChart.TextMatrix(1, 0)), iRowCount - iWaterMonthAdd, 1)
                ' A cell that CSng cannot convert skips this assignment, leaving that element at
                ' 0.
                fFlowData(iRowCount - 1, 0) = CSng(MSFlexGridtoChart.TextMatrix(iYear, iMonth))
            Next iMonth
        Next iYear

        'clear the Excel columns in case this is not the first time the chart was built
        With ExcelWkSht
            .Range(.Cells(3, 1), .Cells(20000, 1)).ClearContents()
            ' Data runs from row 3 to iRowCount+2, for example rows 3 to 62 for 60 months. Rows 1
            ' and 2 hold the title and the label.
            .Range(.Cells(3, 1), .Cells(iRowCount + 2, 1)).Value = VB6.CopyArray(dtmColumnData)
            .Cells(1, 1).Value = strChartTitle
            .Cells(2, 2).Value = strYAxisLabel
            .Range(.Cells(3, 2), .Cells(20000, 2)).ClearContents()
            .Range(.Cells(3, 2), .Cells(iRowCount + 2, 2)).Value = VB6.CopyArray(fFlowData)
        End With

        With ExcelXLChart
            .Activate()
            ' The series receives the cell values read back from the sheet, over the same rows
            ' that were just written.
            .SeriesCollection(1).XValues = ExcelWkSht.Range(ExcelWkSht.Cells(3, 1), ExcelWkSht.Cells(iRowCount + 2, 1)).Value
            .SeriesCollection(1).Values = ExcelWkSht.Range(ExcelWkSht.Cells(3, 2), ExcelWkSht.Cells(iRowCount + 2, 2)).Value
            .ChartTitle.Text = strChartTitle
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strXAxisLabel
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strYAxisLabel
            .Refresh()
        End With

        ' An instance created by CreateObject starts hidden, so showing it hands the finished
        ' chart to the user. Excel is not closed afterwards.
        XLApp.Visible = True

    End Sub

    ''' <summary>
    ''' Same flow as the MSFlexGrid version, but every grid row from 0 to RowCount-1 is a year. Only
    ''' the cell in column 0 of row 0 is read as the start year, and columns 1 to 12 supply the
    ''' months.
    ''' </summary>
    Public Sub CreateExcelChartFromMonthlyDataGridView(ByRef DataGridViewtoChart As DataGridView, ByRef bWaterYear As Boolean, ByRef strExcelMonthlyDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)

        Dim XLApp As Microsoft.Office.Interop.Excel.Application
        Dim ExcelWkBk As Microsoft.Office.Interop.Excel.Workbook
        Dim ExcelWkSht As Microsoft.Office.Interop.Excel.Worksheet
        Dim ExcelXLChart As Microsoft.Office.Interop.Excel.Chart

        Dim dtmColumnData(0, 0) As Date
        Dim iRowCount As Short

        Dim iYear As Short
        Dim iMonth As Short
        Dim iWaterMonthAdd As Short

        Dim fFlowData(0, 0) As Single

        On Error Resume Next

        'Load the Excel Application Instance if Necessary
        XLApp = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then
            Err.Clear()
            XLApp = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
            Err.Clear()
            ExcelWkBk = XLApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            If ExcelWkBk Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & ". [" & CStr(Err.Number) & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                XLApp.Quit()
                Exit Sub
            End If
        Else
            ExcelWkBk = XLApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            If ExcelWkBk Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & ". [" & CStr(Err.Number) & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If

        ExcelWkSht = ExcelWkBk.Worksheets.Item("Data")
        ExcelXLChart = ExcelWkBk.Charts.Item("Chart")

        ' Example: 5 grid rows give 60 elements, indexed 0 to 59.
        ReDim dtmColumnData(12 * DataGridViewtoChart.RowCount - 1, 0)
        ReDim fFlowData(12 * DataGridViewtoChart.RowCount - 1, 0)

        iRowCount = 0
        If bWaterYear Then
            iWaterMonthAdd = 3
        Else
            iWaterMonthAdd = 0
        End If
        For iYear = 0 To DataGridViewtoChart.RowCount - 1
            For iMonth = 1 To 12
                iRowCount = iRowCount + 1
                ' Item takes the column first and then the row. The date derivation matches the
                ' other routine: the month count rolls through DateSerial from the single start
                ' year.
                dtmColumnData(iRowCount - 1, 0) = DateSerial(CInt(DataGridViewtoChart.Item(0, 0).Value), iRowCount - iWaterMonthAdd, 1)
                ' An empty or non-numeric cell makes CSng fail, so the statement is skipped and
                ' the element stays 0.
                fFlowData(iRowCount - 1, 0) = CSng(DataGridViewtoChart.Item(iMonth, iYear).Value)
            Next iMonth
        Next iYear

        With ExcelWkSht
            'clear the Excel columns in case this is not the first time the chart was built
            .Range(.Cells(3, 1), .Cells(20000, 1)).ClearContents()
            .Range(.Cells(3, 1), .Cells(iRowCount + 2, 1)).Value = VB6.CopyArray(dtmColumnData)
            .Cells(1, 1).Value = strChartTitle
            .Cells(2, 2).Value = strYAxisLabel
            .Range(.Cells(3, 2), .Cells(20000, 2)).ClearContents()
            .Range(.Cells(3, 2), .Cells(iRowCount + 2, 2)).Value = VB6.CopyArray(fFlowData)
        End With

        With ExcelXLChart
            .Activate()
            ' Series 1 is rebound each time, so a longer or shorter run replaces the earlier range
            ' entirely.
            .SeriesCollection(1).XValues = ExcelWkSht.Range(ExcelWkSht.Cells(3, 1), ExcelWkSht.Cells(iRowCount + 2, 1)).Value
            .SeriesCollection(1).Values = ExcelWkSht.Range(ExcelWkSht.Cells(3, 2), ExcelWkSht.Cells(iRowCount + 2, 2)).Value
            .ChartTitle.Text = strChartTitle
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strXAxisLabel
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strYAxisLabel
            .Refresh()
        End With

        ' The workbook is left open and visible for the user, not saved or closed.
        XLApp.Visible = True

    End Sub

End Module
