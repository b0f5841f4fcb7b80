Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module PublicFunctions

    ''' <summary>
    ''' Returns False and leaves StateCUSourceDataSet untouched when ReadRCUFile fails. On success
    ''' it rebuilds table_list and scenario_files from the file name variables. This writes 25
    ''' tokens, with Structure after Blaney-Criddle_CropCoefficient and a GeographicInformation row
    ''' that the other loaders do not add.
    ''' </summary>
    Public Function LoadRCUFileIntoSourceDataSet_old(ByVal myFileName As String) As Boolean
        ' ********************************************************************************************
        ' LoadRCUFileIntoSourceDataSet_old
        '   Fills StateCUSourceDataSet with records from the specified scenario file.
        ' ********************************************************************************************

        If ReadRCUFile(myFileName) Then
            LoadRCUFileIntoSourceDataSet_old = True

            'Populate the table_list table in StateCUSourceDataSet with a scenario_files record.
            Dim tableListTable As DataTable
            tableListTable = StateCUSourceDataSet.Tables("table_list")
            ' Select returns an array, so deleting its rows in the loop does not disturb the
            ' table's Rows collection. Select skips rows already marked Deleted by default, so
            ' repeated calls leave exactly one current scenario_files entry.
            Dim RowList() As DataRow = tableListTable.Select("name = 'scenario_files'")
            Dim Row As DataRow
            For Each Row In RowList
                Row.Delete()
            Next
            Row = tableListTable.NewRow
            Row("name") = "scenario_files"
            Row("note") = "scenario files created using StateCU GUI"
            tableListTable.Rows.Add(Row)
            tableListTable = Nothing
            'Populate the scenario_files table in StateCUSourceDataSet using info from Dimensions module.
            With StateCUSourceDataSet.Tables("scenario_files")
                ' Clear removes every row outright rather than marking it Deleted, so reloading
                ' never leaves duplicate tokens.
                .Clear()
                Dim ScenarioFilesRow As DataRow
                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "CUControl"
                ScenarioFilesRow("file_name") = ccufile
                .Rows.Add(ScenarioFilesRow)
                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "ClimateStation"
                ScenarioFilesRow("file_name") = clifile
                .Rows.Add(ScenarioFilesRow)
                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "MeanTemperature_Monthly"
                ScenarioFilesRow("file_name") = tmpfile
                .Rows.Add(ScenarioFilesRow)
                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "Precipitation_Monthly"
                ScenarioFilesRow("file_name") = pptfile
                .Rows.Add(ScenarioFilesRow)
                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "FrostDate_Yearly"
                ScenarioFilesRow("file_name") = fdfile
                .Rows.Add(ScenarioFilesRow)
                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "CropCharacteristic"
                ScenarioFilesRow("file_name") = cchfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "Blaney-Criddle_CropCoefficient"
                ScenarioFilesRow("file_name") = kbcfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "Structure"
                ScenarioFilesRow("file_name") = strFile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "CropDistribution_Yearly"
                ScenarioFilesRow("file_name") = cdsfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "Diversion_Historic_Monthly"
                ScenarioFilesRow("file_name") = ddhfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "Well_Historic_Monthly"
                ScenarioFilesRow("file_name") = pvhfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "IrrigationParameter_Yearly"
                ScenarioFilesRow("file_name") = ipyfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "Diversion_Right"
                ScenarioFilesRow("file_name") = ddrfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "AdministrationDate_Monthly"
                ScenarioFilesRow("file_name") = admfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "AdministrationDate_Daily"
                ScenarioFilesRow("file_name") = addfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "Diversion_Historic_Daily"
                ScenarioFilesRow("file_name") = dddfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow = .NewRow
                ' GeographicInformation is written only by this function, between
                ' Diversion_Historic_Daily and Drain_Historic_Monthly.
                ScenarioFilesRow("token") = "GeographicInformation"
                ScenarioFilesRow("file_name") = gisfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "Drain_Historic_Monthly"
                ScenarioFilesRow("file_name") = drafile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "Penman_CropCoefficient"
                ScenarioFilesRow("file_name") = kpmfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "MaxTemperature_Daily"
                ScenarioFilesRow("file_name") = tmxfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "MinTemperature_Daily"
                ScenarioFilesRow("file_name") = tmnfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "Precipitation_Daily"
                ScenarioFilesRow("file_name") = pdyfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "SolarRadiation_Daily"
                ScenarioFilesRow("file_name") = solfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "VaporPressure_Daily"
                ScenarioFilesRow("file_name") = vapfile
                .Rows.Add(ScenarioFilesRow)

                ScenarioFilesRow = .NewRow
                ScenarioFilesRow("token") = "Wind_Daily"
                ScenarioFilesRow("file_name") = wndfile
                .Rows.Add(ScenarioFilesRow)

            End With
        Else
            LoadRCUFileIntoSourceDataSet_old = False
        End If
    End Function

    ''' <summary>
    ''' Writes 24 tokens, with Structure third, and clears copied_records first, which neither of
    ''' the other loaders does. LoadEmptyRCUDataIntoSourceDataSet writes the same 24 tokens but
    ''' places Structure after Blaney-Criddle_CropCoefficient.
    ''' </summary>
    Public Sub LoadRCUDataIntoSourceDataSet()
        ' ********************************************************************************************
        '   LoadRCUDataIntoSourceDataSet
        '       Fills StateCUSourceDataSet with records closely reflecting the current state of
        '       the datasets, but storing correct file names.
        ' ********************************************************************************************

        ' clear 'copied_records' table from the source dataset.
        StateCUSourceDataSet.Tables("copied_records").Clear()

        'Populate the table_list table in StateCUSourceDataSet with a scenario_files record.
        Dim tableListTable As DataTable
        tableListTable = StateCUSourceDataSet.Tables("table_list")
        ' Same replacement of the table_list entry as in LoadRCUFileIntoSourceDataSet_old,
        ' iterating a copied array rather than the live Rows collection.
        Dim RowList() As DataRow = tableListTable.Select("name = 'scenario_files'")
        Dim Row As DataRow
        For Each Row In RowList
            Row.Delete()
        Next
        Row = tableListTable.NewRow
        Row("name") = "scenario_files"
        Row("note") = "scenario files created using StateCU GUI"
        tableListTable.Rows.Add(Row)
        tableListTable = Nothing
        'Populate the scenario_files table in StateCUSourceDataSet using info from Dimensions module.
        With StateCUSourceDataSet.Tables("scenario_files")
            ' Clearing first keeps exactly one row per token however often this runs.
            .Clear()
            Dim ScenarioFilesRow As DataRow
            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "CUControl"
            ScenarioFilesRow("file_name") = ccufile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "ClimateStation"
            ScenarioFilesRow("file_name") = clifile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Structure"
            ScenarioFilesRow("file_name") = strFile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "MeanTemperature_Monthly"
            ScenarioFilesRow("file_name") = tmpfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Precipitation_Monthly"
            ScenarioFilesRow("file_name") = pptfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "FrostDate_Yearly"
            ScenarioFilesRow("file_name") = fdfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "CropCharacteristic"
            ScenarioFilesRow("file_name") = cchfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Blaney-Criddle_CropCoefficient"
            ScenarioFilesRow("file_name") = kbcfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "CropDistribution_Yearly"
            ScenarioFilesRow("file_name") = cdsfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Diversion_Historic_Monthly"
            ScenarioFilesRow("file_name") = ddhfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Well_Historic_Monthly"
            ScenarioFilesRow("file_name") = pvhfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "IrrigationParameter_Yearly"
            ScenarioFilesRow("file_name") = ipyfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Diversion_Right"
            ScenarioFilesRow("file_name") = ddrfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "AdministrationDate_Monthly"
            ScenarioFilesRow("file_name") = admfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "AdministrationDate_Daily"
            ScenarioFilesRow("file_name") = addfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Diversion_Historic_Daily"
            ScenarioFilesRow("file_name") = dddfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Drain_Historic_Monthly"
            ScenarioFilesRow("file_name") = drafile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Penman_CropCoefficient"
            ScenarioFilesRow("file_name") = kpmfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "MaxTemperature_Daily"
            ScenarioFilesRow("file_name") = tmxfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "MinTemperature_Daily"
            ScenarioFilesRow("file_name") = tmnfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Precipitation_Daily"
            ScenarioFilesRow("file_name") = pdyfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "SolarRadiation_Daily"
            ScenarioFilesRow("file_name") = solfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "VaporPressure_Daily"
            ScenarioFilesRow("file_name") = vapfile
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Wind_Daily"
            ScenarioFilesRow("file_name") = wndfile
            .Rows.Add(ScenarioFilesRow)
        End With
    End Sub

    ''' <summary>
    ''' Returns False, leaving record unassigned, when NumWts is not an integer. A non-numeric
    ''' latitude is written as blanks and a non-numeric elevation or soil value as an empty field,
    ''' so only the weight count can refuse the record. On success the record is 95 characters.
    ''' </summary>
    Public Function CreateMainSTRRecord1(ByVal ndx As Integer, ByRef record As String) As Boolean
        ' Purpose: Creates a main structure record (with soil moisture) from the structure arrays.
        'Called By:  WriteSTRFile

        Dim value As Single
        Dim nrWts As Integer
        Dim structureID As String
        Dim latitude As String
        Dim elevation As String
        Dim loc1 As String
        Dim loc2 As String
        Dim name As String
        Dim ncds As String
        Dim soil As String

        structureID = Trim(StrID(ndx))           'Station ID
        'lat and elev will only be written if they are tested as numbers
        latitude = ""
        ' Parsing and the format strings both follow the current culture, so the decimal separator
        ' read and written depends on it.
        If Single.TryParse(StrLat(ndx), value) Then
            ' "##0.00" formats 39.1 as "39.10". Any value that formats wider than six characters
            ' keeps only its leftmost six once right_justify fits it to the field.
            latitude = value.ToString("##0.00")  'Latitude
        Else
            ' Six blanks fill the six-character latitude field exactly. An empty string would be
            ' padded to the same width by right_justify.
            latitude = "      "  'as blanks if not numeric
        End If
        'elev will only be written if it is tested as a number
        elevation = ""
        If Single.TryParse(StrElev(ndx), value) Then
            ' "####0.00" formats 5280 as "5280.00", seven characters inside the nine-character
            ' elevation field.
            elevation = value.ToString("####0.00")  'Elevation-feet
        End If
        loc1 = Trim(StrLoc1(ndx))          'four character Region1
        loc2 = Trim(StrLoc2(ndx))          'six character Region2
        name = Trim(StrName(ndx))          'NAME
        'numwts will only be written if it is tested as a number
        ncds = ""
        ' Integer.TryParse rejects a decimal point, so "3.0" fails here and the whole structure
        ' record is refused.
        If Integer.TryParse(NumWts(ndx), nrWts) Then
            ncds = nrWts.ToString("###0")
        Else
            Return False
        End If
        soil = ""
        ' A non-numeric soil value leaves an empty string, which right_justify turns into eight
        ' blanks. "##0.0000" formats 2.5 as "2.5000".
        If Single.TryParse(StrSoil(ndx), value) Then
            soil = value.ToString("##0.0000") 'Available Soil Moisture in Inches
        End If
        record = ConstructMainSTRRecord1(structureID, latitude, elevation, loc1, loc2, name, ncds, soil)

        If record = "" Then         'return an error if there is no record
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Same as CreateMainSTRRecord1 except that the soil field is left out and a non-numeric
    ''' latitude refuses the record instead of writing blanks. On success the record is 87
    ''' characters.
    ''' </summary>
    Public Function CreateMainSTRRecord2(ByVal ndx As Integer, ByRef record As String) As Boolean
        ' Purpose: Creates a main structure record (without soil moisture) from the structure arrays.
        'Called By:  WriteSTRFile

        Dim value As Single
        Dim nrWts As Integer
        Dim structureID As String
        Dim latitude As String
        Dim elevation As String
        Dim loc1 As String
        Dim loc2 As String
        Dim name As String
        Dim ncds As String

        structureID = Trim(StrID(ndx))           'Station ID
        'latitude is required as a number
        latitude = ""
        If Single.TryParse(StrLat(ndx), value) Then
            latitude = value.ToString("##0.00")  'Latitude
        Else
            ' Unlike CreateMainSTRRecord1, latitude is required here. The record stays unassigned
            ' when it is not numeric.
            Return False
        End If
        'elev will only be written if it is tested as a number
        elevation = ""
        If Single.TryParse(StrElev(ndx), value) Then
            elevation = value.ToString("####0.00")  'Elevation-feet
        End If
        loc1 = Trim(StrLoc1(ndx))          'four character Region1
        loc2 = Trim(StrLoc2(ndx))          'six character Region2
        name = Trim(StrName(ndx))          'NAME
        'numwts will only be written if it is tested as a number
        ncds = ""
        If Integer.TryParse(NumWts(ndx), nrWts) Then
            ncds = nrWts.ToString("###0")
        Else
            Return False
        End If
        'leave out soil moisture field
        record = ConstructMainSTRRecord2(structureID, latitude, elevation, loc1, loc2, name, ncds)

        If record = "" Then         'return an error if there is no record
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns False, leaving record unassigned, if either weight is not numeric. The two
    ''' orographic terms never cause a failure because they fall back to 0.00 and 1.00. On success
    ''' the record is 45 characters.
    ''' </summary>
    Public Function CreateSecondarySTRRecord(ByVal str_ndx As Integer, ByVal sta_ndx As Integer, ByRef record As String) As Boolean
        ' Purpose: Creates a secondary structure record from the structure arrays.
        '          Orographic adjustments are expected as ratios, not percents
        'Called By:  WriteSTRFile

        Dim value As Single
        Dim wt As Integer
        Dim stationID As String
        Dim tmpWeight As String
        Dim pptWeight As String
        Dim tmpAdj As String
        Dim pptAdj As String

        ' WtdClimID holds one entry per structure and station pair. sta_ndx selects one weighted
        ' station of structure str_ndx.
        stationID = Trim(WtdClimID(str_ndx, sta_ndx))
        'tmpWeight will only be written if it is tested as a number
        'Leave integer length at three digits so weight factors up to 999% can be used.
        ' This may be necessary if using a thiessen poly for grid and not normalizing.
        tmpWeight = ""
        ' A weight of 2.5 is written as "  2.50" in the six-character field. A weight of 1000
        ' formats as "1000.00" and is cut to "1000.0".
        If Single.TryParse(TmpWt(str_ndx, sta_ndx), value) Then
            tmpWeight = value.ToString("##0.00")  'climate temperature factor
        Else
            Return False
        End If
        'pptWeight will only be written if it is tested as a number
        pptWeight = ""
        If Single.TryParse(PptWt(str_ndx, sta_ndx), value) Then
            pptWeight = value.ToString("##0.00")  'climate precipitation factor
        Else
            Return False
        End If
        'tmpAdj defaults to zero if blank or not numeric
        'First check if the orographic temperature term is blank.
        tmpAdj = ""
        If Trim(OroTmpAdj(str_ndx, sta_ndx)) = "" Then
            value = 0.0
        Else
            'Next test if it is numeric
            If Single.TryParse(OroTmpAdj(str_ndx, sta_ndx), value) Then
            Else
                ' This is the same 0 that a failed TryParse leaves in value, so blank and
                ' non-numeric temperature adjustments both write 0.00.
                value = 0.0
            End If
        End If
        tmpAdj = value.ToString("##0.00")  'climate temperature difference adder

        'pptAdj defaults to one if blank or not numeric
        'First check if the orographic precipitation term is blank.
        pptAdj = ""
        ' 1.00 is the neutral value for a precipitation ratio, so a blank term leaves
        ' precipitation unadjusted.
        If Trim(OroPptAdj(str_ndx, sta_ndx)) = "" Then
            value = 1.0
        Else
            'Next test if it is numeric
            If Single.TryParse(OroPptAdj(str_ndx, sta_ndx), value) Then
            Else
                ' Single.TryParse leaves value at 0 when it fails, so this explicit 1.0 is what
                ' writes a neutral 1.00 ratio instead of 0.00 for an unparsable precipitation
                ' adjustment.
                value = 1.0
            End If
        End If
        pptAdj = value.ToString("##0.00")  'climate precipitation adjustment factor

        record = ConstructSecondarySTRRecord(stationID, tmpWeight, pptWeight, tmpAdj, pptAdj)

        If record = "" Then         'return an error if there is no record
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Fixed layout of 95 characters: ID 1-12, latitude 13-18, elevation 19-27, filler 28-29,
    ''' region1 30-49, region2 50-57, filler 58-59, name 60-83, weight count 84-87,
    ''' soil 88-95. Changing any width or filler shifts every later column.
    ''' </summary>
    Public Function ConstructMainSTRRecord1(ByRef StrID_ As String, ByRef StrLat_ As String, ByRef StrElev_ As String, ByRef StrReg1_ As String, _
                                           ByRef StrReg2_ As String, ByRef StrName_ As String, ByRef NumWts_ As String, ByRef StrSoil_ As String) As String
        ' Purpose: Builds the string record.
        ' Called By:  CreateMainSTRRecord1
        ' Calls:      left_justify, right_justify

        Dim xstr As String          'created record


        'Set the width of each field in the structure record
        Const StrIDW As Short = 12    'main station ID
        Const StrLatW As Short = 6    'structure latitude
        Const StrElevW As Short = 9   'structure elevation
        Const StrReg1W As Short = 20  'structure region 1 description
        Const StrReg2W As Short = 8   'structure region 2 description
        Const StrNameW As Short = 24  'structure description
        Const NumWtsW As Short = 4    'number of weighted climate stations
        Const StrSoilW As Short = 8   'structure initial soil moisture content

        'Now justify them to be a string of fixed width
        xstr = left_justify(StrID_, StrIDW)              'Station ID
        xstr = xstr & right_justify(StrLat_, StrLatW)    'Latitude
        xstr = xstr & right_justify(StrElev_, StrElevW)  'Elevation-feet
        ' These two blanks put region1 at column 30.
        xstr = xstr & Space(2)                          'filler
        xstr = xstr & left_justify(StrReg1_, StrReg1W)   'four character Region1
        xstr = xstr & left_justify(StrReg2_, StrReg2W)   'six character Region2
        xstr = xstr & Space(2)                          'filler
        xstr = xstr & left_justify(StrName_, StrNameW)   'NAME
        xstr = xstr & right_justify(NumWts_, NumWtsW)    'Number of weighted climate stations
        ' The soil field is last, so leaving it out, as ConstructMainSTRRecord2 does, moves no
        ' other column.
        xstr = xstr & right_justify(StrSoil_, StrSoilW)  'initial soil moisture storage (inches)

        'Return the constructed record
        Return xstr

    End Function
    ''' <summary>
    ''' Same columns as ConstructMainSTRRecord1 through column 87, with no soil field, for 87
    ''' characters in all.
    ''' </summary>
    Public Function ConstructMainSTRRecord2(ByRef StrID_ As String, ByRef StrLat_ As String, ByRef StrElev_ As String, ByRef StrReg1_ As String, _
                                           ByRef StrReg2_ As String, ByRef StrName_ As String, ByRef NumWts_ As String) As String
        ' Purpose: Builds the string record.
        ' Called By:  CreateMainSTRRecord2
        ' Calls:      left_justify, right_justify

        Dim xstr As String          'created record


        'Set the width of each field in the structure record
        Const StrIDW As Short = 12    'main station ID
        Const StrLatW As Short = 6    'structure latitude
        Const StrElevW As Short = 9   'structure elevation
        Const StrReg1W As Short = 20  'structure region 1 description
        Const StrReg2W As Short = 8   'structure region 2 description
        Const StrNameW As Short = 24  'structure description
        Const NumWtsW As Short = 4    'number of weighted climate stations

        'Now justify them to be a string of fixed width
        xstr = left_justify(StrID_, StrIDW)              'Station ID
        xstr = xstr & right_justify(StrLat_, StrLatW)    'Latitude
        xstr = xstr & right_justify(StrElev_, StrElevW)  'Elevation-feet
        xstr = xstr & Space(2)                            'filler
        xstr = xstr & left_justify(StrReg1_, StrReg1W)   'four character Region1
        xstr = xstr & left_justify(StrReg2_, StrReg2W)   'six character Region2
        xstr = xstr & Space(2)                            'filler
        xstr = xstr & left_justify(StrName_, StrNameW)   'NAME
        xstr = xstr & right_justify(NumWts_, NumWtsW)    'Number of weighted climate stations

        'Return the constructed record
        Return xstr

    End Function
    ''' <summary>
    ''' Fixed layout of 45 characters: station ID 1-12, temperature weight 13-18, precipitation
    ''' weight 19-27, temperature adjustment 28-36, precipitation adjustment 37-45.
    ''' </summary>
    Public Function ConstructSecondarySTRRecord(ByRef WtdClimID_ As String, ByRef TmpWt_ As String, ByRef PptWt_ As String, _
                                             ByRef OroTmpAdj_ As String, ByRef OroPptAdj_ As String) As String
        ' Purpose: Builds the string record.
        ' Called By:  CreateSecondarySTRRecord
        ' Calls:      left_justify, right_justify
        '\WtdClimID_       = 12A                 Sub:  Weighted climate station id's
        '\TmpWt_           = 6.2F                Sub:  Temperature weights for ID
        '\PptWt_           = 9.2F                Sub:  Precipitation weights for ID
        '\OroTmpAdj_       = 9.2F                Sub:  Orographic Temperature Adjustment
        '\OroPptAdj_       = 9.2F                Sub:  Orographic Precipitation Adjustment

        Dim xstr As String          'created record

        'Set the width of each field in the structure record
        Const WtdClimID_W As Short = 12    'weighted climate station id
        Const TmpWt_W As Short = 6    'temperature weight
        Const PptWt_W As Short = 9   'precipitation weight
        Const OroTmpAdj_W As Short = 9  'temperature adjustment
        Const OroPptAdj_W As Short = 9   'precipitation adjustment

        'Now justify them to be a string of fixed width
        xstr = left_justify(WtdClimID_, WtdClimID_W)              'Station ID
        xstr = xstr & right_justify(TmpWt_, TmpWt_W)    'temperature weight
        xstr = xstr & right_justify(PptWt_, PptWt_W)  'precipitation weight
        xstr = xstr & right_justify(OroTmpAdj_, OroTmpAdj_W)   'temperature adjustment
        ' Each numeric field is right-aligned, so a shorter value gains leading blanks and the
        ' field end stays fixed.
        xstr = xstr & right_justify(OroPptAdj_, OroPptAdj_W)   'precipitation adjustment

        'Return the constructed record
        Return xstr

    End Function
    ''' <summary>
    ''' Trims, then truncates to fld_len keeping the leftmost characters, or pads on the right. For
    ''' example, ("  AB ", 4) gives "AB  ". A Nothing input gives all blanks because Trim(Nothing)
    ''' is "".
    ''' </summary>
    Private Function left_justify(ByVal str As String, ByVal fld_len As Integer) As String
        ' Purpose: Makes sure a sting is left justified in a variable field
        '          width.  If string length exceeds the field
        '          width the string is truncated.
        ' Calls Functions:  None

        Dim left_fld As String

        ' Make sure the values passed are correct
        If fld_len <= 0 Then
            ' A zero or negative width yields an empty string rather than a negative Space count.
            Return ""
        End If
        ' Set default values for empty string
        left_fld = ""

        'Trim any leading or trailing spaced from the string
        str = Trim(str)

        ' Make sure the string length is less than the field length
        If Len(str) > fld_len Then
            str = Left(str, fld_len)
        End If
        ' The result is always exactly fld_len characters for a positive width.
        Return str & Space(fld_len - Len(str))

    End Function

    ''' <summary>
    ''' Mirror of left_justify that pads on the left. For example, ("39.10", 6) gives " 39.10".
    ''' </summary>
    Private Function right_justify(ByVal str As String, ByVal fld_len As Integer) As String
        ' Purpose: Makes sure a string is right justified in a variable
        '          field width.
        ' Calls Functions:  None

        Dim right_fld As String

        ' Make sure the values passed are correct
        ' Set default value in case error occurs in function
        If fld_len <= 0 Then
            Return ""
        End If
        ' Set default values for empty string
        right_fld = ""

        'Trim any leading or trailing spaced from the string
        str = Trim(str)

        ' Make sure the string length is less than the field length
        If Len(str) > fld_len Then
            ' Truncation keeps the leftmost characters, so an over-long number loses its trailing
            ' digits, not its leading ones.
            str = Left(str, fld_len)
        End If
        'Create the record with leading spaces
        Return Space(fld_len - Len(str)) & str

    End Function



    ''' <summary>
    ''' Writes the same 24 tokens as LoadRCUDataIntoSourceDataSet, each with an empty file name, in
    ''' the order of LoadRCUFileIntoSourceDataSet_old minus GeographicInformation. copied_records is
    ''' left as it is.
    ''' </summary>
    Public Sub LoadEmptyRCUDataIntoSourceDataSet()
        ' ********************************************************************************************
        '   LoadEmptyRCUDataIntoSourceDataSet
        '       Fills StateCUSourceDataSet with a scenario_files record for each token,
        '       all with empty file names.
        ' ********************************************************************************************

        'Populate the table_list table in StateCUSourceDataSet with a scenario_files record.
        Dim tableListTable As DataTable
        tableListTable = StateCUSourceDataSet.Tables("table_list")
        ' Same replacement of the table_list entry as in the other two loaders.
        Dim RowList() As DataRow = tableListTable.Select("name = 'scenario_files'")
        Dim Row As DataRow
        For Each Row In RowList
            Row.Delete()
        Next
        Row = tableListTable.NewRow
        Row("name") = "scenario_files"
        Row("note") = "scenario files created using StateCU GUI"
        tableListTable.Rows.Add(Row)
        tableListTable = Nothing
        'Populate the scenario_files table in StateCUSourceDataSet with empty file names.
        With StateCUSourceDataSet.Tables("scenario_files")
            ' An empty string, not DBNull, goes into file_name, so later ToString calls on the
            ' column see "".
            .Clear()
            Dim ScenarioFilesRow As DataRow
            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "CUControl"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)
            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "ClimateStation"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)
            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "MeanTemperature_Monthly"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)
            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Precipitation_Monthly"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)
            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "FrostDate_Yearly"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)
            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "CropCharacteristic"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Blaney-Criddle_CropCoefficient"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Structure"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "CropDistribution_Yearly"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Diversion_Historic_Monthly"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Well_Historic_Monthly"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "IrrigationParameter_Yearly"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Diversion_Right"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "AdministrationDate_Monthly"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "AdministrationDate_Daily"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Diversion_Historic_Daily"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Drain_Historic_Monthly"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Penman_CropCoefficient"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "MaxTemperature_Daily"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "MinTemperature_Daily"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Precipitation_Daily"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "SolarRadiation_Daily"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "VaporPressure_Daily"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)

            ScenarioFilesRow = .NewRow
            ScenarioFilesRow("token") = "Wind_Daily"
            ScenarioFilesRow("file_name") = ""
            .Rows.Add(ScenarioFilesRow)
        End With
    End Sub

    ''' <summary>
    ''' Rows are never removed here, only their file_name cleared, so every token stays listed after
    ''' the check.
    ''' </summary>
    Public Sub CheckRCUDataInSourceDataSet()
        'Goes through each record in the scenario_files table of the SourceDataSet and verifies 
        '   that the file name actually exists.  If not, set it to an empty string
        Dim RCUFilesRow As DataRow
        Dim fileName As String
        For Each RCUFilesRow In StateCUSourceDataSet.Tables("scenario_files").Rows
            ' The token, not the file name, is read into fileName here, so the Select Case below
            ' branches on the token value while the existence checks use the file_name column.
            fileName = RCUFilesRow("token").ToString

            ' Special processing for certain files without extensions.
            Select Case fileName
                ' None of the tokens written by the Load routines in this module match these
                ' names, so their rows always take the Case Else branch.
                Case "gis_state", "stateboundary", "stategis", "gis_div", "basin", "divgis", "divisionboundary", "gis_basins", "gis_hydro", "hydrogis", "rivers", "gis_rivers", "gis_str", "strucgis", "diversion", "gis_structures", "gis_clim", "climgis", "gis_climate_stations", "climatestation"
                    ' For these tokens file_name holds a shapefile path without extension. The
                    ' name is kept only when both the .shp and the .dbf file exist beside it; if
                    ' either is missing the name is blanked.
                    If My.Computer.FileSystem.FileExists(RCUFilesRow("file_name").ToString() & ".shp") And My.Computer.FileSystem.FileExists(RCUFilesRow("file_name").ToString() & ".dbf") Then
                    Else
                        RCUFilesRow("file_name") = ""
                    End If
                Case Else
                    ' An empty file_name does not name an existing file, so a blank name stays
                    ' blank. Only a column value changes, never the Rows collection, so assigning
                    ' inside this For Each is allowed.
                    If My.Computer.FileSystem.FileExists(RCUFilesRow("file_name").ToString) Then
                    Else
                        RCUFilesRow("file_name") = ""
                    End If
            End Select
        Next
    End Sub

End Module
