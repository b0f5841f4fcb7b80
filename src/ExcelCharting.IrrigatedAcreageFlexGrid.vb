' Copies a year-by-year table from a flex grid into the "Data" sheet of a new workbook built from
' an Excel template, then points the series of two chart sheets at the copied ranges. Excel is
' reused if already running and started otherwise. Grid row 0 holds headers, column 0 holds the
' year, and columns 2 to 7 hold values. On the sheet, row 1 holds the title, row 2 the headers and
' row 3 onward the data, and every chart range is sized from the grid's row count.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module ExcelCharting

    ''' <summary>
    ''' Failures are reported in a message box followed by an early return. On success the workbook
    ''' is left open and visible in Excel.
    ''' </summary>
    Public Sub CreateExcelChartFromAnnualIrrigatedAcreageFlexGrid(ByRef MSFlexGridtoChart As MSFlexGridLib.MSFlexGrid, ByRef iGWGraphType As Short, ByRef strExcelAnnualDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)

        Dim xlApp As Excel.Application
        Dim xlWkBk As Excel.Workbook
        Dim xlWkSht As Excel.Worksheet
        Dim xlIrrigatedAcreageChart As Excel.Chart
        Dim xlMaximumPumpingRateChart As Excel.Chart
        Dim dteDatesByYear(0, 0) As Date
        Dim sngGraphData(0, 0) As Single
        Dim iCol As Short
        Dim iRow As Short

        ' Errors are swallowed from here on, so a failing statement is skipped and success is
        ' judged only by the Err checks and Nothing tests below.
        On Error Resume Next

        ' With no path, GetObject attaches to a running Excel instance and raises an error when
        ' none exists, which leads to the branch that starts a new one.
        xlApp = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then
            'this means the object is not already running
            Err.Clear()

            xlApp = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle)
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            Else
                Err.Clear()

                ' The template is looked up in the application's own directory. If Add fails,
                ' xlWkBk stays Nothing, and the test below catches a missing or unreadable
                ' template.
                xlWkBk = xlApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
                If xlWkBk Is Nothing Then
                    MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & CStr(Err.Number) & " " & Err.Description & "]"
                    MyMsgBoxStyle = CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle)
                    MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    ' Only an instance this method started is shut down; an already running Excel
                    ' is left open in the other branch.
                    xlApp.Quit()
                    Exit Sub
                End If
            End If
        Else
            'this means Excel is already open (is running)
            xlWkBk = xlApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If xlWkBk Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & CStr(Err.Number) & " " & Err.Description & "]"
                MyMsgBoxStyle = CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle)
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If

        ' No check follows here or for the chart lookups, so a template lacking these names makes
        ' the later writes fail silently.
        xlWkSht = xlWkBk.Worksheets.Item("Data")

        'get xlChart references
        xlIrrigatedAcreageChart = xlWkBk.Charts("IrrigatedAcreageChart")
        xlMaximumPumpingRateChart = xlWkBk.Charts("MaximumPumpingRateChart")

        'put references to data on sheet
        ReDim dteDatesByYear(MSFlexGridtoChart.Rows - 1 - 1, 0)
        ReDim sngGraphData(MSFlexGridtoChart.Rows - 1 - 1, 5)
        For iRow = 1 To MSFlexGridtoChart.Rows - 1
            ' Each year becomes January 1 of that year, so the x-axis holds real dates. A cell
            ' that CInt cannot convert leaves its element at the default date.
            dteDatesByYear(iRow - 1, 0) = DateSerial(CInt(MSFlexGridtoChart.TextMatrix(iRow, 0)), 1, 1)
        Next iRow

        With xlWkSht
            .Cells(1, 1).Value = strChartTitle          'title
            .Cells(2, 1).Value = MSFlexGridtoChart.TextMatrix(0, 0)     'axis Date
            ' Clearing down to row 20000 removes any values below the new data that the template
            ' held.
            .Range(.Cells(3, 1), .Cells(20000, 1)).ClearContents()
            ' The target runs from row 3 to Rows - 1 + 2. With Rows = 4 that is rows 3 to 5,
            ' matching the three array rows.
            .Range(.Cells(3, 1), .Cells(MSFlexGridtoChart.Rows - 1 + 2, 1)).Value = VB6.CopyArray(dteDatesByYear)
        End With

        With xlWkSht
            .Range(.Cells(2, 2), .Cells(20000, 7)).ClearContents()
        End With

        For iCol = 2 To 7
            For iRow = 1 To MSFlexGridtoChart.Rows - 1
                ' Grid column iCol goes to array column iCol - 2, so grid columns 2 to 7 fill
                ' sheet columns B to G. Grid column 1 is not copied.
                sngGraphData(iRow - 1, iCol - 1 - 1) = CSng(MSFlexGridtoChart.TextMatrix(iRow, iCol))
            Next iRow
        Next iCol
        With xlWkSht
            'get the GraphData from the MSFlexGrid
            .Cells(2, 2).Value = MSFlexGridtoChart.TextMatrix(0, 2)
            .Cells(2, 3).Value = MSFlexGridtoChart.TextMatrix(0, 3)
            .Cells(2, 4).Value = MSFlexGridtoChart.TextMatrix(0, 4)
            .Cells(2, 5).Value = MSFlexGridtoChart.TextMatrix(0, 5)
            .Cells(2, 6).Value = MSFlexGridtoChart.TextMatrix(0, 6)
            .Cells(2, 7).Value = MSFlexGridtoChart.TextMatrix(0, 7)
            'the +2 is the initial blank row
            .Range(.Cells(3, 2), .Cells(MSFlexGridtoChart.Rows - 1 + 2, 7)).Value = VB6.CopyArray(sngGraphData)
        End With

        ' Series are reached by index, so the template charts must already contain them.
        xlIrrigatedAcreageChart.Activate()
        'the +2 is the initial blank row
        With xlIrrigatedAcreageChart
            'MaximumPumpingRate
            .SeriesCollection(1).XValues = xlWkSht.Range(xlWkSht.Cells(3, 1), xlWkSht.Cells(MSFlexGridtoChart.Rows - 1 + 2, 1))
            ' Series 1 to 4 read columns B to E against the dates in column A, and each is named
            ' by its row 2 header.
            .SeriesCollection(1).Values = xlWkSht.Range(xlWkSht.Cells(3, 2), xlWkSht.Cells(MSFlexGridtoChart.Rows - 1 + 2, 2))
            .SeriesCollection(1).Name = xlWkSht.Cells(2, 2)
            'Ave Aquifer Thickness
            .SeriesCollection(2).XValues = xlWkSht.Range(xlWkSht.Cells(3, 1), xlWkSht.Cells(MSFlexGridtoChart.Rows - 1 + 2, 1))
            .SeriesCollection(2).Values = xlWkSht.Range(xlWkSht.Cells(3, 3), xlWkSht.Cells(MSFlexGridtoChart.Rows - 1 + 2, 3))
            .SeriesCollection(2).Name = xlWkSht.Cells(2, 3)
            'Ave Water Level
            .SeriesCollection(3).XValues = xlWkSht.Range(xlWkSht.Cells(3, 1), xlWkSht.Cells(MSFlexGridtoChart.Rows - 1 + 2, 1))
            .SeriesCollection(3).Values = xlWkSht.Range(xlWkSht.Cells(3, 4), xlWkSht.Cells(MSFlexGridtoChart.Rows - 1 + 2, 4))
            .SeriesCollection(3).Name = xlWkSht.Cells(2, 4)
            'GW Applied
            .SeriesCollection(4).XValues = xlWkSht.Range(xlWkSht.Cells(3, 1), xlWkSht.Cells(MSFlexGridtoChart.Rows - 1 + 2, 1))
            .SeriesCollection(4).Values = xlWkSht.Range(xlWkSht.Cells(3, 5), xlWkSht.Cells(MSFlexGridtoChart.Rows - 1 + 2, 5))
            .SeriesCollection(4).Name = xlWkSht.Cells(2, 5)
            .Refresh()
        End With

        xlMaximumPumpingRateChart.Activate()
        'the +2 is the initial blank row
        With xlMaximumPumpingRateChart
            'Irrigated Acres
            .SeriesCollection(1).XValues = xlWkSht.Range(xlWkSht.Cells(3, 1), xlWkSht.Cells(MSFlexGridtoChart.Rows - 1 + 2, 1))
            ' This chart plots only column F.
            .SeriesCollection(1).Values = xlWkSht.Range(xlWkSht.Cells(3, 6), xlWkSht.Cells(MSFlexGridtoChart.Rows - 1 + 2, 6))
            .SeriesCollection(1).Name = xlWkSht.Cells(2, 6)
            .Refresh()
        End With

        'make sure to display the IrrigatedAcreageChart on first load
        xlIrrigatedAcreageChart.Activate()

        'show Excel
        xlApp.Visible = True

    End Sub


End Module
