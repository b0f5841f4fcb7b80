''' <summary>
''' Writes the new scenario's RCU file when the form loads, then shows a read-only summary of the
''' values the wizard chose without asking the user. The file is written in three steps: the RCU
''' data is loaded into the source dataset without paths, copied to the target dataset, and then
''' written under Dimensions.rcufile with a creation header. The summary text comes from the
''' wizard_options_selected rows and from the target dataset's crop coefficient list. OK closes the
''' form with a result of OK.
''' </summary>
Public Class StateCUWizardAssumptionsForm

    ''' <summary>
    ''' Writes the new scenario's RCU file, which lists the files the wizard has written, and shows
    ''' the values that the wizard put into those files without asking the user.
    ''' </summary>
    Private Sub StateCUWizardAssumptionsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The RCU file holds the bare file names, which the scenario finds beside the RCU file.
        LoadRCUDataIntoSourceDataSetNoPath()
        CopyRCUFileFromSourceToTargetDataset()
        ' The header records the current local time and the name of the user running the program.
        CreateRCUFileFromTargetDataset(Dimensions.rcufile, "# Created by the StateCU Wizard on: " & DateTime.Now & " by user: " & My.User.Name)

        Dim options As DataTable = StateCUDataSet.Tables("wizard_options_selected")
        ' Select(...)(0) is indexed without a check, so the scenario_type row must already exist.
        ' The same applies to each option read below.
        Dim climateScenario As Boolean = (options.Select("name = 'scenario_type'")(0)("value_int16") = ScenarioTypes.climateStation)
        ' One crop with cu_method_flag 2 is enough to switch the wording. For example, one such
        ' crop among twenty gives the "with elevation adjustment" line.
        Dim elevationAdjustment As Boolean = (StateCUTargetDataSet.Tables("blaney_criddle_crop_coefficient_list").Select("cu_method_flag = 2").Length > 0)
        Dim text As String

        text = "Scenario file (RCU): " & Dimensions.rcufile & vbCrLf & vbCrLf
        text = text & "Period: " & options.Select("name = 'begin_year'")(0)("value_int16") & " to " & options.Select("name = 'end_year'")(0)("value_int16") & " (calendar years)." & vbCrLf & vbCrLf
        text = text & "- Consumptive use: Blaney-Criddle method with the SCS monthly effective precipitation method." & vbCrLf
        If elevationAdjustment Then
            text = text & "- Crop coefficients: HydroBase Blaney-Criddle curves; TR21 crops with elevation adjustment." & vbCrLf
        Else
            text = text & "- Crop coefficients: HydroBase Blaney-Criddle curves; TR21 crops without elevation adjustment." & vbCrLf
        End If
        text = text & "- Climate stations: equal temperature and precipitation weights (truncated to 0.01, the last station takes the rest), temperature adjustment 0.0 and precipitation adjustment 1.0." & vbCrLf
        text = text & "- Soil: available water content 0.0; soil moisture is not considered." & vbCrLf
        If climateScenario Then
            text = text & "- Crops: one 1 acre parcel at the first climate station; the crop percentages are its fractions in every year." & vbCrLf
        Else
            text = text & "- Crops: the acreages entered for the structure in every year." & vbCrLf
        End If
        text = text & "- Irrigation practice: maximum efficiencies 0.80 surface, 0.45 flood and 0.75 sprinkler; all acreage flood irrigated with ground water supply, ground water mode 2, maximum pumping 0." & vbCrLf
        ' A climate station scenario has no historical diversions, so both the diversion line and
        ' the fill line are left out.
        If Not climateScenario Then
            If options.Select("name = 'use_data_source_diversion_data'")(0)("value_boolean") Then
                text = text & "- Historical diversions: from HydroBase; months without data are missing (-999)." & vbCrLf
            Else
                text = text & "- Historical diversions: 0 in every month." & vbCrLf
            End If
            ' The fill code is printed as its stored number, followed by the meaning of each code.
            text = text & "- Missing data fill option: " & options.Select("name = 'data_fill'")(0)("value_int16") & " (0=none, 1=Fill div using avg shortage, 2=Fill clim w/ hist avg & div w/ hist avg, 3=Fill clim w/ hist avg & div w/ 0, 4=Fill clim w/ hist avg & do not fill div, 5=Fill div w/ 0 & do not fill clim)." & vbCrLf
        End If
        text = text & vbCrLf & "These values can be changed from the Edit menu once the scenario is open."
        AssumptionsTextBox.Text = text
        ' Moves the caret to the start with nothing selected, so the summary is not shown
        ' highlighted.
        AssumptionsTextBox.Select(0, 0)
    End Sub

    ''' <summary>
    ''' DialogResult is set before Close so that a caller using ShowDialog receives OK.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
