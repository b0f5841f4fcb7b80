' Writes three fixed-width text files of station data by month, for minimum temperature,
' precipitation and wind, from daily rows held in StateCUTargetDataSet. Each routine writes a
' header first: the caller's comment record, then the notes stored in table_list for its daily
' table, then text records copied earlier. It then builds a station list from the rows dated
' January 1 of the first year. Next it loads every daily value into a station/year/month/day array
' pre-filled with -999. Finally it writes one line per year, month and station, holding 31 daily
' fields and a monthly summary field. The temperature and wind summaries are averages shown with
' one decimal, the precipitation summary is a plain sum shown with two decimals, and a single -999
' among the days counted for a month makes that month's summary -999.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO

Partial Module PublicFunctions


#Region "TMN file creation by copy/calculate copy file info and data"
    ''' <summary>
    ''' Creates a monthly min temperature file named myFileName with contents from 
    ''' myCommentRecord + contents of StateCUTargetDataSet
    ''' </summary>
    ''' <param name="myFileName"></param>
    ''' <param name="myCommentRecord"></param>
    ''' <remarks></remarks>
    Public Sub CreateTMNFileFromTargetDataset(myFileName As String, myCommentRecord As String)
        CompleteStateCUFileName(myFileName)
        ' The Using block disposes the writer even when a lookup or array index below throws, so
        ' the file handle is released on failure as well as after the explicit Close at the end.
        Using myStreamWriter As New StreamWriter(myFileName)
        ' The caller's comment record is always the first line of the file, ahead of the notes and
        ' copied records.
        myStreamWriter.WriteLine(myCommentRecord)

        'write comment records and copy records
        Dim TMNDataRows() As DataRow
        ' Notes for the daily temperature table come from the table_list rows whose name matches,
        ' each written as a comment line starting with '# '. If no row matches, no note lines are
        ' written.
        TMNDataRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_daily_tmn'")
        For i As Integer = 1 To TMNDataRows.Length
            myStreamWriter.WriteLine("# " + TMNDataRows(i - 1)("note").ToString())
        Next
        ' Records copied earlier into tmn_copied_records are written back verbatim, in table
        ' order, after the notes and before any data line.
        For Each myDataRow As DataRow In StateCUTargetDataSet.Tables("tmn_copied_records").Rows
            myStreamWriter.WriteLine(myDataRow("record_text"))
        Next

        'create data for tmn file
        Dim stations() As String 'station id
        Dim numstatns As Integer
        numstatns = 0
        ' Only stations with a row on January 1 of tmnminyr enter the list, in the order Select
        ' returns them. Rows for any other station are skipped later and never reach the file.
        For Each myDataRow As DataRow In StateCUTargetDataSet.Tables("stations_daily_tmn").Select("year = " + tmnminyr.ToString + " and month = 1 and day = 1") 'for each station
            Dim statnfound As Boolean = False
            ' Linear scan for an id that is already listed. While stations is still Nothing,
            ' numstatns is 0, so the loop body never runs and the array is not touched.
            For n As Integer = 0 To numstatns - 1 'add to station list if not already 
                If stations(n) = myDataRow("id") Then
                    statnfound = True
                End If
            Next n
            If Not statnfound Then
                ' Growing to numstatns + 1 leaves one spare slot past the last used index. Later
                ' loops rely on numstatns, not on the array length, for the count; e.g. after the
                ' first id the upper bound is 1, slot 0 is filled and numstatns is 1.
                ReDim Preserve stations(numstatns + 1)
                stations(numstatns) = myDataRow("id").ToString
                numstatns = numstatns + 1
            End If
        Next
        Dim MonthlyClearValuesArray(,,,) As Single
        ' The dimensions are station, year offset from tmnminyr, month 0-11 and day 0-30, so every
        ' month has 31 slots whatever its length; e.g. 2 stations over three years gives a 2 x 3 x
        ' 12 x 31 array.
        ReDim MonthlyClearValuesArray(numstatns - 1, tmnmaxyr - tmnminyr, 11, 30)
        ' Every slot starts at -999, the missing marker. Days without a row, including February
        ' 30-31 and the 31st of short months, therefore print and count as missing.
        For i1 As Int16 = 0 To numstatns - 1
            For i2 As Int16 = 0 To tmnmaxyr - tmnminyr
                For i3 As Int16 = 0 To 11
                    For I4 As Int16 = 0 To 30
                        MonthlyClearValuesArray(i1, i2, i3, I4) = -999
                    Next
                Next
            Next
        Next
        ' Each daily row is placed by column position: 0 is the id, 1 the year, 2 the month, 3 the
        ' day and 4 the value. A later row with the same station and date overwrites an earlier
        ' one.
        For Each myDataRow As DataRow In StateCUTargetDataSet.Tables("stations_daily_tmn").Rows
            Dim loc_num As Int16
            loc_num = -1
            ' The loop does not stop at a match, so loc_num ends as the last matching index.
            ' Because the ids are kept distinct, that is the only match.
            For locictr As Int16 = 0 To numstatns - 1
                If stations(locictr) = myDataRow(0).ToString Then
                    loc_num = locictr
                End If
            Next locictr

            Dim myyear, mymonth, myday As Int16
            ' Under Option Strict Off these assignments convert the row objects to Int16 at run
            ' time. A year outside tmnminyr..tmnmaxyr, or a month or day outside 1-12 or 1-31,
            ' gives an index outside the array and throws.
            myyear = myDataRow(1)
            mymonth = myDataRow(2)
            myday = myDataRow(3)
            ' Rows whose station did not enter the list keep loc_num at -1 and are dropped here.
            If loc_num >= 0 Then MonthlyClearValuesArray(loc_num, myyear - tmnminyr, mymonth - 1, myday - 1) = myDataRow(4)
        Next

        ' Output is ordered by year, then month, then station, so each station gets one line per
        ' month; e.g. 3 stations over 2 years produce 72 data lines.
        For year_index As Int16 = 0 To tmnmaxyr - tmnminyr
            Dim year_value As Int16
            year_value = tmnminyr + year_index
            For month_index As Int16 = 0 To 11
                Dim month_value As Int16
                month_value = month_index + 1
                For id_index As Int16 = 0 To numstatns - 1
                    'get monthly average value
                    Dim event_begin_day As Int16
                    Dim event_end_day As Int16
                    Dim outline As String
                    outline = ""

                    ' Fixed-width prefix of 21 characters: the year right-aligned in 4, two
                    ' spaces, the month right-aligned in 2, one space, then the station id cut or
                    ' padded to 12; e.g. 1995, month 3, id 'ABC' gives '1995   3 ABC' followed by
                    ' 9 spaces.
                    outline = Space(4 - Len(year_value.ToString())) + year_value.ToString() + Space(2) + Space(2 - Len(month_value.ToString())) + month_value.ToString() + Space(1) + VB.Left(stations(id_index), 12) + Space(12 - Len(VB.Left(stations(id_index), 12)))
                    Dim output_value As Single
                    output_value = 0
                    Dim consider_missing As Boolean
                    consider_missing = False
                    Dim num_recs As Int16
                    num_recs = 0
                    ' Days 1-28 exist in every month, so they are always printed and always
                    ' counted toward the summary.
                    For data_day As Int16 = 0 To 27
                        ' Each day is an 8-character right-aligned field. '####.0' rounds to one
                        ' decimal and drops a leading zero, so 12.34 prints as '    12.3', 0.5 as
                        ' '      .5' and a missing day as '  -999.0'.
                        outline = outline + Space(8 - Len(MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0"))) + MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0")
                        ' Once any counted day is -999, the running value is set to -999 and the
                        ' inner check keeps it there, so one missing day makes the whole month's
                        ' summary missing.
                        If MonthlyClearValuesArray(id_index, year_index, month_index, data_day) = -999 Then
                            output_value = -999
                        Else
                            If output_value = -999 Then
                                'leave output_value = missing
                            Else
                                output_value = output_value + MonthlyClearValuesArray(id_index, year_index, month_index, data_day)
                                num_recs = num_recs + 1
                            End If
                        End If

                    Next data_day
                    ' Every line gets 31 day fields. How many of days 29-31 join the summary
                    ' depends only on the month number, not on the year.
                    Select Case month_value
                        ' February prints days 29-31 without counting them, so its summary always
                        ' uses days 1-28 and a leap-day value never affects it.
                        Case 2
                            For data_day As Int16 = 28 To 30
                                outline = outline + Space(8 - Len(MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0"))) + MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0")
                            Next data_day
                        ' For 30-day months, days 29 and 30 are counted. The 31st slot is printed
                        ' after the loop but not counted, so a value stored there shows in the
                        ' file without changing the average.
                        Case 4, 6, 9, 11
                            For data_day As Int16 = 28 To 29
                                outline = outline + Space(8 - Len(MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0"))) + MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0")
                                If MonthlyClearValuesArray(id_index, year_index, month_index, data_day) = -999 Then
                                    output_value = -999
                                Else
                                    If output_value = -999 Then
                                        'leave it -999
                                    Else
                                        output_value = output_value + MonthlyClearValuesArray(id_index, year_index, month_index, data_day)
                                        num_recs = num_recs + 1
                                    End If
                                End If
                            Next data_day
                            outline = outline + Space(8 - Len(MonthlyClearValuesArray(id_index, year_index, month_index, 30).ToString("####.0"))) + MonthlyClearValuesArray(id_index, year_index, month_index, 30).ToString("####.0")
                        ' The remaining months count all 31 days; e.g. a January with every day at
                        ' 10.0 sums to 310.0 over 31 records and averages 10.0.
                        Case Else
                            For data_day As Int16 = 28 To 30
                                outline = outline + Space(8 - Len(MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0"))) + MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0")
                                If MonthlyClearValuesArray(id_index, year_index, month_index, data_day) = -999 Then
                                    output_value = -999
                                Else
                                    If output_value = -999 Then
                                        'leave it -999
                                    Else
                                        output_value = output_value + MonthlyClearValuesArray(id_index, year_index, month_index, data_day)
                                        num_recs = num_recs + 1
                                    End If
                                End If
                            Next data_day
                    End Select
                    ' The sum is divided only when no counted day was missing. num_recs then
                    ' equals the days counted (28, 30 or 31), so 28 February values summing to
                    ' 140.0 give 5.0.
                    If output_value = -999 Then
                        'leave it -999
                    Else
                        output_value = output_value / num_recs
                    End If
                    ' The summary field is 10 characters wide, two more than a day field, so a
                    ' missing month prints as '    -999.0'.
                    outline = outline + Space(10 - Len(output_value.ToString("####.0"))) + output_value.ToString("####.0")
                    myStreamWriter.WriteLine(outline)
                Next

            Next
        Next
        myStreamWriter.Close()
        End Using
    End Sub
#End Region
#Region "PDY file creation by copy/calculate copy file info and data"
    ''' <summary>
    ''' Creates a monthly precip file named myFileName with contents from 
    ''' myCommentRecord + contents of StateCUTargetDataSet
    ''' </summary>
    ''' <param name="myFileName"></param>
    ''' <param name="myCommentRecord"></param>
    ''' <remarks></remarks>
    Public Sub CreatePDYFileFromTargetDataset(myFileName As String, myCommentRecord As String)
        CompleteStateCUFileName(myFileName)
        Using myStreamWriter As New StreamWriter(myFileName)
        ' Header order matches the temperature file: the caller's record, then the '# ' notes for
        ' stations_daily_pdy, then the copied pdy records.
        myStreamWriter.WriteLine(myCommentRecord)

        'write comment records and copy records
        Dim PDYDataRows() As DataRow
        PDYDataRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_daily_pdy'")
        For i As Integer = 1 To PDYDataRows.Length
            myStreamWriter.WriteLine("# " + PDYDataRows(i - 1)("note").ToString())
        Next
        For Each myDataRow As DataRow In StateCUTargetDataSet.Tables("pdy_copied_records").Rows
            myStreamWriter.WriteLine(myDataRow("record_text"))
        Next

        'create data for pdy file
        '   first find each id
        Dim stations() As String 'station id
        Dim numstatns As Integer
        numstatns = 0
        ' The station list again comes only from rows dated January 1 of pdyminyr, so a station
        ' with no such row is left out of the file.
        For Each myDataRow As DataRow In StateCUTargetDataSet.Tables("stations_daily_pdy").Select("year = " + pdyminyr.ToString + " and month = 1 and day = 1") 'for each station
            Dim statnfound As Boolean = False
            For n As Integer = 0 To numstatns - 1 'add to station list if not already 
                If stations(n) = myDataRow("id") Then
                    statnfound = True
                End If
            Next n
            If Not statnfound Then
                ReDim Preserve stations(numstatns + 1)
                stations(numstatns) = myDataRow("id").ToString
                numstatns = numstatns + 1
            End If
        Next
        '   then create storage location for the data
        Dim MonthlyClearValuesArray(,,,) As Single
        ' The array shape and the -999 prefill follow the temperature routine, with the year
        ' dimension spanning pdyminyr through pdymaxyr.
        ReDim MonthlyClearValuesArray(numstatns - 1, pdymaxyr - pdyminyr, 11, 30)
        For i1 As Int16 = 0 To numstatns - 1
            For i2 As Int16 = 0 To pdymaxyr - pdyminyr
                For i3 As Int16 = 0 To 11
                    For I4 As Int16 = 0 To 30
                        MonthlyClearValuesArray(i1, i2, i3, I4) = -999
                    Next
                Next
            Next
        Next
        '   then fill storage location with the DataRows from dataset
        For Each myDataRow As DataRow In StateCUTargetDataSet.Tables("stations_daily_pdy").Rows
            ' The columns are read by position as in the other daily tables: id, year, month, day,
            ' value. A row outside the pdy year range throws when it is indexed.
            Dim loc_num As Int16
            loc_num = -1
            For locictr As Int16 = 0 To numstatns - 1
                If stations(locictr) = myDataRow(0).ToString Then
                    loc_num = locictr
                End If
            Next locictr

            Dim myyear, mymonth, myday As Int16
            myyear = myDataRow(1)
            mymonth = myDataRow(2)
            myday = myDataRow(3)
            ' Values land at day index day - 1, so day 1 is slot 0 and day 31 is slot 30. A
            ' repeated station and date keeps the last row read.
            If loc_num >= 0 Then MonthlyClearValuesArray(loc_num, myyear - pdyminyr, mymonth - 1, myday - 1) = myDataRow(4)
        Next

        '   then write out to file
        For year_index As Int16 = 0 To pdymaxyr - pdyminyr
            Dim year_value As Int16
            year_value = pdyminyr + year_index
            For month_index As Int16 = 0 To 11
                Dim month_value As Int16
                month_value = month_index + 1
                For id_index As Int16 = 0 To numstatns - 1
                    'get monthly total value
                    Dim event_begin_day As Int16
                    Dim event_end_day As Int16
                    Dim outline As String
                    outline = ""

                    ' The line prefix uses the same 21-character year, month and station layout as
                    ' the other two files.
                    outline = Space(4 - Len(year_value.ToString())) + year_value.ToString() + Space(2) + Space(2 - Len(month_value.ToString())) + month_value.ToString() + Space(1) + VB.Left(stations(id_index), 12) + Space(12 - Len(VB.Left(stations(id_index), 12)))
                    Dim output_value As Single
                    output_value = 0
                    Dim consider_missing As Boolean
                    consider_missing = False
                    Dim numrecs As Int16
                    numrecs = 0
                    ' Daily fields use '####.00', so 1.234 prints as '    1.23', zero as '
                    ' .00' and a missing day as ' -999.00'.
                    For data_day As Int16 = 0 To 27
                        outline = outline + Space(8 - Len(MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.00"))) + MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.00")
                        ' The same missing rule applies as in the temperature file: the first -999
                        ' among the counted days fixes the monthly value at -999.
                        If MonthlyClearValuesArray(id_index, year_index, month_index, data_day) = -999 Then
                            output_value = -999
                        Else
                            If output_value = -999 Then
                                'leave output_value = missing
                            Else
                                output_value = output_value + MonthlyClearValuesArray(id_index, year_index, month_index, data_day)
                                numrecs = numrecs + 1
                            End If
                        End If

                    Next data_day
                    Select Case month_value
                        Case 2
                            ' February's days 29-31 are printed but excluded from the total, so a
                            ' stored leap-day amount does not reach the summary.
                            For data_day As Int16 = 28 To 30
                                outline = outline + Space(8 - Len(MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.00"))) + MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.00")
                            Next data_day
                        Case 4, 6, 9, 11
                            ' For 30-day months, days 29 and 30 join the total and the 31st is
                            ' only printed.
                            For data_day As Int16 = 28 To 29
                                outline = outline + Space(8 - Len(MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.00"))) + MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.00")
                                If MonthlyClearValuesArray(id_index, year_index, month_index, data_day) = -999 Then
                                    output_value = -999
                                Else
                                    If output_value = -999 Then
                                        'leave it -999
                                    Else
                                        output_value = output_value + MonthlyClearValuesArray(id_index, year_index, month_index, data_day)
                                        numrecs = numrecs + 1
                                    End If
                                End If
                            Next data_day
                            outline = outline + Space(8 - Len(MonthlyClearValuesArray(id_index, year_index, month_index, 30).ToString("####.00"))) + MonthlyClearValuesArray(id_index, year_index, month_index, 30).ToString("####.00")
                        Case Else
                            ' Other months add all 31 days; e.g. a March with 0.10 on each day
                            ' totals 3.10.
                            For data_day As Int16 = 28 To 30
                                outline = outline + Space(8 - Len(MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.00"))) + MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.00")
                                If MonthlyClearValuesArray(id_index, year_index, month_index, data_day) = -999 Then
                                    output_value = -999
                                Else
                                    If output_value = -999 Then
                                        'leave it -999
                                    Else
                                        output_value = output_value + MonthlyClearValuesArray(id_index, year_index, month_index, data_day)
                                        numrecs = numrecs + 1
                                    End If
                                End If
                            Next data_day
                    End Select
                    ' Unlike the temperature and wind routines, nothing is divided here, so the
                    ' summary field holds the plain sum of the counted days, or -999.
                    If output_value = -999 Then
                        'leave it -999
                    Else
                    End If
                    ' The total gets a 10-character field with two decimals; e.g. 3.1 prints as '
                    ' 3.10' and a missing month as '   -999.00'.
                    outline = outline + Space(10 - Len(output_value.ToString("####.00"))) + output_value.ToString("####.00")
                    myStreamWriter.WriteLine(outline)
                Next

            Next
        Next
        myStreamWriter.Close()
        End Using
    End Sub
#End Region
#Region "WND file creation by copy/calculate copy file info and data"
    ''' <summary>
    ''' Creates a monthly wind file named myFileName with contents from 
    ''' myCommentRecord + contents of StateCUTargetDataSet
    ''' </summary>
    ''' <param name="myFileName"></param>
    ''' <param name="myCommentRecord"></param>
    ''' <remarks></remarks>
    Public Sub CreateWNDFileFromTargetDataset(myFileName As String, myCommentRecord As String)
        CompleteStateCUFileName(myFileName)
        Using myStreamWriter As New StreamWriter(myFileName)
        myStreamWriter.WriteLine(myCommentRecord)

        'write comment records and copy records
        Dim WNDDataRows() As DataRow
        ' The notes for stations_daily_wnd and the wnd copied records form the header, after the
        ' caller's comment record.
        WNDDataRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_daily_wnd'")
        For i As Integer = 1 To WNDDataRows.Length
            myStreamWriter.WriteLine("# " + WNDDataRows(i - 1)("note").ToString())
        Next
        For Each myDataRow As DataRow In StateCUTargetDataSet.Tables("wnd_copied_records").Rows
            myStreamWriter.WriteLine(myDataRow("record_text"))
        Next

        'create data for wnd file
        Dim stations() As String 'station id
        Dim numstatns As Integer
        numstatns = 0
        ' Stations come only from rows dated January 1 of wndminyr, in the order Select returns
        ' them. Duplicate ids on that date are listed once.
        For Each myDataRow As DataRow In StateCUTargetDataSet.Tables("stations_daily_wnd").Select("year = " + wndminyr.ToString + " and month = 1 and day = 1") 'for each station
            Dim statnfound As Boolean = False
            For n As Integer = 0 To numstatns - 1 'add to station list if not already 
                If stations(n) = myDataRow("id") Then
                    statnfound = True
                End If
            Next n
            If Not statnfound Then
                ReDim Preserve stations(numstatns + 1)
                stations(numstatns) = myDataRow("id").ToString
                numstatns = numstatns + 1
            End If
        Next
        Dim MonthlyClearValuesArray(,,,) As Single
        ' Same station/year/month/day layout as the other files, sized by wndminyr and wndmaxyr
        ' and pre-filled with -999.
        ReDim MonthlyClearValuesArray(numstatns - 1, wndmaxyr - wndminyr, 11, 30)
        For i1 As Int16 = 0 To numstatns - 1
            For i2 As Int16 = 0 To wndmaxyr - wndminyr
                For i3 As Int16 = 0 To 11
                    For I4 As Int16 = 0 To 30
                        MonthlyClearValuesArray(i1, i2, i3, I4) = -999
                    Next
                Next
            Next
        Next
        ' Rows are placed by column position. A station not in the list is skipped, and a date
        ' outside the wind year range throws.
        For Each myDataRow As DataRow In StateCUTargetDataSet.Tables("stations_daily_wnd").Rows
            Dim loc_num As Int16
            loc_num = -1
            For locictr As Int16 = 0 To numstatns - 1
                If stations(locictr) = myDataRow(0).ToString Then
                    loc_num = locictr
                End If
            Next locictr

            Dim myyear, mymonth, myday As Int16
            myyear = myDataRow(1)
            mymonth = myDataRow(2)
            myday = myDataRow(3)
            If loc_num >= 0 Then MonthlyClearValuesArray(loc_num, myyear - wndminyr, mymonth - 1, myday - 1) = myDataRow(4)
        Next

        For year_index As Int16 = 0 To wndmaxyr - wndminyr
            Dim year_value As Int16
            year_value = wndminyr + year_index
            For month_index As Int16 = 0 To 11
                Dim month_value As Int16
                month_value = month_index + 1
                For id_index As Int16 = 0 To numstatns - 1
                    'get monthly average value
                    Dim event_begin_day As Int16
                    Dim event_end_day As Int16
                    Dim outline As String
                    outline = ""

                    ' The prefix matches the other files: a 4-character year, a 2-character month
                    ' and a 12-character station id, 21 characters in all.
                    outline = Space(4 - Len(year_value.ToString())) + year_value.ToString() + Space(2) + Space(2 - Len(month_value.ToString())) + month_value.ToString() + Space(1) + VB.Left(stations(id_index), 12) + Space(12 - Len(VB.Left(stations(id_index), 12)))
                    Dim output_value As Single
                    output_value = 0
                    Dim consider_missing As Boolean
                    consider_missing = False
                    Dim num_recs As Int16
                    num_recs = 0
                    ' Wind days are formatted with one decimal like temperature; e.g. 7.0 prints
                    ' as '     7.0', and every line carries 31 such fields.
                    For data_day As Int16 = 0 To 27
                        outline = outline + Space(8 - Len(MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0"))) + MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0")
                        ' A missing counted day forces the summary to -999 and keeps it there for
                        ' the rest of the month.
                        If MonthlyClearValuesArray(id_index, year_index, month_index, data_day) = -999 Then
                            output_value = -999
                        Else
                            If output_value = -999 Then
                                'leave output_value = missing
                            Else
                                output_value = output_value + MonthlyClearValuesArray(id_index, year_index, month_index, data_day)
                                num_recs = num_recs + 1
                            End If
                        End If

                    Next data_day
                    Select Case month_value
                        ' February's days 29-31 are printed but never averaged.
                        Case 2
                            For data_day As Int16 = 28 To 30
                                outline = outline + Space(8 - Len(MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0"))) + MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0")
                            Next data_day
                        ' For 30-day months, days 29 and 30 are averaged and the 31st slot is only
                        ' printed below.
                        Case 4, 6, 9, 11
                            For data_day As Int16 = 28 To 29
                                outline = outline + Space(8 - Len(MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0"))) + MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0")
                                If MonthlyClearValuesArray(id_index, year_index, month_index, data_day) = -999 Then
                                    output_value = -999
                                Else
                                    If output_value = -999 Then
                                        'leave it -999
                                    Else
                                        output_value = output_value + MonthlyClearValuesArray(id_index, year_index, month_index, data_day)
                                        num_recs = num_recs + 1
                                    End If
                                End If
                            Next data_day
                            outline = outline + Space(8 - Len(MonthlyClearValuesArray(id_index, year_index, month_index, 30).ToString("####.0"))) + MonthlyClearValuesArray(id_index, year_index, month_index, 30).ToString("####.0")
                        Case Else
                            ' Months with 31 days average every slot; e.g. 31 values of 2.0 sum to
                            ' 62.0 and average 2.0.
                            For data_day As Int16 = 28 To 30
                                outline = outline + Space(8 - Len(MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0"))) + MonthlyClearValuesArray(id_index, year_index, month_index, data_day).ToString("####.0")
                                If MonthlyClearValuesArray(id_index, year_index, month_index, data_day) = -999 Then
                                    output_value = -999
                                Else
                                    If output_value = -999 Then
                                        'leave it -999
                                    Else
                                        output_value = output_value + MonthlyClearValuesArray(id_index, year_index, month_index, data_day)
                                        num_recs = num_recs + 1
                                    End If
                                End If
                            Next data_day
                    End Select
                    ' The wind summary is an average over the counted days; e.g. 30 June values
                    ' summing to 90.0 give 3.0, while any missing counted day leaves -999.
                    If output_value = -999 Then
                        'leave it -999
                    Else
                        output_value = output_value / num_recs
                    End If
                    outline = outline + Space(10 - Len(output_value.ToString("####.0"))) + output_value.ToString("####.0")
                    myStreamWriter.WriteLine(outline)
                Next

            Next
        Next
        myStreamWriter.Close()
        End Using
    End Sub
#End Region
End Module
