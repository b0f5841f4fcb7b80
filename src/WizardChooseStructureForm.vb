' Lets the user search a remote structure list, pick one diversion structure and record it as the
' first structure in the wizard's StateCU dataset before moving on to the crop form. Load and the
' radio-button handlers fill the criteria grid with counties, divisions or water districts and set
' which search inputs are enabled. GenerateStructureList reads those controls, runs one
' web-service query, keeps only ditch, pipeline and pump entries in the wizard_structure_list
' table and binds that table to the structure grid. OK_Button_Click copies the selected row into
' the table_list and structures tables, and any close whose DialogResult is not OK ends the wizard
' through WizardExitEarly. Each query path signs in again and builds its own session header.
Imports statecui.us.co.state.zalmenex.www
Public Class WizardChooseStructureForm

    ''' <summary>
    ''' Cleared while GenerateStructureList rebinds and reshapes the structure grid so that
    ''' CellValidating skips its checks during that work, then set again once the columns are
    ''' configured.
    ''' </summary>
    Private dgv_ready As Boolean = True

    ''' <summary>
    ''' Accepts exactly one selected structure row, appends a table_list entry and a structures
    ''' entry to StateCUSourceDataSet, then moves to the crop form either directly or through the
    ''' diversion-type dialog, depending on RadioButton1.
    ''' </summary>
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click

        ' Nothing has been written to the dataset at this point, so both rejection branches leave
        ' the form open with no change.
        If StructureListDataGridView.SelectedRows.Count = 0 Then

            MsgBox("No structure selected.  Select a diversion structure from the list.")
            Exit Sub
        ElseIf StructureListDataGridView.SelectedRows.Count > 1 Then
            MsgBox("Too many structures selected.  Select only one diversion structure from the list.")
            Exit Sub
        Else

            'Creates new row in "table_list" in StateCU dataset
            Dim tablelistrow As DataRow = StateCUSourceDataSet.Tables("table_list").NewRow
            'Specifies values to put in row
            tablelistrow("name") = "structures"
            ' Entering the file in table_list makes the structures table part of the source
            ' dataset's list of tables.
            tablelistrow("note") = "structure file created by StateCU wizard"
            'Adds row to "table_list" in StateCU dataset
            StateCUSourceDataSet.Tables("table_list").Rows.Add(tablelistrow)

            'Creates new row in "structures" in StateCU dataset
            Dim structuresrow As DataRow = StateCUSourceDataSet.Tables("structures").NewRow
            'Specifies values to put in row
            structuresrow("structure_index") = 1
            ' Each text field falls back when the grid cell is empty or DBNull: a missing WDID
            ' becomes the literal "Field1", and a missing name or region becomes an empty string.
            If StructureListDataGridView.SelectedRows(0).Cells("wdid").Value Is Nothing OrElse IsDBNull(StructureListDataGridView.SelectedRows(0).Cells("wdid").Value) Then
                structuresrow("wdid") = "Field1"
            Else
                structuresrow("wdid") = StructureListDataGridView.SelectedRows(0).Cells("wdid").Value
            End If
            If StructureListDataGridView.SelectedRows(0).Cells("name").Value Is Nothing OrElse IsDBNull(StructureListDataGridView.SelectedRows(0).Cells("name").Value) Then
                structuresrow("name") = ""
            Else
                structuresrow("name") = StructureListDataGridView.SelectedRows(0).Cells("name").Value
            End If
            If StructureListDataGridView.SelectedRows(0).Cells("region1").Value Is Nothing OrElse IsDBNull(StructureListDataGridView.SelectedRows(0).Cells("region1").Value) Then
                structuresrow("region1") = ""
            Else
                structuresrow("region1") = StructureListDataGridView.SelectedRows(0).Cells("region1").Value
            End If
            If StructureListDataGridView.SelectedRows(0).Cells("region2").Value Is Nothing OrElse IsDBNull(StructureListDataGridView.SelectedRows(0).Cells("region2").Value) Then
                structuresrow("region2") = ""
            Else
                structuresrow("region2") = StructureListDataGridView.SelectedRows(0).Cells("region2").Value
            End If
            ' Numeric fields use 0.0 when the cell is DBNull or empty, so the structures row never
            ' holds a null elevation, latitude or longitude.
            If IsDBNull(StructureListDataGridView.SelectedRows(0).Cells("elevation").Value) OrElse StructureListDataGridView.SelectedRows(0).Cells("elevation").Value = Nothing Then
                structuresrow("elevation") = 0.0
            Else
                ' A stored -999.0 is handled like a missing value, for example an elevation of
                ' -999.0 is saved as 0.0, while 1650.5 is copied unchanged.
                If StructureListDataGridView.SelectedRows(0).Cells("elevation").Value = -999.0 Then
                    structuresrow("elevation") = 0.0
                Else
                    structuresrow("elevation") = StructureListDataGridView.SelectedRows(0).Cells("elevation").Value
                End If
            End If
            If IsDBNull(StructureListDataGridView.SelectedRows(0).Cells("latitude").Value) OrElse StructureListDataGridView.SelectedRows(0).Cells("latitude").Value = Nothing Then
                structuresrow("latitude") = 0.0
            Else
                If StructureListDataGridView.SelectedRows(0).Cells("latitude").Value = -999.0 Then
                    structuresrow("latitude") = 0.0
                Else
                    structuresrow("latitude") = StructureListDataGridView.SelectedRows(0).Cells("latitude").Value
                End If
            End If
            If IsDBNull(StructureListDataGridView.SelectedRows(0).Cells("longitude").Value) OrElse StructureListDataGridView.SelectedRows(0).Cells("longitude").Value = Nothing Then
                structuresrow("longitude") = 0.0
            Else
                If StructureListDataGridView.SelectedRows(0).Cells("longitude").Value = -999.0 Then
                    structuresrow("longitude") = 0.0
                Else
                    structuresrow("longitude") = StructureListDataGridView.SelectedRows(0).Cells("longitude").Value
                End If
            End If
            ' New structures start with no climate stations and zero available water content; the
            ' grid has no source for these values.
            structuresrow("climate_station_count") = 0
            structuresrow("avail_water_content") = 0.0
            'Adds row to "structures" in StateCU dataset
            StateCUSourceDataSet.Tables("structures").Rows.Add(structuresrow)

            ' Kept so the diversion-type dialog receives the WDID of the same row that was just
            ' copied into the structures table.
            Dim selectedStructureRow As DataGridViewRow = StructureListDataGridView.SelectedRows(0)
            ' RadioButton1 is only enabled when the diversion data-source option is on, so this
            ' branch choice exists only in that mode.
            If RadioButton1.Checked Then
                WizardChooseCropForm.Show()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                ' The dialog is modal, so this method waits until it closes and moves on to the
                ' crop form only if the dialog returns OK.
                Dim DiversionTypeSelectionFormObject = New StructureDiversionTypesSelectionForm()
                DiversionTypeSelectionFormObject.WDID = selectedStructureRow.Cells("WDID").Value
                If DiversionTypeSelectionFormObject.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    WizardChooseCropForm.Show()
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    ' The table_list and structures rows are already in the dataset when this
                    ' branch runs; this method does not remove them before closing.
                    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                    Me.Close()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Setting DialogResult to Cancel before Close makes the FormClosed handler call
    ''' WizardExitEarly.
    ''' </summary>
    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closing is the one place where leaving the wizard is decided: only a DialogResult of OK lets
    ''' the wizard continue, and every other value, including a close without either button, calls
    ''' WizardExitEarly.
    ''' </summary>
    Private Sub WizardChooseStructureForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

        If Me.DialogResult = Windows.Forms.DialogResult.OK Then

        Else
            WizardExitEarly()
        End If

    End Sub

    ''' <summary>
    ''' Prepares fonts and tooltips, sets the structure grid to read-only or editable and shows or
    ''' hides the diversion controls according to the wizard options, then runs a first search with
    ''' default criteria.
    ''' </summary>
    Private Sub WizardChooseStructureForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'On form open

        'Displays mouse hourglass object
        Me.Cursor = Cursors.WaitCursor

        'Connect to HBWS
        Dim stateCUWebService As New statecui.us.co.state.zalmenex.www.StateCU()
        Dim login As New statecui.us.co.state.zalmenex.www.Login
        Dim header As New statecui.us.co.state.zalmenex.www.HbAuthenticationHeader
        login = stateCUWebService.StateCuLogin(DIMENSIONS.hbws_username, DIMENSIONS.hbws_password)
        header.UserNum = login.userNum
        header.SessionID = login.sessionId.ToString()
        stateCUWebService.HbAuthenticationHeaderValue = header

        'Initialize fonts in all datagridviews to sans serif 9
        With SearchCriteriaDataGridView
            ' The criteria grid and the structure grid get the same 9-point sans serif font for
            ' headers, cells and row headers.
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9.0)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9.0)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9.0)
        End With

        With StructureListDataGridView
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9.0)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9.0)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9.0)
        End With

        'When hovering over an object, tooltips pop up
        'If you add a new form associated with the scenario wizard, 'copy paste' any form
        ' which has similar objects to your new form, and add those tooltips to yours.
        '________________________________________________________________________'
        'Tooltips conincident to ChooseRegionForm
        ToolTip1.SetToolTip(NameRadioButton, "Select this to narrow the structure list to ditches with names containing the string to the right, limited to the geographic area selected below.")
        ToolTip1.SetToolTip(IDRadioButton, "Select this to narrow the structure list to ditches with the exact WDID to the right, limited to the geographic area selected below.")
        ToolTip1.SetToolTip(SearchCriteriaTextBox, "Enter a partial structure name or full WDID. If left blank it will attempt get all structures, but may result in long query times and might fail if the list is too large.")
        ToolTip1.SetToolTip(GenerateStructureListButton, "Press this button to generate the structure list on the right using the search criteria specified on the left.")
        ToolTip1.SetToolTip(CountyRadioButton, "Limit the structure list to the county(s) selected to the right.")
        ToolTip1.SetToolTip(DivisionRadioButton, "Limit the structure list to the division(s) selected to the right.")
        ToolTip1.SetToolTip(DistrictRadioButton, "Limit the structure list to the district(s) selected to the right.")
        ToolTip1.SetToolTip(NoneRadioButton, "Do not limit the structure list to any geographic area. Results are statewide.")
        ToolTip1.SetToolTip(SearchCriteriaDataGridView, "Select one or more.")
        ToolTip1.SetToolTip(StructureListDataGridView, "Select one structure from the list. Press the green arrow to refresh the list. Additional structure information can be seen and uniquely coded historical diversions can be selected using the buttons below the list.")
        ToolTip1.SetToolTip(StructureViewInfoButton, "View additional structure information and monthly historical diversions (total through structure).")
        ToolTip1.SetToolTip(OK_Button, "Save the selected structure and proceed to the Wizard crop selection form.")
        ToolTip1.SetToolTip(Cancel_Button, "Exit the StateCU Wizard. All changes will be lost.")
        '________________________________________________________________________'

        '______
        ' Disable AllowUserToAddRows if data is sourced from HB
        ' Else make editable
        'define selection filter on whether or not data is sourced from HB
        Dim row_crop_data = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'use_data_source_crop_data'")
        ' Each Select is indexed at (0), so wizard_options_selected must already hold a row for
        ' each option name, or Load throws.
        Dim row_diversion_data = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'use_data_source_diversion_data'")
        ' If either data-source option is on, the list comes only from the web service, so the
        ' grid cannot be edited and new rows cannot be added; CellValidating also returns early in
        ' that case.
        If row_crop_data(0)("value_boolean") Or row_diversion_data(0)("value_boolean") Then
            StructureListDataGridView.AllowUserToAddRows = False
            StructureListDataGridView.ReadOnly = True
        Else
            StructureListDataGridView.AllowUserToAddRows = True
            StructureListDataGridView.ReadOnly = False
        End If

        ' The diversion option controls Button1, the RadioButton1/RadioButton2 pair and Label6
        ' together: the buttons are shown and enabled when it is on, and Label6 is shown only when
        ' it is off.
        If row_diversion_data(0)("value_boolean") Then
            Button1.Enabled = True
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True
            Button1.Visible = True
            RadioButton1.Visible = True
            RadioButton2.Visible = True
            Label6.Visible = False
        Else
            Button1.Enabled = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            Button1.Visible = False
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            Label6.Visible = True
        End If

        'Displays mouse arrow object
        Me.Cursor = Cursors.Default

        ' Checking these buttons runs their CheckedChanged handlers: the name handler clears the
        ' search text and the district handler loads the water districts and selects the first
        ' one.
        NameRadioButton.Checked = True
        DistrictRadioButton.Checked = True
        ' The text is set after the radio buttons because NameRadioButton_CheckedChanged clears
        ' the box; setting it earlier would leave the first search blank.
        SearchCriteriaTextBox.Text = "Riverside"
        ' With name search, district narrowing and the first district selected, this first call
        ' becomes a name search within that district.
        GenerateStructureList()

    End Sub

    ''' <summary>
    ''' Builds the structure list from the search controls. The outer branch picks a name or WDID
    ''' search, the text picks all or filtered, and the narrowing radio button picks county,
    ''' division, district or none. When no list comes back, a message is shown. Otherwise the kept
    ''' rows replace the contents of wizard_structure_list, which is then bound to the grid.
    ''' </summary>
    Private Sub GenerateStructureList()

        'Creates a connection to HB
        Dim stateCUWebService As New StateCU()
        Dim login As New Login
        Dim header As New HbAuthenticationHeader
        ' A new login and session header are created on every call, so no session state is kept
        ' between searches.
        login = stateCUWebService.StateCuLogin(DIMENSIONS.hbws_username, DIMENSIONS.hbws_password)
        header.UserNum = login.userNum
        header.SessionID = login.sessionId.ToString()
        stateCUWebService.HbAuthenticationHeaderValue = header

        'Declare important variables
        Dim structures() As statecui.us.co.state.zalmenex.www.[Structure]
        Dim select_structures_query As New DataTable

        'Shows the mouse hourglass
        Me.Cursor = Cursors.WaitCursor

        ' The grid is unbound first, so an early Exit Sub below (no criteria row or cell selected)
        ' leaves the structure grid empty.
        StructureListDataGridView.DataSource = Nothing

        'Three main possible criteria for searching for structures
        If NameRadioButton.Checked Then

            'Decide to conduct a search for all structures, or based on name

            Select Case SearchCriteriaTextBox.Text

                ' A blank box or a lone "*" means no name filter; for a division search this sends
                ' an empty name string to the name query.
                Case "", "*"
                    '_______________________________________________________________________________________'

                    'In this subselection of case structure, perform actions if user wants narrowed results
                    If CountyRadioButton.Checked Then
                        Dim selectedCounty As String

                        ' Exits when nothing is selected in the criteria grid. If only a cell is
                        ' selected, the row of the first selected cell is selected so that
                        ' SelectedRows(0) below has an entry.
                        With SearchCriteriaDataGridView
                            'Check if user selected the county to narrow results by.
                            'Weird code because if user selects a cell and not a row, it won't narrow results.
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then
                                    Exit Sub ' user has not selected a county to apply filter
                                Else
                                    .Rows.Item(.SelectedCells(0).RowIndex).Selected = True
                                End If
                            End If
                        End With

                        ' The value comes from the "county" column that
                        ' CountyRadioButton_CheckedChanged binds from the service's county list.
                        selectedCounty = SearchCriteriaDataGridView.SelectedRows(0).Cells("county").Value

                        Try
                            ' Any exception from the service becomes Nothing, so every failed
                            ' query ends in the same message box after the Select block.
                            structures = stateCUWebService.GetStructureList_County(selectedCounty)
                        Catch ex As Exception
                            structures = Nothing
                        End Try

                    ElseIf DivisionRadioButton.Checked Then
                        Dim selectedDivision As Integer

                        With SearchCriteriaDataGridView
                            'Check if user selected the division to narrow results by.
                            'Weird code because if user selects a cell and not a row, it won't narrow results.
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then
                                    Exit Sub ' user has not selected a division to apply filter
                                Else
                                    .Rows.Item(.SelectedCells(0).RowIndex).Selected = True
                                End If
                            End If
                        End With

                        ' The "ID" column is the Int16 column of the fixed division table built in
                        ' DivisionRadioButton_CheckedChanged.
                        selectedDivision = SearchCriteriaDataGridView.SelectedRows(0).Cells("ID").Value

                        Try
                            ' The division goes in the first argument of the name query and the
                            ' second argument is 0; the district searches below use the opposite
                            ' order.
                            structures = stateCUWebService.GetStructureList_StructName(selectedDivision, 0, "", 3)
                        Catch ex As Exception
                            structures = Nothing
                        End Try

                    ElseIf DistrictRadioButton.Checked Then
                        Dim selectedDistrict As Integer

                        With SearchCriteriaDataGridView
                            'Check if user selected the district to narrow results by.
                            'Weird code because if user selects a cell and not a row, it won't narrow results.
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then
                                    Exit Sub ' user has not selected a district to apply filter
                                Else
                                    .Rows.Item(.SelectedCells(0).RowIndex).Selected = True
                                End If
                            End If
                        End With

                        ' The "wd" column comes from the water-district list bound in
                        ' DistrictRadioButton_CheckedChanged.
                        selectedDistrict = SearchCriteriaDataGridView.SelectedRows(0).Cells("wd").Value

                        Try
                            ' With no name text, a district search uses the dedicated district
                            ' query instead of the name query.
                            structures = stateCUWebService.GetStructureList_WD(selectedDistrict)
                        Catch ex As Exception
                            structures = Nothing
                        End Try

                    ElseIf NoneRadioButton.Checked Then
                        ' A name search with no text and no geographic filter sends no query;
                        ' structures stays Nothing, so the message box is shown.
                        structures = Nothing

                    Else
                        structures = Nothing

                    End If
                    '_______________________________________________________________________________________'

                Case Else

                    'In this subselection of case structure, perform actions if user wants narrowed results
                    If CountyRadioButton.Checked Then
                        Dim selectedCounty As String

                        With SearchCriteriaDataGridView
                            'Check if user selected the county to narrow results by.
                            'Weird code because if user selects a cell and not a row, it won't narrow results.
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then
                                    Exit Sub ' user has not selected a county to apply filter
                                Else
                                    .Rows.Item(.SelectedCells(0).RowIndex).Selected = True
                                End If
                            End If
                        End With

                        selectedCounty = SearchCriteriaDataGridView.SelectedRows(0).Cells("county").Value

                        Try
                            ' The county query takes no name argument, so any text is ignored;
                            ' CountyRadioButton_CheckedChanged also clears and disables the text
                            ' box.
                            structures = stateCUWebService.GetStructureList_County(selectedCounty)
                        Catch ex As Exception
                            structures = Nothing
                        End Try

                    ElseIf DivisionRadioButton.Checked Then
                        Dim selectedDivision As Integer

                        With SearchCriteriaDataGridView
                            'Check if user selected the division to narrow results by.
                            'Weird code because if user selects a cell and not a row, it won't narrow results.
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then
                                    Exit Sub ' user has not selected a division to apply filter
                                Else
                                    .Rows.Item(.SelectedCells(0).RowIndex).Selected = True
                                End If
                            End If
                        End With

                        selectedDivision = SearchCriteriaDataGridView.SelectedRows(0).Cells("ID").Value

                        Try
                            ' Same division query as the blank case, but the typed text is passed
                            ' as the name filter.
                            structures = stateCUWebService.GetStructureList_StructName(selectedDivision, 0, SearchCriteriaTextBox.Text, 3)
                        Catch ex As Exception
                            structures = Nothing
                        End Try

                    ElseIf DistrictRadioButton.Checked Then
                        Dim selectedDistrict As Integer

                        With SearchCriteriaDataGridView
                            'Check if user selected the district to narrow results by.
                            'Weird code because if user selects a cell and not a row, it won't narrow results.
                            If .SelectedRows.Count = 0 Then
                                If .SelectedCells.Count = 0 Then
                                    Exit Sub ' user has not selected a district to apply filter
                                Else
                                    .Rows.Item(.SelectedCells(0).RowIndex).Selected = True
                                End If
                            End If
                        End With

                        selectedDistrict = SearchCriteriaDataGridView.SelectedRows(0).Cells("wd").Value

                        Try
                            ' District narrowing with text puts the district in the second
                            ' argument, e.g. district 5 and "Canal" become (0, 5, "Canal", 3).
                            structures = stateCUWebService.GetStructureList_StructName(0, selectedDistrict, SearchCriteriaTextBox.Text, 3)
                        Catch ex As Exception
                            structures = Nothing
                        End Try

                    ElseIf NoneRadioButton.Checked Then

                        Try
                            ' With no narrowing the name query gets 0 for both division and
                            ' district, so only the text limits the results.
                            structures = stateCUWebService.GetStructureList_StructName(0, 0, SearchCriteriaTextBox.Text, 3)
                        Catch ex As Exception
                            structures = Nothing
                        End Try

                    Else

                        structures = Nothing

                    End If


            End Select

        ElseIf IDRadioButton.Checked Then

            'Decide to conduct a search for all structures, or based on WDID

            Select Case SearchCriteriaTextBox.Text

                ' IDRadioButton_CheckedChanged forces NoneRadioButton and disables the narrowing
                ' group, so WDID searches never use a geographic filter.
                Case "", "*"

                    Try
                        ' A blank or "*" WDID search runs the name query with that text and no
                        ' division or district.
                        structures = stateCUWebService.GetStructureList_StructName(0, 0, SearchCriteriaTextBox.Text, 3)
                    Catch ex As Exception
                        structures = Nothing
                    End Try

                Case Else

                    Try
                        ' Any other text is sent unchanged to the WDID query.
                        structures = stateCUWebService.GetStructureList_WDID(SearchCriteriaTextBox.Text)
                    Catch ex As Exception
                        structures = Nothing
                    End Try
            End Select

        Else
            ' Reached only if neither search-type radio button is checked.
            structures = Nothing
        End If

        'Delete contents in StructureListDataGridView_datatable and
        'fill StructureListDataGridView_datatable with data retrieved from HB 
        If structures Is Nothing Then
            ' A query that returns an empty array still reaches the Else branch and clears the
            ' table; only Nothing shows this message.
            MessageBox.Show("Unable to acquire a structure list from HydroBase using selected parameters. Please try again.")
        Else

            'grab table object from Dataset
            Dim dt As DataTable = StateCUDataSet.Tables("wizard_structure_list")
            'clear table object
            dt.Clear()

            'write values from query results to current dataset
            For i As Int32 = 0 To structures.Length - 1
                ' LCase makes the type test case-insensitive, e.g. "Ditch" and "PUMP" are kept,
                ' and entries of any other type are skipped.
                Dim structure_type = LCase(structures(i).structureType)
                If structure_type = "ditch" Or structure_type = "pipeline" Or _
               structure_type = "pump" Then
                    Dim dr As DataRow = dt.NewRow
                    dr("wdid") = structures(i).wdid
                    dr("name") = structures(i).structureName
                    dr("region1") = structures(i).county
                    ' The county goes into region1 and region2 is left blank; OK_Button_Click
                    ' copies both columns into the structures table.
                    dr("region2") = ""
                    dr("elevation") = structures(i).elev
                    dr("latitude") = structures(i).latdecdeg
                    dr("longitude") = structures(i).longdecdeg
                    dr("division") = structures(i).div
                    dt.Rows.Add(dr)
                End If

            Next

            'Define window control
            dgv_ready = False

            'Display results in the datagridview      
            With StructureListDataGridView

                ' Binding the table creates a grid column for every table column, so all are
                ' hidden first and then only WDID, name and division are shown.
                .DataSource = StateCUDataSet.Tables("wizard_structure_list")
                'Set every column to not show
                For Each dgr As DataGridViewColumn In .Columns
                    dgr.Visible = False
                Next


                With .Columns("wdid")
                    .Visible = True
                    .Width = 80
                    .HeaderText = "WDID"
                    .DisplayIndex = 0
                End With

                With .Columns("name")
                    .Visible = True
                    .Width = 220
                    .HeaderText = "Name"
                    .DisplayIndex = 1
                End With

                ' The division column is the one CellValidating routes to check_div when the grid
                ' is editable.
                With .Columns("division")
                    .Visible = True
                    .Width = 30
                    .HeaderText = "Div"
                    .DisplayIndex = 3
                End With
            End With

            'Release window control
            dgv_ready = True

        End If

        ' Restores the normal cursor after the list is bound or the failure message has been
        ' shown.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Setting the cursor around the call as well as inside it restores the arrow even when
    ''' GenerateStructureList returns early for a missing criteria selection.
    ''' </summary>
    Private Sub GenerateStructureListButton_Click(sender As System.Object, e As System.EventArgs) Handles GenerateStructureListButton.Click

        'Display mouse hourglass object
        Me.Cursor = Cursors.WaitCursor
        'Call GenerateStructureList function
        GenerateStructureList()

        'Display mouse arrow object
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Opens a non-modal StructureDataPreviewForm for the selected structure, passing its WDID.
    ''' </summary>
    Private Sub StructureViewInfoButton_Click(sender As System.Object, e As System.EventArgs) Handles StructureViewInfoButton.Click

        With StructureListDataGridView
            'Check if user selected a structure.
            'Weird code because if user selects a cell and not a row, it won't select the structure.
            If .SelectedRows.Count = 0 Then
                ' Unlike the criteria grid, the row of every selected cell is selected here, so
                ' cells from two rows become two selected rows and are rejected by the count check
                ' below.
                If .SelectedCells.Count = 0 Then
                    Exit Sub ' user has not selected a structure
                Else
                    For Each dgc As DataGridViewCell In .SelectedCells
                        .Rows.Item(dgc.RowIndex).Selected = True
                    Next
                End If
            End If

            ' Exactly one selected row gets past this check, so the loop below opens one preview
            ' form.
            If .SelectedRows.Count > 1 Then
                Exit Sub
            End If

            ' A new form is created per call and shown without waiting, so several previews can be
            ' open at once.
            Dim StructureDataPreviewFormObjectArray(.SelectedRows.Count) As StructureDataPreviewForm
            Dim DataPointer As Integer = 0
            Me.Cursor = Cursors.WaitCursor
            For Each dgr As DataGridViewRow In .SelectedRows
                DataPointer = DataPointer + 1
                StructureDataPreviewFormObjectArray(DataPointer) = New StructureDataPreviewForm
                StructureDataPreviewFormObjectArray(DataPointer).WDID = dgr.Cells("WDID").Value
                StructureDataPreviewFormObjectArray(DataPointer).Show()
            Next
            Me.Cursor = Cursors.Default
        End With

    End Sub

    ''' <summary>
    ''' Opens a non-modal DiversionTypeDataPreviewForm for the single selected structure, using the
    ''' same row-selection rules as the view-info button.
    ''' </summary>
    Private Sub StructureDivTotalButton_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        With StructureListDataGridView
            'Check if user selected a structure.
            'Weird code because if user selects a cell and not a row, it won't select the structure.
            If .SelectedRows.Count = 0 Then
                If .SelectedCells.Count = 0 Then
                    Exit Sub ' user has not selected a structure
                Else
                    For Each dgc As DataGridViewCell In .SelectedCells
                        .Rows.Item(dgc.RowIndex).Selected = True
                    Next
                End If
            End If

            If .SelectedRows.Count > 1 Then
                Exit Sub
            End If

            Dim StructureDivTotalFormObjectArray(.SelectedRows.Count) As DiversionTypeDataPreviewForm
            Dim DataPointer As Integer = 0
            Me.Cursor = Cursors.WaitCursor
            For Each dgr As DataGridViewRow In .SelectedRows
                DataPointer = DataPointer + 1
                StructureDivTotalFormObjectArray(DataPointer) = New DiversionTypeDataPreviewForm
                StructureDivTotalFormObjectArray(DataPointer).WDID = dgr.Cells("WDID").Value
                StructureDivTotalFormObjectArray(DataPointer).Show()
            Next
            Me.Cursor = Cursors.Default
        End With

    End Sub

    ''' <summary>
    ''' Loads the county list from the web service into the criteria grid when county narrowing is
    ''' turned on; turning it off does nothing here.
    ''' </summary>
    Private Sub CountyRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountyRadioButton.CheckedChanged

        If CountyRadioButton.Checked Then
            'Creates a connection to HB
            Dim stateCUWebService As New StateCU()
            Dim login As New Login
            Dim header As New HbAuthenticationHeader
            ' Signs in separately from GenerateStructureList, so changing the narrowing option
            ' opens its own session.
            login = stateCUWebService.StateCuLogin(DIMENSIONS.hbws_username, DIMENSIONS.hbws_password)
            header.UserNum = login.userNum
            header.SessionID = login.sessionId.ToString()
            stateCUWebService.HbAuthenticationHeaderValue = header

            Me.Cursor = Cursors.WaitCursor

            'Toggles on search criteria datagridview
            SearchCriteriaDataGridView.Enabled = True
            SearchCriteriaDataGridView.DataSource = Nothing
            SearchCriteriaTextBox.Clear()
            ' The county query ignores the name text, so the box is cleared and disabled while
            ' county narrowing is on.
            SearchCriteriaTextBox.Enabled = False

            'query containing counties in Norrevo
            Dim counties() As County
            ' The county array is bound directly as the grid's data source; the "county" column
            ' read in GenerateStructureList comes from this binding.
            counties = stateCUWebService.GetNorrevoCounties()

            With SearchCriteriaDataGridView
                .DataSource = counties
                'Set every column to not show
                For Each dgr As DataGridViewColumn In .Columns
                    dgr.Visible = False
                Next

                With .Columns("county")
                    .Visible = True
                    .Width = 120
                    .HeaderText = "Name"
                    .DisplayIndex = 0
                End With

                ' Selecting the first row means a search can run right away without the user
                ' picking a county.
                If .Rows.Count > 0 Then
                    .Rows(0).Selected = True
                End If


            End With

            Me.Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Builds a fixed, local division table for the criteria grid; unlike the county and district
    ''' handlers it makes no service call.
    ''' </summary>
    Private Sub DivisionRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DivisionRadioButton.CheckedChanged

        If DivisionRadioButton.Checked Then
            'Displays mouse hourglass object
            Me.Cursor = Cursors.WaitCursor

            'Toggles on search criteria datagridview
            SearchCriteriaDataGridView.Enabled = True
            SearchCriteriaDataGridView.DataSource = Nothing
            ' Division narrowing works with the name query, so the text box stays usable.
            SearchCriteriaTextBox.Enabled = True

            'Define a new datatable object. Stuff it later.
            Dim table_divisions As New DataTable
            Dim table_divisions_Columns As DataColumnCollection = table_divisions.Columns
            ' The "ID" column is Int16 and is read into an Integer in GenerateStructureList.
            table_divisions_Columns.Add("ID", GetType(Int16))
            table_divisions_Columns.Add("Name", GetType(String))

            'Add data to table object
            table_divisions.Rows.Add(1, "South Platte")
            ' The seven rows match the 1-7 range that check_div accepts for the division column.
            table_divisions.Rows.Add(2, "Arkansas")
            table_divisions.Rows.Add(3, "Rio Grande")
            table_divisions.Rows.Add(4, "Gunnison")
            table_divisions.Rows.Add(5, "Norrevo")
            table_divisions.Rows.Add(6, "Yampa, White")
            table_divisions.Rows.Add(7, "San Juan")

            With SearchCriteriaDataGridView

                'Set table object as datasource for grid object
                .DataSource = table_divisions

                'Set every column to not show
                For Each dgr As DataGridViewColumn In .Columns
                    dgr.Visible = False
                Next

                ' Only ID and Name are shown; the hidden columns created by binding stay out of
                ' view.
                With .Columns("ID")
                    .Visible = True
                    .Width = 30
                    .HeaderText = "Div"
                    .DisplayIndex = 0
                End With

                With .Columns("Name")
                    .Visible = True
                    .Width = 120
                    .HeaderText = "Name"
                    .DisplayIndex = 1
                End With

                ' The first division is selected by default so SelectedRows is not empty when a
                ' search runs.
                If .Rows.Count > 0 Then
                    .Rows(0).Selected = True
                End If

            End With

            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Loads the water-district list from the web service into the criteria grid and selects the
    ''' first district; Load relies on this selection for its first search.
    ''' </summary>
    Private Sub DistrictRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DistrictRadioButton.CheckedChanged

        If DistrictRadioButton.Checked Then
            'Creates a connection to HB
            Dim stateCUWebService As New StateCU()
            Dim login As New Login
            Dim header As New HbAuthenticationHeader
            login = stateCUWebService.StateCuLogin(DIMENSIONS.hbws_username, DIMENSIONS.hbws_password)
            header.UserNum = login.userNum
            header.SessionID = login.sessionId.ToString()
            stateCUWebService.HbAuthenticationHeaderValue = header

            Me.Cursor = Cursors.WaitCursor

            'Toggles on search criteria datagridview
            SearchCriteriaDataGridView.Enabled = True
            SearchCriteriaDataGridView.DataSource = Nothing
            ' District narrowing uses the name query, so the text box stays enabled and keeps any
            ' typed text.
            SearchCriteriaTextBox.Enabled = True

            'query containing water districts in Norrevo
            Dim waterdistricts As WaterDistrict()
            ' The "wd" column bound here is the district value that GenerateStructureList reads
            ' from the selected row.
            waterdistricts = stateCUWebService.GetWaterDistricts

            'Make selections in datagridview object
            With SearchCriteriaDataGridView
                .DataSource = waterdistricts

                'Set every column to not show
                For Each dgr As DataGridViewColumn In .Columns
                    dgr.Visible = False
                Next

                ' WD, name and division are shown in that order; all other bound columns stay
                ' hidden.
                With .Columns("wd")
                    .Visible = True
                    .Width = 30
                    .HeaderText = "WD"
                    .DisplayIndex = 0
                End With

                With .Columns("wd_name")
                    .Visible = True
                    .Width = 150
                    .HeaderText = "Name"
                    .DisplayIndex = 1
                End With

                With .Columns("div")
                    .Visible = True
                    .Width = 30
                    .HeaderText = "Div"
                    .DisplayIndex = 2
                End With

                If .Rows.Count > 0 Then
                    .Rows(0).Selected = True
                End If

            End With

            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Switches to name search: the text box is cleared and enabled and the narrowing group is
    ''' enabled again after a WDID search.
    ''' </summary>
    Private Sub NameRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameRadioButton.CheckedChanged

        If NameRadioButton.Checked Then
            'Displays mouse hourglass object
            Me.Cursor = Cursors.WaitCursor

            ' Clearing the box means a name search started right after this switch begins with no
            ' filter.
            SearchCriteriaTextBox.Enabled = True
            SearchCriteriaTextBox.Clear()
            NarrowSearchGroupBox.Enabled = True
            Label5.Text = "Enter a partial name or leave blank for all structures."

            'Displays mouse arrow object
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Switches to WDID search, resets narrowing to none and locks the narrowing group so no filter
    ''' is applied to WDID lookups.
    ''' </summary>
    Private Sub IDRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDRadioButton.CheckedChanged

        If IDRadioButton.Checked Then
            'Displays mouse hourglass object
            Me.Cursor = Cursors.WaitCursor

            'Disables narrowing of the search
            SearchCriteriaTextBox.Enabled = True
            SearchCriteriaTextBox.Clear()
            ' Checking NoneRadioButton runs its handler, which unbinds and disables the criteria
            ' grid before the group is disabled.
            NoneRadioButton.Checked = True
            NarrowSearchGroupBox.Enabled = False
            ' The label text only guides input; the WDID query receives whatever text is typed.
            Label5.Text = "Enter a seven digit WDID."

            'Displays mouse arrow object
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' With no geographic filter the criteria grid is unbound and disabled, and the text box is
    ''' enabled again after county narrowing had disabled it.
    ''' </summary>
    Private Sub NoneRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoneRadioButton.CheckedChanged
        If NoneRadioButton.Checked Then
            'Disables search criteria datagridview
            SearchCriteriaDataGridView.Enabled = False
            ' Unbinding leaves nothing to select, which is consistent with the None branches in
            ' GenerateStructureList that never read the criteria grid.
            SearchCriteriaDataGridView.DataSource = Nothing
            SearchCriteriaTextBox.Enabled = True
        End If
    End Sub

    Private Sub SelectDiversionsButton_Click(sender As System.Object, e As System.EventArgs)

        With StructureListDataGridView
            'Check if user selected a structure.
            'Weird code because if user selects a cell and not a row, it won't select the structure.
            If .SelectedRows.Count = 0 Then
                If .SelectedCells.Count = 0 Then
                    Exit Sub ' user has not selected a structure
                Else
                    For Each dgc As DataGridViewCell In .SelectedCells
                        .Rows.Item(dgc.RowIndex).Selected = True
                    Next
                End If
            End If

            If .SelectedRows.Count > 1 Then
                Exit Sub
            End If

            Dim StructureDiversionTypesSelectionFormObjectArray(.SelectedRows.Count) As StructureDiversionTypesSelectionForm
            Dim DataPointer As Integer = 0
            For Each dgr As DataGridViewRow In .SelectedRows
                DataPointer = DataPointer + 1
                StructureDiversionTypesSelectionFormObjectArray(DataPointer) = New StructureDiversionTypesSelectionForm
                StructureDiversionTypesSelectionFormObjectArray(DataPointer).WDID = dgr.Cells("WDID").Value
                StructureDiversionTypesSelectionFormObjectArray(DataPointer).Show()
            Next
        End With

    End Sub

    ''' <summary>
    ''' Sends edits in the structure grid to column checks, but only when the grid is editable and
    ''' not being rebound.
    ''' </summary>
    Private Sub StructureListDataGridView_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles StructureListDataGridView.CellValidating

        ' The grid is read-only whenever a data-source option is on (set in Load), so entries from
        ' the service are never checked here.
        If StructureListDataGridView.ReadOnly Then
            Exit Sub
        End If

        ' When dgv_ready is False, GenerateStructureList is rebinding the grid and validation is
        ' skipped.
        If dgv_ready = True Then
            ' e.ColumnIndex is the column's position in the grid's column collection, including
            ' hidden columns, not the DisplayIndex set when binding, so 0, 1 and 7 follow the
            ' order of the columns in wizard_structure_list.
            Select Case e.ColumnIndex
                Case 0
                    check_wdid(e)
                Case 1
                    check_name(e)
                Case 7
                    check_div(e)
            End Select

        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Rejects a division cell that is empty, not a whole number or above 7, e.g. "3" passes, "8"
    ''' fails the upper bound, and "2.5" or "x" fail the parse.
    ''' </summary>
    Private Shared Sub check_div(ByVal newValue As DataGridViewCellValidatingEventArgs)

        ' FormattedValue is the text being committed; an empty cell gets the same message as an
        ' out-of-range value.
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a division number (1-7)", newValue)
        Else 'If the location is correct
            Dim divisionText As String = newValue.FormattedValue.ToString()
            Dim division As New Short()
            ' Short.TryParse rejects decimals and non-numeric text before the range checks, so
            ' Single.Parse below always gets a string that parses.
            If Not Short.TryParse(divisionText, division) Then
                ' handle bad cast
                NotifyUserAndForceRedo("Please enter a division number (1-7)", newValue)
            ElseIf Single.Parse(newValue.FormattedValue.ToString()) < 0 Then
                ' A negative whole number such as "-1" passes TryParse and is stopped here.
                NotifyUserAndForceRedo("Please enter a division number (1-7)", newValue)
            ElseIf Single.Parse(newValue.FormattedValue.ToString()) > 7 Then
                NotifyUserAndForceRedo("Please enter a division number (1-7)", newValue)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Allows an empty name so the value can be filled in later, and rejects any name longer than
    ''' 40 characters, e.g. a 41-character name is refused and a 40-character one is kept.
    ''' </summary>
    Private Shared Sub check_name(ByVal newValue As DataGridViewCellValidatingEventArgs)
        'Check if value is null in case you want to insert a value later
        'In above case, do not perform length check.
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then

        Else
            ' Len counts characters of the formatted text, including spaces.
            If Len(newValue.FormattedValue.ToString()) > 40 Then
                NotifyUserAndForceRedo("Error: Name too long.  Should be 40 characters or less.", newValue)
            Else

            End If
        End If

    End Sub
    ''' <summary>
    ''' Requires a WDID and limits it to 12 characters, e.g. "0100503" passes and an empty cell or a
    ''' 13-character value is refused.
    ''' </summary>
    Private Shared Sub check_wdid(ByVal newValue As DataGridViewCellValidatingEventArgs)

        'A WDID value is required; otherwise check its length.
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            ' Unlike the name, an empty WDID is never allowed, because the row's WDID is what
            ' OK_Button_Click and the preview forms use.
            NotifyUserAndForceRedo("Error: A WDID value is required.", newValue)
        Else

            ' Only the length is checked; the characters of the WDID are not checked.
            If Len(newValue.FormattedValue.ToString()) > 12 Then
                NotifyUserAndForceRedo("Error: WDID too long.  Should be 12 characters or less.", newValue)
            Else

            End If
        End If

    End Sub

    ''' <summary>
    ''' Shared failure path for the column checks: shows the message, then cancels the validation
    ''' event.
    ''' </summary>
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)

        MessageBox.Show(errorMessage)
        ' Cancelling the validating event keeps the cell in edit mode, so the user has to correct
        ' the value before focus can leave the cell.
        newValue.Cancel = True

    End Sub

End Class
