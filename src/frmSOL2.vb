Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports excel = Microsoft.Office.Interop.Excel
Friend Class frmSOL2
	Inherits System.Windows.Forms.Form

    Dim CurrentStructureIndex As Integer


    Dim dt As DataTable
    Dim dgv_ready As Boolean
    Dim dirty_flag As Boolean

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        PublicFunctions.copyToClipboard(Me.dgv_daily_values)
    End Sub
    Private Sub PasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        ' This suppresses per-cell handling while the paste writes many cells. Totals are rebuilt
        ' once afterwards, and only if at least one record changed.
        dgv_ready = False
        Dim records_affected As Integer
        ' The bounds 0 and 5000 match the range check_value accepts for typed entries.
        records_affected = PublicFunctions.pasteFromClipboardCSVConstrained(Me.dgv_daily_values, 0, 5000)
        If (records_affected > 0) Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub
    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        dgv_ready = False
        Dim records_affected As Integer
        records_affected = PublicFunctions.ScaleDataGridViewSelectionConstrained(Me.dgv_daily_values, 0, 5000, 0, 100)
        If (records_affected > 0) Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub
    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        dgv_ready = False
        Dim records_affected As Integer
        records_affected = PublicFunctions.ShiftDataGridViewSelectionConstrained(Me.dgv_daily_values, 0, 5000, -1000, 1000)
        If (records_affected > 0) Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub
    Public Sub mnuSelectAllVisible_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSelectAllVisible.Click
        Me.dgv_daily_values.SelectAll()
    End Sub
    Private Sub frmSOL2_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        Dim i, yr, mo, dy As Short
        Dim single_value As Single
        Dim sol_table As DataTable
        Dim selstr As String
        Dim rows() As DataRow

        Me.Cursor = Cursors.WaitCursor
        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()

        'Populate label with information about which station is selected so users
        '  know
        dgv_ready = False
        dirty_flag = False
        Me.Label1.Text = "Historical daily solar radiation for station: " & frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).Text)

        'Populate the header stating what units are used
        Me.Label2.Text = "Values are historical daily solar radiation (units = lang)." & _
            "  -999 represents missing data." & vbCrLf & _
            "You MUST commit changes to a cell by pressing ""Enter"" or selecting a different cell." & _
            " Changes that are not committed are not saved and are lost when the form closes." & _
            " Pressing ""Esc"" before committing reverts the cell to its original value."

        'Load existing solar radiation data into the StateCU dataset
        Call LoadSOLFileIntoSourceDataset(solfile)

        'Table with the historical solar radiation values of all stations
        sol_table = StateCUSourceDataSet.Tables("stations_daily_sol")

        'Add column headings to a temporary data table
        dt = New DataTable
        ' The order of these Add calls fixes the column indices that update_totals, CellChanged,
        ' CellValidating and save use. Inserting a column shifts all of them.
        With dt
            With .Columns
                .Add("year", GetType(System.Int16))
                .Add("month", GetType(System.Int16))
                For i = 1 To 31
                    .Add("day" & i.ToString, GetType(System.Single))
                Next i
                .Add("average", GetType(System.Single)) ' Changed average to single
            End With

            'save solar radiation data in an array and initialize all values
            ' to -999 (default value indicating no data)
            Dim rd(solmaxyr - solminyr, 11, 30) As Single
            ' -999 marks missing data. Days with no record, including dates that do not exist such
            ' as 30 February, keep it.
            For yr = 0 To (solmaxyr - solminyr)
                For mo = 0 To 11
                    For dy = 0 To 30
                        rd(yr, mo, dy) = -999
                    Next dy
                Next mo
            Next yr

            'Load existing solar radiation data of the selected station
            selstr = ""
            ' Single quotes are doubled so an id containing a quote still forms a valid
            ' DataTable.Select expression.
            selstr = "id = '" & Replace(Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text), "'", "''") & "'"
            rows = sol_table.Select(selstr)
            For Each row As DataRow In rows

                'retrieve the data from the row
                yr = row.Item(1)
                mo = row.Item(2)
                dy = row.Item(3)
                ' Columns are read by position: 1 year, 2 month, 3 day, 4 value. A record whose
                ' year is outside solminyr to solmaxyr indexes outside rd and throws.
                single_value = row.Item(4)

                'store data in the data array
                rd(yr - solminyr, mo - 1, dy - 1) = single_value
            Next

            'Add all of the monthly rows to the data table
            For yr = solminyr To solmaxyr
                For mo = 1 To 12
                    Dim row As DataRow = .NewRow        'Create new row
                    row.Item("year") = yr
                    row.Item("month") = mo
                    For dy = 1 To 31
                        'add days of the month
                        row.Item("day" & dy.ToString) = rd(yr - solminyr, mo - 1, dy - 1)
                    Next dy
                    ' This is a placeholder that update_all_totals overwrites after binding.
                    row.Item("average") = 0
                    .Rows.Add(row)                      'add new row
                Next mo
            Next yr
        End With

        'Load the data grid view with data
        With Me.dgv_daily_values
            .DataSource = dt
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9) 'make gridview headers 9 point font
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)        'make gridview contents eight point font
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)        'make gridview rowheaders eight point font
            'Gridview Properties
            .AllowUserToOrderColumns = False 'off by default
            'Modify column properties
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
                    ' Day i sits at column index i + 1, so display order matches the indices
                    ' update_totals reads.
                    .DisplayIndex = i + 1
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .DefaultCellStyle.Format = "###0.0"
                End With
            Next
            With .Columns("average")                      'Modify Average Column 
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Average"
                .DisplayIndex = 33
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "###0.0"
                .Frozen = False
            End With
        End With


        ' hide the waiting screen
        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()

        ' This runs with dgv_ready still False, so filling the averages does not mark the form
        ' dirty.
        update_all_totals()

        dgv_ready = True
        ' The reset comes last so nothing done while loading counts as a user change.
        dirty_flag = False
        Me.Focus()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub update_all_totals()
        'Update the average values for all rows in the data grid view
        Dim i As Int16
        ' Row indices are passed as Int16, which caps the grid at 32767 rows, about 2730 years of
        ' months.
        For i = 0 To Me.dgv_daily_values.Rows.Count - 1
            update_totals(i)
        Next
    End Sub

    Public Sub mnuGraph_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuGraph.Click
        Dim xAxisTitle As String = "Date"
        Dim yAxisTitle As String = "Solar Radiation (lang)"
        Dim chartTitle As String = Me.Label1.Text
        Dim chartTemplate As String = "DailyClimateDataChart.xlt"
        ExcelCharting.CreateExcelChartFromDailyClimateDataDataGridView(Me.dgv_daily_values, chartTemplate, xAxisTitle, yAxisTitle, chartTitle)
    End Sub

    Public Sub mnuInputFileInfo_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuInputFileInfo.Click
        ' InpFile1 must be set before the dialog opens, since the dialog is shown modally right
        ' after.
        InpFile1 = solfile
        frmInputFileInfo.ShowDialog()
    End Sub

    Public Sub mnuSave_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuSave.Click
        save()
        Me.dirty_flag = False

    End Sub
    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        save_as()

    End Sub


    Private Sub save_as()

        SaveFileDialog1.Filter = "Historical daily solar radiation (*.sol)|*.sol|" & "All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(solfile).DirectoryName

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' solfile is replaced before save() so the data is written to the new path. The rcu
            ' file is then rewritten to reference that same path.
            solfile = SaveFileDialog1.FileName
            save()
            Me.dirty_flag = False

            'Modify rcu file to point at new sol file and bring to the top of the list of files
            Call LoadRCUDataIntoSourceDataSet()
            Call CheckRCUDataInSourceDataSet()
            Call CopyRCUCopiedRecordsFromSourceToTargetDataset()
            Call CopyRCUFileFromSourceToTargetDataset()
            Call CreateRCUFileFromTargetDataset(rcufile, "# Modified (updated sol file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
        End If

    End Sub

    Private Sub save()
        ' save data back to the sol file
        ' brute force method: delete existing records in the sol file and insert the new values
        ' based on the contents of the dt data table
        Dim i As Int16
        Dim j As Int16
        Dim dr As DataRow
        Dim r As DataRow
        Dim dt_sol As DataTable
        Dim rows() As DataRow

        ' remove existing records from the sol dataset
        dt_sol = StateCUSourceDataSet.Tables("stations_daily_sol")
        With dt_sol
            ' This needs the same station still selected in frmClimInfo_Alternative.ListView1.
            ' With nothing selected, SelectedItems(0) throws.
            rows = .Select("id = '" & Replace(Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text), "'", "''") & "'")

            For Each dr In rows
                dr.Delete()
            Next

            ' add new records in to the dataset based on the dt datatable
            For i = 0 To dt.Rows.Count - 1
                ' Columns 2 to 32 become days 1 to 31. So every month row writes 31 records,
                ' including -999 for days the month lacks. The average column is never saved.
                For j = 2 To 32
                    r = .NewRow
                    r("id") = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text)
                    r("year") = dt.Rows(i).Item(0)
                    r("month") = dt.Rows(i).Item(1)
                    r("day") = j - 1
                    r("solar_rad") = dt.Rows(i).Item(j)
                    .Rows.Add(r)
                Next
            Next
        End With
        'copy the source dataset to the target dataset
        Call CopySOLCopiedRecordsFromSourceToTargetDataset()
        Call CopySOLFileFromSourceToTargetDataset()

        'write out a new sol file based on the target dataset information
        Call CreateSOLFileFromTargetDataset(solfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
    End Sub

    Private Sub frmSOL2_FormClosing(eventSender As Object, eventArgs As FormClosingEventArgs) Handles MyBase.FormClosing

        If dirty_flag = True Then
            Dim response As System.Windows.Forms.DialogResult = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1)
            If response = System.Windows.Forms.DialogResult.Yes Then
                save()
            Else
                'do nothing
            End If
        End If

        ' dt is cleared only after the save prompt, because save() reads its rows.
        dt.Clear()

        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel

    End Sub

    Public Sub mnuExit_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuExit.Click

        Me.Close()

    End Sub

