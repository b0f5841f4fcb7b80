' Shows one station's historical daily wind speed for editing, as one grid row per year and month
' with 31 day columns and a computed monthly average. On load, the station's records are copied
' from the shared source dataset into a three-dimensional array prefilled with -999. That array
' then fills a DataTable that is bound to the grid. Cell edits, pastes, scaling and shifting set
' dirty_flag and recompute row averages, while dgv_ready turns the per-cell handlers off during
' loading and bulk changes. Saving replaces the station's rows in the source dataset and rewrites
' the wnd file, and Save As also regenerates the rcu file; closing asks to save when there are
' unsaved changes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmWND2
    Inherits System.Windows.Forms.Form

    Private CurrentStructureIndex As Integer
    ''' <summary>
    ''' Backing table for the grid. Save reads it by position: 0 is year, 1 is month, 2 to 32 are
    ''' days 1 to 31, and 33 is the average.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' False while code fills or bulk-edits the grid, so CellChanged and the validating handler
    ''' ignore those changes; it becomes True only after loading or a bulk operation finishes.
    ''' </summary>
    Dim dgv_ready As Boolean
    ''' <summary>
    ''' Set by a committed day-cell edit or by a bulk operation that changed cells, cleared after
    ''' loading and saving, and checked when the form closes.
    ''' </summary>
    Dim dirty_flag As Boolean

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        copyToClipboard(dgv_daily_values)
    End Sub

    ''' <summary>
    ''' Paste is bounded by 0 and 2500, the same range check_value accepts for typed values.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        Dim CellsAffected As Integer

        ' Turning off dgv_ready stops CellChanged from recomputing an average for every pasted
        ' cell; update_all_totals recomputes all rows once afterwards.
        dgv_ready = False
        CellsAffected = pasteFromClipboardCSVConstrained(dgv_daily_values, 0, 2500)
        ' The form is marked dirty and totals are recomputed only when at least one cell actually
        ' changed.
        If CellsAffected > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True


    End Sub

    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        Dim CellsAffected As Integer

        dgv_ready = False
        CellsAffected = ScaleDataGridViewSelectionConstrained(dgv_daily_values, 0, 2500, 0, 100)
        If CellsAffected > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub

    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        Dim CellsAffected As Integer

        dgv_ready = False
        ' Shifting passes -1000 and 1000 in addition to the 0 to 2500 value range.
        CellsAffected = ShiftDataGridViewSelectionConstrained(dgv_daily_values, 0, 2500, -1000, 1000)
        If CellsAffected > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub

    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
        dgv_daily_values.SelectAll()
    End Sub

    ''' <summary>
    ''' Needs a selected item in frmClimInfo_Alternative.ListView1; SubItems(1) of that item is the
    ''' station id used for the label, filtering and saving, so an empty selection throws.
    ''' </summary>
    Private Sub frmWND2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        'Show wait message
        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        ' Refresh forces the wait form to paint, because the UI thread stays busy until loading
        ' ends.
        LoadingData.Refresh()

        dgv_ready = False
        dirty_flag = False

        Label1.Text = "Historical daily avg. wind speed for station: " & frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).Text)
        Label2.Text = "Values are historical daily avg. wind speed in miles (per day).  -999 represents missing data." & vbCrLf & "You MUST commit changes to a cell by pressing ""Enter"" or selecting a different cell. Changes that are not committed are not saved and are lost when the form closes. Pressing ""Esc"" before committing reverts the cell to its original value."


        'Load the source dataset with information stored in the StateMod file format for this WND file.
        PublicFunctions.LoadWNDFileIntoSourceDataset(Dimensions.wndfile)


        'Build the daily wind speed data into a matrix to be corralled into a datatable for the data grid.
        '########################################################
        'Pull wind speed data for each station id from the static dataset
        Dim tblStationsDailyWND As DataTable
        Dim drStationsDailyWND() As DataRow
        Dim rwStationsDailyWND As DataRow

        Dim row As DataRow
        Dim strs As String
        Dim mws(,,) As Single
        Dim col, yr, mo, r As Short


        ' Reads the table that LoadWNDFileIntoSourceDataset has just filled from the wnd file.
        tblStationsDailyWND = PublicFunctions.StateCUSourceDataSet.Tables("stations_daily_wnd")




        dt = New DataTable


        'Add the columns to the data table. (A record consists of a row of data.)

        With dt.Columns
            .Add("year", GetType(Short))
            .Add("month", GetType(Short))
            For col = 1 To 31
                .Add("day" & col.ToString, GetType(Single))
            Next
            .Add("average", GetType(Single))
        End With

        'Set up a matrix to store data from the ASCII data file for this station. This will
        'help in keeping track of missing data which are not there in the file.
        ReDim mws((Dimensions.wndmaxyr - Dimensions.wndminyr), 11, 30)

        'Initialize each matrix item to -999. This will help in the piece of code that updates the
        'datatable, as missing data will show as -999 in the datagrid.
        For yr = 0 To Dimensions.wndmaxyr - Dimensions.wndminyr
            For mo = 0 To 11
                For col = 0 To 30
                    ' -999 stays in place for days that have no record and for impossible dates
                    ' such as February 30, so they appear as missing in the grid.
                    mws(yr, mo, col) = -999
                Next
            Next
        Next

        'Get station wind speed data and store it in an array
        strs = ""
        strs = "id = '" & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text) & "'"
        drStationsDailyWND = tblStationsDailyWND.Select(strs)
        Dim a As Integer

        For a = 0 To drStationsDailyWND.Length - 1
            rwStationsDailyWND = drStationsDailyWND(a)
            ' Fields are read by position: 1 is year, 2 is month, 3 is day and 4 is wind speed. A
            ' record for 1951-03-05 with minimum year 1950 lands in mws(1, 2, 4). A record outside
            ' the year range falls outside the array and raises an exception.
            yr = rwStationsDailyWND.Item(1)
            mo = rwStationsDailyWND.Item(2)
            r = rwStationsDailyWND.Item(3)
            mws(yr - Dimensions.wndminyr, mo - 1, r - 1) = rwStationsDailyWND.Item(4)
        Next
        '########################################################

        'Fill rows. One row represents a month's worth of daily data for a given year for the specified station.
        For yr = Dimensions.wndminyr To Dimensions.wndmaxyr
            For mo = 1 To 12
                row = dt.NewRow
                row.Item("year") = yr
                row.Item("month") = mo
                For r = 1 To 31
                    row.Item("day" & r.ToString) = mws(yr - Dimensions.wndminyr, mo - 1, r - 1)
                Next
                ' Placeholder value; update_all_totals overwrites it after the grid is bound.
                row.Item("average") = 0.0
                dt.Rows.Add(row)
            Next
        Next

        'Bind the datatable to the GUI
        With dgv_daily_values
            ' Grid columns are generated from dt in the order they were added, so grid column
            ' indexes match dt's; CellChanged, validation and update_totals all rely on this.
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
                .SortMode = Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .Frozen = False
            End With

            With .Columns("month")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Month"
                .DisplayIndex = 1
                .SortMode = Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .Frozen = False
            End With

            For col = 1 To 31
                With .Columns("day" & col.ToString)
                    .Visible = True
                    .ReadOnly = False
                    .HeaderText = "Day " & col.ToString
                    ' Day n is placed at display position n + 1, after Year and Month.
                    .DisplayIndex = col + 1
                    .DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleRight
                    .SortMode = Windows.Forms.DataGridViewColumnSortMode.NotSortable
                    ' Values show one decimal place, so the -999 marker appears as -999.0.
                    .DefaultCellStyle.Format = "###0.0"
                End With
            Next

            With .Columns("average")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Average"
                .DisplayIndex = 33
                .SortMode = Windows.Forms.DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "###0.0"
                .Frozen = False
            End With
        End With

        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()

        ' Runs while dgv_ready is still False, so filling the averages does not mark the form
        ' dirty; dirty_flag is then reset for the same reason.
        update_all_totals()
        dgv_ready = True
        dirty_flag = False

        Me.Focus()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Recomputes the average column for every grid row, for use after loading and after bulk
    ''' edits.
    ''' </summary>
    Private Sub update_all_totals()
        Dim k As Short

        For k = 0 To dgv_daily_values.Rows.Count - 1
            update_totals(k)
        Next k
    End Sub


    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
        Dim XAxisTitle As String
        Dim YAxisTitle As String = "Wind Speed (miles per day)"
        XAxisTitle = "Date"
        Dim ChartTitle As String = Label1.Text
        Dim TemplateFileName As String = "DailyClimateDataChart.xlt"
        ExcelCharting.CreateExcelChartFromDailyClimateDataDataGridView(dgv_daily_values, TemplateFileName, XAxisTitle, YAxisTitle, ChartTitle)
    End Sub
    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        ' Points the shared InpFile1 at the current wnd file before the info dialog opens.
        Dimensions.InpFile1 = Dimensions.wndfile
        frmInputFileInfo.ShowDialog()
    End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        save()
        ' Clears the dirty state only after save has rewritten the file.
        dirty_flag = False
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        save_as()
    End Sub

    Private Sub save_as()
        SaveFileDialog1.Filter = "Historical daily wind speed (*.wnd)|*.wnd|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        ' The dialog opens in the folder of the current wnd file.
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(Dimensions.wndfile).DirectoryName
        If SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' wndfile is changed before save so that save writes to the new path. The rcu steps
            ' below then regenerate the rcu file, and its header records the updated wnd name.
            Dimensions.wndfile = SaveFileDialog1.FileName
            save()
            dirty_flag = False
            'Load the rcu data.
            PublicFunctions.LoadRCUDataIntoSourceDataSet()
            'Check the rcu data in the source dataset.
            PublicFunctions.CheckRCUDataInSourceDataSet()
            'Copy records from the rcu source to the rcu target.
            PublicFunctions.CopyRCUCopiedRecordsFromSourceToTargetDataset()
            'Merge the source and target data layers.
            PublicFunctions.CopyRCUFileFromSourceToTargetDataset()
            PublicFunctions.CreateRCUFileFromTargetDataset(Dimensions.rcufile, "# Modified (updated wnd file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
        End If
    End Sub

    ''' <summary>
    ''' Replaces all of this station's rows with 31 rows per grid row, -999 values included, and
    ''' then writes the whole wnd file.
    ''' </summary>
    Private Sub save()
        'This subroutine will replace StateMod's *.wnd file for this wnd id with the set of data entered by the user.
        Dim dtT As DataTable
        Dim rows() As DataRow
        Dim row As DataRow
        Dim a As Integer
        Dim k, j As Short

        'Delete current data for this station.
        dtT = PublicFunctions.StateCUSourceDataSet.Tables("stations_daily_wnd")
        rows = dtT.Select("id = '" & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text) & "'")
        For a = 0 To rows.Length - 1
            row = rows(a)
            ' Deletion happens before insertion, so the old rows are marked deleted before the
            ' grid's rows are appended.
            row.Delete()
        Next

        'Insert the data currently in the grid.

        For k = 0 To dt.Rows.Count - 1
            ' Columns 2 to 32 are days 1 to 31, so column j becomes day j - 1. Impossible dates
            ' such as February 30 are written with their -999 value.
            For j = 2 To 32
                row = dtT.NewRow
                row("id") = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text)
                row("year") = dt.Rows(k).Item(0)
                row("month") = dt.Rows(k).Item(1)
                row("day") = j - 1
                row("wind_spd") = dt.Rows(k).Item(j)
                dtT.Rows.Add(row)
            Next
        Next

        'Now, transfer the data in the source dataset to the target dataset, then create the file.
        PublicFunctions.CopyWNDCopiedRecordsFromSourceToTargetDataset()
        PublicFunctions.CopyWNDFileFromSourceToTargetDataset()
        PublicFunctions.CreateWNDFileFromTargetDataset(Dimensions.wndfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)

    End Sub

    Private Sub frmWND2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged, so the prompt never stops the form from
        ' closing; answering No discards the edits.
        Dim Cancel As Boolean = eventArgs.Cancel
        If dirty_flag = True Then
            Dim answer As Windows.Forms.DialogResult
            answer = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1)
            If answer = System.Windows.Forms.DialogResult.Yes Then
                save()
            End If
        End If
        'Clear the data from the memory-resident dataset.
        dt.Clear()
        eventArgs.Cancel = Cancel
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub


    Private Sub dataGridView1_DataError(ByVal sender As Object,
                ByVal e As DataGridViewDataErrorEventArgs) Handles _
                dgv_daily_values.DataError

        ' Shows a message only for commit-time conversion failures, such as typing text into a
        ' Single column.
        If (e.Exception IsNot Nothing) AndAlso _
                (e.Context And DataGridViewDataErrorContexts.Commit) <> 0 Then
            MessageBox.Show("Invalid cell entry.  Wind speed must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
        End If

    End Sub

    Private Sub CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_daily_values.CellValidated
        dgv_daily_values.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub CellChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_daily_values.CellValueChanged
        If dgv_ready Then
            ' Year, month and average columns are skipped. Skipping the average column keeps
            ' update_totals' own write to column 33 from triggering another recompute.
            If (e.ColumnIndex >= 0 And e.ColumnIndex <= 1) Or e.ColumnIndex = 33 Then
                Exit Sub
            Else
                dirty_flag = True
                update_totals(e.RowIndex)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Averages only the day columns that exist for the row's month, and any -999 among them makes
    ''' the average -999. For example, April with every day at 100 gives a total of 3000 over a
    ''' count of 30, so the average is 100. In a non-leap February, -999 in days 29 to 31 is
    ''' ignored.
    ''' </summary>
    Private Sub update_totals(ByVal row_index As Short)
        Dim k, m As Short

        With dgv_daily_values
            Dim Total As Single = 0
            Dim count As Short = 0
            ' Columns 2 to 29 are days 1 to 28, which every month has. February adds day 29
            ' (column 30) only in leap years.
            For k = 2 To 29
                ' Once Total becomes -999 it stays -999 for the rest of the row, whatever the
                ' later cells hold.
                If Single.Parse(.Item(k, row_index).Value.ToString) = -999 Or Total = -999 Then
                    Total = -999
                Else
                    Total = Total + Single.Parse(.Item(k, row_index).Value.ToString)
                    count = count + 1
                End If
            Next
            Select Case .Item(1, row_index).Value
                Case 2
                    ' The leap year comes from the year column: 2000 includes day 29 in February,
                    ' while 1900 does not.
                    If Date.IsLeapYear(CInt(.Item(0, row_index).Value)) Then
                        If Single.Parse(.Item(30, row_index).Value.ToString) = -999 Or Total = -999 Then
                            Total = -999
                        Else
                            Total = Total + Single.Parse(.Item(30, row_index).Value.ToString)
                            count = count + 1
                        End If
                    End If
                ' Thirty-day months add columns 30 and 31, which are days 29 and 30.
                Case 4, 6, 9, 11
                    For m = 30 To 31
                        If Single.Parse(.Item(m, row_index).Value.ToString) = -999 Or Total = -999 Then
                            Total = -999
                        Else
                            Total = Total + Single.Parse(.Item(m, row_index).Value.ToString)
                            count = count + 1
                        End If
                    Next
                Case Else
                    ' All other months add columns 30 to 32, which are days 29 to 31.
                    For m = 30 To 32
                        If Single.Parse(.Item(m, row_index).Value.ToString) = -999 Or Total = -999 Then
                            Total = -999
                        Else
                            Total = Total + Single.Parse(.Item(m, row_index).Value.ToString)
                            count = count + 1
                        End If
                    Next
            End Select
            If Total = -999 Then
                .Item(33, row_index).Value = -999.0
            Else
                ' When this line is reached, count is at least 28, so the division is never by
                ' zero.
                .Item(33, row_index).Value = Total / count
            End If
        End With
    End Sub

    ''' <summary>
    ''' Validates typed day values before they are committed; cancelling keeps the user in the cell
    ''' until the value is valid or Esc is pressed.
    ''' </summary>
    Private Sub dataGridView1_CellValidating(ByVal sender As System.Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv_daily_values.CellValidating
        If dgv_ready Then
            If (e.ColumnIndex >= 0 And e.ColumnIndex <= 1) Or e.ColumnIndex = 33 Then
                Exit Sub
            Else
                CheckTemperature(e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rejects an empty entry, text that does not parse as a Single, and values outside
    ''' check_value's range, in that order, with a separate message for each.
    ''' </summary>
    Private Sub CheckTemperature(ByVal newValue As DataGridViewCellValidatingEventArgs)
        Dim ws As Single = 0
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a wind speed value", newValue)
            Exit Sub
        End If

        If Single.TryParse(newValue.FormattedValue.ToString(), ws) = False Then
            NotifyUserAndForceRedo("Daily wind speed must be a number", newValue)
            Exit Sub
        End If
        If Not check_value(ws) Then
            NotifyUserAndForceRedo("Daily wind speed (miles per day) must be a number between 0 and 2500.", newValue)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Accepts the -999 missing marker or any value from 0 to 2500 inclusive; for example, -5 and
    ''' 2500.5 are both rejected.
    ''' </summary>
    Private Function check_value(ByVal single_value As Single) As Boolean
        'Checks wind speed value against the limits
        Select Case single_value
            Case -999
                Return True
            Case 0 To 2500
                Return True
            Case Else
                Return False
        End Select
    End Function

    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        ' Setting Cancel keeps the cell in edit mode with the rejected text, so nothing reaches
        ' the DataTable.
        newValue.Cancel = True
    End Sub
End Class
