Option Explicit On

Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.Win32.Registry
Imports Microsoft.Office.Interop
Imports System.Math

Partial Module PublicFunctions
    'Private declares
    'PUBLIC functions

    '**********************************************************
    'LoadDDDFileIntoSourceDataset  
    'Read contents of an DDD file into the source dataset in stateCU program
    'ddd_copied_records   : holds a copy of the comment records at the beginning
    '                       of the file.
    'structures_daily_ddd : table with one record per day, month, year and
    '                       CU location, diversion (depletion) for that day
    'Function returns True (success) or False (failure)
    'Created 2/17/2000
    'Revisions:
    '  3/2/2013 - Added code to "wrap up" the program with End if the header cannot be read
    '**********************************************************
    Public Function LoadDDDFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        Const HEADERPERIOD_INDEX As Integer = 7
        Const HEADERLOCATION_INDEX As Integer = 22
        Const HEADERYEARTYPE_INDEX As Integer = 33
        Const YEAR_INDEX As Integer = 1
        Const CULOCATION_INDEX As Integer = 10
        Const DIVERSION_INDEX As Integer = 22


        Dim myInputRecord As String
        Dim i_record As Integer
        Dim i_day As Short
        Dim in_diversion_block As Boolean
        Dim i_year As Short
        Dim i_month As Short
        Dim location_id As String
        Dim diversion As Single


        Dim mydatatable As DataTable
        Dim myDataRow As DataRow

        CompleteStateCUFileName(myFileName)
        Try
            'create stream reader object and assign to open file
            Using myStreamReader As StreamReader = New StreamReader(myFileName)
                'clear the tables in the source dataset
                StateCUSourceDataSet.Tables("ddd_copied_records").Clear()
                StateCUSourceDataSet.Tables("structures_daily_ddd").Clear()

                'set initial values
                i_record = 0
                in_diversion_block = False

                'set data extents
                dddMinYr = 9999
                dddMaxYr = 0

                ' read through file line-by-line
                Do

                    'read a line from the file
                    myInputRecord = myStreamReader.ReadLine()

                    'determine what changes to make to the dataset
                    If Len(myInputRecord) > 0 Then
                        ' The comment test comes before the block test, so "#" lines anywhere
                        ' in the file, even after the header, are copied and never parsed as
                        ' data. record_index keeps their order interleaved with the header
                        ' line.
                        If Left(myInputRecord, 1) = "#" Then
                            'comment record
                            'write to ddd_copied_records
                            mydatatable = StateCUSourceDataSet.Tables("ddd_copied_records")
                            myDataRow = mydatatable.NewRow
                            myDataRow("record_index") = i_record
                            myDataRow("record_text") = myInputRecord
                            mydatatable.Rows.Add(myDataRow)
                            mydatatable = Nothing
                            i_record = i_record + 1

                        ElseIf in_diversion_block Then
                            'record containing data for a year and CU location

                            i_year = Int16.Parse(Trim(Mid(myInputRecord, YEAR_INDEX, 4)))
                            ' The month sits in columns 7-8, between the year in columns 1-4
                            ' and the location in columns 10-21.
                            i_month = Int16.Parse(Trim(Mid(myInputRecord, 7, 2)))
                            location_id = Trim(Mid(myInputRecord, CULOCATION_INDEX, 12))

                            ' Every data line yields 31 rows, even for days past the end of
                            ' shorter months, so February still gets days 29-31 with whatever
                            ' the file holds there.
                            For i_day = 1 To 31
                                ' Day d is read from the 8-character field at column 22 + (d -
                                ' 1) * 8, so day 1 is columns 22-29 and day 31 is columns
                                ' 262-269. If a line is shorter than that, Single.Parse gets
                                ' an empty string, throws, and the whole load returns False.
                                diversion = Single.Parse(Trim(Mid(myInputRecord, DIVERSION_INDEX + (i_day - 1) * 8, 8)))
                                'create a structures_daily_ddd record for this day
                                mydatatable = StateCUSourceDataSet.Tables("structures_daily_ddd")
                                myDataRow = mydatatable.NewRow
                                myDataRow("wdid") = location_id
                                myDataRow("year") = i_year
                                myDataRow("month") = i_month
                                myDataRow("day") = i_day
                                myDataRow("diversion") = diversion
                                mydatatable.Rows.Add(myDataRow)
                                mydatatable = Nothing
                            Next i_day
                        Else
                            'header record
                            'write to ddd_copied_records
                            mydatatable = StateCUSourceDataSet.Tables("ddd_copied_records")
                            myDataRow = mydatatable.NewRow
                            myDataRow("record_index") = i_record
                            myDataRow("record_text") = myInputRecord
                            mydatatable.Rows.Add(myDataRow)
                            mydatatable = Nothing
                            i_record = i_record + 1
                            ' Only the first non-comment line is the header. From here on
                            ' every non-comment line is parsed as data. If either header year
                            ' fails to parse, End stops the whole application instead of
                            ' returning False.
                            in_diversion_block = True

                            'read header record for year min/max and year type
                            If Not Int16.TryParse(Mid(myInputRecord, HEADERPERIOD_INDEX, 4), dddMinYr) Then
                                'year was not found
                                MsgBox("Error: could not read min year from header record in file: " & myFileName)
                                End
                            End If
                            ' The max year is the four characters starting at column 22, taken
                            ' from HEADERLOCATION_INDEX.
                            If Not Int16.TryParse(Mid(myInputRecord, HEADERLOCATION_INDEX, 4), dddMaxYr) Then
                                MsgBox("Error: could not read max year from header record in file: " & myFileName)
                                End
                            End If

                            'the year type follows the period in the header record
                            If LCase(Mid(myInputRecord, HEADERYEARTYPE_INDEX, 3)) = "cyr" Then
                                'calendar year is default
                                dddCalYr = True
                            Else
                                'this is a water year!  set global boolean to false
                                dddCalYr = False
                            End If
                        End If
                    Else
                        'empty line or end of file
                    End If

                Loop Until myInputRecord Is Nothing

                'close the input file
                myStreamReader.Close()

            End Using

            Return True

        Catch pException As Exception

            ' Rows added before a failure stay in the tables, since the tables were cleared
            ' before reading began. False does not mean the tables are empty.
            Return False
        End Try


    End Function
    '**********************************************************
    'LoadPPTFileIntoSourceDataset  
    'Read contents of an PPT file into the source dataset in stateCU program
    'ppt_copied_records   : holds a copy of the comment records at the beginning
    '                       of the file.
    'stations_precip      : table with one record per month, year and station,
    '                       precipitation for that month
    'Function returns True (success) or False (failure)
    'Created 12/28/07 - based on LoadDDDFileIntoSourceDataset
    '**********************************************************
    Public Function LoadPPTFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        Const HEADERPERIOD_INDEX As Integer = 7
        Const HEADERLOCATION_INDEX As Integer = 22
        Const HEADERYEARTYPE_INDEX As Integer = 33
        Const YEAR_INDEX As Integer = 1
        Const CULOCATION_INDEX As Integer = 6
        Const PRECIP_INDEX As Integer = 18

        Dim myInputRecord As String
        Dim i_record As Integer
        Dim i_month As Integer
        Dim in_diversion_block As Boolean
        Dim i_year As Integer
        Dim location_id As String
        Dim precip As Single

        Dim mydatatable As DataTable
        Dim myDataRow As DataRow


        '****************************************
        CompleteStateCUFileName(myFileName)
        Try
            'create stream reader object and assign to
            'open file
            Using myStreamReader As StreamReader = New StreamReader(myFileName)
                'clear the tables in the source dataset
                StateCUSourceDataSet.Tables("ppt_copied_records").Clear()
                StateCUSourceDataSet.Tables("stations_precip").Clear()

                'set initial values
                i_record = 0
                in_diversion_block = False
                i_month = 0
                i_year = 0
                location_id = ""
                precip = 0

                'set data extents
                pptMinYr = 9999
                pptMaxYr = 0

                ' read through file line-by-line
                Do

                    'read a line from the file
                    myInputRecord = myStreamReader.ReadLine()

                    'determine what changes to make to the dataset
                    If Len(myInputRecord) > 0 Then
                        If Left(myInputRecord, 1) = "#" Then
                            'comment record
                            'write to ppt_copied_records
                            mydatatable = StateCUSourceDataSet.Tables("ppt_copied_records")
                            myDataRow = mydatatable.NewRow
                            myDataRow("record_index") = i_record
                            myDataRow("record_text") = myInputRecord
                            mydatatable.Rows.Add(myDataRow)
                            mydatatable = Nothing
                            i_record = i_record + 1
                        ElseIf in_diversion_block Then
                            'record containing data for a year and station

                            i_year = Int16.Parse(Trim(Mid(myInputRecord, YEAR_INDEX, 4)))
                            ' Unlike the DDD layout, there is no month field: the station ID
                            ' starts at column 6, right after the year.
                            location_id = Trim(Mid(myInputRecord, CULOCATION_INDEX, 12))

                            For i_month = 1 To 12
                                ' Month m is the 8-character field at column 18 + (m - 1) * 8,
                                ' so December is columns 106-113. A missing or blank field
                                ' throws and the load returns False.
                                precip = Single.Parse(Trim(Mid(myInputRecord, PRECIP_INDEX + (i_month - 1) * 8, 8)))

                                'create a stations_precip record for this month
                                mydatatable = StateCUSourceDataSet.Tables("stations_precip")
                                myDataRow = mydatatable.NewRow
                                myDataRow("id") = location_id
                                myDataRow("year") = i_year
                                myDataRow("month") = i_month
                                myDataRow("precip") = precip
                                mydatatable.Rows.Add(myDataRow)
                                mydatatable = Nothing
                            Next i_month
                        Else
                            'header record
                            'write to ppt_copied_records
                            mydatatable = StateCUSourceDataSet.Tables("ppt_copied_records")
                            myDataRow = mydatatable.NewRow
                            myDataRow("record_index") = i_record
                            myDataRow("record_text") = myInputRecord
                            mydatatable.Rows.Add(myDataRow)
                            mydatatable = Nothing
                            i_record = i_record + 1
                            in_diversion_block = True

                            'read header record for year min/max and year type
                            pptMinYr = CShort(Val(Trim(Mid(myInputRecord, HEADERPERIOD_INDEX, 4))))
                            pptMaxYr = CShort(Val(Trim(Mid(myInputRecord, HEADERLOCATION_INDEX, 4))))


                            'the year type follows the period in the header record
                            If LCase(Mid(myInputRecord, HEADERYEARTYPE_INDEX, 3)) = "cyr" Then
                                'calendar year is default         
                                pptCalYr = True
                            Else
                                'this is a water year!  set global boolean to false
                                pptCalYr = False
                                ' For any year type other than cyr, the stored start year is
                                ' one past the header value. For example, a header start of
                                ' 1950 gives pptMinYr 1951. The max year is left as read.
                                pptMinYr = pptMinYr + 1
                            End If
                        End If
                    Else
                        'empty line or end of file
                    End If

                Loop Until myInputRecord Is Nothing

                'close the input file
                myStreamReader.Close()

            End Using


            Return True

        Catch pException As Exception

            Return False

        End Try

    End Function
    '**********************************************************
    'LoadFDFileIntoSourceDataset  
    'Read contents of a frost date file into the source dataset in stateCU program
    'fd_copied_records    : holds a copy of the comment records at the beginning
    '                       of the file.
    'stations_frostdate   : table with one record per year, temperature station
    '
    'Function returns True (success) or False (failure)
    'Created 12/28/07
    '**********************************************************
    Public Function LoadFDFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        Const HEADERPERIOD_INDEX As Integer = 7
        Const HEADERLOCATION_INDEX As Integer = 22
        Const YEAR_INDEX As Integer = 1
        Const CULOCATION_INDEX As Integer = 6
        Const FDATE_INDEX As Integer = 18

        Dim myInputRecord As String
        Dim i_record As Integer
        Dim in_diversion_block As Boolean
        Dim i_year As Integer
        Dim location_id As String
        Dim frostdate As String


        Dim l28d As Integer
        Dim l28m As Integer
        Dim l32d As Integer
        Dim l32m As Integer
        Dim f32d As Integer
        Dim f32m As Integer
        Dim f28d As Integer
        Dim f28m As Integer

        Dim mydatatable As DataTable
        Dim myDataRow As DataRow


        '****************************************
        CompleteStateCUFileName(myFileName)
        Try
            'create stream reader object and assign to
            'open file
            Using myStreamReader As StreamReader = New StreamReader(myFileName)
                'clear the tables in the source dataset
                StateCUSourceDataSet.Tables("fd_copied_records").Clear()
                StateCUSourceDataSet.Tables("stations_frostdate").Clear()

                'set initial values
                i_record = 0
                ' All eight date values are reassigned on every data line, so nothing carries
                ' over from the previous line.
                in_diversion_block = False
                i_year = 0
                location_id = ""
                frostdate = ""

                l28d = 0
                l28m = 0
                l32d = 0
                l32m = 0
                f32d = 0
                f32m = 0
                f28d = 0
                f28m = 0


                'set data extents
                fdMinYr = 9999
                fdMaxYr = 0

                ' read through file line-by-line
                Do

                    'read a line from the file
                    myInputRecord = myStreamReader.ReadLine()

                    'determine what changes to make to the dataset
                    If Len(myInputRecord) > 0 Then
                        If Left(myInputRecord, 1) = "#" Then
                            'comment record
                            'write to fd_copied_records
                            mydatatable = StateCUSourceDataSet.Tables("fd_copied_records")
                            myDataRow = mydatatable.NewRow
                            myDataRow("record_index") = i_record
                            myDataRow("record_text") = myInputRecord
                            mydatatable.Rows.Add(myDataRow)
                            mydatatable = Nothing
                            i_record = i_record + 1
                        ElseIf in_diversion_block Then
                            'record containing data for a year and station

                            i_year = Int16.Parse(Trim(Mid(myInputRecord, YEAR_INDEX, 4)))
                            location_id = Trim(Mid(myInputRecord, CULOCATION_INDEX, 12))

                            ' Four 8-character date fields follow at columns 18, 26, 34 and
                            ' 42. They are stored in the order l28, l32, f32, f28.
                            frostdate = Trim(Mid(myInputRecord, FDATE_INDEX, 8))

                            ' A field starting with -999 sets both month and day to -999.
                            ' Otherwise the first two characters of the trimmed field are the
                            ' month and the last two are the day; for example, text starting
                            ' 04 and ending 15 gives month 4, day 15. Non-digits in those
                            ' positions throw, and the load returns False.
                            If Left(frostdate, 4) = "-999" Then
                                l28m = -999
                                l28d = -999
                            Else
                                l28m = Int16.Parse(Left(frostdate, 2))
                                l28d = Int16.Parse(Right(frostdate, 2))
                            End If

                            frostdate = Trim(Mid(myInputRecord, FDATE_INDEX + 8, 8))
                            If Left(frostdate, 4) = "-999" Then
                                l32m = -999
                                l32d = -999
                            Else
                                l32m = Int16.Parse(Left(frostdate, 2))
                                l32d = Int16.Parse(Right(frostdate, 2))
                            End If

                            frostdate = Trim(Mid(myInputRecord, FDATE_INDEX + 16, 8))

                            If Left(frostdate, 4) = "-999" Then
                                f32m = -999
                                f32d = -999
                            Else
                                f32m = Int16.Parse(Left(frostdate, 2))
                                f32d = Int16.Parse(Right(frostdate, 2))
                            End If

                            frostdate = Trim(Mid(myInputRecord, FDATE_INDEX + 24, 8))
                            If Left(frostdate, 4) = "-999" Then
                                f28m = -999
                                f28d = -999
                            Else
                                f28m = Int16.Parse(Left(frostdate, 2))
                                f28d = Int16.Parse(Right(frostdate, 2))
                            End If

                            'create a stations_frostdate record for this year and location
                            mydatatable = StateCUSourceDataSet.Tables("stations_frostdate")
                            myDataRow = mydatatable.NewRow
                            myDataRow("id") = location_id
                            myDataRow("year") = i_year
                            myDataRow("l28m") = l28m
                            myDataRow("l28d") = l28d
                            myDataRow("l32m") = l32m
                            myDataRow("l32d") = l32d
                            myDataRow("f32m") = f32m
                            myDataRow("f32d") = f32d
                            myDataRow("f28m") = f28m
                            myDataRow("f28d") = f28d
                            mydatatable.Rows.Add(myDataRow)
                            mydatatable = Nothing

                        Else
                            'header record
                            'write to fd_copied_records
                            mydatatable = StateCUSourceDataSet.Tables("fd_copied_records")
                            myDataRow = mydatatable.NewRow
                            myDataRow("record_index") = i_record
                            myDataRow("record_text") = myInputRecord
                            mydatatable.Rows.Add(myDataRow)
                            mydatatable = Nothing
                            i_record = i_record + 1
                            in_diversion_block = True

                            'read header record for year min/max
                            fdMinYr = CShort(Val(Trim(Mid(myInputRecord, HEADERPERIOD_INDEX, 4))))
                            fdMaxYr = CShort(Val(Trim(Mid(myInputRecord, HEADERLOCATION_INDEX, 4))))

                        End If
                    Else
                        'empty line or end of file
                    End If

                Loop Until myInputRecord Is Nothing

                'close the input file
                myStreamReader.Close()

            End Using


            Return True

        Catch pException As Exception

            Return False
        End Try

    End Function

    '**********************************************************
    'LoadCCHFileIntoSourceDataset  
    'Read contents of an CCH file into the source dataset in stateCU program
    'cch_copied_records   : holds a copy of the comment records at the beginning
    '                       of the file.
    'crop_characteristics : table with one record per crop
    '
    'Function returns True (success) or False (failure)
    'Created 9/2001 - based on LoadDDDFileIntoSourceDataset
    '**********************************************************
    Public Function LoadCCHFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        Dim myInputRecord As String
        Dim i_record As Integer
        Dim crop_index As Integer

        Dim mydatatable As DataTable
        Dim myDataRow As DataRow

        CompleteStateCUFileName(myFileName)
        Try
            'create stream reader object and assign to
            'open file
            Using myStreamReader As StreamReader = New StreamReader(myFileName)
                'clear the tables in the source dataset
                StateCUSourceDataSet.Tables("cch_copied_records").Clear()
                StateCUSourceDataSet.Tables("crop_characteristics").Clear()

                'set initial values
                i_record = 0
                crop_index = 0

                ' read through file line-by-line
                Do
                    'read a line from the file
                    myInputRecord = myStreamReader.ReadLine()

                    'determine what changes to make to the dataset
                    If Len(myInputRecord) > 0 Then
                        If Left(myInputRecord, 1) = "#" Then
                            'comment record
                            'write to cch_copied_records
                            mydatatable = StateCUSourceDataSet.Tables("cch_copied_records")
                            myDataRow = mydatatable.NewRow
                            myDataRow("record_index") = i_record
                            myDataRow("record_text") = myInputRecord
                            mydatatable.Rows.Add(myDataRow)
                            mydatatable = Nothing
                            i_record = i_record + 1

                        Else
                            'record containing data for a crop
                            crop_index = crop_index + 1
                            ' There is no header record. Every non-comment line is a crop, and
                            ' crop_index numbers crops from 1 in file order, not counting
                            ' comment lines.
                            mydatatable = StateCUSourceDataSet.Tables("crop_characteristics")
                            myDataRow = mydatatable.NewRow
                            ' The name takes columns 1-30, and columns 31-38 are not read.
                            ' Numeric fields are 5 characters wide, starting every 6 columns
                            ' from column 39.
                            myDataRow("crop_name") = Trim(Mid(myInputRecord, 1, 30))
                            myDataRow("crop_index") = crop_index

                            ' Val returns 0 for blank or missing fields, so a short line still
                            ' loads, with zeros, rather than failing.
                            myDataRow("PlantingMonth") = Val(Trim(Mid(myInputRecord, 39, 5)))
                            myDataRow("PlantingDay") = Val(Trim(Mid(myInputRecord, 45, 5)))
                            myDataRow("HarvestMonth") = Val(Trim(Mid(myInputRecord, 51, 5)))
                            myDataRow("HarvestDay") = Val(Trim(Mid(myInputRecord, 57, 5)))
                            myDataRow("DaysToFullCover") = Val(Trim(Mid(myInputRecord, 63, 5)))
                            myDataRow("SeasonLength") = Val(Trim(Mid(myInputRecord, 69, 5)))
                            myDataRow("EarlyMoistureTempF") = Val(Trim(Mid(myInputRecord, 75, 5)))
                            myDataRow("LateMoistureTempF") = Val(Trim(Mid(myInputRecord, 81, 5)))
                            myDataRow("MADLevel") = Val(Trim(Mid(myInputRecord, 87, 5)))
                            myDataRow("RootZoneInit") = Val(Trim(Mid(myInputRecord, 93, 5)))
                            myDataRow("RootZoneMax") = Val(Trim(Mid(myInputRecord, 99, 5)))
                            myDataRow("AWHCapacity") = Val(Trim(Mid(myInputRecord, 105, 5)))
                            myDataRow("MaxApplDepth") = Val(Trim(Mid(myInputRecord, 111, 5)))
                            myDataRow("SpringFrostDateFlag") = Val(Trim(Mid(myInputRecord, 117, 5)))
                            myDataRow("FallFrostDateFlag") = Val(Trim(Mid(myInputRecord, 123, 5)))


                            ' This is a case-sensitive prefix test. Any name beginning with
                            ' ALFALFA reads the two cutting fields at columns 129 and 135;
                            ' other crops leave those columns unset.
                            If Left(myInputRecord, 7) = "ALFALFA" Then
                                myDataRow("AlfalfaCut2Days") = Val(Trim(Mid(myInputRecord, 129, 5)))
                                myDataRow("AlfalfaCut3Days") = Val(Trim(Mid(myInputRecord, 135, 5)))
                            End If


                            mydatatable.Rows.Add(myDataRow)
                            mydatatable = Nothing
                        End If
                    Else
                        'empty line or end of file

                    End If

                Loop Until myInputRecord Is Nothing

                'close the input file
                myStreamReader.Close()
            End Using


            Return True
        Catch pException As Exception

            Return False

        End Try

    End Function
    '**********************************************************
    'CreateCDSFileFromWizardDataTable  
    'Create an CDS file and fill it based on the information in the 
    'wizard datatable in the source dataset in stateCU program
    'myFileName = complete filename of file to be created
    'myCommentRecord = record to put in as the first record  in file
    '**********************************************************
    Public Sub CreateCDSFileFromWizardDataTable(ByVal myFileName As String, ByVal myCommentRecord As String)

        Dim i_index As Integer

        Dim myDataRow As DataRow

        Dim myRows() As DataRow

        CompleteStateCUFileName(myFileName)
        ' Opening the writer creates the file, or overwrites it if it already exists.
        Dim myStreamWriter As New StreamWriter(myFileName)
        Try

        Dim n_values As Short 'number of values for a crop

        'add the initial comment record
        myStreamWriter.WriteLine(myCommentRecord)


        'Read the comments recorded in the table_list dataset for this file type

        myRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_to_crops'")

        'Write out comment record               
        For i_index = 1 To myRows.Length
            ' Each note row for structures_to_crops becomes a "# " comment line. If there are
            ' no such rows, nothing is written here.
            myStreamWriter.WriteLine("# " & myRows(i_index - 1).Item("note").ToString)
        Next


        'new 7/13/2000
        myStreamWriter.WriteLine("#------------------------------------------------")
        myStreamWriter.WriteLine("#>")
        myStreamWriter.WriteLine("#>  StateCU Crop Patterns (CDS) File")
        myStreamWriter.WriteLine("#>")
        myStreamWriter.WriteLine("#>  Header format (i5,1x,i4,5x,i5,1x,i4,a5,a5)")
        myStreamWriter.WriteLine("#>")
        myStreamWriter.WriteLine("#>  year1            :  Beginning year of data (calendar year).")
        myStreamWriter.WriteLine("#>  year2            :  Ending year of data (calendar year).")
        myStreamWriter.WriteLine("#>  yeartype         :  Year type (always CYR for calendar).")
        myStreamWriter.WriteLine("#>")
        myStreamWriter.WriteLine("#>  Record 1 format (i4,1x,a12,18x,f10.0,i10)- for each year/CULocation.")
        myStreamWriter.WriteLine("#>")
        myStreamWriter.WriteLine("#>  Yr            tyr:  Year for data (calendar year).")
        myStreamWriter.WriteLine("#>  CULocation    tid:  CU Location ID (e.g., structure/station).")
        myStreamWriter.WriteLine("#>  TotalAcres ttacre:  Total acreage for the CU Location.")
        myStreamWriter.WriteLine("#>  NCrop            :  Number of crops at location/year.")
        myStreamWriter.WriteLine("#>")
        myStreamWriter.WriteLine("#>  Record 2 format (5x,a30,f10.3,f10.3) - for each crop for Record 1")
        myStreamWriter.WriteLine("#>")
        myStreamWriter.WriteLine("#>  CropName    cropn:  Crop name (e.g., ALFALFA).")
        myStreamWriter.WriteLine("#>  Fraction     tpct:  Decimal fraction of total acreage")
        myStreamWriter.WriteLine("#>                      for the crop (0.0 to 1.0) - INFO ONLY.")
        myStreamWriter.WriteLine("#>                      Equal to total/crop acres.")
        myStreamWriter.WriteLine("#>                      Fractions should add to 1.0.")
        myStreamWriter.WriteLine("#>  Acres       acres:  Acreage for crop.")
        myStreamWriter.WriteLine("#>                      Should sum to the total acres.")
        myStreamWriter.WriteLine("#>")
        myStreamWriter.WriteLine("#>Yr  CULocation                   TotalArea   NCrop")
        myStreamWriter.WriteLine("#>-exb----------exxxxxxxxxxxxxxxxxxb--------eb--------e")
        myStreamWriter.WriteLine("#>     CropName                    Fraction    Acres")
        myStreamWriter.WriteLine("#>xxxb----------------------------eb--------eb--------e")
        'end new 7/13/2000

        'calculate total acres for this structure
        Dim n_total_acres As Single  'total acres at a location for given y
        n_total_acres = 0
        n_values = 0
        ' Only rows where select_crop is true are counted and summed. n_values is written as
        ' NCrop on every year record.
        For Each myDataRow In StateCUDataSet.Tables("wizard_crop_list").Select("select_crop")
            n_values = n_values + 1
            n_total_acres = n_total_acres + myDataRow("crop_acres")
        Next

        'Get console data to use in loop
        Dim myoptionRows() As DataRow
        Dim myregionlist As String
        myoptionRows = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")

        'If custom crop pattern need to convert the crop_acres to fraction to match format specifications standard file type
        If myoptionRows(0)("value_int16") = ScenarioTypes.climateStation Then
            For Each myDataRow In StateCUDataSet.Tables("wizard_crop_list").Select("select_crop")
                ' This changes wizard_crop_list itself, so after the call the selected crops
                ' hold fractions rather than acres. With the total set to 1, the fraction
                ' written below equals the stored value. For example, 30 and 70 acres become
                ' 0.3 and 0.7.
                myDataRow("crop_acres") = myDataRow("crop_acres") / n_total_acres
            Next
            n_total_acres = 1
        End If

        'Location
        'Get the location or wdid string
        'Presumes only 1 structure in the Wizard is something odd is going on
        myregionlist = StateCUTargetDataSet.Tables("structures").Rows(0)("wdid")

        'Beginning and ending year read from dataset info gathered in console
        Dim begin_year_rows() As DataRow
        Dim end_year_rows() As DataRow
        ' The begin and end years come from row 0 of each selection, so both options must
        ' exist. The header written next puts the begin year in columns 7-10, the end year in
        ' 22-25 and CYR in 33-35, the same columns the loaders read.
        begin_year_rows = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'begin_year'")
        end_year_rows = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'end_year'")

        'write the first data record
        myStreamWriter.WriteLine(Space(5) & _
                      Space(1) & _
                      Space(4 - Len(Format(begin_year_rows(0)("value_int16"), "###0"))) & _
                      Format(begin_year_rows(0)("value_int16"), "###0") & _
                      Space(5) & _
                      Space(5) & _
                      Space(1) & _
                      Space(4 - Len(Format(begin_year_rows(0)("value_int16"), "###0"))) & _
                      Format(end_year_rows(0)("value_int16"), "###0") & _
                      "       CYR")

        Dim max_crop_acres As Single
        max_crop_acres = 0
        Dim crop_rows() As DataRow
        'Find maximum crop acres
        crop_rows = StateCUDataSet.Tables("wizard_crop_list").Select("", "crop_acres DESC")
        If crop_rows(0)("crop_acres") > max_crop_acres Then
            max_crop_acres = CType(crop_rows(0)("crop_acres"), Single)
        End If

        Dim acres_conversion As String

        'Set default data format
        acres_conversion = "0.##"

        'More specific conversions, these are not applicable to fractions
        '2015-02-06 changing number of significant digits
        Select Case digits_on_left(max_crop_acres)
            'If there are more than eight digits in the number for crop_acres
            '      crop_acres will be converted to scientific notation.
            Case 0
                ' Each format keeps the value within the 10-character Acres field. For
                ' example, "#####0.00" writes 12345.6 as "12345.60", and "0.0E+00" writes
                ' 123456789 as "1.2E+08".
                acres_conversion = "####0.000"
            Case 1
                acres_conversion = "####0.000"
            Case 2
                acres_conversion = "####0.000"
            Case 3
                acres_conversion = "####0.000"
            Case 4
                acres_conversion = "####0.000"
            Case 5
                acres_conversion = "#####0.00"
            Case 6
                acres_conversion = "######0.0"
            Case 7
                acres_conversion = "#######0."
            Case 8
                acres_conversion = "########0"
            Case Else
                acres_conversion = "0.0E+00"
        End Select
        Dim d As Short
        ' Every year from begin to end gets an identical set of records. Record 1 is the year
        ' right-aligned in 4, a blank, the first 12 characters of the first structures wdid
        ' padded to 12, 18 blanks, then the total and the crop count, each right-aligned in
        ' 10.
        For d = begin_year_rows(0)("value_int16") To end_year_rows(0)("value_int16")
            'write the first data record
            myStreamWriter.WriteLine(Space(4 - d.ToString("###0").Length) & _
                                    d.ToString("###0") & _
                                    Space(1) & _
                                    Left(myregionlist, 12) & _
                                    Space(12 - Left(myregionlist, 12).Length) & _
                                    Space(18) & _
                                    Space(10 - n_total_acres.ToString(acres_conversion).Length) & _
                                    n_total_acres.ToString(acres_conversion) & _
                                    Space(10 - n_values.ToString.Length) & _
                                    n_values.ToString)

            'write a "bunch" of data records based on how many crops were used
            For Each myDataRow In StateCUDataSet.Tables("wizard_crop_list").Select("select_crop")
                Dim crop_acres As Single
                crop_acres = myDataRow("crop_acres")
                ' Record 2 is 5 blanks, the name padded to 30, the fraction as "0.000"
                ' right-aligned in 10, and the acres right-aligned in 10. For example, 25 of
                ' 100 acres writes a fraction of "0.250".
                myStreamWriter.WriteLine(Space(5) & _
                      Left(CType(myDataRow("crop_name"), String), 30) & _
                       Space(30 - Left(CType(myDataRow("crop_name"), String), 30).Length) & _
                      Space(10 - (crop_acres / n_total_acres).ToString("0.000").Length) & _
                      (crop_acres / n_total_acres).ToString("0.000") & _
                      Space(10 - crop_acres.ToString(acres_conversion).Length) & _
                      crop_acres.ToString(acres_conversion))
            Next myDataRow
        Next

        ' Closing flushes the buffered output; records are not certain to be on disk before
        ' this.
        Finally
            myStreamWriter.Close()
        End Try

    End Sub
End Module
