' Writes two fixed-format text files from in-memory DataSets: a per-year, per-structure table of
' efficiencies, acreages, pumping limits and groundwater modes, and a control file of scenario
' settings. The first method calls file_backup on the target path, copies header notes and
' previously copied records, then picks one numeric format for all acreage columns from the
' largest acreage before writing one right-aligned line per structure and year. The second reads
' selected wizard options and writes a fixed sequence of flag lines whose set depends on the
' scenario type. Both read shared module-level datasets, and the first also relies on ipyminyr and
' ipymaxyr, so these must be filled before either call.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports ExcelAccess
Imports System.IO
Partial Module PublicFunctions

    ''' <summary>
    ''' Neither ByRef parameter is reassigned here, so callers see no change to the values they pass
    ''' in.
    ''' </summary>
    Sub CreateIPYFileFromTargetDataset(ByRef myFileName As String, ByRef myCommentRecord As String)

        ' The backup has to run before the StreamWriter below is created, because that constructor
        ' replaces any existing content at the path.
        file_backup(myFileName)

        Dim i As Integer

        'Open the file for output
        Using myStreamWriter As System.IO.StreamWriter = New System.IO.StreamWriter(myFileName)

        ' Each table is looked up once by name and reused inside the year and structure loops
        ' instead of being fetched again for every row.
        Dim myStructuresEfficienciesTable, _
            myStructuresIrrigationMethodTable, _
            myStructuresMaxPumpingTable, _
            myStructuresGWModeTable As DataTable

        ' These arrays are reused for three different jobs: header notes from table_list, sorted
        ' selections when finding the largest acreage, and per-structure lookups inside the loops.
        Dim myStructuresEfficienciesRows(), _
            myStructuresIrrigationMethodRows(), _
            myStructuresMaxPumpingRows(), _
            myStructuresGWModeRows() As DataRow

        Dim myWhereClause As String = ""

        'Write the Necessary Header to the file
        myStreamWriter.WriteLine(myCommentRecord)

        'Write the Header Lines to the IPY files.
        myStructuresEfficienciesRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_efficiency'")
        ' The loop index runs from 1 and is shifted by one to reach the zero-based array. An empty
        ' selection writes no note lines. The same i is later reused as the year counter.
        For i = 1 To myStructuresEfficienciesRows.Length
            myStreamWriter.WriteLine("# " & myStructuresEfficienciesRows(i - 1).Item("note").ToString)
        Next

        myStructuresIrrigationMethodRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_irrigation_method'")
        For i = 1 To myStructuresIrrigationMethodRows.Length
            myStreamWriter.WriteLine("# " & myStructuresIrrigationMethodRows(i - 1).Item("note").ToString)
        Next

        myStructuresMaxPumpingRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_max_pumping'")
        For i = 1 To myStructuresMaxPumpingRows.Length
            myStreamWriter.WriteLine("# " & myStructuresMaxPumpingRows(i - 1).Item("note").ToString)
        Next

        myStructuresGWModeRows = StateCUTargetDataSet.Tables("table_list").Select("name = 'structures_gwmode'")
        For i = 1 To myStructuresGWModeRows.Length
            myStreamWriter.WriteLine("# " & myStructuresGWModeRows(i - 1).Item("note").ToString)
        Next

        'Put the dividing line in at the top of the file.
        myStreamWriter.WriteLine("# ------------------------------------------------ ")

        ' Copied records go out verbatim after the divider and before any generated lines. Each
        ' record_text value is written in its string form.
        For Each myRow As DataRow In StateCUTargetDataSet.Tables("ipy_copied_records").Rows
            myStreamWriter.WriteLine(myRow.Item("record_text"))
        Next

        'Assign the Tables
        myStructuresEfficienciesTable = StateCUTargetDataSet.Tables("structures_efficiency")
        myStructuresIrrigationMethodTable = StateCUTargetDataSet.Tables("structures_irrigation_method")
        myStructuresMaxPumpingTable = StateCUTargetDataSet.Tables("structures_max_pumping")
        myStructuresGWModeTable = StateCUTargetDataSet.Tables("structures_gwmode")

        'Find the largest value of irrigated and gw irrigated.
        Dim maxIrrigation As Single = 0.0
        ' An empty sort-only filter returns every row ordered by the column, largest first, so
        ' element 0 holds the column maximum. An empty table leaves no element 0 and throws.
        myStructuresIrrigationMethodRows = myStructuresIrrigationMethodTable.Select("", "sw_flood_acreage DESC")
        If myStructuresIrrigationMethodRows(0).Item("sw_flood_acreage") > maxIrrigation Then
            maxIrrigation = myStructuresIrrigationMethodRows(0).Item("sw_flood_acreage")
        End If

        myStructuresIrrigationMethodRows = myStructuresIrrigationMethodTable.Select("", "sw_sprinkler_acreage DESC")
        If myStructuresIrrigationMethodRows(0).Item("sw_sprinkler_acreage") > maxIrrigation Then
            maxIrrigation = myStructuresIrrigationMethodRows(0).Item("sw_sprinkler_acreage")
        End If

        myStructuresIrrigationMethodRows = myStructuresIrrigationMethodTable.Select("", "sw_gw_flood_acreage DESC")
        If myStructuresIrrigationMethodRows(0).Item("sw_gw_flood_acreage") > maxIrrigation Then
            maxIrrigation = myStructuresIrrigationMethodRows(0).Item("sw_gw_flood_acreage")
        End If

        myStructuresIrrigationMethodRows = myStructuresIrrigationMethodTable.Select("", "sw_gw_sprinkler_acreage DESC")
        If myStructuresIrrigationMethodRows(0).Item("sw_gw_sprinkler_acreage") > maxIrrigation Then
            maxIrrigation = myStructuresIrrigationMethodRows(0).Item("sw_gw_sprinkler_acreage")
        End If

        ' The format depends only on digits_on_left of the largest acreage in any of the four
        ' acreage columns. For example, if it returns 4 for 2345.6, "###0.00" gives "2345.60",
        ' which is seven characters and fits the 8-wide columns with one leading space. Every
        ' branch below assigns a value, including Case Else.
        Dim myAcreFormatString As String = "0.##"
        'Default Lowest Possible Precision, till we find something actually in the table.
        Select Case digits_on_left(maxIrrigation)
            Case 0
                myAcreFormatString = "##0.000"
            Case 1
                myAcreFormatString = "##0.000"
            Case 2
                myAcreFormatString = "##0.000"
            Case 3
                myAcreFormatString = "##0.000"
            Case 4
                myAcreFormatString = "###0.00"
            Case 5
                myAcreFormatString = "####0.0"
            Case 6
                myAcreFormatString = "#####0."
            Case Else
                myAcreFormatString = "0.0E+00"
        End Select

        'Loop through the years
        For i = ipyminyr To ipymaxyr

            ' The efficiency table decides which structures appear in each year. A structure with
            ' no efficiency row for a year is left out, even if the other three tables hold rows
            ' for it.
            myWhereClause = "year = " & i.ToString
            'Loop through the wdids
            For Each myStructureEfficienciesRow As DataRow In myStructuresEfficienciesTable.Select(myWhereClause, "wdid")
                ' The clause is overwritten per structure. This is harmless because the year-only
                ' clause is rebuilt at the top of each year before the Select that drives this
                ' loop.
                myWhereClause = "wdid = '" & myStructureEfficienciesRow.Item("wdid") & "' and year = " & i.ToString
                ' Only element 0 of each lookup is read, so duplicate rows after the first are
                ' ignored. A structure missing from any of these three tables for the year makes
                ' the indexing below throw.
                myStructuresIrrigationMethodRows = myStructuresIrrigationMethodTable.Select(myWhereClause)
                myStructuresMaxPumpingRows = myStructuresMaxPumpingTable.Select(myWhereClause)
                myStructuresGWModeRows = myStructuresGWModeTable.Select(myWhereClause)

                Dim myWDID As String = myStructureEfficienciesRow.Item("wdid")
                Dim myCanalEff As Single = myStructureEfficienciesRow.Item("canal_efficiency")
                Dim myFloodEff As Single = myStructureEfficienciesRow.Item("flood_efficiency")
                Dim mySprinklerEff As Single = myStructureEfficienciesRow.Item("sprinkler_efficiency")
                Dim mySWFloodAcreage As Single = myStructuresIrrigationMethodRows(0).Item("sw_flood_acreage")
                Dim mySWSprinklerAcerage As Single = myStructuresIrrigationMethodRows(0).Item("sw_sprinkler_acreage")
                Dim myGWFloodAcreage As Single = myStructuresIrrigationMethodRows(0).Item("sw_gw_flood_acreage")
                Dim myGWSprinklerAcerage As Single = myStructuresIrrigationMethodRows(0).Item("sw_gw_sprinkler_acreage")
                Dim myMaxPumpingRate As Single = myStructuresMaxPumpingRows(0).Item("max_monthly_pumping_af")
                Dim myGWMode As Integer = myStructuresGWModeRows(0).Item("gwmode")
                ' Surface and groundwater totals pair the flood and sprinkler columns, and the
                ' overall total is their sum. For example, flood 10 and sprinkler 5 give 15,
                ' groundwater 2 and 3 give 5, and the total is 20.
                Dim mySurfaceIrrigated As Single = mySWFloodAcreage + mySWSprinklerAcerage
                Dim myGWIrrigated As Single = myGWFloodAcreage + myGWSprinklerAcerage
                Dim myTotalIrrigated As Single = mySurfaceIrrigated + myGWIrrigated

                ' Each field is right-aligned by prefixing Space(width minus text length): year in
                ' 4, then one space, the WDID truncated or padded to 12, three efficiencies in 6,
                ' four acreages in 8, max pumping rounded to a whole number in 12, groundwater
                ' mode in 3, then total, surface and groundwater acreage in 8. For example,
                ' efficiency 0.7 becomes "0.70" with two leading spaces. Space throws on a
                ' negative count, so a value wider than its field stops the write.
                myStreamWriter.WriteLine( _
                    Space(4 - i.ToString.Length) & i.ToString & _
                    Space(1) & _
                    Left(myWDID, 12) & _
                    Space(12 - Left(myWDID, 12).Length) & _
                    Space(6 - myCanalEff.ToString("0.00").Length) & myCanalEff.ToString("0.00") & _
                    Space(6 - myFloodEff.ToString("0.00").Length) & myFloodEff.ToString("0.00") & _
                    Space(6 - mySprinklerEff.ToString("0.00").Length) & mySprinklerEff.ToString("0.00") & _
                    Space(8 - mySWFloodAcreage.ToString(myAcreFormatString).Length) & mySWFloodAcreage.ToString(myAcreFormatString) & _
                    Space(8 - mySWSprinklerAcerage.ToString(myAcreFormatString).Length) & mySWSprinklerAcerage.ToString(myAcreFormatString) & _
                    Space(8 - myGWFloodAcreage.ToString(myAcreFormatString).Length) & myGWFloodAcreage.ToString(myAcreFormatString) & _
                    Space(8 - myGWSprinklerAcerage.ToString(myAcreFormatString).Length) & myGWSprinklerAcerage.ToString(myAcreFormatString) & _
                    Space(12 - myMaxPumpingRate.ToString("######0.").Length) & myMaxPumpingRate.ToString("######0.") & _
                    Space(3 - myGWMode.ToString("##0").Length) & myGWMode.ToString("##0") & _
                    Space(8 - myTotalIrrigated.ToString(myAcreFormatString).Length) & myTotalIrrigated.ToString(myAcreFormatString) & _
                    Space(8 - mySurfaceIrrigated.ToString(myAcreFormatString).Length) & mySurfaceIrrigated.ToString(myAcreFormatString) & _
                    Space(8 - myGWIrrigated.ToString(myAcreFormatString).Length) & myGWIrrigated.ToString(myAcreFormatString) _
                    )

            Next

        Next

        'Close the file
        myStreamWriter.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Unlike the IPY writer, this method makes no backup before opening the path, so an existing
    ''' file is replaced.
    ''' </summary>
    Sub CreateCCUFileFromTargetDataset(ByVal myFileName As String)

        ' The Using block disposes the writer even when a missing option row throws partway
        ' through, which leaves a partly written file.
        Using myStreamWriter As System.IO.StreamWriter = New System.IO.StreamWriter(myFileName)
        ' The header records the current local date and time and the name of the current user.
        Dim myComment As String = "# Created by the StateCU Wizard on: " & Date.Now & " by user: " & My.User.Name

        'Write the Necessary Header to the file
        myStreamWriter.WriteLine(myComment)
        myStreamWriter.WriteLine("#------------------------------------------------")

        'Write the Database Records to the file.
        Dim myScenarioOptionDescription1Rows() As DataRow = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_description_1'")
        Dim myScenarioOptionDescription2Rows() As DataRow = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_description_2'")
        Dim myScenarioOptionDescription3Rows() As DataRow = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_description_3'")

        myStreamWriter.WriteLine(myScenarioOptionDescription1Rows(0).Item("value_string"))
        myStreamWriter.WriteLine(myScenarioOptionDescription2Rows(0).Item("value_string"))
        myStreamWriter.WriteLine(myScenarioOptionDescription3Rows(0).Item("value_string"))

        Dim myStartYearRows() As DataRow = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'begin_year'")
        Dim myEndYearRows() As DataRow = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'end_year'")

        ' Both years are padded to 5 characters, plus one separating space and 12 more, so the
        ' dash lands after 23 characters like the flag lines below. For example, 1950 and 2005
        ' give "1950" plus two spaces, "2005" plus one space, then twelve spaces.
        myStreamWriter.WriteLine( _
            Format(myStartYearRows(0).Item("value_int16"), "###0") & _
            Space(5 - Len(Format(myStartYearRows(0).Item("value_int16"), "###0"))) & Space(1) & _
            Format(myEndYearRows(0).Item("value_int16"), "###0") & _
            Space(5 - Len(Format(myEndYearRows(0).Item("value_int16"), "###0"))) & _
            Space(12) & "- nyr1, nyr2 - begin year, end year of simulation")

        ' These two settings are written as fixed values, whatever options were selected.
        myStreamWriter.WriteLine("1                      - flag1 - consumptive use option (1=BC, 3=PM, 4=Hargreaves, 5=ASCE Standardized Penman-Monteith)")
        myStreamWriter.WriteLine("1                      - rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=USBR monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")

        Dim myScenarioTypeRows() As DataRow = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")

        ' The scenario type is compared with the enum through late binding under Option Strict
        ' Off. A climate-station scenario gets only three flag lines. Any other value gets the
        ' longer structure block, which ends with the data-fill option.
        If myScenarioTypeRows(0).Item("value_int16") = ScenarioTypes.climateStation Then
            myStreamWriter.WriteLine("0                      - iclim = 0, climate station scenario (unit CU), 1, structure scenario")
            myStreamWriter.WriteLine("0                      - isuply - water supply option (0=none (PCU only), 1=water supply limited by structure, 2=water rights considered, 4=ground water)")
            myStreamWriter.WriteLine("1                      - sout - type of input summary (*.sum) output file (0 = basic, 1 = detailed)")
        Else
            myStreamWriter.WriteLine("1                      - iclim = 0, climate station scenario (unit CU), 1, structure scenario")
            myStreamWriter.WriteLine("1                      - isuply - water supply option (0=none (PCU only), 1=water supply limited by structure, 2=water rights considered, 4=ground water)")
            myStreamWriter.WriteLine("1                      - sout - type of input summary (*.sum) output file (0 = basic, 1 = detailed)")
            myStreamWriter.WriteLine("0                      - ism - consider soil moisture (0=do not consider soil mosture, 1=consider-user initialized, 2=consider-run presimulation to initialize)")
            myStreamWriter.WriteLine("0.0  0.0  0.0          - initial soil moisture content for senior, junior, other parcels (fraction of capacity for each type)")
            myStreamWriter.WriteLine("0                      - iprytsm - operate soil moisture (0=by proration, 1=by priority)")
            myStreamWriter.WriteLine("0                      - ismcar - default annual carry over soil moisture coefficient (fraction)")
            myStreamWriter.WriteLine("3                      - typout - output report level (0=*.sum, 1=0 + *.cir, *.wsl, 2=1 + *swb, 3=2 + *.dwb, 4=3 + *.4wb)")
            myStreamWriter.WriteLine("0                      - iflood - number of subirrigated crops; if iflood>1 then read iflood lines of crop names")
            myStreamWriter.WriteLine("1                      - ddscw - switch to create StateMod format output (0=no, 1=yes-in calendar year, 2=yes-in water year)")
            myStreamWriter.WriteLine("5                      - idaily - operate daily precprocessor (1=daily diversions w/ daily admin, 2=daily div w/ mo admin, 3=daily div w/ single admin, 4=mo div w/ mo admin, 5=mo div w/ single admin)")
            myStreamWriter.WriteLine("99999.00000            - administration number for CU by priority")
            myStreamWriter.WriteLine("0                      - idrain, consider supply from drains (0=no drain file, 1=use drain supply file, 1=use drain supply file with negative values allowed - special case only)")
            Dim myDataFillRows() As DataRow
            myDataFillRows = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'data_fill'")
            ' The data_fill value comes first and is followed by 22 spaces, so the label lines up
            ' with the other flag lines only when the value is a single digit. A wider value
            ' shifts the label right.
            myStreamWriter.WriteLine(myDataFillRows(0).Item("value_int16").ToString & "                      - imiss, missing data fill options: 0=none, 1=Fill div using avg shortage, 2=Fill clim w/ hist avg & div w/ hist avg, 3=Fill clim w/ hist avg & div w/ 0, 4=Fill clim w/ hist avg & do not fill div, 5=Fill div w/ 0 & do not fill clim")
        End If

        myStreamWriter.Close()
        End Using

    End Sub

End Module
