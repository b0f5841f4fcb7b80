Option Explicit On

''' <summary>
''' Efficiency data of the current structure: one grid row per year of the irrigation parameter
''' yearly file (*.ipy), with the canal (delivery), flood and sprinkler efficiencies as fractions.
''' Saving rewrites the whole IPY file, with this structure's efficiencies taken from the grid.
''' </summary>
Friend Class frmEff2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index into StrID and Str_IDName: selid2 when iclim = 0, selid otherwise.
    ''' </summary>
    Dim CurrentStructureIndex As Integer
    Dim dt As DataTable
    ''' <summary>
    ''' While False (loading), CellValueChanged and CellValidating do nothing.
    ''' </summary>
    Dim dgv_ready As Boolean
    ''' <summary>
    ''' Set by an edit and cleared on load and after a save. FormClosing asks to save only when set.
    ''' </summary>
    Dim dirty_flag As Boolean

    Private Sub frmEff2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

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
        Label1.Text = "Efficiency Data for Structure: " & Str_IDName(CurrentStructureIndex)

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

        Dim resultset() As DataRow = Nothing
        If message = "" Then
            resultset = StateCUSourceDataSet.Tables("structures_efficiency").Select("wdid = '" & Trim(StrID(CurrentStructureIndex)) & "'", "year")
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

        'one row per year: year, canal, flood and sprinkler efficiency
        dt = New DataTable
        dt.Columns.Add("year", GetType(Short))
        dt.Columns.Add("canal_efficiency", GetType(Single))
        dt.Columns.Add("flood_efficiency", GetType(Single))
        dt.Columns.Add("sprinkler_efficiency", GetType(Single))
        For Each row As DataRow In resultset
            dt.Rows.Add(row("year"), row("canal_efficiency"), row("flood_efficiency"), row("sprinkler_efficiency"))
        Next

        With dgv_annual_values
            .DataSource = dt
            .AllowUserToOrderColumns = False
            Dim headers() As String = {"Year", "Canal Efficiency", "Flood Efficiency", "Sprinkler Efficiency"}
            Dim j As Integer
            For j = 0 To dt.Columns.Count - 1
                With .Columns(j)
                    .HeaderText = headers(j)
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Width = 110
                    If j = 0 Then
                        .ReadOnly = True
                        .Width = 50
                    Else
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        .DefaultCellStyle.Format = "0.00"
                    End If
                End With
            Next
        End With

        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()
        dgv_ready = True
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' An efficiency is a fraction from 0 to 1 inclusive.
    ''' </summary>
    Private Function check_value(ByVal single_value As Single) As Boolean
        Return single_value >= 0 And single_value <= 1
    End Function

    Private Const bad_value_message As String = "An efficiency must be a number between 0 and 1 (a fraction)."

    Private Sub dgv_annual_values_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv_annual_values.CellValidating
        If dgv_ready And e.ColumnIndex > 0 Then
            Dim the_value As Single
            If Not Single.TryParse(e.FormattedValue.ToString(), the_value) OrElse Not check_value(the_value) Then
                MessageBox.Show(bad_value_message)
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub dgv_annual_values_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_annual_values.CellValueChanged
        If dgv_ready Then dirty_flag = True
    End Sub

    ''' <summary>
    ''' Finds the first value read from the file that is out of range, selects it and shows the
    ''' message. Returns True when every value is valid.
    ''' </summary>
    Private Function check_the_grid_values() As Boolean
        Dim r, c As Integer
        For r = 0 To dt.Rows.Count - 1
            For c = 1 To dt.Columns.Count - 1
                If Not check_value(dt.Rows(r).Item(c)) Then
                    MsgBox(bad_value_message)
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
    ''' Replaces this structure's efficiency rows in the source data set by the grid rows, then
    ''' writes the whole IPY file from the target data set.
    ''' </summary>
    Private Sub save()
        Cursor = Cursors.WaitCursor
        SavingData.Show()
        SavingData.Cursor = Cursors.WaitCursor
        SavingData.Refresh()

        Dim wdid As String = Trim(StrID(CurrentStructureIndex))
        Dim table As DataTable = StateCUSourceDataSet.Tables("structures_efficiency")
        For Each row As DataRow In table.Select("wdid = '" & wdid & "'")
            row.Delete()
        Next
        For Each row As DataRow In dt.Rows
            table.Rows.Add(wdid, row("year"), row("canal_efficiency"), row("flood_efficiency"), row("sprinkler_efficiency"))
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
            CreateExcelChartFromAnnualStructureEfficiencyDataGridView(dgv_annual_values, "AnnualEfficiencyChart.xlt", "Year", "Efficiency (fraction)", Label1.Text)
        End If
    End Sub

    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        InpFile1 = ipyfile
        frmInputFileInfo.ShowDialog()
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub frmEff2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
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
