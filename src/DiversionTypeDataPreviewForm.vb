Imports statecui.us.co.state.zalmenex.www

Public Class DiversionTypeDataPreviewForm

    ''' <summary>
    ''' Must be set before the form is shown; Load reads it once for both the query and the title.
    ''' </summary>
    Private wd_id As String
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property WDID() As String
        Get
            Return wd_id
        End Get
        Set(ByVal value As String)
            wd_id = value
        End Set
    End Property

    ' Preview structure data
    Private Sub DiversionTypeDataPreviewForm_Load(ByVal sender As System.Object, _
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
        myLogin = myWS.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)

        myAuthHeader.UserNum = myLogin.userNum
        myAuthHeader.SessionID = myLogin.sessionId.ToString()
        myWS.HbAuthenticationHeaderValue = myAuthHeader
        ''----------------------------------------------------------------------'

        Me.Cursor = Cursors.WaitCursor
        Try

        ' The wait cursor covers only this fetch; login runs under the default cursor.
        Dim objArr() As StructureDiversionsTS = myWS.GetStructureDiversions(wd_id)

        ' Every property of StructureDiversionsTS becomes a visible column; a Nothing result
        ' leaves the grid empty.
        DataGridView1.DataSource = objArr
        Me.Text = "Preview structure " + wd_id + " diversion data."

        Finally
        Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
