' Shows one climate station's details as a two-column parameter/value grid. On load the form logs
' in to the StateCU web service with the credentials held in Dimensions, attaches the returned
' session to the proxy, and fetches the station whose ID was set through stationID. It copies
' fields of the first returned record into a DataTable, then binds that table to DataGridView1.
' stationID must therefore be assigned before the form loads.
Imports statecui.us.co.state.zalmenex.www
Imports statecui.Dimensions

Public Class ClimateStationDataPreviewForm

    ''' <summary>
    ''' Holds the station ID used for the lookup; it is written only through the stationID property
    ''' and read once when the form loads.
    ''' </summary>
    Private station_id As String


    ''' <summary>
    ''' Runs once when the form first loads, so a later change to stationID does not refresh the
    ''' grid.
    ''' </summary>
    Private Sub ClimateStationDataPreviewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim state_Cu As New statecui.us.co.state.zalmenex.www.StateCU
        Dim login As New statecui.us.co.state.zalmenex.www.Login
        Dim auth_header As New statecui.us.co.state.zalmenex.www.HbAuthenticationHeader
        ' Login runs before the wait cursor is set and outside the Try, so a failure here leaves
        ' the cursor unchanged and skips the lookup.
        login = state_Cu.StateCuLogin(statecui.Dimensions.hbws_username, statecui.Dimensions.hbws_password)
        auth_header.UserNum = login.userNum
        auth_header.SessionID = login.sessionId.ToString
        ' The header carries the user number and session ID from the login, so it must be set
        ' before GetStation_ID is called.
        state_Cu.HbAuthenticationHeaderValue = auth_header

        ' The wait cursor covers the lookup and table building; the Finally restores it even if
        ' either step throws.
        Me.Cursor = Cursors.WaitCursor
        Try


        ' Only cs(0) is read below; an empty array would throw IndexOutOfRangeException at the
        ' first cs(0) access, and further records are ignored.
        Dim cs() As ClimateStation = state_Cu.GetStation_ID(station_id)


        '----------------------------------------------------------------------------------------
        'New Datatable to hold information
        '----------------------------------------------------------------------------------------
        Dim stationDatatable As New DataTable()

        ' Both columns are String, so every value is kept as text, whatever its type on the
        ' station record.
        With stationDatatable
            .Columns.Add("parameter", GetType(System.String))
            .Columns.Add("value", GetType(System.String))
        End With

        Dim dataRow As DataRow
        ' One row per field: 20 rows are added in a fixed order, which sets their order in the
        ' grid.
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "Station Name"
        dataRow("value") = cs(0).stationName
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "Station ID"
        dataRow("value") = cs(0).stationID
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "State"
        dataRow("value") = cs(0).state
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "County"
        dataRow("value") = cs(0).county
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "Division"
        dataRow("value") = cs(0).div
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "Water District"
        dataRow("value") = cs(0).wd
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "Elevation"
        dataRow("value") = cs(0).elev
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "Latitude"
        dataRow("value") = cs(0).latdecdeg
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "Longitude"
        dataRow("value") = cs(0).longdecdeg
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "UTM X"
        dataRow("value") = cs(0).UTM_x
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "UTM Y"
        dataRow("value") = cs(0).UTM_y
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "First year of frost date data"
        dataRow("value") = cs(0).frostStart
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "Last year of frost date data"
        dataRow("value") = cs(0).frostEnd
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "Number of years of frost date data"
        dataRow("value") = cs(0).frostCount
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "First year of monthly mean temperature data"
        dataRow("value") = cs(0).meanTempStart
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "Last year of monthly mean temperature data"
        dataRow("value") = cs(0).meanTempEnd
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "Number of months of monthly mean temperature data"
        dataRow("value") = cs(0).meanTempCount
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "First year of monthly total precipitation data"
        dataRow("value") = cs(0).precipStart
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "Last year of monthly total precipitation data"
        dataRow("value") = cs(0).precipEnd
        stationDatatable.Rows.Add(dataRow)
        dataRow = stationDatatable.NewRow()
        dataRow("parameter") = "Number of months of monthly total precipitation data"
        dataRow("value") = cs(0).precipCount
        stationDatatable.Rows.Add(dataRow)

        ' Binding the table creates grid columns named after the table columns, which is why they
        ' can be looked up as "parameter" and "value".
        With DataGridView1
            .DataSource = stationDatatable
            With .Columns("parameter")
                .HeaderText = "Parameter Name"
                ' Widths of 300 and 100 pixels give the long parameter labels most of the
                ' 400-pixel total.
                .Width = 300
                .DisplayIndex = 0
            End With
            With .Columns("value")
                .HeaderText = "Value"
                .Width = 100
                .DisplayIndex = 1
            End With
        End With

        Me.Text = "StateCU: Preview climate station information"
        Finally
        Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Must be set before the form is shown, because the load handler reads the backing field to
    ''' choose the station.
    ''' </summary>
    Public Property stationID As String
        Get
            Return station_id
        End Get
        Set(ByVal value As String)
            station_id = value
        End Set
    End Property

End Class
