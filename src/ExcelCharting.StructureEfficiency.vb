' Copies a grid of yearly values into a new workbook built from a template in the application
' folder and points the template's chart at that data. Each sub attaches to a running Excel or
' starts one, adds the workbook, and writes years to column A of the "Data" sheet and one value
' column per series from column B. It then sets the chart title, the axis titles and one series
' per value column, and shows Excel. The message-box variables are module-level state shared with
' the rest of the module. After On Error Resume Next, a failure after startup skips only that
' statement.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports MSDATASRC
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Compatibility

Partial Module ExcelCharting
	
	''' <summary>
	''' Row 0 of the FlexGrid holds headers and column 0 holds years. Only columns with a non-blank
	''' header are charted, and they are packed left into consecutive sheet columns.
	''' </summary>
	Public Sub CreateExcelChartFromAnnualStructureEfficiencyFlexGrid(ByRef MSFlexGridtoChart As MSFlexGridLib.MSFlexGrid, ByRef strExcelAnnualDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
		
		'********************************************************************************************
		'Intent: Create an Excel chart from an set of data
		'History:    3/27/2008
		'********************************************************************************************
		
		Dim AppExcel As Microsoft.Office.Interop.Excel.Application
		Dim ExcelBookTemplate As Microsoft.Office.Interop.Excel.Workbook
		Dim ExcelSheet As Microsoft.Office.Interop.Excel.Worksheet
		Dim ExcelChart As Microsoft.Office.Interop.Excel.Chart
		Dim ListDatesStringArray(0, 0) As Date
		Dim ListDataStringArray(0, 0) As Single
		' The counters are Short, so the loops and array indexes cannot go past 32767 rows or
		' series.
		Dim iNumberOfSeries As Short
		Dim iRowLoop As Short
		Dim iColLoop As Short
		
		
		' The Err.Number tests after GetObject and CreateObject depend on this. Any later failure,
		' such as a missing sheet or a bad number, is skipped silently.
		On Error Resume Next
		
		' GetObject with no path attaches to an Excel instance that is already running. If none is
		' running it raises an error, and the code then falls back to CreateObject.
		AppExcel = GetObject(, "Excel.Application")
		If Err.Number Then
			Err.Clear()
			AppExcel = CreateObject("Excel.Application")
			If Err.Number Then
				MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
				MyMsgBoxStyle = MsgBoxStyle.OKOnly + MsgBoxStyle.Critical
				MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Sub
			End If
			' Err is cleared here so that the message below reports the error from Workbooks.Add
			' and not the earlier GetObject failure.
			Err.Clear()
			ExcelBookTemplate = AppExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
			
			If ExcelBookTemplate Is Nothing Then
				MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
				MyMsgBoxStyle = MsgBoxStyle.OKOnly + MsgBoxStyle.Critical
				MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				' Only an instance started by this sub is quit. In the branch below, the already
				' running Excel is left open.
				AppExcel.Quit()
				Exit Sub
			End If
		Else
			ExcelBookTemplate = AppExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
			
			If ExcelBookTemplate Is Nothing Then
				MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
				MyMsgBoxStyle = MsgBoxStyle.OKOnly + MsgBoxStyle.Critical
				MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Sub
			End If
		End If
		
		' The template must contain a worksheet named "Data" and a chart sheet named "Chart". If
		' either is missing, the calls that use it fail without any message.
		ExcelSheet = ExcelBookTemplate.Worksheets("Data")
		ExcelChart = ExcelBookTemplate.Charts("Chart")
		
		' The first "- 1" drops the header row and the second makes the bound zero-based. For
		' example, 11 grid rows (a header plus 10 years) give indexes 0 to 9. The single second
		' dimension makes CopyArray fill one vertical column.
		ReDim ListDatesStringArray(MSFlexGridtoChart.Rows - 1 - 1, 0)
		ReDim ListDataStringArray(MSFlexGridtoChart.Rows - 1 - 1, 0)
		
		'Write all the output
		For iRowLoop = 1 To MSFlexGridtoChart.Rows - 1
			' Each year is turned into 1 January of that year, so "1995" becomes 1/1/1995.
			ListDatesStringArray(iRowLoop - 1, 0) = DateSerial(CInt(MSFlexGridtoChart.TextMatrix(iRowLoop, 0)), 1, 1)
		Next iRowLoop
		
		'Dump chart title and data listing
		With ExcelSheet
			.Cells(1, 1).Value = strChartTitle
			' Column A is cleared down to row 20000 so that dates from an earlier, longer run do
			' not stay in the sheet.
			.Range(.Cells(3, 1), .Cells(20000, 1)).ClearContents()
			' Data starts at row 3 and ends at row Rows + 1. With 11 grid rows that is rows 3 to
			' 12, which is 10 cells and matches the array.
			.Range(.Cells(3, 1), .Cells(MSFlexGridtoChart.Rows - 1 + 2, 1)).Value = VB6.CopyArray(ListDatesStringArray)
			' This clears headers and values only in columns B to J, so only nine series columns
			' are wiped before writing.
			.Range(.Cells(2, 2), .Cells(20000, 10)).ClearContents()
		End With
		
		'Write all the output
		iNumberOfSeries = 0
		' iNumberOfSeries counts the non-blank headers, and the sheet column is iNumberOfSeries +
		' 1. For example, headers in grid columns 1 and 3 with column 2 blank go to sheet columns
		' B and C.
		For iColLoop = 1 To MSFlexGridtoChart.Cols - 1
			If MSFlexGridtoChart.TextMatrix(0, iColLoop) <> "" Then
				iNumberOfSeries = iNumberOfSeries + 1
				For iRowLoop = 1 To MSFlexGridtoChart.Rows - 1
					' The value is set to zero first. If CSng fails on non-numeric text, the cell
					' then stays 0 and does not keep the previous column's value.
					ListDataStringArray(iRowLoop - 1, 0) = 0
					ListDataStringArray(iRowLoop - 1, 0) = CSng(MSFlexGridtoChart.TextMatrix(iRowLoop, iColLoop))
				Next iRowLoop
				
				'Dump station and output results with column headers
				With ExcelSheet
					.Cells(2, iNumberOfSeries + 1).Value = MSFlexGridtoChart.TextMatrix(0, iColLoop)
					.Range(.Cells(3, iNumberOfSeries + 1), .Cells(MSFlexGridtoChart.Rows - 1 + 2, iNumberOfSeries + 1)).Value = VB6.CopyArray(ListDataStringArray)
				End With
				
			Else
				'Do nothing - this is used to only output certain columns from the data summaries
			End If
		Next iColLoop
		
		With ExcelChart
			.Activate()
			
			.ChartTitle.Text = strChartTitle
			
			.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory).AxisTitle.Text = strXAxisLabel
			.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue).AxisTitle.Text = strYAxisLabel
			
			' NewSeries is called only when the template has fewer series than needed. Series in
			' the template beyond iNumberOfSeries are left in place.
			For iColLoop = 1 To iNumberOfSeries
				If iColLoop > .SeriesCollection.Count Then
					.SeriesCollection.NewSeries()
				Else
				End If
				' Every series uses the same years from column A as its X values.
				.SeriesCollection(iColLoop).XValues = ExcelSheet.Range(ExcelSheet.Cells(3, 1), ExcelSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, 1)).Value
				.SeriesCollection(iColLoop).Values = ExcelSheet.Range(ExcelSheet.Cells(3, iColLoop + 1), ExcelSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, iColLoop + 1)).Value
				.SeriesCollection(iColLoop).Name = ExcelSheet.Cells(2, iColLoop + 1)
			Next iColLoop
			
			.Refresh()
			
		End With
		
		With AppExcel
			' The workbook is only shown, not saved or closed, so the user owns it from this
			' point.
			.Visible = True
		End With
		
	End Sub
	
	''' <summary>
	''' Unlike the FlexGrid version, the grid rows here hold only data, with no header row. Every
	''' column after column 0 is charted, and none is skipped for a blank header.
	''' </summary>
	Public Sub CreateExcelChartFromAnnualStructureEfficiencyDataGridView(ByRef DataGridViewtoChart As System.Windows.Forms.DataGridView, ByRef strExcelAnnualDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
		
		'********************************************************************************************
		'Intent: Create an Excel chart from an set of data
		'History:    3/27/2008
		'********************************************************************************************
		
		Dim AppExcel As Microsoft.Office.Interop.Excel.Application
		Dim ExcelBookTemplate As Microsoft.Office.Interop.Excel.Workbook
		Dim ExcelSheet As Microsoft.Office.Interop.Excel.Worksheet
		Dim ExcelChart As Microsoft.Office.Interop.Excel.Chart
		Dim ListDatesStringArray(0, 0) As Date
		Dim ListDataStringArray(0, 0) As Single
		Dim iRowLoop As Short
		Dim iColLoop As Short
		
		On Error Resume Next
		
		AppExcel = GetObject(, "Excel.Application")
		If Err.Number Then
			Err.Clear()
			AppExcel = CreateObject("Excel.Application")
			If Err.Number Then
				MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
				MyMsgBoxStyle = MsgBoxStyle.OKOnly + MsgBoxStyle.Critical
				MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Sub
			End If
			Err.Clear()
			ExcelBookTemplate = AppExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
			
			If ExcelBookTemplate Is Nothing Then
				MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
				MyMsgBoxStyle = MsgBoxStyle.OKOnly + MsgBoxStyle.Critical
				MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				AppExcel.Quit()
				Exit Sub
			End If
		Else
			ExcelBookTemplate = AppExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
			
			If ExcelBookTemplate Is Nothing Then
				MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
				MyMsgBoxStyle = MsgBoxStyle.OKOnly + MsgBoxStyle.Critical
				MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Sub
			End If
		End If
		
		ExcelSheet = ExcelBookTemplate.Worksheets("Data")
		ExcelChart = ExcelBookTemplate.Charts("Chart")
		
		' Rows.Count is used without subtracting a header row. For example, 10 rows give indexes 0
		' to 9.
		ReDim ListDatesStringArray(DataGridViewtoChart.Rows.Count - 1, 0)
		ReDim ListDataStringArray(DataGridViewtoChart.Rows.Count - 1, 0)
		
		'Write all the output
		For iRowLoop = 1 To CShort(DataGridViewtoChart.Rows.Count)
			' Item takes the column first and then the row, and the row index is shifted down to
			' the grid's zero base.
			ListDatesStringArray(iRowLoop - 1, 0) = DateSerial(CInt(DataGridViewtoChart.Item(0, iRowLoop - 1).Value), 1, 1)
		Next iRowLoop
		
		'Dump chart title and data listing
		With ExcelSheet
			.Cells(1, 1).Value = strChartTitle
			.Range(.Cells(3, 1), .Cells(20000, 1)).ClearContents()
			' The years fill rows 3 to Rows.Count + 2. With 10 rows that is rows 3 to 12.
			.Range(.Cells(3, 1), .Cells(DataGridViewtoChart.Rows.Count + 2, 1)).Value = VB6.CopyArray(ListDatesStringArray)
			.Range(.Cells(2, 2), .Cells(20000, 10)).ClearContents()
		End With
		
		'Write all the output
		'UPGRADE_WARNING: Lower bound of collection DataGridViewtoChart.Columns has changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE2-6870-48FF-B235-D7D82D895B83"'
		For iColLoop = 1 To CShort(DataGridViewtoChart.Columns.Count - 1)
			For iRowLoop = 1 To CShort(DataGridViewtoChart.Rows.Count)
				'UPGRADE_WARNING: Lower bound of collection DataGridViewtoChart().Rows has changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE2-6870-48FF-B235-D7D82D895B83"'
				ListDataStringArray(iRowLoop - 1, 0) = 0
				' The zero written just before this line stays in place when a cell is empty or
				' not numeric and the conversion fails.
				ListDataStringArray(iRowLoop - 1, 0) = CSng(DataGridViewtoChart.Item(iColLoop, iRowLoop - 1).Value)
			Next iRowLoop
			
			'Dump station and output results with column headers
			With ExcelSheet
				'UPGRADE_WARNING: Lower bound of collection DataGridViewtoChart.Columns has changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE2-6870-48FF-B235-D7D82D895B83"'
				.Cells(2, iColLoop + 1).Value = DataGridViewtoChart.Columns(iColLoop).HeaderText
				.Range(.Cells(3, iColLoop + 1), .Cells(DataGridViewtoChart.Rows.Count + 2, iColLoop + 1)).Value = VB6.CopyArray(ListDataStringArray)
			End With
		Next iColLoop
		
		With ExcelChart
			.Activate()
			
			.ChartTitle.Text = strChartTitle
			
			.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory).AxisTitle.Text = strXAxisLabel
			.Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue).AxisTitle.Text = strYAxisLabel
			
			'UPGRADE_WARNING: Lower bound of collection DataGridViewtoChart.Columns has changed from 1 to 0. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE2-6870-48FF-B235-D7D82D895B83"'
			For iColLoop = 1 To CShort(DataGridViewtoChart.Columns.Count - 1)
				' One series is made for each value column, and new ones are added only when the
				' template has too few.
				If iColLoop > .SeriesCollection.Count Then
					.SeriesCollection.NewSeries()
				Else
				End If
				.SeriesCollection(iColLoop).XValues = ExcelSheet.Range(ExcelSheet.Cells(3, 1), ExcelSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 1)).Value
				.SeriesCollection(iColLoop).Values = ExcelSheet.Range(ExcelSheet.Cells(3, iColLoop + 1), ExcelSheet.Cells(DataGridViewtoChart.Rows.Count + 2, iColLoop + 1)).Value
				.SeriesCollection(iColLoop).Name = ExcelSheet.Cells(2, iColLoop + 1)
			Next iColLoop
			
			.Refresh()
			
		End With
		
		With AppExcel
			' Excel is only made visible. The new workbook is not saved.
			.Visible = True
		End With
		
	End Sub
End Module
