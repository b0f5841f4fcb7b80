' Copies a crop-acreage DataGridView into the "Data" sheet of a new workbook built from an Excel
' template, then points the template's "CropDistChart" series at that data. Excel is reused if it
' is already running, or started otherwise. The grid's column 0 holds crop names and each later
' column holds one year, with the year parsed from the column name. The sheet gets dates in column
' A, per-year totals in column B, and one column per crop from C onward. Series beyond the number
' of crops written are deleted.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.PowerPacks

Partial Module ExcelCharting

    ''' <summary>
    ''' The template file name is resolved against the application's directory, and the template
    ''' must contain a "Data" worksheet and a "CropDistChart" chart sheet.
    ''' </summary>
    Sub CreateExcelChartFromAnnualCropAcreageDataGridView(ByRef DataGridViewtoChart As DataGridView, ByRef strExcelAnnualDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel1 As String, ByRef strChartTitle As String)

        Dim MyExcelApp As Excel.Application
        Dim MyExcelWkbk As Excel.Workbook
        Dim MyExcelWks As Excel.Worksheet
        Dim MyExcelChartSheet As Excel.Chart
        Dim datVals(0, 0) As Date
        Dim fltVals(0, 0) As Single

        ' From here on, a failing statement sets Err and execution continues, so only the checks
        ' written below react to errors.
        On Error Resume Next
        ' With no path given, GetObject attaches to a running Excel instance and sets Err if none
        ' exists.
        MyExcelApp = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then
            '   Excel is not currently active, so try to start it with CreateObject
            Err.Clear()
            MyExcelApp = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            Else
                Err.Clear()
                ' Adding a workbook from a file path creates a new unsaved workbook based on that
                ' template.
                MyExcelWkbk = MyExcelApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
                If MyExcelWkbk Is Nothing Then
                    MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & CStr(Err.Number) & " " & Err.Description & "]"
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    MyExcelApp.Quit()
                    Exit Sub
                End If
            End If
        Else
            ' Excel was already running, so activate it.
            MyExcelWkbk = MyExcelApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If MyExcelWkbk Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & CStr(Err.Number) & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If

        'activate the workbook and worksheet we will put data into
        MyExcelWks = MyExcelWkbk.Worksheets("Data")
        ' Both sheet names are fixed, so renaming them in the template breaks the lookups.
        MyExcelChartSheet = MyExcelWkbk.Charts("CropDistChart")

        Dim irowI, iColJ, iCropRowK As Short
        Dim rngDataTargetLeftTop As Excel.Range

        ' One slot per year column. For a grid with columns Crop, 2000, 2001 and 2002,
        ' Columns.Count is 4, giving indices 0 to 2.
        ReDim datVals(DataGridViewtoChart.Columns.Count - 1 - 1, 0)
        ReDim fltVals(DataGridViewtoChart.Columns.Count - 1 - 1, 0)
        For iColJ = 1 To DataGridViewtoChart.Columns.Count - 1
            ' Val reads the leading number of the column name, so a column named "2001" becomes
            ' January 1, 2001.
            datVals(iColJ - 1, 0) = DateSerial(CInt(Val(DataGridViewtoChart.Columns(iColJ).Name)), 1, 1)
        Next iColJ

        With MyExcelWks
            .Cells(1, 1).Value = strChartTitle
            ' Rows down to 20000 are cleared so that rows left over from a longer earlier run do
            ' not remain.
            .Range(.Cells(3, 1), .Cells(20000, 1)).ClearContents()
            ' With 4 grid columns, this writes rows 3 to 5, one row per year.
            .Range(.Cells(3, 1), .Cells(DataGridViewtoChart.Columns.Count - 1 + 2, 1)).Value = VB6.CopyArray(datVals)

        End With

        Dim fltTotalProdacres As Single
        Dim irowUseI As Short 'ctr of used crop/row combinations
        Dim bNeedToUseRow As Boolean
        For iColJ = 1 To DataGridViewtoChart.Columns.Count - 1
            fltTotalProdacres = 0
            For iCropRowK = 0 To DataGridViewtoChart.Rows.Count - 1
                ' This adds every crop's value for the year, giving the total that column B holds.
                fltTotalProdacres += DataGridViewtoChart.Item(iColJ, iCropRowK).Value

            Next iCropRowK
            fltVals(iColJ - 1, 0) = fltTotalProdacres
        Next iColJ

        With MyExcelWks
            .Range(.Cells(3, 2), .Cells(20000, 2)).ClearContents()
            .Range(.Cells(3, 2), .Cells(DataGridViewtoChart.Columns.Count - 1 + 2, 2)).Value = VB6.CopyArray(fltVals)
        End With
        With MyExcelWks
            ' Row 2 headers and data in columns C through Y are cleared before the per-crop
            ' columns are rewritten.
            .Range(.Cells(2, 3), .Cells(20000, 25)).ClearContents()
        End With
        irowUseI = 0
        For iCropRowK = 0 To DataGridViewtoChart.Rows.Count - 1
            fltTotalProdacres = 0
            For iColJ = 1 To DataGridViewtoChart.Columns.Count - 1
                fltTotalProdacres += DataGridViewtoChart.Item(iColJ, iCropRowK).Value
            Next iColJ
            ' A crop whose values sum to zero or less gets no column, so irowUseI counts only the
            ' crops actually written.
            If fltTotalProdacres > 0 Then
                irowUseI = irowUseI + 1
                For iColJ = 1 To DataGridViewtoChart.Columns.Count - 1
                    fltVals(iColJ - 1, 0) = DataGridViewtoChart.Item(iColJ, iCropRowK).Value
                Next iColJ
                With MyExcelWks
                    ' Row 2 holds the crop name, which serves as the header of that crop's column.
                    .Cells(2, irowUseI + 2).Value = DataGridViewtoChart.Item(0, iCropRowK).Value
                    .Range(.Cells(3, irowUseI + 2), .Cells(DataGridViewtoChart.Columns.Count - 1 + 2, irowUseI + 2)).Value = VB6.CopyArray(fltVals)
                End With
            Else
            End If
        Next iCropRowK

        'We should be ready to chart
        With MyExcelChartSheet
            .Activate()
            'Set chart title
            .ChartTitle.Text = strChartTitle

            'Set axis labels
            .Axes(Excel.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strXAxisLabel
            .Axes(Excel.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strYAxisLabel1

            ' Walking from the last series down means deleting one never shifts the index of a
            ' series still to be visited.
            For irowI = .SeriesCollection.Count To 1 Step -1
                If irowI <= irowUseI Then
                    ' Every kept series shares column A's dates as x-values, and series N reads
                    ' column N+2.
                    .SeriesCollection(irowI).XValues = MyExcelWks.Range(MyExcelWks.Cells(3, 1), MyExcelWks.Cells(DataGridViewtoChart.Columns.Count - 1 + 2, 1)).Value
                    .SeriesCollection(irowI).Values = MyExcelWks.Range(MyExcelWks.Cells(3, irowI + 2), MyExcelWks.Cells(DataGridViewtoChart.Columns.Count - 1 + 2, irowI + 2)).Value
                Else
                    .SeriesCollection(irowI).Delete()
                End If
            Next
            .Refresh()
        End With

        ' Excel is shown only after the data and chart are filled.
        MyExcelApp.Visible = True

    End Sub


End Module