#Region "DataGridView Functions"

    Private Sub dataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgv_daily_values.DataError
        If e.Exception IsNot Nothing AndAlso (e.Context And DataGridViewDataErrorContexts.Commit) <> 0 Then
            MessageBox.Show("Invalid cell entry.  Solar radiation must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
        End If
    End Sub

    Private Sub CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_daily_values.CellValidated
        ' clear the row error in case the user presses ESC 
        dgv_daily_values.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub CellChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_daily_values.CellValueChanged

        ' Bulk edits and loading turn dgv_ready off so this handler neither marks the form dirty
        ' nor averages each cell one at a time. Writes to column 33 land in the excluded case, so
        ' update_totals cannot trigger itself.
        If (dgv_ready = True) Then
            ' get the column index of the cell that was just changed
            Select Case e.ColumnIndex()
                Case 0
                    'User did not change year column
                Case 1
                    'User did not change month column
                Case 33
                    'User did not change average column
                Case Else
                    'Recalculate average for particular row.
                    dirty_flag = True
                    update_totals(e.RowIndex)
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Averages one month row. It reads cells by column index, not display position, so it relies
    ''' on the layout built in Load: 0 year, 1 month, 2 to 32 days 1 to 31, 33 average.
    ''' </summary>
    Private Sub update_totals(ByVal row_index As Int16)

        'NOTE: This routine is very dependent on the the columns being in the same position.  If we change the order they are presented in
        'the datagrid, we MUST change this routine

        Dim sum As Single
        Dim count As Int16
        Dim single_value As Single
        Dim current_value As Object
        Dim i As Int16

        With dgv_daily_values

            sum = 0
            count = 0

            ' Columns 2 to 29 are days 1 to 28, which every month has. Any -999 makes the sum stay
            ' -999 for the rest of the row.
            For i = 2 To 29
                single_value = Single.Parse(.Item(i, row_index).Value.ToString)

                If single_value = -999 Or sum = -999 Then
                    sum = -999
                Else
                    sum = sum + single_value
                    count = count + 1
                End If
            Next

            ' February adds day 29 only in leap years. April, June, September and November add days
            ' 29 and 30. Every other month adds days 29 to 31.
            current_value = .Item(1, row_index).Value
            If current_value = 2 Then
                If Date.IsLeapYear(CInt(.Item(0, row_index).Value)) Then
                    single_value = Single.Parse(.Item(30, row_index).Value.ToString)
                    If single_value = -999 Or sum = -999 Then
                        sum = -999
                    Else
                        sum = sum + single_value
                        count = count + 1
                    End If
                End If
            ElseIf current_value = 4 Or current_value = 6 Or current_value = 9 Or current_value = 11 Then
                For i = 30 To 31
                    single_value = Single.Parse(.Item(i, row_index).Value.ToString)

                    If single_value = -999 Or sum = -999 Then
                        sum = -999
                    Else
                        sum = sum + single_value
                        count = count + 1
                    End If
                Next
            Else
                For i = 30 To 32
                    single_value = Single.Parse(.Item(i, row_index).Value.ToString)

                    If single_value = -999 Or sum = -999 Then
                        sum = -999
                    Else
                        sum = sum + single_value
                        count = count + 1
                    End If
                Next
            End If

            ' Count is at least 28 whenever the sum is not -999, so the division cannot be by
            ' zero. Example: a 30-day month at 400 each gives 12000 / 30 = 400. One -999 day makes
            ' the average -999.
            If sum <> -999 Then
                .Item(33, row_index).Value = sum / count
            Else
                .Item(33, row_index).Value = sum
            End If
        End With

    End Sub

    Private Sub dataGridView1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgv_daily_values.CellValidating

        ' Load binds the grid with dgv_ready False, so the initial values are not validated here.
        If (dgv_ready = True) Then

            ' get the column index of the cell that is being validated
            Select Case e.ColumnIndex()
                Case 0
                    'User did not change year column
                Case 1
                    'User did not change month column
                Case 33
                    'User did not change average column
                Case Else
                    CheckValue(e)
            End Select

        End If

    End Sub
    Private Sub CheckValue(ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)

        Dim single_value As Single = 0

        ' Setting Cancel keeps the cell in edit mode until a valid value is entered or Esc
        ' restores the original.
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a solar radiation value", newValue)
        ElseIf Single.TryParse(newValue.FormattedValue.ToString(), single_value) = True Then

            If check_value(single_value) = False Then
                NotifyUserAndForceRedo("Daily solar radiation (lang) must be a number between 0 and 5000.", newValue)
            End If
        Else
            NotifyUserAndForceRedo("Daily solar radiation must be a number", newValue)
        End If

    End Sub

    Private Function check_value(ByVal single_value As Single) As Boolean
        'check_value returns a value of false if it is not in an appropriate range

        Select Case single_value

            ' -999 is the only value below 0 accepted, because it marks missing data.
            Case -999
                Return True

            ' Both ends are inclusive, so 0 and 5000 are valid.
            Case 0 To 5000
                Return True

            Case Else
                Return False

        End Select

    End Function
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        ' Cancel the change so it will be reset to the original value with the appropriate error message.
        newValue.Cancel = True
    End Sub
#End Region

End Class
