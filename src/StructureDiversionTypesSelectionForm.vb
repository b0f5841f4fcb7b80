Imports statecui.us.co.state.zalmenex.www

''' <summary>
''' Lets the user pick which of a structure's HydroBase diversion records to use. Load logs in to
''' the HydroBase web service and fetches the measurement types for the WDID. It copies only the
''' DivClass records, numbered from 1, into the shared wizard_structure_diversion_list table and
''' binds a grid in which only the tick column is editable. OK closes only when at least one row is
''' ticked. Preview opens a monthly preview of the highlighted row.
''' </summary>
Public Class StructureDiversionTypesSelectionForm

    ''' <summary>
    ''' Must be set before the form is shown; Load lists this structure's diversion records.
    ''' </summary>
    Private wd_id As String

    ''' <summary>
    ''' Load reads the value only once, so setting it after the form has loaded does not rebuild the
    ''' list.
    ''' </summary>
    Public Property WDID() As String
        Get
            Return wd_id
        End Get
        Set(ByVal value As String)
            wd_id = value
        End Set
    End Property

    ''' <summary>
    ''' Lists the structure's DivClass diversion records from HydroBase in
    ''' wizard_structure_diversion_list; the ticked ones (select_div) are summed into the
    ''' historical diversions when the scenario is written.
    ''' </summary>
    Private Sub StructureDiversionTypesSelectionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myWS As New StateCU
        Dim myLogin As New Login
        Dim myAuthHeader As New HbAuthenticationHeader

        Me.Cursor = Cursors.WaitCursor

        ' Each load logs in again. The login's user number and session ID form the header that
        ' authenticates the next call.
        myLogin = myWS.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)
        myAuthHeader.UserNum = myLogin.userNum
        myAuthHeader.SessionID = myLogin.sessionId.ToString()
        myWS.HbAuthenticationHeaderValue = myAuthHeader

        Dim measurements() As StructureMeasurementType = myWS.GetStructureMeasurementTypes(wd_id)

        Dim dt As DataTable = StateCUDataSet.Tables("wizard_structure_diversion_list")
        ' Clearing first removes rows left by an earlier structure, so the table only holds
        ' records of this WDID.
        dt.Clear()
        Dim divIndex As Int16 = 0
        For Each m As StructureMeasurementType In measurements
            ' Other measurement types are skipped, and divIndex counts only the kept records. For
            ' example, the types DivClass, another type, DivClass give div_index values 1 and 2.
            If m.measurementType = "DivClass" Then
                divIndex += 1
                Dim dr As DataRow = dt.NewRow
                ' Every record starts unticked, so the user must choose at least one before OK
                ' succeeds.
                dr("select_div") = False
                dr("wdid") = wd_id
                dr("div_index") = divIndex
                dr("measurementNum") = m.measurementNum
                dr("measurementType") = m.measurementType
                dr("identifier") = m.identifier
                dr("quality") = m.quality
                dr("source") = m.source
                dr("type") = m.type
                dr("timeStep") = m.timeStep
                dr("measurementCount") = m.measurementCount
                dr("startYear") = m.startYear
                dr("endYear") = m.endYear
                dt.Rows.Add(dr)
            End If
        Next

        With DiversionListDataGridView
            .DataSource = dt
            ' Every bound column is first hidden and made read-only. The five columns that follow
            ' are then shown, and only select_div becomes editable.
            For Each column As DataGridViewColumn In .Columns
                column.Visible = False
                column.ReadOnly = True
            Next
            With .Columns("select_div")
                .Visible = True
                .ReadOnly = False
                .Width = 25
                .HeaderText = ""
                .DisplayIndex = 0
            End With
            With .Columns("identifier")
                .Visible = True
                .Width = 280
                .HeaderText = "Identifier"
                .DisplayIndex = 1
            End With
            ' No DisplayIndex is set for the remaining three columns, so they keep their order
            ' among the bound columns after the tick and the identifier.
            With .Columns("startYear")
                .Visible = True
                .Width = 60
                .HeaderText = "Start"
            End With
            With .Columns("endYear")
                .Visible = True
                .Width = 60
                .HeaderText = "End"
            End With
            With .Columns("measurementCount")
                .Visible = True
                .Width = 60
                .HeaderText = "Count"
            End With
        End With

        Me.Text = "Select diversion records of structure " + wd_id
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A tick still being edited is committed to its row before the rows are read.
        DiversionListDataGridView.EndEdit()
        ' Commits a pending change on the current row to the DataTable, so that the Select below
        ' sees a tick the user has just made.
        Me.BindingContext(DiversionListDataGridView.DataSource).EndCurrentEdit()
        ' The filter keeps rows whose boolean select_div is True. If none are ticked, the form
        ' stays open.
        If StateCUDataSet.Tables("wizard_structure_diversion_list").Select("select_div").Length = 0 Then
            MsgBox("No diversion records selected.  Select one or more DivClass records from the list.")
            Exit Sub
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ' preview the monthly diversions of the current record
    Private Sub PreviewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewButton.Click
        ' CurrentRow is Nothing when the grid is empty, for example for a structure without
        ' DivClass records.
        If DiversionListDataGridView.CurrentRow Is Nothing Then Exit Sub
        Dim preview As New DiversionDataPreviewForm2
        With DiversionListDataGridView.CurrentRow
            ' The preview uses the highlighted row, whether or not it is ticked.
            preview.measurementNumber = .Cells("measurementNum").Value
            preview.measurementType = .Cells("measurementType").Value
            preview.identifier = .Cells("identifier").Value
        End With
        ' Show is modeless, so the selection form stays usable and several previews can be open at
        ' once.
        preview.Show()
    End Sub
End Class
