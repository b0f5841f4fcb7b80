Option Explicit On

''' <summary>
''' Irrigation method and maximum pumping data of the current structure: one grid row per year of
''' the irrigation parameter yearly file (*.ipy), with the acreage by supply and irrigation method,
''' the maximum monthly pumping and the ground water mode. Saving rewrites the whole IPY file, with
''' this structure's values taken from the grid.
''' </summary>
Friend Class frmIPY2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index into StrID and Str_IDName: selid2 when iclim = 0, selid otherwise.
    ''' </summary>
    Dim CurrentStructureIndex As Integer
    ''' <summary>
    ''' Columns: year 0; acreage SW flood 1, SW sprinkler 2, SW and GW flood 3, SW and GW sprinkler
    ''' 4; the SW only total 5 and the SW and GW total 6 (computed); maximum pumping 7; GW mode 8.
    ''' The irrigated acreage chart reads this layout.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' While False (loading), CellValueChanged and CellValidating do nothing.
    ''' </summary>
    Dim dgv_ready As Boolean
    ''' <summary>
    ''' Set by an edit and cleared on load and after a save. FormClosing asks to save only when set.
    ''' </summary>
    Dim dirty_flag As Boolean

    Private Sub frmIPY2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Cursor = Cursors.WaitCursor
        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()

        dgv_ready = False
        dirty_flag = False

        'Assign local variable to identify current structure number
        If iclim = 0 Then
            CurrentStructureIndex = selid2
        Else
            CurrentStructureIndex = selid
        End If
        Label1.Text = "Irrigation Method and Maximum Pumping Data for Structure: " & Str_IDName(CurrentStructureIndex)

        'load the whole IPY file into the StateCUSourceDataSet tables
        Dim message As String = ""
        If ipyfile = "" Then
            message = "Error: Irrigation parameter file (*.IPY) not defined in response file (*.RCU).  Add an existing IPY file name to the response file."
        Else
            CompleteStateCUFileName(ipyfile)
            If Not My.Computer.FileSystem.FileExists(ipyfile) Then
                message = "Error: Failed reading the irrigation parameter file (" & ipyfile & ").  File does not exist."
            ElseIf Not LoadIPYFileIntoSourceDataset(ipyfile) Then
                message = "Error: Failed reading the irrigation parameter file (" & ipyfile & ").  Please check the file."
            End If
        End If

        Dim wdidselection As String = "wdid = '" & Trim(StrID(CurrentStructureIndex)) & "'"
        Dim resultset() As DataRow = Nothing
        If message = "" Then
            resultset = StateCUSourceDataSet.Tables("structures_irrigation_method").Select(wdidselection, "year")
            If resultset.Length = 0 Then
                message = "Error: Can not display data. This structure does not have any data in the irrigation parameter file (" & ipyfile & ")."
            End If
        End If
        If message <> "" Then
            MsgBox(message)
            ' FormClosing closes LoadingData.
            Close()
            Exit Sub
        End If

        dt = New DataTable
        dt.Columns.Add("year", GetType(Short))
        dt.Columns.Add("sw_flood_acreage", GetType(Single))
        dt.Columns.Add("sw_sprinkler_acreage", GetType(Single))
        dt.Columns.Add("sw_gw_flood_acreage", GetType(Single))
        dt.Columns.Add("sw_gw_sprinkler_acreage", GetType(Single))
        dt.Columns.Add("sw_acreage", GetType(Single))
        dt.Columns.Add("sw_gw_acreage", GetType(Single))
        dt.Columns.Add("max_monthly_pumping_af", GetType(Single))
        dt.Columns.Add("gwmode", GetType(Short))
        ' The loader adds one row to each of the three tables for every record it reads.
        For Each row As DataRow In resultset
            Dim yearselection As String = wdidselection & " and year = " & row("year").ToString
            dt.Rows.Add(row("year"), row("sw_flood_acreage"), row("sw_sprinkler_acreage"), row("sw_gw_flood_acreage"), row("sw_gw_sprinkler_acreage"), 0, 0, _
                StateCUSourceDataSet.Tables("structures_max_pumping").Select(yearselection)(0)("max_monthly_pumping_af"), _
                StateCUSourceDataSet.Tables("structures_gwmode").Select(yearselection)(0)("gwmode"))
        Next
        update_totals()

        With dgv_annual_values
            .DataSource = dt
            .AllowUserToOrderColumns = False
            Dim headers() As String = {"Year", "SW Flood", "SW Sprinkler", "SW+GW Flood", "SW+GW Sprinkler", "SW Total", "SW+GW Total", "Max Pumping", "GW Mode"}
            Dim j As Integer
            For j = 0 To dt.Columns.Count - 1
                With .Columns(j)
                    .HeaderText = headers(j)
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Width = 110
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Select Case j
                        Case 0
                            .ReadOnly = True
                            .Width = 40
                        Case 5, 6
                            .ReadOnly = True
                            .DefaultCellStyle.BackColor = System.Drawing.SystemColors.Control
                            .DefaultCellStyle.Format = "0.0"
                        Case 8
                            .Width = 65
                        Case Else
                            .DefaultCellStyle.Format = "0.0"
                    End Select
                End With
            Next
        End With

        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()
        dgv_ready = True
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Acreage and maximum pumping must not be negative; the ground water mode is a whole number
    ''' from 0 to 3.
    ''' </summary>
    Private Function check_value(ByVal column As Integer, ByVal single_value As Single) As Boolean
        If column = 8 Then Return single_value = Int(single_value) And single_value >= 0 And single_value <= 3
        Return single_value >= 0
    End Function

    Private Function bad_value_message(ByVal column As Integer) As String
        Select Case column
            Case 7
                Return "The maximum pumping must be a number of acre-feet per month, 0 or more."
            Case 8
                Return "The GW mode must be a whole number from 0 to 3."
            Case Else
                Return "An acreage must be a number of acres, 0 or more."
        End Select
    End Function

    Private Sub dgv_annual_values_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv_annual_values.CellValidating
        If dgv_ready And Not dgv_annual_values.Columns(e.ColumnIndex).ReadOnly Then
            Dim the_value As Single
            If Not Single.TryParse(e.FormattedValue.ToString(), the_value) OrElse Not check_value(e.ColumnIndex, the_value) Then
                MessageBox.Show(bad_value_message(e.ColumnIndex))
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub dgv_annual_values_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_annual_values.CellValueChanged
        ' The totals are written while dgv_ready is off, so they do not come back here.
        If dgv_ready Then
            dirty_flag = True
            dgv_ready = False
            update_totals()
            dgv_ready = True
        End If
    End Sub

    ''' <summary>
    ''' The SW only total is flood plus sprinkler with surface water only, and the SW and GW total
    ''' the same with ground water, as the IPY writer sums them.
    ''' </summary>
    Private Sub update_totals()
        For Each row As DataRow In dt.Rows
            row("sw_acreage") = row("sw_flood_acreage") + row("sw_sprinkler_acreage")
            row("sw_gw_acreage") = row("sw_gw_flood_acreage") + row("sw_gw_sprinkler_acreage")
        Next
    End Sub

    ''' <summary>
    ''' Finds the first editable value that is out of range, selects it and shows the message.
    ''' Returns True when every value is valid.
    ''' </summary>
    Private Function check_the_grid_values() As Boolean
        Dim r, c As Integer
        For r = 0 To dt.Rows.Count - 1
            For c = 1 To dt.Columns.Count - 1
                If c = 5 Or c = 6 Then Continue For
                If Not check_value(c, dt.Rows(r).Item(c)) Then
                    MsgBox(bad_value_message(c))
                    dgv_annual_values.Focus()
                    dgv_annual_values.CurrentCell = dgv_annual_values(c, r)
                    Return False
                End If
            Next
        Next
        Return True
    End Function

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        If Not Me.Validate() Then Exit Sub
        If check_the_grid_values() Then
            save()
            dirty_flag = False
        End If
    End Sub

    ''' <summary>
    ''' The new file name is given to ipyfile before the save, and the response file is then
    ''' rewritten to name it. Cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        If Not Me.Validate() Then Exit Sub
        If Not check_the_grid_values() Then Exit Sub

        SaveFileDialog1.Filter = "Irrigation parameter yearly file (*.ipy)|*.ipy|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = My.Computer.FileSystem.GetFileInfo(ipyfile).Name
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(ipyfile).DirectoryName
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ipyfile = SaveFileDialog1.FileName
            save()
            dirty_flag = False

            'modify and save the rcu with the new file name
            LoadRCUDataIntoSourceDataSet()
            CheckRCUDataInSourceDataSet()
            CopyRCUCopiedRecordsFromSourceToTargetDataset()
            CopyRCUFileFromSourceToTargetDataset()
            CreateRCUFileFromTargetDataset(rcufile, "# Modified (updated IPY file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
        End If
    End Sub

    ''' <summary>
    ''' Replaces this structure's irrigation method, maximum pumping and GW mode rows in the source
    ''' data set by the grid rows, then writes the whole IPY file from the target data set.
    ''' </summary>
    Private Sub save()
        Cursor = Cursors.WaitCursor
        SavingData.Show()
        SavingData.Cursor = Cursors.WaitCursor
        SavingData.Refresh()

        Dim wdid As String = Trim(StrID(CurrentStructureIndex))
        Dim tables() As DataTable = {StateCUSourceDataSet.Tables("structures_irrigation_method"), StateCUSourceDataSet.Tables("structures_max_pumping"), StateCUSourceDataSet.Tables("structures_gwmode")}
        For Each table As DataTable In tables
            For Each row As DataRow In table.Select("wdid = '" & wdid & "'")
                row.Delete()
            Next
        Next
        For Each row As DataRow In dt.Rows
            tables(0).Rows.Add(wdid, row("year"), row("sw_flood_acreage"), row("sw_sprinkler_acreage"), row("sw_gw_flood_acreage"), row("sw_gw_sprinkler_acreage"))
            tables(1).Rows.Add(wdid, row("year"), row("max_monthly_pumping_af"))
            tables(2).Rows.Add(wdid, row("year"), row("gwmode"))
        Next

        CopyIPYCopiedRecordsFromSourceToTargetDataset()
        CopyIPYFileFromSourceToTargetDataset()
        CreateIPYFileFromTargetDataset(ipyfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)

        SavingData.Cursor = Cursors.Default
        SavingData.Close()
        Cursor = Cursors.Default
    End Sub

    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
        If Not Me.Validate() Then Exit Sub
        If check_the_grid_values() Then
            CreateExcelChartFromAnnualIrrigatedAcreageDataGridView(dgv_annual_values, intGraphGW, "AnnualIrrigatedAcreageChart.xlt", "Year", "Acres", Label1.Text)
        End If
    End Sub

    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        InpFile1 = ipyfile
        frmInputFileInfo.ShowDialog()
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub frmIPY2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' RefreshEdit drops any uncommitted text in the cell being edited.
        dgv_annual_values.RefreshEdit()
        If dirty_flag Then
            If MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                If check_the_grid_values() Then
                    save()
                Else
                    eventArgs.Cancel = True
                    Exit Sub
                End If
            End If
        End If
        dirty_flag = False
        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()
    End Sub

End Class
