' Writes four fixed-column StateCU text files from tables of the shared StateCUTargetDataSet:
' structure crop acreage, monthly diversions, monthly pumping and daily maximum temperature. Each
' writer completes the file name and opens a StreamWriter. It then writes the caller's comment
' record, the table_list notes prefixed with "# ", the lines of the matching copied-records table,
' and finally the data records, closing the file in a Finally block. Year ranges come from the
' Dimensions members, so those must be set before any writer runs. Option Strict Off lets the code
' compare Object row items with strings and assign them to typed variables without explicit casts.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.IO

Partial Module PublicFunctions

    ''' <summary>
    ''' Writes one header line per structure and year, giving total acreage and crop count, followed
    ''' by one line per crop with its fraction of that total and its acreage. Structures are grouped
    ''' by year from Dimensions.cdsminyr to cdsmaxyr, and a year with no rows writes nothing.
    ''' </summary>
    Public Sub CreateCDSFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        '---------------------------------------------------------------------
        'Creates the structures to crops file from the structures_to_crops
        'table in the StateCUTargetDataSet

        Dim j As Short, usedstructures() As String
        Dim nused As Integer, i As Integer, k As Integer
        Dim rowselection() As DataRow
        Dim totacres As Single, myformat As String, xcultivars() As String
        Dim xacres() As Single, nxcult As Integer, totxacres As Single


        Call CompleteStateCUFileName(myFileName)

        ' A StreamWriter built from a path replaces any existing file; the Try/Finally that
        ' follows closes it even when a later step throws, leaving whatever was already written.
        Dim f As New StreamWriter(myFileName)
        Try

        ' The caller's record goes first, ahead of the table notes and copied lines, so it is
        ' always the top line of the file.
        f.WriteLine(myCommentRecord)

        '-----------------------------------------------------------------
        'Write all comment lines from the table_list portion
        '-----------------------------------------------------------------

        rowselection = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_to_crops'")
        ' Every table_list row named structures_to_crops adds one note line, in the order Select
        ' returns them.
        For i = 1 To rowselection.Length
            f.WriteLine("# " + rowselection(i - 1).Item("note").ToString())
        Next

        '-----------------------------------------------------------------
        'Write all copied comment lines from the cds_copied_records table
        '-----------------------------------------------------------------

        Dim tempDataRow As DataRow
        ' Copied records are written verbatim with no "# " prefix, so each record_text must
        ' already be in the file's comment form.
        For Each tempDataRow In StateCUTargetDataSet.Tables("cds_copied_records").Rows
            f.WriteLine(tempDataRow.Item("record_text"))
        Next

        '-----------------------------------------------------------------
        'find the maximum acreage for each year
        '-----------------------------------------------------------------
        totacres = 0
        ' Sorting the whole table by acreage descending puts the single largest acreage, across
        ' every year and structure, at index 0; that one value sizes the number format for the
        ' entire file.
        rowselection = StateCUTargetDataSet.Tables("structures_to_crops").Select("", "acreage DESC")
        If rowselection(0).Item("acreage") > totacres Then totacres = CSng(rowselection(0).Item("acreage"))

        '-----------------------------------------------------------------
        'Now go through and find the maximum number of places required to display
        'the acreage for any crop in any year.
        '-----------------------------------------------------------------
        myformat = "0.##"

        ' The digit count that digits_on_left returns for the largest acreage picks the format,
        ' trading decimals for integer digits so values fit the 10-character fields; for example
        ' "####0.000" writes 120.5 as "120.500", and counts above 8 switch to scientific notation.
        Select Case digits_on_left(totacres)
            Case 0
                myformat = "####0.000"
            Case 1
                myformat = "####0.000"
            Case 2
                myformat = "####0.000"
            Case 3
                myformat = "####0.000"
            Case 4
                myformat = "####0.000"
            Case 5
                myformat = "#####0.00"
            Case 6
                myformat = "######0.0"
            Case 7
                myformat = "#######0."
            Case 8
                myformat = "########0"
            Case Else
                myformat = "0.0E+00"
        End Select

        '-----------------------------------------------------------------
        'Now go through and write the acreage values
        '-----------------------------------------------------------------
        For j = Dimensions.cdsminyr To Dimensions.cdsmaxyr

            nused = 0
            ' Format$(j) turns the year into the filter text, for example "year = 1950", so only
            ' that year's rows are scanned for structures.
            rowselection = StateCUTargetDataSet.Tables("structures_to_crops").Select("year = " + Format$(j))

            For i = 0 To rowselection.Length - 1
                tempDataRow = rowselection(i)

                '--------------------------------------------------------------------
                'Now create a list of unique wdids that have acreage appurtenant.
                '--------------------------------------------------------------------

                Dim isused As Boolean
                isused = False
                ' A linear scan over the ids collected so far keeps usedstructures free of
                ' duplicates while preserving first-seen order; the cost grows with the square of
                ' the row count.
                For k = 0 To nused - 1
                    If usedstructures(k) = tempDataRow.Item("wdid") Then isused = True
                Next

                If isused = False Then
                    ' ReDim Preserve grows the array while keeping the ids already stored; nused,
                    ' not the array length, is the count of valid entries.
                    ReDim Preserve usedstructures(nused + 1)
                    usedstructures(nused) = tempDataRow.Item("wdid").ToString
                    nused = nused + 1
                End If

            Next

            '--------------------------------------------------------------------
            '    usedstructures now holds a list of unique wdid's that have
            '    acreage appurtenant in year j.  Write these to file in the
            '   correct format.
            '--------------------------------------------------------------------

            For i = 0 To nused - 1
                ' Apostrophes in the wdid are doubled because the DataTable filter expression
                ' quotes string literals with single quotes; without this, an id containing one
                ' would break the expression.
                rowselection = StateCUTargetDataSet.Tables("structures_to_crops").Select("year = " & Format(j) & " and wdid = '" & usedstructures(i).Replace("'", "''") & "'")
                Dim nacres As Integer
                nacres = rowselection.Length()

                If nacres > 0 Then

                    ' Both arrays are resized for this structure each time, discarding the
                    ' previous structure's crops; only indices 0 to nacres - 1 are filled.
                    ReDim xcultivars(nacres), xacres(nacres)
                    totxacres = 0
                    For k = 0 To nacres - 1
                        xcultivars(k) = rowselection(k).Item("crop_name")
                        xacres(k) = rowselection(k).Item("acreage")
                        totxacres = totxacres + xacres(k)
                    Next

                    ' Header line layout: year right-aligned in 4 columns, a space, wdid truncated
                    ' or padded to 12, 18 blank columns, total acreage right-aligned in 10 and
                    ' crop count right-aligned in 10. Every formatted value must fit its field,
                    ' because Space rejects a negative count.
                    f.WriteLine(Space(4 - j.ToString("###0").Length) & j.ToString("###0") & Space(1) & Left$(usedstructures(i), 12) & Space(12 - Left$(usedstructures(i), 12).Length) & Space(18) & Space(10 - totxacres.ToString(myformat).Length) & totxacres.ToString(myformat) & Space(10 - nacres.ToString.Length) & nacres.ToString())

                    ' With no acreage at all every crop's share is 0 (not 0/0).
                    If totxacres = 0 Then totxacres = 1
                    ' Crop lines: 5 blank columns, crop name truncated or padded to 30, fraction
                    ' in "0.000" right-aligned in 10, then the acreage in the chosen format
                    ' right-aligned in 10.
                    For k = 0 To nacres - 1
                        ' The fraction column is the crop's share of the structure total, for
                        ' example 30 of 120 acres writes 0.250.
                        f.WriteLine(Space(5) & Left$(xcultivars(k), 30) & Space(30 - Left$(xcultivars(k), 30).Length) & Space(10 - (xacres(k) / totxacres).ToString("0.000").Length) & (xacres(k) / totxacres).ToString("0.000") & Space(10 - xacres(k).ToString(myformat).Length) & xacres(k).ToString(myformat))
                    Next

                Else
                    '----place holder line if there is no acreage
                    f.WriteLine(Space(4 - j.ToString("###0").Length) & j.ToString("###0") & Space(1) & Left$(usedstructures(i), 12) & Space(12 - Left$(usedstructures(i), 12).Length) & Space(18) & Space(10 - (0.0).ToString(myformat).Length) & (0.0).ToString(myformat) & Space(10 - (1).ToString.Length) & (1).ToString())
                    ' This branch writes a header with 0 acres and a count of 1, followed by a
                    ' single ALFALFA.TR21 crop line with fraction 1.000 and 0 acres, so each
                    ' structure still has one crop record.
                    f.WriteLine(Space(5) & Left$("ALFALFA.TR21", 30) & Space(30 - Left$("ALFALFA.TR21", 30).ToString.Length) & Space(10 - (1.0).ToString("0.000").Length) & (1.0).ToString("0.000") & Space(10 - (0.0).ToString(myformat).Length) & (0.0).ToString(myformat))
                End If

            Next


        Next

        Finally
            ' Closing flushes the buffered text; without it the tail of the file could be lost.
            f.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Writes one line per year per structure: twelve monthly diversion values and their annual
    ''' total, with -999 marking missing months. Values are staged in a structure-by-year-by-month
    ''' array before writing, so rows may arrive in any order.
    ''' </summary>
    Public Sub CreateDDHFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)


        '----------------------------------------------------------------------------
        'creates the ddh file from the structures_diversions table of the 
        'StateCUTargetDataSet
        '----------------------------------------------------------------------------

        Dim j As Short, ndiv As Integer, unique_wdids() As String
        Dim i As Integer, k As Integer, divvalues(,,) As Single
        Dim rowselection() As DataRow
        Dim maxdivs As Single
        Dim pdiv1 As String, pdiv2 As String
        Dim myformat As String

        ' StreamWriter is opened only after the name is completed, so the file is created at
        ' whatever path myFileName holds after this call.
        Call CompleteStateCUFileName(myFileName)

        Dim f As New StreamWriter(myFileName)
        Try

        f.WriteLine(myCommentRecord)
        '-----------------------------------------------------------------
        'Write all comment lines from the table_list portion
        '-----------------------------------------------------------------
        rowselection = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_diversions'")
        ' One "# " line is written for each table_list row named structures_diversions.
        For i = 1 To rowselection.Length
            f.WriteLine("# " + rowselection(i - 1).Item("note").ToString())
        Next

        '-----------------------------------------------------------------
        'Write all copied comment lines from the ddh_copied_records table
        '-----------------------------------------------------------------

        Dim tempDataRow As DataRow
        ' record_text rows are copied as-is, in table order.
        For Each tempDataRow In StateCUTargetDataSet.Tables("ddh_copied_records").Rows
            f.WriteLine(tempDataRow.Item("record_text"))
        Next

        '-----------------------------------------------------------------
        'Figure out how many unique wdids there are
        '-----------------------------------------------------------------

        ndiv = 0
        ' The structure list comes only from rows for January of the first year; a wdid with no
        ' row for that month is never written, and its rows are dropped later because their index
        ' stays -1.
        rowselection = StateCUTargetDataSet.Tables("structures_diversions").Select("year = " & Dimensions.ddhminyr.ToString & " and month = 1")
        For i = 0 To rowselection.Length - 1
            tempDataRow = rowselection(i)

            '--------------------------------------------------------------------
            'Now create a list of unique wdids that have water right ID's.
            '--------------------------------------------------------------------

            Dim idtest As Boolean = False
            ' Duplicate wdids within that first-month selection are skipped by scanning the ids
            ' already collected, so each structure gets exactly one row in the array.
            For k = 0 To ndiv - 1
                If unique_wdids(k) = tempDataRow.Item("wdid") Then idtest = True
            Next

            If idtest = False Then
                ' Preserve keeps the collected ids; ndiv tracks how many entries are valid.
                ReDim Preserve unique_wdids(ndiv + 1)
                unique_wdids(ndiv) = tempDataRow.Item("wdid").ToString
                ndiv = ndiv + 1
            End If

        Next

        '-----------------------------------------------------------------
        'Now create a temporary storage variable to hold the diversion values
        '-----------------------------------------------------------------

        ReDim divvalues(ndiv - 1, (Dimensions.ddhmaxyr - Dimensions.ddhminyr), 11)

        '----------------------------------------------------------------
        'Now initialize these diversion values to the missing value of -999.
        '----------------------------------------------------------------
        Dim yr As Short, mon As Short
        ' Every cell starts at -999 so a month with no table row is written as missing and forces
        ' the annual total to -999.
        For i = 0 To ndiv - 1
            For yr = 0 To Dimensions.ddhmaxyr - Dimensions.ddhminyr
                For mon = 0 To 11
                    divvalues(i, yr, mon) = -999
                Next
            Next
        Next

        '----------------------------------------------------------------------
        'Now place all the diversion values into the divvalues array
        '-----------------------------------------------------------------------
        Dim index As Short, yearvalue As Short, monthvalue As Short

        ' Columns are read by position: 0 is the wdid, 1 the year, 2 the month and 3 the diversion
        ' value, so the table's column order must match.
        For Each tempDataRow In StateCUTargetDataSet.Tables("structures_diversions").Rows
            index = -1
            For i = 0 To ndiv - 1
                If unique_wdids(i) = tempDataRow(0).ToString Then index = i
            Next

            ' The year becomes a zero-based offset and the month a zero-based index; for example
            ' year 1975 with ddhminyr 1970 and month 1 lands at (index, 5, 0). A year or month
            ' outside the array's range raises an index error.
            yearvalue = CShort(tempDataRow(1) - Dimensions.ddhminyr)
            monthvalue = CShort(tempDataRow(2) - 1)
            If index >= 0 Then divvalues(index, yearvalue, monthvalue) = CSng(tempDataRow(3))
        Next

        maxdivs = 0

        ' The largest absolute non-missing value decides the output precision; -999 cells are
        ' skipped so missing markers do not force a wide format.
        For i = 0 To ndiv - 1
            For yr = 0 To Dimensions.ddhmaxyr - Dimensions.ddhminyr
                For mon = 0 To 11
                    If divvalues(i, yr, mon) = -999 Then
                    Else
                        If Abs(divvalues(i, yr, mon)) > maxdivs Then maxdivs = Abs(divvalues(i, yr, mon))
                    End If
                Next
            Next
        Next

        pdiv1 = "0.##"
        pdiv2 = "0.##"

        ' pdiv1 formats each monthly value for an 8-column field and pdiv2 formats the annual
        ' total for a 10-column field; larger maxima keep fewer decimals, for example 4 yields
        ' "###0.00", and 7 or more digits switch to scientific notation.
        Select Case digits_on_left(maxdivs)
            Case 0
                pdiv1 = "##0.000"
                pdiv2 = "####0.000"
            Case 1
                pdiv1 = "##0.000"
                pdiv2 = "####0.000"
            Case 2
                pdiv1 = "##0.000"
                pdiv2 = "####0.000"
            Case 3
                pdiv1 = "##0.000"
                pdiv2 = "####0.000"
            Case 4
                pdiv1 = "###0.00"
                pdiv2 = "#####0.00"
            Case 5
                pdiv1 = "####0.0"
                pdiv2 = "######0.0"
            Case 6
                pdiv1 = "#####0."
                pdiv2 = "#######0."
            Case Else
                pdiv1 = "0.0E+00"
                pdiv2 = "0.00E+00"
        End Select

        '----------------------------------------------------------
        'Now write the values to the ddh file
        '-------------------------------------------------------------

        For yr = 0 To Dimensions.ddhmaxyr - Dimensions.ddhminyr
            ' The offset is turned back into a calendar year for the output line.
            Dim yrvalue As Short = Dimensions.ddhminyr + yr
            For i = 0 To ndiv - 1
                Dim mystr As String = ""
                ' "0000" pads the year to four digits, then the wdid is truncated to 12 characters
                ' and space-padded to 12 on the next line.
                mystr = yrvalue.ToString("0000") & Space(1) & Left$(unique_wdids(i), 12)
                mystr = mystr & Space(12 - Len(Left$(unique_wdids(i), 12)))
                Dim totdiv As Single = 0
                For mon = 0 To 11
                    ' Missing months are written with plain ToString, so they appear as "-999"
                    ' right-aligned in 8 columns instead of in the pdiv1 format.
                    If divvalues(i, yr, mon) = -999 Then
                        mystr = mystr & Space(8 - (divvalues(i, yr, mon).ToString.Length())) & divvalues(i, yr, mon).ToString
                    Else
                        mystr = mystr & Space(8 - (divvalues(i, yr, mon).ToString(pdiv1).Length())) & divvalues(i, yr, mon).ToString(pdiv1)
                    End If
                    ' Once any month is -999 the total becomes -999 and the empty ElseIf branch
                    ' keeps it there; for example 10, 20, missing, 5 gives -999, while twelve
                    ' months of 10 give 120.
                    If divvalues(i, yr, mon) = -999 Then
                        totdiv = -999
                    ElseIf totdiv = -999 Then
                    Else
                        totdiv = totdiv + divvalues(i, yr, mon)
                    End If
                Next
                ' A missing total is written unformatted as "-999" in 10 columns; otherwise pdiv2
                ' is used.
                If totdiv = -999 Then
                    mystr = mystr & Space(10 - totdiv.ToString.Length) & totdiv.ToString
                Else
                    mystr = mystr & Space(10 - totdiv.ToString(pdiv2).Length) & totdiv.ToString(pdiv2)
                End If

                ' Lines are ordered by year and then by structure, in the order the wdids were
                ' first seen.
                f.WriteLine(mystr)

            Next

        Next

        Finally
            f.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Writes the pumping file in the same year-by-structure layout as the diversion file: twelve
    ''' monthly values and an annual total per line, with -999 marking missing months. Unlike the
    ''' diversion writer, values are written with plain ToString instead of a chosen precision.
    ''' </summary>
    Public Sub CreatePVHFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        '---------------------------------------------------------------------------------
        'Creates StateCU pumping file from the structures_pumping table of the
        '   StateCUTargetDataSet
        '----------------------------------------------------------------------------------

        Dim j As Short, npmp As Integer, unique_wdids() As String
        Dim i As Integer, k As Integer, pmpvalues(,,) As Single
        Dim rowselection() As DataRow
        Dim tempDataRow As DataRow

        Call CompleteStateCUFileName(myFileName)

        ' The StreamWriter replaces any existing file, and the Finally block closes it even if a
        ' step throws.
        Dim f As New StreamWriter(myFileName)
        Try

        f.WriteLine(myCommentRecord)
        '-----------------------------------------------------------------
        'Write all comment lines from the table_list portion
        '-----------------------------------------------------------------

        rowselection = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_pumping'")
        ' Notes come from table_list rows named structures_pumping, each prefixed with "# ".
        For i = 1 To rowselection.Length
            f.WriteLine("# " + rowselection(i - 1).Item("note").ToString())
        Next

        '-----------------------------------------------------------------
        'Write all copied comment lines from the pvh_copied_records table
        '-----------------------------------------------------------------

        For Each tempDataRow In StateCUTargetDataSet.Tables("pvh_copied_records").Rows
            ' Copied pumping records are written verbatim before any data.
            f.WriteLine(tempDataRow.Item("record_text"))
        Next

        '-----------------------------------------------------------------
        'Figure out how many unique wdids there are
        '-----------------------------------------------------------------

        npmp = 0
        ' Only rows for January of pvhminyr define the structure list; rows for any other wdid are
        ' ignored when values are stored.
        rowselection = StateCUTargetDataSet.Tables("structures_pumping").Select("year = " & Dimensions.pvhminyr.ToString & " and month = 1")
        For i = 0 To rowselection.Length - 1
            tempDataRow = rowselection(i)

            '--------------------------------------------------------------------
            '    Now create a list of unique wdids that have water right ID's.
            '--------------------------------------------------------------------

            Dim idtest As Boolean = False
            ' Skips wdids already collected, so each structure appears once, in first-seen order.
            For k = 0 To npmp - 1
                If unique_wdids(k) = tempDataRow.Item("wdid") Then idtest = True
            Next

            If idtest = False Then
                ReDim Preserve unique_wdids(npmp + 1)
                unique_wdids(npmp) = tempDataRow.Item("wdid").ToString
                npmp = npmp + 1
            End If

        Next


        '-----------------------------------------------------------------
        'Now create a temporary storage variable to hold the pumping values
        '-----------------------------------------------------------------
        ReDim pmpvalues(npmp - 1, (Dimensions.pvhmaxyr - Dimensions.pvhminyr), 11)

        '----------------------------------------------------------------
        'Now initialize these pumping values to the missing value of -999.
        '----------------------------------------------------------------
        Dim yr As Short, mon As Short, i0 As Short

        ' Every cell is preset to -999 so absent rows read as missing.
        For i = 0 To npmp - 1
            For yr = 0 To Dimensions.pvhmaxyr - Dimensions.pvhminyr
                For mon = 0 To 11
                    pmpvalues(i, yr, mon) = -999
                Next
            Next
        Next

        '----------------------------------------------------------------------
        'Now place all the pumping values in to the pmpvalues array
        '-----------------------------------------------------------------------

        Dim index As Short, yearvalue As Short, monthvalue As Short

        ' Columns are used by position (0 wdid, 1 year, 2 month, 3 value); a row whose wdid was
        ' not collected keeps index -1 and is skipped.
        For Each tempDataRow In StateCUTargetDataSet.Tables("structures_pumping").Rows
            index = -1

            For k = 0 To npmp - 1
                If unique_wdids(k) = tempDataRow(0).ToString Then index = k
            Next

            ' The year is offset from pvhminyr and the month converted to zero-based; for example
            ' 1980 month 12 with pvhminyr 1978 becomes (2, 11).
            yearvalue = CShort(tempDataRow(1) - Dimensions.pvhminyr)
            monthvalue = CShort(tempDataRow(2) - 1)
            If index >= 0 Then pmpvalues(index, yearvalue, monthvalue) = CSng(tempDataRow(3))
        Next

        '--------------------------------------------------------------
        'Now write to file.  
        '--------------------------------------------------------------

        For yr = 0 To Dimensions.pvhmaxyr - Dimensions.pvhminyr
            Dim yrvalue As Short
            yrvalue = Dimensions.pvhminyr + yr

            For k = 0 To npmp - 1
                Dim mystr As String = ""
                ' The line starts with a four-digit year, a space and the wdid padded or truncated
                ' to 12 columns.
                mystr = yrvalue.ToString("0000") & Space(1) & Left$(unique_wdids(k), 12)
                mystr = mystr & Space(12 - Len(Left$(unique_wdids(k), 12)))
                '------------------------------------------------------------
                'Pad the values to be written with spaces before each value to be
                'written to the filename.
                '--------------------------------------------------------------
                Dim totpmp As Single = 0
                For i0 = 0 To 11
                    ' Each month is right-aligned in 8 columns using default formatting, so a
                    ' value like 12.5 prints as "12.5" and missing as "-999"; a value longer than
                    ' 8 characters makes Space throw.
                    mystr = mystr & Space(8 - Len(pmpvalues(k, yr, i0).ToString)) & pmpvalues(k, yr, i0).ToString
                    ' Any missing month sets the total to -999, and the empty ElseIf keeps it
                    ' there for the remaining months.
                    If pmpvalues(k, yr, i0) = -999 Then
                        totpmp = -999
                    ElseIf totpmp = -999 Then
                    Else
                        totpmp = totpmp + pmpvalues(k, yr, i0)
                    End If

                Next

                ' The total is right-aligned in 10 columns, also with default formatting.
                mystr = mystr & Space(10 - Len(totpmp.ToString)) & totpmp.ToString

                f.WriteLine(mystr)
            Next


        Next


        Finally
            f.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Writes one line per year, month and station with up to 31 daily maximum temperatures and the
    ''' month's average. Every day column is written, including days past the month's end, but only
    ''' the month's real days count toward the average. February averages only its first 28 days.
    ''' </summary>
    Public Sub CreateTMXFileFromTargetDataset(ByVal myFileName As String, ByVal myCommentRecord As String)

        '----------------------------------------------------------------------------
        'Creates StateCU maximum temperature file from stations_daily_tmx table
        'in the StateCUTargetDataSet.  
        '-----------------------------------------------------------------------------

        Dim maxdys As Single, j As Short, usedids() As String
        Dim nids As Integer, i As Integer, k As Integer, tmaxvalues(,,,) As Single
        Dim rowselection() As DataRow
        Dim mydy As Single, myindex As Integer

        ' The StreamWriter is created only after the name is completed, and the Finally block
        ' closes it.
        Call CompleteStateCUFileName(myFileName)

        Dim f As New StreamWriter(myFileName)
        Try

        f.WriteLine(myCommentRecord)
        '-----------------------------------------------------------------
        'Write all comment lines from the table_list portion
        '-----------------------------------------------------------------

        rowselection = StateCUTargetDataSet.Tables("table_list").Select("name = 'stations_daily_tmx'")
        ' Notes come from table_list rows named stations_daily_tmx.
        For i = 1 To rowselection.Length
            f.WriteLine("# " + rowselection(i - 1).Item("note").ToString())
        Next

        '-----------------------------------------------------------------
        'Write all copied comment lines from the tmx_copied_records table
        '-----------------------------------------------------------------
        Dim tempDataRow As DataRow
        ' Copied temperature records are written verbatim before the data lines.
        For Each tempDataRow In StateCUTargetDataSet.Tables("tmx_copied_records").Rows
            f.WriteLine(tempDataRow.Item("record_text"))
        Next

        '-----------------------------------------------------------------
        'Figure out how many unique id's there are
        '-----------------------------------------------------------------

        nids = 0

        ' Station ids are taken only from rows for January 1 of the first year, so a station
        ' lacking that day is never written.
        rowselection = StateCUTargetDataSet.Tables("stations_daily_tmx").Select("year = " & Dimensions.tmxminyr.ToString & " and month = 1 and day = 1")
        For i = 0 To rowselection.Length - 1
            tempDataRow = rowselection(i)

            '--------------------------------------------------------------------
            'Now create a list of unique station ids.
            '--------------------------------------------------------------------

            Dim idtest As Boolean = False
            ' A linear scan keeps each station id once, in first-seen order.
            For k = 0 To nids - 1
                If usedids(k) = tempDataRow.Item("id") Then idtest = True
            Next

            If idtest = False Then
                ReDim Preserve usedids(nids + 1)
                usedids(nids) = tempDataRow.Item("id").ToString
                nids = nids + 1
            End If

        Next


        '-----------------------------------------------------------------
        'Now create a temporary storage variable to hold the tmax values
        '-----------------------------------------------------------------

        ReDim tmaxvalues(nids - 1, (Dimensions.tmxmaxyr - Dimensions.tmxminyr), 11, 30)


        '----------------------------------------------------------------------------
        'Now initialize these tmax values to the missing value of -999.
        '----------------------------------------------------------------------------

        Dim yr As Short, mon As Short, dy As Short

        ' All 31 day slots of every month start at -999, so unused slots such as April 31 stay
        ' -999 in the output.
        For i = 0 To nids - 1
            For yr = 0 To Dimensions.tmxmaxyr - Dimensions.tmxminyr
                For mon = 0 To 11
                    For dy = 0 To 30
                        tmaxvalues(i, yr, mon, dy) = -999
                    Next
                Next
            Next
        Next

        '----------------------------------------------------------------------
        'Now place all the tmax values in to the tmaxvalues array
        '-----------------------------------------------------------------------
        Dim index As Short, yearvalue As Short, monthvalue As Short
        Dim dayvalue As Short

        ' Columns are read by position: 0 station id, 1 year, 2 month, 3 day and 4 temperature.
        For Each tempDataRow In StateCUTargetDataSet.Tables("stations_daily_tmx").Rows
            index = -1

            For k = 0 To nids - 1
                If usedids(k) = tempDataRow(0).ToString Then index = k
            Next

            yearvalue = CShort(tempDataRow(1))
            monthvalue = CShort(tempDataRow(2))
            dayvalue = CShort(tempDataRow(3))

            ' Year, month and day become zero-based indices; for example 1990-03-15 with tmxminyr
            ' 1989 stores at (index, 1, 2, 14). Rows for unlisted stations are skipped.
            If index >= 0 Then tmaxvalues(index, yearvalue - Dimensions.tmxminyr, monthvalue - 1, dayvalue - 1) = CSng(tempDataRow(4))
        Next

        '--------------------------------------------------------------------------------
        'Now write the values to the tmx file
        '--------------------------------------------------------------------------------

        For yr = 0 To Dimensions.tmxmaxyr - Dimensions.tmxminyr
            Dim yrvalue As Short
            yrvalue = Dimensions.tmxminyr + yr

            For mon = 0 To 11
                Dim monvalue As Short = mon + 1
                For k = 0 To nids - 1
                    Dim mystr As String = ""
                    ' Layout: year right-aligned in 4, two spaces, month right-aligned in 2, a
                    ' space, then the station id padded or truncated to 12.
                    mystr = Space(4 - Len(yrvalue.ToString)) & yrvalue.ToString & Space(2) & Space(2 - Len(monvalue.ToString)) & monvalue.ToString & Space(1) & Left$(usedids(k), 12)
                    mystr = mystr & Space(12 - Len(Left$(usedids(k), 12)))
                    '------------------------------------------------------------
                    'determine the values to be written to the filename. Pad
                    'values with spaces before they are placed
                    '--------------------------------------------------------------

                    Dim totmx As Single = 0
                    Dim totdys As Short = 0

                    ' Days 1 to 28 exist in every month, so they are always written and counted;
                    ' "####.0" writes one decimal, for example 25.37 as "25.4" and missing as
                    ' "-999.0".
                    For i = 0 To 27
                        mystr = mystr & Space(8 - Len(tmaxvalues(k, yr, mon, i).ToString("####.0"))) & tmaxvalues(k, yr, mon, i).ToString("####.0")
                        If tmaxvalues(k, yr, mon, i) = -999 Then
                            totmx = -999
                        ElseIf totmx = -999 Then
                        Else
                            totmx = totmx + tmaxvalues(k, yr, mon, i)
                            totdys = totdys + 1
                        End If
                    Next

                    Select Case monvalue
                        ' February writes days 29 to 31 for column alignment but leaves them out
                        ' of the average, so a leap day never changes it.
                        Case 2
                            For i = 28 To 30
                                mystr = mystr & Space(8 - Len(tmaxvalues(k, yr, mon, i).ToString("####.0"))) & tmaxvalues(k, yr, mon, i).ToString("####.0")
                            Next
                        ' Thirty-day months count days 29 and 30 and write day 31 only as a
                        ' placeholder column.
                        Case 4, 6, 9, 11
                            For i = 28 To 29
                                mystr = mystr & Space(8 - Len(tmaxvalues(k, yr, mon, i).ToString("####.0"))) & tmaxvalues(k, yr, mon, i).ToString("####.0")
                                If tmaxvalues(k, yr, mon, i) = -999 Then
                                    totmx = -999
                                ElseIf totmx = -999 Then
                                Else
                                    totmx = totmx + tmaxvalues(k, yr, mon, i)
                                    totdys = totdys + 1
                                End If
                            Next
                            For i = 30 To 30
                                mystr = mystr & Space(8 - Len(tmaxvalues(k, yr, mon, i).ToString("####.0"))) & tmaxvalues(k, yr, mon, i).ToString("####.0")
                            Next
                        ' All other months count all 31 days.
                        Case Else
                            For i = 28 To 30
                                mystr = mystr & Space(8 - Len(tmaxvalues(k, yr, mon, i).ToString("####.0"))) & tmaxvalues(k, yr, mon, i).ToString("####.0")
                                If tmaxvalues(k, yr, mon, i) = -999 Then
                                    totmx = -999
                                ElseIf totmx = -999 Then
                                Else
                                    totmx = totmx + tmaxvalues(k, yr, mon, i)
                                    totdys = totdys + 1
                                End If
                            Next
                    End Select
                    ' A -999 total is written as is; otherwise the sum becomes the mean of the
                    ' counted days, for example 30 days each at 20.0 sum to 600 and give 20.0. The
                    ' result is appended right-aligned in 10 columns in "####.0".
                    If totmx = -999 Then
                    Else
                        totmx = totmx / totdys
                    End If
                    '------------------------------------------------------------
                    'Now write the final max temp value to the file and WriteLine
                    'the record to the filename.
                    '----------------------------------------------------------------------
                    mystr = mystr & Space(10 - Len(totmx.ToString("####.0"))) & totmx.ToString("####.0")

                    ' Lines are ordered by year, then month, then station.
                    f.WriteLine(mystr)
                Next

            Next

        Next

        Finally
            f.Close()
        End Try


    End Sub

End Module
