' Shows one structure's diversion measurements in a grid. A caller sets measurementNumber,
' measurementType and identifier before the form is shown, because the Load handler reads those
' fields only once. It logs in to the StateCU web service and attaches the returned user number
' and session ID as the authentication header. It then fetches the records for that measurement
' number and type and binds them to DataGridView1.
Imports statecui.us.co.state.zalmenex.www

Public Class DiversionDataPreviewForm2

    Private measurement_number As Integer = 0
    Private measurement_type As String = ""
    Private identifier_ As String = ""
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property measurementType() As String
        Get
            Return measurement_type
        End Get
        Set(ByVal value As String)
            measurement_type = value
        End Set
    End Property

    Public Property identifier() As String
        Get
            Return identifier_
        End Get
        Set(ByVal value As String)
            identifier_ = value
        End Set
    End Property

    Public Property measurementNumber() As Integer
        Get
            Return measurement_number
        End Get
        Set(ByVal value As Integer)
            measurement_number = value
        End Set
    End Property
    ' Preview structure data
    Private Sub DiversionDataPreviewForm2_Load(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set up the web service
        '-------------------------------------------------'
        Dim myWS As New StateCU
        Dim myLogin As New Login
        Dim myAuthHeader As New HbAuthenticationHeader
        '-------------------------------------------------

        ' Log in
        ' With this a security access token is obtained
        ' Whenever the web service is used the session ID must be set on the web service
        ''----------------------------------------------------------------------'

        Me.Cursor = Cursors.WaitCursor
        ' The wait cursor set just above is restored in Finally even when login or the fetch
        ' throws; the exception itself is not caught here.
        Try

        myLogin = myWS.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)

        myAuthHeader.UserNum = myLogin.userNum
        myAuthHeader.SessionID = myLogin.sessionId.ToString()
        myWS.HbAuthenticationHeaderValue = myAuthHeader
        ''----------------------------------------------------------------------'

        Dim objArr() As StructureDiversionsTS = myWS.GetStructureMeasTypeDiversions(measurement_number, measurement_type)

        Me.Text = "Preview diversion data (" + identifier_ + ")"

        ' A Nothing result leaves the grid unbound and empty, and only the title changes.
        If objArr Is Nothing Then
            'No data for this structure
        Else
            With DataGridView1
                .DataSource = objArr

                ' Binding creates a column for every property of the records, so all are hidden
                ' first and only year, month and amount are shown, in that order.
                For Each column As DataGridViewColumn In .Columns
                    column.Visible = False
                Next

                ' These names must match the record's property names, or the lookup returns
                ' Nothing and the With block throws.
                With .Columns("calYear")
                    .Visible = True
                    .Width = 70
                    .HeaderText = "Year"
                    .DisplayIndex = 0
                End With

                With .Columns("calMonth")
                    .Visible = True
                    .Width = 70
                    .HeaderText = "Month"
                    .DisplayIndex = 1
                End With

                With .Columns("amount")
                    .Visible = True
                    .Width = 150
                    .HeaderText = "Diversion (AF)"
                    .DisplayIndex = 2
                End With

            End With
        End If


        Finally
        Me.Cursor = Cursors.Default
        End Try

    End Sub
End Class
