' Copies two columns of grid data into a new workbook made from an Excel template and points the
' template's chart at them, plus a helper that turns a month name into its number. Both chart
' routines share one sequence: attach to Excel or start it, add a workbook from the template in
' the application folder, and find the "Data" worksheet and the "Chart" chart sheet. They then
' count the rows, fill X and Y arrays, and write them below a title row and an axis-label row.
' Finally they rebind the first series and show Excel.
Imports Microsoft.Office.Interop
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlTypes
Imports Microsoft.Office.Interop.Excel
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module ExcelCharting
    ''' <summary>
    ''' Reads column 0 of the flex grid as X and column 1 as Y, starting below the header row. Rows
    ''' whose column 0 is blank are skipped, so only filled rows are charted.
    ''' </summary>
    Public Sub CreateExcelChartFromDailyFlexGrid(ByRef MSFlexGridtoChart As AxMSFlexGridLib.AxMSFlexGrid, ByRef strExcelMonthlyDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
        Dim owb As Workbook
        Dim wksdata As Microsoft.Office.Interop.Excel.Worksheet
        Dim chtdisplay As Microsoft.Office.Interop.Excel.Chart
        Dim i As Short
        Dim j As Short
        Dim DataArrayX(,) As Single
        Dim DataArrayY(,) As Single

        ReDim DataArrayX(0, 0)
        ReDim DataArrayY(0, 0)

        ' Errors do not stop the routine, so each failure is found by checking Err.Number or a
        ' Nothing result. Any later error (for example a missing "Data" sheet) is passed over and
        ' the remaining steps still run.
        On Error Resume Next

StartOfExcel:

        Dim NewXL As Microsoft.Office.Interop.Excel.Application
        ' Tries GetObject first and falls back to CreateObject only when that raises an error. If
        ' Excel cannot be started at all, the user gets a message box and nothing is charted.
        NewXL = GetObject(vbNullString, "Excel.Application")
        If Err.Number <> 0 Then
            Err.Clear()
            NewXL = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            Else
                Err.Clear()
                owb = NewXL.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
                If owb Is Nothing Then
                    MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                    MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                    MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    ' Quit is called only in this branch, where the Excel instance was created by
                    ' this routine, so an Excel the user already had running stays open.
                    NewXL.Quit()
                    Exit Sub
                End If
            End If
        Else
            owb = NewXL.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)

            If owb Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If

        ' The template must contain a worksheet named "Data" and a chart sheet named "Chart",
        ' because the writes and the series binding below use these names.
        wksdata = owb.Worksheets("Data")
        chtdisplay = owb.Charts("Chart")

        j = 0
        ' The first pass only counts the non-blank rows so the arrays can be sized exactly. For
        ' example, Rows = 5 with column 0 filled in rows 1, 2 and 4 gives j = 3. The arrays then
        ' run 0..2, and the data goes into sheet rows 3..5.
        For i = 1 To MSFlexGridtoChart.Rows - 1
            If MSFlexGridtoChart.TextMatrix(i, 0) <> "" Then
                j = j + 1
            End If
        Next i

        ReDim DataArrayX(j - 1, 0)
        ReDim DataArrayY(j - 1, 0)

        j = 0


        For i = 1 To MSFlexGridtoChart.Rows - 1
            If MSFlexGridtoChart.TextMatrix(i, 0) <> "" Then
                j = j + 1
                ' Val reads the leading number in the cell text and gives 0 when there is none, so
                ' non-numeric text is charted as zero rather than raising an error.
                DataArrayX(j - 1, 0) = Val(MSFlexGridtoChart.TextMatrix(i, 0))
                DataArrayY(j - 1, 0) = Val(MSFlexGridtoChart.TextMatrix(i, 1))
            End If
        Next

        With wksdata
            ' Clears rows 3 to 20000 first so that values left over from a longer series in the
            ' template do not remain below the new data.
            .Range(wksdata.Cells(3, 1), wksdata.Cells(20000, 1)).ClearContents()

            ' Each array is two-dimensional with a second dimension of 0..0, so it has the shape
            ' of a single column and fills one cell per row from row 3 down to j+2.
            .Range(.Cells(3, 1), .Cells(j + 2, 1)).Value = VB6.CopyArray(DataArrayX)

            .Cells(1, 1).Value = strChartTitle
            .Cells(2, 1).Value = strXAxisLabel
            .Cells(2, 2).Value = strYAxisLabel

            .Range(wksdata.Cells(3, 2), wksdata.Cells(20000, 2)).ClearContents()

            .Range(.Cells(3, 2), .Cells(j + 2, 2)).Value = VB6.CopyArray(DataArrayY)

        End With

        With chtdisplay
            .Activate()
            ' The template's first series is rebound to exactly rows 3..j+2. Because the ranges
            ' are recomputed from j, the chart covers only the rows written in this call.
            .SeriesCollection(1).XValues = wksdata.Range(wksdata.Cells(3, 1), wksdata.Cells(j + 2, 1)).Value
            .SeriesCollection(1).Values = wksdata.Range(wksdata.Cells(3, 2), wksdata.Cells(j + 2, 2)).Value
            .ChartTitle.Text = strChartTitle

            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory).AxisTitle.Text = strXAxisLabel
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue).AxisTitle.Text = strYAxisLabel
            .Refresh()
        End With

        ' Excel is made visible only after the data and chart are filled in, so the user sees the
        ' finished chart.
        NewXL.Visible = True
    End Sub
    ''' <summary>
    ''' Same flow as the flex-grid version, but every DataGridView row is charted with no blank-row
    ''' check. The cell values are assigned directly to Single instead of going through Val.
    ''' </summary>
    Public Sub CreateExcelChartFromDailyDataGridView(ByRef DataGridViewtoChart As DataGridView, ByRef strExcelMonthlyDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
        Dim owb As Workbook
        Dim wksdata As Microsoft.Office.Interop.Excel.Worksheet
        Dim chtdisplay As Microsoft.Office.Interop.Excel.Chart
        Dim j As Short
        Dim k As Short
        Dim DataArrayX(,) As Single
        Dim DataArrayY(,) As Single

        ReDim DataArrayX(0, 0)
        ReDim DataArrayY(0, 0)

        On Error Resume Next

StartOfExcel:

        Dim NewXL As Microsoft.Office.Interop.Excel.Application
        NewXL = GetObject(vbNullString, "Excel.Application")
        If Err.Number <> 0 Then
            Err.Clear()
            NewXL = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            Else
                Err.Clear()
                owb = NewXL.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
                If owb Is Nothing Then
                    MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                    MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                    MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    NewXL.Quit()
                    Exit Sub
                End If
            End If
        Else
            owb = NewXL.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)

            If owb Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If

        wksdata = owb.Worksheets("Data")
        chtdisplay = owb.Charts("Chart")

        j = 0
        ' The counting loop simply ends with j equal to Rows.Count, and the second loop indexes
        ' grid rows 0..j-1 with it.
        For k = 1 To DataGridViewtoChart.Rows.Count
            j = j + 1
        Next k

        ReDim DataArrayX(j - 1, 0)
        ReDim DataArrayY(j - 1, 0)

        j = 0

        For k = 1 To DataGridViewtoChart.Rows.Count
            j = j + 1
            ' Any conversion error from a cell value is passed over under On Error Resume Next,
            ' which leaves that array element at its ReDim value of 0.
            DataArrayX(j - 1, 0) = DataGridViewtoChart.Item(0, j - 1).Value
            DataArrayY(j - 1, 0) = DataGridViewtoChart.Item(1, j - 1).Value
        Next k

        With wksdata
            .Range(wksdata.Cells(3, 1), wksdata.Cells(20000, 1)).ClearContents()

            .Range(.Cells(3, 1), .Cells(j + 2, 1)).Value = VB6.CopyArray(DataArrayX)

            .Cells(1, 1).Value = strChartTitle
            .Cells(2, 1).Value = strXAxisLabel
            .Cells(2, 2).Value = strYAxisLabel

            .Range(wksdata.Cells(3, 2), wksdata.Cells(20000, 2)).ClearContents()

            .Range(.Cells(3, 2), .Cells(j + 2, 2)).Value = VB6.CopyArray(DataArrayY)


        End With

        With chtdisplay
            .Activate()
            .SeriesCollection(1).XValues = wksdata.Range(wksdata.Cells(3, 1), wksdata.Cells(j + 2, 1)).Value
            .SeriesCollection(1).Values = wksdata.Range(wksdata.Cells(3, 2), wksdata.Cells(j + 2, 2)).Value


            .ChartTitle.Text = strChartTitle

            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory).AxisTitle.Text = strXAxisLabel
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue).AxisTitle.Text = strYAxisLabel

            .Refresh()
        End With

        NewXL.Visible = True
    End Sub
    ''' <summary>
    ''' Trims and lower-cases the input before matching, so " JAN " and "January" both give 1. Only
    ''' full English month names and their three-letter abbreviations are recognised. Any other text
    ''' matches no case and returns 0, the default value of Short.
    ''' </summary>
    Public Function MonthStringToInteger(ByRef strMonth As String) As Short
        Dim strMonthLCase As String
        strMonthLCase = Trim(VB.LCase(strMonth))

        Select Case strMonthLCase
            Case "january", "jan"
                MonthStringToInteger = 1
            Case "february", "feb"
                MonthStringToInteger = 2
            Case "march", "mar"
                MonthStringToInteger = 3
            Case "april", "apr"
                MonthStringToInteger = 4
            Case "may"
                MonthStringToInteger = 5
            Case "june", "jun"
                MonthStringToInteger = 6
            Case "july", "jul"
                MonthStringToInteger = 7
            Case "august", "aug"
                MonthStringToInteger = 8
            Case "september", "sep"
                MonthStringToInteger = 9
            Case "october", "oct"
                MonthStringToInteger = 10
            Case "november", "nov"
                MonthStringToInteger = 11
            Case "december", "dec"
                MonthStringToInteger = 12
        End Select
    End Function

End Module
