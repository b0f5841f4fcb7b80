''' <summary>
''' Lets the user pick crops for the wizard and enter a percentage or an acreage for each, then
''' writes the crop coefficient file and opens the climate station step. On load it fills the
''' crop_names_base and crop_names_extension lookup tables from the source crop list. It then reads
''' the scenario type, which sets bool_cli_scen and the acreage column header, and fills the
''' wizard_crop_list grid, possibly prefilled from a web service. The radio buttons bind a lookup
''' table to the search grid, and UpdateCropListTable filters the crop list by the first selected
''' search row. Cell validation checks each edited value, and the OK handler checks the totals
''' before writing the file. Closing with any result other than OK ends the wizard through
''' WizardExitEarly.
''' </summary>
Public Class WizardChooseCropForm
    ''' <summary>
    ''' Set to False while UpdateCropListTable rebinds the grid and reshapes its columns, so
    ''' CellValidating skips its checks during that work.
    ''' </summary>
    Dim dgv_ready As Boolean = True
    ''' <summary>
    ''' Header for the crop_acres column, "Percent" or "Acres". Load sets it before its first call
    ''' to UpdateCropListTable, which copies it into the column header.
    ''' </summary>
    Dim MyColumnHeader As String = ""
    ''' <summary>
    ''' True for a climate station scenario. CellValidating uses it to choose between the percentage
    ''' check and the acreage check.
    ''' </summary>
    Dim bool_cli_scen As Boolean = False

    'checks the selected crops, writes the crop coefficient file and proceeds to the climate station form
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim DataRow As DataRow
        Dim crop_count As Short = 0
        Dim crop_acres_total As Decimal = 0

        ' The grid row still in edit is committed, so the file writers' Select("select_crop") sees it too.
        CropListDataGridView.EndEdit()
        Me.BindingContext(CropListDataGridView.DataSource).EndCurrentEdit()

        'check that a crop is selected
        For Each DataRow In StateCUDataSet.Tables("wizard_crop_list").Rows
            ' Only checked rows are counted and summed. A blank acreage is written back as 0 in
            ' the table itself, so the file written later also sees 0. For example, checked rows
            ' of 60, 40 and blank give a count of 3 and a total of 100.
            If DataRow.Item("select_crop") Then
                crop_count += 1
                If DataRow.Item("crop_acres") Is DBNull.Value Then
                    DataRow.Item("crop_acres") = 0.0
                End If
                crop_acres_total = crop_acres_total + CDec(DataRow.Item("crop_acres"))
            End If
        Next

        ' Stops before any total checks or file writing when no row is checked.
        If crop_count = 0 Then
            MsgBox("No crops selected.  Pick one or more crops.")
            Exit Sub
        End If

        'check that the percentages add up to 100 (except when type is errors vs actual
        Dim myRowArr() As DataRow = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")

        ' Requires a scenario_type row in wizard_options_selected. The Decimal comparison is
        ' exact, so 33.3 + 33.3 + 33.3 = 99.9 is rejected for a climate station scenario.
        If myRowArr(0).Item("value_int16") = ScenarioTypes.climateStation Then
            If Not crop_acres_total = 100 Then
                MsgBox("Crop percentages must add to 100%.  Adjust the percentages of the selected crops.")
                Exit Sub
            End If
        End If

        'check that the acres add up to > 0
        If crop_acres_total > 0 Then
        Else
            ' The empty Then branch means only a total of zero or less stops here. Cell validation
            ' rejects negatives, so this mainly catches an all-zero acreage in the acres scenario.
            MsgBox("Sum of crop acreages must be > 0.  Enter a non-zero acreage for at least one of the selected crops.")
            Exit Sub
        End If

        ' Flag 0 leaves TR21 crops on the plain method; 2 is written when the elevation adjustment
        ' box is checked.
        Dim cu_method_code As Integer = 0
        If Me.TR21ElevAdjCheckBox.Checked = True Then
            cu_method_code = 2
        End If

        ' Walks every row of the target coefficient list, not only the selected crops. Each name
        ' is split on "." and only rows whose extension is TR21 get the flag; all other rows keep
        ' their value.
        For Each DataRow In StateCUTargetDataSet.Tables("blaney_criddle_crop_coefficient_list").Rows
            'set the base crop name = to the offical name
            Dim prev_base_name_verbose As String = ""
            Dim prev_ext_name_verbose As String = ""
            PublicFunctions.ParseCropName(DataRow.Item("crop_name"), ".", prev_base_name_verbose, prev_ext_name_verbose)
            If prev_ext_name_verbose = "TR21" Then
                DataRow.Item("cu_method_flag") = cu_method_code
            End If
        Next

        ' Runs after the flag loop so the written file carries the updated cu_method_flag values.
        CreateKBCFileFromTargetDataset(Dimensions.kbcfile)

        'leave this form
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' DialogResult is set to OK before Close, so the FormClosed handler skips the early-exit
        ' path. The next wizard form is shown before this one closes.
        WizardChooseStationForm.Show()
        Me.Close()
    End Sub
    'cancel the wizard and return to form 1
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' A Cancel result makes the FormClosed handler end the wizard.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    'if the user closes the wizard using the X on the form, the wizard is canceled, and pass to Form 1
    Private Sub WizardChooseCropForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'if the user clicks OK - act normally
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
        Else
            ' Reached for every close that did not set OK, including the Cancel button and the
            ' title-bar X.
            PublicFunctions.WizardExitEarly()
        End If
    End Sub

    ''' <summary>
    ''' Fills the lookup tables before any radio button is set, because their CheckedChanged
    ''' handlers bind those tables to the search grid. MyColumnHeader is set before the crop list is
    ''' built so the header is correct.
    ''' </summary>
    Private Sub WizardChooseCropForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor

        With SearchCriteriaDataGridView
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
        End With

        With CropListDataGridView
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
        End With

        ToolTip1.SetToolTip(Me.NoneRadioButton, "Do not limit the crop list. Show all available crop types.")
        ToolTip1.SetToolTip(Me.CropTypeRadioButton, "Limit the crop list to the crop type selected below.")
        ToolTip1.SetToolTip(Me.CoefTypeRadioButton, "Limit the crop list to the crop coefficient type selected below.")
        ToolTip1.SetToolTip(Me.GenerateCropListButton, "Press this button to generate the crop list on the right using the search criteria specified on the left.")
        ToolTip1.SetToolTip(Me.CropViewInfoButton, "View additional crop information.")
        ToolTip1.SetToolTip(Me.TR21ElevAdjCheckBox, "Check this box to choose to add elevation adjustments to all the TR21 crop types.")
        ToolTip1.SetToolTip(Me.OK_Button, "Save selected crops and acreages and proceed to the Wizard climate station selection form.")
        ToolTip1.SetToolTip(Me.Cancel_Button, "Exit the StateCU Wizard. All changes will be lost.")

        'build crop types table
        StateCUDataSet.Tables("crop_names_base").Clear()
        ' Both lookup tables are emptied first, so loading the form again rebuilds them instead of
        ' adding duplicates.
        StateCUDataSet.Tables("crop_names_extension").Clear()

        Dim SourceCropRow, NewCropRow As DataRow
        Dim myRowArr() As DataRow
        ' ParseCropName is passed "." as the separator and fills the base and extension strings.
        ' The TR21 checks in this form compare against that extension.
        For Each SourceCropRow In StateCUSourceDataSet.Tables("crop_characteristics").Rows
            'set the base crop name = to the offical name
            Dim base_name_verbose As String = ""
            Dim ext_name_verbose As String = ""
            PublicFunctions.ParseCropName(SourceCropRow.Item("crop_name").ToString, ".", base_name_verbose, ext_name_verbose)

            'crop data table - make sure that a crop type is not repeatedly added
            With StateCUDataSet.Tables("crop_names_base")
                'check to see if a row with this crop type is already in the table
                myRowArr = .Select("base = '" & Replace(base_name_verbose, "'", "''") & "'")
                ' Apostrophes are doubled so a name that contains one does not break the Select
                ' filter. A base is added only when no row holds it yet, so each base appears once
                ' however many crops share it.
                If myRowArr.Length = 0 Then
                    NewCropRow = .NewRow
                    NewCropRow.Item("base") = base_name_verbose
                    NewCropRow.Item("note") = base_name_verbose
                    .Rows.Add(NewCropRow)
                End If
            End With

            With StateCUDataSet.Tables("crop_names_extension")
                'check to see if a row with this coefficient type is already in the table
                myRowArr = .Select("extension = '" & Replace(ext_name_verbose, "'", "''") & "'")
                ' Same rule as for bases: each coefficient type is listed once, and its long_name
                ' and note both come from GetLongCropNameExtension.
                If myRowArr.Length = 0 Then
                    NewCropRow = .NewRow
                    NewCropRow.Item("extension") = ext_name_verbose
                    NewCropRow.Item("long_name") = GetLongCropNameExtension(ext_name_verbose)
                    NewCropRow.Item("note") = GetLongCropNameExtension(ext_name_verbose)
                    .Rows.Add(NewCropRow)
                End If
            End With
        Next

        'determine if the scenario is a normal or errors vs actual
        myRowArr = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")
        ' The scenario type decides the column header, which validation rule applies and how the
        ' initial list is chosen.
        If myRowArr(0).Item("value_int16") = ScenarioTypes.climateStation Then
            'not an errors vs actual
            bool_cli_scen = True
            Me.Label2.Visible = True
            Me.Label2.Text = "Select crops using the check box and enter a percentage (0-100) for each (climate station scenarios are based on a 1 acre parcel).  Be sure to refresh the list so that it contains all the crops you will need before entering data."
            Me.Label1.Text = "Step 2.  Select crop(s) and percentages"

            MyColumnHeader = "Percent"
            ' When this changes the button's state, its CheckedChanged handler binds the extension
            ' table to the search grid before the loop below looks for TR21 rows.
            Me.CoefTypeRadioButton.Checked = True

            'OK so everything is set and we need to add the TR21 crops
            Dim me_row As DataGridViewRow
            ' Selects each TR21 coefficient row so that UpdateCropListTable's coefficient filter
            ' lists TR21 crops.
            For Each me_row In Me.SearchCriteriaDataGridView.Rows
                If me_row.Cells("extension").Value = "TR21" Then
                    me_row.Selected = True
                End If
            Next

            ' Builds the crop list from the search grid selection made just above.
            UpdateCropListTable()
        Else
            bool_cli_scen = False
            Me.Label2.Visible = True
            Me.Label1.Text = "Step 3.  Select crop(s) and acreage"
            'errors vs actual

            MyColumnHeader = "Acres"

            'if the user checked the acreages from HB then put those acreages in
            Dim myRowArr1() As DataRow = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'use_data_source_crop_data'")
            ' Chooses between prefilling crops and acreages from the web service and leaving the
            ' entries to the user.
            If myRowArr1(0).Item("value_boolean") Then
                Me.Label2.Visible = True
                Me.Label2.Text = "Note: The following are the most recent crops and acreages for this structure downloaded from HydroBase. The refresh button is disabled and all crops are listed.  You can change the selected crops and acreages if desired."
                ' The None mode lists every crop so that any reported crop can be matched. The
                ' filter controls are then disabled so the list cannot be regenerated, which would
                ' clear the prefilled values.
                Me.NoneRadioButton.Checked = True
                UpdateCropListTable()
                Me.GenerateCropListButton.Enabled = False
                Me.NarrowSearchGroupBox.Enabled = False

                Dim ws As New us.co.state.zalmenex.www.StateCU
                Dim login As New us.co.state.zalmenex.www.Login
                Dim hbAuth As New us.co.state.zalmenex.www.HbAuthenticationHeader
                ' Logs in, then stores the user number and session ID in the authentication header
                ' on ws so the later calls carry them.
                login = ws.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)
                hbAuth.UserNum = login.userNum
                hbAuth.SessionID = login.sessionId.ToString
                ws.HbAuthenticationHeaderValue = hbAuth
                Dim MyArray() As us.co.state.zalmenex.www.CropIrrigationSummary
                ' The first call returns summaries for the wdid in the first structures row, and
                ' the loop finds the largest calYear. The second call then fetches only that year.
                ' With no records, max_year stays 0 and year 0 is requested.
                MyArray = ws.GetCropIrrigationSummary_WDID(StateCUSourceDataSet.Tables("structures").Rows(0).Item("wdid"))
                Dim max_year As Int16 = 0
                Dim ii As Integer
                For ii = 0 To MyArray.Length - 1
                    If MyArray(ii).calYear > max_year Then
                        max_year = MyArray(ii).calYear
                    End If
                Next
                MyArray = ws.GetCropIrrigationSummary_WDIDYear(StateCUSourceDataSet.Tables("structures").Rows(0).Item("wdid"), max_year)
                Dim Row As DataGridViewRow
                Dim officialName As String
                For ii = 0 To MyArray.Length - 1
                    ' Each record's land use is converted to an official crop name and matched to
                    ' grid rows. A match is checked and the record's acres are added to the cell,
                    ' so two records of 25 and 15 acres for one crop give 40.
                    officialName = PublicFunctions.ConvertCropNameToOfficalName(MyArray(ii).landUse)
                    Dim wheat_added As Boolean = False
                    For Each Row In Me.CropListDataGridView.Rows
                        ' Fall and spring wheat are treated as one. A record of either adds its
                        ' acres to the first row named either wheat, so 40 acres of fall wheat
                        ' gives that one row +40.
                        If officialName = "WHEAT_FALL.TR21" Or officialName = "WHEAT_SPRING.TR21" Then
                            ' wheat_added is reset for each record, so each wheat record adds to a
                            ' wheat row at most once.
                            If (Row.Cells("crop_name").Value = "WHEAT_FALL.TR21" Or Row.Cells("crop_name").Value = "WHEAT_SPRING.TR21") And Not wheat_added Then
                                wheat_added = True
                                Row.Cells("select_crop").Value = True
                                Row.Cells("crop_acres").Value += MyArray(ii).acresTotal
                            End If
                        Else
                            If Row.Cells("crop_name").Value = officialName Then
                                Row.Cells("select_crop").Value = True
                                Row.Cells("crop_acres").Value += MyArray(ii).acresTotal
                            End If
                        End If
                    Next

                Next
            Else
                'we cant automatically add the TR21 methods, the user must do it themselves
                Me.Label2.Visible = True
                ' Without the prefill, the same TR21 preselection as the climate station path is
                ' used, and the user enters the acres.
                Me.Label2.Text = "Select crops using the check box and enter acres of each.  Be sure to refresh the list so that it contains all the crops you will need before entering data."
                Me.CoefTypeRadioButton.Checked = True
                Dim me_row As DataGridViewRow
                For Each me_row In Me.SearchCriteriaDataGridView.Rows
                    If me_row.Cells("extension").Value = "TR21" Then
                        me_row.Selected = True
                    End If
                Next
                UpdateCropListTable()
            End If
        End If

        'set the TR21ElevAdjCheckBox checkbox to false - this means that regular TR21 method will be used
        TR21ElevAdjCheckBox.Checked = False

        Cursor = Cursors.Default
    End Sub

    'updates the crop list when it needs to be (e.g. when search criteria
    Private Sub UpdateCropListTable()
        ' Clears wizard_crop_list and refills it from the source crops according to the checked
        ' radio button. Every new row is unchecked with acres 0.0, so regenerating discards
        ' earlier entries. If no radio button is checked, the list stays empty.
        Dim CropListTable As DataTable = StateCUDataSet.Tables("wizard_crop_list")
        CropListTable.Clear()
        'figure out what the criteria is

        'if all "None" is selected then grab all the crops
        If Me.NoneRadioButton.Checked Then
            Dim SourceCropRow As DataRow
            Dim NewCropRow As DataRow
            ' None mode copies every source crop, whatever is selected in the search grid.
            For Each SourceCropRow In StateCUSourceDataSet.Tables("crop_characteristics").Rows
                NewCropRow = CropListTable.NewRow
                NewCropRow.Item("select_crop") = False
                NewCropRow.Item("crop_name") = SourceCropRow.Item("crop_name")
                NewCropRow.Item("crop_acres") = 0.0
                CropListTable.Rows.Add(NewCropRow)
            Next

        ElseIf Me.CropTypeRadioButton.Checked Then
            'base crop is selected

            'screen some out
            If Me.SearchCriteriaDataGridView.SelectedRows.Count = 0 Then
                Dim SourceCropRow As DataRow
                Dim NewCropRow As DataRow
                For Each SourceCropRow In StateCUSourceDataSet.Tables("crop_characteristics").Rows
                    NewCropRow = CropListTable.NewRow
                    NewCropRow.Item("select_crop") = False
                    NewCropRow.Item("crop_name") = SourceCropRow.Item("crop_name")
                    NewCropRow.Item("crop_acres") = 0.0
                    CropListTable.Rows.Add(NewCropRow)
                Next
            Else
                Dim SourceCropRow As DataRow
                Dim NewCropRow As DataRow
                For Each SourceCropRow In StateCUSourceDataSet.Tables("crop_characteristics").Rows
                    Dim base_name_verbose As String = ""
                    Dim ext_name_verbose As String = ""
                    PublicFunctions.ParseCropName(SourceCropRow.Item("crop_name").ToString, ".", base_name_verbose, ext_name_verbose)
                    ' Only the first selected search row is used. A crop is kept when its base
                    ' matches that row's base, for example every coefficient type of one crop.
                    If base_name_verbose = SearchCriteriaDataGridView.SelectedRows.Item(0).Cells("base").Value Then
                        NewCropRow = CropListTable.NewRow
                        NewCropRow.Item("select_crop") = False
                        NewCropRow.Item("crop_name") = SourceCropRow.Item("crop_name")
                        NewCropRow.Item("crop_acres") = 0.0
                        CropListTable.Rows.Add(NewCropRow)
                    End If
                Next
            End If

            'screen some out
        ElseIf Me.CoefTypeRadioButton.Checked Then
            If Me.SearchCriteriaDataGridView.SelectedRows.Count = 0 Then
                Dim SourceCropRow As DataRow
                Dim NewCropRow As DataRow
                For Each SourceCropRow In StateCUSourceDataSet.Tables("crop_characteristics").Rows
                    NewCropRow = CropListTable.NewRow
                    NewCropRow.Item("select_crop") = False
                    NewCropRow.Item("crop_name") = SourceCropRow.Item("crop_name")
                    NewCropRow.Item("crop_acres") = 0.0
                    CropListTable.Rows.Add(NewCropRow)
                Next
            Else
                Dim SourceCropRow As DataRow
                Dim NewCropRow As DataRow
                For Each SourceCropRow In StateCUSourceDataSet.Tables("crop_characteristics").Rows
                    Dim base_name_verbose As String = ""
                    Dim ext_name_verbose As String = ""
                    PublicFunctions.ParseCropName(SourceCropRow.Item("crop_name").ToString, ".", base_name_verbose, ext_name_verbose)
                    ' Same as the crop type filter, but matching on the extension, so every crop
                    ' of one coefficient type is kept.
                    If ext_name_verbose = SearchCriteriaDataGridView.SelectedRows.Item(0).Cells("extension").Value Then
                        NewCropRow = CropListTable.NewRow
                        NewCropRow.Item("select_crop") = False
                        NewCropRow.Item("crop_name") = SourceCropRow.Item("crop_name")
                        NewCropRow.Item("crop_acres") = 0.0
                        CropListTable.Rows.Add(NewCropRow)
                    End If
                Next
            End If
        Else
            'nothing selected


        End If

        ' Suppresses cell validation while the grid is rebound and its columns change.
        dgv_ready = False
        'update the data grid view
        With Me.CropListDataGridView
            ' The table is rebound and the column layout is reapplied on every call. crop_name is
            ' read-only, and the check box and acreage columns can be edited.
            .DataSource = StateCUDataSet.Tables("wizard_crop_list")
            With .Columns("select_crop")
                .Visible = True
                .ReadOnly = False
                .Width = 25
                .HeaderText = ""
                .DisplayIndex = 0
            End With
            With .Columns("crop_name")
                .Visible = True
                .ReadOnly = True
                .Width = 215
                .HeaderText = "Crop Name"
                .DisplayIndex = 1
            End With
            With .Columns("crop_acres")
                .Visible = True
                .ReadOnly = False
                .Width = 80
                .HeaderText = MyColumnHeader
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = 2
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
        End With

        ' Validation applies again once the layout is settled.
        dgv_ready = True
    End Sub
    'updates the crop list table
    Private Sub GenerateCropListButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateCropListButton.Click
        Cursor = Cursors.WaitCursor
        ' Regenerating keeps no checks or acreages from the previous list.
        UpdateCropListTable()
        Cursor = Cursors.Default
    End Sub
    'show more details about the crop
    Private Sub CropViewInfoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CropViewInfoButton.Click
        ' Passes the crop of the grid's current row to the preview form before showing it.
        CropDataPreviewForm.CropName = Me.CropListDataGridView.CurrentRow.Cells("crop_name").Value
        CropDataPreviewForm.Show()
    End Sub

    Private Sub CropTypeRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CropTypeRadioButton.CheckedChanged
        ' CheckedChanged fires for both the button that becomes checked and the one that becomes
        ' unchecked. Only the newly checked one rebinds the search grid.
        If Me.CropTypeRadioButton.Checked = True Then
            Cursor = Cursors.WaitCursor
            With Me.SearchCriteriaDataGridView
                .Enabled = True
                .DataSource = StateCUDataSet.Tables("crop_names_base")
                Dim dgvc As DataGridViewColumn
                For Each dgvc In .Columns
                    dgvc.Visible = False
                Next
                ' All columns are hidden first, then only the base column is shown. Row 0 is
                ' selected so the filter has a default when the list is generated.
                With .Columns("base")
                    .Visible = True
                    .Width = 200
                    .HeaderText = "Crop Type"
                    .DisplayIndex = 0
                End With
                If .Rows.Count > 0 Then
                    .Rows(0).Selected = True
                End If
            End With
            Cursor = Cursors.Default
        Else
        End If
    End Sub

    Private Sub CoefTypeRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CoefTypeRadioButton.CheckedChanged
        If Me.CoefTypeRadioButton.Checked = True Then

            Cursor = Cursors.WaitCursor
            With Me.SearchCriteriaDataGridView
                .Enabled = True
                .DataSource = StateCUDataSet.Tables("crop_names_extension")
                Dim dgvc As DataGridViewColumn
                For Each dgvc In .Columns
                    dgvc.Visible = False
                Next
                ' Shows the short extension code and its long name. Like the crop type mode, it
                ' selects row 0 as the default filter.
                With .Columns("extension")
                    .Visible = True
                    .Width = 70
                    .HeaderText = "Coef Type"
                    .DisplayIndex = 0
                End With
                With .Columns("long_name")
                    .Visible = True
                    .Width = 200
                    .HeaderText = "Long Name"
                    .DisplayIndex = 1
                End With
                If .Rows.Count > 0 Then
                    .Rows(0).Selected = True
                End If
            End With
            Cursor = Cursors.Default
        Else
        End If
    End Sub

    Private Sub NoneRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoneRadioButton.CheckedChanged
        If Me.NoneRadioButton.Checked Then
            Cursor = Cursors.WaitCursor

            With Me.SearchCriteriaDataGridView
                .Enabled = True
                ' Unbinds the search grid, since the None mode of UpdateCropListTable does not
                ' read it.
                .DataSource = Nothing
            End With

            Cursor = Cursors.Default
        Else
        End If
    End Sub

    Private Sub CropListDataGridView_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles CropListDataGridView.CellValidating
        If dgv_ready = True Then
            ' Only column index 2 is checked; every other column passes without validation.
            Select Case e.ColumnIndex
                Case 2
                    'percent - 0 to 100
                    If bool_cli_scen = True Then
                        check_percentage(e)
                    Else
                        'we are a regular, non-climate station scenario, check acres instead
                        check_acres(e)
                    End If
                Case Else

            End Select
        End If

    End Sub
    'checks for the correctness of the values entered into the climate station cell
    Private Shared Sub check_percentage(ByVal newValue As DataGridViewCellValidatingEventArgs)
        'check for a blank entry - no allowed
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a percentage value (0-100)", newValue)
            Return
        End If
        'check for a non-digit entry - not allowed
        Dim formattedText As String = newValue.FormattedValue.ToString()
        Dim parsedValue As Single
        If Not Single.TryParse(formattedText, parsedValue) Then
            NotifyUserAndForceRedo("Please enter a percentage value (0-100)", newValue)
            Return
        Else
            ' Reached only after TryParse succeeded, so these Parse calls get a valid number.
            If Single.Parse(newValue.FormattedValue.ToString()) < 0 Then
                NotifyUserAndForceRedo("Please enter a percentage value (0-100)", newValue)
            ElseIf Single.Parse(newValue.FormattedValue.ToString()) > 100 Then
                NotifyUserAndForceRedo("Please enter a percentage value (0-100)", newValue)
            End If
        End If
    End Sub
    'checks for the correctness of the values entered into the acreage cell
    Private Shared Sub check_acres(ByVal newValue As DataGridViewCellValidatingEventArgs)
        'check for a blank entry - no allowed
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter an acreage value", newValue)
            Return
        End If
        'check for a non-digit entry - not allowed
        Dim formattedText As String = newValue.FormattedValue.ToString()
        Dim parsedValue As Single
        If Not Single.TryParse(formattedText, parsedValue) Then
            NotifyUserAndForceRedo("Please enter an acreage value", newValue)
            Return
        Else
            If Single.Parse(newValue.FormattedValue.ToString()) < 0 Then
                NotifyUserAndForceRedo("Please enter an acreage value >= 0.0", newValue)
            ElseIf Single.Parse(newValue.FormattedValue.ToString()) > 1000000 Then
                NotifyUserAndForceRedo("Please enter an acreage value <= 1,000,000", newValue)
            End If
        End If
    End Sub


    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        ' Setting Cancel keeps the cell in edit mode and keeps the entered value from being
        ' committed, so the user must enter a valid value before leaving the cell.
        newValue.Cancel = True
    End Sub
End Class
