Option Strict Off
Option Explicit On
''' <summary>
''' Yearly frost dates (*.fd) of the station selected in frmClimInfo_Alternative: one grid row per
''' year with the last spring 28 and 32 deg F dates and the first fall 32 and 28 deg F dates, each
''' as MM/DD or -999 when missing.
''' </summary>
Partial Friend Class frmFrost2
  Inherits System.Windows.Forms.Form

  Dim StationID As String ' the selected station, trimmed as the loader stores it
  Dim dt As DataTable ' year (0), then the dates in the file's order: l28, l32, f32, f28
  Dim dgv_ready As Boolean ' False while the grid is being filled
  Dim dirty_flag As Boolean ' set when a date changes, cleared when saved
  ''' <summary>
  ''' The order matches dt columns 1 to 4, and each name with "m" or "d" added names the month or
  ''' day column of the stations_frostdate table, so load and save can convert each date with the
  ''' same loop.
  ''' </summary>
  Dim date_fields() As String = {"l28", "l32", "f32", "f28"}

  Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuCopyVisible_1.Click
    copyToClipboard(dgv_frost_dates)
  End Sub

  Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
    dgv_frost_dates.SelectAll()
  End Sub

  Private Sub frmFrost2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    dgv_ready = False
    dirty_flag = False
    ' The form relies on at least one item being selected in frmClimInfo_Alternative.ListView1,
    ' because SelectedItems(0) has nothing to index otherwise; the ID is its second subitem.
    StationID = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text)
    Label1.Text = "Annual frost dates for station: " & frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).Text)

    ' When loading fails, the form closes while dirty_flag is still False, so FormClosing asks
    ' nothing.
    If Not LoadFDFileIntoSourceDataset(fdfile) Then
      MsgBox("Error: Failed reading the frost date file (" & fdfile & ").  Please check the file.")
      Close()
      Exit Sub
    End If

    dt = New DataTable
    dt.Columns.Add("year", GetType(Int16))
    For Each field As String In date_fields
      dt.Columns.Add(field, GetType(String))
    Next
    ' Every year from fdminyr to fdmaxyr gets a row that starts as missing, so a row's index is
    ' its year minus fdminyr; with fdminyr 1950, year 1953 sits at index 3.
    For yr As Int16 = fdminyr To fdmaxyr
      dt.Rows.Add(yr, "-999", "-999", "-999", "-999")
    Next
    ' Single quotes are doubled so an ID such as A'B becomes the valid filter literal 'A''B'.
    For Each rw As DataRow In StateCUSourceDataSet.Tables("stations_frostdate").Select("id = '" & Replace(StationID, "'", "''") & "'")
      For Each field As String In date_fields
        ' A date counts as missing when either its month or its day is -999; otherwise month 5 and
        ' day 3 show as 05/03.
        If rw(field & "m") = -999 Or rw(field & "d") = -999 Then
          dt.Rows(rw("year") - fdminyr)(field) = "-999"
        Else
          dt.Rows(rw("year") - fdminyr)(field) = Format(rw(field & "m"), "00") & "/" & Format(rw(field & "d"), "00")
        End If
      Next
    Next

    With dgv_frost_dates
      .DataSource = dt
      .AllowUserToOrderColumns = False
      ' Every column first gets the shared style, and the year column is then narrowed and made
      ' read-only so each row stays tied to its year.
      For Each c As DataGridViewColumn In .Columns
        c.SortMode = DataGridViewColumnSortMode.NotSortable
        c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        c.Width = 110
      Next
      .Columns("year").HeaderText = "Year"
      .Columns("year").ReadOnly = True
      .Columns("year").Width = 45
      .Columns("l28").HeaderText = "Last Spring 28 F"
      .Columns("l32").HeaderText = "Last Spring 32 F"
      .Columns("f32").HeaderText = "First Fall 32 F"
      .Columns("f28").HeaderText = "First Fall 28 F"
    End With

    dgv_ready = True
  End Sub

  Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
    InpFile1 = fdfile
    frmInputFileInfo.ShowDialog()
  End Sub

  Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
    If Not Me.Validate Then
      Exit Sub
    End If
    ' Validate runs CellValidating on the current cell and returns False when that cell was
    ' rejected, so a bad entry is never saved.
    save()
    dirty_flag = False
  End Sub

  Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
    If Not Me.Validate Then
      Exit Sub
    End If
    SaveFileDialog1.Filter = "Frost dates (*.fd)|*.fd|All Files (*.*)|*.*"
    SaveFileDialog1.FilterIndex = 1
    ' The dialog opens with an empty name in the folder of the current frost date file.
    SaveFileDialog1.FileName = ""
    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(fdfile).DirectoryName
    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      ' fdfile changes first, so the data and the rewritten response file name the new file.
      fdfile = SaveFileDialog1.FileName
      save()
      dirty_flag = False
      ' The response file is reloaded, checked, copied and written back to Dimensions.rcufile with
      ' a header stamped with the time and user.
      LoadRCUDataIntoSourceDataSet()
      CheckRCUDataInSourceDataSet()
      CopyRCUCopiedRecordsFromSourceToTargetDataset()
      CopyRCUFileFromSourceToTargetDataset()
      CreateRCUFileFromTargetDataset(Dimensions.rcufile, "# Modified (updated fd file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
    End If
  End Sub

  ''' <summary>
  ''' Replaces the station's rows with one row per grid year and writes the whole file.
  ''' </summary>
  Private Sub save()
    ' Select returns an array, so deleting rows inside the loop is allowed; the station then has
    ' exactly one row per grid year.
    Dim fd_data As DataTable = StateCUSourceDataSet.Tables("stations_frostdate")
    For Each rw As DataRow In fd_data.Select("id = '" & Replace(StationID, "'", "''") & "'")
      rw.Delete()
    Next
    For Each grid_row As DataRow In dt.Rows
      Dim new_row As DataRow = fd_data.NewRow
      new_row("id") = StationID
      new_row("year") = grid_row("year")
      For Each field As String In date_fields
        Dim month, day As Short
        ' Text that doesn't parse, including -999, is stored as -999 for both month and day; 5/3
        ' is stored as month 5, day 3 and shows as 05/03 on the next load.
        If Not parse_date(grid_row(field), month, day) Then
          month = -999
          day = -999
        End If
        new_row(field & "m") = month
        new_row(field & "d") = day
      Next
      fd_data.Rows.Add(new_row)
    Next

    CopyFDCopiedRecordsFromSourceToTargetDataset()
    CopyFDFileFromSourceToTargetDataset()
    CreateFDFileFromTargetDataset(fdfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
  End Sub

  ''' <summary>
  ''' Reads a MM/DD date (month 1-12, day 1-31). -999 and anything else give False.
  ''' </summary>
  Private Function parse_date(ByVal text As String, ByRef month As Short, ByRef day As Short) As Boolean
    Dim parts() As String = Split(Trim(text), "/")
    ' The input is trimmed before splitting, so " 5/15 " gives True with month 5 and day 15, while
    ' "05/15/2000" has three parts and gives False.
    Return parts.Length = 2 AndAlso Int16.TryParse(parts(0), month) AndAlso Int16.TryParse(parts(1), day) AndAlso month >= 1 And month <= 12 And day >= 1 And day <= 31
  End Function

  ''' <summary>
  ''' RefreshEdit discards text still being typed, so only committed and validated cells are saved;
  ''' closing is never cancelled here.
  ''' </summary>
  Private Sub frmFrost2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    dgv_frost_dates.RefreshEdit()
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
  ''' Values filled in during load don't set dirty_flag, because dgv_ready is still False then.
  ''' </summary>
  Private Sub CellChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_frost_dates.CellValueChanged
    If dgv_ready Then
      dirty_flag = True
    End If
  End Sub

  Private Sub dgv_frost_dates_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv_frost_dates.CellValidating
    ' The read-only year column and the grid being filled are not validated.
    If Not dgv_ready Or e.ColumnIndex < 1 Then
      Exit Sub
    End If
    Dim month, day As Short
    ' Only the literal -999 (after trimming) or a valid MM/DD is accepted; cancelling keeps the
    ' user in the cell until the entry is fixed.
    If Trim(e.FormattedValue.ToString()) <> "-999" And Not parse_date(e.FormattedValue.ToString(), month, day) Then
      MessageBox.Show("A frost date must be entered as MM/DD (for example 05/15), or -999 for missing data.")
      e.Cancel = True
    End If
  End Sub

End Class
