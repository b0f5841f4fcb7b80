' Writes three daily fixed-width text files and one monthly one from tables in
' StateCUTargetDataSet. Each writer first emits the caller's comment record, then a '# ' line for
' each table_list note on its source table, then the stored lines of its copied-records table, and
' only then the data lines. The three daily writers share one pattern. They gather the ids present
' on 1 January of the first year and load every row into an id-by-year-by-month-by-day array
' prefilled with -999. They then print one line per year, month and id, with 31 day fields and a
' monthly summary field. The dataset and the year bounds, such as vapminyr and vapmaxyr, must be
' set before a writer runs, because they size the arrays and drive every loop.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Data.OleDb
Imports System.Data
Imports Microsoft.Office.Interop

Partial Module PublicFunctions

    ''' <summary>
    ''' Writes one line per year, month and station, holding that month's 31 daily values and their
    ''' mean, with -999 marking missing data.
    ''' </summary>
    Public Sub CreateVAPFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        CompleteStateCUFileName(myFileName)
        Dim i As Integer
        ' The Using block disposes the writer even if a lookup, conversion or index below throws.
        ' A StreamWriter opened on a path replaces any existing file there.
        Using sw As New StreamWriter(myFileName)
        Dim myStationName() As String

        sw.WriteLine(myCommentRecord)

        ' Each table_list row named stations_daily_vap adds one '# ' note line. With no such rows,
        ' no note lines are written.
        Dim table_list_Datarow() As DataRow = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_daily_vap'")

        For i = 1 To table_list_Datarow.Length
            sw.WriteLine("# " & table_list_Datarow(i - 1)("note").ToString)
        Next

        Dim d As DataRow
        ' These lines are written as stored, after the notes and before any data line.
        For Each d In StateCUTargetDataSet.Tables("vap_copied_records").Rows
            sw.WriteLine(d("record_text"))
        Next

        Dim MyCount As Integer
        MyCount = 0

        Dim drow As DataRow

        ' Only stations with a row for 1 January of vapminyr enter the station list, in the order
        ' Select returns them. A station whose data starts later is never printed, and the fill
        ' loop below drops its rows.
        Dim drows() As DataRow = StateCUTargetDataSet.Tables("stations_daily_vap").Select("year = " & vapminyr.ToString & " and month = 1 and day = 1")

        For Each drow In drows
            Dim mycheck As Boolean
            mycheck = False

            ' A linear scan keeps the list free of duplicates, so each station gets exactly one
            ' slot in the value array.
            For j As Integer = 0 To MyCount - 1
                If myStationName(j) = drow("id") Then
                    mycheck = True
                End If
            Next

            If mycheck = False Then
                ' Growing to MyCount + 1 leaves one spare slot at the end. Only indices below
                ' MyCount are ever read.
                ReDim Preserve myStationName(MyCount + 1)
                myStationName(MyCount) = drow("id").ToString
                MyCount = MyCount + 1
            End If
        Next

        ' The dimensions are station, year offset from vapminyr, month 0-11 and day 0-30, so every
        ' month gets 31 day slots. With no stations the first bound is -1, which gives an empty
        ' array, and only the header lines end up in the file.
        Dim vapValues(MyCount - 1, vapmaxyr - vapminyr, 11, 30) As Single
        Dim j1 As Int16
        Dim k1 As Int16
        Dim m1 As Int16
        Dim n1 As Int16
        ' Prefilling with -999 makes any station-day without a row, and any day a month lacks,
        ' read as missing.
        For j1 = 0 To MyCount - 1
            For k1 = 0 To vapmaxyr - vapminyr
                For m1 = 0 To 11
                    For n1 = 0 To 30
                        vapValues(j1, k1, m1, n1) = -999
                    Next
                Next
            Next
        Next

        Dim drow2 As DataRow
        Dim i1 As Int16
        Dim j2 As Int16
        Dim k2 As Int16
        Dim l2 As Int16
        ' Columns are read by position: 0 id, 1 year, 2 month, 3 day, 4 value. Every row's year
        ' must lie in vapminyr..vapmaxyr, its month in 1-12 and its day in 1-31; otherwise the
        ' array index is out of range and the method throws.
        For Each drow2 In StateCUTargetDataSet.Tables("stations_daily_vap").Rows
            i1 = -1
            For m2 As Int16 = 0 To MyCount - 1
                If myStationName(m2) = drow2(0).ToString Then
                    i1 = m2
                End If
            Next
            j2 = CShort(drow2(1))
            k2 = CShort(drow2(2))
            l2 = CShort(drow2(3))

            ' i1 stays -1 for ids not in the station list, so those rows are dropped. For example,
            ' year vapminyr+2, month 3, day 15 lands at (i1, 2, 2, 14).
            If i1 >= 0 Then vapValues(i1, j2 - vapminyr, k2 - 1, l2 - 1) = CSng(drow2(4))

        Next

        Dim i2 As Int16
        Dim j3 As Int16
        Dim k3 As Int16
        ' Output is ordered by year, then month, then station in list order.
        For i2 = 0 To vapmaxyr - vapminyr
            j3 = vapminyr + i2

            For monthIndex As Int16 = 0 To 11
                k3 = monthIndex + 1
                Dim myout As String

                For n2 As Int16 = 0 To MyCount - 1
                    myout = ""
                    ' The prefix has the year right-aligned in 4, two spaces, the month
                    ' right-aligned in 2, one space, then the id cut or padded to 12. Year 2001,
                    ' month 3, id ABC gives "2001   3 ABC" followed by nine spaces, 21 characters
                    ' in all.
                    myout = Space(4 - Len(j3.ToString)) & j3.ToString & Space(2) & _
                        Space(2 - Len(k3.ToString)) & k3.ToString & Space(1) & _
                        Left(myStationName(n2), 12) & Space(12 - Len(Left(myStationName(n2), 12)))

                    Dim vapmean As Single
                    Dim nDaysInMonth As Int16
                    vapmean = 0
                    nDaysInMonth = 0
                    Dim m3 As Int16

                    ' Each day is right-aligned in 8 characters with one decimal. A value whose
                    ' text is longer than 8 would give Space a negative count, which throws. Once
                    ' a -999 day is met, vapmean stays -999 for the month, because later days are
                    ' neither added nor counted.
                    For m3 = 0 To 27 ' 1 to 28 days in month
                        myout = myout & Space(8 - Len(vapValues(n2, i2, monthIndex, m3).ToString("####.0"))) & vapValues(n2, i2, monthIndex, m3).ToString("####.0")
                        If vapValues(n2, i2, monthIndex, m3) = -999.0 Then
                            vapmean = -999
                        Else
                            If vapmean = -999.0 Then
                            Else
                                vapmean = vapmean + vapValues(n2, i2, monthIndex, m3)
                                nDaysInMonth = nDaysInMonth + 1
                            End If
                        End If
                    Next

                    ' Days 29-31 are always printed, but only days the month has enter the mean.
                    ' February adds none of them, so 29 February never counts. 30-day months add
                    ' days 29 and 30, and the other months add all three.
                    Select Case k3
                        Case 2
                            For m3 = 28 To 30
                                myout = myout & Space(8 - Len(vapValues(n2, i2, monthIndex, m3).ToString("####.0"))) & vapValues(n2, i2, monthIndex, m3).ToString("####.0")
                            Next
                        Case 4, 6, 9, 11
                            For m3 = 28 To 29
                                myout = myout & Space(8 - Len(vapValues(n2, i2, monthIndex, m3).ToString("####.0"))) & vapValues(n2, i2, monthIndex, m3).ToString("####.0")
                                If vapValues(n2, i2, monthIndex, m3) = -999.0 Then
                                    vapmean = -999
                                Else
                                    If vapmean = -999.0 Then
                                    Else
                                        vapmean = vapmean + vapValues(n2, i2, monthIndex, m3)
                                        nDaysInMonth = nDaysInMonth + 1
                                    End If
                                End If
                            Next
                            For m3 = 30 To 30
                                myout = myout & Space(8 - Len(vapValues(n2, i2, monthIndex, m3).ToString("####.0"))) & vapValues(n2, i2, monthIndex, m3).ToString("####.0")
                            Next
                        Case Else
                            For m3 = 28 To 30
                                myout = myout & Space(8 - Len(vapValues(n2, i2, monthIndex, m3).ToString("####.0"))) & vapValues(n2, i2, monthIndex, m3).ToString("####.0")
                                If vapValues(n2, i2, monthIndex, m3) = -999.0 Then
                                    vapmean = -999
                                Else
                                    If vapmean = -999.0 Then
                                    Else
                                        vapmean = vapmean + vapValues(n2, i2, monthIndex, m3)
                                        nDaysInMonth = nDaysInMonth + 1
                                    End If
                                End If
                            Next
                    End Select

                    ' The mean divides the sum by the days counted. A 30-day month of all 10.0
                    ' sums to 300 over 30 days and prints 10.0. A month with any -999 day prints
                    ' -999.0 in the 10-wide field.
                    If vapmean = -999.0 Then
                    Else
                        vapmean = vapmean / nDaysInMonth
                    End If

                    myout = myout & Space(10 - Len(vapmean.ToString("####.0"))) & vapmean.ToString("####.0")
                    sw.WriteLine(myout)
                Next
            Next
        Next
        sw.Close()
        End Using

    End Sub
    ''' <summary>
    ''' Follows the same steps and line layout as CreateVAPFileFromTargetDataset, but reads
    ''' stations_daily_sol, its table_list notes and sol_copied_records over solminyr to solmaxyr.
    ''' </summary>
    Public Sub CreateSOLFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        CompleteStateCUFileName(myFileName)
        Dim i As Integer
        Using sw As New StreamWriter(myFileName)
        Dim myStationName() As String

        sw.WriteLine(myCommentRecord)

        Dim table_list_Datarow() As DataRow = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_daily_sol'")

        For i = 1 To table_list_Datarow.Length
            sw.WriteLine("# " & table_list_Datarow(i - 1)("note").ToString)
        Next

        Dim d As DataRow
        For Each d In StateCUTargetDataSet.Tables("sol_copied_records").Rows
            sw.WriteLine(d("record_text"))
        Next

        Dim MyCount As Integer
        MyCount = 0

        Dim drow As DataRow

        ' The station list again comes only from rows dated 1 January of solminyr. Ids first seen
        ' later are never written.
        Dim drows() As DataRow = StateCUTargetDataSet.Tables("stations_daily_sol").Select("year = " & solminyr.ToString & " and month = 1 and day = 1")

        For Each drow In drows
            Dim mycheck As Boolean
            mycheck = False

            For j As Integer = 0 To MyCount - 1
                If myStationName(j) = drow("id") Then
                    mycheck = True
                End If
            Next

            If mycheck = False Then
                ReDim Preserve myStationName(MyCount + 1)
                myStationName(MyCount) = drow("id").ToString
                MyCount = MyCount + 1
            End If
        Next

        ' The shape is station by year offset by month by day, with 31 day slots per month
        ' whatever its length.
        Dim solValues(MyCount - 1, solmaxyr - solminyr, 11, 30) As Single
        Dim j1 As Int16
        Dim k1 As Int16
        Dim m1 As Int16
        Dim n1 As Int16
        For j1 = 0 To MyCount - 1
            For k1 = 0 To solmaxyr - solminyr
                For m1 = 0 To 11
                    For n1 = 0 To 30
                        solValues(j1, k1, m1, n1) = -999
                    Next
                Next
            Next
        Next

        Dim drow2 As DataRow
        Dim i1 As Int16
        Dim j2 As Int16
        Dim k2 As Int16
        Dim l2 As Int16
        ' The year must fall within solminyr..solmaxyr and the month and day within 1-12 and 1-31,
        ' or the index throws. Column 0 must hold the same id string as the id column used above.
        For Each drow2 In StateCUTargetDataSet.Tables("stations_daily_sol").Rows
            i1 = -1
            For m2 As Int16 = 0 To MyCount - 1
                If myStationName(m2) = drow2(0).ToString Then
                    i1 = m2
                End If
            Next
            j2 = CShort(drow2(1))
            k2 = CShort(drow2(2))
            l2 = CShort(drow2(3))

            If i1 >= 0 Then solValues(i1, j2 - solminyr, k2 - 1, l2 - 1) = CSng(drow2(4))

        Next

        Dim i2 As Int16
        Dim j3 As Int16
        Dim k3 As Int16
        For i2 = 0 To solmaxyr - solminyr
            j3 = solminyr + i2

            For monthIndex As Int16 = 0 To 11
                k3 = monthIndex + 1
                Dim myout As String

                For n2 As Int16 = 0 To MyCount - 1
                    myout = ""
                    ' This builds the same 21-character prefix as the other daily writers, so the
                    ' columns line up across files.
                    myout = Space(4 - Len(j3.ToString)) & j3.ToString & Space(2) & _
                        Space(2 - Len(k3.ToString)) & k3.ToString & Space(1) & _
                        Left(myStationName(n2), 12) & Space(12 - Len(Left(myStationName(n2), 12)))

                    Dim solmean As Single
                    Dim nDaysInMonth As Int16
                    solmean = 0
                    nDaysInMonth = 0
                    Dim m3 As Int16

                    ' A -999 day switches solmean to -999, and the check on solmean then skips
                    ' every later day of the month.
                    For m3 = 0 To 27 ' 1 to 28 days in month
                        myout = myout & Space(8 - Len(solValues(n2, i2, monthIndex, m3).ToString("####.0"))) & solValues(n2, i2, monthIndex, m3).ToString("####.0")
                        If solValues(n2, i2, monthIndex, m3) = -999.0 Then
                            solmean = -999
                        Else
                            If solmean = -999.0 Then
                            Else
                                solmean = solmean + solValues(n2, i2, monthIndex, m3)
                                nDaysInMonth = nDaysInMonth + 1
                            End If
                        End If
                    Next

                    ' February prints days 29-31 without adding them. 30-day months add days 29-30
                    ' and only print day 31. Every other month adds days 29-31.
                    Select Case k3
                        Case 2
                            For m3 = 28 To 30
                                myout = myout & Space(8 - Len(solValues(n2, i2, monthIndex, m3).ToString("####.0"))) & solValues(n2, i2, monthIndex, m3).ToString("####.0")
                            Next
                        Case 4, 6, 9, 11
                            For m3 = 28 To 29
                                myout = myout & Space(8 - Len(solValues(n2, i2, monthIndex, m3).ToString("####.0"))) & solValues(n2, i2, monthIndex, m3).ToString("####.0")
                                If solValues(n2, i2, monthIndex, m3) = -999.0 Then
                                    solmean = -999
                                Else
                                    If solmean = -999.0 Then
                                    Else
                                        solmean = solmean + solValues(n2, i2, monthIndex, m3)
                                        nDaysInMonth = nDaysInMonth + 1
                                    End If
                                End If
                            Next
                            For m3 = 30 To 30
                                myout = myout & Space(8 - Len(solValues(n2, i2, monthIndex, m3).ToString("####.0"))) & solValues(n2, i2, monthIndex, m3).ToString("####.0")
                            Next
                        Case Else
                            For m3 = 28 To 30
                                myout = myout & Space(8 - Len(solValues(n2, i2, monthIndex, m3).ToString("####.0"))) & solValues(n2, i2, monthIndex, m3).ToString("####.0")
                                If solValues(n2, i2, monthIndex, m3) = -999.0 Then
                                    solmean = -999
                                Else
                                    If solmean = -999.0 Then
                                    Else
                                        solmean = solmean + solValues(n2, i2, monthIndex, m3)
                                        nDaysInMonth = nDaysInMonth + 1
                                    End If
                                End If
                            Next
                    End Select

                    If solmean = -999.0 Then
                    Else
                        ' Dividing by nDaysInMonth averages only the days that were summed. For
                        ' example, 28 February days summing to 280 give 10.0.
                        solmean = solmean / nDaysInMonth
                    End If

                    myout = myout & Space(10 - Len(solmean.ToString("####.0"))) & solmean.ToString("####.0")
                    sw.WriteLine(myout)
                Next
            Next
        Next
        sw.Close()
        End Using

    End Sub
    ''' <summary>
    ''' Writes daily structure values keyed by wdid over dddminyr to dddmaxyr with two decimals per
    ''' day. The summary field is the month's day sum times 1.9835, not a mean.
    ''' </summary>
    Public Sub CreateDDDFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        CompleteStateCUFileName(myFileName)
        Dim i As Integer
        Using sw As New StreamWriter(myFileName)
        Dim myStructureName() As String

        sw.WriteLine(myCommentRecord)

        Dim table_list_Datarow() As DataRow = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_daily_ddd'")

        For i = 1 To table_list_Datarow.Length
            sw.WriteLine("# " & table_list_Datarow(i - 1)("note").ToString)
        Next

        Dim d As DataRow
        For Each d In StateCUTargetDataSet.Tables("ddd_copied_records").Rows
            sw.WriteLine(d("record_text"))
        Next

        Dim MyCount As Integer
        MyCount = 0

        Dim drow As DataRow

        ' Structures enter the list only with a row on 1 January of dddminyr. The lookup below
        ' matches on column 0, so that column must hold the same wdid text.
        Dim drows() As DataRow = StateCUTargetDataSet.Tables("structures_daily_ddd").Select("year = " & dddminyr.ToString & " and month = 1 and day = 1")

        For Each drow In drows
            Dim mycheck As Boolean
            mycheck = False

            For j As Integer = 0 To MyCount - 1
                If myStructureName(j) = drow("wdid") Then
                    mycheck = True
                End If
            Next

            If mycheck = False Then
                ReDim Preserve myStructureName(MyCount + 1)
                myStructureName(MyCount) = drow("wdid").ToString
                MyCount = MyCount + 1
            End If
        Next

        ' The shape and the -999 prefill are the same as in the other daily writers, with one slot
        ' per structure.
        Dim dddValues(MyCount - 1, dddmaxyr - dddminyr, 11, 30) As Single
        Dim j1 As Int16
        Dim k1 As Int16
        Dim m1 As Int16
        Dim n1 As Int16
        For j1 = 0 To MyCount - 1
            For k1 = 0 To dddmaxyr - dddminyr
                For m1 = 0 To 11
                    For n1 = 0 To 30
                        dddValues(j1, k1, m1, n1) = -999
                    Next
                Next
            Next
        Next

        Dim drow2 As DataRow
        Dim i1 As Int16
        Dim j2 As Int16
        Dim k2 As Int16
        Dim l2 As Int16
        For Each drow2 In StateCUTargetDataSet.Tables("structures_daily_ddd").Rows
            i1 = -1
            For m2 As Int16 = 0 To MyCount - 1
                If myStructureName(m2) = drow2(0).ToString Then
                    i1 = m2
                End If
            Next
            j2 = CShort(drow2(1))
            k2 = CShort(drow2(2))
            l2 = CShort(drow2(3))

            ' Year, month and day are offset as in the other writers. A row outside
            ' dddminyr..dddmaxyr, or with a month or day out of range, throws here.
            If i1 >= 0 Then dddValues(i1, j2 - dddminyr, k2 - 1, l2 - 1) = CSng(drow2(4))

        Next

        Dim i2 As Int16
        Dim j3 As Int16
        Dim k3 As Int16
        For i2 = 0 To dddmaxyr - dddminyr
            j3 = dddminyr + i2

            For monthIndex As Int16 = 0 To 11
                k3 = monthIndex + 1
                Dim myout As String

                For n2 As Int16 = 0 To MyCount - 1
                    myout = ""
                    myout = Space(4 - Len(j3.ToString)) & j3.ToString & Space(2) & _
                        Space(2 - Len(k3.ToString)) & k3.ToString & Space(1) & _
                        Left(myStructureName(n2), 12) & Space(12 - Len(Left(myStructureName(n2), 12)))

                    Dim dddmean As Single
                    Dim nDaysInMonth As Int16
                    dddmean = 0
                    nDaysInMonth = 0
                    Dim m3 As Int16

                    For m3 = 0 To 27 ' 1 to 28 days in month
                        ' Two decimals in an 8-wide field, so a missing day prints as "-999.00"
                        ' after one space.
                        myout = myout & Space(8 - Len(dddValues(n2, i2, monthIndex, m3).ToString("####.00"))) & dddValues(n2, i2, monthIndex, m3).ToString("####.00")
                        If dddValues(n2, i2, monthIndex, m3) = -999.0 Then
                            dddmean = -999
                        Else
                            If dddmean = -999.0 Then
                            Else
                                dddmean = dddmean + dddValues(n2, i2, monthIndex, m3)
                                nDaysInMonth = nDaysInMonth + 1
                            End If
                        End If
                    Next

                    ' February's days 29-31 are printed but left out of the sum. 30-day months sum
                    ' up to day 30, and the other months sum all 31 days.
                    Select Case k3
                        Case 2
                            For m3 = 28 To 30
                                myout = myout & Space(8 - Len(dddValues(n2, i2, monthIndex, m3).ToString("####.00"))) & dddValues(n2, i2, monthIndex, m3).ToString("####.00")
                            Next
                        Case 4, 6, 9, 11
                            For m3 = 28 To 29
                                myout = myout & Space(8 - Len(dddValues(n2, i2, monthIndex, m3).ToString("####.00"))) & dddValues(n2, i2, monthIndex, m3).ToString("####.00")
                                If dddValues(n2, i2, monthIndex, m3) = -999.0 Then
                                    dddmean = -999
                                Else
                                    If dddmean = -999.0 Then
                                    Else
                                        dddmean = dddmean + dddValues(n2, i2, monthIndex, m3)
                                        nDaysInMonth = nDaysInMonth + 1
                                    End If
                                End If
                            Next
                            For m3 = 30 To 30
                                myout = myout & Space(8 - Len(dddValues(n2, i2, monthIndex, m3).ToString("####.00"))) & dddValues(n2, i2, monthIndex, m3).ToString("####.00")
                            Next
                        Case Else
                            For m3 = 28 To 30
                                myout = myout & Space(8 - Len(dddValues(n2, i2, monthIndex, m3).ToString("####.00"))) & dddValues(n2, i2, monthIndex, m3).ToString("####.00")
                                If dddValues(n2, i2, monthIndex, m3) = -999.0 Then
                                    dddmean = -999
                                Else
                                    If dddmean = -999.0 Then
                                    Else
                                        dddmean = dddmean + dddValues(n2, i2, monthIndex, m3)
                                        nDaysInMonth = nDaysInMonth + 1
                                    End If
                                End If
                            Next
                    End Select

                    ' The sum is multiplied by 1.9835 instead of divided. A 30-day month of 1.00
                    ' each gives 30 × 1.9835 = 59.505 before formatting. Any missing day leaves
                    ' -999, printed as -999.00 in 10 characters.
                    If dddmean = -999.0 Then
                    Else
                        dddmean = dddmean * 1.9835
                    End If

                    myout = myout & Space(10 - Len(dddmean.ToString("####.00"))) & dddmean.ToString("####.00")
                    sw.WriteLine(myout)
                Next
            Next
        Next
        sw.Close()
        End Using

    End Sub
    ''' <summary>
    ''' Writes one line per year and station with twelve monthly mean temperatures and their
    ''' average, read from stations_meantemp. Unlike the daily writers, it rebuilds the station list
    ''' for each year.
    ''' </summary>
    Public Sub CreateTMPFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        CompleteStateCUFileName(myFileName)
        Dim i As Integer
        Using sw As New StreamWriter(myFileName)

        sw.WriteLine(myCommentRecord)

        Dim table_list_Datarow() As DataRow = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_meantemp'")

        For i = 1 To table_list_Datarow.Length
            sw.WriteLine("# " & table_list_Datarow(i - 1)("note").ToString)
        Next

        Dim d As DataRow
        For Each d In StateCUTargetDataSet.Tables("tmp_copied_records").Rows
            sw.WriteLine(d("record_text"))
        Next
        Dim j As Short
        Dim k As Integer
        Dim myStationName() As String

        ' Stations are gathered year by year, so a station missing from one year is simply absent
        ' from that year's lines. k restarts at 0 and overwrites earlier entries of myStationName.
        For j = tmpminyr To tmpmaxyr
            k = 0

            Dim drow As DataRow

            ' Format with an empty format string turns the year into plain digits for the filter
            ' expression.
            Dim drows() As DataRow = StateCUTargetDataSet.Tables("stations_meantemp").Select("year = " & Format(j, ""))

            For Each drow In drows
                Dim mycheck As Boolean
                mycheck = False

                For l As Integer = 0 To k - 1
                    If myStationName(l) = drow("id") Then
                        mycheck = True
                    End If
                Next

                If mycheck = False Then
                    ReDim Preserve myStationName(k + 1)
                    myStationName(k) = drow("id").ToString
                    k = k + 1
                End If
            Next

            Dim meantemp() As Single
            Dim totalmeantemp As Single
            Dim totalycount As Integer
            Dim yend As Single
            Dim out As String
            Dim drow2() As DataRow

            For l As Integer = 0 To k - 1
                ' ReDim without Preserve gives each station a fresh 13-slot array. Only slots 0-11
                ' are filled and printed.
                ReDim meantemp(12)
                yend = 0
                totalmeantemp = 0
                totalycount = 0

                Dim mysetmeantemp As Boolean
                mysetmeantemp = False
                For i3 As Int16 = 1 To 12
                    ' Each month needs at least one row for this year and id, because drow2(0) is
                    ' read unchecked and an empty result throws. If several rows match, the first
                    ' one returned is used.
                    drow2 = StateCUTargetDataSet.Tables("stations_meantemp").Select("year = " & Format(j, "") & " and month = " & Format(i3, "") & " and id = '" & myStationName(l) & "'")

                    totalycount += 1

                    meantemp(i3 - 1) = CSng(drow2(0)("meantemp"))

                    ' A single -999 month makes the total -999 and keeps it there, since later
                    ' months see totalmeantemp = -999.
                    If meantemp(i3 - 1) = -999.0 Or totalmeantemp = -999.0 Then
                        totalmeantemp = -999
                    Else
                        totalmeantemp += meantemp(i3 - 1)
                    End If
                Next

                ' totalycount reaches 12 in every case, so the annual value is the plain average
                ' of twelve months. For example, monthly values summing to 120 give 10.00.
                If totalmeantemp = -999.0 Then
                    yend = totalmeantemp
                Else
                    yend = totalmeantemp / totalycount
                End If

                out = ""
                ' The line has the year right-aligned in 4, one space, the id padded or cut to 12,
                ' twelve 8-wide monthly fields with two decimals, then the annual value in 10.
                ' Year 1995 with id XYZ starts "1995 XYZ" followed by nine spaces.
                out = Space(4 - Len(j.ToString("###0"))) & j.ToString("###0") & Space(1)
                out = out & Left(myStationName(l), 12) & Space(12 - Len(Left(myStationName(l), 12)))
                For p As Int16 = 1 To 12
                    out = out & Space(8 - Len(meantemp(p - 1).ToString("##0.00"))) & meantemp(p - 1).ToString("##0.00")
                Next
                out = out & Space(10 - Len(yend.ToString("##0.00"))) & yend.ToString("##0.00")

                sw.WriteLine(out)
            Next
        Next

        sw.Close()
        End Using

    End Sub
End Module
