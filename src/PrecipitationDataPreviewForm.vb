' Shows one climate station's monthly total precipitation records in a read-only preview grid. The
' caller sets precipId and stationID before the form is shown. On load, the form logs in to the
' StateCU web service and puts the returned user number and session ID on the proxy as an
' authentication header. It then fetches the records for precipId and binds the array to
' DataGridView1, where every column is hidden except year, month and total precipitation, shown in
' that order.
Option Explicit On

Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports System.Drawing.Printing

Public Class PrecipitationDataPreviewForm

    ''' <summary>
    ''' Record key passed to GetStationPrecip during Load, so it must be set through precipId before
    ''' the form loads; otherwise it is still 0.
    ''' </summary>
    Private precip_id As Integer
    ''' <summary>
    ''' Appears only in the window caption; if it is Nothing, the concatenation yields empty text
    ''' there.
    ''' </summary>
    Private station_id As String

    Public Property precipId() As Integer

        Get
            Return precip_id
        End Get
        Set(value As Integer)
            precip_id = value
        End Set

    End Property

    Public Property stationID() As String

        Get
            Return station_id
        End Get
        Set(value As String)
            station_id = value
        End Set

    End Property

    Private Sub PrecipitationDataPreviewForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim state_cu As New US.CO.State.ZALMENEX.www.StateCU
        Dim mmlogin As New US.CO.State.ZALMENEX.www.Login
        Dim authHead As New US.CO.State.ZALMENEX.www.HbAuthenticationHeader

        Me.Text = "Precipitation Data Preview Form"

        'Login for the statecu web services
        mmlogin = state_cu.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)
        ' The header must be attached to this same proxy instance before GetStationPrecip is
        ' called on it.
        authHead.UserNum = mmlogin.userNum
        authHead.SessionID = mmlogin.sessionId.ToString()
        state_cu.HbAuthenticationHeaderValue = authHead

        'active the cursor
        Me.Cursor = Cursors.WaitCursor
        Try

        'enable the data grid
        Me.DataGridView1.Enabled = True
        ' Unbinding first lets the grid rebuild its columns from the new array rather than from an
        ' earlier source.
        Me.DataGridView1.DataSource = Nothing

        Me.Text = "Preview climate station " & station_id & " monthly total precipitation data"

        'fill the dataGridView with all the precip for the selected climate station
        Dim aMonthlyPrecip() As US.CO.State.ZALMENEX.www.MonthlyPrecip

        ' Binding this array makes the grid generate one column per public property of
        ' MonthlyPrecip.
        aMonthlyPrecip = state_cu.GetStationPrecip(precip_id, 0, 0)

        With DataGridView1
            .DataSource = aMonthlyPrecip

            'set all the column visible property to false
            ' Loop through each column and make it invisible.
            Dim column As DataGridViewColumn
            ' Hiding every generated column first keeps any property other than the three named
            ' below out of view.
            For Each column In .Columns
                column.Visible = False
            Next

            ' Each lookup expects that property name in the bound type; a name that is not there
            ' returns Nothing, and the next line throws.
            Dim columnYear As DataGridViewColumn = .Columns("calYear")
            columnYear.Visible = True
            columnYear.Width = 70
            columnYear.HeaderText = "Year"
            ' DisplayIndex values 0, 1 and 2 fix the on-screen order whatever the property order
            ' of the bound type is.
            columnYear.DisplayIndex = 0
            columnYear = Nothing

            Dim columnMonth As DataGridViewColumn = .Columns("calMonth")
            columnMonth.Visible = True
            columnMonth.Width = 70
            columnMonth.HeaderText = "Month"
            columnMonth.DisplayIndex = 1
            columnMonth = Nothing

            Dim columnTotalPrecip As DataGridViewColumn = .Columns("totalPrecip")
            columnTotalPrecip.Visible = True
            columnTotalPrecip.Width = 120
            columnTotalPrecip.HeaderText = "Total precip. (in)"
            columnTotalPrecip.DisplayIndex = 2
            columnTotalPrecip = Nothing

            'Try to select the first row
            If .Rows.Count > 0 Then
                .Rows(0).Selected = True
            End If
        End With

        'restore the cursor
        Finally
        ' Finally resets the cursor even when the service call or the column setup throws.
        Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
