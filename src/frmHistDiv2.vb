' Shows one structure's historical monthly diversion or pumping volumes in an editable
' year-by-month grid and writes edits back to the source file. On load, presw picks the pumping
' file (2) or the diversion file (any other value), and the whole file is read into
' StateCUSourceDataSet. The structure's records are then pivoted into the local table dt, with one
' row per year, twelve month columns and a computed total. Edits, pastes, scaling and shifts all
' go through dgv_monthly_values, and dgv_ready gates the change and validation handlers so bulk or
' programmatic changes skip per-cell checks. dirty_flag records unsaved edits for the closing
' prompt. Before graphing or saving, check_the_grid_values colors invalid cells and focuses the
' first one, and save replaces the structure's rows in the dataset from dt and rewrites the file.
Option Explicit On

Friend Class frmHistDiv2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index into StrID used to build every wdid filter for loading and saving; it is set once in
    ''' Load, from selid2 when iclim is 0 and from selid otherwise.
    ''' </summary>
    Dim CurrentStructureIndex As Integer
    ''' <summary>
    ''' Pivoted copy of the structure's records: column 0 is the year, columns 1 to 12 are the
    ''' months and column 13 is the total. It is bound as the grid's data source and read back by
    ''' save.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' False while the grid is being filled or bulk-edited, so CellChanged and the CellValidating
    ''' handler ignore those changes; each path that clears it sets it back to True when done.
    ''' </summary>
    Dim dgv_ready As Boolean
    ''' <summary>
    ''' Set once values change through an edit, paste, scale or shift, and cleared after a save;
    ''' FormClosing asks whether to save only while it is set.
    ''' </summary>
    Dim dirty_flag As Boolean

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        PublicFunctions.copyToClipboard(dgv_monthly_values)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem1.Click, PasteToolStripMenuItem.Click
        Dim no_pasted_cells As Integer
        ' Turned off so the change and validation handlers do not react to each pasted cell one by
        ' one; totals are recomputed once below instead.
        dgv_ready = False
        ' Pasted values are bounded by 0 and 100,000, the range check_value accepts; the result
        ' counts the pasted cells, so zero leaves dirty_flag and the totals untouched.
        no_pasted_cells = PublicFunctions.pasteFromClipboardCSVConstrained(dgv_monthly_values, 0, 100000)
        If no_pasted_cells > 0 Then
            dirty_flag = True
            update_totals()
        End If
        dgv_ready = True
    End Sub

    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        Dim no_scaled_cells, selcount As Integer
        dgv_ready = False
        selcount = dgv_monthly_values.SelectedCells.Count
        ' Same pattern as paste, with the scaling limits passed in; the totals and dirty_flag
        ' change only when at least one cell was scaled.
        no_scaled_cells = PublicFunctions.ScaleDataGridViewSelectionConstrained(dgv_monthly_values, 0, 100000, 0, 100)
        If no_scaled_cells > 0 Then
            dirty_flag = True
            update_totals()
        End If
        dgv_ready = True
    End Sub

    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        Dim no_shifted_cells, selcount As Integer
        dgv_ready = False
        selcount = dgv_monthly_values.SelectedCells.Count
        ' Same pattern as scaling, with its own value and shift limits; the totals are refreshed
        ' only when at least one cell was shifted.
        no_shifted_cells = PublicFunctions.ShiftDataGridViewSelectionConstrained(dgv_monthly_values, 0, 100000, -100000, 100000)
        If no_shifted_cells > 0 Then
            dirty_flag = True
            update_totals()
        End If
        dgv_ready = True
    End Sub

    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
        dgv_monthly_values.SelectAll()
    End Sub

    Private Sub frmHistDiv2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim j As Short

        ' The wait cursor and loading form stay up until the grid is built; when Load exits early
        ' through Close, FormClosing closes the loading form instead.
        Cursor = Cursors.WaitCursor
        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()

        ' Cleared before any data is bound, so filling the grid is never taken for a user edit.
        dgv_ready = False
        dirty_flag = False

        'set up label information
        Select Case presw
            Case 1
                Label1.Text = "Historical Surface Water Diversions for Structure: " & Str_IDName(selid)
                Label2.Text = "Values are historical monthly diversions in AF.  -999 represents missing data."
                Text = "StateCU - View/Edit Historical Diversion Data"
            Case 2
                Label1.Text = "Historical Pumping Volumes for Structure: " & Str_IDName(selid)
                Label2.Text = "Values are historical monthly pumping volumes in AF.  -999 represents missing data."
                Text = "StateCU - View/Edit Historical Pumping Data"
        End Select

        'Assign local variable to identify current structure number
        If iclim = 0 Then
            CurrentStructureIndex = selid2
        Else
            CurrentStructureIndex = selid
        End If

        'assign variables by reading directly from the source DDH/PVH file

        dt = New DataTable

        Dim data_for_selected_struc_table As DataTable
        Dim minyr_of_source_file As Short
        Dim maxyr_of_source_file As Short

        'following code assigns data_for_selected_struc_table based on presw (1=SW,2=GW)
        '   first loads data from file into the StateCUSourceDataSet tables

        Select Case presw
            Case 2
                ' An empty name means no pumping file was given. dirty_flag is cleared before each
                ' Close on this path so FormClosing closes without a save prompt.
                If pvhfile = "" Then
                    MsgBox("Error: Historical pumping file (*.PVH) not defined in response file (*.RCU).  Add an existing PVH file name to the response file.")
                    dirty_flag = False
                    Close()
                    Exit Sub
                Else
                    ' Completes the path in place before it is tested and loaded; save and save_as
                    ' later use the same variable.
                    CompleteStateCUFileName(pvhfile)
                    If My.Computer.FileSystem.FileExists(pvhfile) Then
                        ' A False result closes the form before anything is bound to the grid.
                        If LoadPVHFileIntoSourceDataset(pvhfile) = True Then
                            'File read successfully OK do nothing
                        Else
                            MsgBox("Error: Failed reading the historical pumping file (" & pvhfile & ").  Please check the file.")
                            dirty_flag = False
                            Close()
                            Exit Sub
                        End If
                    Else
                        MsgBox("Error: Failed reading the historical pumping file (" & pvhfile & ").  File does not exist.")
                        dirty_flag = False
                        Close()
                        Exit Sub
                    End If
                    data_for_selected_struc_table = StateCUSourceDataSet.Tables("structures_pumping")
                End If
            Case Else
                If ddhfile = "" Then
                    MsgBox("Error: Historical diversion file (*.DDH) not defined in response file (*.RCU).  Add an existing DDH file name to the response file.")
                    dirty_flag = False
                    Close()
                    Exit Sub
                Else
                    CompleteStateCUFileName(ddhfile)
                    If My.Computer.FileSystem.FileExists(ddhfile) Then
                        ' Mirrors the pumping branch, using the diversion file, its year range and
                        ' its own table.
                        If LoadDDHFileIntoSourceDataset(ddhfile) = True Then
                            'File read successfully OK do nothing
                        Else
                            MsgBox("Error: Failed reading the historical diversion file (" & ddhfile & ").  Please check the file.")
                            dirty_flag = False
                            Close()
                            Exit Sub
                        End If
                    Else
                        MsgBox("Error: Failed reading the historical diversion file (" & ddhfile & ").  File does not exist.")
                        dirty_flag = False
                        Close()
                        Exit Sub
                    End If
                    data_for_selected_struc_table = StateCUSourceDataSet.Tables("structures_diversions")
                End If
        End Select

        'data_for_selected_struc_table should now contain all records from the pvh/ddh file for all structures

        minyr_of_source_file = 0
        maxyr_of_source_file = 0
        ' The year span of the whole file decides how many grid rows there are and how many
        ' records each structure must have.
        Select Case presw
            Case 2
                minyr_of_source_file = pvhminyr
                maxyr_of_source_file = pvhmaxyr
            Case Else
                minyr_of_source_file = ddhminyr
                maxyr_of_source_file = ddhmaxyr
        End Select
        Dim wdidselection As String
        ' Filter expression for DataTable.Select; the id is trimmed and quoted, so it is compared
        ' with the wdid column as text.
        wdidselection = "wdid = '" & Trim(StrID(CurrentStructureIndex)) & "'"
        Dim resultset() As DataRow
        resultset = data_for_selected_struc_table.Select(wdidselection)
        Dim resultset_length As Integer
        resultset_length = resultset.Length
        If resultset_length = 0 Then 'no data available for selected structure in source file
            Select Case presw
                Case 2
                    MsgBox("Error: Can not display data. This structure does not have any data in the historical pumping file (" & pvhfile & ").")
                Case Else
                    MsgBox("Error: Can not display data. This structure does not have any data in the historical diversion file (" & ddhfile & ").")
            End Select
            dirty_flag = False
            Close()
        ElseIf resultset_length <> (maxyr_of_source_file - minyr_of_source_file + 1) * 12 Then
            Select Case presw
                Case 2
                    MsgBox("Error: Can not display data. This structure has the wrong number of records in the historical pumping file (" & pvhfile & ").")
                Case Else
                    MsgBox("Error: Can not display data. This structure has the wrong number of records in the diversion pumping file (" & ddhfile & ").")
            End Select
            dirty_flag = False
            Close()
        Else
            'do the trick here to populate the grid
            With dt.Columns
                ' Column order matters: year is at index 0, month1 to month12 at 1 to 12 and total
                ' at 13. update_totals, save and the handlers address the month columns by index 1
                ' to Count - 2.
                .Add("year", GetType(Short))
                Dim monthnum As Short
                For monthnum = 1 To 12
                    .Add("month" & monthnum.ToString, GetType(Single))
                Next
                .Add("total", GetType(Single))
            End With

            Dim yr As Short
            Dim dt_row As DataRow
            ' One grid row per year of the file; each month is looked up again by wdid, year and
            ' month rather than taken from the earlier result set.
            For yr = minyr_of_source_file To maxyr_of_source_file
                dt_row = dt.NewRow
                dt_row("year") = yr
                Dim mth As Short
                For mth = 1 To 12
                    Dim dw_selstring As String
                    dw_selstring = ""
                    dw_selstring = "wdid = '" & Trim(StrID(CurrentStructureIndex)) & "' and "
                    dw_selstring = dw_selstring & "year = " & yr.ToString & " and "
                    dw_selstring = dw_selstring & "month = " & mth.ToString
                    Dim resultset_corr_year_mth() As DataRow
                    resultset_corr_year_mth = data_for_selected_struc_table.Select(dw_selstring)
                    Dim i As Short
                    ' If several records share a year and month, the first one sets the cell and
                    ' later ones are added to it, so the grid shows their sum. Item(3) is the
                    ' value column, the same position save writes as newrow(3).
                    For i = 0 To resultset_corr_year_mth.Length - 1
                        Dim resultval As Single
                        resultval = 0.0
                        resultval = resultset_corr_year_mth(i).Item(3)
                        If i = 0 Then
                            dt_row("month" & mth.ToString) = resultval
                        Else
                            dt_row("month" & mth.ToString) += resultval
                        End If
                    Next
                Next
                ' Placeholder only; update_totals fills in the real totals after the grid is
                ' bound.
                dt_row("total") = 0.0
                dt.Rows.Add(dt_row)
            Next yr

            'set the datagridview attributes and load the data table
            With dgv_monthly_values
                ' Because dt is bound, grid edits go straight into dt, which save later reads row
                ' by row.
                .DataSource = dt
                .ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 9)
                .DefaultCellStyle.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8)
                .RowHeadersDefaultCellStyle.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8)
                .AllowUserToOrderColumns = False

                Dim mycol As System.Windows.Forms.DataGridViewColumn

                'Year column
                mycol = .Columns("year")
                With mycol
                    .Visible = True
                    ' Year is read-only so that each row stays saved under the year it was loaded
                    ' with.
                    .ReadOnly = True
                    .Width = 40
                    .HeaderText = "Year"
                    .DisplayIndex = 0
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Frozen = False
                End With

                'set up array based on water year
                Dim Month_calyr() As String = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                ' Water-year order starts in October, so month1 shows as Oct and month4 as Jan;
                ' calendar order shows month1 as Jan.
                Dim Month_wateryr() As String = {"Oct", "Nov", "Dec", "Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep"}

                'month columns
                For j = 1 To 12
                    Dim mytime_col As DataGridViewColumn
                    'get the column of interest
                    mytime_col = .Columns("month" & Format(j, ""))

                    With mytime_col
                        .Visible = True
                        .ReadOnly = False
                        .Width = 45

                        'Assign the header text accordingly
                        Select Case presw
                            Case 2
                                ' Only the header text depends on the file's year-type flag; the
                                ' stored month numbers 1 to 12 are written back unchanged either
                                ' way.
                                If pvhcalyr = True Then
                                    .HeaderText = Month_calyr(j - 1)
                                Else
                                    .HeaderText = Month_wateryr(j - 1)
                                End If
                            Case Else
                                If ddhcalyr = True Then
                                    .HeaderText = Month_calyr(j - 1)
                                Else
                                    .HeaderText = Month_wateryr(j - 1)
                                End If
                        End Select

                        'display column headers in order
                        .DisplayIndex = j

                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                        ' Shows two decimals, so 1234.5 appears as 1234.50; the underlying Single
                        ' value is not rounded.
                        .DefaultCellStyle.Format = "#####0.00"
                    End With
                Next

                'total columns
                mycol = .Columns("total")
                With mycol
                    .Visible = True
                    ' Total is read-only and is only ever written by update_totals.
                    .ReadOnly = True
                    .Width = 55
                    .HeaderText = "Total"
                    .DisplayIndex = 13
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .DefaultCellStyle.Format = "#####0.00"
                    .Frozen = False
                End With
            End With 'dgv_monthly_values

            LoadingData.Cursor = Cursors.Default
            LoadingData.Close()

            ' Totals are computed while dgv_ready is still False, so writing them does not go
            ' through the change handler.
            update_totals()

            dgv_ready = True
            ' Reset after the totals are written so that loading never leaves the form marked as
            ' changed.
            dirty_flag = False
            Me.BringToFront()
            Cursor = Cursors.Default
            ' Colors any missing or out-of-range values already in the file and shows Label3 if
            ' there are any.
            color_the_grid_values()
        End If
    End Sub


    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
        ' Validate commits the cell being edited; if the CellValidating handler cancels, nothing
        ' is graphed.
        If Not Me.Validate() Then Exit Sub
        Dim reply As Boolean
        ' The chart is built only when every month cell holds a valid value; otherwise the first
        ' bad cell gets focus.
        reply = check_the_grid_values()
        If reply = True Then
            'Display the info in Excel.
            Dim xaxis_title As String
            Dim yaxis_title As String
            Dim chart_name As String

            Select Case presw
                Case 1 'Surface Water
                    yaxis_title = "Acre feet"
                    xaxis_title = "Date"
                Case 2 'Groundwater Pumping
                    yaxis_title = "Acre feet"
                    xaxis_title = "Date"
                Case Else
                    yaxis_title = "Oops - this should not happen"
                    xaxis_title = "Oops - this should not happen"
            End Select
            chart_name = Label1.Text
            Dim wateryear As Boolean

            ' wateryear is the inverse of the file's calendar-year flag and tells the chart
            ' routine how the month columns map to dates.
            Select Case presw
                Case 2
                    If pvhcalyr = True Then
                        wateryear = False
                    Else
                        wateryear = True
                    End If
                Case Else
                    If ddhcalyr = True Then
                        wateryear = False
                    Else
                        wateryear = True
                    End If
            End Select

            ' The same template is used for pumping and diversion data, and the label text, which
            ' includes the structure name, becomes the chart name.
            CreateExcelChartFromMonthlyDataGridView(dgv_monthly_values, wateryear, "MonthlyDiversionChart.xlt", xaxis_title, yaxis_title, chart_name)
        End If

    End Sub

    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        '----------------------------------------------------------------------------
        'Displays a form containing the names of the input files that were read
        'to create the information currently contained in the grid.
        '-----------------------------------------------------
        'This code picks the file name depending on presw=1 or 2

        Select Case presw
            ' InpFile1 is the shared name the info dialog reads; presw values other than 1 or 2
            ' leave it unchanged.
            Case 1
                InpFile1 = ddhfile
            Case 2
                InpFile1 = pvhfile
        End Select
        frmInputFileInfo.ShowDialog()

    End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        ' Same guard as mnuGraph_Click: commit the current edit, then refuse to save while any
        ' month cell is invalid.
        If Not Me.Validate() Then Exit Sub
        Dim reply As Boolean
        reply = check_the_grid_values()
        If reply = True Then
            save()
            ' Cleared only after a save so that a later close does not prompt again.
            dirty_flag = False
        End If
    End Sub
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        If Not Me.Validate() Then Exit Sub
        Dim reply As Boolean
        reply = check_the_grid_values()
        If reply = True Then
            save_as()
            dirty_flag = False
        End If
    End Sub
    ''' <summary>
    ''' Lets the user pick a new DDH or PVH path, saves there and rewrites the response file to name
    ''' it; a cancelled dialog writes nothing.
    ''' </summary>
    Private Sub save_as()
        Select Case presw
            Case 2
                SaveFileDialog1.Filter = "Historical monthly pumping file (*.pvh)|*.pvh|All Files (*.*)|*.*"
                SaveFileDialog1.FilterIndex = 1
                ' The dialog starts at the current file's name and folder.
                SaveFileDialog1.FileName = My.Computer.FileSystem.GetFileInfo(pvhfile).Name
                SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(pvhfile).DirectoryName
            Case Else
                SaveFileDialog1.Filter = "Historical monthly diversion file (*.ddh)|*.ddh|All Files (*.*)|*.*"
                SaveFileDialog1.FilterIndex = 1
                SaveFileDialog1.FileName = My.Computer.FileSystem.GetFileInfo(ddhfile).Name
                SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(ddhfile).DirectoryName
        End Select

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            'assign new name to global variables
            Select Case presw
                Case 2
                    pvhfile = SaveFileDialog1.FileName
                Case Else
                    ddhfile = SaveFileDialog1.FileName
            End Select
            save()

            'modify and save the rcu with the new file name
            LoadRCUDataIntoSourceDataSet()
            CheckRCUDataInSourceDataSet()
            CopyRCUCopiedRecordsFromSourceToTargetDataset()
            CopyRCUFileFromSourceToTargetDataset()
            Select Case presw
                Case 2
                    CreateRCUFileFromTargetDataset(rcufile, "# Modified (updated PVH file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
                Case Else
                    CreateRCUFileFromTargetDataset(rcufile, "# Modified (updated DDH file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
            End Select
        End If
    End Sub

    Private Sub save()
        'Saves all changes directly to the file by modifying the values in the target dataset.
        ' this approach is not efficient, but written with maximum code reuse in mind
        ' It is basically delete all records for the existing selected structure
        ' then copy all current data in the grid to this dataset as new records

        Dim data_for_selected_struc_table As DataTable
        'following code assigns data_for_selected_struc_table based on presw (1=SW,2=GW)

        Select Case presw
            Case 2
                data_for_selected_struc_table = StateCUSourceDataSet.Tables("structures_pumping")
            Case Else
                data_for_selected_struc_table = StateCUSourceDataSet.Tables("structures_diversions")
        End Select

        Cursor = Cursors.WaitCursor
        SavingData.Show()
        SavingData.Cursor = Cursors.WaitCursor
        SavingData.Refresh()
        'save the data cached in dt datatable into the file

        'This code deletes the records in the PVH/DDH file for the current structure. Then code below adds all
        '   records for the current structure into all of the opened tables

        Dim row As DataRow
        ' Rows for this wdid are deleted before the new ones are added, so saving twice does not
        ' duplicate records; rows of other structures in the table are left as they are.
        For Each row In data_for_selected_struc_table.Select("wdid = '" & Trim(StrID(CurrentStructureIndex)) & "'")
            row.Delete()
        Next

        Dim rowcounter As Integer
        Dim monthcounter As Integer

        'save the data
        For rowcounter = 0 To dt.Rows.Count - 1
            ' dt has 14 columns, so monthcounter runs from 1 to 12; it picks the grid column and
            ' also becomes the stored month number.
            For monthcounter = 1 To dt.Columns.Count - 2
                'add a new row
                Dim newrow As DataRow
                newrow = data_for_selected_struc_table.NewRow()
                ' Columns are filled by position as wdid, year, month and value; this order must
                ' match the layout Load reads with Item(3).
                newrow(0) = Trim(StrID(CurrentStructureIndex)) 'this uses the StrID variable since this is the WDID
                ' The year comes from the text of the Short year cell, so "1975" becomes 1975.
                newrow(1) = Integer.Parse(dt.Rows.Item(rowcounter).Item(0).ToString)
                newrow(2) = monthcounter
                newrow(3) = dt.Rows.Item(rowcounter).Item(monthcounter)
                data_for_selected_struc_table.Rows.Add(newrow)
            Next
        Next

        'save the data to the file
        Select Case presw
            Case 2
                ' The changed source table is copied into the target dataset. The file is then
                ' rewritten at the current path with a '#' header line holding the time and user
                ' name.
                CopyPVHCopiedRecordsFromSourceToTargetDataset()
                CopyPVHFileFromSourceToTargetDataset()
                CreatePVHFileFromTargetDataset(pvhfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
            Case Else
                CopyDDHCopiedRecordsFromSourceToTargetDataset()
                CopyDDHFileFromSourceToTargetDataset()
                CreateDDHFileFromTargetDataset(ddhfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
        End Select

        SavingData.Cursor = Cursors.Default
        SavingData.Close()
        Cursor = Cursors.Default

    End Sub

    Private Sub frmHistDiv2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Refreshes the current cell from its stored value, dropping an uncommitted edit, so only
        ' committed values count toward the save prompt and get saved.
        dgv_monthly_values.RefreshEdit()

        Dim user_click As System.Windows.Forms.DialogResult

        ' Yes with valid data saves, and Yes with invalid data cancels the close and leaves focus
        ' on the first bad cell. No closes without saving.
        If dirty_flag Then
            user_click = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If user_click = Windows.Forms.DialogResult.Yes Then
                Dim reply As Boolean
                reply = check_the_grid_values()
                If reply = True Then
                    save()
                Else
                    eventArgs.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        'clear the table
        If Not (dt Is Nothing) Then
            dt.Clear()
        End If
        ' Load shows LoadingData and leaves it open when it exits early through Close, so it is
        ' closed here.
        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()

        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub dataGridView1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgv_monthly_values.DataError
        ' Raised when a typed value cannot be stored in a Single column of dt, such as letters;
        ' the message is shown only for errors raised while committing.
        If e.Exception IsNot Nothing AndAlso (e.Context And DataGridViewDataErrorContexts.Commit) <> 0 Then
            MessageBox.Show("Invalid cell entry.  Monthly value must be a number between 0 and 100,000 or -999.  Please enter a number or press 'Esc' to undo cell edits.")
        End If
    End Sub

    Private Sub CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_monthly_values.CellValidated
        ' Clears any row error text once a cell passes validation.
        dgv_monthly_values.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub CellChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_monthly_values.CellValueChanged
        If dgv_ready Then
            ' Only the month columns 1 to 12 react; changes to the year and total columns are
            ' ignored, including totals written by update_totals.
            If e.ColumnIndex > 0 And e.ColumnIndex < dgv_monthly_values.ColumnCount - 1 Then
                Dim reply As Boolean
                ' Recolors the whole grid. Totals are recomputed only when every month cell is
                ' valid, because update_totals parses every month cell as a number.
                reply = color_the_grid_values()
                If reply = True Then
                    dirty_flag = True
                    update_totals()
                    dgv_monthly_values.Item(e.ColumnIndex, e.RowIndex).Style.ApplyStyle(dgv_monthly_values.DefaultCellStyle)
                Else
                    dirty_flag = True
                    dgv_monthly_values.Item(e.ColumnIndex, e.RowIndex).Style.ApplyStyle(dgv_monthly_values.DefaultCellStyle)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sums the twelve month cells of each row into the last column, where -999 marks a missing
    ''' month and makes the whole year's total -999. For example, 10, 20, -999 and 5 with the rest 0
    ''' give -999, while 10, 20 and 5 with the rest 0 give 35.
    ''' </summary>
    Private Sub update_totals()
        Dim rowcount As Short
        Dim columncount As Short
        With dgv_monthly_values
            'looping rows (from 0 to number of rows)
            For rowcount = 0 To .Rows.Count - 1
                Dim rowtotal As Single
                rowtotal = 0.0
                'looping columns (from 1 to number of columns - 1: because we don't change years and total)
                For columncount = 1 To .Columns.Count - 2
                    'if current value is missing (-999) or if current month is missing (a past value is missing and local current value=-999) then write total value as missing (-999)
                    If (Single.Parse(.Item(columncount, rowcount).Value.ToString) = -999) Or (rowtotal = -999) Then
                        rowtotal = -999
                    Else
                        'calculate total value for a given month
                        rowtotal += Single.Parse(.Item(columncount, rowcount).Value.ToString)
                    End If
                Next
                'update number into Single format into the "totals" column of the datagridview
                .Item(.Columns.Count - 1, rowcount).Value = rowtotal
            Next
        End With
    End Sub

    Private Sub dataGridView1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgv_monthly_values.CellValidating
        If dgv_ready Then
            ' Year and total are skipped because one is read-only and the other is computed; only
            ' month cells are checked when the user leaves them.
            Select Case e.ColumnIndex
                Case 0, dgv_monthly_values.Columns.Count - 1
                    'Do nothing
                Case Else
                    CheckDiversion(e)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Returns True when every month cell is valid; Label3 is shown only while at least one invalid
    ''' value exists.
    ''' </summary>
    Private Function color_the_grid_values() As Boolean
        Dim answer As Boolean
        answer = grid_color(dgv_monthly_values)
        If answer Then
            Label3.Visible = False
            Return True
        Else
            Label3.Visible = True
            Return False
        End If
    End Function
    ''' <summary>
    ''' Used before graphing and saving, and on save at close. It recolors the grid, and if anything
    ''' is invalid it finds the first bad cell, shows a message and moves the current cell there for
    ''' the user to fix.
    ''' </summary>
    Private Function check_the_grid_values() As Boolean
        Dim reply As Boolean
        Dim reply2 As DataGridViewCell

        reply = grid_color(dgv_monthly_values)
        If reply Then
            Label3.Visible = False
            Return True
        Else
            ' grid_color only reports pass or fail, so grid_check is needed to find which cell to
            ' focus.
            reply2 = grid_check(dgv_monthly_values)
            If reply2 Is Nothing Then
                'this case should never happen since grid_color has already returned False
                Label3.Visible = False
                Return True
            End If
        End If
        Label3.Visible = True
        MsgBox("Please enter a valid diversion value for the selected cell.")
        With dgv_monthly_values
            .Focus()
            .CurrentCell = reply2
        End With

        Return False
    End Function

    ''' <summary>
    ''' Scans rows top to bottom and month columns left to right, and returns the first cell that is
    ''' empty, not a number or outside check_value's range; returns Nothing when every month cell is
    ''' valid.
    ''' </summary>
    Private Function grid_check(ByRef dgv As DataGridView) As DataGridViewCell

        'returns Nothing if grid has no error.  Returns the error cell otherwise.
        Dim the_error_cell As DataGridViewCell = Nothing
        With dgv
            'check each row
            Dim rowcount As Short
            For rowcount = 0 To .Rows.Count - 1

                'check each column
                Dim column As Short
                For column = 0 To .Columns.Count - 1
                    Dim thecell As DataGridViewCell
                    thecell = dgv(column, rowcount)
                    Select Case thecell.ColumnIndex
                        Case 0, dgv.Columns.Count - 1
                            Continue For
                        Case Else
                            Dim the_val As String
                            ' Uses the formatted text, so each value is tested as displayed, for
                            ' example "1234.50".
                            the_val = Trim(thecell.FormattedValue.ToString)
                            Dim the_single As Single
                            If the_val = "" Then
                                the_error_cell = thecell
                                Return the_error_cell
                            ElseIf Single.TryParse(the_val, the_single) Then
                                If Not check_value(the_single) Then
                                    the_error_cell = thecell
                                    Return the_error_cell
                                End If
                            Else
                                the_error_cell = thecell
                                Return the_error_cell
                            End If
                    End Select
                Next
            Next
        End With

        Return the_error_cell
    End Function

    ''' <summary>
    ''' Accepts exactly -999 or any value from 0 to 100,000 inclusive: -999 and 100000 pass, while
    ''' -5, -998 and 100000.5 fail.
    ''' </summary>
    Private Function check_value(ByVal single_value As Single) As Boolean

        'These values must stay in line with the validation messages and the paste constraints
        Select Case single_value
            Case -999
                Return True
            Case 0 To 100000
                Return True
            Case Else
                Return False
        End Select

    End Function
    ''' <summary>
    ''' Unlike grid_check, it does not stop at the first error. Every month cell gets black text
    ''' when valid, or red text on a pale background when invalid, and the result is False if any
    ''' cell failed.
    ''' </summary>
    Private Function grid_color(ByRef dgv As DataGridView) As Boolean
        grid_color = True
        'good screen color.
        Dim good_style As New DataGridViewCellStyle
        ' Both styles are cloned from the grid default, so only the colors differ from it.
        good_style = dgv.DefaultCellStyle.Clone
        good_style.ForeColor = Color.Black

        'bad screen color.
        Dim error_style As New DataGridViewCellStyle
        error_style = dgv.DefaultCellStyle.Clone
        error_style.ForeColor = Color.Red
        error_style.BackColor = Color.PaleGoldenrod
        error_style.SelectionForeColor = Color.Red

        'check each row
        Dim rowcount As Short
        With dgv
            For rowcount = 0 To .Rows.Count - 1

                'check each column
                Dim column As Short
                For column = 0 To .Columns.Count - 1
                    Dim thecell As DataGridViewCell = dgv(column, rowcount)
                    Select Case thecell.ColumnIndex
                        Case 0, dgv.Columns.Count - 1
                            Continue For
                        Case Else
                            Dim the_val As String = Trim(thecell.FormattedValue.ToString)
                            Dim the_single As Single
                            If the_val = "" Then
                                thecell.Style.ApplyStyle(error_style)
                                grid_color = False
                            ElseIf Single.TryParse(the_val, the_single) Then
                                If check_value(the_single) = True Then
                                    thecell.Style.ApplyStyle(good_style)
                                Else
                                    thecell.Style.ApplyStyle(error_style)
                                    grid_color = False
                                End If
                            Else
                                thecell.Style.ApplyStyle(error_style)
                                grid_color = False
                            End If
                    End Select
                Next
            Next
        End With

    End Function

    ''' <summary>
    ''' Runs for month cells as they are left; cancelling the event keeps focus in the cell until a
    ''' valid value is entered.
    ''' </summary>
    Private Sub CheckDiversion(newValue As DataGridViewCellValidatingEventArgs)
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a monthly value", newValue)
        Else 'Is it a number
            Dim the_value As Single
            If Single.TryParse(newValue.FormattedValue.ToString(), the_value) Then
                'value is a number
                'Is it in range
                If Not check_value(the_value) Then
                    NotifyUserAndForceRedo("The monthly value must be a number between 0 and 100,000", newValue)
                End If
            Else
                NotifyUserAndForceRedo("A monthly value must be a number", newValue)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Shows the message, then cancels validation so the grid stays on the offending cell.
    ''' </summary>
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, newValue As DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        newValue.Cancel = True
    End Sub
End Class
