Option Strict Off
Option Explicit On
''' <summary>
''' Monthly precipitation (*.ppt) of the station selected in frmClimInfo_Alternative: one grid
''' row per year with the 12 months and the annual total.
''' </summary>
Partial Friend Class frmPrecip2
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Read from the first selected item of frmClimInfo_Alternative.ListView1, so that form must have
  ''' a selection when this one loads; save uses it to find and rewrite the station's rows in
  ''' stations_precip.
  ''' </summary>
  Dim StationID As String ' the selected station, trimmed as the loader stores it
  Dim dt As DataTable ' year (0), the 12 months (1-12) and the total (13)
  Dim dgv_ready As Boolean ' False while the grid is being filled or changed in bulk
  Dim dirty_flag As Boolean ' set when a value changes, cleared when saved

  Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuCopyVisible_1.Click
    copyToClipboard(dgv_monthly_values)
  End Sub

  ''' <summary>
  ''' Paste turns dgv_ready off, so CellChanged and CellValidating skip every pasted cell; the
  ''' totals are therefore recomputed for all rows afterwards, and only when the paste call returns
  ''' more than 0.
  ''' </summary>
  Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem1.Click
    dgv_ready = False
    ' The range matches check_value.
    If pasteFromClipboardCSVConstrained(dgv_monthly_values, 0, 100) > 0 Then
      dirty_flag = True
      update_all_totals()
    End If
    dgv_ready = True
  End Sub

  Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
    dgv_monthly_values.SelectAll()
  End Sub

  Private Sub frmPrecip2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    dgv_ready = False
    dirty_flag = False
    ' SelectedItems(0) fails if nothing is selected in that list.
    StationID = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text)
    Label1.Text = "Historical monthly precipitation for station: " & frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).Text)

    ' On a read failure the form closes before dt exists, and dirty_flag stays False, so
    ' FormClosing offers no save.
    If Not LoadPPTFileIntoSourceDataset(pptfile) Then
      MsgBox("Error: Failed reading the monthly precipitation file (" & pptfile & ").  Please check the file.")
      Close()
      Exit Sub
    End If

    dt = New DataTable
    dt.Columns.Add("year", GetType(Int16))
    ' The month columns are named month1 to month12 and sit at indices 1 to 12, so update_totals
    ' and save can use the month number as the column index.
    For mo As Int16 = 1 To 12
      dt.Columns.Add("month" & mo.ToString, GetType(Single))
    Next
    dt.Columns.Add("total", GetType(Single))

    ' Every month starts at -999, so months the file does not hold show as missing.
    For yr As Int16 = pptminyr To pptmaxyr
      ' One row per year from pptminyr to pptmaxyr, so a year's row index is year - pptminyr: with
      ' pptminyr 1950, a 1952 record goes to row 2.
      Dim new_row As DataRow = dt.NewRow
      new_row("year") = yr
      For mo As Int16 = 1 To 12
        new_row("month" & mo.ToString) = -999
      Next
      new_row("total") = 0.0
      dt.Rows.Add(new_row)
    Next
    ' Apostrophes are doubled so that an ID containing one still forms a valid filter string.
    For Each rw As DataRow In StateCUSourceDataSet.Tables("stations_precip").Select("id = '" & Replace(StationID, "'", "''") & "'")
      dt.Rows(rw("year") - pptminyr)("month" & rw("month").ToString) = rw("precip")
    Next

    Dim month_names() As String = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
    With dgv_monthly_values
      .DataSource = dt
      .AllowUserToOrderColumns = False
      For Each c As DataGridViewColumn In .Columns
        c.SortMode = DataGridViewColumnSortMode.NotSortable
        c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        c.DefaultCellStyle.Format = "##0.00"
        c.Width = 45
        ' For a water-year file, column 1 gives (0 + 9) Mod 12 = 9, "Oct", and column 4 gives (3 +
        ' 9) Mod 12 = 0, "Jan"; a calendar-year file maps column 1 straight to "Jan".
        If c.Index >= 1 And c.Index <= 12 Then
          ' A water-year file starts in October.
          c.HeaderText = month_names((c.Index - 1 + IIf(pptcalyr, 0, 9)) Mod 12)
        End If
      Next
      .Columns("year").HeaderText = "Year"
      ' The year column keeps plain formatting, not the two-decimal format set for every column
      ' above.
      .Columns("year").DefaultCellStyle.Format = ""
      .Columns("year").ReadOnly = True
      .Columns("total").HeaderText = "Total"
      .Columns("total").ReadOnly = True
      .Columns("total").Width = 55
    End With

    ' The totals are written while dgv_ready is still False, and dirty_flag is cleared again
    ' afterwards, so loading never leaves the form marked as changed.
    update_all_totals()
    dgv_ready = True
    dirty_flag = False
  End Sub

  Private Sub update_all_totals()
    For row_index As Integer = 0 To dt.Rows.Count - 1
      update_totals(row_index)
    Next
  End Sub

  ''' <summary>
  ''' The sum of the 12 months, or -999 when any month is missing.
  ''' </summary>
  Private Sub update_totals(ByVal row_index As Integer)
    Dim total As Single = 0
    For mo As Integer = 1 To 12
      ' The second test keeps -999 once it is reached: with months 1.0, -999 and 2.0, the total
      ' becomes -999 at month 2 and stays -999, so 2.0 is not added to it.
      If dt.Rows(row_index)(mo) = -999 Or total = -999 Then
        total = -999
      Else
        total = total + dt.Rows(row_index)(mo)
      End If
    Next
    dt.Rows(row_index)("total") = total
  End Sub

  Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
    ' Validate runs CellValidating on the current cell; if the cell is refused, no chart is made.
    If Not Me.Validate Then
      Exit Sub
    End If
    CreateExcelChartFromMonthlyDataGridView(dgv_monthly_values, Not pptcalyr, "MonthlyDiversionChart.xlt", "Date", "Precipitation (in)", Label1.Text)
  End Sub

  Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
    ' frmInputFileInfo shows the file named in InpFile1, so it is set before the dialog opens.
    InpFile1 = pptfile
    frmInputFileInfo.ShowDialog()
  End Sub

  Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
    If Not Me.Validate Then
      Exit Sub
    End If
    ' Values are only range-checked one cell at a time, as they are entered; save itself writes
    ' the grid as it stands.
    save()
    dirty_flag = False
  End Sub

  Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
    If Not Me.Validate Then
      Exit Sub
    End If
    SaveFileDialog1.Filter = "Monthly precipitation (*.ppt)|*.ppt|All Files (*.*)|*.*"
    SaveFileDialog1.FilterIndex = 1
    SaveFileDialog1.FileName = ""
    ' The dialog opens in the folder of the current precipitation file, with an empty file name.
    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(pptfile).DirectoryName
    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      ' pptfile changes first, so the data and the rewritten response file name the new file.
      pptfile = SaveFileDialog1.FileName
      save()
      dirty_flag = False
      ' The response file goes through the same chain as the data file: it is loaded into the
      ' source data set, checked, copied to the target data set and written to Dimensions.rcufile.
      LoadRCUDataIntoSourceDataSet()
      CheckRCUDataInSourceDataSet()
      CopyRCUCopiedRecordsFromSourceToTargetDataset()
      CopyRCUFileFromSourceToTargetDataset()
      CreateRCUFileFromTargetDataset(Dimensions.rcufile, "# Modified (updated ppt file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
    End If
  End Sub

  ''' <summary>
  ''' Replaces the station's rows with the grid's 12 months per year and writes the whole file.
  ''' </summary>
  Private Sub save()
    Dim ppt_data As DataTable = StateCUSourceDataSet.Tables("stations_precip")
    ' Select returns an array, so rows can be deleted while looping over it; deleted rows no
    ' longer match a later Select, so repeated saves do not leave duplicates.
    For Each rw As DataRow In ppt_data.Select("id = '" & Replace(StationID, "'", "''") & "'")
      rw.Delete()
    Next
    ' Each grid year becomes 12 records, one per month; a missing month is written as -999.
    For Each grid_row As DataRow In dt.Rows
      For mo As Int16 = 1 To 12
        Dim new_row As DataRow = ppt_data.NewRow
        new_row("id") = StationID
        new_row("year") = grid_row("year")
        new_row("month") = mo
        new_row("precip") = grid_row(mo)
        ppt_data.Rows.Add(new_row)
      Next
    Next

    ' The copied records and the file data go to the target data set first, because the PPT file
    ' is written from there.
    CopyPPTCopiedRecordsFromSourceToTargetDataset()
    CopyPPTFileFromSourceToTargetDataset()
    CreatePPTFileFromTargetDataset(pptfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
  End Sub

  ''' <summary>
  ''' The handler never cancels the close: Yes saves and No discards the changes, and in both cases
  ''' the form closes.
  ''' </summary>
  Private Sub frmPrecip2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    dgv_monthly_values.RefreshEdit()
    If dirty_flag Then
      If MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
        save()
      End If
      dirty_flag = False
    End If
  End Sub

  Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' The grid raises this when typed text cannot be converted to the column's Single type; handling
  ''' it replaces the grid's default error dialog.
  ''' </summary>
  Private Sub dgv_monthly_values_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgv_monthly_values.DataError
    MessageBox.Show("Invalid cell entry.  Precipitation must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
  End Sub

  Private Sub CellChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_monthly_values.CellValueChanged
    ' The total column is written by update_totals, so it is left out here.
    If dgv_ready And e.ColumnIndex >= 1 And e.ColumnIndex <= 12 Then
      dirty_flag = True
      update_totals(e.RowIndex)
    End If
  End Sub

  Private Sub dgv_monthly_values_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv_monthly_values.CellValidating
    ' The year and total columns are read-only and are not checked, and no checks run while the
    ' grid is being loaded or pasted into.
    If Not dgv_ready Or e.ColumnIndex < 1 Or e.ColumnIndex > 12 Then
      Exit Sub
    End If
    Dim value As Single
    ' The checks run in order: empty, then not a number, then out of range. For example, "-5"
    ' parses but fails check_value, while "-999" passes.
    If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
      NotifyUserAndForceRedo("Please enter a precipitation value", e)
    ElseIf Not Single.TryParse(e.FormattedValue.ToString(), value) Then
      NotifyUserAndForceRedo("A precipitation must be a number", e)
    ElseIf Not check_value(value) Then
      NotifyUserAndForceRedo("Monthly precipitation (inches) must be a number between 0 and 100, or -999 for missing data.", e)
    End If
  End Sub

  Private Function check_value(ByVal single_value As Single) As Boolean
    ' Accepts -999 and anything from 0 to 100 inclusive: 100 passes, while 100.5 and -1 fail.
    Return single_value = -999 Or (single_value >= 0 And single_value <= 100)
  End Function

  Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
    MessageBox.Show(errorMessage)
    ' Cancelling CellValidating keeps the focus in the cell until the user enters a valid value or
    ' presses Esc.
    newValue.Cancel = True
  End Sub

End Class
