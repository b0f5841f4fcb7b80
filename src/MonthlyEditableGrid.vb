' Shows a caller-supplied table of monthly values in a grid where only the twelve month columns
' can be edited, and records whether the user chose Save. The label, title and data setters,
' including SetDataSource, must be called before the form loads, since Load copies them into the
' controls and binds the grid. The grid is bound to the caller's own table, so edits land in that
' table whether or not Save is chosen, and the caller reads SaveMe afterwards. Menu handlers hand
' the grid to shared helpers for copy, paste, scale and shift, and the graph item charts a
' reshaped copy of the rows.
Option Strict Off
Option Explicit On
Friend Class MonthlyEditableGrid
    Inherits System.Windows.Forms.Form


    ' This form does not input or output anything


    Private strLabel1 As String
    Private strLabel2 As String
    Private strLabel3 As String
    Private strWindowTitle As String
    ''' <summary>
    ''' Reset to False on every Load and set True only by the Save menu, so closing any other way
    ''' reports False.
    ''' </summary>
    Private boolSaveMe As Boolean


    ''' <summary>
    ''' Load needs at least fifteen columns, since it styles columns 0 through 14 by index.
    ''' </summary>
    Dim dtDivData As System.Data.DataTable


    Public Property Label1String() As String
        Get
            Label1String = strLabel1
        End Get
        Set
            strLabel1 = Value
        End Set
    End Property

    Public Property Label2String() As String
        Get
            Label2String = strLabel2
        End Get
        Set
            strLabel2 = Value
        End Set
    End Property

    Public Property Label3String() As String
        Get
            Label3String = strLabel3
        End Get
        Set
            strLabel3 = Value
        End Set
    End Property

    Public Property WindowTitleString() As String
        Get
            WindowTitleString = strWindowTitle
        End Get
        Set
            strWindowTitle = Value
        End Set
    End Property

    Public Property SaveMe() As Boolean
        Get
            SaveMe = boolSaveMe
        End Get
        Set
            boolSaveMe = Value
        End Set
    End Property


    ''' <summary>
    ''' Only the reference is kept; Load binds the grid to this same table, so it must be set first.
    ''' </summary>
    Public Sub SetDataSource(ByRef MyDataTable As System.Data.DataTable)

        dtDivData = MyDataTable

    End Sub

    ''' <summary>
    ''' Each edit handler passes the whole grid to a shared helper that works on its selected cells.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        If DataGridView1.SelectedCells Is Nothing Then Exit Sub
        Call copyToClipboard(DataGridView1)

    End Sub

    Private Sub PasteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PasteToolStripMenuItem.Click

        If DataGridView1.SelectedCells Is Nothing Then Exit Sub
        Call pasteFromClipboardCSV(DataGridView1)

    End Sub

    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        If DataGridView1.SelectedCells Is Nothing Then Exit Sub
        Call ScaleDataGridViewSelection(DataGridView1)
    End Sub

    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        If DataGridView1.SelectedCells Is Nothing Then Exit Sub
        Call ShiftDataGridViewSelection(DataGridView1)
    End Sub


    Private Sub MonthlyEditableGrid_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Label1.Text = strLabel1
        Label2.Text = strLabel2
        Label3.Text = strLabel3
        Me.Text = strWindowTitle

        ' Clears any value set before showing, so SaveMe is True only after Save is chosen in this
        ' session.
        boolSaveMe = False

        With DataGridView1
            .DataSource = dtDivData

            ' Freezing the first two columns keeps them in view while the month columns scroll,
            ' and read-only stops them being edited.
            With .Columns(0)
                .ReadOnly = True
                .Frozen = True
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.BackColor = Color.LightGray
            End With

            With .Columns(1)
                .ReadOnly = True
                .Frozen = True
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.BackColor = Color.LightGray
            End With

            ' Columns 2 through 13 are the twelve editable month columns.
            For i As Int16 = 2 To 13
                With .Columns(i)
                    .ReadOnly = False
                    .Frozen = False
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            Next


            With .Columns(14)
                .Visible = False
            End With

            ' Blocking added and deleted rows keeps the row set the same as the caller's table.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
        End With

    End Sub

    ''' <summary>
    ''' Runs on every close path, so focus goes back to the list when that form is still visible.
    ''' </summary>
    Private Sub MonthlyEditableGrid_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If frmStrucInfo.Visible = True Then
            frmStrucInfo.ListView2.Focus()
        End If
    End Sub

    ' Save data and close the window
    Public Sub SaveToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SaveToolStripMenuItem.Click

        ' Set before Close so the flag is already True when FormClosed runs and when the caller
        ' checks it.
        boolSaveMe = True

        If frmStrucInfo.Visible = True Then
            frmStrucInfo.ListView2.Focus()
        End If

        Me.Close()


    End Sub

    ' Do not save data and close the window
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click

        boolSaveMe = False

        If frmStrucInfo.Visible = True Then
            frmStrucInfo.ListView2.Focus()
        End If

        Me.Close()

    End Sub

    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        ' Any presw value other than 1 or 2 leaves InpFile1 unchanged.
        If presw = 1 Then
            InpFile1 = ddhfile
        ElseIf presw = 2 Then
            InpFile1 = pvhfile
        End If

        frmInputFileInfo.Show()
    End Sub

    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click

        Dim str2 As String
        Dim str1 As String
        Dim str3 As String
        Dim str4 As String

        intChartFlag = 5
        Select Case presw
            Case 1
                str1 = Label3.Text
                str2 = "Date"

            Case 2
                str1 = Label3.Text
                str2 = "Date"
            Case Else
                str1 = "Oops - this should not happen"
                str2 = "Oops - this should not happen"
        End Select

        str3 = Me.Label1.Text
        str4 = "MonthlyDiversionChart.xlt"

        ' The chart reads the year from the first column and the months from the next twelve, so it
        ' is given the rows without the Structure column.
        Dim dgvChart As New DataGridView With {.ColumnCount = 14, .AllowUserToAddRows = False}
        ' Reads the bound table, not the grid, so each row keeps its column order. A 15-item row
        ' loses index 1 and becomes 14 values: the year stays first, the months move to 1 through
        ' 12 and the hidden column moves to 13, matching ColumnCount.
        For Each drYear As DataRow In dtDivData.Rows
            Dim values As New List(Of Object)(drYear.ItemArray)
            values.RemoveAt(1)
            dgvChart.Rows.Add(values.ToArray())
        Next
        ' The year flag comes from pvhYrFlg when presw is 2 and from ddhYrFlg otherwise, and any
        ' nonzero value passes True.
        CreateExcelChartFromMonthlyDataGridView(dgvChart, If(presw = 2, pvhYrFlg, ddhYrFlg) <> 0, str4, str2, str1, str3)

    End Sub
End Class
