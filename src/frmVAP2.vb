' Loads one station's daily vapor pressure records from a shared source dataset into an editable
' grid with one row per year and month, 31 day columns and a computed monthly average. The load
' step fills an array pre-set to -999, so days with no record appear as missing, then builds and
' binds the rows. dgv_ready turns off per-cell validation and change handling while the grid is
' filled or edited in bulk. dirty_flag tracks unsaved edits so closing can offer to save. Saving
' replaces the station's source rows, copies them to the target dataset and rewrites vapfile; Save
' As also rewrites rcufile.
Option Strict Off
Option Explicit On

Imports System.IO

Friend Class frmVAP2
	Inherits System.Windows.Forms.Form

    Private CurrentStructureIndex As Integer

    ''' <summary>
    ''' Backing table for the grid. Its column indexes (0 year, 1 month, 2 to 32 for days 1 to 31,
    ''' 33 average) are the positions that save, update_totals and the cell handlers rely on.
    ''' </summary>
    Dim dt As System.Data.DataTable

    ''' <summary>
    ''' While False, CellValueChanged and CellValidating do nothing, so bulk loads and edits skip
    ''' per-cell checks and average updates.
    ''' </summary>
    Dim dgv_ready As Boolean

    ''' <summary>
    ''' Set by any day-cell edit or bulk change and cleared after a save; FormClosing reads it to
    ''' decide whether to ask about saving.
    ''' </summary>
    Dim dirty_flag As Boolean

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        PublicFunctions.copyToClipboard(dgv_daily_values)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click

        ' Handlers are turned off so each pasted cell does not trigger validation and its own
        ' average update. Pasted values are limited to 0 to 100.
        dgv_ready = False
        If PublicFunctions.pasteFromClipboardCSVConstrained(dgv_daily_values, 0, 100) > 0 Then
            dirty_flag = True
            ' A positive result from the helper means cells may have changed, so every row's
            ' average is rebuilt at once, because the per-cell handler was off.
            update_all_totals()
        End If
        dgv_ready = True

    End Sub

    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        dgv_ready = False
        ' Uses the same 0 to 100 value limits as paste, plus the extra bounds 0 and 10. Averages
        ' are rebuilt only when the helper returns a positive count.
        If PublicFunctions.ScaleDataGridViewSelectionConstrained(dgv_daily_values, 0, 100, 0, 10) > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub

    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        dgv_ready = False
        ' Uses the same 0 to 100 value limits, plus the extra bounds -100 and 100.
        If PublicFunctions.ShiftDataGridViewSelectionConstrained(dgv_daily_values, 0, 100, -100, 100) > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub

    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
        dgv_daily_values.SelectAll()

    End Sub

    Private Sub frmVAP2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim row_params As String
        Dim i As Short

        Me.Cursor = Cursors.WaitCursor
        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()

        dgv_ready = False
        dirty_flag = False

        ' Reads the first selected item of the station list on frmClimInfo_Alternative. With no
        ' selection, SelectedItems.Item(0) throws, so this form assumes a station is selected.
        Label1.Text = "Historical daily vapor pressure for station: " & frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text & Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).Text)
        Label2.Text = "Values are historical daily vapor pressure in millibars.  " & _
            "-999 represents missing data." & vbCrLf & _
            "You MUST commit changes to a cell by pressing ""Enter"" or selecting a different cell. " & _
            "Changes that are not committed are not saved and are lost when the form closes. " & _
            "Pressing ""Esc"" before committing reverts the cell to its original value."

        ' Fills the stations_daily_vap source table from vapfile before it is queried below.
        LoadVAPFileIntoSourceDataset(vapfile)

        Dim dtSource As DataTable = StateCUSourceDataSet.Tables("stations_daily_vap")

        dt = New DataTable
        With dt
            .Columns.Add("year", GetType(Short))
            .Columns.Add("month", GetType(Short))
            For i = 1 To 31
                .Columns.Add("day" & i.ToString, GetType(Single))
            Next
            .Columns.Add("average", GetType(Single))
        End With

        ' VB array bounds are inclusive, so this holds one slot per year from vapminyr to
        ' vapmaxyr, 12 months and 31 days. For example, 1950 to 1952 gives 3 × 12 × 31 slots.
        Dim vap_values(vapmaxyr - vapminyr, 11, 30) As Single

        ' Every slot starts as -999, so days with no source record, and impossible dates such as
        ' February 30, show as missing.
        For i = 0 To CShort(vapmaxyr - vapminyr)
            For j As Short = 0 To 11
                For k As Short = 0 To 30
                    vap_values(i, j, k) = -999
                Next
            Next
        Next

        ' clear out the record search
        row_params = ""
        ' Single quotes are doubled to escape them in the DataTable.Select filter. For example, an
        ' id a'b becomes id = 'a''b'.
        row_params = "id = '" & Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text).Replace("'", "''") & "'"

        ' find matching VAP records in the source dataset for this id
        Dim foundRows() As DataRow = dtSource.Select(row_params)

        Dim row As DataRow
        For Each row In foundRows
            ' Source columns are read by position: 1 year, 2 month, 3 day, 4 value. A record whose
            ' year is outside vapminyr to vapmaxyr, or whose day is above 31, indexes past the
            ' array and throws.
            Dim year_index As Short = CShort(row.Item(1))
            Dim month_index As Short = CShort(row.Item(2))
            Dim day_index As Short = CShort(row.Item(3))
            Dim vap_val As Single = CSng(row.Item(4))

            ' Example: with vapminyr 1950, the record 1951-03-15 goes to slot (1, 2, 14).
            vap_values(year_index - vapminyr, month_index - 1, day_index - 1) = vap_val

        Next

        ' Rows are added year by year and then month by month, so the row for a given year and
        ' month sits at index (year - vapminyr) × 12 + month - 1.
        For i = vapminyr To vapmaxyr
            For j As Short = 1 To 12
                Dim dr As DataRow = dt.NewRow()
                dr("year") = i
                dr("month") = j
                For k As Short = 1 To 31
                    dr("day" & k.ToString) = vap_values(i - vapminyr, j - 1, k - 1)
                Next
                ' Placeholder only; update_all_totals fills the real average after binding.
                dr("average") = CDbl(0)
                dt.Rows.Add(dr)
            Next
        Next
        dgv_daily_values.DataSource = dt

        With dgv_daily_values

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

            For i = 1 To 31
                With .Columns("day" & i.ToString)
                    .Visible = True
                    .ReadOnly = False
                    .HeaderText = "Day " & i.ToString
                    ' DisplayIndex i + 1 places day i after Year and Month, so display order
                    ' matches column indexes 2 to 32.
                    .DisplayIndex = i + 1
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .DefaultCellStyle.Format = "###0.0"
                End With
            Next i

            With .Columns("average")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Average"
                .DisplayIndex = 33
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "###0.0"
                .Frozen = False
            End With
        End With

        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()
        ' Runs while dgv_ready is still False, so writing the averages does not mark the data as
        ' changed.
        update_all_totals()
        dgv_ready = True
        ' Cleared again so that values loaded from the file never count as unsaved edits.
        dirty_flag = False
        Me.Focus()
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub update_all_totals()
        For j As Short = 0 To dgv_daily_values.Rows.Count - 1
            update_totals(j)
        Next
    End Sub

    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
        Dim YAxisLabelString, XAxisLabelString As String

        YAxisLabelString = "Vapor Pressure (millibars)"
        XAxisLabelString = "Date"

        ' Sends the whole grid, a chart template name, the axis labels and the station label,
        ' which becomes the chart title.
        ExcelCharting.CreateExcelChartFromDailyClimateDataDataGridView(dgv_daily_values, "DailyClimateDataChart.xlt", XAxisLabelString, YAxisLabelString, Label1.Text)

    End Sub
    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click

        ' Puts the current vap file path into the shared variable InpFile1 before showing the file
        ' info dialog.
        InpFile1 = vapfile
        frmInputFileInfo.ShowDialog()

    End Sub
    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        ' Writes to the current vapfile path; Save As changes that path first.
        save()
        dirty_flag = False

    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click

        save_as()

    End Sub

    Private Sub save_as()

        SaveFileDialog1.Filter = "Historical daily vapor pressure (*.vap)|*.vap|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        ' The dialog opens in the folder of the file now being edited.
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(vapfile).DirectoryName

        If (SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ' vapfile is reassigned before save, so the new path receives the data and later saves
            ' go there too. Cancelling the dialog leaves everything unchanged.
            vapfile = SaveFileDialog1.FileName
            save()
            dirty_flag = False

            'do rcu copy from source to target
            LoadRCUDataIntoSourceDataSet()
            ' Reloads, checks and copies the RCU data, then writes rcufile with a header line, so
            ' that file is regenerated after the vap file name changed.
            CheckRCUDataInSourceDataSet()
            CopyRCUCopiedRecordsFromSourceToTargetDataset()
            CopyRCUFileFromSourceToTargetDataset()
            CreateRCUFileFromTargetDataset(rcufile, "# Modified (updated vap file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)

        End If
    End Sub

    Private Sub save()

        Dim j As Short

        ' remove records for this id from the source
        Dim dtSource As DataTable = StateCUSourceDataSet.Tables("stations_daily_vap")
        ' find matching VAP records in the source dataset for this id
        Dim foundRows() As DataRow = dtSource.Select("id = '" & Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text).Replace("'", "''") & "'")
        Dim row As DataRow
        For Each row In foundRows
            ' Delete marks the station's old rows as deleted, and later Select calls skip them.
            ' The grid rows added below replace them in full.
            row.Delete()
        Next

        ' add records in the grid view to the source dataset
        For j = 0 To CShort(dt.Rows.Count - 1)
            For k As Short = 2 To 32
                Dim dr As DataRow = dtSource.NewRow()
                dr("id") = Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text)
                dr("year") = dt.Rows.Item(j).Item(0)
                dr("month") = dt.Rows.Item(j).Item(1)
                ' Column k holds day k - 1; for example, column 2 is day 1.
                dr("day") = k - 1
                dr("vap_press") = dt.Rows.Item(j).Item(k)
                dtSource.Rows.Add(dr)
            Next
        Next

        'do vap copy from source to target
        CopyVAPCopiedRecordsFromSourceToTargetDataset()
        ' Source-to-target copies must happen before the file is written, because the file is
        ' built from the target dataset.
        CopyVAPFileFromSourceToTargetDataset()

        ' create vap file from target
        CreateVAPFileFromTargetDataset(vapfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)

    End Sub

    Private Sub frmVAP2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Dim message, title As String
        Dim myResult As DialogResult

        ' Answering No closes without saving. There is no option to cancel the close.
        If (dirty_flag) Then
            message = "Some values have been changed.  Do you want to save the changes before exiting?"
            title = "StateCU"
            myResult = MessageBox.Show(message, title, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If (myResult <> DialogResult.Yes) Then

            Else
                save()

            End If

        End If

        ' Empties the grid's table as the form closes.
        dt.Clear()

        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        ' Close raises FormClosing, which asks to save if there are unsaved edits.
        Me.Close()
    End Sub


    Private Sub dataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgv_daily_values.DataError

        ' Only parse failures during commit are reported. Other data errors are handled without a
        ' message.
        If (e.Exception IsNot Nothing) AndAlso ((e.Context And DataGridViewDataErrorContexts.Commit) <> 0) Then
            MessageBox.Show("Invalid cell entry.  Vapor pressure must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
        End If

    End Sub

    Private Sub CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_daily_values.CellValidated

        dgv_daily_values.Rows(e.RowIndex).ErrorText = Nothing

    End Sub

    Private Sub CellChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_daily_values.CellValueChanged
        If (dgv_ready) Then
            ' Columns 0, 1 and 33 (year, month, average) are excluded. Skipping 33 also keeps the
            ' average written by update_totals from setting dirty_flag or starting another update.
            Select Case e.ColumnIndex

                Case 0, 1, 33

                Case Else
                    dirty_flag = True
                    update_totals(e.RowIndex)
            End Select
        End If
    End Sub
    
    ''' <summary>
    ''' Averages only the days that exist in the row's month. February adds day 29 only in leap
    ''' years. Once any counted day is -999, the running sum stays -999 and the
    ''' average is reported as missing. Example: a 30-day month whose days sum to 450 gets 450 / 30
    ''' = 15.0.
    ''' </summary>
    Private Sub update_totals(ByVal row_index As Int16)
        Dim year_sum As Single = 0
        Dim count As Int16 = 0
        With Me.dgv_daily_values
            Dim day_value As Single
            ' add days 1 to 28
            For i As Int16 = 2 To 29
                day_value = Single.Parse(.Item(i, row_index).Value.ToString())
                ' Once a -999 is seen, the sum stays -999 and count stops growing for the rest of
                ' the row.
                If day_value = -999 Or year_sum = -999 Then
                    year_sum = -999
                Else
                    year_sum += day_value
                    count += 1
                End If

            Next

            Select Case .Item(1, row_index).Value
                Case 2 ' february
                    ' Day 29 is column 30. For example, year 2000 is a leap year and includes it;
                    ' 1900 does not.
                    If Date.IsLeapYear(CInt(.Item(0, row_index).Value)) Then
                        day_value = Single.Parse(.Item(30, row_index).Value.ToString())
                        If day_value = -999 Or year_sum = -999 Then
                            year_sum = -999
                        Else
                            year_sum += day_value
                            count += 1
                        End If
                    End If
                Case 4, 6, 9, 11 ' April, June, September, November
                    ' only add days 29 and 30
                    For i As Int16 = 30 To 31
                        day_value = Single.Parse(.Item(i, row_index).Value.ToString())
                        If day_value = -999 Or year_sum = -999 Then
                            year_sum = -999
                        Else
                            year_sum += day_value
                            count += 1
                        End If
                    Next
                Case Else
                    ' add all the rest of the days
                    For i As Int16 = 30 To 32
                        day_value = Single.Parse(.Item(i, row_index).Value.ToString())
                        If day_value = -999 Or year_sum = -999 Then
                            year_sum = -999
                        Else
                            year_sum += day_value
                            count += 1
                        End If
                    Next
            End Select


            If year_sum = -999 Then
                .Item(33, row_index).Value = -999.0
            Else
                ' Here count is between 28 and 31, never zero. For example, a January with every
                ' day at 10.0 gives 310 / 31 = 10.0.
                .Item(33, row_index).Value = year_sum / count
            End If
        End With
    End Sub

    Private Sub dataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv_daily_values.CellValidating

        ' Validation is skipped during bulk loads and edits; the bulk helpers apply their own
        ' limits.
        If (dgv_ready) Then
            Select Case e.ColumnIndex
                Case 0, 1, 33

                Case Else
                    CheckValue(e)

            End Select

        End If
    End Sub
    Private Sub CheckValue(ByVal newValue As DataGridViewCellValidatingEventArgs)
        Dim value As Single = 0


        ' A blank cell is rejected rather than treated as missing; a missing day must be entered
        ' as -999.
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a vapor pressure value", newValue)
            Return
        End If


        ' Parsing comes first and the range check second. For example, 150 gets the range message,
        ' abc gets the number message, and -999 is accepted.
        If Single.TryParse(newValue.FormattedValue.ToString(), value) AndAlso Not check_value(value) Then

            NotifyUserAndForceRedo("Daily vapor pressure (millibars) must be a number between 0 and 100.", newValue)

        ElseIf Not Single.TryParse(newValue.FormattedValue.ToString(), value) Then

            NotifyUserAndForceRedo("Daily vapor pressure must be a number", newValue)

        End If
    End Sub

    Private Function check_value(ByVal single_value As Single) As Boolean
        ' Case 0 To 100 includes both ends. -999 is the only value outside that range that is
        ' allowed, so -5 returns False.
        Select Case single_value
            Case -999
                Return True
            Case 0 To 100
                Return True
            Case Else
                Return False
        End Select
    End Function
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)

        ' Cancelling keeps focus in the cell until the user enters a valid value or presses Esc to
        ' undo the edit.
        newValue.Cancel = True
    End Sub

End Class
