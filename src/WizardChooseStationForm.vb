Option Explicit On

Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.Odbc
Imports System.Data

Partial Public Class WizardChooseStationForm

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        'turn on the Web Service references and log into the web service using the encrypted username and password
        Dim StateCUWebService As New us.co.state.zalmenex.www.StateCU
        Dim HbLogin As New us.co.state.zalmenex.www.Login
        Dim HbAuthenHead As New us.co.state.zalmenex.www.HbAuthenticationHeader
        HbLogin = StateCUWebService.StateCuLogin(hbws_username, hbws_password)
        HbAuthenHead.UserNum = HbLogin.userNum
        HbAuthenHead.SessionID = HbLogin.sessionId.ToString
        ' The header must be assigned before any other call on this proxy. Each handler here logs
        ' in on its own new proxy.
        StateCUWebService.HbAuthenticationHeaderValue = HbAuthenHead

        'make sure they have selected at least one station
        If Me.ClimateStationListDataGridView.SelectedRows.Count = 0 Then
            'no stations selected
            MsgBox("No stations selected.  Pick one or more climate stations.")
        Else
            'at least one station selected
            'make sure they haven't selected more than 5 stations
            If Me.ClimateStationListDataGridView.SelectedRows.Count > 5 Then
                'too many stations selected
                MsgBox("Too many stations selected (>5).  Pick fewer climate stations.")
            Else
                'stations selected - proceed with the wizard

                'lets put those selected stations into the climate_stations table
                Dim rowToAdd As DataRow = StateCUSourceDataSet.Tables("table_list").NewRow
                ' This registers climate_stations in table_list before any of its rows are added.
                With rowToAdd
                    .Item("name") = "climate_stations"
                    .Item("note") = "created by StateCU wizard using stations from HydroBase web service"
                End With
                StateCUSourceDataSet.Tables("table_list").Rows.Add(rowToAdd)

                Dim dataGridRow As DataGridViewRow
                Dim climateStationList() As statecui.us.co.state.zalmenex.www.ClimateStation
                Dim stationIdFromGrid As String
                Dim stationIndex As Int16 = 0
                ' After the checks above, stationIndex ends equal to the number of selected rows
                ' (1 to 5). It is reused below as the structure's station count.
                For Each dataGridRow In Me.ClimateStationListDataGridView.SelectedRows
                    stationIndex += 1
                    stationIdFromGrid = dataGridRow.Cells("stationID").Value
                    ' At least one element is expected back, and only the first is used to fill
                    ' the row.
                    climateStationList = StateCUWebService.GetStation_ID(stationIdFromGrid)

                    Dim climate_stationsRow As DataRow = StateCUSourceDataSet.Tables("climate_stations").NewRow
                    With climate_stationsRow
                        .Item("station_index") = stationIndex
                        ' Nothing is replaced by an empty string, so these text fields never hold
                        ' Nothing. The same applies to name, region1 and region2 below.
                        If climateStationList(0).stationID Is Nothing Then
                            .Item("id") = ""
                        Else
                            .Item("id") = climateStationList(0).stationID
                        End If
                        If climateStationList(0).stationName Is Nothing Then
                            .Item("name") = ""
                        Else
                            .Item("name") = climateStationList(0).stationName
                        End If
                        If climateStationList(0).county Is Nothing Then
                            .Item("region1") = ""
                        Else
                            .Item("region1") = climateStationList(0).county
                        End If
                        If climateStationList(0).HUC Is Nothing Then
                            .Item("region2") = ""
                        Else
                            .Item("region2") = climateStationList(0).HUC
                        End If
                        ' A zero here is stored as zero. Unlike the year fields below, no
                        ' substitute value is used for elevation, latitude or longitude.
                        If climateStationList(0).elev = 0 Then
                            .Item("elevation") = 0.0
                        Else
                            .Item("elevation") = climateStationList(0).elev
                        End If
                        If climateStationList(0).latdecdeg = 0 Then
                            .Item("latitude") = 0.0
                        Else
                            .Item("latitude") = climateStationList(0).latdecdeg
                        End If
                        If climateStationList(0).longdecdeg = 0 Then
                            .Item("longitude") = 0.0
                        Else
                            .Item("longitude") = climateStationList(0).longdecdeg
                        End If
                        ' A zero year is stored as -999 rather than 0. The three year fields below
                        ' follow the same rule.
                        If climateStationList(0).meanTempStart = 0 Then
                            .Item("tempstartyear") = -999
                        Else
                            .Item("tempstartyear") = climateStationList(0).meanTempStart
                        End If
                        If climateStationList(0).meanTempEnd = 0 Then
                            .Item("tempendyear") = -999
                        Else
                            .Item("tempendyear") = climateStationList(0).meanTempEnd
                        End If
                        If climateStationList(0).precipStart = 0 Then
                            .Item("precipstartyear") = -999
                        Else
                            .Item("precipstartyear") = climateStationList(0).precipStart
                        End If
                        If climateStationList(0).precipEnd = 0 Then
                            .Item("precipendyear") = -999
                        Else
                            .Item("precipendyear") = climateStationList(0).precipEnd
                        End If
                    End With
                    StateCUSourceDataSet.Tables("climate_stations").Rows.Add(climate_stationsRow)
                Next
                'copy this updated table into the target dataset and create the cli file
                CopyCLIFileFromSourceToTargetDataset()
                ' The file is written from the target dataset, so the copy above must run first or
                ' the file would miss the new rows.
                CreateCLIFileFromTargetDataset(clifile)

                'last thing is to populate the structures_to_climate_stations table in the source dataset and 
                'save to the str input file for precipitation scenarios
                Dim scenario_type_Row() As DataRow = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")
                ' This takes the first matching row, so the Select must find one. A value of 0
                ' skips the structure file, and Form_Load uses the same test to label this form
                ' Step 3 instead of Step 4.
                If scenario_type_Row(0).Item("value_int16") = ScenarioTypes.climateStation Then
                    '.str not required
                Else
                    'lets put those selected stations into the structures_to_climate_stations table
                    StateCUSourceDataSet.Tables("structures").Rows(0).Item("climate_station_count") = stationIndex
                    ' These are running totals of the weights already written, kept as Single, so
                    ' the last station's remainder absorbs the truncation.
                    Dim tempweighttotal As Single = 0.0
                    Dim precipweighttotal As Single = 0.0
                    ' This reads climate_stations rows 0 to stationIndex - 1 by position. It
                    ' relies on that table holding only the rows added by the loop above, in the
                    ' same order.
                    For climate_station_index As Int16 = 0 To stationIndex - 1
                        Dim temp_weight_new_value As Single = 0.0
                        Dim precip_weight_new_value As Single = 0.0
                        Dim climate_stationsRow As DataRow = _
                            StateCUSourceDataSet.Tables("climate_stations").Rows(climate_station_index)
                        Dim structures_to_climate_stationsRow As DataRow = _
                            StateCUSourceDataSet.Tables("structures_to_climate_stations").NewRow
                        With structures_to_climate_stationsRow
                            ' Only row 0 of structures is used, and its wdid is put on every link
                            ' row.
                            .Item("wdid") = StateCUSourceDataSet.Tables("structures").Rows(0).Item("wdid")
                            .Item("id") = climate_stationsRow.Item("id")
                            'if last station populate the weights so they sum to one
                            If climate_station_index = stationIndex - 1 Then
                                ' The last station takes whatever is left, so each weight column
                                ' sums to 1. With 3 stations that is 1.0 - 0.66 = 0.34. With a
                                ' single station the loop runs once and this gives 1.0.
                                temp_weight_new_value = 1.0 - tempweighttotal
                                precip_weight_new_value = 1.0 - precipweighttotal
                            Else
                                ' Each station except the last gets its share cut to two decimals.
                                ' With 3 stations, Int(100 / 3) = 33, so the first two get 0.33
                                ' each.
                                temp_weight_new_value = Int(100 / stationIndex) / 100
                                precip_weight_new_value = Int(100 / stationIndex) / 100
                            End If
                            tempweighttotal = tempweighttotal + temp_weight_new_value
                            precipweighttotal = precipweighttotal + precip_weight_new_value
                            .Item("temp_weight") = temp_weight_new_value
                            .Item("precip_weight") = precip_weight_new_value
                            ' Every link row gets temp_adj 0.0 and precip_adj 1.0, whichever
                            ' stations are chosen.
                            .Item("temp_adj") = 0.0
                            .Item("precip_adj") = 1.0
                        End With
                        'add the row to the source dataset
                        StateCUSourceDataSet.Tables("structures_to_climate_stations").Rows.Add(structures_to_climate_stationsRow)
                    Next
                    'copy this updated table into the target dataset and create the str file
                    CopySTRFileFromSourceToTargetDataset()
                    ' As with the climate file, the copy must run before the file is written from
                    ' the target dataset.
                    CreateSTRFileFromTargetDataset(strFile)
                End If

                'and we are done...hide this form and open the next step form
                WizardChooseTimePeriodForm.Show()
                ' The next form is shown before this one closes. DialogResult is set to OK only
                ' here, so closing does not end the wizard, while a refused step still does.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' This is set before Close so that FormClosed sees Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel and closing with the window's X both leave DialogResult other than OK, so both end
    ''' the wizard through WizardExitEarly.
    ''' </summary>
    Private Sub WizardChooseStationForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'handle the situation where the user has closed the form using the x out (you didn't create a file to process here)
        If Me.DialogResult = System.Windows.Forms.DialogResult.OK Then

            'nothing to do really here - this is a critical step before they can run StateCU

        Else
            WizardExitEarly()
        End If
    End Sub

    ''' <summary>
    ''' Sets the step label and tooltips, preselects Name and Division, then loads the first station
    ''' list.
    ''' </summary>
    Private Sub WizardChooseStationForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'change the cursor to wait
        Me.Cursor = Cursors.WaitCursor

        'setup the default view of the form using the widescreen monitor resolution
        'geographic search
        With SearchCriteriaDataGridView
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
        End With

        'climate station list
        With ClimateStationListDataGridView
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
        End With

        'help text
        ToolTip1.SetToolTip(Me.NameRadioButton, "Select this to narrow the climate station list using the partial station name string below. Restricted to the geographic area selected below.")
        ToolTip1.SetToolTip(Me.IDRadioButton, "Select this to narrow the climate station list using the partial station ID string below.  Note this is a statewide search only.")
        ToolTip1.SetToolTip(Me.SearchCriteriaTextBox, "Enter a partial structure name or partial ID. If left blank it will get all the climate stations.")
        ToolTip1.SetToolTip(Me.GenerateStationListButton, "Press this button to generate the climate station list on the right using the search criteria specified on the left.")
        ToolTip1.SetToolTip(Me.CountyRadioButton, "Limit the climate station list to the county(s) selected below.")
        ToolTip1.SetToolTip(Me.DivisionRadioButton, "Limit the climate station list to the division(s) selected below.")
        ToolTip1.SetToolTip(Me.DistrictRadioButton, "Limit the climate station list to the district(s) selected below.")
        ToolTip1.SetToolTip(Me.NoneRadioButton, "Do not limit the climate station list to any geographic area. Results are statewide.")
        ToolTip1.SetToolTip(Me.SearchCriteriaDataGridView, "Select one or more.")
        ToolTip1.SetToolTip(Me.ClimateStationListDataGridView, "Select one or more climate stations from the list. Press the green arrow to refresh the list. Additional climate station information can be seen using the button below the list.")
        ToolTip1.SetToolTip(Me.StationViewInfoButton, "View additional climate station information, including monthly temperature and precipitation data.")
        ToolTip1.SetToolTip(Me.OK_Button, "Save the selected climate stations and proceed to the Wizard time period selection form.")
        ToolTip1.SetToolTip(Me.Cancel_Button, "Exit the StateCU Wizard. All changes will be lost.")

        'if scenario type = precip then Step 3 only else Step 4
        Dim scenario_type_Row() As DataRow = StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")
        If scenario_type_Row(0).Item("value_int16") = ScenarioTypes.climateStation Then
            Me.Label1.Text = "Step 3. Select climate station(s)"
        Else
            Me.Label1.Text = "Step 4. Select climate station(s)"
        End If

        'initialize the search criteria wtih the radio button settings
        Me.NameRadioButton.Checked = True
        ' Order matters here. Checking Name fires its handler, which checks None. Checking
        ' Division afterwards replaces None, fills the division grid and selects its first row.
        ' The first list is therefore a blank-name search of the first division row.
        Me.DivisionRadioButton.Checked = True

        'generate the initial station list
        Me.SearchCriteriaTextBox.Text = ""
        ' The text is blank, so with Name and Division checked this goes to GetStationList_Div
        ' with the first division row's ID.
        GenerateStationList()

        'change the cursor back to default
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Fills the station grid from the search mode (Name or ID), the search text and the area
    ''' chosen in the narrowing group. Early exits leave the grid empty and skip the cursor reset at
    ''' the end; both callers reset the cursor themselves.
    ''' </summary>
    Private Sub GenerateStationList()

        Dim StateCUWebService As New us.co.state.zalmenex.www.StateCU
        Dim HbLogin As New us.co.state.zalmenex.www.Login
        Dim HbAuthenHead As New us.co.state.zalmenex.www.HbAuthenticationHeader
        HbLogin = StateCUWebService.StateCuLogin(hbws_username, hbws_password)
        HbAuthenHead.UserNum = HbLogin.userNum
        HbAuthenHead.SessionID = HbLogin.sessionId.ToString
        StateCUWebService.HbAuthenticationHeaderValue = HbAuthenHead
        Dim climateStationList() As statecui.us.co.state.zalmenex.www.ClimateStation
        Dim climateStationDT As New DataTable

        'change the cursor to wait
        Me.Cursor = Cursors.WaitCursor

        'setup the grids based on user input
        Me.ClimateStationListDataGridView.DataSource = Nothing
        If Me.NameRadioButton.Checked Then
            'go find climate stations using the name and partial name submitted by user
            Dim searchString As String = Me.SearchCriteriaTextBox.Text
            ' "*" is treated like an empty string, meaning no name filter.
            If searchString = "" Or searchString = "*" Then
                'no name given - get all the climate stations in the selected geographic area
                If Me.CountyRadioButton.Checked Then
                    Dim county As String
                    With Me.SearchCriteriaDataGridView
                        ' When only a cell is selected, its row is selected so SelectedRows(0)
                        ' below has a row. With nothing selected, the search is dropped.
                        If .SelectedRows.Count = 0 Then
                            If .SelectedCells.Count = 0 Then
                                'sorry they changed their mind again
                                Exit Sub
                            Else
                                .Rows(.SelectedCells(0).RowIndex).Selected = True
                            End If
                        End If
                    End With
                    ' These cell names must match the bound rows: county rows expose "county", the
                    ' division table "ID" and district rows "wd".
                    county = Me.SearchCriteriaDataGridView.SelectedRows(0).Cells("county").Value
                    climateStationList = StateCUWebService.GetStationList_County(county)
                ElseIf Me.DivisionRadioButton.Checked Then
                    Dim div As Integer
                    With Me.SearchCriteriaDataGridView
                        If .SelectedRows.Count = 0 Then
                            If .SelectedCells.Count = 0 Then
                                'sorry they changed their mind again
                                Exit Sub
                            Else
                                .Rows(.SelectedCells(0).RowIndex).Selected = True
                            End If
                        End If
                    End With
                    div = Me.SearchCriteriaDataGridView.SelectedRows(0).Cells("ID").Value
                    climateStationList = StateCUWebService.GetStationList_Div(div)
                ElseIf Me.DistrictRadioButton.Checked Then
                    Dim wd As Integer
                    With Me.SearchCriteriaDataGridView
                        If .SelectedRows.Count = 0 Then
                            If .SelectedCells.Count = 0 Then
                                'sorry they changed their mind again
                                Exit Sub
                            Else
                                .Rows(.SelectedCells(0).RowIndex).Selected = True
                            End If
                        End If
                    End With
                    wd = Me.SearchCriteriaDataGridView.SelectedRows(0).Cells("wd").Value
                    climateStationList = StateCUWebService.GetStationList_WD(wd)
                ElseIf Me.NoneRadioButton.Checked Then
                    ' Both area numbers are passed as 0 when no area limits the search. The last
                    ' argument is the same 3 on every call here.
                    climateStationList = StateCUWebService.GetStationList_StationName(0, 0, "", 3)
                Else
                    climateStationList = Nothing
                End If
            Else
                'partial name given - search within the selected geographic area
                If Me.CountyRadioButton.Checked Then
                    Dim county As String
                    With Me.SearchCriteriaDataGridView
                        If .SelectedRows.Count = 0 Then
                            If .SelectedCells.Count = 0 Then
                                'sorry they changed their mind again
                                Exit Sub
                            Else
                                .Rows(.SelectedCells(0).RowIndex).Selected = True
                            End If
                        End If
                    End With
                    county = Me.SearchCriteriaDataGridView.SelectedRows(0).Cells("county").Value
                    climateStationList = StateCUWebService.GetStationList_County(county)
                ElseIf Me.DivisionRadioButton.Checked Then
                    Dim div As Integer
                    With Me.SearchCriteriaDataGridView
                        If .SelectedRows.Count = 0 Then
                            If .SelectedCells.Count = 0 Then
                                'sorry they changed their mind again
                                Exit Sub
                            Else
                                .Rows(.SelectedCells(0).RowIndex).Selected = True
                            End If
                        End If
                    End With
                    div = Me.SearchCriteriaDataGridView.SelectedRows(0).Cells("ID").Value
                    climateStationList = StateCUWebService.GetStationList_StationName(div, 0, Me.SearchCriteriaTextBox.Text, 3)
                ElseIf Me.DistrictRadioButton.Checked Then
                    Dim wd As Integer
                    With Me.SearchCriteriaDataGridView
                        If .SelectedRows.Count = 0 Then
                            If .SelectedCells.Count = 0 Then
                                'sorry they changed their mind again
                                Exit Sub
                            Else
                                .Rows(.SelectedCells(0).RowIndex).Selected = True
                            End If
                        End If
                    End With
                    wd = Me.SearchCriteriaDataGridView.SelectedRows(0).Cells("wd").Value
                    climateStationList = StateCUWebService.GetStationList_StationName(0, wd, Me.SearchCriteriaTextBox.Text, 3)
                ElseIf Me.NoneRadioButton.Checked Then
                    climateStationList = StateCUWebService.GetStationList_StationName(0, 0, Me.SearchCriteriaTextBox.Text, 3)
                Else
                    climateStationList = Nothing
                End If
            End If
        ElseIf Me.IDRadioButton.Checked Then
            'go find climate stations using the ID submitted by user
            Dim searchString As String = Me.SearchCriteriaTextBox.Text
            ' ID search ignores the narrowing area, since IDRadioButton disables that group.
            If searchString = "" Or searchString = "*" Then
                'if nothing or *
                climateStationList = StateCUWebService.GetStationList_StationName(0, 0, "", 3)
            Else
                'go find climate stations using a partial ID submitted by user
                climateStationList = StateCUWebService.GetStationList_LikeID(Me.SearchCriteriaTextBox.Text)
            End If
        Else
            climateStationList = Nothing
        End If

        'now load up the grid with the climate station list
        With Me.ClimateStationListDataGridView
            'bind the data to the datagridview
            If climateStationList Is Nothing Then
                Exit Sub
            Else
                ' Binding an array makes the grid create one column per public property. All
                ' columns are hidden and only those below are shown, so each name used below must
                ' exist on ClimateStation.
                .DataSource = climateStationList

                'mark all columns invisible
                Dim column As DataGridViewColumn
                For Each column In .Columns
                    column.Visible = False
                Next

                'make specific columns visible and label accordingly
                With .Columns.Item("stationID")
                    .Visible = True
                    .Width = 40
                    .HeaderText = "ID"
                    .DisplayIndex = 0
                End With
                With .Columns.Item("stationName")
                    .Visible = True
                    .Width = 170
                    .HeaderText = "Name"
                    .DisplayIndex = 1
                End With
                With .Columns.Item("div")
                    .Visible = True
                    .Width = 40
                    .HeaderText = "Div"
                    .DisplayIndex = 2
                End With
                With .Columns.Item("wd")
                    .Visible = True
                    .Width = 40
                    .HeaderText = "Dist"
                    .DisplayIndex = 3
                End With
                With .Columns.Item("precipStart")
                    .Visible = True
                    .Width = 60
                    ' CR LF splits the header into three lines, and the grid's header height is
                    ' set to autosize so all three show.
                    .HeaderText = "Prec." & Chr(13) & Chr(10) & "Start" & Chr(13) & Chr(10) & "Year"
                    .DisplayIndex = 4
                End With
                With .Columns.Item("precipEnd")
                    .Visible = True
                    .Width = 60
                    .HeaderText = "Prec." & Chr(13) & Chr(10) & "End" & Chr(13) & Chr(10) & "Year"
                    .DisplayIndex = 5
                End With
                With .Columns.Item("precipCount")
                    .Visible = True
                    .Width = 60
                    .HeaderText = "Prec." & Chr(13) & Chr(10) & "Meas." & Chr(13) & Chr(10) & "Count"
                    .DisplayIndex = 6
                End With
                With .Columns.Item("meanTempStart")
                    .Visible = True
                    .Width = 60
                    .HeaderText = "Temp." & Chr(13) & Chr(10) & "Start" & Chr(13) & Chr(10) & "Year"
                    .DisplayIndex = 7
                End With
                With .Columns.Item("meanTempEnd")
                    .Visible = True
                    .Width = 60
                    .HeaderText = "Temp." & Chr(13) & Chr(10) & "End" & Chr(13) & Chr(10) & "Year"
                    .DisplayIndex = 8
                End With
                With .Columns.Item("meanTempCount")
                    .Visible = True
                    .Width = 60
                    .HeaderText = "Temp." & Chr(13) & Chr(10) & "Meas." & Chr(13) & Chr(10) & "Count"
                    .DisplayIndex = 9
                End With
            End If
        End With

        'change the cursor back to default
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub GenerateStationListButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateStationListButton.Click
        'change the cursor to wait
        Me.Cursor = Cursors.WaitCursor
        'generate the station list based on the user's input
        GenerateStationList()
        'change the cursor back to default
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens preview forms for up to five selected stations. More than five is ignored without a
    ''' message.
    ''' </summary>
    Private Sub StationViewInfoButton_Click(sender As Object, e As EventArgs) Handles StationViewInfoButton.Click
        'if no rows are selected then select all the cells that are selected
        With ClimateStationListDataGridView
            If .SelectedRows.Count = 0 Then
                If .SelectedCells.Count = 0 Then
                    Exit Sub
                Else
                    ' Each selected cell selects its whole row, so a cell selection counts as the
                    ' rows it touches.
                    For Each dataGridCell As DataGridViewCell In .SelectedCells
                        .Rows(dataGridCell.RowIndex).Selected = True
                    Next
                End If
            End If
            'are we dealing with more than five rows here?  If so get out sucker...
            If .SelectedRows.Count > 5 Then
                Exit Sub
            Else
                'otherwise start displaying some form with station info
                Dim climatestations(.SelectedRows.Count) As ClimateStationDataPreviewForm
                Dim climatestationsindex As Integer = 0
                Dim dataGridRow As DataGridViewRow
                'change the cursor to wait
                Me.Cursor = Cursors.WaitCursor
                For Each dataGridRow In .SelectedRows
                    climatestationsindex = climatestationsindex + 1
                    climatestations(climatestationsindex) = New ClimateStationDataPreviewForm
                    climatestations(climatestationsindex).stationID = dataGridRow.Cells("stationID").Value
                    climatestations(climatestationsindex).Show()
                Next
                'change the cursor back to default
                Me.Cursor = Cursors.Default
            End If
        End With
    End Sub
    Private Sub StationViewPrecipButton_Click(sender As Object, e As EventArgs) Handles StationViewPrecipButton.Click
        'if no rows are selected then select all the cells that are selected
        With ClimateStationListDataGridView
            If .SelectedRows.Count = 0 Then
                If .SelectedCells.Count = 0 Then
                    Exit Sub
                Else
                    For Each dataGridCell As DataGridViewCell In .SelectedCells
                        .Rows(dataGridCell.RowIndex).Selected = True
                    Next
                End If
            End If
            'are we dealing with more than five rows here?  If so get out sucker...
            If .SelectedRows.Count > 5 Then
                Exit Sub
            Else
                'otherwise start displaying some form with station info
                Dim climatestations(.SelectedRows.Count) As PrecipitationDataPreviewForm
                Dim climatestationsindex As Integer = 0
                Dim dataGridRow As DataGridViewRow
                'change the cursor to wait
                Me.Cursor = Cursors.WaitCursor
                For Each dataGridRow In .SelectedRows
                    climatestationsindex = climatestationsindex + 1
                    climatestations(climatestationsindex) = New PrecipitationDataPreviewForm
                    ' precipId is a hidden column of the bound data, and hidden cells still hold
                    ' their values.
                    climatestations(climatestationsindex).precipId = dataGridRow.Cells("precipId").Value
                    climatestations(climatestationsindex).stationID = dataGridRow.Cells("stationID").Value
                    climatestations(climatestationsindex).Show()
                Next
                'change the cursor back to default
                Me.Cursor = Cursors.Default
            End If
        End With
    End Sub
    Private Sub StationViewTempButton_Click(sender As Object, e As EventArgs) Handles StationViewTempButton.Click
        'if no rows are selected then select all the cells that are selected
        With ClimateStationListDataGridView
            If .SelectedRows.Count = 0 Then
                If .SelectedCells.Count = 0 Then
                    Exit Sub
                Else
                    For Each dataGridCell As DataGridViewCell In .SelectedCells
                        .Rows(dataGridCell.RowIndex).Selected = True
                    Next
                End If
            End If
            'are we dealing with more than five rows here?  If so get out sucker...
            If .SelectedRows.Count > 5 Then
                Exit Sub
            Else
                'otherwise start displaying some form with station info
                Dim climatestations(.SelectedRows.Count) As TemperatureDataPreviewForm
                Dim climatestationsindex As Integer = 0
                Dim dataGridRow As DataGridViewRow
                'change the cursor to wait
                Me.Cursor = Cursors.WaitCursor
                For Each dataGridRow In .SelectedRows
                    climatestationsindex = climatestationsindex + 1
                    climatestations(climatestationsindex) = New TemperatureDataPreviewForm
                    ' meanTempId is hidden too but is still read from the bound row.
                    climatestations(climatestationsindex).meanTempId = dataGridRow.Cells("meanTempId").Value
                    climatestations(climatestationsindex).stationID = dataGridRow.Cells("stationID").Value
                    climatestations(climatestationsindex).Show()
                Next
                'change the cursor back to default
                Me.Cursor = Cursors.Default
            End If
        End With

    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when a button is unchecked, so each of these handlers only acts
    ''' for the button now checked.
    ''' </summary>
    Private Sub CountyRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountyRadioButton.CheckedChanged
        'all this code does is allow you to select a specific county and use this as your location for data population
        If Me.CountyRadioButton.Checked Then

            'turn on the Web Service references and log into the web service using the encrypted username and password
            Dim StateCUWebService As New us.co.state.zalmenex.www.StateCU
            Dim HbLogin As New us.co.state.zalmenex.www.Login
            Dim HbAuthenHead As New us.co.state.zalmenex.www.HbAuthenticationHeader
            HbLogin = StateCUWebService.StateCuLogin(hbws_username, hbws_password)
            HbAuthenHead.UserNum = HbLogin.userNum
            HbAuthenHead.SessionID = HbLogin.sessionId.ToString
            StateCUWebService.HbAuthenticationHeaderValue = HbAuthenHead
            Dim norrevo_counties() As statecui.us.co.state.zalmenex.www.County

            'change the cursor to wait
            Me.Cursor = Cursors.WaitCursor

            'setup the grids based on user input
            Me.SearchCriteriaDataGridView.Enabled = True
            Me.SearchCriteriaDataGridView.DataSource = Nothing
            Me.SearchCriteriaTextBox.Clear()
            ' County searches use no name text, so the box is cleared and disabled.
            Me.SearchCriteriaTextBox.Enabled = False
            Me.NarrowSearchGroupBox.Enabled = True

            norrevo_counties = StateCUWebService.GetNorrevoCounties
            With Me.SearchCriteriaDataGridView
                'bind the data to the datagridview
                .DataSource = norrevo_counties

                'mark all columns invisible
                Dim column As DataGridViewColumn
                For Each column In .Columns
                    column.Visible = False
                Next

                'make specific columns visible and label accordingly
                With .Columns.Item("county")
                    .Visible = True
                    .Width = 120
                    .HeaderText = "Name"
                    .DisplayIndex = 0
                End With

                'highlight the first row
                If .Rows.Count > 0 Then
                    ' The first row is selected so a search run without touching the grid still
                    ' has an area.
                    .Rows(0).Selected = True
                End If

            End With

            'change the cursor back to default
            Me.Cursor = Cursors.Default
        Else
            'do nothing
        End If
    End Sub

    Private Sub DivisionRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DivisionRadioButton.CheckedChanged
        If Me.DivisionRadioButton.Checked Then

            'change the cursor to wait
            Me.Cursor = Cursors.WaitCursor

            'setup the grids based on user input
            Me.SearchCriteriaDataGridView.Enabled = True
            Me.SearchCriteriaDataGridView.DataSource = Nothing
            Me.SearchCriteriaTextBox.Clear()
            Me.SearchCriteriaTextBox.Enabled = True

            'make up the table of divisions...return something ID, name - this will populate the datagrid
            Dim dataTable As DataTable = New DataTable()
            Dim columns As DataColumnCollection
            columns = dataTable.Columns
            columns.Add("ID", GetType(Short))
            columns.Add("Name", GetType(String))
            columns = Nothing
            dataTable.Rows.Add(New Object() {1, "South Platte"})
            dataTable.Rows.Add(New Object() {2, "Arkansas"})
            dataTable.Rows.Add(New Object() {3, "Rio Grande"})
            dataTable.Rows.Add(New Object() {4, "Gunnison"})
            dataTable.Rows.Add(New Object() {5, "Norrevo"})
            dataTable.Rows.Add(New Object() {6, "Yampa, White"})
            dataTable.Rows.Add(New Object() {7, "San Juan"})


            With Me.SearchCriteriaDataGridView
                'bind the data to the datagridview
                .DataSource = dataTable

                'mark all columns invisible
                Dim column As DataGridViewColumn
                For Each column In .Columns
                    column.Visible = False
                Next

                'make specific columns visible and label accordingly
                With .Columns.Item("ID")
                    .Visible = True
                    .Width = 30
                    .HeaderText = "Div"
                    .DisplayIndex = 0
                End With
                With .Columns.Item("Name")
                    .Visible = True
                    .Width = 120
                    .HeaderText = "Name"
                    .DisplayIndex = 1
                End With

                'highlight the first row
                If .Rows.Count > 0 Then
                    .Rows(0).Selected = True
                End If

            End With

            'change the cursor back to default
            Me.Cursor = Cursors.Default
        Else
            'do nothing
        End If
    End Sub

    Private Sub DistrictRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DistrictRadioButton.CheckedChanged
        If Me.DistrictRadioButton.Checked Then

            'turn on the Web Service references and log into the web service using the encrypted username and password
            Dim StateCUWebService As New us.co.state.zalmenex.www.StateCU
            Dim HbLogin As New us.co.state.zalmenex.www.Login
            Dim HbAuthenHead As New us.co.state.zalmenex.www.HbAuthenticationHeader
            HbLogin = StateCUWebService.StateCuLogin(hbws_username, hbws_password)
            HbAuthenHead.UserNum = HbLogin.userNum
            HbAuthenHead.SessionID = HbLogin.sessionId.ToString
            StateCUWebService.HbAuthenticationHeaderValue = HbAuthenHead
            Dim water_districts() As statecui.us.co.state.zalmenex.www.WaterDistrict

            'change the cursor to wait
            Me.Cursor = Cursors.WaitCursor

            'setup the grids based on user input
            Me.SearchCriteriaTextBox.Clear()
            Me.SearchCriteriaTextBox.Enabled = True
            Me.SearchCriteriaDataGridView.Enabled = True
            Me.SearchCriteriaDataGridView.DataSource = Nothing

            ' The "wd" values of this list are what GenerateStationList reads for district
            ' searches.
            water_districts = StateCUWebService.GetWaterDistricts
            With Me.SearchCriteriaDataGridView
                'bind the data to the datagridview
                .DataSource = water_districts

                'mark all columns invisible
                Dim column As DataGridViewColumn
                For Each column In .Columns
                    column.Visible = False
                Next

                'make specific columns visible and label accordingly
                With .Columns.Item("wd")
                    .Visible = True
                    .Width = 30
                    .HeaderText = "WD"
                    .DisplayIndex = 0
                End With
                With .Columns.Item("wd_name")
                    .Visible = True
                    .Width = 150
                    .HeaderText = "Name"
                    .DisplayIndex = 1
                End With
                With .Columns.Item("div")
                    .Visible = True
                    .Width = 30
                    .HeaderText = "Div"
                    .DisplayIndex = 2
                End With

                'highlight the first row
                If .Rows.Count > 0 Then
                    .Rows(0).Selected = True
                End If

            End With

            'change the cursor back to default
            Me.Cursor = Cursors.Default
        Else
            'do nothing
        End If
    End Sub

    Private Sub NameRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameRadioButton.CheckedChanged
        If Me.NameRadioButton.Checked Then
            'change the cursor to wait
            Me.Cursor = Cursors.WaitCursor
            'setup the grids based on user input
            Me.SearchCriteriaTextBox.Enabled = True
            Me.SearchCriteriaTextBox.Clear()
            ' This re-enables the area group that ID search disables. Checking None next then
            ' unbinds the criteria grid through its handler.
            Me.NarrowSearchGroupBox.Enabled = True
            'by default make the user choose none so a narrower search is not selected
            Me.NoneRadioButton.Checked = True
            'change the cursor back to default
            Me.Cursor = Cursors.Default
        Else
            'do nothing
        End If
    End Sub

    Private Sub IDRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IDRadioButton.CheckedChanged
        If Me.IDRadioButton.Checked Then
            'change the cursor to wait
            Me.Cursor = Cursors.WaitCursor
            'setup the grids based on user input
            Me.SearchCriteriaTextBox.Enabled = True
            Me.SearchCriteriaTextBox.Clear()
            'by default make the user choose none so a narrower search is not selected
            Me.NoneRadioButton.Checked = True
            ' None is checked before the group is disabled, so its handler has already unbound the
            ' criteria grid and no earlier area choice carries over.
            Me.NarrowSearchGroupBox.Enabled = False
            'change the cursor back to default
            Me.Cursor = Cursors.Default
        Else
            'do nothing
        End If
    End Sub


    Private Sub NoneRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoneRadioButton.CheckedChanged
        If Me.NoneRadioButton.Checked Then
            'disable the search criteria datagrid
            Me.SearchCriteriaDataGridView.Enabled = False
            ' The grid is unbound so no stale area rows remain. GenerateStationList does not read
            ' the grid while None is checked.
            Me.SearchCriteriaDataGridView.DataSource = Nothing
            Me.SearchCriteriaTextBox.Enabled = True
        Else
            'do nothing
        End If
    End Sub

End Class
