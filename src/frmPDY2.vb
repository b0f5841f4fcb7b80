Option Strict Off
Option Explicit On
''' <summary>
''' Grid column indexes are fixed by the order the columns are added to dt: 0 year, 1 month, 2 to 32
''' Day 1 to Day 31, 33 total. update_totals, save and the column checks in the cell handlers all
''' use these numbers, so the order must not change.
''' </summary>
Friend Class frmPDY2
    Inherits System.Windows.Forms.Form
    Private CurrentStructureIndex As Integer
    Private dt As DataTable
    ''' <summary>
    ''' While False, CellValueChanged and CellValidating do nothing. Bulk loads and edits set it
    ''' False so totals are not recomputed cell by cell, then call update_all_totals once.
    ''' </summary>
    Private dgv_ready As Boolean
    Private dirty_flag As Boolean


    ''' <summary>
    ''' Copy data from datagrid to clipboard
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        Call copyToClipboard(dgv_daily_values)
    End Sub

    ''' <summary>
    ''' Paste data from clipboard into datagrid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        ' The 0 to 20 bounds are the same range check_value accepts for typed entries.
        dgv_ready = False
        Dim nCellsAltered = pasteFromClipboardCSVConstrained(dgv_daily_values, 0.0!, 20.0!)
        If nCellsAltered > 0 Then
            dirty_flag = True
            ' Cell-change events were ignored while dgv_ready was False, so every row total is
            ' rebuilt here.
            update_all_totals()
        End If
        dgv_ready = True
    End Sub

    ''' <summary>
    ''' Scale values in selected cells by a factor.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        dgv_ready = False
        ' The value bounds are the same 0 to 20 range that check_value allows.
        Dim nCellsAltered = ScaleDataGridViewSelectionConstrained(dgv_daily_values, 0.0!, 20.0!, 0.0!, 10.0!)
        If nCellsAltered > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub

    ''' <summary>
    ''' Add a value to selectec cells
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        dgv_ready = False
        Dim nCellsAltered = ShiftDataGridViewSelectionConstrained(dgv_daily_values, 0.0!, 20.0!, -10.0!, 10.0!)
        If nCellsAltered > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub

    ''' <summary>
    ''' Select all the cells in the datagrid
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
        dgv_daily_values.SelectAll()
    End Sub

    ''' <summary>
    ''' For the selected site, get the daily precipitation values from the source dataset and display in the datagrid
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub frmPDY2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()
        dgv_ready = False
        dirty_flag = False

        ' An item must be selected in frmClimInfo_Alternative's list, because SelectedItems(0) has
        ' no fallback. The same trimmed station id drives both the load query and the save query.
        Label1.Text = "Historical daily precipitation for station: " & frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).Text)
        Label2.Text = "Values are historical daily precipitation in inches.  -999 represents missing data." & vbCrLf & _
            "You MUST commit changes to a cell by pressing ""Enter"" or selecting a different cell. Changes that are not committed are not saved and are lost when the form closes. Pressing ""Esc"" before committing reverts the cell to its original value."
        ' The file is reloaded into the source dataset each time the form opens, so edits from an
        ' earlier session that were not saved are dropped.
        LoadPDYFileIntoSourceDataset(pdyfile)

        Dim dttbl As DataTable
        dttbl = StateCUSourceDataSet.Tables("stations_daily_pdy")

        dt = New DataTable
        With dt
            With .Columns
                .Add("year", GetType(Short))
                .Add("month", GetType(Short))
                Dim n As Short
                For n = 1 To 31
                    .Add("day" & n.ToString, GetType(Single))
                Next
                .Add("total", GetType(Single))
            End With

            Dim daily_value(,,) As Single
            ' The array holds one slot per year, month and day of month. For example, pdyminyr
            ' 1950 and pdymaxyr 1952 give 3 x 12 x 31 slots, which become 36 grid rows. Every
            ' record must fall inside that year range, months 1 to 12 and days 1 to 31, or the
            ' index goes out of range.
            ReDim daily_value(pdymaxyr - pdyminyr, 11, 30)
            Dim i, j, k As Short
            For i = 0 To pdymaxyr - pdyminyr
                For j = 0 To 11
                    For k = 0 To 30
                        ' Days with no record, including day-of-month slots that do not exist such
                        ' as the 31st of April, start as the -999 missing marker.
                        daily_value(i, j, k) = -999
                    Next
                Next
            Next

            Dim queryString As String = ""
            queryString = "id = '" & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text) & "'"
            Dim pt_row() As DataRow = dttbl.Select(queryString)

            For Each row As DataRow In pt_row
                Dim y, m, d As Short
                Dim p As Single
                ' Source rows are read by position: column 1 year, 2 month, 3 day, 4
                ' precipitation. save writes them by name, so the table's column order has to
                ' match these positions.
                y = CShort(row(1))
                m = CShort(row(2))
                d = CShort(row(3))
                p = CSng(row(4))
                daily_value(y - pdyminyr, m - 1, d - 1) = p
            Next

            Dim year, month, day As Short
            For year = pdyminyr To pdymaxyr
                For month = 1 To 12
                    Dim daily_row As DataRow = dt.NewRow
                    daily_row("year") = year
                    daily_row("month") = month
                    For day = 1 To 31
                        daily_row("day" & day.ToString) = daily_value(year - pdyminyr, month - 1, day - 1)
                    Next
                    ' This is only a placeholder. update_all_totals fills in the real totals after
                    ' the grid is bound.
                    daily_row("total") = 0.0
                    dt.Rows.Add(daily_row)
                Next
            Next
        End With

        With dgv_daily_values
            .DataSource = dt
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
            .AllowUserToOrderColumns = False

            With .Columns("year")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Year"
                .DisplayIndex = 0
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Frozen = False
            End With

            With .Columns("month")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Month"
                .DisplayIndex = 1
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Frozen = False
            End With

            Dim day As Short
            For day = 1 To 31
                With .Columns("day" & day.ToString)
                    .Visible = True
                    .ReadOnly = False
                    .HeaderText = "Day " & day.ToString
                    ' day + 1 puts each day column's display position equal to its column index,
                    ' with Day 1 at 2 and the total at 33.
                    .DisplayIndex = day + 1
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .DefaultCellStyle.Format = "###0.00"
                End With
            Next day

            With .Columns("total")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Total"
                .DisplayIndex = 33
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "###0.00"
                .Frozen = False
            End With
        End With
        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()
        ' This runs while dgv_ready is still False, so writing the totals does not mark the data
        ' as changed.
        Call update_all_totals()
        dgv_ready = True
        dirty_flag = False
        Me.BringToFront()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Update the row total in the datagrid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub update_all_totals()
        For row_index As Int16 = 0 To dgv_daily_values.Rows.Count - 1
            update_totals(row_index)
        Next

    End Sub

    ''' <summary>
    ''' Display a graph of the selected data
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
        Dim xAxisTitle As String = "Daily Precipitation (in)"
        Dim yAxisTitle As String = "Date"
        Dim graph_title_string As String = Label1.Text
        Dim graph_template_string As String = "DailyClimateDataChart.xlt"
        Call CreateExcelChartFromDailyClimateDataDataGridView(dgv_daily_values, graph_template_string, yAxisTitle, xAxisTitle, graph_title_string)
    End Sub

    ''' <summary>
    ''' Display the current PDY input file
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        InpFile1 = pdyfile
        frmInputFileInfo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Save the current PDY input file
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        save()
        dirty_flag = False
    End Sub

    ''' <summary>
    ''' Save current PDY input file with different name and make it the active file.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        save_as()
    End Sub

    ''' <summary>
    ''' Write data from datagrid to a new PDY input file.  Save RCU file to match the new PDY file.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub save_as()
        ' Get the new file name from the save dialog
        SaveFileDialog1.Filter = "Historical daily precipitation (*.pdy)|*.pdy|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = "" ' Could possbile automatically suggest a file name, e.g, "Site_Name.pdy", but don't for now.
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(pdyfile).DirectoryName
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' pdyfile is changed before save() so the data is written to the new path. The run
            ' control file rewritten below then points to this file.
            pdyfile = SaveFileDialog1.FileName
            ' Save the PDY data to the new file
            save()
            dirty_flag = False
            ' Get the RCU file so that the proper PDY input file is switched to the new file
            LoadRCUDataIntoSourceDataSet()
            CheckRCUDataInSourceDataSet()
            CopyRCUCopiedRecordsFromSourceToTargetDataset()
            CopyRCUFileFromSourceToTargetDataset()
            CreateRCUFileFromTargetDataset(rcufile, "# Modified (updated pdy file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
        End If
    End Sub

    ''' <summary>
    ''' Save the current PDY input file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub save()
        ' Make the edits in the PDY source dataset and allow it to be written to a file

        Dim dttbl As DataTable = StateCUSourceDataSet.Tables("stations_daily_pdy")

        ' First delete all old data for the site of interest
        With dttbl
            ' The station's existing rows are deleted and then the whole grid is written back,
            ' rather than updating cells one at a time.
            Dim selectedStationRows() As DataRow = .Select("id = '" & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text) & "'")
            Dim row As DataRow
            For Each row In selectedStationRows
                row.Delete()
            Next
        End With

        'Then add data currently in the grid (except for total column)

        With dttbl
            For i As Int16 = 0 To dt.Rows.Count - 1
                ' Columns 2 to 32 are Day 1 to Day 31, so the day number is col - 1 and the total
                ' column is skipped. All 31 days are written for every month, with -999 where
                ' there is no value. For example, 36 grid rows produce 1116 source rows.
                For col As Int16 = 2 To 32

                    Dim new_row As DataRow
                    new_row = dttbl.NewRow
                    new_row.Item("id") = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text)
                    new_row.Item("year") = dt.Rows(i).Item(0)
                    new_row.Item("month") = dt.Rows(i).Item(1)
                    new_row.Item("day") = col - 1
                    new_row.Item("precip") = dt.Rows(i).Item(col)

                    dttbl.Rows.Add(new_row)
                Next
            Next
        End With

        ' Save the source dataset to the temp (target) dataset
        CopyPDYCopiedRecordsFromSourceToTargetDataset()
        ' The order matters: the source dataset is edited first, then copied to the target
        ' dataset, and only then written to the file.
        CopyPDYFileFromSourceToTargetDataset()
        ' Save the data modified in the target dataset to a new PDY file
        CreatePDYFileFromTargetDataset(pdyfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
    End Sub

    ''' <summary> 
    ''' If changes have been made prompt the user to save them before closing the file.
    ''' If they choose to save them, then call the save function. Clear the datatable
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Private Sub frmPDY2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        If dirty_flag Then
            Dim dialog_result As Windows.Forms.DialogResult
            dialog_result = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If dialog_result = Windows.Forms.DialogResult.Yes Then
                ' The prompt offers only Yes or No. Closing cannot be stopped from here, and
                ' choosing No discards the edits.
                save()
            End If
        End If
        ' dt is cleared only after the save, because save() reads the grid values from dt.
        dt.Clear()
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Close the form
    ''' </summary>
    ''' <param name="eventSender"></param>
    ''' <param name="eventArgs"></param>
    ''' <remarks></remarks>
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub dataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgv_daily_values.DataError

        ' Handling this event replaces the grid's default error dialog for values that cannot be
        ' converted to Single.
        If e.Exception IsNot Nothing AndAlso _
            (e.Context And DataGridViewDataErrorContexts.Commit) <> 0 Then
            MessageBox.Show("Invalid cell entry.  Precipitation must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
        End If

    End Sub

    ''' <summary>
    ''' Check to make sure that data entered into the daily (datagrid) cells after data entry are valid.
    ''' </summary>
    ''' <param name="sender" ></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles dgv_daily_values.CellValidated
        ' Once a cell passes validation, any error text left on its row is cleared.
        dgv_daily_values.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    ''' <summary>
    ''' Update the monthtal total when data changes in the datagrid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CellChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles dgv_daily_values.CellValueChanged
        If dgv_ready Then
            Select Case e.ColumnIndex
                ' Year and month are read-only. Total is written by update_totals, so changes to
                ' it must not set dirty_flag or trigger another recalculation.
                Case 0, 1, 33
                    ' Don't update the total if the year, month or total column changed
                Case Else
                    dirty_flag = True
                    update_totals(CShort(e.RowIndex))
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Update the monthly total of the daily precipitaiton in the datagrid
    ''' </summary>
    ''' <param name="row_index"></param>
    ''' <remarks></remarks>
    Private Sub update_totals(ByVal row_index As Int16)

        With dgv_daily_values

            Dim single_value As Single
            Dim total_value As Single = 0.0
            Dim valuesOK As Int16 = 0


            ' Days 1 to 28 are always summed. Any -999 makes the total -999, and it stays -999 for
            ' the remaining days. For example, 30 days of 0.10 give 3.00, but one missing day
            ' gives -999.
            For j As Int16 = 2 To 29
                single_value = Single.Parse(.Item(j, row_index).Value.ToString)
                If (single_value = -999 Or total_value = -999) Then
                    total_value = -999
                Else
                    total_value = total_value + Single.Parse(.Item(j, row_index).Value.ToString)
                    valuesOK = valuesOK + 1
                End If
            Next j


            Select Case .Item(1, row_index).Value
                ' February adds day 29 only in leap years.
                Case 2 ' February
                    If Date.IsLeapYear(CInt(.Item(0, row_index).Value)) Then
                        single_value = Single.Parse(.Item(30, row_index).Value.ToString)
                        If (single_value = -999 Or total_value = -999) Then
                            total_value = -999
                        Else
                            total_value = total_value + single_value
                            valuesOK = valuesOK + 1
                        End If
                    End If
                Case 4, 6, 9, 11 'April, June, September, November
                    ' Thirty-day months add columns 30 and 31, which are days 29 and 30.
                    For j As Int16 = 30 To 31
                        single_value = Single.Parse(.Item(j, row_index).Value.ToString)
                        If (single_value = -999 Or total_value = -999) Then
                            total_value = -999
                        Else
                            total_value = total_value + Single.Parse(.Item(j, row_index).Value.ToString)
                            valuesOK = valuesOK + 1
                        End If
                    Next j
                Case Else
                    ' All other months add days 29 to 31.
                    For j As Int16 = 30 To 32
                        single_value = Single.Parse(.Item(j, row_index).Value.ToString)
                        If (single_value = -999 Or total_value = -999) Then
                            total_value = -999
                        Else
                            total_value = total_value + Single.Parse(.Item(j, row_index).Value.ToString)
                            valuesOK = valuesOK + 1
                        End If
                    Next j
            End Select

            If total_value = -999 Then
                .Item(33, row_index).Value = -999.0
            Else
                .Item(33, row_index).Value = total_value
            End If
        End With

    End Sub

    ''' <summary>
    ''' Check to make sure that data entered into the daily (datagrid) cells before data entry are valid
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dataGridView1_CellValidating(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgv_daily_values.CellValidating

        If dgv_ready Then
            Select Case e.ColumnIndex
                ' These columns are read-only or computed, so there is nothing to validate.
                Case 0, 1, 33
                    ' Don't validate the year, month or total column
                Case Else
                    CheckValue(e)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Check to see if a value entered into a gadget is valid (numeric and in range) and force 
    ''' the user to redo the entry if it is not.
    ''' </summary>
    ''' <param name="newValue"></param>
    ''' <remarks></remarks>
    Private Sub CheckValue(ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        Dim single_value As Single = 0.0
        ' An empty cell is rejected instead of being stored as zero.
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a precipitation value", newValue)
        ElseIf Single.TryParse(newValue.FormattedValue.ToString(), single_value) Then
            If Not check_value(single_value) Then
                NotifyUserAndForceRedo("Daily precipitation (in) must be a number between 0 and 20.", newValue)
            End If
        Else
            NotifyUserAndForceRedo("Daily precipitation must be a number", newValue)
        End If
    End Sub

    ''' <summary>
    ''' Check to see if the daily precipitation value is valid
    ''' </summary>
    ''' <param name="single_value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function check_value(ByVal single_value As Single) As Boolean
        Select Case single_value
            ' -999 is the only negative value accepted, because it marks a missing day.
            Case -999.0!
                check_value = True

            ' The range is inclusive, so both 0 and 20 pass.
            Case 0.0! To 20.0!
                check_value = True

            Case Else
                check_value = False

        End Select
    End Function

    ''' <summary>
    ''' Print out an error message to user if trying to enter invalid value
    ''' </summary>
    ''' <param name="errorMessage"></param>
    ''' <param name="newValue"></param>
    ''' <remarks></remarks>
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, _
        ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)

        MessageBox.Show(errorMessage)
        ' Setting Cancel keeps the cell in edit mode until the user enters a valid value or
        ' presses Esc.
        newValue.Cancel = True
    End Sub


End Class
