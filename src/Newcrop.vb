Option Strict Off
Option Explicit On

''' <summary>
''' Edit > Crop Characteristics/Coefficients. Lists the crops of the scenario's coefficient file
''' (kbcfile for ioption 1, kpmfile for ioption 5), then any crop found only in the crop
''' characteristics file (cchfile). The chosen crop's characteristics are shown and edited here and
''' saved to the .cch; Crop Coefficients sets icrop1, cropname and LongCropName and opens
''' frmCropCoef on it. frmCropCoef closes this form after it saves.
''' </summary>
Friend Class Newcrop

    ''' <summary>The crop_characteristics columns shown in the grid, in order, and their labels.</summary>
    Private ReadOnly characteristicColumns() As String = {"PlantingMonth", "PlantingDay", "HarvestMonth", "HarvestDay", "DaysToFullCover", "SeasonLength", "EarlyMoistureTempF", "LateMoistureTempF", "MADLevel", "RootZoneInit", "RootZoneMax", "AWHCapacity", "MaxApplDepth", "SpringFrostDateFlag", "FallFrostDateFlag", "AlfalfaCut2Days", "AlfalfaCut3Days"}
    Private ReadOnly characteristicLabels() As String = {"Planting Month", "Planting Day", "Harvest Month", "Harvest Day", "Days to Full Cover", "Length of Season (days)", "Temperature Early Moisture (F)", "Temperature Late Moisture (F)", "Management Allowable Deficit Level", "Initial Root Zone Depth (ft)", "Maximum Root Zone Depth (ft)", "Available Water Holding Capacity", "Maximum Application Depth", "Spring Frost Flag (0 mean, 1 28F, 2 32F)", "Fall Frost Flag (0 mean, 1 28F, 2 32F)", "Days to First Cut (alfalfa)", "Days Between Cuts (alfalfa)"}
    ''' <summary>
    ''' The number of crops read from the coefficient file. List entry i below it is cropdata(i + 1);
    ''' entries from it on are crops of the .cch that have no coefficients.
    ''' </summary>
    Dim coefficientCropCount As Short
    ''' <summary>The crop_characteristics row shown in the grid, or Nothing.</summary>
    Dim cropRow As DataRow
    ''' <summary>False while the grid is being filled, so cell events only act on user edits.</summary>
    Dim dgv_ready As Boolean
    Dim dirty_flag As Boolean

    Private Sub Newcrop_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short

        dirty_flag = False
        ischg = 0
        coefficientCropCount = 0
        Select Case ioption
            Case 1
                If kbcfile <> "" AndAlso GetCropListFromKBCfile() Then coefficientCropCount = intKBCcount
            Case 5
                If kpmfile <> "" AndAlso GetCropListFromKPMfile() Then coefficientCropCount = intKPMcount
        End Select
        LoadCCHFileIntoSourceDataset(cchfile)

        CropListBox.Items.Clear()
        For i = 1 To coefficientCropCount
            CropListBox.Items.Add(Trim(cropdata(i)))
        Next i
        For Each row As DataRow In StateCUSourceDataSet.Tables("crop_characteristics").Rows
            If Not CropListBox.Items.Contains(row("crop_name")) Then CropListBox.Items.Add(row("crop_name"))
        Next
        If CropListBox.Items.Count > 0 Then CropListBox.SelectedIndex = 0

        ' A reserved crop characteristics file name disables Save; Save As stays available.
        Call ReserveCheck(cchfile)
        mnuSave.Enabled = (flgFN = 0)
    End Sub

    Private Sub CropListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CropListBox.SelectedIndexChanged
        Dim i As Integer

        ' Only crops of the coefficient file have coefficients to open.
        cmdCoefficients.Enabled = (CropListBox.SelectedIndex >= 0 And CropListBox.SelectedIndex < coefficientCropCount)

        dgv_ready = False
        DataGridView1.Rows.Clear()
        Dim rows() As DataRow = StateCUSourceDataSet.Tables("crop_characteristics").Select("crop_name = '" & Replace(CropListBox.Text, "'", "''") & "'")
        cropRow = Nothing
        If rows.Length > 0 Then
            cropRow = rows(0)
            ' The alfalfa cutting fields are shown only where the file holds them.
            For i = 0 To characteristicColumns.Length - 1
                If Not IsDBNull(cropRow(characteristicColumns(i))) Then
                    DataGridView1.Rows(DataGridView1.Rows.Add(characteristicLabels(i), cropRow(characteristicColumns(i)))).Tag = characteristicColumns(i)
                End If
            Next
        End If
        Label2.Text = "Crop characteristics: " & If(cropRow Is Nothing, "(not in the crop characteristics file)", CropListBox.Text)
        dgv_ready = True
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        If dgv_ready = True And e.ColumnIndex = 1 Then
            If Not IsNumeric(e.FormattedValue) Then
                MessageBox.Show("Crop characteristic must be a number")
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If dgv_ready = True And e.ColumnIndex = 1 Then
            cropRow(DataGridView1.Rows(e.RowIndex).Tag) = Val(DataGridView1.Item(1, e.RowIndex).Value)
            dirty_flag = True
        End If
    End Sub

    ''' <summary>
    ''' Opens frmCropCoef on the selected crop of the coefficient file. icrop1 is its index in
    ''' cropdata, cropname its trimmed name and LongCropName the base name with the long form of
    ''' the coefficient method extension, e.g. "ALFALFA (SCS TR21)".
    ''' </summary>
    Private Sub cmdCoefficients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCoefficients.Click, CropListBox.DoubleClick
        Dim baseName As String = ""
        Dim extension As String = ""

        If CropListBox.SelectedIndex < 0 Or CropListBox.SelectedIndex >= coefficientCropCount Then Exit Sub
        icrop1 = CropListBox.SelectedIndex + 1
        cropname = Trim(cropdata(icrop1))
        PublicFunctions.ParseCropName(cropname, ".", baseName, extension)
        LongCropName = baseName
        If extension <> "" Then LongCropName = baseName & " (" & GetLongCropNameExtension(extension) & ")"

        frmCropCoef.ShowDialog()
    End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        If Me.Validate = False Then Exit Sub
        SaveCCHfile()
    End Sub

    Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
        If Me.Validate = False Then Exit Sub
        CommonDialog1Save.Filter = "Crop Characteristics File (*.cch)|*.cch|All Files (*.*)|*.*"
        CommonDialog1Save.FilterIndex = 1
        CommonDialog1Save.FileName = ""
        CommonDialog1Save.InitialDirectory = datapath
        CommonDialog1Save.Title = "Save Crop Characteristics File"
        If CommonDialog1Save.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ReserveCheck(CommonDialog1Save.FileName)
        If flgFN = 1 Then
            MsgBox("Reserved Filename - Select a different filename.")
            Exit Sub
        End If
        cchfile = CommonDialog1Save.FileName
        SaveCCHfile()
        mnuSave.Enabled = True
        ' frmScenSave offers to save the scenario with the new file name.
        scenfl = cchfile
        frmScenSave.ShowDialog()
    End Sub

    Private Sub SaveCCHfile()
        CopyCCHCopiedRecordsFromSourceToTargetDataset()
        CopyCCHFileFromSourceToTargetDataset()
        CreateCCHFileFromTargetDataset(cchfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
        dirty_flag = False
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub Newcrop_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An uncommitted cell edit is dropped; committed changes may be saved first.
        DataGridView1.RefreshEdit()
        If dirty_flag = True And mnuSave.Enabled = True Then
            If MessageBox.Show("Some crop characteristics have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                SaveCCHfile()
            End If
        End If
        dirty_flag = False
    End Sub

End Class
