' Edits historical daily diversion data one structure at a time, in a grid with one row per year
' and month, day columns 1 to 31 and an acre-foot total. On load the daily file is read into the
' shared source dataset and the structure list is filled. Selecting a structure rebuilds the grid
' table from that dataset's rows for it. Edits, pastes, scales and shifts set a dirty flag and
' recompute row totals, and saving replaces that structure's rows in the source dataset and
' rewrites the file through the target dataset. The dgv_ready flag is cleared around programmatic
' grid changes so the change and validation handlers stay quiet, and the dirty flag drives save
' prompts before switching structures or closing.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.SqlClient
Friend Class frmDDD2
	Inherits System.Windows.Forms.Form

    Dim CurrentStructureIndex As Integer
    ''' <summary>
    ''' Structure ID whose data currently fills dt. Save writes under this ID, so it must change
    ''' only after any pending save for the previous structure.
    ''' </summary>
    Dim current_wdid As String
    ''' <summary>
    ''' Backing table for the grid, with columns year, month, day1..day31 and total. Grid column 0
    ''' is therefore year, 1 is month, 2 to 32 are days 1 to 31 and 33 is the total, and the
    ''' handlers below rely on these indexes.
    ''' </summary>
    Dim dt As DataTable
	''' <summary>
	''' False while code changes the grid in bulk; CellChanged and CellValidating do nothing then.
	''' </summary>
	Private dgv_ready As Boolean
	''' <summary>
	''' True when the grid holds edits not yet written; it triggers save prompts on structure change
	''' and on close.
	''' </summary>
	Private dirty_flag As Boolean

	Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
		PublicFunctions.copyToClipboard(dgv_daily_values)
	End Sub

	Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
		' Exceptions for user data entry are handled in the CellValidating event
		' that calls CheckValue in the PasteFromClipboard call
		dgv_ready = False
		Dim new_value_cnt As Integer
        ' Values outside 0 to 5000 are left out of the paste, and the return is the number of
        ' cells that received new values.
        new_value_cnt = PublicFunctions.pasteFromClipboardCSVConstrained(dgv_daily_values, 0.0, 5000.0)
        MsgBox("FYI: " & new_value_cnt & " new value(s) were pasted into the grid.  Note that values outside the allowable range of daily diversion data (0 to 5000 cfs) are not pasted.")
        If (new_value_cnt > 0) Then
            dirty_flag = True
            update_all_totals()
        End If
		dgv_ready = True
	End Sub

    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
        dgv_daily_values.SelectAll()
    End Sub

	Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
		dgv_ready = False
		Dim scale_change_cnt As Integer
        ' A negative return means some results were clamped to the 0 to 5000 range, and its
        ' magnitude is still the count of changed cells. For example, -3 reports three changes
        ' with clamping.
        scale_change_cnt = PublicFunctions.ScaleDataGridViewSelectionConstrained(dgv_daily_values, 0.0, 5000.0, 0.0, 10.0)
        If scale_change_cnt < 0 Then
            MsgBox("Warning: " & (-scale_change_cnt) & " value(s) were changed.  However, one or more of the changed values were limited by the allowable range of daily diversion data (0 to 5000 cfs).")
        Else
            MsgBox("FYI: " & scale_change_cnt & " value(s) in the grid were changed.  Note that missing data and read-only values are not affected by scaling.")
        End If
        ' Abs covers both the clamped (negative) and plain (positive) counts.
        If (Math.Abs(scale_change_cnt) > 0) Then
            dirty_flag = True
            update_all_totals()
        End If
		dgv_ready = True
	End Sub

	Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
		dgv_ready = False

        Dim shift_change_cnt As Integer
        ' Same return convention as scaling: negative means clamped, and the magnitude is the
        ' count.
        shift_change_cnt = PublicFunctions.ShiftDataGridViewSelectionConstrained(dgv_daily_values, 0.0, 5000.0, -1000.0, 1000.0)
        If shift_change_cnt < 0 Then
            MsgBox("Warning: " & (-shift_change_cnt) & " value(s) were changed.  However, one or more of the changed values were limited by the allowable range of daily diversion data (0 to 5000 cfs).")
        Else
            MsgBox("FYI: " & shift_change_cnt & " value(s) in the grid were changed.  Note that missing data and read-only values are not affected by adding a value.")
        End If
        If (Math.Abs(shift_change_cnt) > 0) Then
            dirty_flag = True
            update_all_totals()
        End If
		dgv_ready = True
	End Sub

    Private Sub frmDDD2_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()

        dgv_ready = False
        dirty_flag = False

        Label1.Text = "Historical daily diversion data for structure: "
        Label2.Text = "Values are historical daily diversions in CFS (total in AF).  -999 represents missing data."

        ' Fills the shared source dataset's structures_daily_ddd table from the daily diversion
        ' file; everything below reads from that table.
        PublicFunctions.LoadDDDFileIntoSourceDataset(dddfile)

        Dim found As Boolean
        Dim wdids() As String
        Dim wdid_total_cnt As Integer
        wdid_total_cnt = 0
        ListBox1.Items.Clear()
        ' Only structures with a record for January 1 of the first year are listed. Each ID is
        ' added once, in first-seen order, using a linear scan over the IDs already collected.
        For Each r As DataRow In StateCUSourceDataSet.Tables("structures_daily_ddd").Select("year = " & dddminyr & " and month = 1 and day = 1")
            found = False
            ' With no IDs yet the upper bound is -1, so the loop is skipped and the unallocated
            ' array is never read.
            For i As Integer = 0 To wdid_total_cnt - 1
                If wdids(i) = r("wdid") Then found = True
            Next
            If Not found Then
                ' Grows the array to hold at least one more entry while keeping the existing IDs.
                ReDim Preserve wdids(wdid_total_cnt + 1)
                wdids(wdid_total_cnt) = r("wdid").ToString
                wdid_total_cnt = wdid_total_cnt + 1
                ListBox1.Items.Add(wdids(wdid_total_cnt - 1))
            End If
        Next

        dt = New DataTable
        With dt.Columns
            .Add("year", GetType(System.Int16))
            .Add("month", GetType(System.Int16))
            ' Single-typed day columns hold CFS values, with -999 for missing data.
            For d As Int16 = 1 To 31
                .Add("day" & d.ToString, GetType(System.Single))
            Next
            .Add("total", GetType(System.Single))
        End With

        Dim dd(dddmaxyr - dddminyr, 11, 30) As Single

        For y As Int16 = 0 To dddmaxyr - dddminyr
            For m As Int16 = 0 To 11
                For d As Int16 = 0 To 30
                    dd(y, m, d) = -999
                Next
            Next
        Next

        ' Adjust grid reading to displaying data from the datagridview and add formatting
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

            For d As Int16 = 1 To 31
                With .Columns("day" & d.ToString)
                    .Visible = True
                    .ReadOnly = False
                    .HeaderText = "Day " & d.ToString
                    ' Day d is shown at position d+1, after year (0) and month (1), matching its
                    ' column index.
                    .DisplayIndex = d + 1
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .DefaultCellStyle.Format = "###0.00"
                End With
            Next

            With .Columns("total")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Total (AF)"
                .DisplayIndex = 33
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "#####0.0"
                .Frozen = False
            End With
        End With

        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()
        ' Grid setup is done, so edits from here on are tracked.
        dgv_ready = True
        dirty_flag = False

        ' Selecting the first entry raises SelectedIndexChanged, which loads that structure into
        ' dt; dirty_flag is false here, so no save prompt appears. The list must hold at least one
        ' structure for this index to be valid.
        ListBox1.SelectedIndex = 0

        current_wdid = Trim(ListBox1.Text)
        Label1.Text = "Historical daily diversion data for structure: " & ListBox1.Text

        Me.BringToFront()
        Me.Cursor = Cursors.Default

        Label3.Visible = False

    End Sub

    ''' <summary>
    ''' Recomputes column 33 for every row. It is used after bulk changes made while dgv_ready is
    ''' false, when CellChanged does not run.
    ''' </summary>
    Private Sub update_all_totals()
        For i As Int16 = 0 To dgv_daily_values.Rows.Count - 1
            update_totals(i)
        Next
    End Sub

    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click

        ' Validate commits the cell being edited and runs its validation; a failed check stops the
        ' chart.
        If Not Me.Validate Then Exit Sub

        'Changes to updatetable that affect what would go into listbox or need to go into the header for the data
        'Will require changes to frmDDD2.mnuGraph_Click()
        Dim xlabel As String
        Dim ylabel As String = "Daily Diversion (CFS)"
        xlabel = "Date"
        Dim chartTitle As String
        chartTitle = Label1.Text
        ' Charts the grid through an Excel template, titled with the current structure label.
        ExcelCharting.CreateExcelChartFromDailyClimateDataDataGridView(dgv_daily_values, "DailyClimateDataChart.xlt", xlabel, ylabel, chartTitle)

    End Sub

    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        ' Points the file info dialog at the daily diversion file before showing it modally.
        InpFile1 = dddfile
        frmInputFileInfo.ShowDialog()
    End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        ' Commits and validates any open cell edit so save sees its value; if that fails, nothing
        ' is written.
        If Not Me.Validate Then Exit Sub

        save()
        dirty_flag = False

    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAsToolStripMenuItem.Click

        If Not Me.Validate Then Exit Sub

        save_as()

    End Sub

    Private Sub save_as()
        SaveFileDialog1.Filter = "Historical daily diversions (*.ddy)|*.ddy|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        ' Starts the dialog in the folder of the current daily file.
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(dddfile).DirectoryName
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The shared file name changes before save, so save writes to the new path.
            dddfile = SaveFileDialog1.FileName
            save()
            dirty_flag = False
            'Now syncronize the control (*.rcu) file by copying the file with modifications
            'Also add a comment line to the *.rcu file noting the changes.
            PublicFunctions.LoadRCUDataIntoSourceDataSet()
            ' After loading, the control data is checked, copied to the target dataset record by
            ' record and as a file, then written back with a header note. Each step works on what
            ' the previous one left, so the order matters.
            PublicFunctions.CheckRCUDataInSourceDataSet()
            PublicFunctions.CopyRCUCopiedRecordsFromSourceToTargetDataset()
            PublicFunctions.CopyRCUFileFromSourceToTargetDataset()
            PublicFunctions.CreateRCUFileFromTargetDataset(rcufile, "# Modified (updated ddy file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
        End If

    End Sub
	
    ''' <summary>
    ''' Replaces the current structure's rows in the source table with the grid contents. It then
    ''' rebuilds the target dataset and rewrites the daily file with a dated header comment naming
    ''' the user.
    ''' </summary>
    Private Sub save()
        Dim updatedt As DataTable

        updatedt = StateCUSourceDataSet.Tables("structures_daily_ddd")

        With updatedt
            ' Single quotes in the ID are doubled so the filter expression stays valid. Delete
            ' marks every existing row of this structure for removal.
            For Each r As DataRow In .Select("wdid = '" & Trim(current_wdid).Replace("'", "''") & "'")
                r.Delete()
            Next
            ' Writes 31 day rows for every year-month, including days a short month lacks, with
            ' whatever value is in that cell. The day number is grid column minus one, so column 2
            ' becomes day 1 and column 32 becomes day 31.
            For y As Int16 = 0 To dt.Rows.Count - 1
                For d As Int16 = 2 To 32
                    Dim row As DataRow
                    row = .NewRow
                    row("wdid") = Trim(current_wdid)
                    row("year") = dt.Rows(y)(0)
                    row("month") = dt.Rows(y)(1)
                    row("day") = d - 1
                    row("diversion") = dt.Rows(y)(d)
                    .Rows.Add(row)
                Next
            Next
        End With
        ' Records are copied to the target dataset before the file is produced from it.
        PublicFunctions.CopyDDDCopiedRecordsFromSourceToTargetDataset()
        PublicFunctions.CopyDDDFileFromSourceToTargetDataset()
        PublicFunctions.CreateDDDFileFromTargetDataset(dddfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)

    End Sub

	Private Sub frmDDD2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' RefreshEdit reloads a cell in edit mode from its underlying value, so an uncommitted
        ' edit is dropped before the dirty check.
        dgv_daily_values.RefreshEdit()

        If dirty_flag Then
            Dim response As System.Windows.Forms.DialogResult
            response = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If response = Windows.Forms.DialogResult.Yes Then
                save()
            End If
            ' Cleared whether or not the user saved, so answering No discards the edits.
            dirty_flag = False
        End If

        If (Not dt Is Nothing) Then
            dt.Clear()
        End If
        LoadingData.Cursor = Cursors.Default
        ' Closes the loading window in case it is still open.
        LoadingData.Close()
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

	Private Sub dataGridView1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgv_daily_values.DataError
		' Only commit failures that carry an exception raise a message; other data errors show
		' nothing.
		If e.Exception IsNot Nothing AndAlso (e.Context And DataGridViewDataErrorContexts.Commit) <> 0 Then
			MessageBox.Show("Invalid cell entry.  Diversion must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
		End If
	End Sub
	''' <summary>
	''' Clears any row error text once a cell passes validation.
	''' </summary>
	Private Sub CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_daily_values.CellValidated
		'If an unvalidated cell is corrected and reval to true, remove error
		dgv_daily_values.Rows(e.RowIndex).ErrorText = Nothing
	End Sub
	Private Sub CellChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_daily_values.CellValueChanged
		If dgv_ready Then
			' Year, month and total columns are ignored. Without this, the total written by
			' update_totals would call update_totals again.
			Select Case e.ColumnIndex
				Case 0, 1, 33
					Exit Sub
			End Select
			dirty_flag = True
			'Set the total column to the sum of all values for that row
			update_totals(e.RowIndex)
		End If
	End Sub

	''' <summary>
	''' Sums the day columns valid for the row's month and stores the sum times 1.9835 in column 33.
	''' Any -999 in a counted day makes the total -999, and columns 2 to 29 (days 1 to 28) are
	''' always counted. Example: a 30-day April row of 10 cfs each sums to 300 and stores 595.05,
	''' shown as 595.1.
	''' </summary>
	Private Sub update_totals(ByVal row_index As Int16)
        Dim row_total As Single
        Dim day_cnt As Int16
        Dim one_value As Single
        With dgv_daily_values
            row_total = 0.0
            day_cnt = 0
            For i As Int16 = 2 To 29
                one_value = .Item(i, row_index).Value
                ' Once the total becomes -999 it stays -999 for the remaining days.
                If (one_value = -999) Or (row_total = -999) Then
                    row_total = -999
                Else
                    row_total = row_total + one_value
                    day_cnt = day_cnt + 1
                End If
            Next
            ' Column 1 holds the month and column 0 the year, which decides whether February's day
            ' 29 (column 30) counts.
            Select Case .Item(1, row_index).Value
                ' February rows add day 29 (column 30) only in leap years.
                Case 2      ' February
                    If Date.IsLeapYear(CInt(.Item(0, row_index).Value)) Then
                        one_value = .Item(30, row_index).Value
                        If (one_value = -999) Or (row_total = -999) Then
                            row_total = -999
                        Else
                            row_total = row_total + one_value
                            day_cnt = day_cnt + 1
                        End If
                    End If
                ' Thirty-day months add days 29 and 30 (columns 30 and 31).
                Case 4, 6, 9, 11
                    For i As Int16 = 30 To 31
                        one_value = .Item(i, row_index).Value
                        If (one_value = -999) Or (row_total = -999) Then
                            row_total = -999
                        Else
                            row_total = row_total + one_value
                            day_cnt = day_cnt + 1
                        End If
                    Next
                ' All other months add days 29 to 31 (columns 30 to 32).
                Case Else
                    For i As Int16 = 30 To 32
                        one_value = .Item(i, row_index).Value
                        If (one_value = -999) Or (row_total = -999) Then
                            row_total = -999
                        Else
                            row_total = row_total + one_value
                            day_cnt = day_cnt + 1
                        End If
                    Next
            End Select
            If row_total = -999 Then
                .Item(33, row_index).Value = -999.0
            Else
                ' 1.9835 is acre-feet per day with flow in CFS
                .Item(33, row_index).Value = row_total * 1.9835
            End If
        End With
    End Sub

	Private Sub dataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgv_daily_values.CellValidating
		' Skipped while code is filling the grid, so programmatic values are not checked or
		' prompted.
		If dgv_ready Then
            'only check this if we are in the datavalue columns
			Select Case e.ColumnIndex
				Case 0, 1, 33
					Exit Sub
			End Select
            ' Cancelling inside CheckValue keeps the user in the cell until the value is valid.
            CheckValue(e)
        End If
	End Sub

    ''' <summary>
    ''' Colors every day cell through grid_color with dgv_ready off. It shows Label3 when any cell
    ''' is invalid and returns whether all cells are valid.
    ''' </summary>
    Private Function color_the_grid_values() As Boolean
        dgv_ready = False
        If grid_color(dgv_daily_values) Then
            Label3.Visible = False
            color_the_grid_values = True
        Else
            Label3.Visible = True
            color_the_grid_values = False
        End If
        dgv_ready = True
    End Function

    ''' <summary>
    ''' Colors the grid; if any cell fails, it finds the first bad cell, tells the user and moves
    ''' focus to it. Returns True only when no bad cell is found.
    ''' </summary>
    Private Function check_the_grid_values() As Boolean
        Dim bad_cell As DataGridViewCell

        dgv_ready = False
        If grid_color(dgv_daily_values) Then
            Label3.Visible = False
            check_the_grid_values = True
        Else
            bad_cell = grid_check(dgv_daily_values)
            If bad_cell Is Nothing Then
                Label3.Visible = False
                check_the_grid_values = True
            Else
                Label3.Visible = True
                MsgBox("Please enter a valid diversion value for the selected cell.")
                With dgv_daily_values
                    .Focus()
                    .CurrentCell = bad_cell
                End With
                check_the_grid_values = False
            End If
        End If
        dgv_ready = True
    End Function

    ''' <summary>
    ''' Scans rows top to bottom and columns left to right, skipping year, month and total. Returns
    ''' the first day cell whose displayed text is not a number or fails check_value, or Nothing
    ''' when every cell passes.
    ''' </summary>
    Private Function grid_check(ByRef dgv As DataGridView) As DataGridViewCell
        Dim one_date As Date
        Dim one_value As Single
        Dim error_cell As DataGridViewCell

        error_cell = Nothing
        For i As Int16 = 0 To dgv.Rows.Count - 1
            For j As Int16 = 0 To dgv.Columns.Count - 1
                With dgv(j, i)
                    Select Case .ColumnIndex
                        Case 0, 1, 33
                            Continue For
                    End Select
                    ' The formatted (displayed) text is parsed, so a cell showing 12.50 is read as
                    ' 12.5.
                    If Single.TryParse(Trim(.FormattedValue.ToString), one_value) Then
                        If Not check_value(one_value) Then
                            error_cell = dgv(j, i)
                            Return error_cell
                        End If
                    Else
                        error_cell = dgv(j, i)
                        Return error_cell
                    End If
                End With
            Next
        Next
        Return error_cell
    End Function

    ''' <summary>
    ''' Accepts the missing marker -999 or any value from 0 to 5000 inclusive; 5000.01 or -1 return
    ''' False.
    ''' </summary>
    Private Function check_value(ByVal single_value As Single) As Boolean
        Select Case single_value
            Case -999
                Return True
            Case 0.0 To 5000.0
                Return True
            Case Else
                Return False
        End Select
    End Function

	'Does the daily value color grid (used for error highlighting), returns false if an error is found
	Private Function grid_color(ByRef dgv As DataGridView) As Boolean
        Dim one_date As Date
        Dim one_value As Single
        Dim default_style As DataGridViewCellStyle
        Dim error_style As DataGridViewCellStyle
        Dim returnValue As Boolean

        ' Both styles start as copies of the grid default, so only the colors differ. Valid cells
        ' get black text, and invalid ones red on pale goldenrod.
        default_style = New DataGridViewCellStyle
        default_style = dgv.DefaultCellStyle.Clone
        default_style.ForeColor = Color.Black

        error_style = New DataGridViewCellStyle
        error_style = dgv.DefaultCellStyle.Clone
        error_style.ForeColor = Color.Red
        error_style.BackColor = Color.PaleGoldenrod
        error_style.SelectionForeColor = Color.Red

		' Stays True only if every day cell parses and passes check_value. The scan keeps going
		' after a failure so every bad cell is colored.
		returnValue = True
		For Each row As DataGridViewRow In dgv.Rows
            For Each cell As DataGridViewCell In row.Cells
                Text = cell.RowIndex
                Select Case cell.ColumnIndex
                    Case 0, 1, 33
                        Continue For
                End Select
                If Single.TryParse(Trim(cell.FormattedValue.ToString), one_value) Then
                    If check_value(one_value) Then
                        cell.Style.ApplyStyle(default_style)
                    Else
                        cell.Style.ApplyStyle(error_style)
						returnValue = False
                    End If
                Else
                    cell.Style.ApplyStyle(error_style)
					returnValue = False
                End If
            Next
        Next
		Return returnValue
    End Function

	'Checks individual cell value
	Private Sub CheckValue(ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
		' Empty text, unparsable text and out-of-range numbers each get their own message, while
		' -999 passes as the missing-data marker.
		Dim single_value As Single = 0.0F
		If String.IsNullOrEmpty(newValue.FormattedValue.ToString) Then
            NotifyUserAndForceRedo("Please enter a diversion value", newValue)
        Else
            If Single.TryParse(newValue.FormattedValue.ToString, single_value) Then
                If Not check_value(single_value) Then
                    NotifyUserAndForceRedo("Daily diversion (CFS) must be a number between 0 and 5000 (cfs)", newValue)
                End If
            Else
                'Not parsable as a Single
                NotifyUserAndForceRedo("Daily diversion (CFS) must be a number", newValue)
			End If
        End If
    End Sub
	''' <summary>
	''' Cancelling the validating event keeps focus in the cell and leaves the edit open.
	''' </summary>
	Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
		MessageBox.Show(errorMessage)
		newValue.Cancel = True
	End Sub

	''' <summary>
	''' Rebuilds dt for one structure. Every year-month from dddminyr to dddmaxyr gets a row, days
	''' with no record stay -999, and totals are recomputed at the end.
	''' </summary>
	Private Sub updatetable(ByVal wdid As String)
		Dim updatedt As DataTable

		updatedt = StateCUSourceDataSet.Tables("structures_daily_ddd")

		Dim dd(dddmaxyr - dddminyr, 11, 30) As Single

		' Starts every day as missing so gaps in the source show as -999.
		For y As Int16 = 0 To dddmaxyr - dddminyr
			For m As Int16 = 0 To 11
				For d As Int16 = 0 To 30
					dd(y, m, d) = -999
				Next
			Next
		Next

		Dim select_string As String
		select_string = ""
		select_string = "wdid = '" & Trim(wdid).Replace("'", "''") & "'"
		Dim year As Int16
		Dim month As Int16
		Dim day As Int16
		Dim dvalue As Single

		' Source fields are read by position: 1 year, 2 month, 3 day, 4 diversion. Each record's
		' year must lie within dddminyr to dddmaxyr, its month within 1 to 12 and its day within 1
		' to 31 to fit the array. Example: with dddminyr 1950, a record for 1952-03-05 lands in
		' dd(2, 2, 4).
		For Each r As DataRow In updatedt.Select(select_string)
			year = r(1)
            month = r(2)
			day = r(3)
			dvalue = r(4)
            dd(year - dddminyr, month - 1, day - 1) = dvalue
        Next

        ' Grid events are quiet while rows are rebuilt, so loading does not mark the data dirty.
        dgv_ready = False
        Try
            dt.Rows.Clear()
        Catch ex As Exception

        End Try

        For y As Int16 = dddminyr To dddmaxyr
            For m As Int16 = 1 To 12

                With dt
                    Dim row As DataRow
                    row = .NewRow
                    row("year") = y
                    row("month") = m
                    For d As Int16 = 1 To 31
                        row("day" & d.ToString) = dd(y - dddminyr, m - 1, d - 1)
                    Next
                    ' Placeholder; update_all_totals fills the real total below.
                    row("total") = 0.0
                    .Rows.Add(row)
                End With
            Next
        Next

        update_all_totals()

        ' Tell the row change and cell change functions that the updating is complete
        dgv_ready = True

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim response As System.Windows.Forms.DialogResult

        ' The save prompt must come before current_wdid changes, because save writes under the ID
        ' still stored there.
        If dirty_flag Then
            response = MessageBox.Show("Some values have been changed.  Do you want to save the changes before displaying the new data?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If response = Windows.Forms.DialogResult.Yes Then
                save()
            End If
            ' Cleared either way, so choosing No drops the edits when the new structure loads.
            dirty_flag = False
        End If

        ' Loads the newly selected structure, then records its ID for later saves.
        updatetable(Trim(ListBox1.SelectedItem.ToString))
        current_wdid = Trim(ListBox1.Text)
        Label1.Text = "Historical daily diversion data for structure: " & ListBox1.Text

    End Sub
End Class
