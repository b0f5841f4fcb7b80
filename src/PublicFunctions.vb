Option Strict Off
Option Explicit On

Imports System.DateTime
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO

Partial Module PublicFunctions
    'PHASES A, B, and C VARIABLES MOVED TO PHASE FORM

    'RCU Variables

    Public StateCUDataSet As New DataSet ' Wizard default table of values
    Public StateCUSourceDataSet As New DataSet 'All records from the HydroBase tables that satisfy where conditions
    Public StateCUTargetDataSet As New DataSet ' Records from the source table that satisfy the file development table records

    '   ****    VARIABLES FROM Module2.bas
    Public iSTMBeginYear As Short
    Public iSTMEndYear As Short
    Public strSTMUnits As String
    Public strSTMYearType As String
    Public strSTMIDList(0) As String
    Public sngSTMMonthlyData(0, 0) As Single
    Public sngSTMAnnualData(0, 0) As Single
    Public iSTRStructureCount As Short
    Public CDSSDataFolder As String
    Public CDSSBINFolder As String
    '   *** OfficialTableVariables from HydroBase.mod
    'Positive Header String array
    Public officialCCHFileName As String = "SCU_CCH"
    Public officialKBCFileName As String = "SCU_KBC"
    Public officialCLIFileName As String = "SCU_CLI"
    Public officialTMPFileName As String = "SCU_TMP"
    Public officialPPTFileName As String = "SCU_PPT"
    Public officialFDFileName As String = "SCU_FD"

    'TARGET TABLES
    '   *EXPORTED SQL SERVER DIVISION TABLES FROM HYDROBASE WITH HEADERS
    Public OfficialDiv1STRFileName As String = "SCU_DIV1_STR"
    Public OfficialDiv2STRFileName As String = "SCU_DIV2_STR"
    Public OfficialDiv3STRFileName As String = "SCU_DIV3_STR"
    Public OfficialDiv4STRFileName As String = "SCU_DIV4_STR"
    Public OfficialDiv5STRFileName As String = "SCU_DIV5_STR"
    Public OfficialDiv6STRFileName As String = "SCU_DIV6_STR"
    Public OfficialDiv1CDSFileName As String = "SCU_DIV1_CDS"
    Public OfficialDiv2CDSFileName As String = "SCU_DIV2_CDS"
    Public OfficialDiv3CDSFileName As String = "SCU_DIV3_CDS"
    Public OfficialDiv4CDSFileName As String = "SCU_DIV4_CDS"
    Public OfficialDiv5CDSFileName As String = "SCU_DIV5_CDS"
    Public OfficialDiv6CDSFileName As String = "SCU_DIV6_CDS"
    Public OfficialDiv1IPYFileName As String = "SCU_DIV1_IPY"
    Public OfficialDiv2IPYFileName As String = "SCU_DIV2_IPY"
    Public OfficialDiv3IPYFileName As String = "SCU_DIV3_IPY"
    Public OfficialDiv4IPYFileName As String = "SCU_DIV4_IPY"
    Public OfficialDiv5IPYFileName As String = "SCU_DIV5_IPY"
    Public OfficialDiv6IPYFileName As String = "SCU_DIV6_IPY"

    'Target Variables
    Public DefaultParcelCropAcreage As Single = 100 'Used for default for crop acreages for parcels
    Public SelectedCCHFileName As String
    Public SelectedKBCFileName As String
    Public SelectedCLIFileName As String
    Public SelectedTMPFileName As String
    Public SelectedPPTFileName As String
    Public SelectedFDFileName As String
    Public iCCHCropCount As Short


