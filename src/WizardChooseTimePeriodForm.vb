''' <summary>
''' A wizard dialog that picks the scenario's begin and end years, a diversion data fill option and
''' three description lines, then appends them as rows of the "wizard_options_selected" table. On
''' load it proposes the years from the span that all climate stations cover, and it turns off the
''' fill options for climate-station scenarios. OK validates the years, adds six rows and closes
''' with an OK result. Cancel closes with a Cancel result. The FormClosed handler then calls the
''' normal or early wizard exit based on that result.
''' </summary>
Public Class WizardChooseTimePeriodForm

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Dim newRow As DataRow

        'check for valid data
        If (NumericUpDown1.Value > NumericUpDown2.Value) Then
            MsgBox("End year must be greater than or equal to begin year.")
            Exit Sub
        End If
        ' The span counts both end years, so 1900 to 1999 (difference 99) passes as 100 years,
        ' while 1900 to 2000 (difference 100) is rejected.
        If (NumericUpDown2.Value - NumericUpDown1.Value > 99) Then
            MsgBox("Time period limited to 100 years.  Select a shorter period.")
            Exit Sub
        End If

        'construct the new options structure
        newRow = StateCUDataSet.Tables("wizard_options_selected").NewRow
        newRow("name") = "begin_year"
        newRow("value_type") = "int16"
        newRow("value_int16") = NumericUpDown1.Value
        newRow("note") = "Begin year"
        StateCUDataSet.Tables("wizard_options_selected").Rows.Add(newRow)

        newRow = StateCUDataSet.Tables("wizard_options_selected").NewRow
        newRow("name") = "end_year"
        newRow("value_type") = "int16"
        newRow("value_int16") = NumericUpDown2.Value
        newRow("note") = "End year"
        StateCUDataSet.Tables("wizard_options_selected").Rows.Add(newRow)

        newRow = StateCUDataSet.Tables("wizard_options_selected").NewRow
        newRow("name") = "data_fill"
        newRow("value_type") = "int16"
        ' Each fill radio button maps to a code from 0 to 5. If none is checked, the code is 0,
        ' the same as "none".
        If (FillNoneRadioButton.Checked = True) Then
            newRow("value_int16") = 0
        ElseIf (FillAggrStrRadioButton.Checked = True) Then
            newRow("value_int16") = 1
        ElseIf (FillAllRadioButton.Checked = True) Then
            newRow("value_int16") = 2
        ElseIf (FillClimDiv0RadioButton.Checked = True) Then
            newRow("value_int16") = 3
        ElseIf (FillClimOnlyRadioButton.Checked = True) Then
            newRow("value_int16") = 4
        ElseIf (FillDiv0RadioButton.Checked = True) Then
            newRow("value_int16") = 5
        Else
            newRow("value_int16") = 0
        End If
        newRow("note") = "Diversion data 'fill' option"
        StateCUDataSet.Tables("wizard_options_selected").Rows.Add(newRow)

        newRow = StateCUDataSet.Tables("wizard_options_selected").NewRow
        newRow("name") = "scenario_description_1"
        newRow("value_type") = "string"
        ' A period is always appended, so an empty box is stored as ".".
        newRow("value_string") = TextBox1.Text + "."
        newRow("note") = "the scenario description for the ccu file"
        StateCUDataSet.Tables("wizard_options_selected").Rows.Add(newRow)

        newRow = StateCUDataSet.Tables("wizard_options_selected").NewRow
        newRow("name") = "scenario_description_2"
        newRow("value_type") = "string"
        newRow("value_string") = TextBox2.Text + "."
        newRow("note") = "the scenario description for the ccu file"
        StateCUDataSet.Tables("wizard_options_selected").Rows.Add(newRow)

        newRow = StateCUDataSet.Tables("wizard_options_selected").NewRow
        newRow("name") = "scenario_description_3"
        newRow("value_type") = "string"
        newRow("value_string") = TextBox3.Text + "."
        newRow("note") = "the scenario description for the ccu file"
        StateCUDataSet.Tables("wizard_options_selected").Rows.Add(newRow)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub WizardChooseTimePeriodForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Any result other than OK, including a close that sets neither button's result, goes to
        ' the early-exit path.
        If (Me.DialogResult = Windows.Forms.DialogResult.OK) Then
            PublicFunctions.WizardExitNormal()
        Else
            PublicFunctions.WizardExitEarly()
        End If
    End Sub

    Private Sub WizardChooseTimePeriodForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim foundRows() As DataRow
        Dim minTempEndYear As Integer = 9999
        Dim maxTempBeginYear As Integer = 0
        Dim minPrecipEndYear As Integer = 9999
        Dim maxPrecipBeginYear As Integer = 0
        Dim minBeginYear As Integer = 0
        Dim minEndYear As Integer = 9999

        Me.Cursor = Cursors.WaitCursor

        ToolTip1.SetToolTip(NumericUpDown1, "Set this to the beginning year of the StateCU scenario time period (see note below).")
        ToolTip1.SetToolTip(NumericUpDown2, "Set this to the ending year of the StateCU scenario time period (see note below).")
        ToolTip1.SetToolTip(TextBox1, "Enter text describing this new scenario.")
        ToolTip1.SetToolTip(TextBox2, "Enter text describing this new scenario.")
        ToolTip1.SetToolTip(TextBox3, "Enter text describing this new scenario.")
        ToolTip1.SetToolTip(OK_Button, "Save these values and finish creating the StateCU scenario input files.")
        ToolTip1.SetToolTip(Cancel_Button, "Exit the StateCU Wizard. All changes will be lost.")

        ' The scenario type row is read from the same options table, so an earlier wizard step
        ' must have added it. Climate-station scenarios cannot use a fill option, so the group is
        ' disabled, but "none" is still checked so OK writes code 0.
        foundRows = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")
        If (foundRows(0)("value_int16") = ScenarioTypes.climateStation) Then
            FillOptionsGroupBox.Enabled = False
            FillNoneRadioButton.Checked = True
        Else
            FillOptionsGroupBox.Enabled = True
            FillNoneRadioButton.Checked = True
        End If

        'try to populate timeperiod based on climate data
        For Each tempRow As DataRow In StateCUTargetDataSet.Tables("climate_stations").Rows

            If tempRow("tempendyear") <> -999.0 And tempRow("tempendyear") < minTempEndYear Then
                minTempEndYear = tempRow("tempendyear")
            End If

            If tempRow("tempstartyear") <> -999.0 And tempRow("tempstartyear") > maxTempBeginYear Then
                maxTempBeginYear = tempRow("tempstartyear")
            End If

            If tempRow("precipendyear") <> -999.0 And tempRow("precipendyear") < minPrecipEndYear Then
                minPrecipEndYear = tempRow("precipendyear")
            End If

            If tempRow("precipstartyear") <> -999.0 And tempRow("precipstartyear") > maxPrecipBeginYear Then
                maxPrecipBeginYear = tempRow("precipstartyear")
            End If

        Next

        ' If the earliest end comes before the latest start, the stations share no common period,
        ' and both values are marked -999.
        If minTempEndYear < maxTempBeginYear Then
            minTempEndYear = -999
            maxTempBeginYear = -999
        End If

        If minPrecipEndYear < maxPrecipBeginYear Then
            minPrecipEndYear = -999
            maxPrecipBeginYear = -999
        End If

        ' The proposed period is the overlap of both series. For example, temperature 1960 to 2005
        ' and precipitation 1948 to 2008 give 1960 to 2005.
        If minTempEndYear < minEndYear Then
            minEndYear = minTempEndYear
        End If
        If minPrecipEndYear < minEndYear Then
            minEndYear = minPrecipEndYear
        End If

        If maxTempBeginYear > minBeginYear Then
            minBeginYear = maxTempBeginYear
        End If
        If maxPrecipBeginYear > minBeginYear Then
            minBeginYear = maxPrecipBeginYear
        End If

        ' A begin of 0 means no station had a start year. Either series missing then makes the
        ' begin default to 1950, and the label shows -999.
        If maxTempBeginYear = 0 Then
            maxTempBeginYear = -999
        End If
        If maxTempBeginYear = -999 Then
            minBeginYear = 1950
        End If
        Label6.Text = maxTempBeginYear.ToString

        If maxPrecipBeginYear = 0 Then
            maxPrecipBeginYear = -999
        End If
        If maxPrecipBeginYear = -999 Then
            minBeginYear = 1950
        End If
        Label9.Text = maxPrecipBeginYear.ToString

        ' Keeps the proposed begin year within the 1800 to 2200 range that the control is given.
        If minBeginYear < 1800 Then minBeginYear = 1800
        If minBeginYear > 2200 Then minBeginYear = 2200

        NumericUpDown1.Value = minBeginYear
        NumericUpDown1.Minimum = 1800
        NumericUpDown1.Maximum = 2200

        ' An end still at 9999 means no station had an end year. If either series is missing, the
        ' end defaults to the current year, replacing any -999 carried in from the minimum above.
        If minTempEndYear = 9999 Then
            minTempEndYear = -999
        End If
        If minTempEndYear = -999 Then
            minEndYear = Year(Now)
        End If
        Label7.Text = minTempEndYear.ToString

        If minPrecipEndYear = 9999 Then
            minPrecipEndYear = -999
        End If
        If minPrecipEndYear = -999 Then
            minEndYear = Year(Now)
        End If

        Label11.Text = minPrecipEndYear.ToString

        ' Raising the end to at least the begin keeps the proposal valid for the OK check.
        If minEndYear < minBeginYear Then minEndYear = minBeginYear
        If minEndYear > 2200 Then minEndYear = 2200

        NumericUpDown2.Value = minEndYear
        NumericUpDown2.Minimum = 1800
        NumericUpDown2.Maximum = 2200
        Me.Cursor = Cursors.Default

    End Sub

End Class
