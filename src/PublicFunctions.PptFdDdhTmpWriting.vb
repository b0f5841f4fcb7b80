' Writes fixed-width text files of yearly rows, one line per year and station. Precipitation and
' frost-date files are built from rows already held in StateCUTargetDataSet. Monthly diversion and
' mean-temperature files are built by logging in to HydroBase web services through a StateCU
' proxy, storing the fetched records as new rows in StateCUTargetDataSet, and then formatting
' those rows. Every data line starts with a 4-character year and a 12-character id, followed by
' right-aligned value columns. The value -999 is written through unchanged, and any -999 month
' turns that line's total or average into -999.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Data.Common
Imports System.Reflection
Imports statecui.us.co.state.zalmenex.www

Partial Module PublicFunctions

    ' Data for this code

    ''' <summary>
    ''' Create a PPT data file from the internal data structures.
    ''' </summary>
    ''' <param name="myFileName">PPT file to write.</param>
    ''' <param name="myCommentRecord"></param>
    Public Sub CreatePPTFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)
        ' Open the files

        CompleteStateCUFileName(myFileName)

        ' The writer is created before the Try, so the Finally closes it even when a lookup
        ' further down throws.
        Dim fo_file As StreamWriter
        fo_file = New StreamWriter(myFileName)
        Try

        ' Holds the distinct station ids for the current year and is refilled from index 0 for
        ' each year. Only the first datasetyearcount entries are ever read.
        Dim stationIds() As String

        fo_file.WriteLine(myCommentRecord)

        Dim fo_irr_data As DataRow
        Dim noteRows As DataRow()
        ' Every table_list row named stations_precip adds one note line. The resulting output
        ' order is: caller's comment record, notes, copied records, then generated data lines.
        noteRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_precip'")
        For i As Integer = 1 To noteRows.Length
            fo_file.WriteLine("# " & noteRows(i - 1)("note").ToString) 'The note is a comment, needs to be in a record that has the correct field
        Next

        ' Copied records are written verbatim, in table order, ahead of any generated data line.
        For Each fo_irr_data In StateCUTargetDataSet.Tables("ppt_copied_records").Rows
            fo_file.WriteLine(fo_irr_data.Item("record_text"))
        Next

        ' create precip data variables
        Dim year As Short
        ' Years run inclusively from pptminyr to pptmaxyr. A year with no stations_precip rows
        ' writes no line.
        For year = pptminyr To pptmaxyr
            Dim datasetyearcount As Integer = 0

            Dim datasetyearrows() As DataRow
            datasetyearrows = StateCUTargetDataSet.Tables("stations_precip").Select("year = " & Format$(year))

            ' Each station id is kept once per year, in the order its first row appears. Later
            ' rows with the same id, such as the station's other months, are skipped by the linear
            ' scan below.
            For Each datasetyearrow As DataRow In datasetyearrows
                Dim duplicate As Boolean = False

                ' The scan continues after a match. Because Option Strict Off is set, the id
                ' column is compared late-bound against the stored string.
                For h As Integer = 0 To datasetyearcount - 1
                    If stationIds(h) = datasetyearrow.Item("id") Then
                        duplicate = True
                    End If
                Next

                If Not duplicate Then
                    ' stationIds is reused across years while datasetyearcount restarts at 0, so each
                    ' year overwrites the earlier ids from the start. The upper bound of count + 1
                    ' always leaves room for the next id.
                    ReDim Preserve stationIds(datasetyearcount + 1)
                    stationIds(datasetyearcount) = datasetyearrow.Item("id").ToString
                    datasetyearcount = datasetyearcount + 1
                End If
            Next

            ' Writes one output line per distinct station for this year, in first-appearance
            ' order.
            For i4 As Integer = 0 To datasetyearcount - 1
                Dim FldData(12) As Single
                Dim Fld1 As Single = 0
                Dim Fld2 As Single

                Dim measurement_dataset() As DataRow

                Dim Value_Present As Boolean = False
                Dim header_string As String

                'get stations_precip row values for each column
                Fld2 = 0
                Dim month As Short
                For month = 1 To 12
                    'find month record in data set
                    measurement_dataset = StateCUTargetDataSet.Tables("stations_precip").Select("year = " & Format$(year) & " and " & "month = " & Format$(month) & " and " & "id = '" & stationIds(i4) & "'")
                    FldData(month - 1) = measurement_dataset(0)("precip")
                    ' The running sum becomes -999 at the first -999 month and stays -999. For
                    ' example, 1.0, -999, 2.0 gives -999, while 1.0, 2.0 and ten zeros give 3.0.
                    If FldData(month - 1) = -999 Or Fld2 = -999 Then
                        Fld2 = -999
                    Else
                        Fld2 = Fld2 + FldData(month - 1)
                    End If
                Next month

                If Fld2 = -999 Then
                    Fld1 = Fld2
                Else
                    Fld1 = Fld2
                End If

                header_string = ""
                ' The year is right-aligned in 4 characters and followed by one space. For
                ' example, 950 becomes " 950 " and 1950 becomes "1950 ".
                header_string = Space(4 - Len(VB.Format(year, "###0"))) & Format(year, "###0") & Space(1)

                ' The id is cut to 12 characters and padded on the right to exactly 12, so the
                ' month columns start at a fixed position.
                header_string = header_string & Left(stationIds(i4), 12) & Space(12 - Len(Left(stationIds(i4), 12)))
                For month = 1 To 12
                    ' Each month is right-aligned in 8 characters with two decimals. For example,
                    ' 1.5 gives "1.50" after four spaces, and -999 prints as -999.00.
                    header_string = header_string & Space(8 - Len(FldData(month - 1).ToString("#0.00"))) & FldData(month - 1).ToString("#0.00")
                Next
                ' The total takes a 10-character field, so a line is 4+1+12+12*8+10 = 123
                ' characters when every value fits.
                header_string = header_string & Space(10 - Len(Fld1.ToString("#0.00"))) & Fld1.ToString("#0.00")
                fo_file.WriteLine(header_string)
            Next

        Next
        Finally
            fo_file.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Create a FD data file from the internal target data structures.
    ''' </summary>
    ''' <param name="myFileName">FD file to write.</param>
    ''' <param name="myCommentRecord"></param>
    Public Sub CreateFDFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)
        ' Open the files

        CompleteStateCUFileName(myFileName)

        Dim fo_file As StreamWriter
        fo_file = New StreamWriter(myFileName)
        Try

        Dim stationIds() As String

        fo_file.WriteLine(myCommentRecord)

        Dim fo_irr_data As DataRow
        Dim noteRows As DataRow()
        ' Notes for stations_frostdate are written the same way as the precipitation notes,
        ' followed by fd_copied_records verbatim.
        noteRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_frostdate'")
        For i As Integer = 1 To noteRows.Length
            fo_file.WriteLine("# " & noteRows(i - 1)("note").ToString) 'The note is a comment, needs to be in a record that has the correct field
        Next

        For Each fo_irr_data In StateCUTargetDataSet.Tables("fd_copied_records").Rows
            fo_file.WriteLine(fo_irr_data.Item("record_text"))
        Next

        ' create Frostdate data variables
        Dim year As Short
        ' Years run inclusively from fdminyr to fdmaxyr, and station ids are gathered per year as
        ' in the precipitation writer.
        For year = fdminyr To fdmaxyr
            Dim datasetyearcount As Integer = 0

            Dim datasetyearrows() As DataRow
            datasetyearrows = StateCUTargetDataSet.Tables("stations_frostdate").Select("year = " & Format$(year))

            For Each datasetyearrow As DataRow In datasetyearrows
                Dim duplicate As Boolean = False

                For h As Integer = 0 To datasetyearcount - 1
                    If stationIds(h) = datasetyearrow.Item("id") Then
                        duplicate = True
                    End If
                Next

                If Not duplicate Then
                    ' The upper bound datasetyearcount + 1 keeps one spare slot, so the next id
                    ' always has room. Ids left from an earlier year past the current count are
                    ' never read.
                    ReDim Preserve stationIds(datasetyearcount + 1)
                    stationIds(datasetyearcount) = datasetyearrow.Item("id").ToString
                    datasetyearcount = datasetyearcount + 1
                End If
            Next

            For i4 As Integer = 0 To datasetyearcount - 1
                Dim measurement_dataset() As DataRow

                'get stations_Frostdate row values for each column
                measurement_dataset = StateCUTargetDataSet.Tables("stations_frostdate").Select("year = " & Format$(year) & " and id = '" & stationIds(i4) & "'")
                Dim month As Integer = 0
                Dim day As Integer = 0

                Dim l28 As String = ""
                Dim l32 As String = ""
                Dim f28 As String = ""
                Dim f32 As String = ""

                month = measurement_dataset(0)("l28m")
                day = measurement_dataset(0)("l28d")
                ' A date is written as MM/DD; for example, month 5 and day 3 give 05/03. If either
                ' part is -999, the whole date becomes -999.0.
                If month = -999 Or day = -999 Then
                    l28 = "-999.0"
                Else
                    l28 = month.ToString("00") & "/" & day.ToString("00")
                End If

                month = measurement_dataset(0)("l32m")
                day = measurement_dataset(0)("l32d")
                If month = -999 Or day = -999 Then
                    l32 = "-999.0"
                Else
                    l32 = month.ToString("00") & "/" & day.ToString("00")
                End If

                ' The fall dates are read f32 before f28, but the columns are written in the order
                ' l28, l32, f32, f28.
                month = measurement_dataset(0)("f32m")
                day = measurement_dataset(0)("f32d")
                If month = -999 Or day = -999 Then
                    f32 = "-999.0"
                Else
                    f32 = month.ToString("00") & "/" & day.ToString("00")
                End If

                month = measurement_dataset(0)("f28m")
                day = measurement_dataset(0)("f28d")
                If month = -999 Or day = -999 Then
                    f28 = "-999.0"
                Else
                    f28 = month.ToString("00") & "/" & day.ToString("00")
                End If

                Dim header_string As String = ""
                ' Uses the same year and id layout as the precipitation lines, followed by four
                ' dates, each right-aligned in 8 characters, such as "   05/03".
                header_string = Space(4 - Len(VB.Format(year, "###0"))) & Format(year, "###0") & Space(1)

                header_string = header_string & Left(stationIds(i4), 12) & Space(12 - Len(Left(stationIds(i4), 12)))
                header_string = header_string & Space(8 - Len(l28)) & l28
                header_string = header_string & Space(8 - Len(l32)) & l32
                header_string = header_string & Space(8 - Len(f32)) & f32
                header_string = header_string & Space(8 - Len(f28)) & f28
                fo_file.WriteLine(header_string)
            Next

        Next
        Finally
            fo_file.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Create a Monthly Diversion History file from HydroBase web services and write to disk.
    ''' </summary>
    ''' <param name="myFileName">Name of file to write.</param>
    Public Sub CreateDDHFileFromHydroBase(ByVal myFileName As String)

        Dim wdid As String
        Dim StructureList As DataTable
        Dim newstructureList As DataRow

        Dim myouts As StructureDiversionsTS()
        Dim myStateCU As StateCU
        Dim mylogin As Login
        Dim myhbauthenticationheader As HbAuthenticationHeader

        myStateCU = New StateCU
        mylogin = New Login
        myhbauthenticationheader = New HbAuthenticationHeader

        ' StateCuLogin must run before any data request. Its user number and session id go into
        ' the header assigned to myStateCU, which the later requests on that proxy carry.
        mylogin = myStateCU.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)

        myhbauthenticationheader.UserNum = mylogin.userNum
        myhbauthenticationheader.SessionID = mylogin.sessionId.ToString
        myStateCU.HbAuthenticationHeaderValue = myhbauthenticationheader

        ' Only the first structures row is used. Every generated row and every output line carries
        ' this one wdid.
        wdid = StateCUTargetDataSet.Tables("structures").Rows(0).Item("wdid")

        'get dimensions (number of divisions, begin year, end year, etc)
        Dim select_row_array() As DataRow
        Dim select_row_array1() As DataRow
        Dim select_row_array2() As DataRow

        ' Each option is looked up by name and only the first match is read. So begin_year,
        ' end_year and use_data_source_diversion_data must each have a row.
        select_row_array1 = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'begin_year'")
        select_row_array2 = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'end_year'")
        select_row_array = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'use_data_source_diversion_data'")
        ' The year bounds are stored into Dimensions, so the array sizing and output loops below
        ' use the same range.
        Dimensions.ddhmaxyr = select_row_array2(0).Item("value_int16")
        Dimensions.ddhminyr = select_row_array1(0).Item("value_int16")

        Dim it As Short
        Dim it2 As Short
        Dim matchingRows() As DataRow
        Dim diversion_val As Single

        ' With web data enabled, each month starts at -999 and is replaced by fetched amounts.
        ' With it disabled, no request is made and every month stays 0.
        If select_row_array(0).Item("value_boolean") Then
            diversion_val = -999
        Else
            diversion_val = 0
        End If

        ' One row per month for every year in range is added before fetching. Fetched amounts for
        ' a year or month outside the range find no row and are dropped.
        For it = ddhminyr To ddhmaxyr
            For it2 = 1 To 12
                newstructureList = StateCUTargetDataSet.Tables("structures_diversions").NewRow
                newstructureList.Item("wdid") = wdid
                newstructureList.Item("year") = it
                newstructureList.Item("month") = it2
                newstructureList.Item("diversion") = diversion_val
                StateCUTargetDataSet.Tables("structures_diversions").Rows.Add(newstructureList)
            Next
        Next

        If select_row_array(0).Item("value_boolean") Then
            'if structures_diversion_list dataset is populated, then assume it is good
            If StateCUDataSet.Tables("wizard_structure_diversion_list").Rows.Count > 0 Then
                StructureList = StateCUDataSet.Tables("wizard_structure_diversion_list")
                For i As Integer = 0 To StructureList.Rows.Count - 1
                    If StructureList.Rows(i).Item("select_div") Then
                        myouts = myStateCU.GetStructureMeasTypeDiversions(CType(StructureList.Rows(i).Item("measurementNum"), Integer), CType(StructureList.Rows(i).Item("measurementType"), String))
                        For i2 As Integer = 0 To myouts.Length - 1
                            it = CType(myouts(i2).calYear, Short)
                            it2 = CType(myouts(i2).calMonth, Short)
                            ' Rows are matched by year and month only, and only the first match is
                            ' updated.
                            matchingRows = StateCUTargetDataSet.Tables("structures_diversions").Select("year = " & it & " AND " & "month = " & it2)
                            If matchingRows.Length > 0 Then
                                ' The first amount for a month replaces -999, and later amounts
                                ' add to it. So several selected measurement types sum; for
                                ' example, -999 then 10 then 5 gives 15.
                                If matchingRows(0).Item("diversion") = -999 Then
                                    matchingRows(0).Item("diversion") = myouts(i2).amount
                                Else
                                    matchingRows(0).Item("diversion") += myouts(i2).amount
                                End If
                            End If
                        Next
                    End If
                Next
                StructureList = Nothing
            Else
                myouts = myStateCU.GetStructureDiversions(wdid)
                For i2 As Integer = 0 To myouts.Length - 1
                    it = CType(myouts(i2).calYear, Short)
                    it2 = CType(myouts(i2).calMonth, Short)
                    matchingRows = StateCUTargetDataSet.Tables("structures_diversions").Select("year = " & it & " AND " & "month = " & it2)
                    If matchingRows.Length > 0 Then
                        ' In this branch, an amount overwrites the month's value instead of adding
                        ' to it.
                        matchingRows(0).Item("diversion") = myouts(i2).amount
                    End If
                Next
            End If
        Else
        End If

        Dim myarray As Single(,,)
        ' The array has one slot in the first dimension, one per year in the second and one per
        ' month in the third. For example, 1950 to 1952 gives bounds (0, 2, 11). Every cell starts
        ' at -999.
        ReDim myarray(0, Dimensions.ddhmaxyr - Dimensions.ddhminyr, 11)

        For it4 As Short = 0 To 0
            For it0 As Short = 0 To Dimensions.ddhmaxyr - Dimensions.ddhminyr
                For it5 As Short = 0 To 11
                    myarray(it4, it0, it5) = -999
                Next
            Next
        Next

        Dim it3 As Short
        For Each newstructureList In StateCUTargetDataSet.Tables("structures_diversions").Rows
            it3 = 0
            ' Columns are read by position, so year must be column 1, month column 2 and diversion
            ' column 3 of structures_diversions. For example, year 1951 with ddhminyr 1950 and
            ' month 3 lands in cell (0, 1, 2).
            it = newstructureList(1) - Dimensions.ddhminyr
            it2 = newstructureList(2) - 1
            myarray(it3, it, it2) = newstructureList(3)
        Next

        Dim a1max As Single

        ' a1max becomes the largest absolute value among cells that are not -999. It stays 0 when
        ' every cell is -999.
        a1max = 0
        For it4 As Short = 0 To 0
            For it0 As Short = 0 To Dimensions.ddhmaxyr - Dimensions.ddhminyr
                For it5 As Short = 0 To 11
                    If myarray(it4, it0, it5) = -999 Then
                    Else
                        If Abs(myarray(it4, it0, it5)) > a1max Then
                            a1max = Abs(myarray(it4, it0, it5))
                        End If
                    End If
                Next
            Next
        Next

        Dim temp_string1 As String = "0.##"
        Dim temp_string2 As String = "0.##"

        ' The result of digits_on_left for a1max picks the formats. Decimals shrink as the case
        ' number grows, exponent notation is used past case 6, and the total format has two more
        ' leading digit places than the month format. For example, case 4 prints 1234.5 as
        ' 1234.50.
        Select Case digits_on_left(a1max)
            Case 0
                temp_string1 = "##0.000"

                temp_string2 = "####0.000"
            Case 1
                temp_string1 = "##0.000"

                temp_string2 = "####0.000"
            Case 2
                temp_string1 = "##0.000"

                temp_string2 = "####0.000"
            Case 3
                temp_string1 = "##0.000"

                temp_string2 = "####0.000"
            Case 4
                temp_string1 = "###0.00"

                temp_string2 = "#####0.00"
            Case 5
                temp_string1 = "####0.0"

                temp_string2 = "######0.0"
            Case 6
                temp_string1 = "#####0."

                temp_string2 = "#######0."
            Case Else
                temp_string1 = "0.0E+00"

                temp_string2 = "0.00E+00"
        End Select


        Dim fo_file As StreamWriter
        fo_file = New StreamWriter(myFileName)

        ' Writes header comment lines, two column rulers, and a period line running from January
        ' of ddhminyr to December of ddhmaxyr, tagged ACFT and CYR.
        fo_file.WriteLine("#HeaderRevision 0")
        fo_file.WriteLine("#")
        fo_file.WriteLine("# File generated by...")
        With My.Application.Info
            fo_file.WriteLine("# program:   " & .ProductName & " " & .Version.ToString)
        End With
        fo_file.WriteLine("# user:      " & My.User.Name)
        fo_file.WriteLine("# date:      " & Now)
        fo_file.WriteLine("# host:      " & My.Computer.Name)
        fo_file.WriteLine("# directory: " & myFileName)
        fo_file.WriteLine("# command:   User interaction with HydroBase web services")

        fo_file.WriteLine("#")
        fo_file.WriteLine("#>EndHeader")
        fo_file.WriteLine("#>")
        fo_file.WriteLine("#> Yr ID            Jan     Feb     Mar     Apr     May     Jun     Jul     Aug     Sep     Oct     Nov     Dec     Total")
        fo_file.WriteLine("#>-e-b----------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb--------e")
        fo_file.WriteLine("    1/" & Format$(ddhminyr, "####") & "  -     12/" & Format$(ddhmaxyr, "####") & " ACFT  CYR")

        ' Writes one line per year for the single structure. The it4 loop always runs once because
        ' the first dimension has one slot.
        For it0 As Short = 0 To Dimensions.ddhmaxyr - Dimensions.ddhminyr
            it = CType(Dimensions.ddhminyr + it0, Short)
            For it4 As Short = 0 To 0
                Dim string1 As String = ""
                string1 = it.ToString("0000") + Space(1) + Left(wdid, 12) + Space(12 - Left(wdid, 12).Length)
                Dim singleTotal As Single = 0
                For it5 As Short = 0 To 11
                    ' A -999 cell is written with the default ToString, giving -999. All other
                    ' values use the month format chosen above.
                    If myarray(it4, it0, it5) = -999 Then
                        string1 += Space(8 - myarray(it4, it0, it5).ToString.Length) & myarray(it4, it0, it5).ToString
                    Else
                        string1 += Space(8 - myarray(it4, it0, it5).ToString(temp_string1).Length) & myarray(it4, it0, it5).ToString(temp_string1)
                    End If
                    ' The total becomes -999 at the first -999 month and stays -999; for example,
                    ' 10, -999, 5 gives -999. Otherwise it is the plain sum of all twelve months.
                    If myarray(it4, it0, it5) = -999 Then
                        singleTotal = -999
                    Else
                        If singleTotal = -999 Then
                        Else
                            singleTotal += myarray(it4, it0, it5)
                        End If
                    End If
                Next
                If singleTotal = -999 Then
                    ' A -999 total keeps the default text -999. Any other total uses the total
                    ' format, right-aligned in 10 characters.
                    string1 += Space(10 - singleTotal.ToString.Length) & singleTotal.ToString
                Else
                    string1 += Space(10 - singleTotal.ToString(temp_string2).Length) & singleTotal.ToString(temp_string2)
                End If
                fo_file.WriteLine(string1)
            Next
        Next


        fo_file.Close()

    End Sub

    ''' <summary>
    ''' Create a Monthly Average Temperature file from the HydroBase web services and write to disk.
    ''' </summary>
    ''' <param name="myFileName">Name of file to write.</param>
    Public Sub CreateTMPFileFromHydroBase(ByVal myFileName As String)
        Dim mydatarow As DataRow
        Dim myStateCU As StateCU
        Dim mylogin As Login
        Dim myhbauthenticationheader As HbAuthenticationHeader

        myStateCU = New StateCU
        mylogin = New Login
        myhbauthenticationheader = New HbAuthenticationHeader

        ' Uses the same login order as the diversion writer: the session header must be set on
        ' myStateCU before the station and temperature requests.
        mylogin = myStateCU.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)

        myhbauthenticationheader.UserNum = mylogin.userNum
        myhbauthenticationheader.SessionID = mylogin.sessionId.ToString
        myStateCU.HbAuthenticationHeaderValue = myhbauthenticationheader

        Dim climatestation As ClimateStation()
        Dim mytemperature As MonthlyTemp()
        Dim it As Short
        Dim it2 As Short
        Dim matchingRowsAtStation() As DataRow
        Dim select_row_array1() As DataRow
        Dim select_row_array2() As DataRow
        Dim curdatarow As DataRow
        Dim fo_file As StreamWriter
        Dim header1 As String

        select_row_array1 = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'begin_year'")
        select_row_array2 = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'end_year'")

        For Each mydatarow In StateCUTargetDataSet.Tables("climate_stations").Rows

            ' Only the first station returned for the id is used. Its meanTempId selects the
            ' temperature series for the begin_year to end_year range.
            climatestation = myStateCU.GetStation_ID(mydatarow.Item("id"))
            mytemperature = myStateCU.GetStationTemp(climatestation(0).meanTempId, select_row_array1(0).Item("value_int16"), select_row_array2(0).Item("value_int16"))

            ' Each station gets a -999 row for every month in range before fetched values are
            ' overlaid, so every month looked up later has a row.
            For it = select_row_array1(0).Item("value_int16") To select_row_array2(0).Item("value_int16")
                For it2 = 1 To 12
                    curdatarow = StateCUTargetDataSet.Tables("stations_meantemp").NewRow
                    curdatarow.Item("id") = mydatarow.Item("id")
                    curdatarow.Item("year") = it
                    curdatarow.Item("month") = it2
                    curdatarow.Item("meantemp") = -999
                    StateCUTargetDataSet.Tables("stations_meantemp").Rows.Add(curdatarow)
                Next
            Next

            For i2 As Integer = 0 To mytemperature.Length - 1
                it = CType(mytemperature(i2).calYear, Short)
                it2 = CType(mytemperature(i2).calMonth, Short)
                ' Matching uses station id, year and month. Records outside the range have no row
                ' and are ignored.
                matchingRowsAtStation = StateCUTargetDataSet.Tables("stations_meantemp").Select("id = '" & mydatarow.Item("id") & "' AND year = " & it & " AND " & "month = " & it2)
                If matchingRowsAtStation.Length > 0 Then
                    matchingRowsAtStation(0).Item("meantemp") = mytemperature(i2).meanTemp
                End If
            Next
        Next


        fo_file = New StreamWriter(myFileName)

        fo_file.WriteLine("#HeaderRevision 0")
        fo_file.WriteLine("#")
        fo_file.WriteLine("# File generated by...")
        With My.Application.Info
            fo_file.WriteLine("# program:   " & .ProductName & " " & .Version.ToString)
        End With
        fo_file.WriteLine("# user:      " & My.User.Name)
        fo_file.WriteLine("# date:      " & Now)
        fo_file.WriteLine("# host:      " & My.Computer.Name)
        fo_file.WriteLine("# directory: " & myFileName)
        fo_file.WriteLine("# command:   User interaction with HydroBase web services")
        fo_file.WriteLine("#")
        fo_file.WriteLine("#>EndHeader")
        fo_file.WriteLine("#>")
        fo_file.WriteLine("#> Yr ID            Jan     Feb     Mar     Apr     May     Jun     Jul     Aug     Sep     Oct     Nov     Dec     Average")
        fo_file.WriteLine("#>-e-b----------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb------eb--------e")
        fo_file.WriteLine("    1/" & Format$(select_row_array1(0).Item("value_int16"), "####") & "  -     12/" & Format$(select_row_array2(0).Item("value_int16"), "####") & "    F  CYR")

        ' Output is ordered by year first, then by station within each year, in climate_stations
        ' row order.
        For it = select_row_array1(0).Item("value_int16") To select_row_array2(0).Item("value_int16")
            For Each mydatarow In StateCUTargetDataSet.Tables("climate_stations").Rows
                header1 = Format$(it, "####")
                header1 = header1 + " "
                header1 = header1 + Left(mydatarow("id"), 12)
                header1 = header1 + Space(12 - Len(Left(mydatarow("id"), 12)))
                Dim annual_value As Single = 0
                For it2 = 1 To 12
                    matchingRowsAtStation = StateCUTargetDataSet.Tables("stations_meantemp").Select("id = '" & mydatarow("id") & "' AND year = " & it & " AND " & "month = " & it2)

                    ' Each monthly value is right-aligned in 8 characters with format ###0.00, so
                    ' -999 prints as -999.00.
                    header1 = header1 + Space(8 - Len(Format$(matchingRowsAtStation(0).Item("meantemp"), "###0.00")))
                    header1 = header1 + Format$(matchingRowsAtStation(0).Item("meantemp"), "###0.00")
                    ' Any -999 month turns annual_value into -999 for the rest of the line.
                    If matchingRowsAtStation(0).Item("meantemp") <> -999 And annual_value <> -999 Then
                        annual_value += matchingRowsAtStation(0).Item("meantemp")
                    Else
                        annual_value = -999
                    End If
                Next
                ' Only a year with no -999 month is averaged over 12; for example, twelve months
                ' of 50 sum to 600 and give 50.00. A -999 result prints as -999.00 in the
                ' 10-character column.
                If annual_value <> -999 Then
                    annual_value = annual_value / 12
                End If
                header1 = header1 + Space(10 - Len(Format$(annual_value, "###0.00")))
                header1 = header1 + Format$(annual_value, "###0.00")
                fo_file.WriteLine(header1)
            Next
        Next

        fo_file.Close()

    End Sub

End Module
