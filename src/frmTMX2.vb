Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTMX2
  Inherits System.Windows.Forms.Form


  Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
    copyToClipboard(dgv_daily_values)
  End Sub

  Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
    Dim count As Integer

    ' With dgv_ready False, CellChanged and CellValidating ignore the bulk change. Totals are
    ' recomputed once below, and only if something changed.
    dgv_ready = False

    ' The range matches check_value, so pasted values obey the same limits as typed ones.
    count = pasteFromClipboardCSVConstrained(dgv_daily_values, -150, 150)

    If count > 0 Then
      dirty_flag = True
      update_all_totals()
    End If

    dgv_ready = True
  End Sub
  Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click

    Dim count As Integer

    dgv_ready = False

    ' Uses the same -150 to 150 value range as check_value.
    count = ScaleDataGridViewSelectionConstrained(dgv_daily_values, -150, 150, -10, 10)

    If count > 0 Then
      dirty_flag = True
      update_all_totals()
    End If

    dgv_ready = True
  End Sub
  Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click

    Dim count As Integer

    dgv_ready = False

    ' Uses the same -150 to 150 value range as check_value.
    count = ShiftDataGridViewSelectionConstrained(dgv_daily_values, -150, 150, -100, 100)

    If count > 0 Then
      dirty_flag = True
      update_all_totals()
    End If

    dgv_ready = True

  End Sub
  Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click

    dgv_daily_values.SelectAll()

  End Sub

  Dim CurrentStructureIndex As Integer

  Dim dt As DataTable ' this is the datatable that ends up as the data source for the datagridview
  Dim dgv_ready As Boolean ' this flag is used to make sure we aren't dealing with events when the dgv is loading
  Dim dirty_flag As Boolean 'this flag is set when the data is modified, indicating that it needs to be saved
  Private Sub frmTMX2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    Me.Cursor = Cursors.WaitCursor
    LoadingData.Show()
    LoadingData.Cursor = Cursors.WaitCursor
    LoadingData.Refresh()

    'initialize the display
    dgv_ready = False
    dirty_flag = False
    ' This needs a selected item in frmClimInfo_Alternative.ListView1, otherwise SelectedItems(0)
    ' throws. save uses the same item to pick the station.
    Label1.Text = "Historical daily maximum temperature for station: " & frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text + Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).Text)

    Label2.Text = "Values are historical daily maximum temperature in deg F.  -999 represents missing data." & vbCrLf & _
                  "You MUST commit changes to a cell by pressing ""Enter"" or selecting a different cell. " & _
                  "Changes that are not committed are not saved and are lost when the form closes. Pressing ""Esc"" before committing reverts the cell to its original value."

    'fill the sorurce dataset with current file contents.
    LoadTMXFileIntoSourceDataset(Dimensions.tmxfile)

    'now, create a datatable from the tmx2 data that I want to display in the datagridview
    Dim tmx_data As DataTable = StateCUSourceDataSet.Tables("stations_daily_tmx")

    dt = New DataTable
    With dt
      .Columns.Add("year", GetType(System.Int16)) '0
      .Columns.Add("month", GetType(System.Int16)) '1

      For i As Int16 = 1 To 31
        .Columns.Add("day" + i.ToString, GetType(System.Single)) '2 - 32
      Next i

      .Columns.Add("average", GetType(System.Single)) '33

    End With

    'creat an array so I can add over duplicate data values if necesssary
    Dim tmx_array(CInt(tmxmaxyr - tmxminyr), 11, 30) As Single
    ' Every slot starts at -999 so days absent from the file show as missing. For example, 1950 to
    ' 2000 gives 51 years, which is 612 grid rows.
    For yr_index As Int16 = 0 To CInt(tmxmaxyr - tmxminyr)
      For mo_index As Int16 = 0 To 11
        For day_index As Int16 = 0 To 30
          tmx_array(yr_index, mo_index, day_index) = -999
        Next day_index
      Next mo_index
    Next yr_index

    'dump all tmx data into the temporary array (handles duplicate data)
    Dim selectExpr As String = ""
    ' Apostrophes are doubled for the DataTable.Select filter, so an id of AB'1 becomes 'AB''1'.
    selectExpr = "id = '" + Replace(Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text), "'", "''") + "'"

    Dim dr() As DataRow = tmx_data.Select(selectExpr)
    Dim rw As DataRow
    Dim yr, mo, day As Int16
    Dim val As Single

    Dim index As Integer
    Do While (index < dr.Length)
      rw = dr(index)

      ' Source columns are read by position (1 year, 2 month, 3 day, 4 value). A year outside
      ' tmxminyr to tmxmaxyr, a month outside 1-12 or a day outside 1-31 throws an index error.
      yr = rw.Item(1)
      mo = rw.Item(2)
      day = rw.Item(3)
      val = rw.Item(4)

      'if there is already a value in the array for this year, month and day, it is the result of a repeated data set, and we just overwrite the data.
      tmx_array(yr - tmxminyr, mo - 1, day - 1) = val

      index = index + 1
    Loop


    'copy temporary data into datatable  
    For yr = tmxminyr To tmxmaxyr
      For mo = 1 To 12
        Dim dr2 As DataRow = dt.NewRow
        dr2("year") = yr
        dr2("month") = mo
        For i As Int16 = 1 To 31
          dr2("day" + i.ToString) = tmx_array(yr - tmxminyr, mo - 1, i - 1)
        Next i
        ' This is a placeholder. The real averages are filled by update_all_totals once the grid
        ' is bound.
        dr2("average") = 0.0
        dt.Rows.Add(dr2)
      Next mo
    Next yr

    With dgv_daily_values
      .DataSource = dt
      .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9) 'set the format for the column headers
      .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8) 'set the format for the cells
      .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8) 'set the format for the cells

      .AllowUserToOrderColumns = False

      Dim c As DataGridViewColumn

      'set up the year column
      c = .Columns("year")
      c.Visible = True
      c.ReadOnly = True
      c.HeaderText = "Year"
      c.DisplayIndex = 0
      c.SortMode = DataGridViewColumnSortMode.NotSortable
      c.Frozen = False
      c = Nothing

      'set up the month column
      c = .Columns("month")
      c.Visible = True
      c.ReadOnly = True
      c.HeaderText = "Month"
      c.DisplayIndex = 1
      c.SortMode = DataGridViewColumnSortMode.NotSortable
      c.Frozen = False
      c = Nothing

      'set up the day columns
      For i As Int16 = 1 To 31
        c = .Columns("day" + i.ToString)
        c.Visible = True
        c.ReadOnly = False
        c.HeaderText = "Day " + i.ToString
        ' Days stay at display positions 2-32, matching the column indexes used by update_totals
        ' and the 0, 1, 33 exclusions.
        c.DisplayIndex = i + 1
        c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        c.SortMode = DataGridViewColumnSortMode.NotSortable
        c.DefaultCellStyle.Format = "###0.0"
        c = Nothing
      Next i

      'set up the average column
      c = .Columns("average")
      c.Visible = True
      c.ReadOnly = True
      c.HeaderText = "Average"
      c.DisplayIndex = 33
      c.SortMode = DataGridViewColumnSortMode.NotSortable
      c.DefaultCellStyle.Format = "###0.0"
      c.Frozen = False
      c = Nothing

    End With

    LoadingData.Cursor = Cursors.Default
    LoadingData.Close()
    ' Totals are written while dgv_ready is still False, and dirty_flag is reset afterwards, so
    ' the initial averages do not count as edits.
    update_all_totals()
    dgv_ready = True
    dirty_flag = False

    'bring the form to the front
    Me.BringToFront()

    Me.Cursor = Cursors.Default

  End Sub

  Private Sub update_all_totals()
    ' update_totals takes an Int16 row index, so more than 32767 rows (about 2730 years) would
    ' overflow.
    For row_index As Int16 = 0 To dgv_daily_values.Rows.Count - 1
      update_totals(row_index)
    Next
  End Sub

  Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
    Dim yAxisTitle As String
    Dim xAxisTitle As String

    ' Validate commits the current cell edit through CellValidating and fails while that cell
    ' holds an invalid value.
    If Not Me.Validate Then
      Exit Sub
    End If

    yAxisTitle = "Temperature (deg F)"
    xAxisTitle = "Date"
    CreateExcelChartFromDailyClimateDataDataGridView(dgv_daily_values, "DailyClimateDataChart.xlt", xAxisTitle, yAxisTitle, Label1.Text)
  End Sub
  Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
    InpFile1 = tmxfile
    frmInputFileInfo.ShowDialog()
  End Sub
  Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

    If Not Me.Validate Then
      Exit Sub
    End If

    save()
    dirty_flag = False
  End Sub


  
  Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
    If Not Me.Validate Then
      Exit Sub
    End If

    save_as()
  End Sub

  Private Sub save_as()
    SaveFileDialog1.Filter = "Historical daily maximum temperature (*.tmx)|*.tmx|All Files (*.*)|*.*"
    SaveFileDialog1.FilterIndex = 1
    SaveFileDialog1.FileName = ""
    ' tmxfile must already be a valid path, since its folder is used as the starting directory.
    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(tmxfile).DirectoryName

    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      ' tmxfile must change before save so the data goes to the new file.
      tmxfile = SaveFileDialog1.FileName

      save()
      dirty_flag = False

      ' This runs after tmxfile changes so the rewritten response file records the new tmx file
      ' name.
      LoadRCUDataIntoSourceDataSet()
      CheckRCUDataInSourceDataSet()
      CopyRCUCopiedRecordsFromSourceToTargetDataset()
      CopyRCUFileFromSourceToTargetDataset()
      CreateRCUFileFromTargetDataset(Dimensions.rcufile, "# Modified (updated tmx file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)

    End If
  End Sub

  Private Sub save()
    Dim tmx_data As DataTable = StateCUSourceDataSet.Tables("stations_daily_tmx")


    'because this data may have been extended, we need to wipe out all the data that is currently in the tmx dataset, then add back whatever
    'is in the datagridview
    With tmx_data
      ' Every row for this station is deleted and then rebuilt from the grid. Each grid row writes
      ' all 31 days, including -999 and impossible dates such as February 30, so 51 years write 51
      ' x 12 x 31 = 18972 records.
      Dim dr() As DataRow = .Select("id = '" + Replace(Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text), "'", "''") + "'")
      For i As Integer = 0 To dr.Length - 1
        Dim dr_temp As DataRow = dr(i)
        dr_temp.Delete()
      Next

      'now loop thru everything in the datatable
      For yr As Int16 = 0 To CInt(dt.Rows.Count - 1)
        For day As Int16 = 2 To 32
          Dim dr_temp As DataRow = tmx_data.NewRow
          dr_temp.Item("id") = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text)
          dr_temp.Item("year") = dt.Rows(yr).Item(0)
          dr_temp.Item("month") = dt.Rows(yr).Item(1)
          dr_temp.Item("day") = day - 1
          ' Grid columns 2-32 hold days 1-31, hence day - 1 above.
          dr_temp.Item("temp") = dt.Rows(yr).Item(day)
          tmx_data.Rows.Add(dr_temp)
        Next day
      Next yr

    End With

    CopyTMXCopiedRecordsFromSourceToTargetDataset()
    CopyTMXFileFromSourceToTargetDataset()
    CreateTMXFileFromTargetDataset(tmxfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)

  End Sub

  Private Sub frmTMX2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    Dim eventArgsCancel As Boolean = eventArgs.Cancel

    Dim x As DialogResult

    ' RefreshEdit discards an uncommitted cell edit, as Label2 warns.
    dgv_daily_values.RefreshEdit()

    If dirty_flag = True Then
      x = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
      If x = Windows.Forms.DialogResult.Yes Then
        'do not set the cancel flag
        save()
        dirty_flag = False
      Else
        dirty_flag = False
      End If

    End If

    If Not dt Is Nothing Then
      ' Clearing dt also empties the bound grid before the form goes away.
      dt.Clear()
    End If

    LoadingData.Cursor = Cursors.Default
    LoadingData.Close()

    ' The original Cancel value is restored, so this handler never stops the form from closing.
    eventArgs.Cancel = eventArgsCancel
  End Sub

  Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
    Me.Close()
  End Sub
  Private Sub dataGridView1_DataError(ByVal sender As Object, _
                                    ByVal e As DataGridViewDataErrorEventArgs) Handles dgv_daily_values.DataError

    If (e.Exception IsNot Nothing) AndAlso _
        (e.Context And DataGridViewDataErrorContexts.Commit) <> 0 Then
      MessageBox.Show("Invalid cell entry.  Temperature must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
    End If
  End Sub

  Private Sub CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_daily_values.CellValidated
    'Clear the row error in case the user presses ESC.  Also clear to get rid of any error condition after validation has occurred.
    dgv_daily_values.Rows(e.RowIndex).ErrorText = Nothing
  End Sub
  Private Sub CellChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_daily_values.CellValueChanged

    If dgv_ready = False Then
      Exit Sub
    End If

    ' Year, month and average are excluded. Update_totals writes column 33, so without this
    ' exclusion each average write would mark the data dirty and recurse.
    Select Case e.ColumnIndex
      Case 0, 1, 33
        Exit Sub
      Case Else
        'ok
    End Select

    dirty_flag = True
    update_totals(e.RowIndex)

  End Sub

  Private Sub update_totals(ByVal row_index As Int16)
    Dim total As Single
    Dim tot_values_temp As Int16
    Dim val_temp As Single

    With dgv_daily_values
      total = 0
      tot_values_temp = 0

      ' Columns 2-29 are days 1-28.
      For day As Int16 = 2 To 29 'note that day 1-28 are always valid regardless of the month
        val_temp = Single.Parse(.Item(day, row_index).Value.ToString)
        ' Once total is -999 it stays -999, so a single missing day makes the whole month's
        ' average -999.
        If val_temp = -999 Or total = -999 Then
          total = -999
        Else
          total = total + Single.Parse(.Item(day, row_index).Value.ToString)
          tot_values_temp = tot_values_temp + 1
        End If
      Next day

      ' Month     Number of Days
      '     1           31
      '     2           28
      '     3           31
      '     4           30
      '     5           31
      '     6           30
      '     7           31
      '     8           31
      '     9           30
      '    10           31
      '    11           30
      '    12           31

      Select Case .Item(1, row_index).Value
        ' Column 30, day 29, is added for February only in leap years.
        Case Is = 2 'February = 28 days
          If Date.IsLeapYear(CInt(.Item(0, row_index).Value)) Then
            val_temp = Single.Parse(.Item(30, row_index).Value.ToString)
            If val_temp = -999 Or total = -999 Then
              total = -999
            Else
              total = total + val_temp
              tot_values_temp = tot_values_temp + 1
            End If
          End If

        Case Is = 4, 6, 9, 11 '30 days months
          ' Columns 30-31 are days 29-30.
          For day As Int16 = 30 To 31
            val_temp = Single.Parse(.Item(day, row_index).Value.ToString)
            If val_temp = -999 Or total = -999 Then
              total = -999
            Else
              total = total + Single.Parse(.Item(day, row_index).Value.ToString)
              tot_values_temp = tot_values_temp + 1
            End If
          Next day
        Case Else
          ' Columns 30-32 are days 29-31.
          For day As Int16 = 30 To 32
            val_temp = Single.Parse(.Item(day, row_index).Value.ToString)
            If val_temp = -999 Or total = -999 Then
              total = -999
            Else
              total = total + Single.Parse(.Item(day, row_index).Value.ToString)
              tot_values_temp = tot_values_temp + 1
            End If
          Next day
      End Select

      If total = -999 Then
        .Item(33, row_index).Value = -999.0
      Else
        ' tot_values_temp is at least 28 here, so there is no division by zero. For example, a
        ' 30-day month of all 20.0 gives 600 / 30 = 20.0.
        .Item(33, row_index).Value = total / tot_values_temp
      End If

    End With

  End Sub

  Private Sub dataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv_daily_values.CellValidating

    If dgv_ready = False Then
      Exit Sub
    End If

    Select Case e.ColumnIndex
      Case 0, 1, 33
        Exit Sub
      Case Else
        'ok
    End Select

    CheckTemperature(e)

  End Sub
  Private Sub CheckTemperature(ByVal newValue As DataGridViewCellValidatingEventArgs)
    Dim temperature As Single

    temperature = 0.0

    ' Confirm that the new value is a number.  If so, set the cell value
    If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
      NotifyUserAndForceRedo("Please enter a temperature value", newValue)
    ElseIf Single.TryParse(newValue.FormattedValue.ToString(), temperature) Then
      If Not check_value(temperature) Then
        NotifyUserAndForceRedo("Daily max temperature (deg F) must be a number between -150 and 150.", newValue)
      End If
    Else
      NotifyUserAndForceRedo("A temperature must be a number", newValue)
    End If

  End Sub

  Private Function check_value(ByVal single_value As Single) As Boolean
    Select Case single_value
      ' -999 is checked first because it lies outside -150 to 150 but marks missing data.
      Case Is = -999
        Return True
      Case Is < -150, Is > 150
        Return False
      Case Else
        Return True
    End Select
  End Function

  Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)

    MessageBox.Show(errorMessage)
    ' Cancelling keeps focus in the cell until a valid value is entered or Esc reverts it.
    newValue.Cancel = True   'don't allow the user to leave until the values are okay
  End Sub

End Class
