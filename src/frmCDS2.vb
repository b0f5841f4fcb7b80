Option Strict Off
Option Explicit On
''' <summary>
''' Crop distribution (*.cds): the acreage of each crop of a structure or field, one grid column
''' per year. It opens on the structure selected in the calling form (selid2 when iclim = 0, else
''' selid), and the list at the top picks another one. With no crop distribution file named yet,
''' it starts an empty one for the analysis years, and Save asks for its name.
''' </summary>
Partial Friend Class frmCDS2
  Inherits System.Windows.Forms.Form

  Dim CurrentStructureIndex As Integer ' index into StrID and Str_IDName
  Dim dt As DataTable ' crop (0), then one acreage column per year named by the year
  Dim dgv_ready As Boolean ' False while the grid is being filled
  Dim dirty_flag As Boolean ' set when an acreage or crop changes, cleared when saved

  Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuCopyVisible_1.Click
    copyToClipboard(dgv_crop_acreage)
  End Sub

  Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
    dgv_crop_acreage.SelectAll()
  End Sub

  Private Sub frmCDS2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    dgv_ready = False
    dirty_flag = False
    dt = Nothing

    If cdsfile = "" Then
      ' The header record (years in columns 7-10 and 22-25) is kept with the copied records.
      StateCUSourceDataSet.Tables("cds_copied_records").Clear()
      StateCUSourceDataSet.Tables("structures_to_crops").Clear()
      cdsminyr = intInpBegYr
      cdsmaxyr = intInpEndYr
      StateCUSourceDataSet.Tables("cds_copied_records").Rows.Add(0, Space(6) & Format(cdsminyr, "0000") & Space(11) & Format(cdsmaxyr, "0000") & Space(7) & "CYR")
    ElseIf Not LoadCDSFileIntoSourceDataset(cdsfile) Then
      MsgBox("Error: Failed reading the crop distribution file (" & cdsfile & ").  Please check the file.")
      Close()
      Exit Sub
    End If

    If iclim = 0 Then
      CurrentStructureIndex = selid2
    Else
      CurrentStructureIndex = selid
    End If
    ' Run Simulation opens the form with no structure selected; it starts on the first one.
    If CurrentStructureIndex < 1 Then CurrentStructureIndex = 1

    StructureComboBox.Items.Clear()
    For i As Integer = 1 To NumStr
      StructureComboBox.Items.Add(Str_IDName(i))
    Next
    ' Selecting the structure fills the grid (StructureComboBox_SelectedIndexChanged).
    If CurrentStructureIndex <= NumStr Then StructureComboBox.SelectedIndex = CurrentStructureIndex - 1
  End Sub

  Private Sub StructureComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StructureComboBox.SelectedIndexChanged
    ' The edits of the structure shown so far are kept in the source tables until saved.
    If dt IsNot Nothing Then
      dgv_crop_acreage.EndEdit()
      keep_grid()
    End If
    CurrentStructureIndex = StructureComboBox.SelectedIndex + 1
    fill_grid()
  End Sub

  ''' <summary>
  ''' One row per crop of the current structure, in the order the file lists them; a year with no
  ''' acreage for the crop shows 0.
  ''' </summary>
  Private Sub fill_grid()
    dgv_ready = False
    Label1.Text = "Crop acreage (acres) for structure: " & Str_IDName(CurrentStructureIndex)
    dt = New DataTable
    dt.Columns.Add("crop", GetType(String))
    For yr As Integer = cdsminyr To cdsmaxyr
      dt.Columns.Add(yr.ToString, GetType(Single))
    Next
    For Each rw As DataRow In StateCUSourceDataSet.Tables("structures_to_crops").Select("wdid = '" & Replace(Trim(StrID(CurrentStructureIndex)), "'", "''") & "'")
      add_crop(rw("crop_name"))(rw("year").ToString) = rw("acreage")
    Next

    With dgv_crop_acreage
      .DataSource = dt
      .AllowUserToOrderColumns = False
      For Each c As DataGridViewColumn In .Columns
        c.SortMode = DataGridViewColumnSortMode.NotSortable
        c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        c.DefaultCellStyle.Format = "0.00"
        c.Width = 60
      Next
      .Columns("crop").HeaderText = "Crop"
      .Columns("crop").ReadOnly = True
      .Columns("crop").Width = 160
      .Columns("crop").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
      .Columns("crop").Frozen = True
    End With
    dgv_ready = True
  End Sub

  ''' <summary>
  ''' The grid row of a crop, added with 0 acres in every year when the crop is not there yet.
  ''' </summary>
  Private Function add_crop(ByVal crop_name As String) As DataRow
    Dim found() As DataRow = dt.Select("crop = '" & Replace(crop_name, "'", "''") & "'")
    If found.Length > 0 Then Return found(0)
    Dim new_row As DataRow = dt.NewRow
    new_row("crop") = crop_name
    For yr As Integer = cdsminyr To cdsmaxyr
      new_row(yr.ToString) = 0
    Next
    dt.Rows.Add(new_row)
    Return new_row
  End Function

  Public Sub mnuAddCrop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddCrop.Click
    If dt Is Nothing Then Exit Sub
    Dim crop_name As String = UCase(Trim(InputBox("Crop name, e.g. ALFALFA.TR21:", "StateCU - Add Crop")))
    If crop_name <> "" Then
      add_crop(crop_name)
      dirty_flag = True
    End If
  End Sub

  ''' <summary>
  ''' Replaces the current structure's rows in the source table with the grid: every crop in every
  ''' year, so the structure is listed in each year of the file.
  ''' </summary>
  Private Sub keep_grid()
    Dim crop_data As DataTable = StateCUSourceDataSet.Tables("structures_to_crops")
    Dim wdid As String = Trim(StrID(CurrentStructureIndex))
    For Each rw As DataRow In crop_data.Select("wdid = '" & Replace(wdid, "'", "''") & "'")
      rw.Delete()
    Next
    For Each grid_row As DataRow In dt.Rows
      For yr As Integer = cdsminyr To cdsmaxyr
        crop_data.Rows.Add(yr, wdid, grid_row("crop"), grid_row(yr.ToString))
      Next
    Next
  End Sub

  Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
    If Not Me.Validate Then
      Exit Sub
    End If
    CreateExcelChartFromAnnualCropAcreageDataGridView(dgv_crop_acreage, "CropDistributionChart.xlt", "Year", "Acres", Label1.Text)
  End Sub

  Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
    InpFile1 = cdsfile
    frmInputFileInfo.ShowDialog()
  End Sub

  Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
    If Not Me.Validate Then
      Exit Sub
    End If
    If cdsfile = "" Then
      save_as()
    Else
      save()
    End If
  End Sub

  Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
    If Not Me.Validate Then
      Exit Sub
    End If
    save_as()
  End Sub

  Private Sub save_as()
    SaveFileDialog1.Filter = "Crop distribution (*.cds)|*.cds|All Files (*.*)|*.*"
    SaveFileDialog1.FilterIndex = 1
    SaveFileDialog1.FileName = ""
    SaveFileDialog1.InitialDirectory = datapath
    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      ' cdsfile changes first, so the data and the rewritten response file name the new file.
      cdsfile = SaveFileDialog1.FileName
      save()
      LoadRCUDataIntoSourceDataSet()
      CheckRCUDataInSourceDataSet()
      CopyRCUCopiedRecordsFromSourceToTargetDataset()
      CopyRCUFileFromSourceToTargetDataset()
      CreateRCUFileFromTargetDataset(Dimensions.rcufile, "# Modified (updated cds file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
    End If
  End Sub

  Private Sub save()
    If dt Is Nothing Then Exit Sub
    keep_grid()
    CopyCDSCopiedRecordsFromSourceToTargetDataset()
    CopyCDSFileFromSourceToTargetDataset()
    CreateCDSFileFromTargetDataset(cdsfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
    dirty_flag = False
  End Sub

  Private Sub frmCDS2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    dgv_crop_acreage.RefreshEdit()
    If dirty_flag Then
      If MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
        If cdsfile = "" Then save_as() Else save()
      End If
      dirty_flag = False
    End If
  End Sub

  Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
    Me.Close()
  End Sub

  Private Sub dgv_crop_acreage_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgv_crop_acreage.DataError
    MessageBox.Show("Invalid cell entry.  Crop acreage must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
  End Sub

  Private Sub CellChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_crop_acreage.CellValueChanged
    If dgv_ready Then
      dirty_flag = True
    End If
  End Sub

  Private Sub dgv_crop_acreage_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv_crop_acreage.CellValidating
    If Not dgv_ready Or e.ColumnIndex < 1 Then
      Exit Sub
    End If
    Dim value As Single
    If Not Single.TryParse(e.FormattedValue.ToString(), value) OrElse value < 0 Then
      MessageBox.Show("Crop acreage must be a number of acres, 0 or more.")
      e.Cancel = True
    End If
  End Sub

End Class