#Region "WizardExit"
    '-------------------------------------------------------------------
    'SUBROUTINE WIZARD_EXIT_NORMAL
    'Outputs all of the input  StateCU files for all divisions
    '-------------------------------------------------------------------
    Sub WizardExitNormal()

        Dim scenarioTypeRows() As DataRow
        Dim structureRow As DataRow
        Dim structuresToClimateStationsRow As DataRow
        Dim climateStationRow As DataRow

        Dim climateStationCount As Short
        Dim structureIndex As Short

        Dim tempWeightTotal As Single
        Dim precipWeightTotal As Single
        Dim tempWeight As Single
        Dim precipWeight As Single

        'Decides the scenario type option button selected
        scenarioTypeRows = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")
        ' This assumes a "scenario_type" row exists in wizard_options_selected. An empty selection
        ' fails on index 0.
        If scenarioTypeRows(0).Item("value_int16") = ScenarioTypes.climateStation Then

            ' In climate station only scenario, we need to create the string file to build the
            ' link between the structure and climate stations
            Dim targetTableListRow As DataRow
            ' This records the generated structures table in table_list alongside the other source
            ' tables.
            targetTableListRow = StateCUSourceDataSet.Tables("table_list").NewRow
            targetTableListRow("name") = "structures"
            targetTableListRow("note") = "climate station scenario str file created by StateCU wizard"
            StateCUSourceDataSet.Tables("table_list").Rows.Add(targetTableListRow)

            ' Flesh out the structure in the source table
            structureIndex = 1
            structureRow = StateCUSourceDataSet.Tables("structures").NewRow
            structureRow("structure_index") = structureIndex
            ' With exactly one climate station the structure id is that station's id. With more
            ' than one, "_field" is appended.
            If StateCUSourceDataSet.Tables("climate_stations").Rows.Count = 1 Then
                structureRow("wdid") = StateCUTargetDataSet.Tables("climate_stations").Rows(0)("id")
            Else
                structureRow("wdid") = StateCUTargetDataSet.Tables("climate_stations").Rows(0)("id") & "_field"
            End If
            structureRow("name") = StateCUTargetDataSet.Tables("climate_stations").Rows(0)("name")
            structureRow("region1") = StateCUTargetDataSet.Tables("climate_stations").Rows(0)("region1")
            structureRow("region2") = StateCUTargetDataSet.Tables("climate_stations").Rows(0)("region2")
            structureRow("elevation") = StateCUTargetDataSet.Tables("climate_stations").Rows(0)("elevation")
            structureRow("latitude") = StateCUTargetDataSet.Tables("climate_stations").Rows(0)("latitude")
            structureRow("longitude") = StateCUTargetDataSet.Tables("climate_stations").Rows(0)("longitude")
            ' This equals the number of link rows added in the loop below, one per climate
            ' station.
            structureRow("climate_station_count") = StateCUSourceDataSet.Tables("climate_stations").Rows.Count
            structureRow("avail_water_content") = 0.0
            StateCUSourceDataSet.Tables("structures").Rows.Add(structureRow)

            ' Now link the structure to each climate station in the source table
            climateStationCount = StateCUSourceDataSet.Tables("climate_stations").Rows.Count
            tempWeightTotal = 0
            precipWeightTotal = 0
            For i As Short = 0 To climateStationCount - 1
                tempWeight = 0
                precipWeight = 0
                climateStationRow = StateCUSourceDataSet.Tables("climate_stations").Rows(i)
                structuresToClimateStationsRow = StateCUSourceDataSet.Tables("structures_to_climate_stations").NewRow
                ' The link row uses the structure wdid set above, so that assignment must come
                ' before this loop.
                structuresToClimateStationsRow("wdid") = structureRow("wdid")
                structuresToClimateStationsRow("id") = climateStationRow("id")
                ' The last station takes whatever weight is left, so the weights always sum to 1
                ' despite truncation. With 3 stations the weights are 0.33, 0.33 and 0.34.
                If i = climateStationCount - 1 Then
                    tempWeight = 1.0 - tempWeightTotal
                    precipWeight = 1.0 - precipWeightTotal
                Else
                    ' Set each climate station weight to the same value, truncated to the hundredth
                    tempWeight = Int(100 / climateStationCount) / 100
                    precipWeight = Int(100 / climateStationCount) / 100
                End If
                tempWeightTotal = tempWeightTotal + tempWeight
                precipWeightTotal = precipWeightTotal + precipWeight
                structuresToClimateStationsRow("temp_weight") = tempWeight
                structuresToClimateStationsRow("precip_weight") = precipWeight
                structuresToClimateStationsRow("temp_adj") = 0.0
                structuresToClimateStationsRow("precip_adj") = 1.0
                StateCUSourceDataSet.Tables("structures_to_climate_stations").Rows.Add(structuresToClimateStationsRow)
            Next i

            ' Copy only after the structure row and all link rows are added. The STR file is
            ' written from the target dataset.
            CopySTRFileFromSourceToTargetDataset()

            CreateSTRFileFromTargetDataset(Dimensions.strFile)
        Else
            ' Every other scenario type gets its structures from HydroBase as a DDH file instead
            ' of an STR file.
            CreateDDHFileFromHydroBase(Dimensions.ddhfile)
        End If

        ' Create the rest of the StateCU scenario files
        CreateCDSFileFromWizardDataTable(Dimensions.cdsfile, "# Created by the StateCU Wizard on: " & DateTime.Now & " by user: " & My.User.Name)
        CreateIPYFileFromTargetDataset_Wizard(Dimensions.ipyfile)
        CreateTMPFileFromHydroBase(Dimensions.tmpfile)
        CreatePPTFileFromHydroBase(Dimensions.pptfile)
        CreateFDFileFromHydroBase(Dimensions.fdfile)
        CreateCCUFileFromTargetDataset(Dimensions.ccufile)

        '   ****CALL MODAL FORM WHERE USER CAN SPECIFY PARAMETERS
        StateCUWizardAssumptionsForm.ShowDialog()

        ' The data tables are emptied before the new scenario opens. The scenario then loads from
        ' the files written above.
        bClearDataTables()
        initfm.Show()
        initfm.scenario_open(Dimensions.rcufile)

    End Sub

    Sub WizardExitEarly()

        ' An early exit discards both the collected table data and any files already written for
        ' the scenario.
        bClearDataTables()

        'Makes sure any residual files left from the scenario development process are deleted
        bClearScenarioFiles()

        initfm.Show()

    End Sub
