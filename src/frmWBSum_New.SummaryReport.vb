' Builds a plain-text monthly summary report for the series shown on the form, then opens it in a
' text editor. DisplayOutputArrayInSummaryForm first scans the shared three-dimensional array
' varTSDataToDisplay for its largest magnitude to pick one number format. Then, for each data-view
' grid row and each series in that row, it writes a header, a year-by-month table with a
' thirteenth annual column, and Min, Max and Mean rows. cDetermineAnnualStatisticFromUnitString
' turns the units text in grid column 5 into "Total" or "Average", and that name selects the
' statistic used for the annual column. The report file is rewritten on each call and closed
' before the editor opens it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmWBSum_New
	Inherits System.Windows.Forms.Form
	'******************************************************************************************
	'* NAME:frmWBSum_NEW (TSPLOT.EXE)
	'*
	'* DESCRIPTION
	'* This form is the main form of the application. User views data from a location
	'* into a table
	'*
	'* SPECIAL REQUIREMENTS
	'*
	'* REFERENCES:
	'* Microsoft DAO 3.0  Object Library
	'*
	'*
	'*****************************************************************************************
    ''' <summary>
    ''' Writes one report block per displayed series: header details, a year-by-month table with an
    ''' annual column, then Min, Max and Mean rows. The report is then opened in a text editor.
    ''' </summary>
    Public Sub DisplayOutputArrayInSummaryForm()
        Dim iOutFileNum As Short
        Dim cOutFileName As String
        Dim iStrNum As Short
        Dim iYear As Short
        Dim iArrayCnt As Integer
        Dim iMonth As Integer
        Dim iRowIndex As Integer
        Dim j As Short
        Dim iMonthNull As Short
        Dim i As Integer
        Dim iData As Integer
        Dim cStatString As String
        Dim cFormatString As String
        Dim cFormatString2 As String
        Dim nMonths As Short
        ' Both arrays start as placeholders and are resized with ReDim before use; every loop
        ' starts at index 1, so slot 0 is never filled.
        Dim rDataSeries(1) As Single
        Dim rAllDataSeries(1, 1) As Single
        Dim rStatistic As Single
        Dim cStatName As String
        Dim cStatString2 As String
        Dim cStatValue As String
        Dim rMissingDataCode As Single
        Dim rMaxData As Single

        ' With nothing to show, or more series than MaxNumStrSummary, the method returns before
        ' touching the file, so any earlier report stays on disk unchanged.
        If NumStrFldFileTuplesToDisplayTotal = 0 Then Exit Sub
        If NumStrFldFileTuplesToDisplayTotal > MaxNumStrSummary Then Exit Sub

        ' The report always goes to the same file in the application directory, so each call
        ' replaces the previous report.
        cOutFileName = My.Application.Info.DirectoryPath & "\TMPSUM.TXT"
        With My.Computer.FileSystem
            If .FileExists(cOutFileName) Then
                .DeleteFile(cOutFileName)
            End If
        End With

        ' FreeFile returns an unused file number. The Finally block closes it even if writing
        ' throws, and in that case the exception propagates and the editor call below is never
        ' reached.
        iOutFileNum = FreeFile()
        FileOpen(iOutFileNum, cOutFileName, OpenMode.Output)
        Try

        ' Absolute values are compared, so a large negative value, including a -999 missing-data
        ' code, also widens the format.
        rMaxData = 0.0!
        'keep track of the maximum data value, used for determining format
        For j = LBound(varTSDataToDisplay, 1) To UBound(varTSDataToDisplay, 1)
            For iStrNum = LBound(varTSDataToDisplay, 2) To UBound(varTSDataToDisplay, 2)
                For iArraycnt = LBound(varTSDataToDisplay, 3) To UBound(varTSDataToDisplay, 3)
                    If Math.Abs(varTSDataToDisplay(j, iStrNum, iArraycnt)) > rMaxData Then
                        rMaxData = Math.Abs(varTSDataToDisplay(j, iStrNum, iArraycnt))
                    End If
                Next iArraycnt
            Next iStrNum
        Next j


        ' Each case keeps a formatted value within the 9-character column. For example, if the
        ' result is 4, "#####0.00" prints 1234.5 as 1234.50. Beyond 6, scientific notation is used
        ' instead. The two strings are identical in every case.
        Select Case PublicFunctions.digits_on_left(rMaxData)
            Case 0
                cFormatString = "####0.000"
                cFormatString2 = "####0.000"
            Case 1
                cFormatString = "####0.000"
                cFormatString2 = "####0.000"
            Case 2
                cFormatString = "####0.000"
                cFormatString2 = "####0.000"
            Case 3
                cFormatString = "####0.000"
                cFormatString2 = "####0.000"
            Case 4
                cFormatString = "#####0.00"
                cFormatString2 = "#####0.00"
            Case 5
                cFormatString = "######0.0"
                cFormatString2 = "######0.0"
            Case 6
                cFormatString = "#######0."
                cFormatString2 = "#######0."
            Case Else
                cFormatString = "0.000E+00"
                cFormatString2 = "0.000E+00"
        End Select

        ' Despite its name, nMonths counts years, the rows of the table. For example, 1990 to 1995
        ' gives 6. rAllDataSeries holds months in rows 1 to 12 and the annual statistic in row 13,
        ' with one column per year.
        nMonths = Val(VB6.GetItemString(EndYearList, EndYearList.SelectedIndex)) - Val(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) + 1
        ReDim rAllDataSeries(13, nMonths)
        For iStrNum = 1 To Dimensions.NumDataViewRecords
            ' Grid column 5 holds the units text. Its statistic name, for example "Total" for
            ' "af", is passed unchanged to rCalculateAnnualStatistic for every year of every
            ' series in this row.
            cStatString2 = cDetermineAnnualStatisticFromUnitString(DataViewOptionsFlexGrid.get_TextMatrix(iStrNum, 5))
            'determine which statistic to base output on depending on the data type
            If VB.Trim(VB.LCase(DataViewOptionsFlexGrid.get_TextMatrix(iStrNum, 5))) = "percent" Then
                'means time series data is of percent type
                rMissingDataCode = 0.0!
            Else
                rMissingDataCode = -999.0!
            End If
            ' A grid row can carry several series, and each one gets its own complete block.
            For iData = 1 To Me.NumStrToDisplay(iStrNum)


                PrintLine(iOutFileNum)
                PrintLine(iOutFileNum, "Time Series Identifier", TAB(25), "= " & VB.Trim(Me.cStrIDToDisplay(iStrNum, iData)))
                PrintLine(iOutFileNum, "Description", TAB(25), "= " & VB.Trim(Me.cStrNameToDisplay(iStrNum, iData)))
                PrintLine(iOutFileNum, "Data Source", TAB(25), "= " & DataViewOptionsFlexGrid.get_TextMatrix(iStrNum, 7))
                PrintLine(iOutFileNum, "Data Type", TAB(25), "= " & VB.Trim(Me.cFieldNameToDisplay(iStrNum, iData)))

                PrintLine(iOutFileNum, "Data Interval", TAB(25), "= " & "Month")
                'static statement displaying data units
                PrintLine(iOutFileNum, "Data Units", TAB(25), "= " & DataViewOptionsFlexGrid.get_TextMatrix(iStrNum, 5))
                PrintLine(iOutFileNum, "Period", TAB(25), "= " & VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex) & "-01" & " to " & VB6.GetItemString(EndYearList, EndYearList.SelectedIndex) & "-12")
                ' The available period comes from the first and last entries of BeginYearList, not
                ' from the current selections.
                PrintLine(iOutFileNum, "Orig./Avail. Period", TAB(25), "= " & VB6.GetItemString(BeginYearList, 0) & "-01" & " to " & VB6.GetItemString(BeginYearList, BeginYearList.Items.Count - 1) & "-12")
                PrintLine(iOutFileNum)
                PrintLine(iOutFileNum, "Comments:")
                PrintLine(iOutFileNum, "No comments available.")
                PrintLine(iOutFileNum)
                PrintLine(iOutFileNum, "Time Series Creation History:")
                PrintLine(iOutFileNum, "N/A")
                PrintLine(iOutFileNum)
                ' Print leaves the line open so the annual column heading follows on the same
                ' line, right-aligned in 9 characters. For example, "Total" gets 4 leading spaces.
                Print(iOutFileNum, "Year    Jan       Feb       Mar       Apr       May       Jun       Jul       Aug       Sep       Oct       Nov       Dec    ")

                PrintLine(iOutFileNum, Space(9 - Len(cStatString2)) & cStatString2)

                PrintLine(iOutFileNum, "---- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- ---------")
                ' cStatString is empty here, so the PrintLine after the year loop writes only a
                ' blank line.
                cStatString = ""
                ReDim rDataSeries(12)
                'Write the data month by month
                For iYear = 1 To nMonths
                    ' The second index of the display array runs through all months in sequence.
                    ' Year 3 gives an offset of 24, so its January to December are entries 25 to
                    ' 36.
                    iMonthNull = (iYear - 1) * 12
                    'Print year on far left
                    Print(iOutFileNum, VB6.Format(iYear + CDbl(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) - 1, "####") & " ")
                    For iMonth = 1 To 12
                        ' Each value is padded on the left to 9 characters plus one separating
                        ' space. This matches the "---------" segments of the divider lines.
                        Print(iOutFileNum, Space(9 - Len(VB6.Format(varTSDataToDisplay(iStrNum, iMonthNull + iMonth, iData), cFormatString))) & VB6.Format(varTSDataToDisplay(iStrNum, iMonthNull + iMonth, iData), cFormatString) & " ")
                        rDataSeries(iMonth) = varTSDataToDisplay(iStrNum, iMonthNull + iMonth, iData)
                        rAllDataSeries(iMonth, iYear) = varTSDataToDisplay(iStrNum, iMonthNull + iMonth, iData)
                    Next iMonth
                    ' The False flag is passed for the per-year statistic over the 12 monthly
                    ' values. Storing the result in row 13 lets the Min, Max and Mean rows
                    ' summarize the annual column as well.
                    rStatistic = rCalculateAnnualStatistic(cStatString2, rDataSeries, 12, False, rMissingDataCode)
                    rAllDataSeries(13, iYear) = rStatistic
                    PrintLine(iOutFileNum, Space(9 - Len(VB6.Format(rStatistic, cFormatString2))) & VB6.Format(rStatistic, cFormatString2))
                Next iYear

                'Calculate min, max, ave of data from the right.....

                ReDim rDataSeries(nMonths)

                PrintLine(iOutFileNum, cStatString)
                PrintLine(iOutFileNum, "---- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- ---------")
                ' "Min  " is five characters wide, the same as the year label plus its space, so
                ' the statistics line up under the month columns. Each of the 13 columns gathers
                ' that column's value from every year, and the True flag is passed instead of
                ' False.
                cStatString = "Min  "
                For iMonth = 1 To 13
                    For iYear = 1 To nMonths
                        rDataSeries(iYear) = rAllDataSeries(iMonth, iYear)
                    Next iYear
                    cStatName = "minimum"
                    rStatistic = rCalculateAnnualStatistic(cStatName, rDataSeries, nMonths, True, rMissingDataCode)
                    ' Statistic rows use cFormatString, which holds the same pattern as
                    ' cFormatString2, so the annual column formats the same way as the months.
                    cStatValue = VB6.Format(rStatistic, cFormatString)
                    cStatValue = Space(9 - Len(cStatValue)) & cStatValue & " "
                    cStatString = cStatString & cStatValue
                Next iMonth
                PrintLine(iOutFileNum, cStatString)
                PrintLine(iOutFileNum, "---- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- ---------")
                ' Same column-by-column pass as the Min row, asking for "maximum" over the nMonths
                ' yearly values in each of the 13 columns.
                cStatString = "Max  "
                For iMonth = 1 To 13
                    For iYear = 1 To nMonths
                        rDataSeries(iYear) = rAllDataSeries(iMonth, iYear)
                    Next iYear
                    cStatName = "maximum"
                    rStatistic = rCalculateAnnualStatistic(cStatName, rDataSeries, nMonths, True, rMissingDataCode)
                    cStatValue = VB6.Format(rStatistic, cFormatString)
                    cStatValue = Space(9 - Len(cStatValue)) & cStatValue & " "
                    cStatString = cStatString & cStatValue
                Next iMonth
                PrintLine(iOutFileNum, cStatString)
                PrintLine(iOutFileNum, "---- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- ---------")
                ' Same pass again with "mean". The same missing-data code is passed on, as for the
                ' annual values.
                cStatString = "Mean "
                For iMonth = 1 To 13
                    For iYear = 1 To nMonths
                        rDataSeries(iYear) = rAllDataSeries(iMonth, iYear)
                    Next iYear
                    cStatName = "mean"
                    rStatistic = rCalculateAnnualStatistic(cStatName, rDataSeries, nMonths, True, rMissingDataCode)
                    cStatValue = VB6.Format(rStatistic, cFormatString)
                    cStatValue = Space(9 - Len(cStatValue)) & cStatValue & " "
                    cStatString = cStatString & cStatValue
                Next iMonth
                PrintLine(iOutFileNum, cStatString)
                PrintLine(iOutFileNum, "---- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- --------- ---------")
                PrintLine(iOutFileNum)
                PrintLine(iOutFileNum)
                ' The notes footer is fixed text and ends each series block, so the next series
                ' starts after blank lines.
                PrintLine(iOutFileNum, "Notes:")
                PrintLine(iOutFileNum, TAB(3), "Calendar year.")
                PrintLine(iOutFileNum, TAB(3), "")
                PrintLine(iOutFileNum, TAB(3), "")
            Next iData
        Next iStrNum

        ' Clean up
        Finally
            FileClose(iOutFileNum)
        End Try

        ' The editor is opened only after FileClose, so the whole report has already been written
        ' to disk.
        misc.DisplayTextFileInEditor(cOutFileName)

    End Sub
    ''' <summary>
    ''' Matches the trimmed, lower-case units text against fixed spellings. Volume and depth units
    ''' such as "af", "gallons", "inches" and "mm" give "Total". Rates, areas, percentages and any
    ''' unrecognized text give "Average". The result feeds rCalculateAnnualStatistic and the annual
    ''' column heading.
    ''' </summary>
    Public Function cDetermineAnnualStatisticFromUnitString(ByRef cUnitString As String) As String
        '   This function returns the statistic to use for calculating 'annual/' statistics.
        '   Changed average to total in this function.  User can always go back and change annual statistic
        ' which generally will be set to average.
        Select Case VB.Trim(VB.LCase(cUnitString))
            ' Each spelling needs its own case because the match is exact apart from case and
            ' outer spaces. For example, "acre  feet" with two inner spaces falls through to
            ' "Average".
            Case "af"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "acft"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "acrefeet"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "acre feet"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "acre-feet"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "acrefoot"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "acre foot"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "acre-foot"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "gallons"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "gallon"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "cf"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "cubic feet"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "inch"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "inches"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "foot"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "feet"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "meter"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "meters"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "m"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "centimeter"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "centimeters"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "cm"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "millimeter"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "millimeters"
                cDetermineAnnualStatisticFromUnitString = "Total"
            Case "mm"
                cDetermineAnnualStatisticFromUnitString = "Total"
            ' Every case from here on returns the same value as Case Else, so an unrecognized unit
            ' gets "Average" too.
            Case "cfs"
                cDetermineAnnualStatisticFromUnitString = "Average"
            Case "second feet"
                cDetermineAnnualStatisticFromUnitString = "Average"
            Case "cubic feet per second"
                cDetermineAnnualStatisticFromUnitString = "Average"
            Case "sf"
                cDetermineAnnualStatisticFromUnitString = "Average"
            Case "gpm"
                cDetermineAnnualStatisticFromUnitString = "Average"
            Case "acres"
                cDetermineAnnualStatisticFromUnitString = "Average"
            Case "acre"
                cDetermineAnnualStatisticFromUnitString = "Average"
            Case "sq feet"
                cDetermineAnnualStatisticFromUnitString = "Average"
            Case "square feet"
                cDetermineAnnualStatisticFromUnitString = "Average"
            Case "%"
                cDetermineAnnualStatisticFromUnitString = "Average"
            Case "percent"
                cDetermineAnnualStatisticFromUnitString = "Average"
            Case "percentage"
                cDetermineAnnualStatisticFromUnitString = "Average"
            Case "fraction"
                cDetermineAnnualStatisticFromUnitString = "Average"
            Case Else
                cDetermineAnnualStatisticFromUnitString = "Average"
        End Select
    End Function
End Class
