' Writes the structure-location text file from the target dataset and reads several fixed-column
' text files into tables of the source dataset. Each loader follows the same pattern. It resolves
' the file name against the module-level datapath and clears its tables. Then it reads lines one
' at a time: lines starting with "#" go to a copied-records table with a running index, the first
' other line is a header that is stored the same way and gives the year range, and every later
' line is parsed into data rows. The loaders share module-level year bounds, calendar-year flags
' and datapath. The RCU loader sets datapath from its own folder, so relative names passed to the
' other loaders resolve against that folder only after it has run.
Imports System.Data.OleDb, System.IO, Excel = Microsoft.Office.Interop.Excel

Partial Module PublicFunctions

    ''' <summary>
    ''' Writes the header block first, then one record-1 line per row of the "structures" table,
    ''' each followed directly by its record-2+ climate-station lines. Rows are written in table
    ''' order with no sorting.
    ''' </summary>
    Public Sub CreateSTRFileFromTargetDataset(ByVal myFileName As String)

        Dim i As Integer
        ' The file named is created or overwritten. The name is used exactly as passed, with no
        ' datapath completion.
        Using sw As New StreamWriter(myFileName)
        Dim myRow As DataRow

        'write the file header
        sw.WriteLine("# Created by the StateCU Wizard on: " & Date.Now & " by user: " & My.User.Name)
        ' Every table_list row whose name is 'structures' adds one "# note" line. With no such
        ' row, no note lines are written. The loop runs i from 1 and reads index i - 1.
        Dim rowList() As DataRow = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures'")
        For i = 1 To rowList.Length
            sw.WriteLine("# " & rowList(i - 1).Item("note").ToString)
        Next
        sw.WriteLine("#------------------------------------------------")
        sw.WriteLine("#>")
        sw.WriteLine("#>  StateCU CU Locations (STR) File")
        sw.WriteLine("#>")
        sw.WriteLine("#>  Record 1 format (a12,f6.2,11x,a10,10x,i8,2x,a24,i4,f8.4)")
        sw.WriteLine("#>")
        sw.WriteLine("#>  ID       base_id:  CU Location identifier")
        sw.WriteLine("#>  Latitude    blat:  Latitude (decimal degrees)")
        sw.WriteLine("#>  Elevation   elev:  Elevation (feet)")
        sw.WriteLine("#>  Region1  ttcount:  Region1 (e.g., County)")
        sw.WriteLine("#>  Region2    tthuc:  Region2 (e.g., Hydrologic Unit)")
        sw.WriteLine("#>                     Optional")
        sw.WriteLine("#>  Name     base_id:  CU Location name")
        sw.WriteLine("#>  NCli            :  Number of climate stations")
        sw.WriteLine("#>  AWC             :  Available water content (fraction)")
        sw.WriteLine("#>")
        sw.WriteLine("#>  Record 2+ format (a12,f6.2,3f9.2)")
        sw.WriteLine("#>")
        sw.WriteLine("#>  ClimID          :  Climate station identifier")
        sw.WriteLine("#>  TmpWT           :  Temperature station weight (fraction)")
        sw.WriteLine("#>  PptWT           :  Precipitation station weight (fraction)")
        sw.WriteLine("#>                     Weights for each type should add to 1.0")
        sw.WriteLine("#>  OroTmpAdj       :  Orographic temperature station adjustment (DEGF/1000 FT)")
        sw.WriteLine("#>  OroPptAdj       :  Orographic precipitation station adjustment (fraction)")
        sw.WriteLine("#>")
        sw.WriteLine("#>    ID     Lat  Elevation   Region1             Region2       Name               NCli  AWC")
        sw.WriteLine("#>---------eb----eb-------bxxb--------exxxxxxxxxxb------exxb----------------------eb--eb------e")
        sw.WriteLine("#>")
        sw.WriteLine("#> ClimID    TmpWT  PptWt  OroTmpAdj OroPptAdj")
        sw.WriteLine("#>---------eb----eb-------eb-------eb-------e")

        'write the data records
        For Each myRow In StateCUTargetDataSet.Tables("structures").Rows
            With myRow
                ' Builds a 95-character line: wdid left-justified in 12, latitude right-justified
                ' in 6, elevation right-justified in 9, two spaces, region1 in 20, region2 in 8,
                ' two spaces, name in 24, station count right-justified in 4, and available water
                ' content right-justified in 8 with four decimals. For example, latitude 39.5
                ' formats as "39.50", which is 5 characters, so one space is put in front of it.
                ' Text fields longer than their width are cut by Left.
                sw.WriteLine(Left((.Item("wdid")), 12) & _
                    Space(12 - Len(Left(.Item("wdid"), 12))) & _
                    Space(6 - Len(Left(Format(.Item("latitude"), "#0.00"), 6))) & _
                    Left(Format(.Item("latitude"), "#0.00"), 6) & _
                    Space(9 - Len(Format(.Item("elevation"), "###0.00"))) & _
                    Format(.Item("elevation"), "###0.00") & _
                    Space(2) & _
                    Left(.Item("region1"), 20) & _
                    Space(20 - Len(Left(.Item("region1"), 20))) & _
                    Left(.Item("region2"), 8) & _
                    Space(8 - Len(Left(.Item("region2"), 8))) & _
                    Space(2) & _
                    Left(.Item("name"), 24) & _
                    Space(24 - Len(Left(.Item("name"), 24))) & _
                    Space(4 - Len(Format(.Item("climate_station_count"), "#0"))) & _
                    Format(.Item("climate_station_count"), "#0") & _
                    Space(8 - Len(Format(.Item("avail_water_content"), "#0.0000"))) & _
                    Format(.Item("avail_water_content"), "#0.0000"))

                'now write the records for each climate station that makes up the structures
                Dim mySWRow As DataRow
                ' Finds the climate-station rows whose wdid equals this structure's wdid. A
                ' structure with no match is written with no record-2 lines.
                Dim rowList2() As DataRow = StateCUTargetDataSet.Tables("structures_to_climate_stations").Select("wdid = '" & .Item("wdid") & "'")
                For Each mySWRow In rowList2
                    With mySWRow
                        ' Builds a 45-character line: id left-justified in 12, temp_weight
                        ' right-justified in 6, then precip_weight, temp_adj and precip_adj, each
                        ' right-justified in 9 with two decimals. For example, a weight of 0.5
                        ' becomes "0.50", padded with two spaces to 6 characters.
                        sw.WriteLine(Left((.Item("id")), 12) & _
                            Space(12 - Len(Left(.Item("id"), 12))) & _
                            Space(6 - Len(Format(.Item("temp_weight"), "#0.00"))) & _
                            Format(.Item("temp_weight"), "#0.00") & _
                            Space(9 - Len(Format(.Item("precip_weight"), "#0.00"))) & _
                            Format(.Item("precip_weight"), "#0.00") & _
                            Space(9 - Len(Format(.Item("temp_adj"), "#0.00"))) & _
                            Format(.Item("temp_adj"), "#0.00") & _
                            Space(9 - Len(Format(.Item("precip_adj"), "#0.00"))) & _
                            Format(.Item("precip_adj"), "#0.00"))
                    End With
                Next
            End With
        Next
        ' Closes the writer before the Using block ends, so all buffered lines are flushed to the
        ' file at this point.
        sw.Close()
        End Using


    End Sub

    ''' <summary>
    ''' Changes the caller's variable in place because it is ByRef. A name that already counts as a
    ''' path is returned untouched; any other name gets datapath and a separator put in front.
    ''' </summary>
    Public Sub CompleteStateCUFileName(ByRef myFileName As String)

        ' Only a drive letter ("C:..."), a leading backslash or a leading "/" counts as a path; a relative name
        ' such as "sub\file.cds" still gets datapath put in front.
        If Mid(myFileName, 2, 1) = ":" Or Mid(myFileName, 1, 1) = "\" Or Mid(myFileName, 1, 1) = "/" Then
            'there is a path in the file name - don't put datapath information in front of the name or user defined path - nothing to do
            Exit Sub
        End If

        'no path is listed in the file name; see if there is a slash at the end of datapath
        If Mid(datapath, Len(datapath), 1) = "\" Then
            ' datapath already ends in a backslash, as a root such as "C:\" does, so adding
            ' another would give a doubled separator.
            myFileName = datapath & myFileName
        Else
            ' For example, datapath "D:\proj" and name "x.cds" give "D:\proj\x.cds".
            myFileName = datapath & "\" & myFileName
        End If
    End Sub


    ''' <summary>
    ''' Loads crop-area records into "structures_to_crops" and keeps comments and the header in
    ''' "cds_copied_records". Returns True on reaching end of file and False on any exception.
    ''' </summary>
    Public Function LoadCDSFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        ' myFileName is ByVal here, so the completed path changes only this local copy, not the
        ' caller's string.
        CompleteStateCUFileName(myFileName)   'adds default folder

        ' Any exception, such as a missing file, returns False. Rows added before the failure stay
        ' in the tables.
        Try
            Using aStreamReader As New StreamReader(myFileName)
                ' The tables are cleared only after the reader has opened the file, so a file that
                ' cannot be opened leaves the earlier contents in place.
                StateCUSourceDataSet.Tables("cds_copied_records").Clear()
                StateCUSourceDataSet.Tables("structures_to_crops").Clear()
                Dim record As String
                Dim intRecordIndex As Integer = 0
                Dim aTempRow As DataRow
                Dim year, crop_flag As Integer
                Dim acreage As Single
                Dim wdid As String
                Dim crop_name As String
                Dim crop_acres As Single
                Dim area_units As Single
                Dim ncropsread As Integer

                'initialize the min and max years
                cdsminyr = 9999
                ' The sentinels 9999 and 0 stay unchanged if the file has no header line.
                cdsmaxyr = 0

                ' Together these two flags form a small state machine. While crop_area_flag is
                ' False, the next non-comment line is the header. After that, field_units_flag
                ' True means the next line is a structure/year line, and False means it is a crop
                ' line.
                Dim crop_area_flag As Boolean = False
                Dim field_units_flag As Boolean = False

                Do
                    ' At end of file ReadLine returns Nothing, and Len(Nothing) is 0. That pass
                    ' takes the empty-record branch, and then the loop test ends the loop.
                    record = aStreamReader.ReadLine
                    If Len(record) > 0 Then
                        Select Case Left$(record, 1)
                            Case "#" 'comment record; add it to the source data set for later reuse.  
                                aTempRow = StateCUSourceDataSet.Tables("cds_copied_records").NewRow
                                aTempRow!record_index = intRecordIndex
                                aTempRow!record_text = record
                                StateCUSourceDataSet.Tables("cds_copied_records").Rows.Add(aTempRow)
                                intRecordIndex = intRecordIndex + 1
                            Case Else 'not a comment, read it
                                If crop_area_flag Then
                                    'read a crop area record.  
                                    If field_units_flag Then
                                        'read a field units record.  This is the first record.
                                        year = Val(Trim(Mid$(record, 1, 5)))
                                        ' Structure/year line columns: year in 1-5, wdid in 6-35,
                                        ' area units in 36-45 and crop count in 46-55. Val returns
                                        ' 0 for blank or non-numeric text instead of failing.
                                        wdid = Trim(Mid$(record, 6, 30))
                                        area_units = Val(Trim(Mid$(record, 36, 10)))
                                        ncropsread = Val(Trim(Mid$(record, 46, 10)))
                                        ' A count of 0 leaves the reader expecting another
                                        ' structure/year line, so that structure/year gets no crop
                                        ' rows.
                                        If ncropsread = 0 Then
                                            field_units_flag = True     'all records are of this type
                                        Else
                                            field_units_flag = False    'next record is a crop
                                            ' Resets the crop counter so the next crop lines are
                                            ' counted against ncropsread.
                                            crop_flag = 0       'initialize the crop flag to start with the first crop
                                        End If
                                    Else
                                        'read a crop record (second or later record)
                                        crop_flag = crop_flag + 1
                                        ' Crop line columns: name in 6-35, crop_acres in 36-45 and
                                        ' acreage in 46-55.
                                        crop_name = Trim(Mid$(record, 6, 30))
                                        crop_acres = Val(Trim(Mid$(record, 36, 10)))
                                        Dim acreage_str As String
                                        acreage_str = Trim(Mid$(record, 46, 10))
                                        ' Only a blank acreage column triggers the product. For
                                        ' example, crop_acres 0.25 with area_units 400 gives 100.
                                        ' An explicit "0" in the column stays 0.
                                        If acreage_str = "" Then
                                            acreage = crop_acres * area_units
                                        Else
                                            acreage = Val(acreage_str)
                                        End If
                                        ' Each crop row takes wdid and year from the most recent
                                        ' structure/year line.
                                        aTempRow = StateCUSourceDataSet.Tables("structures_to_crops").NewRow
                                        aTempRow!wdid = wdid
                                        aTempRow!crop_name = crop_name
                                        aTempRow!year = year
                                        aTempRow!acreage = acreage
                                        StateCUSourceDataSet.Tables("structures_to_crops").Rows.Add(aTempRow)
                                        ' With ncropsread 3, the first two crop lines leave the
                                        ' flag False, and the third sets it True so the next line
                                        ' is read as a structure/year line.
                                        If crop_flag >= ncropsread Then
                                            'all the crop records have been read; the next record should be a field units record
                                            field_units_flag = True
                                        Else
                                            field_units_flag = False
                                        End If
                                    End If
                                Else
                                    'read a crop area header line
                                    'add it to the source data set for reuse
                                    aTempRow = StateCUSourceDataSet.Tables("cds_copied_records").NewRow
                                    ' Uses the same running index as the comment lines, so
                                    ' comments and the header keep their original order in the
                                    ' copied-records table.
                                    aTempRow!record_index = intRecordIndex
                                    aTempRow!record_text = record
                                    StateCUSourceDataSet.Tables("cds_copied_records").Rows.Add(aTempRow)
                                    intRecordIndex = intRecordIndex + 1
                                    'make sure subsequent records are read into the sourcedataset
                                    crop_area_flag = True
                                    'get the year range from the header line
                                    cdsminyr = Val(Trim$(Mid$(record, 7, 4)))
                                    ' The header gives the minimum year from columns 7-10 and the
                                    ' maximum from 22-25. Unlike the DDH and PVH loaders, this one
                                    ' applies no calendar or water-year adjustment.
                                    cdsmaxyr = Val(Trim(Mid(record, 22, 4).ToString))
                                    'make sure the next record is a field units record
                                    field_units_flag = True
                                End If
                        End Select
                    Else
                        'empty record
                    End If
                Loop Until record Is Nothing

                ' Closing inside Using is harmless. The reader is disposed again when the block
                ' ends.
                aStreamReader.Close()
            End Using

            ' Reached only after every line was read without an exception.
            Return True

        Catch ex As Exception
            'Error in file.
            'Cancel import.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Loads monthly diversion records into "structures_diversions" and keeps comments and the
    ''' header in "ddh_copied_records". It also sets ddhminyr, ddhmaxyr and ddhcalyr.
    ''' </summary>
    Public Function LoadDDHFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        CompleteStateCUFileName(myFileName)   'adds default folder

        Try
            Using aStreamReader As New StreamReader(myFileName)
                ' As in the CDS loader, the tables are cleared only once the file has opened.
                StateCUSourceDataSet.Tables("ddh_copied_records").Clear()
                StateCUSourceDataSet.Tables("structures_diversions").Clear()
                Dim record As String
                Dim intRecordIndex As Integer = 0
                Dim aTempRow As DataRow
                ' Stays False until the first non-comment line, which is treated as the header.
                ' Every later non-comment line is a data line.
                Dim original_data_flag As Boolean = False
                Dim year As Integer
                Dim month As Integer
                Dim wdid As String
                Dim diversion As Single

                'initialize the min and max years
                ddhminyr = 9999
                ddhmaxyr = 0

                Do
                    record = aStreamReader.ReadLine
                    If Len(record) > 0 Then
                        Select Case Left$(record, 1)
                            Case "#" 'comment record; add it to the source data set for later reuse.  
                                aTempRow = StateCUSourceDataSet.Tables("ddh_copied_records").NewRow
                                aTempRow!record_index = intRecordIndex
                                aTempRow!record_text = record
                                StateCUSourceDataSet.Tables("ddh_copied_records").Rows.Add(aTempRow)
                                intRecordIndex = intRecordIndex + 1
                            Case Else 'not a comment, read it
                                'see if we have read the header lines
                                If original_data_flag Then
                                    ' Int16.Parse and Single.Parse throw on blank or non-numeric
                                    ' text, unlike Val. One bad field ends the whole load with
                                    ' False and leaves partly filled tables.
                                    year = Int16.Parse(Trim$(Mid$(record, 1, 4)))
                                    ' The wdid comes from columns 6-17. The year comes from
                                    ' columns 1-4.
                                    wdid = Trim(Mid(record, 6, 12).ToString)
                                    For month = 1 To 12
                                        ' Month m is read from an 8-character field starting at
                                        ' column 18 + (m - 1) * 8. For example, month 1 uses
                                        ' columns 18-25 and month 12 uses columns 106-113.
                                        diversion = Single.Parse(Trim$(Mid$(record, 18 + (month - 1) * 8, 8)))
                                        ' Each data line yields exactly 12 rows, one per month,
                                        ' all with the same wdid and year.
                                        aTempRow = StateCUSourceDataSet.Tables("structures_diversions").NewRow
                                        aTempRow!wdid = wdid
                                        aTempRow!year = year
                                        aTempRow!month = month
                                        aTempRow!diversion = diversion
                                        StateCUSourceDataSet.Tables("structures_diversions").Rows.Add(aTempRow)
                                    Next
                                Else
                                    'add the header line to the sourcedataset for later reuse
                                    aTempRow = StateCUSourceDataSet.Tables("ddh_copied_records").NewRow
                                    aTempRow!record_index = intRecordIndex
                                    aTempRow!record_text = record
                                    StateCUSourceDataSet.Tables("ddh_copied_records").Rows.Add(aTempRow)
                                    intRecordIndex = intRecordIndex + 1
                                    original_data_flag = True
                                    'get the year range from the header line
                                    ddhminyr = Val(Trim$(Mid$(record, 7, 4)))
                                    ddhmaxyr = Val(Trim(Mid(record, 22, 4).ToString))
                                    ' Columns 33-35 are compared case-insensitively against "cyr".
                                    ' Any other text, including blanks, is treated as water-year
                                    ' data.
                                    If LCase(Mid$(record, 33, 3)) = "cyr" Then
                                        ddhcalyr = True
                                    Else
                                        ddhcalyr = False
                                        ' For example, a header minimum of 1950 on a non-"cyr"
                                        ' file leaves ddhminyr at 1951. The maximum year is not
                                        ' changed.
                                        ddhminyr = ddhminyr + 1 'for water year values, we actually start at the previous year
                                    End If
                                End If
                        End Select
                    Else
                        'empty record
                    End If
                Loop Until record Is Nothing

                ' As in the CDS loader, closing inside Using is harmless.
                aStreamReader.Close()
            End Using

            ' True means end of file was reached without any parse or I/O exception.
            Return True

        Catch ex As Exception
            'Error in file.
            'Cancel import.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same layout and steps as the DDH loader, but it fills "structures_pumping" and
    ''' "pvh_copied_records" and sets pvhminyr, pvhmaxyr and pvhcalyr.
    ''' </summary>
    Public Function LoadPVHFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        CompleteStateCUFileName(myFileName)   'adds default folder

        Try
            Using aStreamReader As New StreamReader(myFileName)
                StateCUSourceDataSet.Tables("pvh_copied_records").Clear()
                StateCUSourceDataSet.Tables("structures_pumping").Clear()
                Dim record As String
                Dim intRecordIndex As Integer = 0
                Dim aTempRow As DataRow
                Dim original_data_flag As Boolean = False
                Dim year As Integer
                Dim month As Integer
                Dim wdid As String
                Dim pumping As Single

                'initialize the min and max years
                pvhminyr = 9999
                pvhmaxyr = 0

                Do
                    record = aStreamReader.ReadLine
                    If Len(record) > 0 Then
                        Select Case Left$(record, 1)
                            Case "#" 'comment record; add it to the source data set for later reuse.  
                                aTempRow = StateCUSourceDataSet.Tables("pvh_copied_records").NewRow
                                aTempRow!record_index = intRecordIndex
                                aTempRow!record_text = record
                                StateCUSourceDataSet.Tables("pvh_copied_records").Rows.Add(aTempRow)
                                intRecordIndex = intRecordIndex + 1
                            Case Else 'not a comment, read it
                                'see if we have read the header lines
                                If original_data_flag Then
                                    ' Strict parsing, as in the DDH loader: a blank or non-numeric
                                    ' year or month field makes the whole load return False.
                                    year = Int16.Parse(Trim$(Mid$(record, 1, 4)))
                                    wdid = Trim(Mid(record, 6, 12).ToString)
                                    For month = 1 To 12
                                        ' Uses the same 8-column monthly fields starting at column
                                        ' 18 as the DDH loader.
                                        pumping = Single.Parse(Trim$(Mid$(record, 18 + (month - 1) * 8, 8)))
                                        aTempRow = StateCUSourceDataSet.Tables("structures_pumping").NewRow
                                        aTempRow!wdid = wdid
                                        aTempRow!year = year
                                        aTempRow!month = month
                                        aTempRow!pumping = pumping
                                        StateCUSourceDataSet.Tables("structures_pumping").Rows.Add(aTempRow)
                                    Next
                                Else
                                    'add the header line to the sourcedataset for later reuse
                                    aTempRow = StateCUSourceDataSet.Tables("pvh_copied_records").NewRow
                                    aTempRow!record_index = intRecordIndex
                                    aTempRow!record_text = record
                                    StateCUSourceDataSet.Tables("pvh_copied_records").Rows.Add(aTempRow)
                                    intRecordIndex = intRecordIndex + 1
                                    original_data_flag = True
                                    'get the year range from the header line
                                    pvhminyr = Val(Trim$(Mid$(record, 7, 4)))
                                    pvhmaxyr = Val(Trim(Mid(record, 22, 4).ToString))
                                    ' The "cyr" test in columns 33-35 decides pvhcalyr. For any
                                    ' other text, the minimum year goes up by 1.
                                    If LCase(Mid$(record, 33, 3)) = "cyr" Then
                                        pvhcalyr = True
                                    Else
                                        pvhcalyr = False
                                        pvhminyr = pvhminyr + 1 'for water year values, we actually start at the previous year
                                    End If
                                End If
                        End Select
                    Else
                        'empty record
                    End If
                Loop Until record Is Nothing

                aStreamReader.Close()
            End Using

            ' Reached only after the whole file parsed without an exception.
            Return True

        Catch ex As Exception
            'Error in file.
            'Cancel import.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Loads yearly records into four tables keyed by wdid and year (efficiency, irrigation method,
    ''' maximum pumping and groundwater mode) and keeps comments and the header in
    ''' "ipy_copied_records".
    ''' </summary>
    Public Function LoadIPYFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        CompleteStateCUFileName(myFileName)   'adds default folder

        Try
            Using aStreamReader As New StreamReader(myFileName)
                ' All five tables are cleared together, so they always reflect the same file after
                ' a load.
                StateCUSourceDataSet.Tables("ipy_copied_records").Clear()
                StateCUSourceDataSet.Tables("structures_efficiency").Clear()
                StateCUSourceDataSet.Tables("structures_irrigation_method").Clear()
                StateCUSourceDataSet.Tables("structures_max_pumping").Clear()
                StateCUSourceDataSet.Tables("structures_gwmode").Clear()
                Dim record As String
                Dim intRecordIndex As Integer = 0
                Dim aTempRow As DataRow
                Dim original_data_flag As Boolean = False
                Dim year As Integer
                Dim id As String
                ' These locals are filled through the ByRef arguments of blnReadIPYFileRecord for
                ' each data line.
                Dim canal_eff, flood_eff, sprinkler_eff, sw_only_flood_acres, sw_only_sprinkler_acres, sw_gw_flood_acres, sw_gw_sprinkler_acres As Single
                Dim max_monthly_pumping_af As Single
                Dim gwmode As Integer
                Dim data_version As Single

                'initialize the min and max years
                ipyminyr = 9999
                ipymaxyr = 0

                'read the data records for the page
                Do
                    record = aStreamReader.ReadLine
                    If Len(record) > 0 Then
                        Select Case Left$(record, 1)
                            Case "#" 'comment record; add it to the source data set for later reuse.  
                                aTempRow = StateCUSourceDataSet.Tables("ipy_copied_records").NewRow
                                aTempRow!record_index = intRecordIndex
                                aTempRow!record_text = record
                                StateCUSourceDataSet.Tables("ipy_copied_records").Rows.Add(aTempRow)
                                intRecordIndex = intRecordIndex + 1
                            Case Else 'not a comment, read it
                                'see if we have read the header lines
                                If original_data_flag Then
                                    ' Rows are added only when blnReadIPYFileRecord returns True.
                                    ' A line for which it returns False is skipped without ending
                                    ' the load.
                                    If blnReadIPYFileRecord(record, year, id, canal_eff, flood_eff, sprinkler_eff, sw_only_flood_acres, sw_only_sprinkler_acres, sw_gw_flood_acres, sw_gw_sprinkler_acres, max_monthly_pumping_af, gwmode, data_version) Then

                                        aTempRow = StateCUSourceDataSet.Tables("structures_efficiency").NewRow
                                        aTempRow!wdid = id
                                        aTempRow!year = year
                                        ' Efficiencies are divided by 100, so a value of 65 is
                                        ' stored as 0.65. The acreages, pumping and gwmode below
                                        ' are stored as read.
                                        aTempRow!canal_efficiency = canal_eff / 100.0
                                        aTempRow!flood_efficiency = flood_eff / 100.0
                                        aTempRow!sprinkler_efficiency = sprinkler_eff / 100.0
                                        StateCUSourceDataSet.Tables("structures_efficiency").Rows.Add(aTempRow)

                                        ' Each accepted line adds exactly one row to each of the
                                        ' four tables, so the tables stay in step by wdid and
                                        ' year.
                                        aTempRow = StateCUSourceDataSet.Tables("structures_irrigation_method").NewRow
                                        aTempRow!wdid = id
                                        aTempRow!year = year
                                        aTempRow!sw_flood_acreage = sw_only_flood_acres
                                        aTempRow!sw_sprinkler_acreage = sw_only_sprinkler_acres
                                        aTempRow!sw_gw_flood_acreage = sw_gw_flood_acres
                                        aTempRow!sw_gw_sprinkler_acreage = sw_gw_sprinkler_acres
                                        StateCUSourceDataSet.Tables("structures_irrigation_method").Rows.Add(aTempRow)

                                        aTempRow = StateCUSourceDataSet.Tables("structures_max_pumping").NewRow
                                        aTempRow!wdid = id
                                        aTempRow!year = year
                                        aTempRow!max_monthly_pumping_af = max_monthly_pumping_af
                                        StateCUSourceDataSet.Tables("structures_max_pumping").Rows.Add(aTempRow)

                                        aTempRow = StateCUSourceDataSet.Tables("structures_gwmode").NewRow
                                        aTempRow!wdid = id
                                        aTempRow!year = year
                                        aTempRow!gwmode = gwmode
                                        StateCUSourceDataSet.Tables("structures_gwmode").Rows.Add(aTempRow)

                                    Else
                                        'record was withdrawn; it was not read into the array correctly

                                    End If
                                Else
                                    'add the header line to the sourcedataset for later reuse
                                    aTempRow = StateCUSourceDataSet.Tables("ipy_copied_records").NewRow
                                    aTempRow!record_index = intRecordIndex
                                    aTempRow!record_text = record
                                    StateCUSourceDataSet.Tables("ipy_copied_records").Rows.Add(aTempRow)
                                    intRecordIndex = intRecordIndex + 1
                                    original_data_flag = True
                                    'get the year range from the header line
                                    ipyminyr = Val(Trim$(Mid$(record, 7, 4)))
                                    ' Only the year range is read from this header. No
                                    ' calendar-year check is made and the minimum year is not
                                    ' adjusted.
                                    ipymaxyr = Val(Trim(Mid(record, 22, 4).ToString))
                                End If
                        End Select
                    Else
                        'empty record
                    End If
                Loop Until record Is Nothing

                aStreamReader.Close()
            End Using

            ' Lines skipped by the record reader do not change this result.
            Return True

        Catch ex As Exception
            'Error in file.
            'Cancel import.
            Return False
        End Try

    End Function

    Public Function ipy_record_parser(ByRef record As String, ByRef year As Integer, ByRef id As String, ByRef canal_eff As Single, ByRef flood_eff As Single, ByRef sprinkler_eff As Single, ByRef sw_only_flood_acres As Single, ByRef sw_only_sprinkler_acres As Single, ByRef sw_gw_flood_acres As Single, ByRef sw_gw_sprinkler_acres As Single, ByRef max_monthly_pumping_af As Single, ByRef gwmode As Integer) As Boolean


    End Function

    ''' <summary>
    ''' Reads a parameter file as keyword/value lines and then rebuilds the related source data. The
    ''' path is used exactly as given because CompleteStateCUFileName is not called here.
    ''' </summary>
    Public Function LoadRCUFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        Try
            Using aStreamReader As New StreamReader(myFileName)
                ' Clears only the RCU copied-records table. Other tables are refilled by the calls
                ' after the read loop.
                StateCUSourceDataSet.Tables("rcu_copied_records").Clear()

                'get the copied path
                datapath = My.Computer.FileSystem.GetFileInfo(myFileName).DirectoryName
                ' datapath has already been set to the folder of this file. For example,
                ' "D:\proj\a.rcu" gives "D:\proj", and later loaders then resolve "x.cds" to
                ' "D:\proj\x.cds".
                Dim record As String
                Dim intRecordIndex As Integer = 0
                Dim aTempRow As DataRow

                Do
                    record = aStreamReader.ReadLine
                    If Len(record) > 0 Then
                        Select Case Left$(record, 1)
                            Case "#" 'comment record; add it to the source data set for later reuse.  
                                aTempRow = StateCUSourceDataSet.Tables("rcu_copied_records").NewRow
                                aTempRow!record_index = intRecordIndex
                                aTempRow!record_text = record
                                StateCUSourceDataSet.Tables("rcu_copied_records").Rows.Add(aTempRow)
                                intRecordIndex = intRecordIndex + 1
                            Case Else 'not a comment, read it
                                Dim keyword As String = ""
                                Dim value As String = ""
                                ' GetRCUParameters splits the line into keyword and value through
                                ' its ByRef arguments. Each returned pair is applied at once in
                                ' file order, so a repeated keyword ends with its last value.
                                If OpenScenario.GetRCUParameters(record, keyword, value) Then
                                    'assume all valid records at this point
                                    OpenScenario.SetRCUParameters(keyword, value)
                                Else
                                    'ignore the record; it has no equal sign at all
                                End If
                        End Select
                    Else
                        'empty record
                    End If
                Loop Until record Is Nothing

                ' Every parameter line has been applied before the calls below run.
                aStreamReader.Close()


                'when the RCU file is opened, reconnect to the GIS data
                'this is the same as code in the treeViewLoadForm.DoWork method.
                process_shape_files()
                ' gisfile is cleared after process_shape_files, so LoadRCUDataIntoSourceDataSet
                ' runs with gisfile empty.
                gisfile = ""
                ' It runs inside the Try, so an exception raised here also makes the function
                ' return False, even though the file itself was read.
                LoadRCUDataIntoSourceDataSet()


            End Using
            ' True means the file was read and both follow-up calls finished without an exception.
            Return True

        Catch ex As Exception
            'Error in file.
            'Cancel import.
            Return False
        End Try

    End Function

End Module
