' Reads fixed-column climate station text files into tables of the shared StateCUSourceDataSet,
' with one loader per file kind. The TMP loader fills a monthly table with one row per station,
' year and month, and the TMX, TMN, PDY, WND, VAP and SOL loaders fill daily tables with one row
' per station, year, month and day. Every loader makes the same single pass: it clears its two
' tables and copies each '#' line, plus the first other non-empty line, into a *_copied_records
' table in file order. It reads the period and year type from that first other line into
' module-level variables, then unpacks every later line into rows. Blank lines are skipped, and an
' exception inside a loader makes it return False. In a daily file, an unreadable min or max year
' in the header shows a message and ends the program. The module-level year and calendar flags are
' overwritten on each call, so readers of them see the values from the last file of that kind.
Imports System.IO
Imports System.Data
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop

Partial Module PublicFunctions
    
    ''' <summary>
    ''' Returns True after the whole file is read, or False if opening, reading or any data parse
    ''' throws; on False the tables may keep the rows added before the failure. Unlike the daily
    ''' loaders, a bad header year here does not stop the program, because Val turns unreadable text
    ''' into 0.
    ''' </summary>
    Public Function LoadTMPFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        CompleteStateCUFileName(myFileName)
        'General Note: only load the TMP data for WRMM runs

        Try
            ' The reader is opened before the tables are cleared, so a file that cannot be opened
            ' leaves the previously loaded rows in place and returns False.
            Using objStreamReader As StreamReader = New StreamReader(myFileName)

                ' Clear the temp source datatables and temp dataset as we are going to fill them again
                StateCUSourceDataSet.Tables("tmp_copied_records").Clear()
                ' Rows are only ever added below, never matched to existing ones, so clearing here
                ' is what makes a reload replace the earlier data instead of duplicating it.
                StateCUSourceDataSet.Tables("stations_meantemp").Clear()

                Dim myLine As String
                ' Numbers every copied record, both '#' lines and the header line, so the
                ' copied-records table keeps them in the order they appear in the file.
                Dim RecIndex As Integer = 0
                ' Stays False until the first non-'#', non-empty line is seen; that line alone is
                ' taken as the header and every later non-'#' line as data.
                Dim beginning_of_data As Boolean = False
                Dim Year_value As Integer = 0
                Dim Month_value As Integer = 0
                Dim Id_Value As String = ""
                Dim Value As Single = 0
                ' Sentinel values that remain only if the file has no header line; otherwise the
                ' header overwrites both.
                tmpminyr = 9999
                tmpmaxyr = 0

                Do
                    myLine = objStreamReader.ReadLine()
                    ' Len of Nothing is 0, so the end-of-file read also takes this branch;
                    ' Continue Do goes to the Loop Until test, which then ends the loop. Empty
                    ' lines in the middle are skipped and get no record index.
                    If Len(myLine) <= 0 Then Continue Do
                    ' '#' lines are kept verbatim whether they come before or after the header
                    ' line.
                    If Left(myLine, 1) = "#" Then
                        With StateCUSourceDataSet.Tables("tmp_copied_records")
                            Dim NewHeaderRow As DataRow = .NewRow()
                            NewHeaderRow("record_index") = RecIndex
                            NewHeaderRow("record_text") = myLine
                            .Rows.Add(NewHeaderRow)
                        End With
                        RecIndex = RecIndex + 1
                    ElseIf beginning_of_data = True Then
                        ' Monthly layout: year in columns 1-4, station id in columns 6-17, both
                        ' trimmed.
                        Year_value = Int16.Parse(Trim(Mid(myLine, 1, 4)))
                        Id_Value = Trim(Mid(myLine, 6, 12))
                        For Month_value = 1 To 12
                            ' Month m is read from the 8 columns starting at 18 + (m - 1) * 8:
                            ' January from 18-25, June from 58-65, December from 106-113. A
                            ' shorter line gives an empty field, Single.Parse throws, and the load
                            ' returns False. Single.Parse follows the current culture, so the
                            ' decimal separator must match the machine's settings.
                            Value = Single.Parse(Trim(Mid(myLine, 18 + (Month_value - 1) * 8, 8)))
                            With StateCUSourceDataSet.Tables("stations_meantemp")
                                ' Each data line becomes twelve rows, one per month, keyed by id,
                                ' year and month.
                                Dim NewRow As DataRow = .NewRow()
                                NewRow("id") = Id_Value
                                NewRow("year") = Year_value
                                NewRow("month") = Month_value
                                NewRow("meantemp") = Value
                                .Rows.Add(NewRow)
                            End With
                        Next
                    Else
                        ' Reached the beginning of the data
                        With StateCUSourceDataSet.Tables("tmp_copied_records")
                            Dim NewHeaderRow As DataRow = .NewRow()
                            NewHeaderRow("record_index") = RecIndex
                            NewHeaderRow("record_text") = myLine
                            .Rows.Add(NewHeaderRow)
                        End With
                        RecIndex = RecIndex + 1
                        ' From here on every non-'#' line is parsed as data, so only the first
                        ' such line is ever read as a header.
                        beginning_of_data = True
                        ' Header layout: min year in columns 7-10, max year in columns 22-25, year
                        ' type in columns 33-35. Val yields 0 when the field does not start with a
                        ' number.
                        tmpminyr = Val(Trim(Mid(myLine, 7, 4)))
                        tmpmaxyr = Val(Trim(Mid(myLine, 22, 4)))
                        ' LCase makes the 'cyr' test case-insensitive; any other text, including a
                        ' line too short to reach column 33, counts as a non-calendar year.
                        If LCase(Mid(myLine, 33, 3)) = "cyr" Then
                            tmpcalyr = True
                        Else
                            ' For a header min year of 1950 without 'cyr', tmpminyr ends as 1951,
                            ' while tmpmaxyr stays as read.
                            tmpcalyr = False
                            'correct the min year, since June shows up one year later than calendar year (9/28/2010)
                            tmpminyr = tmpminyr + 1
                        End If
                    End If
                Loop Until myLine Is Nothing

                ' End Using also disposes the reader when a parse exception leaves the loop early.
                objStreamReader.Close()
            End Using
            Return True
        Catch Ex As Exception
            ' The exception is dropped, so the caller learns only that loading failed, not why or
            ' on which record.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Loads a daily file in the same pass as the TMP loader but with a different data layout,
    ''' storing values in the temp column of stations_daily_tmx. The header min year is kept as
    ''' read, without the one-year shift the TMP loader applies to non-calendar years.
    ''' </summary>
    Public Function LoadTMXFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        CompleteStateCUFileName(myFileName)
        'General Note: only load the TMX data for WRMM runs

        Try
            ' As in the TMP loader, the tables are cleared only after the file opens.
            Using objStreamReader As StreamReader = New StreamReader(myFileName)

                ' Clear the tmx source datatables and dataset as we are going to fill them again
                StateCUSourceDataSet.Tables("tmx_copied_records").Clear()
                StateCUSourceDataSet.Tables("stations_daily_tmx").Clear()

                Dim myLine As String
                Dim RecIndex As Integer = 0
                Dim beginning_of_data As Boolean = False
                Dim Year_value As Short = 0
                Dim Month_value As Short = 0
                Dim Day_value As Short = 0
                Dim Id_Value As String = ""
                Dim Value As Single = 0
                ' Both sentinels remain only when no header line appears; the TryParse calls below
                ' overwrite them otherwise.
                tmxminyr = 9999
                tmxmaxyr = 0

                Do
                    myLine = objStreamReader.ReadLine()
                    ' End of file, like a blank line, has length 0 and leaves through the Loop
                    ' Until test.
                    If Len(myLine) <= 0 Then Continue Do
                    If Left(myLine, 1) = "#" Then
                        With StateCUSourceDataSet.Tables("tmx_copied_records")
                            Dim NewHeaderRow As DataRow = .NewRow()
                            NewHeaderRow("record_index") = RecIndex
                            NewHeaderRow("record_text") = myLine
                            .Rows.Add(NewHeaderRow)
                        End With
                        RecIndex = RecIndex + 1
                    ElseIf beginning_of_data = True Then
                        Year_value = Int16.Parse(Trim(Mid(myLine, 1, 4)))   'year is in cols 1-4
                        Month_value = Int16.Parse(Trim(Mid(myLine, 7, 2)))  'month is in cols 7-8
                        ' Station id sits in columns 10-21, after the month, so the daily layout
                        ' is shifted four columns right of the monthly one.
                        Id_Value = Trim(Mid(myLine, 10, 12))
                        ' Every line yields 31 rows whatever the month's length; on a February
                        ' line, days 29-31 are read from their columns like real days, so those
                        ' columns must hold a parseable number.
                        For Day_value = 1 To 31
                            ' Day d is read from the 8 columns starting at 22 + (d - 1) * 8: day 1
                            ' from 22-29, day 15 from 134-141, day 31 from 262-269, so a full data
                            ' line is at least 269 characters.
                            Value = Single.Parse(Trim(Mid(myLine, 22 + (Day_value - 1) * 8, 8)))
                            With StateCUSourceDataSet.Tables("stations_daily_tmx")
                                Dim NewRow As DataRow = .NewRow()
                                NewRow("id") = Id_Value
                                NewRow("year") = Year_value
                                NewRow("month") = Month_value
                                NewRow("day") = Day_value
                                NewRow("temp") = Value
                                .Rows.Add(NewRow)
                            End With
                        Next
                    Else
                        ' Reached the beginning of the data
                        With StateCUSourceDataSet.Tables("tmx_copied_records")
                            Dim NewHeaderRow As DataRow = .NewRow()
                            NewHeaderRow("record_index") = RecIndex
                            NewHeaderRow("record_text") = myLine
                            .Rows.Add(NewHeaderRow)
                        End With
                        RecIndex = RecIndex + 1
                        beginning_of_data = True
                        ' Int16.TryParse accepts surrounding spaces, so no Trim is needed; on
                        ' failure End stops the whole program after the message instead of
                        ' reaching the Catch below.
                        If (Not Int16.TryParse(Mid(myLine, 7, 4), tmxminyr)) Then
                            MsgBox("Error: could not read min year from header record in file: " + myFileName)
                            End
                        End If
                        ' The max year field is in columns 22-25, the same place in every loader's
                        ' header.
                        If (Not Int16.TryParse(Mid(myLine, 22, 4), tmxmaxyr)) Then
                            MsgBox("Error: could not read max year from header record in file: " + myFileName)
                            End
                        End If
                        ' Only the flag is recorded for daily files; the min year is not adjusted
                        ' for a non-calendar year.
                        If LCase(Mid(myLine, 33, 3)) = "cyr" Then
                            tmxcalyr = True
                        Else
                            tmxcalyr = False
                        End If
                    End If
                Loop Until myLine Is Nothing

                objStreamReader.Close()
            End Using
            Return True
        Catch Ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same steps and column layout as the TMX loader, writing to the tmn tables and year
    ''' variables; a layout change has to be repeated in each daily loader.
    ''' </summary>
    Public Function LoadTMNFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        CompleteStateCUFileName(myFileName)
        'General Note: only load the TMN data for WRMM runs

        Try
            Using objStreamReader As StreamReader = New StreamReader(myFileName)

                ' Clear the tmn source datatables and dataset as we are going to fill them again
                StateCUSourceDataSet.Tables("tmn_copied_records").Clear()
                StateCUSourceDataSet.Tables("stations_daily_tmn").Clear()

                Dim myLine As String
                Dim RecIndex As Integer = 0
                Dim beginning_of_data As Boolean = False
                Dim Year_value As Short = 0
                Dim Month_value As Short = 0
                Dim Day_value As Short = 0
                Dim Id_Value As String = ""
                Dim Value As Single = 0
                tmnminyr = 9999
                tmnmaxyr = 0

                Do
                    myLine = objStreamReader.ReadLine()
                    If Len(myLine) <= 0 Then Continue Do
                    If Left(myLine, 1) = "#" Then
                        With StateCUSourceDataSet.Tables("tmn_copied_records")
                            Dim NewHeaderRow As DataRow = .NewRow()
                            NewHeaderRow("record_index") = RecIndex
                            NewHeaderRow("record_text") = myLine
                            .Rows.Add(NewHeaderRow)
                        End With
                        RecIndex = RecIndex + 1
                    ElseIf beginning_of_data = True Then
                        Year_value = Int16.Parse(Trim(Mid(myLine, 1, 4)))   'year is in cols 1-4
                        Month_value = Int16.Parse(Trim(Mid(myLine, 7, 2)))  'month is in cols 7-8
                        Id_Value = Trim(Mid(myLine, 10, 12))
                        ' Day numbers are stored as counted, so day 31 appears even for 30-day
                        ' months.
                        For Day_value = 1 To 31
                            Value = Single.Parse(Trim(Mid(myLine, 22 + (Day_value - 1) * 8, 8)))
                            With StateCUSourceDataSet.Tables("stations_daily_tmn")
                                Dim NewRow As DataRow = .NewRow()
                                NewRow("id") = Id_Value
                                NewRow("year") = Year_value
                                NewRow("month") = Month_value
                                NewRow("day") = Day_value
                                NewRow("temp") = Value
                                .Rows.Add(NewRow)
                            End With
                        Next
                    Else
                        ' Reached the beginning of the data
                        With StateCUSourceDataSet.Tables("tmn_copied_records")
                            Dim NewHeaderRow As DataRow = .NewRow()
                            NewHeaderRow("record_index") = RecIndex
                            NewHeaderRow("record_text") = myLine
                            .Rows.Add(NewHeaderRow)
                        End With
                        RecIndex = RecIndex + 1
                        beginning_of_data = True
                        ' A header without a readable year in columns 7-10 halts the application
                        ' after the message rather than returning False.
                        If (Not Int16.TryParse(Mid(myLine, 7, 4), tmnminyr)) Then
                            MsgBox("Error: could not read min year from header record in file: " + myFileName)
                            End
                        End If
                        If (Not Int16.TryParse(Mid(myLine, 22, 4), tmnmaxyr)) Then
                            MsgBox("Error: could not read max year from header record in file: " + myFileName)
                            End
                        End If
                        If LCase(Mid(myLine, 33, 3)) = "cyr" Then
                            tmncalyr = True
                        Else
                            tmncalyr = False
                        End If
                    End If
                Loop Until myLine Is Nothing

                objStreamReader.Close()
            End Using
            Return True
        Catch Ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same daily layout as the TMX loader, with values stored in the precip column of
    ''' stations_daily_pdy. The locals are declared before the Try and reset inside it, giving the
    ''' same starting state on every call as the other loaders.
    ''' </summary>
    Public Function LoadPDYFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        CompleteStateCUFileName(myFileName)
        'General Note: only load the PDY data for WRMM runs
        Dim RecIndex As Integer
        Dim beginning_of_data As Boolean
        Dim Year_value As Short
        Dim Month_value As Short
        Dim Day_value As Short
        Dim Id_Value As String
        Dim Value As Single

        Try
            Using objStreamReader As StreamReader = New StreamReader(myFileName)

                ' Clear the pdy source datatables and dataset as we are going to fill them again
                StateCUSourceDataSet.Tables("pdy_copied_records").Clear()
                StateCUSourceDataSet.Tables("stations_daily_pdy").Clear()

                Dim myLine As String
                RecIndex = 0
                beginning_of_data = False
                pdyminyr = 9999
                pdymaxyr = 0

                Do
                    myLine = objStreamReader.ReadLine()
                    If Len(myLine) <= 0 Then Continue Do
                    If Left(myLine, 1) = "#" Then
                        With StateCUSourceDataSet.Tables("pdy_copied_records")
                            Dim NewHeaderRow As DataRow = .NewRow()
                            NewHeaderRow("record_index") = RecIndex
                            NewHeaderRow("record_text") = myLine
                            .Rows.Add(NewHeaderRow)
                        End With
                        RecIndex = RecIndex + 1
                    ElseIf beginning_of_data = True Then
                        Year_value = Int16.Parse(Trim(Mid(myLine, 1, 4)))   'year is in cols 1-4
                        Month_value = Int16.Parse(Trim(Mid(myLine, 7, 2)))  'month is in cols 7-8
                        Id_Value = Trim(Mid(myLine, 10, 12))
                        For Day_value = 1 To 31
                            ' A field of all spaces trims to an empty string, which Single.Parse
                            ' rejects, so a missing daily value ends the load with False rather
                            ' than storing a blank.
                            Value = Single.Parse(Trim(Mid(myLine, 22 + (Day_value - 1) * 8, 8)))
                            With StateCUSourceDataSet.Tables("stations_daily_pdy")
                                Dim NewRow As DataRow = .NewRow()

                                NewRow("id") = Id_Value
                                NewRow("year") = Year_value
                                NewRow("month") = Month_value
                                NewRow("day") = Day_value
                                NewRow("precip") = Value

                                .Rows.Add(NewRow)
                            End With
                        Next
                    Else
                        ' Reached the beginning of the data
                        With StateCUSourceDataSet.Tables("pdy_copied_records")
                            Dim NewHeaderRow As DataRow = .NewRow()
                            NewHeaderRow("record_index") = RecIndex
                            NewHeaderRow("record_text") = myLine
                            .Rows.Add(NewHeaderRow)
                        End With
                        RecIndex = RecIndex + 1
                        beginning_of_data = True
                        ' When TryParse fails it leaves 0 in pdyminyr, but End then stops the
                        ' program before anything reads it.
                        If (Not Int16.TryParse(Mid(myLine, 7, 4), pdyminyr)) Then
                            MsgBox("Error: could not read min year from header record in file: " + myFileName)
                            End
                        End If
                        If (Not Int16.TryParse(Mid(myLine, 22, 4), pdymaxyr)) Then
                            MsgBox("Error: could not read max year from header record in file: " + myFileName)
                            End
                        End If
                        ' Columns 33-35 are compared after LCase, so 'CYR' and 'Cyr' also mark a
                        ' calendar year.
                        If LCase(Mid(myLine, 33, 3)) = "cyr" Then
                            pdycalyr = True
                        Else
                            pdycalyr = False
                        End If
                    End If
                Loop Until myLine Is Nothing

                objStreamReader.Close()
            End Using
            Return True
        Catch Ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same daily layout as the TMX loader; values go to the wind_spd column of stations_daily_wnd,
    ''' and the header sets wndminyr, wndmaxyr and wndcalyr.
    ''' </summary>
    Public Function LoadWNDFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        CompleteStateCUFileName(myFileName)
        'General Note: only load the WND data for WRMM runs
        Dim RecIndex As Integer
        Dim beginning_of_data As Boolean
        Dim Year_value As Short
        Dim Month_value As Short
        Dim Day_value As Short
        Dim Id_Value As String
        Dim Value As Single

        Try
            ' If the file is missing, StreamReader throws before the tables are cleared and the
            ' function returns False.
            Using objStreamReader As StreamReader = New StreamReader(myFileName)

                ' Clear the wnd source datatables and dataset as we are going to fill them again
                StateCUSourceDataSet.Tables("wnd_copied_records").Clear()
                StateCUSourceDataSet.Tables("stations_daily_wnd").Clear()

                Dim myLine As String
                RecIndex = 0
                beginning_of_data = False
                wndminyr = 9999
                wndmaxyr = 0

                Do
                    myLine = objStreamReader.ReadLine()
                    If Len(myLine) <= 0 Then Continue Do
                    If Left(myLine, 1) = "#" Then
                        With StateCUSourceDataSet.Tables("wnd_copied_records")
                            Dim NewHeaderRow As DataRow = .NewRow()
                            NewHeaderRow("record_index") = RecIndex
                            NewHeaderRow("record_text") = myLine
                            .Rows.Add(NewHeaderRow)
                        End With
                        RecIndex = RecIndex + 1
                    ElseIf beginning_of_data = True Then
                        Year_value = Int16.Parse(Trim(Mid(myLine, 1, 4)))   'year is in cols 1-4
                        Month_value = Int16.Parse(Trim(Mid(myLine, 7, 2)))  'month is in cols 7-8
                        Id_Value = Trim(Mid(myLine, 10, 12))
                        ' The loop count is fixed at 31, so after a successful load
                        ' stations_daily_wnd holds exactly 31 rows for each data line.
                        For Day_value = 1 To 31
                            Value = Single.Parse(Trim(Mid(myLine, 22 + (Day_value - 1) * 8, 8)))
                            With StateCUSourceDataSet.Tables("stations_daily_wnd")
                                Dim NewRow As DataRow = .NewRow()

                                NewRow("id") = Id_Value
                                NewRow("year") = Year_value
                                NewRow("month") = Month_value
                                NewRow("day") = Day_value
                                NewRow("wind_spd") = Value

                                .Rows.Add(NewRow)
                            End With
                        Next
                    Else
                        ' Reached the beginning of the data
                        With StateCUSourceDataSet.Tables("wnd_copied_records")
                            Dim NewHeaderRow As DataRow = .NewRow()
                            NewHeaderRow("record_index") = RecIndex
                            NewHeaderRow("record_text") = myLine
                            .Rows.Add(NewHeaderRow)
                        End With
                        ' The header line gets the next record index after the '#' lines before
                        ' it, for example index 3 after three leading '#' lines, placing it in
                        ' file order among them.
                        RecIndex = RecIndex + 1
                        beginning_of_data = True
                        If (Not Int16.TryParse(Mid(myLine, 7, 4), wndminyr)) Then
                            MsgBox("Error: could not read min year from header record in file: " + myFileName)
                            End
                        End If
                        If (Not Int16.TryParse(Mid(myLine, 22, 4), wndmaxyr)) Then
                            MsgBox("Error: could not read max year from header record in file: " + myFileName)
                            End
                        End If
                        If LCase(Mid(myLine, 33, 3)) = "cyr" Then
                            wndcalyr = True
                        Else
                            wndcalyr = False
                        End If
                    End If
                Loop Until myLine Is Nothing

                objStreamReader.Close()
            End Using
            Return True
        Catch Ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same daily layout as the TMX loader; values go to the vap_press column of
    ''' stations_daily_vap, and the header sets vapminyr, vapmaxyr and vapcalyr.
    ''' </summary>
    Public Function LoadVAPFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        CompleteStateCUFileName(myFileName)
        'General Note: only load the VAP data for WRMM runs
        Dim RecIndex As Integer
        Dim beginning_of_data As Boolean
        Dim Year_value As Short
        Dim Month_value As Short
        Dim Day_value As Short
        Dim Id_Value As String
        Dim Value As Single

        Try
            Using objStreamReader As StreamReader = New StreamReader(myFileName)

                ' Clear the vap source datatables and dataset as we are going to fill them again
                StateCUSourceDataSet.Tables("vap_copied_records").Clear()
                StateCUSourceDataSet.Tables("stations_daily_vap").Clear()

                Dim myLine As String
                RecIndex = 0
                beginning_of_data = False
                vapminyr = 9999
                vapmaxyr = 0

                Do
                    myLine = objStreamReader.ReadLine()
                    If Len(myLine) <= 0 Then Continue Do
                    If Left(myLine, 1) = "#" Then
                        With StateCUSourceDataSet.Tables("vap_copied_records")
                            Dim NewHeaderRow As DataRow = .NewRow()
                            NewHeaderRow("record_index") = RecIndex
                            NewHeaderRow("record_text") = myLine
                            .Rows.Add(NewHeaderRow)
                        End With
                        RecIndex = RecIndex + 1
                    ElseIf beginning_of_data = True Then
                        Year_value = Int16.Parse(Trim(Mid(myLine, 1, 4)))   'year is in cols 1-4
                        ' The month is stored as parsed with no range check, so a month field of 0
                        ' or 13 is kept as it is.
                        Month_value = Int16.Parse(Trim(Mid(myLine, 7, 2)))  'month is in cols 7-8
                        Id_Value = Trim(Mid(myLine, 10, 12))
                        For Day_value = 1 To 31
                            Value = Single.Parse(Trim(Mid(myLine, 22 + (Day_value - 1) * 8, 8)))
                            With StateCUSourceDataSet.Tables("stations_daily_vap")
                                Dim NewRow As DataRow = .NewRow()

                                NewRow("id") = Id_Value
                                NewRow("year") = Year_value
                                NewRow("month") = Month_value
                                NewRow("day") = Day_value
                                NewRow("vap_press") = Value

                                .Rows.Add(NewRow)
                            End With
                        Next
                    Else
                        ' Reached the beginning of the data
                        With StateCUSourceDataSet.Tables("vap_copied_records")
                            Dim NewHeaderRow As DataRow = .NewRow()
                            NewHeaderRow("record_index") = RecIndex
                            NewHeaderRow("record_text") = myLine
                            .Rows.Add(NewHeaderRow)
                        End With
                        RecIndex = RecIndex + 1
                        beginning_of_data = True
                        If (Not Int16.TryParse(Mid(myLine, 7, 4), vapminyr)) Then
                            MsgBox("Error: could not read min year from header record in file: " + myFileName)
                            End
                        End If
                        If (Not Int16.TryParse(Mid(myLine, 22, 4), vapmaxyr)) Then
                            MsgBox("Error: could not read max year from header record in file: " + myFileName)
                            End
                        End If
                        If LCase(Mid(myLine, 33, 3)) = "cyr" Then
                            vapcalyr = True
                        Else
                            vapcalyr = False
                        End If
                    End If
                Loop Until myLine Is Nothing

                objStreamReader.Close()
            End Using
            Return True
        Catch Ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same daily layout as the TMX loader; values go to the solar_rad column of
    ''' stations_daily_sol, and the header sets solminyr, solmaxyr and solcalyr.
    ''' </summary>
    Public Function LoadSOLFileIntoSourceDataset(ByVal myFileName As String) As Boolean

        CompleteStateCUFileName(myFileName)
        'General Note: only load the SOL data for WRMM runs
        Dim RecIndex As Integer
        Dim beginning_of_data As Boolean
        Dim Year_value As Short
        Dim Month_value As Short
        Dim Day_value As Short
        Dim Id_Value As String
        Dim Value As Single

        Try
            Using objStreamReader As StreamReader = New StreamReader(myFileName)

                ' Clear the sol source datatables and dataset as we are going to fill them again
                StateCUSourceDataSet.Tables("sol_copied_records").Clear()
                StateCUSourceDataSet.Tables("stations_daily_sol").Clear()

                Dim myLine As String
                RecIndex = 0
                beginning_of_data = False
                solminyr = 9999
                solmaxyr = 0

                Do
                    myLine = objStreamReader.ReadLine()
                    If Len(myLine) <= 0 Then Continue Do
                    If Left(myLine, 1) = "#" Then
                        With StateCUSourceDataSet.Tables("sol_copied_records")
                            Dim NewHeaderRow As DataRow = .NewRow()
                            NewHeaderRow("record_index") = RecIndex
                            NewHeaderRow("record_text") = myLine
                            .Rows.Add(NewHeaderRow)
                        End With
                        RecIndex = RecIndex + 1
                    ElseIf beginning_of_data = True Then
                        Year_value = Int16.Parse(Trim(Mid(myLine, 1, 4)))   'year is in cols 1-4
                        Month_value = Int16.Parse(Trim(Mid(myLine, 7, 2)))  'month is in cols 7-8
                        Id_Value = Trim(Mid(myLine, 10, 12))
                        For Day_value = 1 To 31
                            Value = Single.Parse(Trim(Mid(myLine, 22 + (Day_value - 1) * 8, 8)))
                            With StateCUSourceDataSet.Tables("stations_daily_sol")
                                Dim NewRow As DataRow = .NewRow()

                                NewRow("id") = Id_Value
                                NewRow("year") = Year_value
                                NewRow("month") = Month_value
                                NewRow("day") = Day_value
                                NewRow("solar_rad") = Value

                                .Rows.Add(NewRow)
                            End With
                        Next
                    Else
                        ' Reached the beginning of the data
                        With StateCUSourceDataSet.Tables("sol_copied_records")
                            Dim NewHeaderRow As DataRow = .NewRow()
                            NewHeaderRow("record_index") = RecIndex
                            NewHeaderRow("record_text") = myLine
                            .Rows.Add(NewHeaderRow)
                        End With
                        RecIndex = RecIndex + 1
                        beginning_of_data = True
                        ' For a header whose columns 7-10 read ' 1980', TryParse puts 1980 in
                        ' solminyr; a field of letters shows the message and ends the program.
                        If (Not Int16.TryParse(Mid(myLine, 7, 4), solminyr)) Then
                            MsgBox("Error: could not read min year from header record in file: " + myFileName)
                            End
                        End If
                        If (Not Int16.TryParse(Mid(myLine, 22, 4), solmaxyr)) Then
                            MsgBox("Error: could not read max year from header record in file: " + myFileName)
                            End
                        End If
                        If LCase(Mid(myLine, 33, 3)) = "cyr" Then
                            solcalyr = True
                        Else
                            solcalyr = False
                        End If
                    End If
                Loop Until myLine Is Nothing

                objStreamReader.Close()
            End Using
            ' True means every line parsed, not that a header was found: a file of only '#' lines
            ' also returns True, leaving the sentinels 9999 and 0 in solminyr and solmaxyr.
            Return True
        Catch Ex As Exception
            Return False
        End Try

    End Function

End Module
