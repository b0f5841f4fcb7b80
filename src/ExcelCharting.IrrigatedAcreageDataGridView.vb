' Copies an annual irrigated-acreage grid into a new workbook made from an Excel template and
' points two of the template's charts at the copied data. The routine first attaches to a running
' Excel or starts one, then opens the template stored beside the application. It builds in-memory
' arrays of year dates and values, writes them to the "Data" sheet in single block assignments,
' and rebinds the series ranges of the "IrrigatedAcreageChart" and "MaximumPumpingRateChart"
' sheets to those rows.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System
Imports System.Math

Partial Module ExcelCharting

	Public Sub CreateExcelChartFromAnnualIrrigatedAcreageDataGridView(ByRef DataGridViewtoChart As DataGridView, ByRef iGWGraphType As Short, ByRef strExcelAnnualDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
		Dim oExcel As Microsoft.Office.Interop.Excel.Application
		Dim oBook As Microsoft.Office.Interop.Excel.Workbook
		Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
		Dim oChart As Microsoft.Office.Interop.Excel.Chart
		Dim oChart2 As Microsoft.Office.Interop.Excel.Chart
		Dim i As Short
		Dim CurrentColumn As Short
		Dim DummyDate(0, 0) As Date
		Dim DummyArray(0, 0) As Single
		Dim MaximumNumberOfVariables As Short
		' From here on every runtime error is swallowed, so the explicit Err.Number and Nothing
		' checks are the only way failures are detected.
		On Error Resume Next
		' GetObject with no path attaches to a running Excel instance and raises an error when
		' none exists, which sends control to CreateObject.
		oExcel = GetObject(, "Excel.Application")
		If Err.Number <> 0 Then
			Err.Clear()
			oExcel = VB.CreateObject("Excel.Application")
			If Err.Number <> 0 Then
				MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
				MyMsgBoxStyle = MsgBoxStyle.Critical
				MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Sub
			End If
			Err.Clear()
			' A failed Add leaves oBook Nothing under Resume Next, which routes to the error
			' message below.
			oBook = oExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
			If Not oBook Is Nothing Then
				'SUCCESS
			Else
				MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
				MyMsgBoxStyle = MsgBoxStyle.Critical
				MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				' Only the Excel started by this routine is quit here, while the workbook failure
				' on an attached instance below leaves it running.
				oExcel.Quit()
				Exit Sub
			End If
		Else
			oBook = oExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
			If Not oBook Is Nothing Then
				'SUCCESS
			Else
				MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
				MyMsgBoxStyle = MsgBoxStyle.Critical
				MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Sub
			End If
		End If
		oSheet = oBook.Worksheets("Data")
		oChart = oBook.Charts("IrrigatedAcreageChart")
		oChart2 = oBook.Charts("MaximumPumpingRateChart")
		' Both arrays get one row per grid row, so with 30 rows data lands on sheet rows 3 to 32,
		' below the title in row 1 and headers in row 2.
		ReDim DummyDate(DataGridViewtoChart.Rows.Count - 1, 0)
		ReDim DummyArray(DataGridViewtoChart.Rows.Count - 1, 6)
		For i = 1 To DataGridViewtoChart.Rows.Count
			' The first grid column holds a year that becomes January 1 of that year, so 1990
			' becomes 1 Jan 1990 for the date axis.
			DummyDate(i - 1, 0) = DateSerial(DataGridViewtoChart.Item(0, i - 1).Value, 1, 1)
		Next i

	'Set date range and title
	  oSheet.Cells(1, 1).Value = strChartTitle
	  oSheet.Cells(2, 1).Value = DataGridViewtoChart.Columns(0).HeaderText.ToString
	  'First clear any data in large range
	  oSheet.Range(oSheet.Cells(3, 1), oSheet.Cells(20000, 1)).ClearContents()
	  oSheet.Range(oSheet.Cells(3, 1), oSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 1)).Value = VB6.CopyArray(DummyDate)

		'First clear any data in large range
		oSheet.Range(oSheet.Cells(2, 2), oSheet.Cells(20000, 7)).ClearContents()

		' Grid columns 1 to 4 fill array columns 0 to 3, which become sheet columns B to E.
		For CurrentColumn = 1 To 4 Step 1
		MaximumNumberOfVariables = DataGridViewtoChart.Rows.Count
			For i = 1 To MaximumNumberOfVariables
				DummyArray(i - 1, CurrentColumn - 1) = DataGridViewtoChart.Item(CurrentColumn, i - 1).Value
			Next i
		Next CurrentColumn
	   ' Grid columns 7 and 8 are shifted into array columns 4 and 5 (7 - 3 = 4, 8 - 3 = 5), which
	   ' become sheet columns F and G.
	   For CurrentColumn = 7 To 8 Step 1
		   MaximumNumberOfVariables = DataGridViewtoChart.Rows.Count
		   For i = 1 To MaximumNumberOfVariables
			   DummyArray(i - 1, CurrentColumn - 3) = DataGridViewtoChart.Item(CurrentColumn, i - 1).Value
		   Next i
	   Next CurrentColumn

		oSheet.Cells(2, 2).Value = DataGridViewtoChart.Columns(1).HeaderText
	  oSheet.Cells(2, 3).Value = DataGridViewtoChart.Columns(2).HeaderText
	  oSheet.Cells(2, 4).Value = DataGridViewtoChart.Columns(3).HeaderText
	  oSheet.Cells(2, 5).Value = DataGridViewtoChart.Columns(4).HeaderText
	  oSheet.Cells(2, 6).Value = DataGridViewtoChart.Columns(7).HeaderText
	  oSheet.Cells(2, 7).Value = DataGridViewtoChart.Columns(8).HeaderText
		' The whole value block is written in one Range assignment, whose size must match the rows
		' and columns of the array.
		oSheet.Range(oSheet.Cells(3, 2), oSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 7)).Value = VB6.CopyArray(DummyArray)


		oChart.Activate()

		With oChart
			' Each series is rebound to exactly rows 3 to Rows.Count + 2, so the chart shows the
			' new data set and nothing left over from before.
			.SeriesCollection(1).XValues = oSheet.Range(oSheet.Cells(3, 1), oSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 1))
			.SeriesCollection(1).Values = oSheet.Range(oSheet.Cells(3, 2), oSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 2))
			' The series name is linked to the header cell in row 2, so the legend shows the
			' grid's column header.
			.SeriesCollection(1).Name = oSheet.Cells(2, 2)
		End With

	  With oChart
		  .SeriesCollection(2).XValues = oSheet.Range(oSheet.Cells(3, 1), oSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 1))
		  .SeriesCollection(2).Values = oSheet.Range(oSheet.Cells(3, 3), oSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 3))
		  .SeriesCollection(2).Name = oSheet.Cells(2, 3)
	  End With

		With oChart
			.SeriesCollection(3).XValues = oSheet.Range(oSheet.Cells(3, 1), oSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 1))
			.SeriesCollection(3).Values = oSheet.Range(oSheet.Cells(3, 4), oSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 4))
			.SeriesCollection(3).Name = oSheet.Cells(2, 4)
		End With

		With oChart
			.SeriesCollection(4).XValues = oSheet.Range(oSheet.Cells(3, 1), oSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 1))
			.SeriesCollection(4).Values = oSheet.Range(oSheet.Cells(3, 5), oSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 5))
			.SeriesCollection(4).Name = oSheet.Cells(2, 5)
		End With
		oChart.Refresh()

	  oChart2.Activate()

	  With oChart2
		  ' The second chart plots only sheet column F, filled from grid column 7, against the
		  ' same year dates.
		  .SeriesCollection(1).XValues = oSheet.Range(oSheet.Cells(3, 1), oSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 1))
		  .SeriesCollection(1).Values = oSheet.Range(oSheet.Cells(3, 6), oSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 6))
		  .SeriesCollection(1).Name = oSheet.Cells(2, 6)
	  End With
	  oChart2.Refresh()

		' Always have to make chart active, or else Application.Visible (oExcel) will not work
		oChart.Activate()
		oExcel.Visible = True
	End Sub

End Module
