' Copies an annual MSFlexGrid table into a new workbook built from an Excel template, then points
' that template's chart at the copied data and shows Excel. The grid's first row holds series
' headers, column 0 holds years, and its last row is never copied. Years go to column A and column
' B, and each grid column with a non-blank header goes to its own column from C onward. Chart
' series are then matched to those columns by position, and any surplus series are deleted. Errors
' are suppressed throughout, so every failure check reads Err or tests for Nothing.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Partial Module ExcelCharting
	
	Public Sub CreateExcelChartFromAnnualCropAcreageFlexGrid(ByRef MSFlexGridtoChart As MSFlexGridLib.MSFlexGrid, ByRef strExcelAnnualDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel1 As String, ByRef strChartTitle As String)
		Dim XLApp As Excel.Application
		Dim XLWbk As Excel.Workbook
		Dim XLDataWSht As Excel.Worksheet
		Dim XLChart As Excel.Chart
		Dim j, k As Short
        Dim i As Short
        Dim c, SeriesUsed As Short
        Dim CalcDatesSrs(0, 0) As Date
		Dim DataToChart(0, 0) As Single
		
		'Create the Excel Instance
		On Error Resume Next
		XLApp = GetObject(, "Excel.Application")
		
		' A non-zero Err here means no running instance was found, so a new, hidden one is
		' started.
		If Err.Number <> 0 Then
			'Excel was not already running, so create a new instance of Excel
			Err.Clear()
            XLApp = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = ("Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]")
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
            ' Cleared so that the Err values shown if Workbooks.Add fails describe that call, not
            ' the earlier GetObject failure.
            Err.Clear()

            XLWbk = XLApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If XLWbk Is Nothing Then
                MyMsgBoxPrompt = ("Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & CStr(Err.Number) & " " & Err.Description & "]")
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                ' Only the instance this routine started is quit; a session the user already had
                ' open is left running.
                XLApp.Quit()
                Exit Sub
            End If
        Else
            XLWbk = XLApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If XLWbk Is Nothing Then
                MyMsgBoxPrompt = ("Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & CStr(Err.Number) & " " & Err.Description & "]")
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If

        XLDataWSht = XLWbk.Worksheets("Data")
        XLChart = XLWbk.Charts("CropDistChart")

        ' Grid rows 1 to Rows-2 are charted, so Rows = 12 gives 10 points, array indices 0 to 9
        ' and sheet rows 3 to 12.
        ReDim CalcDatesSrs(0 To MSFlexGridtoChart.Rows - 2 - 1, 0)
		ReDim DataToChart(0 To MSFlexGridtoChart.Rows - 2 - 1, 0)
		For i = 1 To MSFlexGridtoChart.Rows - 2 'fill in x axis vector, data always starts at Row = 1
			' Each year in column 0 becomes 1 January of that year, e.g. "1995" gives
			' DateSerial(1995, 1, 1).
			CalcDatesSrs(i - 1, 0) = DateSerial(CInt(MSFlexGridtoChart.TextMatrix(i, 0)), 1, 1)
		Next i
		
		With XLDataWSht
			.Cells(1, 1).Value = strChartTitle
			' Rows 3 to 20000 are cleared first so that no leftover values remain below the new
			' data.
			.Range(.Cells(3, 1), .Cells(20000, 1)).ClearContents()
            .Range(.Cells(3, 1), .Cells(MSFlexGridtoChart.Rows - 2 + 2, 1)).Value = VB6.CopyArray(CalcDatesSrs)
        End With

        ' When iclim is 0, column B is filled with 1.0 and grid column 1 is treated as a series;
        ' otherwise grid column 1 fills column B.
        If iclim = 0 Then
            For i = 1 To MSFlexGridtoChart.Rows - 2
                DataToChart(i - 1, 0) = 1.0#
            Next i

        Else
            For i = 1 To MSFlexGridtoChart.Rows - 2
                DataToChart(i - 1, 0) = CSng(MSFlexGridtoChart.TextMatrix(i, 1))
            Next i
        End If
		With XLDataWSht
            .Range(.Cells(3, 2), .Cells(20000, 2)).ClearContents()
            .Range(.Cells(3, 2), .Cells(MSFlexGridtoChart.Rows - 2 + 2, 2)).Value = VB6.CopyArray(DataToChart)
        End With

        With XLDataWSht
            ' Old headers and values are cleared from columns C to Y before the series are
            ' written.
            .Range(.Cells(2, 3), .Cells(20000, 25)).ClearContents()
        End With

        SeriesUsed = 0
        If iclim = 0 Then
            k = 1
        Else
            k = 2
        End If
        For j = k To MSFlexGridtoChart.Cols - 1
            If MSFlexGridtoChart.TextMatrix(0, j) <> "" Then
                SeriesUsed = SeriesUsed + 1
                For i = 1 To MSFlexGridtoChart.Rows - 2
                    ' The zero stays if CSng fails under Resume Next, so a non-numeric cell is
                    ' charted as 0.
                    DataToChart(i - 1, 0) = 0
                    DataToChart(i - 1, 0) = CSng(MSFlexGridtoChart.TextMatrix(i, j))
                Next i
                With XLDataWSht
                    ' Series use consecutive sheet columns even when blank-header grid columns are
                    ' skipped, so the n-th kept series always lands in column n+2.
                    .Cells(2, SeriesUsed + 2).Value = MSFlexGridtoChart.TextMatrix(0, j)
                    .Range(.Cells(3, SeriesUsed + 2), .Cells(MSFlexGridtoChart.Rows - 2 + 2, SeriesUsed + 2)).Value = VB6.CopyArray(DataToChart)
                End With
            Else
            End If
        Next j

        With XLChart
            .Activate()
            .ChartTitle.Text = strChartTitle
            .Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strXAxisLabel
            .Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strYAxisLabel1

            ' Going from the highest index down keeps lower series numbers stable while surplus
            ' series are deleted.
            For c = .SeriesCollection().Count To 1 Step -1
                If c <= SeriesUsed Then
                    .SeriesCollection(c).XValues = XLDataWSht.Range(XLDataWSht.Cells(3, 1), XLDataWSht.Cells(MSFlexGridtoChart.Rows - 2 + 2, 1))
                    .SeriesCollection(c).Values = XLDataWSht.Range(XLDataWSht.Cells(3, c + 2), XLDataWSht.Cells(MSFlexGridtoChart.Rows - 2 + 2, c + 2))
                Else
                    .SeriesCollection(c).Delete()
                End If
            Next c

            .Refresh()
        End With

		' A workbook in an instance created by CreateObject stays hidden until this point.
		XLApp.Visible = True

	End Sub
End Module