#End Region 'WizardExit
#Region "Miscsubs"
    '****************************************************************************/
    'bClearDataTables -
    'clears all data tables before running the wizard
    '****************************************************************************/
    Public Function bClearDataTables() As Boolean

        ' DataSet.Clear removes the rows of every table but keeps the table definitions, so the
        ' next wizard run can reuse the same tables.
        StateCUDataSet.Clear()
        ' The fixed list of model output names lives in the same set; it is filled again.
        bpopulatedatatables()
        StateCUSourceDataSet.Clear()
        StateCUTargetDataSet.Clear()
        ' This always returns True; callers cannot detect a failure through the return value.
        Return (True)
    End Function


    '****************************************************************************/
    'bClearScenarioFiles -
    'clears all files from previous scenarios
    '****************************************************************************/
    Public Function bClearScenarioFiles() As Boolean
        'delete the scenariodata directory and all files in there if it exists
        If My.Computer.FileSystem.DirectoryExists(Dimensions.datapath) Then
            ' This deletes the whole scenario data directory, subfolders included. The existence
            ' check avoids an error when there is nothing to delete.
            My.Computer.FileSystem.DeleteDirectory(Dimensions.datapath, DeleteDirectoryOption.DeleteAllContents)
        End If

        ' This always returns True, even when the directory did not exist.
        Return (True)
    End Function
#End Region 'Miscsubs
#Region "dbclosesubs"

    ''' <summary>
    ''' This puts the main window back in the no-scenario-open state. Opening and creating scenarios
    ''' stay enabled, while data, run, budget and log actions are disabled.
    ''' </summary>
    Sub initfm_scenario_close()

        'sets cross platform variables 
        OpenScenario.InitializeScenarioFileNames()

        OpenScenario.InitializeScenarioVariables()
        initfm.EditNewScenarioFileToolStripMenuItem.Enabled = True
        initfm.EditExistingScenarioFileToolStripMenuItem.Enabled = True
        initfm.CloseStateCUScenarioToolStripMenuItem.Enabled = False
        initfm.CreateNewSubsetScenarioToolStripMenuItem.Enabled = False
        initfm.mnuFileOpen.Enabled = True
        initfm.CreateNewToolStripMenuItem.Enabled = True
        initfm.mnuData.Enabled = False
        initfm.mnuRun.Enabled = False
        initfm.inp1.Enabled = False
        initfm.tab1.Enabled = False
        initfm.DetailedWaterBudget.Enabled = False
        initfm.FourCatWaterBudget.Enabled = False
        initfm.ScenarioWaterBudget.Enabled = False
        initfm.mnuToolsLog.Enabled = False

        initfm.Panel1.Visible = False
        initfm.Panel3.Visible = False

        initfm.mnuAboutMap.Visible = False
        initfm.Image1.Visible = True

        initfm.ListView1.Enabled = False
        initfm.ListView2.Enabled = False

        initfm.Command3.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(7))
        initfm.Command2.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(7))
        initfm.Command3.Enabled = False
        initfm.Command2.Enabled = False
        initfm.Command1.Visible = False

        ' The progress bar is reset so the next scenario starts from empty.
        initfm.ProgressBar1.Value = 0

    End Sub

#End Region 'dbclosesubs
End Module
