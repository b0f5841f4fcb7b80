' Loads model inputs from local text files into in-memory data tables and module-level arrays, and
' fills list and combo controls from them. A lookup table maps long output-parameter labels to
' short tokens; get_short_parameter_string reads it after bpopulatedatatables has filled it. Crop
' characteristics come from a space- or tab-delimited file. Structures with their climate station
' weights, and monthly structure data, come from fixed-width files. All files are read line by
' line with TextFieldParser, and lines whose first field starts with '#' are treated as comments.
' Counts of what was read are kept in shared module variables such as iSTRStructureCount, which
' StructureListLoad relies on after calling the structure reader.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Data

Partial Module PublicFunctions


    'list of output parameters for result file tables--used to populate output parameter tokens table in memory
    Public Function bpopulatedatatables() As Boolean
        ' Each row is added as {long label, short token}. The table is appended to without being
        ' cleared, so each call adds another full set, and Select-based lookups then see
        ' duplicates and take the first match.
        Dim rw As DataRowCollection
        rw = StateCUDataSet.Tables("output_parameter_tokens").Rows

        rw.Add(New Object() {"Analysis Method", "METHOD"})
        rw.Add(New Object() {"Calc SW Applic Effic", "SW APP EFF"})
        rw.Add(New Object() {"Calc SW System Effic", "SW SYS EFF"})
        rw.Add(New Object() {"Conveyance Efficiency", "CONV EFF"})
        rw.Add(New Object() {"Conveyance Loss", "CONV LOSS"})
        rw.Add(New Object() {"Crop CU from Soil", "SM CU"})
        rw.Add(New Object() {"Crop CU from SW", "SW CU"})
        rw.Add(New Object() {"CU Shortage", "CU SHORT"})
        rw.Add(New Object() {"Effective Precip", "EFF PRC"})
        rw.Add(New Object() {"Farm Headgate Delivery", "SW"})
        rw.Add(New Object() {"Irrigation Water Reqt", "IWR"})
        rw.Add(New Object() {"IWR After Winter Precip", "IWR W/WC"})
        rw.Add(New Object() {"Max Application Effic", "MAX APP EFF"})
        rw.Add(New Object() {"Modeled Irrig Acreage", "MOD ACRE"})
        rw.Add(New Object() {"Potential Crop ET", "POT ET"})
        rw.Add(New Object() {"Replacement Requirement", "RPL REQ"})
        rw.Add(New Object() {"River Diversion", "RIV DIV"})
        rw.Add(New Object() {"River Diversion_Senior", "RIV DIV SR"})
        rw.Add(New Object() {"River Diversion_Junior", "RIV DIV JR"})
        rw.Add(New Object() {"River Diversion_Other", "RIV DIV OTH"})
        rw.Add(New Object() {"River Diversion_Total", "RIV DIV TOT"})
        rw.Add(New Object() {"Supply_Tail Water_Drains", "DRAIN SUP"})
        rw.Add(New Object() {"SW_Non_Consumed", "SW NONCON"})
        rw.Add(New Object() {"SW_Non_Consumed_Senior", "NONCON SR"})
        rw.Add(New Object() {"SW_Non_Consumed_Junior", "NONCON JR"})
        rw.Add(New Object() {"SW_Non_Consumed_Other", "NONCON OTH"})
        rw.Add(New Object() {"SW_Non_Consumed_Total", "NONCON TOT"})
        rw.Add(New Object() {"SW Soil Content", "SM"})
        rw.Add(New Object() {"SW Soil Content_Senior", "SM SR"})
        rw.Add(New Object() {"SW Soil Content_Junior", "SM JR"})
        rw.Add(New Object() {"SW Soil Content_Other", "SM OTH"})
        rw.Add(New Object() {"SW Soil Content_Total", "SM TOT"})
        rw.Add(New Object() {"SW to CU", "SW TO CU"})
        rw.Add(New Object() {"SW to CU_Senior", "SW TO CU SR"})
        rw.Add(New Object() {"SW to CU_Junior", "SW TO CU JR"})
        rw.Add(New Object() {"SW to CU_Other", "SW TO CU OTH"})
        rw.Add(New Object() {"SW to CU_Total", "DIV CU TOT"})
        rw.Add(New Object() {"SW to CU & Soil", "SW TO CU/SM"})
        rw.Add(New Object() {"SW to CU & Soil_Total", "TOT CU/SM"})
        rw.Add(New Object() {"SW to Soil", "SW TO SM"})
        rw.Add(New Object() {"SW to Soil_Junior", "DIV SM JR"})
        rw.Add(New Object() {"SW to Soil_Other", "DIV SM OTH"})
        rw.Add(New Object() {"SW to Soil_Senior", "DIV SM SR"})
        rw.Add(New Object() {"SW to Soil_Total", "DIV SM TOT"})
        rw.Add(New Object() {"Total Crop CU", "TOT CU"})
        rw.Add(New Object() {"Total Crop CU_Junior", "TOT CU JR"})
        rw.Add(New Object() {"Total Crop CU_Other", "TOT CU OTH"})
        rw.Add(New Object() {"Total Crop CU_ Senior", "TOT CU SR"})
        rw.Add(New Object() {"Total Irrigated Acreage", "TOT ACRE"})
        rw.Add(New Object() {"Wint Prec Soil Content", "WINT CARRY"})
        rw.Add(New Object() {"SW to Recharge", "SW RCH"})
        rw.Add(New Object() {"GW Diversion", "GW DIV"})
        rw.Add(New Object() {"Calc GW Application Eff", "GW APP EFF"})
        rw.Add(New Object() {"GW CU", "GW CU"})
        rw.Add(New Object() {"GW_Non_Consumed", "GW NONCON"})
        rw.Add(New Object() {"Crop CU from SW and GW", "SW/GW CU"})
        rw.Add(New Object() {"SW & GW Non_Consumed", "TOT NONCON"})
        rw.Add(New Object() {"GW Applied by Sprinklers", "GW APP SPR"})
        rw.Add(New Object() {"GW Applied by Flood Irr", "GW APP FLD"})
        rw.Add(New Object() {"Subirrigated IWR", "SUB IWR"})
        rw.Add(New Object() {"Subirrigated Acreage", "SUB ACRE"})

        rw = Nothing
        Return True


    End Function

    ''' <summary>
    ''' Returns the short token for a long label by exact match in output_parameter_tokens. When no
    ''' row matches, labels ending in IWR or Acreage get a token built from their leading
    ''' characters, and any other label gets an empty string.
    ''' </summary>
    Public Function get_short_parameter_string(ByRef long_token As String) As String

        Dim dr As System.Data.DataRow()
        Dim intCount As Integer

        ' Single quotes are doubled so a label containing an apostrophe still forms a valid
        ' DataTable.Select filter; the label is trimmed before matching.
        dr = StateCUDataSet.Tables("output_parameter_tokens").Select("long_token = '" & Replace(Trim(long_token), "'", "''") & "'")

        intCount = dr.Length

        If intCount = 0 Then

            ' The suffix test ignores case. Labels longer than 8 characters keep their first 5
            ' characters, so 'Alfalfa IWR' (11) becomes 'Alfal IWR'. Shorter ones drop the last 4
            ' characters, so 'Corn IWR' (8) keeps 'Corn' and gains ' IWR'.
            If Right(Trim(long_token), 3).ToLower() = "iwr" Then

                If Len(Trim(long_token)) > 8 Then

                    get_short_parameter_string = Left(Trim(long_token), 5) & " IWR"

                Else

                    get_short_parameter_string = Left(Trim(long_token), Len(Trim(long_token)) - 4) & " IWR"

                End If

            ElseIf Right(Trim(long_token), 7).ToLower() = "acreage" Then

                ' Same scheme with a 12-character cutoff: 'Grass Acreage' (13) becomes 'Grass
                ' ACRE', while 'Corn Acreage' (12) drops its last 8 characters and becomes 'Corn
                ' ACRE'.
                If Len(Trim(long_token)) > 12 Then

                    get_short_parameter_string = Left(Trim(long_token), 5) & " ACRE"

                Else

                    get_short_parameter_string = Left(Trim(long_token), Len(Trim(long_token)) - 8) & " ACRE"

                End If

            Else

                get_short_parameter_string = ""

            End If

        Else

            ' Item(1) is the second column, the short token, given the {long, short} order in
            ' which rows are added.
            get_short_parameter_string = dr(0).Item(1)

        End If


    End Function

    ''' <summary>
    ''' Only the filter 'tr21' is passed on, in any case and with surrounding blanks ignored. Every
    ''' other value is cleared, and because the parameter is ByRef the caller's variable is cleared
    ''' too. An empty filter makes the crop reader accept every crop.
    ''' </summary>
    Public Function LoadLocalCropList(ByRef strFilter As String) As Integer

        Select Case LCase(Trim(strFilter))

            Case "tr21"

            Case Else

                strFilter = "" 'gets all crop characteristic data for crops based on requested crop name filter--if not coming form a multi-projec run, just run all crops by default

        End Select

        ' Returns the number of crops the reader accepted from the official crop characteristics
        ' file in CDSSBINFolder.
        LoadLocalCropList = intReadCCHFileDelimited(CDSSBINFolder & "\" & officialCCHFileName, strFilter)

    End Function
    ''' <summary>
    ''' The filter does not reach the station reader: any non-empty value is blanked in the caller's
    ''' variable, and all stations in the official climate station file are read.
    ''' </summary>
    Public Function LoadLocalClimateStationList(ByRef strFilter As String) As Integer

        Select Case LCase(Trim(strFilter))

            Case ""

            Case Else

                strFilter = "" 'gets all climate stations params

        End Select

        LoadLocalClimateStationList = intReadCLIFileFixedWidth(CDSSBINFolder & "\" & officialCLIFileName)

    End Function

    ''' <summary>
    ''' Reads the structure file, which also refills the source structures tables, and on success
    ''' clears the list view and selects its first item.
    ''' </summary>
    Public Function StructureListLoad(ByRef MyListView As System.Windows.Forms.ListView, ByRef strStructureFileName As String) As Integer
        'loads structure list required to populate struciture list box on control form
        Dim i As Short

        ' The reader returns the structure count, so zero (a missing file or no structures) leaves
        ' the list view untouched.
        If intReadSTRFileFixedWidth(strStructureFileName) > 0 Then

            With MyListView

                .Items.Clear()
                For i = 1 To iSTRStructureCount

                Next i

                .Items(0).Selected = True

            End With

        End If

    End Function
    ''' <summary>
    ''' Copies the list view's selected rows into a new table and binds it to the combo box. Each
    ''' entry displays 'Name (ID)' and carries the list view row index as its value.
    ''' </summary>
    Public Function StructureListLoadSelected(ByRef MyComboBoxTarget As System.Windows.Forms.ComboBox, ByRef MyListViewSource As System.Windows.Forms.ListView) As Integer
        'loads selected items in struciture list box on control form onto result = results drop-down
        Dim dr As System.Data.DataRow
        Dim dt As System.Data.DataTable
        Dim selitm As New System.Object
        Dim i As Short

        dt = New DataTable()

        dt.Columns.Add("StructureID", GetType(System.String))
        dt.Columns("StructureID").AllowDBNull = True
        dt.Columns("StructureID").DefaultValue = "Default_ID"

        dt.Columns.Add("StructureName", GetType(System.String))
        dt.Columns("StructureName").AllowDBNull = True
        dt.Columns("StructureName").DefaultValue = "Default_Name"

        dt.Columns.Add("DisplayString", GetType(System.String))
        dt.Columns("DisplayString").AllowDBNull = True
        dt.Columns("DisplayString").DefaultValue = "Default_String"

        dt.Columns.Add("StructureIndex", GetType(System.Int32))
        dt.Columns("StructureIndex").AllowDBNull = True
        dt.Columns("StructureIndex").DefaultValue = 0

        ' The loop is 1-based while SelectedItems is 0-based, hence i - 1. Subitem 0 is the
        ' structure ID and subitem 1 its name, so ID 'A1' with name 'Ditch' displays as 'Ditch
        ' (A1)'.
        For i = 1 To MyListViewSource.SelectedItems.Count

            dr = dt.NewRow()

            dr.Item("StructureID") = MyListViewSource.SelectedItems.Item(i - 1).SubItems.Item(0).Text
            dr.Item("StructureName") = MyListViewSource.SelectedItems.Item(i - 1).SubItems.Item(1).Text
            dr.Item("DisplayString") = MyListViewSource.SelectedItems.Item(i - 1).SubItems.Item(1).Text & " (" & MyListViewSource.SelectedItems.Item(i - 1).SubItems.Item(0).Text & ")"
            ' Index is the row's position in the whole list view, not its position within the
            ' selection.
            dr.Item("StructureIndex") = MyListViewSource.SelectedItems.Item(i - 1).Index

            dt.Rows.Add(dr)

        Next i

        With MyComboBoxTarget
            ' The data source is detached first because a bound combo box does not allow its Items
            ' collection to be cleared.
            .DataSource = Nothing
            .Items.Clear()
            .DataSource = dt
            .DisplayMember = "DisplayString"
            .ValueMember = "StructureIndex"
            .SelectedIndex = 0
        End With

        ' Returns how many rows were selected, which equals the number of entries placed in the
        ' combo box.
        StructureListLoadSelected = MyListViewSource.SelectedItems.Count

    End Function
    ''' <summary>
    ''' Appends one crop_characteristics row per accepted data line, mapping non-empty fields to
    ''' columns by their order. Returns the accepted count, which is also stored in iCCHCropCount.
    ''' The table is not cleared here, so repeated calls add rows.
    ''' </summary>
    Public Function intReadCCHFileDelimited(ByRef strFileName As String, ByRef CropNameExtension As String) As Integer
        'loads the crop_characteristics table in memory from a *.cch file

        Dim iRowCount As Integer
        Dim strLine As String
        Dim iLineCount As Integer
        Dim iFieldCount As Short
        Dim iFieldNum As Integer
        Dim myFileInfo As FileInfo
        Dim blnCropOK As Boolean
        Dim dr As DataRow

        myFileInfo = New FileInfo(strFileName)
        intReadCCHFileDelimited = 0

        If myFileInfo.Exists Then

            iLineCount = 0

            Using MyReader As New TextFieldParser(strFileName)

                MyReader.TextFieldType = FieldType.Delimited
                ' Space and tab both split fields. Runs of blanks produce empty fields, which the
                ' loop below skips, so columns are assigned by position among non-empty values
                ' only.
                MyReader.SetDelimiters(" ", ControlChars.Tab)

                While Not MyReader.EndOfData

                    Try

                        Dim currentRow As String()

                        'Loop through all fields in the file. 
                        'If any lines are corrupt, skip them and continue parsing. 

                        currentRow = MyReader.ReadFields()
                        iRowCount = iRowCount + 1

                        ' A line whose first field starts with '#' is a comment and gets no record
                        ' number.
                        If Left(currentRow(0), 1) = "#" Then
                            ''means this is a comment and not data

                        Else

                            ' The record number is assigned before the row is known to be valid,
                            ' and it is given back below if the row is rejected.
                            iLineCount = iLineCount + 1
                            iFieldCount = 0

                            blnCropOK = False

                            dr = StateCUSourceDataSet.Tables("crop_characteristics").NewRow

                            dr.Item("RecordIndex") = iLineCount

                            For iFieldNum = 0 To currentRow.Length - 1

                                ' Empty fields from repeated delimiters do not advance
                                ' iFieldCount, so the 17th non-empty value lands in
                                ' FallFrostDateFlag regardless of spacing.
                                If Len(currentRow(iFieldNum)) > 0 Then
                                    'based on field order, assign values in delimited records to dataset table fields
                                    iFieldCount = iFieldCount + 1

                                    Select Case iFieldCount

                                        Case 1

                                            dr.Item("crop_name") = currentRow(iFieldNum)
                                        Case 2

                                            dr.Item("crop_index") = CShort(currentRow(iFieldNum))
                                        Case 3

                                            dr.Item("PlantingMonth") = CShort(currentRow(iFieldNum))
                                        Case 4

                                            dr.Item("PlantingDay") = CShort(currentRow(iFieldNum))
                                        Case 5

                                            dr.Item("HarvestMonth") = CShort(currentRow(iFieldNum))

                                        Case 6

                                            dr.Item("HarvestDay") = CShort(currentRow(iFieldNum))
                                        Case 7

                                            dr.Item("DaysToFullCover") = CShort(currentRow(iFieldNum))
                                        Case 8

                                            dr.Item("SeasonLength") = CShort(currentRow(iFieldNum))
                                        Case 9

                                            dr.Item("EarlyMoistureTempF") = CSng(currentRow(iFieldNum))
                                        Case 10

                                            dr.Item("LateMoistureTempF") = CSng(currentRow(iFieldNum))
                                        Case 11

                                            dr.Item("MADLevel") = CSng(currentRow(iFieldNum))
                                        Case 12

                                            dr.Item("RootZoneInit") = CSng(currentRow(iFieldNum))
                                        Case 13

                                            dr.Item("RootZoneMax") = CSng(currentRow(iFieldNum))
                                        Case 14

                                            dr.Item("AWHCapacity") = CSng(currentRow(iFieldNum))
                                        Case 15
                                            dr.Item("MaxApplDepth") = CSng(currentRow(iFieldNum))
                                        Case 16

                                            dr.Item("SpringFrostDateFlag") = CShort(currentRow(iFieldNum))
                                        Case 17

                                            dr.Item("FallFrostDateFlag") = CShort(currentRow(iFieldNum))

                                            ' A crop whose name does not start with 'alfa' (any
                                            ' case) is complete after 17 values. One that does is
                                            ' accepted only once the cutting fields at positions
                                            ' 18 and 19 are read. A line with fewer values leaves
                                            ' blnCropOK false and is dropped.
                                            If LCase(Mid(currentRow(0), 1, 4)) <> "alfa" Then

                                                blnCropOK = True

                                            End If


                                        Case 18

                                            dr.Item("AlfalfaCut2Days") = CShort(currentRow(iFieldNum))

                                        Case 19

                                            dr.Item("AlfalfaCut3Days") = CShort(currentRow(iFieldNum))

                                            blnCropOK = True

                                    End Select

                                End If

                            Next

                            ' The name filter is a case-insensitive suffix test. With filter
                            ' 'tr21', a crop named 'CORN.TR21' passes, and a name without that
                            ' ending is rejected even if its line was complete.
                            If Len(Trim(CropNameExtension)) > 0 Then
                                'only accept the crop if the crop name extension is present
                                If LCase(Right(dr.Item("crop_name"), Len(Trim(CropNameExtension)))) = LCase(Trim(CropNameExtension)) Then

                                Else

                                    blnCropOK = False

                                End If

                            End If

                            If blnCropOK Then

                                StateCUSourceDataSet.Tables("crop_characteristics").Rows.Add(dr)

                            Else

                                ' A rejected row is never added, and its number is taken back.
                                ' RecordIndex therefore runs 1..n over accepted crops only, and
                                ' the final count equals the rows added.
                                iLineCount = iLineCount - 1

                            End If

                        End If

                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException

                    End Try

                End While

            End Using

            ' iLineCount now equals the number of rows added, because rejected lines gave their
            ' number back.
            iCCHCropCount = iLineCount
            intReadCCHFileDelimited = iCCHCropCount

        Else

            intReadCCHFileDelimited = 0

        End If


    End Function
    ''' <summary>
    ''' Walks the whole file and returns the number of lines read, comment lines included, since
    ''' iRowCount is increased before the comment test. A missing file gives 0.
    ''' </summary>
    Public Function intReadMonthlySTMFileDelimited(ByRef strFileName As String) As Integer
        ''reads the *.stm file within a Statemod input data set and counts its records

        Dim strLine As String
        Dim iRowCount As Integer
        Dim iLineCount As Integer
        Dim iFieldCount As Short
        Dim i As Integer
        Dim myFileInfo As FileInfo

        myFileInfo = New FileInfo(strFileName)

        intReadMonthlySTMFileDelimited = 0

        If myFileInfo.Exists Then

            ' Shows the file size in bytes in a message box before parsing starts.
            MsgBox(myFileInfo.Length)

            Using MyReader As New TextFieldParser(strFileName)

                MyReader.TextFieldType = FieldType.Delimited

                Dim blnFirstDataLine As Boolean = True

                MyReader.SetDelimiters(" ", ControlChars.Tab)

                While Not MyReader.EndOfData

                    Try

                        Dim currentRow As String()

                        'loop through data entries in the file

                        currentRow = MyReader.ReadFields()
                        iRowCount = iRowCount + 1

                        If Mid(currentRow(0), 1, 1) = "#" Then
                            'ignore these lines

                        Else

                            ' Only the first non-comment line has its non-empty fields counted;
                            ' later lines are read but not examined.
                            If blnFirstDataLine Then

                                iFieldCount = 0
                                For i = 0 To currentRow.Length - 1

                                    If Len(currentRow(i)) > 0 Then
                                        'count the non-empty fields
                                        iFieldCount = iFieldCount + 1

                                    End If

                                Next
                                blnFirstDataLine = False

                            Else

                            End If
                        End If

                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException

                    End Try

                End While

            End Using

            intReadMonthlySTMFileDelimited = iRowCount

        Else

            intReadMonthlySTMFileDelimited = 0

        End If

    End Function
    ''' <summary>
    ''' Reads a fixed-width monthly file. The first non-comment line is a header with the year
    ''' range, units and year type. Each later line holds one structure's twelve monthly values and
    ''' an annual value for one year. Values go into sngSTMMonthlyData and sngSTMAnnualData by year
    ''' and structure position. The return value counts non-comment lines, header included.
    ''' </summary>
    Public Function intReadMonthlySTMFileFixedWidth(ByRef strFileName As String) As Integer

        Dim strLine As String
        Dim iRowCount As Integer
        Dim iLineCount As Integer
        Dim i As Short
        Dim myFileInfo As FileInfo
        Dim iTotalStructureCount As Integer
        Dim iSTMYear As Short
        Dim iSTMStructureCount As Short

        myFileInfo = New FileInfo(strFileName)

        iTotalStructureCount = 0

        intReadMonthlySTMFileFixedWidth = 0

        If myFileInfo.Exists Then
            Using MyReader As New TextFieldParser(strFileName)

                MyReader.TextFieldType = FieldType.FixedWidth

                Dim blnFirstDataLine As Boolean = True

                ' Header layout: fields 1 and 3 hold the begin and end years, and fields 4 and 5
                ' hold the units and the year type.
                MyReader.SetFieldWidths(6, 4, 11, 4, 5, 5)

                While Not MyReader.EndOfData

                    Try

                        Dim currentRow As String()

                        'Loop through all fields in the file. 
                        'If any lines are corrupt, report an error and continue parsing. 

                        currentRow = MyReader.ReadFields()

                        If Left(currentRow(0), 1) = "#" Then
                            'A comment
                        Else

                            iRowCount = iRowCount + 1

                            If blnFirstDataLine Then

                                iSTMBeginYear = Val(currentRow(1))
                                iSTMEndYear = Val(currentRow(3))

                                strSTMUnits = currentRow(4)
                                strSTMYearType = currentRow(5)

                                Dim iSTMDataSize As Int16 = 123
                                ' The structure count is estimated from the file size, taking each
                                ' structure-year line as 123 bytes. A 246,000-byte file spanning
                                ' 1950 to 1959 (10 years) gives 246000 / 123 / 10 = 200
                                ' structures, and CShort rounds a fractional quotient to the
                                ' nearest whole number.
                                iSTMStructureCount = CShort(myFileInfo.Length() / iSTMDataSize / (iSTMEndYear - iSTMBeginYear + 1))

                                ' The ID list and both data arrays get upper bounds equal to the
                                ' estimate. IDs are stored from index 1, while data columns start
                                ' at index 0.
                                ReDim strSTMIDList(CInt(iSTMStructureCount))

                                ReDim PublicFunctions.sngSTMMonthlyData((iSTMEndYear - iSTMBeginYear + 1) * 12, iSTMStructureCount)
                                ReDim PublicFunctions.sngSTMAnnualData(iSTMEndYear - iSTMBeginYear + 1, iSTMStructureCount)

                                ' Data-line layout: a 4-character year, 1 spacer, a 12-character
                                ' structure ID, twelve 8-character monthly values and a
                                ' 10-character annual value. Months are therefore fields 3 to 14
                                ' and the annual total is field 15.
                                MyReader.SetFieldWidths(4, 1, 12, 8, 8, 8, 8, 8, 8, 8, 8, 8, 8, 8, 8, 10)

                                blnFirstDataLine = False
                                ' The count restarts at 0 so it can number the IDs found in the
                                ' begin year. iSTMYear starts at the begin year, so the first data
                                ' line continues that year at position 1.
                                iSTMStructureCount = 0
                                iSTMYear = iSTMBeginYear

                            Else

                                'now get the data lines
                                If Val(currentRow(0)) = iSTMBeginYear Then
                                    ''set up a list if provided the structure ID
                                    iSTMStructureCount = iSTMStructureCount + 1
                                    ' Only lines of the begin year define the ID order, so later
                                    ' years have to list structures in the same order for their
                                    ' columns to match these IDs.
                                    strSTMIDList(iSTMStructureCount) = Trim(currentRow(2))
                                End If
                                'data records--but skip if no such structure
                                If Val(currentRow(0)) = iSTMYear Then 'look for second repetition of data in record (second structure record, for second year)
                                    ' This is the position within a year: it grows while
                                    ' consecutive lines share a year and restarts at 1 when the
                                    ' year changes, so the Nth line of each year goes to column N
                                    ' - 1.
                                    iLineCount = iLineCount + 1

                                Else

                                    iLineCount = 1
                                    iSTMYear = Val(currentRow(0))

                                End If

                                For i = 1 To 12

                                    ' The row is the month count since the begin year. With a
                                    ' begin year of 1950, March of 1951 (i = 3) lands in row (1951
                                    ' - 1950) * 12 + 3 - 1 = 14.
                                    PublicFunctions.sngSTMMonthlyData((iSTMYear - iSTMBeginYear) * 12 + i - 1, iLineCount - 1) = CSng(currentRow(i + 2))

                                Next i

                                PublicFunctions.sngSTMAnnualData((iSTMYear - iSTMBeginYear), iLineCount - 1) = CSng(currentRow(15))

                            End If

                        End If

                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException

                        ' Malformed lines met before the header has been read are skipped without
                        ' a message.
                        If Not blnFirstDataLine Then

                            MsgBox("Line " & ex.Message & "is not valid and will be skipped.")

                        End If

                    End Try

                End While

            End Using

            intReadMonthlySTMFileFixedWidth = iRowCount

        Else

            intReadMonthlySTMFileFixedWidth = 0

        End If


    End Function
    'this loads the default parcel structure data in memory, to be used if running the tool for one structure only
    Public Function intLoadDefaultParcelRecord() As Integer
        ' Builds a one-structure target data set. Structure 1 is linked to crop 1 and to climate
        ' station 61 with full temperature and precipitation weight and fixed efficiencies, and
        ' all of its irrigation method share is surface-water flood.
        Dim dr As DataRow

        ' The target tables are cleared first, so the structure, crop, station weight, efficiency
        ' and irrigation method rows below replace whatever those tables held.
        StateCUTargetDataSet.Tables("structures").Clear()
        StateCUTargetDataSet.Tables("climate_stations").Clear()
        StateCUTargetDataSet.Tables("structures_to_crops").Clear()
        StateCUTargetDataSet.Tables("structures_to_climate_stations").Clear()
        StateCUTargetDataSet.Tables("structures_efficiency").Clear()
        StateCUTargetDataSet.Tables("structures_irrigation_method").Clear()

        dr = StateCUTargetDataSet.Tables("structures").NewRow
        dr.Item("structure_index") = 1
        dr.Item("wdid") = "Parcel_ID"

        ' Latitude and elevation are copied from the source station table row at position 61
        ' (0-based), so that row has to exist. The same number is used as station_index below.
        dr.Item("latitude") = StateCUSourceDataSet.Tables("climate_stations").Rows(61).Item("latitude")
        dr.Item("elevation") = StateCUSourceDataSet.Tables("climate_stations").Rows(61).Item("elevation")

        dr.Item("region1") = "Parcel_County"
        dr.Item("region2") = "Parcel_HUC_Code"
        dr.Item("name") = "Parcel_Name"
        dr.Item("crop_index") = 1
        dr.Item("climate_station_count") = 1
        StateCUTargetDataSet.Tables("structures").Rows.Add(dr)

        dr = StateCUTargetDataSet.Tables("structures_to_crops").NewRow
        dr.Item("structure_index") = 1
        dr.Item("crop_index") = 1
        dr.Item("year") = 0

        ' Acreage is read from DefaultParcelCropAcreage at call time.
        dr.Item("acreage") = PublicFunctions.DefaultParcelCropAcreage
        StateCUTargetDataSet.Tables("structures_to_crops").Rows.Add(dr)

        dr = StateCUTargetDataSet.Tables("structures_to_climate_stations").NewRow
        dr.Item("structure_index") = 1
        dr.Item("station_index") = 61
        dr.Item("temp_weight") = 1.0#
        dr.Item("precip_weight") = 1.0#
        ' These are no temperature shift and a precipitation factor of 1, the same defaults the
        ' structure reader uses when a station line carries no adjustment values.
        dr.Item("temp_adj") = 0.0#
        dr.Item("precip_adj") = 1.0#
        StateCUTargetDataSet.Tables("structures_to_climate_stations").Rows.Add(dr)

        dr = StateCUTargetDataSet.Tables("structures_efficiency").NewRow
        dr.Item("structure_index") = 1
        dr.Item("year") = 0
        dr.Item("canal_efficiency") = 0.8
        dr.Item("flood_efficiency") = 0.6
        dr.Item("sprinkler_efficiency") = 0.8
        StateCUTargetDataSet.Tables("structures_efficiency").Rows.Add(dr)

        dr = StateCUTargetDataSet.Tables("structures_irrigation_method").NewRow
        dr.Item("structure_index") = 1
        dr.Item("year") = 0
        dr.Item("sw_flood_acreage") = 1.0#
        dr.Item("sw_sprinkler_acreage") = 0.0#
        dr.Item("sw_gw_flood_acreage") = 0.0#
        dr.Item("sw_gw_sprinkler_acreage") = 0.0#
        StateCUTargetDataSet.Tables("structures_irrigation_method").Rows.Add(dr)


    End Function
    'reads structures records and associated climate station records and enters into memory in the selected dataset table
    Public Function intReadSTRFileFixedWidth(ByRef strFileName As String) As Integer

        'returns the number of structures

        Dim strLine As String
        ' Alternates between two line layouts: a structure header line, then as many station lines
        ' as that header's climate_station_count, then the next header. Both source tables are
        ' cleared first. Station rows point back to their structure through structure_index, and
        ' the structure total is stored in iSTRStructureCount.
        Dim iRowCount As Integer
        Dim iLineCount As Integer
        Dim iFieldCount As Integer
        Dim iStructureCount As Integer
        Dim iStationCount As Integer
        Dim myFileInfo As FileInfo
        Dim dr As DataRow
        Dim strStationLine As String
        Dim strStructureLine As String
        Dim strClimateStationLine As String
        Dim strTempPrecipAdjustmentLine As String

        myFileInfo = New FileInfo(strFileName)

        iRowCount = 0

        iStationCount = 0
        iFieldCount = 0
        strStationLine = ""
        strStructureLine = ""
        strClimateStationLine = ""
        strTempPrecipAdjustmentLine = ""

        If myFileInfo.Exists Then

            iStructureCount = 0

            Using MyReader As New TextFieldParser(strFileName)

                MyReader.TextFieldType = FieldType.FixedWidth
                Dim blnFirstStructureLine As Boolean = True

                ' Header layout: ID 12, latitude 6, elevation 9, a 2-character field, region1 20,
                ' region2 8, another 2-character field, name 24, station count 4 and available
                ' water content 8. Fields 3 and 6 are read but not stored.
                MyReader.SetFieldWidths(12, 6, 9, 2, 20, 8, 2, 24, 4, 8)

                StateCUSourceDataSet.Tables("structures").Clear()


                StateCUSourceDataSet.Tables("structures_to_climate_stations").Clear()
                'loop through data entries in the file until all structures are entered
                While Not MyReader.EndOfData

                    Try

                        Dim currentRow As String()

                        currentRow = MyReader.ReadFields()

                        If Left(currentRow(0), 1) = "#" Then
                            ''do nothing--this is a comment line
                        Else

                            iRowCount = iRowCount + 1

                            If blnFirstStructureLine Then

                                iStructureCount = iStructureCount + 1
                                dr = StateCUSourceDataSet.Tables("structures").NewRow

                                ' Structures are numbered 1, 2, 3 in file order, and the station
                                ' rows that follow reuse this number.
                                dr.Item("structure_index") = iStructureCount
                                dr.Item("wdid") = currentRow(0)
                                dr.Item("latitude") = Val(currentRow(1))
                                dr.Item("elevation") = Val(currentRow(2))
                                dr.Item("region1") = currentRow(4)
                                dr.Item("region2") = currentRow(5)
                                dr.Item("name") = currentRow(7)
                                dr.Item("climate_station_count") = Val(currentRow(8))
                                dr.Item("avail_water_content") = Val(currentRow(9))
                                StateCUSourceDataSet.Tables("structures").Rows.Add(dr)

                                'reset for  subsequent lines with climate station data
                                MyReader.SetFieldWidths(12, 6, 9, -1) 'See line length for input file format to also build and check data lines

                                blnFirstStructureLine = False
                                iStationCount = 0

                            Else
                                iStationCount = iStationCount + 1
                                dr = StateCUSourceDataSet.Tables("structures_to_climate_stations").NewRow
                                dr.Item("structure_index") = iStructureCount
                                dr.Item("climate_station_index") = GetClimateStationIndex(currentRow(0))
                                dr.Item("temp_weight") = Val(currentRow(1))
                                dr.Item("precip_weight") = Val(currentRow(2))
                                strTempPrecipAdjustmentLine = currentRow(3)


                                'temp_adj precip_adj
                                If Trim(strTempPrecipAdjustmentLine) = "" Then

                                    dr.Item("temp_adj") = 0.0#
                                    dr.Item("precip_adj") = 1.0#

                                Else

                                    Dim sTokens() As String
                                    Dim I As Integer
                                    Dim Lastused As Integer

                                    ' Splitting on single spaces leaves empty strings between
                                    ' repeated blanks, so the loop packs the non-empty tokens to
                                    ' the front. For ' -1.5   0.9' the tokens become '-1.5' and
                                    ' '0.9' and Lastused is 1, giving temp_adj -1.5 and precip_adj
                                    ' 0.9.
                                    sTokens = Split(strTempPrecipAdjustmentLine, " ")
                                    Lastused = -1
                                    For I = 0 To sTokens.Length - 1
                                        If sTokens(I) <> "" Then
                                            Lastused = Lastused + 1
                                            sTokens(Lastused) = sTokens(I)
                                        End If
                                    Next
                                    ReDim Preserve sTokens(Lastused)
                                    ' With only one value present Lastused is 0, and both
                                    ' adjustments fall back to 0 and 1 instead of using that
                                    ' single value.
                                    If Lastused > 0 Then
                                        dr.Item("temp_adj") = Val(sTokens(0))
                                        dr.Item("precip_adj") = Val(sTokens(1))
                                    Else
                                        dr.Item("temp_adj") = 0.0#
                                        dr.Item("precip_adj") = 1.0#
                                    End If

                                End If


                                StateCUSourceDataSet.Tables("structures_to_climate_stations").Rows.Add(dr)

                                ' When the stations read equal the header's climate_station_count,
                                ' the header layout is restored for the next line. For example, a
                                ' count of 3 makes the fourth following data line a new structure
                                ' header.
                                If iStationCount = StateCUSourceDataSet.Tables("structures").Rows(StateCUSourceDataSet.Tables("structures").Rows.Count - 1).Item("climate_station_count") Then

                                    blnFirstStructureLine = True

                                    MyReader.SetFieldWidths(12, 6, 9, 2, 20, 8, 2, 24, 4, 8)

                                End If

                            End If

                        End If

                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException

                        ' Malformed lines met before the first data row are skipped silently;
                        ' later ones are reported in a message box and then skipped.
                        If iRowCount > 0 Then

                            MsgBox("Line " & ex.Message & "is not valid and will be skipped.")

                        End If

                    End Try

                End While

                ' The total is also kept in the shared iSTRStructureCount, which StructureListLoad
                ' uses as its loop bound.
                iSTRStructureCount = iStructureCount

                intReadSTRFileFixedWidth = iSTRStructureCount

            End Using

        Else

            intReadSTRFileFixedWidth = 0

        End If


    End Function


End Module
