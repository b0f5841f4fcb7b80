' Shows the details of the first structure returned for the form's WDID, followed by that WDID's
' measurement types, as a list of parameter/value rows. On load it logs in to the StateCU web
' service and attaches the returned user number and session ID as the authentication header on the
' same client. It then fetches the data, builds a DataTable and binds it to the grid. WDID must be
' assigned before the form loads, because Load reads the backing field directly.
Imports statecui.us.co.state.zalmenex.www

Public Class StructureDataPreviewForm

    ''' <summary>
    ''' Backing field for WDID, passed unchanged to each web service lookup.
    ''' </summary>
    Private wd_id As String

    Public Property WDID() As String
        Get
            Return Me.wd_id
        End Get
        Set(ByVal s As String)
            Me.wd_id = s
        End Set

    End Property

    Private Sub StructureDataPreviewForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pg As New StateCU
        Dim response As New Login
        Dim header As New HbAuthenticationHeader
        ' Login must come first because the header values are taken from this response.
        response = pg.StateCuLogin(hbws_username, hbws_password)
        header.UserNum = response.userNum
        header.SessionID = response.sessionId.ToString
        ' Assigning the header to the client makes the following calls on pg carry this session.
        pg.HbAuthenticationHeaderValue = header
        ' The wait cursor covers the data calls, and both branches below restore the default.
        Cursor = Cursors.WaitCursor
        Dim s As statecui.us.co.state.zalmenex.www.[Structure]()
        s = pg.GetStructureList_WDID(wd_id)
        ' When the lookup returns Nothing, the grid stays unbound and the form keeps its title.
        If Not s Is Nothing Then
            Dim sd As statecui.us.co.state.zalmenex.www.StructureMeasurementType() = pg.GetStructureMeasurementTypes(wd_id)
            Dim dt As New System.Data.DataTable
            With dt
                .Columns.Add("parameter", GetType(String))
                .Columns.Add("value", GetType(String))
            End With
            Dim dr As System.Data.DataRow
            ' Every fixed row reads only the first element of the structure array, so any further
            ' elements are not displayed.
            dr = dt.NewRow
            dr.Item("parameter") = "Structure Name"
            dr.Item("value") = s(0).structureName
            dt.Rows.Add(dr)
            dr = dt.NewRow
            dr.Item("parameter") = "Structure ID (WDID)"
            dr.Item("value") = s(0).wdid
            dt.Rows.Add(dr)
            dr = dt.NewRow
            dr.Item("parameter") = "County"
            dr.Item("value") = s(0).county
            dt.Rows.Add(dr)
            dr = dt.NewRow
            dr.Item("parameter") = "Division"
            dr.Item("value") = s(0).div
            dt.Rows.Add(dr)
            dr = dt.NewRow
            dr.Item("parameter") = "Elevation"
            dr.Item("value") = s(0).elev
            dt.Rows.Add(dr)
            dr = dt.NewRow
            dr.Item("parameter") = "Latitude"
            dr.Item("value") = s(0).latdecdeg
            dt.Rows.Add(dr)
            dr = dt.NewRow
            dr.Item("parameter") = "Longitude"
            dr.Item("value") = s(0).longdecdeg
            dt.Rows.Add(dr)
            dr = dt.NewRow
            dr.Item("parameter") = "UTM X"
            dr.Item("value") = s(0).UTM_x
            dt.Rows.Add(dr)
            dr = dt.NewRow
            dr.Item("parameter") = "UTM Y"
            dr.Item("value") = s(0).UTM_y
            dt.Rows.Add(dr)
            dr = dt.NewRow
            dr.Item("parameter") = "Structure Type"
            dr.Item("value") = s(0).structureType
            dt.Rows.Add(dr)
            Dim i As Integer
            sd = pg.GetStructureMeasurementTypes(wd_id)
            ' Each measurement type adds three rows, numbered from 1. With two types, i = 0 and 1
            ' give "Structure diversion 1 code" through "Structure diversion 2 end year": six rows
            ' after the ten fixed ones, 16 in all.
            For i = 0 To sd.Length - 1
                dr = dt.NewRow
                dr.Item("parameter") = "Structure diversion " & CStr(i + 1) & " code"
                dr.Item("value") = sd(i).identifier
                dt.Rows.Add(dr)
                dr = dt.NewRow
                dr.Item("parameter") = "Structure diversion " & CStr(i + 1) & " start year"
                dr.Item("value") = sd(i).startYear
                dt.Rows.Add(dr)

                dr = dt.NewRow
                dr.Item("parameter") = "Structure diversion " & CStr(i + 1) & " end year"
                dr.Item("value") = sd(i).endYear
                dt.Rows.Add(dr)

            Next

            ' Binding generates grid columns named after the DataTable columns, so the lookups by
            ' "parameter" and "value" below depend on those names.
            With DataGridView1
                .DataSource = dt
                With .Columns("parameter")
                    .HeaderText = "Parameter Name"
                    .Width = 300
                    .DisplayIndex = 0
                End With
                With .Columns("value")
                    .HeaderText = "Value"
                    .Width = 100
                    .DisplayIndex = 1
                End With
            End With
            ' The title changes only when structure data was found.
            Me.Text = "Preview diversion structure information"
            Cursor = Cursors.Default
        Else
            Cursor = Cursors.Default
            Exit Sub
        End If
    End Sub

End Class
