' Shows one climate station's mean monthly temperature records in a read-only preview grid. The
' caller fills meanTempId and stationID before the form is shown. On load, the form signs in to
' the StateCU web service and copies the login's user number and session ID into the proxy's
' authentication header. It then fetches the records for meanTempId and binds them to
' DataGridView1, leaving only year, month and mean temperature visible, in that order.
Option Explicit On

Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports System.Drawing.Printing

Public Class TemperatureDataPreviewForm

    ''' <summary>
    ''' Record key given to GetStationTemp during Load; it must be set through meanTempId first, or
    ''' 0 is sent.
    ''' </summary>
    Private mean_temp_id As Integer
    ''' <summary>
    ''' Used only to build the window caption text.
    ''' </summary>
    Private station_id As String

    Public Property meanTempId() As Integer

        Get
            Return mean_temp_id
        End Get
        Set(value As Integer)
            mean_temp_id = value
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

    Private Sub TemperatureDataPreviewForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim state_cu As New US.CO.State.ZALMENEX.www.StateCU
        Dim mmlogin As New US.CO.State.ZALMENEX.www.Login
        Dim authHead As New US.CO.State.ZALMENEX.www.HbAuthenticationHeader

        Me.Text = "Temperature Data Preview Form"

        'Login for the statecu web services
        mmlogin = state_cu.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)
        authHead.UserNum = mmlogin.userNum
        authHead.SessionID = mmlogin.sessionId.ToString()
        ' GetStationTemp runs on this same proxy, so the header has to be in place before that
        ' call.
        state_cu.HbAuthenticationHeaderValue = authHead

        'active the cursor
        Me.Cursor = Cursors.WaitCursor
        Try

        'enable the data grid
        Me.DataGridView1.Enabled = True
        ' Clearing the old binding lets the grid regenerate its columns from the new array.
        Me.DataGridView1.DataSource = Nothing

        Me.Text = "Preview climate station " & station_id & " mean monthly temperature data"

        'fill the dataGridView with all the temp for the selected climate station
        Dim aMonthlyTemps() As US.CO.State.ZALMENEX.www.MonthlyTemp
        ' Each MonthlyTemp public property becomes a grid column once the array is bound.
        aMonthlyTemps = state_cu.GetStationTemp(mean_temp_id, 0, 0)

        With DataGridView1
            .DataSource = aMonthlyTemps

            'set all the column visible property to false
            ' Loop through each column and make it invisible.
            Dim column As DataGridViewColumn
            ' Everything starts hidden, so only the three columns set up below are shown.
            For Each column In .Columns
                column.Visible = False
            Next

            ' The names must match MonthlyTemp properties; an unknown name returns Nothing, and
            ' the following line throws.
            Dim columnYear As DataGridViewColumn = .Columns("calYear")
            columnYear.Visible = True
            columnYear.Width = 70
            columnYear.HeaderText = "Year"
            columnYear.DisplayIndex = 0
            columnYear = Nothing

            Dim columnMonth As DataGridViewColumn = .Columns("calMonth")
            columnMonth.Visible = True
            columnMonth.Width = 70
            columnMonth.HeaderText = "Month"
            columnMonth.DisplayIndex = 1
            columnMonth = Nothing

            ' This column is wider than year and month (150 against 70) to fit its longer header
            ' text.
            Dim columnMeanTemp As DataGridViewColumn = .Columns("meanTemp")
            columnMeanTemp.Visible = True
            columnMeanTemp.Width = 150
            columnMeanTemp.HeaderText = "Mean temp. (deg F)"
            columnMeanTemp.DisplayIndex = 2
            columnMeanTemp = Nothing

            'Try to select the first row
            If .Rows.Count > 0 Then
                .Rows(0).Selected = True
            End If
        End With

        Finally
            'restore the cursor
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
