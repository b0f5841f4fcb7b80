' Turns the module-level file path variables and dataset tables into the text files a
' consumptive-use scenario needs: a response file that maps tokens such as CUControl to file
' names, a climate stations file and a crop characteristics file.
' LoadRCUDataIntoSourceDataSetNoPath rebuilds the scenario_files table of StateCUSourceDataSet
' from the same path variables that CreateRCUfile writes straight to disk. Both walk the same 24
' token and variable pairs in the same order and skip empty paths. The target-dataset writers read
' StateCUTargetDataSet instead, so their output reflects whatever rows earlier steps placed in
' table_list, rcu_copied_records, scenario_files and climate_stations. The crop file is filled
' from a web service after a login call supplies the session header that the later crop call
' carries.
Imports System.IO

Partial Module PublicFunctions

    ''' <summary>
    ''' Replaces the scenario_files entry in table_list and refills the scenario_files table with
    ''' one row per non-empty path variable, storing each path after passing it through RemovePath.
    ''' If every path is empty, the table ends up with no rows but table_list still gets its entry.
    ''' </summary>
    Sub LoadRCUDataIntoSourceDataSetNoPath()

        ' Set a datarow to define the scenario_files table.
        Dim scenario_files_table_list_row As DataRow
        Dim table_list_table As DataTable = StateCUSourceDataSet.Tables("table_list")
        ' Select leaves out rows already marked deleted, so a repeated call finds only the live
        ' scenario_files entry and replaces it rather than adding a duplicate.
        Dim current_table_list_rows() As DataRow = table_list_table.Select("name = 'scenario_files'")
        ' First delete the existing one (we'll re-create later)
        Dim eachDataRow As DataRow
        For Each eachDataRow In current_table_list_rows
            ' Delete removes a row added since the last AcceptChanges outright, but a previously
            ' accepted row is only marked Deleted and stays in the table until AcceptChanges.
            eachDataRow.Delete()
        Next
        ' The new entry is added after all the deletions, so exactly one live scenario_files row
        ' remains however many matched before.
        scenario_files_table_list_row = table_list_table.NewRow
        scenario_files_table_list_row("name") = "scenario_files"
        scenario_files_table_list_row("note") = "scenario files created using the StateCU Wizard"
        table_list_table.Rows.Add(scenario_files_table_list_row)
        table_list_table = Nothing

        ' Set up the scenario_files table
        Dim scenario_files_table As DataTable = StateCUSourceDataSet.Tables("scenario_files")
        ' Clear drops every row regardless of its state, so the rows built below are the whole
        ' table, and the order of the Add calls sets the row order.
        scenario_files_table.Clear()  'Clear it out before copying records during conversion...

        ' Each block adds a row only when its path is non-empty; in Visual Basic a String that is
        ' Nothing also compares equal to "", so unset variables are skipped too.
        If ccufile <> "" Then
            Dim control_row As DataRow
            control_row = scenario_files_table.NewRow
            control_row("token") = "CUControl"
            ' file_name receives the result of RemovePath, not the stored path itself, which is
            ' the difference from the lines CreateRCUfile writes.
            control_row("file_name") = RemovePath(ccufile)
            scenario_files_table.Rows.Add(control_row)
        End If

        If clifile <> "" Then
            Dim stations_row As DataRow
            stations_row = scenario_files_table.NewRow
            stations_row("token") = "ClimateStation"
            stations_row("file_name") = RemovePath(clifile)
            scenario_files_table.Rows.Add(stations_row)
        End If

        If tmpfile <> "" Then
            Dim monthly_meantemp_row As DataRow
            monthly_meantemp_row = scenario_files_table.NewRow
            monthly_meantemp_row("token") = "MeanTemperature_Monthly"
            monthly_meantemp_row("file_name") = RemovePath(tmpfile)
            scenario_files_table.Rows.Add(monthly_meantemp_row)
        End If

        If pptfile <> "" Then
            Dim monthly_precip_row As DataRow
            monthly_precip_row = scenario_files_table.NewRow
            monthly_precip_row("token") = "Precipitation_Monthly"
            monthly_precip_row("file_name") = RemovePath(pptfile)
            scenario_files_table.Rows.Add(monthly_precip_row)
        End If


        If fdfile <> "" Then
            Dim yearly_frostdates_row As DataRow
            yearly_frostdates_row = scenario_files_table.NewRow
            yearly_frostdates_row("token") = "FrostDate_Yearly"
            yearly_frostdates_row("file_name") = RemovePath(fdfile)
            scenario_files_table.Rows.Add(yearly_frostdates_row)
        End If

        If cchfile <> "" Then
            Dim crop_characteristics_row As DataRow
            crop_characteristics_row = scenario_files_table.NewRow
            crop_characteristics_row("token") = "CropCharacteristic"
            crop_characteristics_row("file_name") = RemovePath(cchfile)
            scenario_files_table.Rows.Add(crop_characteristics_row)
        End If

        If kbcfile <> "" Then
            Dim bccrop_coeff_row As DataRow
            bccrop_coeff_row = scenario_files_table.NewRow
            bccrop_coeff_row("token") = "Blaney-Criddle_CropCoefficient"
            bccrop_coeff_row("file_name") = RemovePath(kbcfile)
            scenario_files_table.Rows.Add(bccrop_coeff_row)
        End If

        If strFile <> "" Then
            Dim structure_row As DataRow
            structure_row = scenario_files_table.NewRow
            structure_row("token") = "Structure"
            structure_row("file_name") = RemovePath(strFile)
            scenario_files_table.Rows.Add(structure_row)
        End If

        If cdsfile <> "" Then
            Dim crop_distribution_row As DataRow
            crop_distribution_row = scenario_files_table.NewRow
            crop_distribution_row("token") = "CropDistribution_Yearly"
            crop_distribution_row("file_name") = RemovePath(cdsfile)
            scenario_files_table.Rows.Add(crop_distribution_row)
        End If

        If ddhfile <> "" Then
            Dim monthly_diversions_row As DataRow
            monthly_diversions_row = scenario_files_table.NewRow
            monthly_diversions_row("token") = "Diversion_Historic_Monthly"
            monthly_diversions_row("file_name") = RemovePath(ddhfile)
            scenario_files_table.Rows.Add(monthly_diversions_row)
        End If

        If pvhfile <> "" Then
            Dim monthly_wells_row As DataRow
            monthly_wells_row = scenario_files_table.NewRow
            monthly_wells_row("token") = "Well_Historic_Monthly"
            monthly_wells_row("file_name") = RemovePath(pvhfile)
            scenario_files_table.Rows.Add(monthly_wells_row)
        End If

        If ipyfile <> "" Then
            Dim monthly_diversions_row As DataRow
            monthly_diversions_row = scenario_files_table.NewRow
            monthly_diversions_row("token") = "IrrigationParameter_Yearly"
            monthly_diversions_row("file_name") = RemovePath(ipyfile)
            scenario_files_table.Rows.Add(monthly_diversions_row)
        End If

        If ddrfile <> "" Then
            Dim diversion_right_row As DataRow
            diversion_right_row = scenario_files_table.NewRow
            diversion_right_row("token") = "Diversion_Right"
            diversion_right_row("file_name") = RemovePath(ddrfile)
            scenario_files_table.Rows.Add(diversion_right_row)
        End If

        If admfile <> "" Then
            Dim admin_dates_monthly_row As DataRow
            admin_dates_monthly_row = scenario_files_table.NewRow
            admin_dates_monthly_row("token") = "AdministrationDate_Monthly"
            admin_dates_monthly_row("file_name") = RemovePath(admfile)
            scenario_files_table.Rows.Add(admin_dates_monthly_row)
        End If

        If addfile <> "" Then
            Dim admin_dates_monthly_row As DataRow
            admin_dates_monthly_row = scenario_files_table.NewRow
            admin_dates_monthly_row("token") = "AdministrationDate_Daily"
            admin_dates_monthly_row("file_name") = RemovePath(addfile)
            scenario_files_table.Rows.Add(admin_dates_monthly_row)
        End If

        If dddfile <> "" Then
            Dim monthly_diversions_row As DataRow
            monthly_diversions_row = scenario_files_table.NewRow
            monthly_diversions_row("token") = "Diversion_Historic_Daily"
            monthly_diversions_row("file_name") = RemovePath(dddfile)
            scenario_files_table.Rows.Add(monthly_diversions_row)
        End If

        If drafile <> "" Then
            Dim monthly_drainage_row As DataRow
            monthly_drainage_row = scenario_files_table.NewRow
            monthly_drainage_row("token") = "Drain_Historic_Monthly"
            monthly_drainage_row("file_name") = RemovePath(drafile)
            scenario_files_table.Rows.Add(monthly_drainage_row)
        End If

        If kpmfile <> "" Then
            Dim pm_crop_coeff_row As DataRow
            pm_crop_coeff_row = scenario_files_table.NewRow
            pm_crop_coeff_row("token") = "Penman_CropCoefficient"
            pm_crop_coeff_row("file_name") = RemovePath(kpmfile)
            scenario_files_table.Rows.Add(pm_crop_coeff_row)
        End If

        If tmxfile <> "" Then
            Dim max_temp_file_row As DataRow
            max_temp_file_row = scenario_files_table.NewRow
            max_temp_file_row("token") = "MaxTemperature_Daily"
            max_temp_file_row("file_name") = RemovePath(tmxfile)
            scenario_files_table.Rows.Add(max_temp_file_row)
        End If

        If tmnfile <> "" Then
            Dim min_temp_file_row As DataRow
            min_temp_file_row = scenario_files_table.NewRow
            min_temp_file_row("token") = "MinTemperature_Daily"
            min_temp_file_row("file_name") = RemovePath(tmnfile)
            scenario_files_table.Rows.Add(min_temp_file_row)
        End If

        If pdyfile <> "" Then
            Dim dyl_precip_row As DataRow
            dyl_precip_row = scenario_files_table.NewRow
            dyl_precip_row("token") = "Precipitation_Daily"
            dyl_precip_row("file_name") = RemovePath(pdyfile)
            scenario_files_table.Rows.Add(dyl_precip_row)
        End If

        If solfile <> "" Then
            Dim solar_rad_row As DataRow
            solar_rad_row = scenario_files_table.NewRow
            solar_rad_row("token") = "SolarRadiation_Daily"
            solar_rad_row("file_name") = RemovePath(solfile)
            scenario_files_table.Rows.Add(solar_rad_row)
        End If

        If vapfile <> "" Then
            Dim vapr_file_row As DataRow
            vapr_file_row = scenario_files_table.NewRow
            vapr_file_row("token") = "VaporPressure_Daily"
            vapr_file_row("file_name") = RemovePath(vapfile)
            scenario_files_table.Rows.Add(vapr_file_row)
        End If

        If wndfile <> "" Then
            Dim wind_row As DataRow
            wind_row = scenario_files_table.NewRow
            wind_row("token") = "Wind_Daily"
            wind_row("file_name") = RemovePath(wndfile)
            scenario_files_table.Rows.Add(wind_row)
        End If

        ' Setting the local to Nothing only drops this reference; the table and its new rows stay
        ' in the dataset.
        scenario_files_table = Nothing

    End Sub

    ''' <summary>
    ''' Writes a response file straight from the path variables, one line per non-empty variable, in
    ''' the same token order as LoadRCUDataIntoSourceDataSetNoPath but with each path written
    ''' exactly as stored. The StreamWriter constructor overwrites any existing file at RCUFileName.
    ''' </summary>
    Public Sub CreateRCUfile(ByVal RCUFileName As String)

        Dim sw As New StreamWriter(RCUFileName)

        ' The header holds the current local time and the signed-in user name from My.User, both
        ' converted with the default string conversion.
        sw.WriteLine("# Created by the StateCU Wizard on: " & DateTime.Now & " by user: " & My.User.Name)
        sw.WriteLine("# --------------------------------- ")
        ' Each line is token, space, equals sign, space, path; for example a tmpfile of run.tem
        ' gives "MeanTemperature_Monthly = run.tem".
        If ccufile <> "" Then sw.WriteLine("CUControl = " & ccufile)
        If clifile <> "" Then sw.WriteLine("ClimateStation = " & clifile)
        If tmpfile <> "" Then sw.WriteLine("MeanTemperature_Monthly = " & tmpfile)
        If pptfile <> "" Then sw.WriteLine("Precipitation_Monthly = " & pptfile)
        If fdfile <> "" Then sw.WriteLine("FrostDate_Yearly = " & fdfile)
        If cchfile <> "" Then sw.WriteLine("CropCharacteristic = " & cchfile)
        If kbcfile <> "" Then sw.WriteLine("Blaney-Criddle_CropCoefficient = " & kbcfile)
        If strFile <> "" Then sw.WriteLine("Structure = " & strFile)
        If cdsfile <> "" Then sw.WriteLine("CropDistribution_Yearly = " & cdsfile)
        If ddhfile <> "" Then sw.WriteLine("Diversion_Historic_Monthly = " & ddhfile)
        If pvhfile <> "" Then sw.WriteLine("Well_Historic_Monthly = " & pvhfile)
        If ipyfile <> "" Then sw.WriteLine("IrrigationParameter_Yearly = " & ipyfile)
        If ddrfile <> "" Then sw.WriteLine("Diversion_Right = " & ddrfile)
        If admfile <> "" Then sw.WriteLine("AdministrationDate_Monthly = " & admfile)
        If addfile <> "" Then sw.WriteLine("AdministrationDate_Daily = " & addfile)
        If dddfile <> "" Then sw.WriteLine("Diversion_Historic_Daily = " & dddfile)
        If drafile <> "" Then sw.WriteLine("Drain_Historic_Monthly = " & drafile)
        If kpmfile <> "" Then sw.WriteLine("Penman_CropCoefficient = " & kpmfile)
        If tmxfile <> "" Then sw.WriteLine("MaxTemperature_Daily = " & tmxfile)
        If tmnfile <> "" Then sw.WriteLine("MinTemperature_Daily = " & tmnfile)
        If pdyfile <> "" Then sw.WriteLine("Precipitation_Daily = " & pdyfile)
        If solfile <> "" Then sw.WriteLine("SolarRadiation_Daily = " & solfile)
        If vapfile <> "" Then sw.WriteLine("VaporPressure_Daily = " & vapfile)
        If wndfile <> "" Then sw.WriteLine("Wind_Daily = " & wndfile)

        ' Close flushes the buffered text to disk; until it runs, the file can be empty or
        ' partial.
        sw.Close()

    End Sub

    ''' <summary>
    ''' Logs in, fetches every crop record from the web service and writes one fixed-width line per
    ''' crop. Crops are numbered by their 1-based position in the returned array (index + 1), not by
    ''' any field of the record.
    ''' </summary>
    Public Sub CreateCCHFileFromHydroBaseWebService(myFileName As String)

        'create a new cchFull file from hydrobase web service call
        Dim myStateCUBusinessObject As New us.co.state.zalmenex.www.StateCU
        Dim myLoginObject As us.co.state.zalmenex.www.Login = New us.co.state.zalmenex.www.Login
        Dim myAuthHeaderObject As us.co.state.zalmenex.www.HbAuthenticationHeader = New us.co.state.zalmenex.www.HbAuthenticationHeader
        Dim index As Integer
        Dim SpringFrostMeth As Integer
        Dim FallFrostMeth As Integer
        Dim DaysFirstCut As Integer
        Dim DaysBetweenCut As Integer

        ' Login must come first: the returned user number and session id are copied into the
        ' authentication header, and the header is attached to the service object so that the
        ' GetCropsAll call carries them.
        myLoginObject = myStateCUBusinessObject.StateCuLogin(hbws_username, hbws_password)
        myAuthHeaderObject.UserNum = myLoginObject.userNum
        myAuthHeaderObject.SessionID = myLoginObject.sessionId.ToString
        myStateCUBusinessObject.HbAuthenticationHeaderValue = myAuthHeaderObject

        ' The whole crop list arrives in one call; with an empty array only the three header lines
        ' are written.
        Dim myCropArray() As us.co.state.zalmenex.www.CropCCH = myStateCUBusinessObject.GetCropsAll()
        Using sw As New StreamWriter(myFileName)
        sw.WriteLine("# Created by the StateCU Wizard on: " & DateTime.Now & " by user: " & My.User.Name)
        sw.WriteLine("# (called HydroBase web service GetCropsAll() ")
        sw.WriteLine("# ------------------------------------------------ ")
        For index = 0 To myCropArray.Length - 1
            ' Trimmed method text maps to a code: "monthly-mean" gives 0, "28-deg" gives 1,
            ' "32-deg" gives 2, and any other text also gives 0. So " 28-deg " becomes 1 while "28
            ' deg" becomes 0.
            Select Case Trim(myCropArray(index).springfrostmethod.ToString)
                Case Is = "monthly-mean"
                    SpringFrostMeth = 0
                Case Is = "28-deg"
                    SpringFrostMeth = 1
                Case Is = "32-deg"
                    SpringFrostMeth = 2
                Case Else
                    SpringFrostMeth = 0
            End Select

            ' The fall frost method uses the same mapping and the same default of 0 as the spring
            ' method.
            Select Case Trim(myCropArray(index).fallfrostmethod.ToString)
                Case Is = "monthly-mean"
                    FallFrostMeth = 0
                Case Is = "28-deg"
                    FallFrostMeth = 1
                Case Is = "32-deg"
                    FallFrostMeth = 2
                Case Else
                    FallFrostMeth = 0
            End Select

            ' Translate cut info variables for more accurate
            ' writing of cch records

            If myCropArray(index).daystofirstcut <> -999 Then
                ' -999 marks a missing value and is written as 0; any other number passes through
                ' unchanged.
                DaysFirstCut = myCropArray(index).daystofirstcut
            Else
                DaysFirstCut = 0
            End If


            ' The same -999 rule applies to days between cuts.
            If myCropArray(index).daysbetweencuts <> -999 Then
                DaysBetweenCut = myCropArray(index).daysbetweencuts
            Else
                DaysBetweenCut = 0
            End If


            ' After the crop name, which is padded to 30 columns plus one space, each field is
            ' right-aligned in a 6-column slot by prefixing (6 minus the formatted length) spaces.
            ' For example, the third crop with planting month 4 and initial root 2.5 writes "
            ' 3", "     4" and "   2.5". The "##" format prints nothing for 0, so a missing cut
            ' value becomes six blanks. A name over 30 characters, or a value wider than 6
            ' characters, gives Space a negative count, which throws partway through the file.
            sw.WriteLine(myCropArray(index).cropname & Space(30 - Len(myCropArray(index).cropname)) & " " &
                         Space(6 - Len(Format((index + 1), "#0"))) & Format((index + 1), "#0") &
                         Space(6 - Len(Format(myCropArray(index).plantingmon, "#0"))) & Format(myCropArray(index).plantingmon, "#0") &
                         Space(6 - Len(Format(myCropArray(index).plantingday, "#0"))) & Format(myCropArray(index).plantingday, "#0") &
                         Space(6 - Len(Format(myCropArray(index).harvestmon, "#0"))) & Format(myCropArray(index).harvestmon, "#0") &
                         Space(6 - Len(Format(myCropArray(index).harvestday, "#0"))) & Format(myCropArray(index).harvestday, "#0") &
                         Space(6 - Len(Format(myCropArray(index).daystofullcover, "##0"))) & Format(myCropArray(index).daystofullcover, "##0") &
                         Space(6 - Len(Format(myCropArray(index).lengthofseason, "##0"))) & Format(myCropArray(index).lengthofseason, "##0") &
                         Space(6 - Len(Format(myCropArray(index).tempearlymoisture, "##0"))) & Format(myCropArray(index).tempearlymoisture, "##0") &
                         Space(6 - Len(Format(myCropArray(index).templatemoisture, "##0"))) & Format(myCropArray(index).templatemoisture, "##0") &
                         Space(6 - Len(Format(myCropArray(index).madlevel, "##0"))) & Format(myCropArray(index).madlevel, "##0") &
                         Space(6 - Len(Format(myCropArray(index).initialroot, "0.0"))) & Format(myCropArray(index).initialroot, "0.0") &
                         Space(6 - Len(Format(myCropArray(index).maxroot, "0.0"))) & Format(myCropArray(index).maxroot, "0.0") &
                         Space(6 - Len(Format(myCropArray(index).AvailWaterHoldingCap, "0.0"))) & Format(myCropArray(index).AvailWaterHoldingCap, "0.0") &
                         Space(6 - Len(Format(myCropArray(index).maxappdepth, "0.0"))) & Format(myCropArray(index).maxappdepth, "0.0") &
                         Space(6 - Len(Format(SpringFrostMeth, "#0"))) & Format(SpringFrostMeth, "#0") &
                         Space(6 - Len(Format(FallFrostMeth, "#0"))) & Format(FallFrostMeth, "#0") &
                         Space(6 - Len(Format(DaysFirstCut, "##"))) & Format(DaysFirstCut, "##") &
                         Space(6 - Len(Format(DaysBetweenCut, "##"))) & Format(DaysBetweenCut, "##")
            )
        Next

        ' Close flushes the file here, and the end of the Using block still disposes the writer if
        ' an exception skips this line.
        sw.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Rebuilds a response file from StateCUTargetDataSet in this order: the caller's comment line,
    ''' one "# " line per table_list note for scenario_files, a separator, every rcu_copied_records
    ''' line verbatim, then one "token = file_name" line per scenario_files row. Both arguments are
    ''' ByRef, but neither is changed.
    ''' </summary>
    Public Sub CreateRCUFileFromTargetDataset(ByRef myFileName As String, ByRef myCommentRecord As String)

        ' The backup call runs before the StreamWriter is opened, because that constructor
        ' replaces the existing file contents.
        file_backup(myFileName) ' try to back up to avoid overwriting file by accident

        Dim sw As New StreamWriter(myFileName)

        ' The comment record is written as given, with no "# " added, unlike the note lines below.
        sw.WriteLine(myCommentRecord)

        Dim scenario_file_table_list_rows() As DataRow = StateCUTargetDataSet.Tables("table_list").Select("name = 'scenario_files'")
        ' The loop runs from 1 to the count and indexes a - 1, so when there are no matching notes
        ' it writes nothing.
        Dim scenario_file_note_count As Int16 = scenario_file_table_list_rows.Length
        For a As Int16 = 1 To scenario_file_note_count
            sw.WriteLine("# " & scenario_file_table_list_rows(a - 1)("note").ToString)
        Next

        sw.WriteLine("# ------------------------------------------------ ")

        'Now go through the rcu_copied_records from the target data set, which would have
        'included records entered through this wizard or copied from a source rcu file,
        'and write any records not specific to the scenario_files table.

        Dim rcu_copied_row As DataRow
        ' Copied records are written before the scenario file lines, and each record_text goes out
        ' unchanged, with no check of its content.
        For Each rcu_copied_row In StateCUTargetDataSet.Tables("rcu_copied_records").Rows
            sw.WriteLine(rcu_copied_row("record_text"))
        Next

        'Write the scenario_files table lines.

        Dim scenario_files_row As DataRow
        For Each scenario_files_row In StateCUTargetDataSet.Tables("scenario_files").Rows
            With scenario_files_row
                ' Rows with an empty file_name are dropped, so a token kept in the table without a
                ' file produces no line.
                If .Item("file_name") <> "" Then sw.WriteLine(.Item("token") & " = " & .Item("file_name"))
            End With
        Next

        sw.Close()
    End Sub

    ''' <summary>
    ''' Writes the climate stations file from the target dataset: a dated header and notes, a fixed
    ''' commented description of the record layout, then one fixed-width line per climate_stations
    ''' row matching (a12,f6.2,f9.2,2x,a20,a8,2x,a24).
    ''' </summary>
    Public Sub CreateCLIFileFromTargetDataset(ByVal myFileName As String)

        Dim a As Integer
        Using sw As New StreamWriter(myFileName)

        sw.WriteLine("# Created by the StateCU Wizard on: " & DateTime.Now & " by user: " & My.User.Name)
        ' Notes come from the table_list rows named climate_stations, and each one is written
        ' after "# "; with none, only the separator follows the header.
        Dim climate_stations_table_list_rows() As DataRow = StateCUTargetDataSet.Tables("table_list").Select("name = 'climate_stations'")
        Dim climate_stations_table_list_row As DataRow
        Dim climate_station_note_count As Integer = climate_stations_table_list_rows.Length
        For a = 1 To climate_station_note_count
            sw.WriteLine("# " & climate_stations_table_list_rows(a - 1)("note").ToString)
        Next
        sw.WriteLine("# ------------------------------------------------ ")
        ' The "#>" lines are fixed text describing the layout the loop below produces, so a change
        ' to the loop's widths leaves them out of step unless they are edited too.
        sw.WriteLine("#>")
        sw.WriteLine("#>  StateCU Climate Stations File")
        sw.WriteLine("#>")
        sw.WriteLine("#>  Record format (a12,f6.2,f9.2,2x,a20,a8,2x,a24)")
        sw.WriteLine("#>")
        sw.WriteLine("#>  StationID:  Station identifier (e.g., 3951)")
        sw.WriteLine("#>        Lat:  Latitude (decimal degrees)")
        sw.WriteLine("#>       Elev:  Elevation (feet)")
        sw.WriteLine("#>    Region1:  Region1 (e.g., County)")
        sw.WriteLine("#>    Region2:  Region2 (e.g., Hydrologic Unit Code, HUC)")
        sw.WriteLine("#>StationName:  Station name")
        sw.WriteLine("#>")
        sw.WriteLine("#> StationID  Lat   Elev            Region1      Region2        StationName")
        sw.WriteLine("#>---------eb----eb-------exxb------------------eb------exxb----------------------e")

        For Each climate_stations_table_list_row In StateCUTargetDataSet.Tables("climate_stations").Rows
            With climate_stations_table_list_row
                ' The id is left-aligned and padded to 12 columns. Latitude is formatted to two
                ' decimals, cut to 6 characters and right-aligned, so 39.1234 becomes " 39.12".
                ' Elevation with two decimals is right-aligned in 9 columns, so 5280 becomes "
                ' 5280.00". region1, region2 and name are cut or padded to 20, 8 and 24. The id
                ' and elevation are not cut, so an id over 12 characters or an elevation wider
                ' than 9 gives Space a negative count and throws.
                sw.WriteLine(.Item("id") & Space(12 - Len(.Item("id"))) &
                             Space(6 - Len(Left(Format(.Item("latitude"), "#0.00"), 6))) & Left(Format(.Item("latitude"), "#0.00"), 6) &
                             Space(9 - Len(Format(.Item("elevation"), "###0.00"))) &
                             Format(.Item("elevation"), "###0.00") &
                             Space(2) &
                             Left(.Item("region1"), 20) & Space(20 - Len(Left(.Item("region1"), 20))) &
                             Left(.Item("region2"), 8) & Space(8 - Len(Left(.Item("region2"), 8))) &
                             Space(2) &
                             Left(.Item("name"), 24) & Space(24 - Len(Left(.Item("name"), 24)))
                )
            End With
        Next
        ' Close runs before End Using, and the end of the Using block still disposes the writer if
        ' a row write throws first.
        sw.Close()
        End Using
    End Sub

End Module
