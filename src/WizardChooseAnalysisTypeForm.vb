Public Class WizardChooseAnalysisTypeForm

    'saves the scenario type, the data source options and the scenario file names, loads the crops
    'from HydroBase and proceeds to the structure form (structure scenario) or the crop form
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim newRow As DataRow
        Dim scenarioName As String = Trim(ScenarioNameTextBox.Text)

        If scenarioName = "" Then
            MsgBox("No scenario name entered.  Enter a name for the new scenario.")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' Every file name starts empty (a cancelled wizard run leaves its names set), so only this
        ' scenario's files are listed in its RCU file.
        OpenScenario.InitializeScenarioFileNames()

        ' The scenario's files are written to the wizard folder, which an early exit deletes.
        Dim baseName As String = Dimensions.datapath & "\" & scenarioName
        Dimensions.rcufile = baseName & ".rcu"
        Dimensions.ccufile = baseName & ".ccu"
        Dimensions.clifile = baseName & ".cli"
        Dimensions.tmpfile = baseName & ".tmp"
        Dimensions.pptfile = baseName & ".ppt"
        Dimensions.fdfile = baseName & ".fd"
        Dimensions.cchfile = baseName & ".cch"
        Dimensions.kbcfile = baseName & ".kbc"
        Dimensions.strFile = baseName & ".str"
        Dimensions.cdsfile = baseName & ".cds"
        Dimensions.ipyfile = baseName & ".ipy"
        ' Only a structure scenario has historical diversions.
        If StructureRadioButton.Checked Then Dimensions.ddhfile = baseName & ".ddh"

        newRow = StateCUDataSet.Tables("wizard_options_selected").NewRow
        newRow("name") = "scenario_type"
        newRow("value_type") = "int16"
        If StructureRadioButton.Checked Then
            newRow("value_int16") = ScenarioTypes.waterSupplyStructure
        Else
            newRow("value_int16") = ScenarioTypes.climateStation
        End If
        newRow("note") = "Scenario type"
        StateCUDataSet.Tables("wizard_options_selected").Rows.Add(newRow)

        ' Both data source options are off in a climate station scenario.
        newRow = StateCUDataSet.Tables("wizard_options_selected").NewRow
        newRow("name") = "use_data_source_crop_data"
        newRow("value_type") = "boolean"
        newRow("value_boolean") = StructureRadioButton.Checked And CropDataCheckBox.Checked
        newRow("note") = "Use the structure's crops and acreages from HydroBase"
        StateCUDataSet.Tables("wizard_options_selected").Rows.Add(newRow)

        newRow = StateCUDataSet.Tables("wizard_options_selected").NewRow
        newRow("name") = "use_data_source_diversion_data"
        newRow("value_type") = "boolean"
        newRow("value_boolean") = StructureRadioButton.Checked And DiversionDataCheckBox.Checked
        newRow("note") = "Use the structure's historical diversions from HydroBase"
        StateCUDataSet.Tables("wizard_options_selected").Rows.Add(newRow)

        ' The crop form lists the crops of the crop characteristics file.
        CreateCCHFileFromHydroBaseWebService(Dimensions.cchfile)
        LoadCCHFileIntoSourceDataset(Dimensions.cchfile)
        LoadCropCoefficientsFromHydroBase()

        Me.Cursor = Cursors.Default

        ' DialogResult is set to OK before Close so that FormClosed does not call WizardExitEarly.
        If StructureRadioButton.Checked Then
            WizardChooseStructureForm.Show()
        Else
            WizardChooseCropForm.Show()
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the Blaney-Criddle crop coefficient tables of the target dataset, which the crop form
    ''' updates and writes as the KBC file, from the HydroBase crop coefficient curves: one list row
    ''' per crop and one coefficient row per curve point.
    ''' </summary>
    Private Sub LoadCropCoefficientsFromHydroBase()
        Dim ws As New us.co.state.zalmenex.www.StateCU
        Dim login As New us.co.state.zalmenex.www.Login
        Dim hbAuth As New us.co.state.zalmenex.www.HbAuthenticationHeader
        login = ws.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)
        hbAuth.UserNum = login.userNum
        hbAuth.SessionID = login.sessionId.ToString
        ws.HbAuthenticationHeaderValue = hbAuth

        Dim coefficients() As us.co.state.zalmenex.www.CropKBC = ws.GetCropBcCoeffs()
        Dim listTable As DataTable = StateCUTargetDataSet.Tables("blaney_criddle_crop_coefficient_list")
        Dim curveTable As DataTable = StateCUTargetDataSet.Tables("blaney_criddle_crop_coefficients")
        Dim listRow, curveRow As DataRow
        Dim cropIndex As Int16 = 0
        Dim previousCrop As String = ""

        Dim tableListRow As DataRow = StateCUTargetDataSet.Tables("table_list").NewRow
        tableListRow("name") = "blaney_criddle_crop_coefficient_list"
        tableListRow("note") = "created by StateCU wizard using crop coefficients from HydroBase web service"
        StateCUTargetDataSet.Tables("table_list").Rows.Add(tableListRow)

        For Each point As us.co.state.zalmenex.www.CropKBC In coefficients
            ' The points of one crop come together, so a new name starts the next crop.
            If point.cropname <> previousCrop Then
                cropIndex += 1
                previousCrop = point.cropname
                listRow = listTable.NewRow
                listRow("crop_index") = cropIndex
                listRow("crop_name") = point.cropname
                listRow("coefficient_type") = point.growthCurveType
                listRow("cu_method_flag") = point.cuMethodFlag
                listTable.Rows.Add(listRow)
            End If
            curveRow = curveTable.NewRow
            curveRow("crop_index") = cropIndex
            curveRow("growth_curve_x") = point.curveValue
            curveRow("growth_curve_y") = point.coefficient
            curveTable.Rows.Add(curveRow)
        Next
    End Sub

    'cancel the wizard
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    'if the user closes the wizard using the X on the form, the wizard is canceled
    Private Sub WizardChooseAnalysisTypeForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
        Else
            PublicFunctions.WizardExitEarly()
        End If
    End Sub

    Private Sub WizardChooseAnalysisTypeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip1.SetToolTip(ClimateStationRadioButton, "A climate station scenario computes consumptive use for a 1 acre parcel of crops at the climate station(s).")
        ToolTip1.SetToolTip(StructureRadioButton, "A structure scenario computes consumptive use and water supply for one water supply structure from HydroBase.")
        ToolTip1.SetToolTip(CropDataCheckBox, "Start the crop selection with the most recent crops and acreages of the structure in HydroBase.")
        ToolTip1.SetToolTip(DiversionDataCheckBox, "Use the structure's historical diversions from HydroBase. Otherwise historical diversions are set to 0.")
        ToolTip1.SetToolTip(ScenarioNameTextBox, "The scenario's files are named after the scenario, e.g. name.rcu, name.ccu and name.cli.")
        ToolTip1.SetToolTip(OK_Button, "Save these options and proceed to the next Wizard step.")
        ToolTip1.SetToolTip(Cancel_Button, "Exit the StateCU Wizard. All changes will be lost.")

        ScenarioFolderTextBox.Text = Dimensions.datapath
        ClimateStationRadioButton.Checked = True
        DataSourceGroupBox.Enabled = False
    End Sub

    'the data source options apply to structure scenarios only
    Private Sub StructureRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StructureRadioButton.CheckedChanged
        DataSourceGroupBox.Enabled = StructureRadioButton.Checked
    End Sub
End Class
