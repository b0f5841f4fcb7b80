Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Class frmWBSum_New
    Inherits System.Windows.Forms.Form

    'The following variables contain the data to be displayed.


    ''' <summary>
    ''' Computes one annual figure from rArray(1) to rArray(iArraySize); element 0 is never read. A
    ''' month counts as missing only when it exactly equals rMissingDataValue. With bMissingDataFlag
    ''' True, missing months are skipped. With it False, a single missing month makes the whole
    ''' result rMissingDataValue. Example: 10, 20 and -999 with missing value -999 average to 15
    ''' when the flag is True and return -999 when it is False.
    ''' </summary>
    Public Function rCalculateAnnualStatistic(ByRef cAnnualStatistic As String, ByRef rArray() As Single, ByRef iArraySize As Short, ByRef bMissingDataFlag As Boolean, ByRef rMissingDataValue As Single) As Single
        'Calculate the annual statistic specified using the array provided.

        Dim iMonth As Short
        Dim iDataCnt As Short
        Dim rTemp As Single
        Dim bValidDataFlag As Boolean

        ' Matching ignores case and surrounding blanks, so " AVG " selects the average.
        Select Case VB.Trim(VB.LCase(cAnnualStatistic))
            Case "average", "avg", "mean"
                iDataCnt = 0
                rTemp = 0.0#
                bValidDataFlag = True
                For iMonth = 1 To iArraySize
                    If bMissingDataFlag Then
                        'Missing data are treated as an indicator of defined but missing data which
                        'should be skipped in the computations of statistics.  Only valid data are
                        'used in these computations.
                        If rArray(iMonth) = rMissingDataValue Then
                            'Do nothing.
                        Else
                            iDataCnt = iDataCnt + 1
                            rTemp = rTemp + rArray(iMonth)
                        End If
                    Else
                        'Missing data are treated as not existing.  The computation of
                        'statistics is not allowed to continue until at least one month of
                        'valid data is available.
                        If rArray(iMonth) = rMissingDataValue Then
                            'The computation of statistics is not allowed to continue
                            'until at least one month of valid data is available.
                            bValidDataFlag = False
                        Else
                            iDataCnt = iDataCnt + 1
                            rTemp = rTemp + rArray(iMonth)
                        End If
                    End If
                Next iMonth
                ' A year with no valid months (iDataCnt = 0) also returns the missing value, so
                ' the division below never divides by zero.
                If bValidDataFlag Then
                    If iDataCnt > 0 Then
                        rCalculateAnnualStatistic = rTemp / iDataCnt
                    Else
                        'No valid data are available for calculating annual statistics.
                        rCalculateAnnualStatistic = rMissingDataValue
                    End If
                Else
                    'No valid data are available for calculating annual statistics.
                    rCalculateAnnualStatistic = rMissingDataValue
                End If
            Case "total", "tot", "sum"
                iDataCnt = 0
                rTemp = 0.0#
                bValidDataFlag = True
                For iMonth = 1 To iArraySize
                    If bMissingDataFlag Then
                        'Missing data are treated as an indicator of defined but missing data which
                        'should be skipped in the computations of statistics.  Only valid data are
                        'used in these computations.
                        If rArray(iMonth) = rMissingDataValue Then
                            'Do nothing.
                        Else
                            iDataCnt = iDataCnt + 1
                            rTemp = rTemp + rArray(iMonth)
                        End If
                    Else
                        'Missing data are treated as not existing.  The computation of
                        'statistics is not allowed to continue until at least one month of
                        'valid data is available.
                        If rArray(iMonth) = rMissingDataValue Then
                            'The computation of statistics is not allowed to continue
                            'until at least one month of valid data is available.
                            bValidDataFlag = False
                        Else
                            iDataCnt = iDataCnt + 1
                            rTemp = rTemp + rArray(iMonth)
                        End If
                    End If
                Next iMonth
                If bValidDataFlag Then
                    If iDataCnt > 0 Then
                        rCalculateAnnualStatistic = rTemp
                    Else
                        'No valid data are available for calculating annual statistics.
                        rCalculateAnnualStatistic = rMissingDataValue
                    End If
                Else
                    'No valid data are available for calculating annual statistics.
                    rCalculateAnnualStatistic = rMissingDataValue
                End If
            Case "minimum", "min"
                iDataCnt = 0
                ' The start value sits above any expected month value, so the first valid month
                ' replaces it. The iDataCnt check keeps this sentinel from ever being returned.
                rTemp = 9.999E+21
                bValidDataFlag = True
                For iMonth = 1 To iArraySize
                    If bMissingDataFlag Then
                        'Missing data are treated as an indicator of defined but missing data which
                        'should be skipped in the computations of statistics.  Only valid data are
                        'used in these computations.
                        If rArray(iMonth) = rMissingDataValue Then
                            'Do nothing.
                        Else
                            iDataCnt = iDataCnt + 1
                            If rArray(iMonth) < rTemp Then
                                rTemp = rArray(iMonth)
                            End If
                        End If
                    Else
                        'Missing data are treated as not existing.  The computation of
                        'statistics is not allowed to continue until at least one month of
                        'valid data is available.
                        If rArray(iMonth) = rMissingDataValue Then
                            'The computation of statistics is not allowed to continue
                            'until at least one month of valid data is available.
                            bValidDataFlag = False
                        Else
                            iDataCnt = iDataCnt + 1
                            If rArray(iMonth) < rTemp Then
                                rTemp = rArray(iMonth)
                            End If
                        End If
                    End If
                Next iMonth
                If bValidDataFlag Then
                    If iDataCnt > 0 Then
                        rCalculateAnnualStatistic = rTemp
                    Else
                        'No valid data are available for calculating annual statistics.
                        rCalculateAnnualStatistic = rMissingDataValue
                    End If
                Else
                    'No valid data are available for calculating annual statistics.
                    rCalculateAnnualStatistic = rMissingDataValue
                End If
            Case "maximum", "max"
                ' The start value sits below any expected month value, so the first valid month
                ' replaces it. The iDataCnt check keeps this sentinel from being returned.
                rTemp = -9.999E+21
                iDataCnt = 0
                bValidDataFlag = True
                For iMonth = 1 To iArraySize
                    If bMissingDataFlag Then
                        'Missing data are treated as an indicator of defined but missing data which
                        'should be skipped in the computations of statistics.  Only valid data are
                        'used in these computations.
                        If rArray(iMonth) = rMissingDataValue Then
                            'Do nothing.
                        Else
                            iDataCnt = iDataCnt + 1
                            If rArray(iMonth) > rTemp Then
                                rTemp = rArray(iMonth)
                            End If
                        End If
                    Else
                        'Missing data are treated as not existing.  The computation of
                        'statistics is not allowed to continue until at least one month of
                        'valid data is available.
                        If rArray(iMonth) = rMissingDataValue Then
                            'The computation of statistics is not allowed to continue
                            'until at least one month of valid data is available.
                            bValidDataFlag = False
                        Else
                            iDataCnt = iDataCnt + 1
                            If rArray(iMonth) > rTemp Then
                                rTemp = rArray(iMonth)
                            End If
                        End If
                    End If
                Next iMonth
                If bValidDataFlag Then
                    If iDataCnt > 0 Then
                        rCalculateAnnualStatistic = rTemp
                    Else
                        'No valid data are available for calculating annual statistics.
                        rCalculateAnnualStatistic = rMissingDataValue
                    End If
                Else
                    'No valid data are available for calculating annual statistics.
                    rCalculateAnnualStatistic = rMissingDataValue
                End If
            Case "count"
                iDataCnt = 0
                bValidDataFlag = True
                For iMonth = 1 To iArraySize
                    If bMissingDataFlag Then
                        'Missing data are treated as an indicator of defined but missing data which
                        'should be skipped in the computations of statistics.  Only valid data are
                        'used in these computations.
                        If rArray(iMonth) = rMissingDataValue Then
                            'Do nothing.
                        Else
                            iDataCnt = iDataCnt + 1
                        End If
                    Else
                        'Missing data are treated as not existing.  The computation of
                        'statistics is not allowed to continue until at least one month of
                        'valid data is available.
                        If rArray(iMonth) = rMissingDataValue Then
                            'The computation of statistics is not allowed to continue
                            'until at least one month of valid data is available.
                            bValidDataFlag = False
                        Else
                            iDataCnt = iDataCnt + 1
                        End If
                    End If
                Next iMonth
                If bValidDataFlag Then
                    If iDataCnt > 0 Then
                        ' When bMissingDataFlag is False, a year that reaches here always has
                        ' every month valid, so the count equals iArraySize.
                        rCalculateAnnualStatistic = iDataCnt
                    Else
                        'No valid data are available for calculating annual statistics.
                        rCalculateAnnualStatistic = rMissingDataValue
                    End If
                Else
                    'No valid data are available for calculating annual statistics.
                    rCalculateAnnualStatistic = rMissingDataValue
                End If
            ' Callers cannot tell an unrecognized statistic apart from a year with no valid data.
            Case Else
                'If the annual statistic specified is unrecognized, then return a missing
                'data value.
                rCalculateAnnualStatistic = rMissingDataValue
        End Select

    End Function

    ''' <summary>
    ''' Writes the displayed series in StateMod report layout. Each line holds a 4-character year, a
    ''' space, a 12-character ID, twelve 8-character month fields and a 10-character annual field.
    ''' </summary>
    Sub WriteOutputArrayToSTMReportFile()
        'This subroutine writes a StateMod time series report file.

        Dim cNumMonthFormat As String
        Dim cNumAnnualFormat As String
        Dim logFileId As Short
        Dim rTemp As Single
        Dim rAnnualStatValue As Single
        Dim rMissingDataValue As Single
        Dim cAnnualStat As String
        Dim iTimeStep As Integer
        Dim iStringCtr As Short
        Dim iTimeStepCtr As Integer
        Dim iYearCtr As Short
        Dim iYearCtr2 As Integer
        Dim rDataArray(12) As Single
        Dim iRowCtr As Integer
        Dim iNumTimeSteps As Integer

        ' The following is the "On Error Goto Label" statement.  Whenever an error
        ' occured the program control will be passed to the line with the Label and
        ' associated error routine will be executed.
        On Error GoTo wb_cancel_save

        CommonDialog2Save.OverwritePrompt = True
        CommonDialog2Open.Filter = "All Files (*.*)|*.*|StateMod Time Series Files (*.stm)|*.stm"
        CommonDialog2Save.Filter = "All Files (*.*)|*.*|StateMod Time Series Files (*.stm)|*.stm"
        CommonDialog2Open.FileName = ""
        CommonDialog2Save.FileName = ""
        CommonDialog2Open.FilterIndex = 2
        CommonDialog2Save.FilterIndex = 2
        CommonDialog2Open.Title = "Create StateMod Time Series Output File"
        CommonDialog2Save.Title = "Create StateMod Time Series Output File"
        'Display the dialog box and get the name of the file to save.
        'Check to see if the user selected a file for output.  If they clicked
        '"Cancel" then do not generate the report.
        If CommonDialog2Save.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' From here on the chosen path is read from CommonDialog2Open.FileName, so both dialogs
        ' must carry the same name.
        CommonDialog2Open.FileName = CommonDialog2Save.FileName

        'If a file is selected then write the output file otherwise do nothing.
        If My.Computer.FileSystem.FileExists(CommonDialog2Open.FileName) Then
            ' OverwritePrompt has already asked the user to confirm, so the existing file is
            ' removed before it is rewritten.
            My.Computer.FileSystem.DeleteFile(CommonDialog2Open.FileName)
        End If

        'Find out the largest value of the data array to be output so the number of digits
        'can be estimated.

        rTemp = 0.0#
        ' The largest absolute value over every series, month and time step picks the number
        ' format below.
        For iTimeStepCtr = LBound(varTSDataToDisplay, 1) To UBound(varTSDataToDisplay, 1)
            For iYearCtr2 = LBound(varTSDataToDisplay, 2) To UBound(varTSDataToDisplay, 2)
                For iTimeStep = LBound(varTSDataToDisplay, 3) To UBound(varTSDataToDisplay, 3)
                    If Math.Abs(varTSDataToDisplay(iTimeStepCtr, iYearCtr2, iTimeStep)) > rTemp Then
                        rTemp = Math.Abs(varTSDataToDisplay(iTimeStepCtr, iYearCtr2, iTimeStep))
                    End If
                Next iTimeStep
            Next iYearCtr2
        Next iTimeStepCtr

        ' Decimals drop as the leading digits grow so that month values stay near the 8-character
        ' column and annual values near the 10-character column. Past six digits the values switch
        ' to exponent notation.
        Select Case PublicFunctions.digits_on_left(rTemp)
            Case 0
                cNumMonthFormat = "###0.00"
                cNumAnnualFormat = "#####0.00"
            Case 1
                cNumMonthFormat = "###0.00"
                cNumAnnualFormat = "#####0.00"
            Case 2
                cNumMonthFormat = "###0.00"
                cNumAnnualFormat = "#####0.00"
            Case 3
                cNumMonthFormat = "###0.00"
                cNumAnnualFormat = "#####0.00"
            Case 4
                cNumMonthFormat = "###0.00"
                cNumAnnualFormat = "#####0.00"
            Case 5
                cNumMonthFormat = "####0.0"
                cNumAnnualFormat = "######0.0"
            Case 6
                cNumMonthFormat = "#####0."
                cNumAnnualFormat = "#######0."
            Case Else
                cNumMonthFormat = "0.0E+00"
                cNumAnnualFormat = "0.00E+00"
        End Select

        ' Only the units in row 1, column 5 choose the statistic and missing value used for every
        ' record in the file.
        cAnnualStat = cDetermineAnnualStatisticFromUnitString(DataViewOptionsFlexGrid.get_TextMatrix(1, 5))

        ' For percent units, zero is the missing value. Because the annual call passes False, any
        ' month equal to 0 makes that year's annual value 0.
        If VB.Trim(VB.LCase((DataViewOptionsFlexGrid.get_TextMatrix(1, 5)))) = "percent" Then
            rMissingDataValue = 0.0#
        Else
            rMissingDataValue = -999.0#
        End If

        'Now get a file identifier for the output file.
        logFileId = CShort(FreeFile())
        FileOpen(logFileId, CommonDialog2Open.FileName, OpenMode.Output)
        'Print the header on the time series report.
        PrintLine(logFileId, "#HeaderRevision 0")
        PrintLine(logFileId, "#")
        PrintLine(logFileId, "# File generated by...")
        ' The version is written as major.minor.revision; the build number is left out.
        PrintLine(logFileId, "# program:   " & My.Application.Info.Title & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision)
        ' The user name is read through the Excel application object.
        PrintLine(logFileId, "# user:      " & ExcelGlobal_definst.Application.UserName)
        PrintLine(logFileId, "# date/time: " & Now())
        PrintLine(logFileId, "# host:      ")
        PrintLine(logFileId, "# directory: " & My.Application.Info.DirectoryPath)
        PrintLine(logFileId, "# command:   statecui")
        PrintLine(logFileId, "#-----------------------------------------------------------------------")
        PrintLine(logFileId, "#")
        PrintLine(logFileId, "# StateCUI report options used to generate output:")
        PrintLine(logFileId, "#")
        ' Columns 2, 4 and 7 of each option row are echoed in print zones separated by commas.
        For iStringCtr = 1 To Dimensions.NumDataViewRecords
            'Echo user selection options to report file so the user won't ever forget what
            'they put into this report file.
            PrintLine(logFileId, "# " & DataViewOptionsFlexGrid.get_TextMatrix(iStringCtr, 2), DataViewOptionsFlexGrid.get_TextMatrix(iStringCtr, 4), DataViewOptionsFlexGrid.get_TextMatrix(iStringCtr, 7))
        Next iStringCtr
        PrintLine(logFileId, "# Period", TAB(25), "= " & VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex) & "-01" & " to " & VB6.GetItemString(EndYearList, EndYearList.SelectedIndex) & "-12")
        PrintLine(logFileId, "#")
        PrintLine(logFileId, "# End Header")
        PrintLine(logFileId, "#")
        Print(logFileId, "#> Yr ID            " & "Jan     " & "Feb     " & "Mar     " & "Apr     " & "May     " & "Jun     " & "Jul     " & "Aug     " & "Sep     " & "Oct     " & "Nov     " & "Dec  ")
        PrintLine(logFileId, Space(10 - Len(cAnnualStat)) & cAnnualStat)
        ' The spacing of this marker line must match the field widths written in the data rows
        ' below.
        PrintLine(logFileId, "#>-e-b----------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb--------e")
        ' The units are trimmed and cut to their first four characters, then right-aligned in
        ' five.
        PrintLine(logFileId, "    1/" & VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex) & "  -     12/" & VB6.GetItemString(EndYearList, EndYearList.SelectedIndex) & Space(5 - Len(VB.Left(VB.Trim(DataViewOptionsFlexGrid.get_TextMatrix(1, 5)), 4))) & VB.Left(VB.Trim(DataViewOptionsFlexGrid.get_TextMatrix(1, 5)), 4) & "  CYR")


        For iYearCtr = CShort(VB.Val(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex))) To CShort(VB.Val(VB6.GetItemString(EndYearList, EndYearList.SelectedIndex)))
            ' Converts the year into a month offset in the second dimension of varTSDataToDisplay.
            ' Example: with a begin year of 1950, year 1952 gives 24, so months 25 to 36 are read.
            iRowCtr = (iYearCtr - CDbl(VB.Val(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)))) * 12

            For iStringCtr = 1 To Dimensions.NumDataViewRecords
                ' NumStrToDisplay holds the number of time series for each data view record and
                ' bounds the third index.
                iNumTimeSteps = NumStrToDisplay(iStringCtr)
                For iTimeStepCtr = 1 To iNumTimeSteps
                    ' The ID is trimmed, cut to 12 characters and padded to 12 so the month
                    ' columns line up.
                    Print(logFileId, VB6.Format(iYearCtr, "####") & " " & VB.Left(VB.Trim(cStrIDToDisplay(iStringCtr, iTimeStepCtr)), 12) & Space(12 - Len(VB.Left(VB.Trim(cStrIDToDisplay(iStringCtr, iTimeStepCtr)), 12))))
                    For iYearCtr2 = 1 To 12
                        Print(logFileId, Space(8 - Len(VB6.Format(varTSDataToDisplay(iStringCtr, iRowCtr + iYearCtr2, iTimeStepCtr), cNumMonthFormat))) & VB6.Format(varTSDataToDisplay(iStringCtr, iRowCtr + iYearCtr2, iTimeStepCtr), cNumMonthFormat))
                        ' Fills rDataArray(1) to rDataArray(12), matching the 1-based loop in
                        ' rCalculateAnnualStatistic.
                        rDataArray(iYearCtr2) = CSng(varTSDataToDisplay(iStringCtr, iRowCtr + iYearCtr2, iTimeStepCtr))
                    Next
                    ' Passing False means any missing month makes the annual value the missing
                    ' value instead of skipping that month.
                    rAnnualStatValue = rCalculateAnnualStatistic(cAnnualStat, rDataArray, 12, False, rMissingDataValue)
                    PrintLine(logFileId, Space(10 - Len(VB6.Format(rAnnualStatValue, cNumAnnualFormat))) & VB6.Format(rAnnualStatValue, cNumAnnualFormat))
                Next iTimeStepCtr
            Next iStringCtr

        Next iYearCtr

        FileClose(logFileId)
        ' The file is closed before it is shown, so the editor opens the complete output.
        Call DisplayTextFileInEditor(CommonDialog2Open.FileName)
        Exit Sub
' Any error raised after On Error jumps here.
wb_cancel_save:
        If logFileId > 0 Then FileClose(logFileId)
        MsgBox("Unable to write the report file: " & Err.Description, MsgBoxStyle.Exclamation)
        Exit Sub
    End Sub
End Class
