Option Strict Off
Option Explicit On
''' <summary>
''' Parameters of the IDS AWAS import file that frmWBSum_New.DisplayOutputArrayInAWASForm writes:
''' the input years and the last output year, and for each data view record (grid row n) its
''' ID (NAME) in column 1, data type in column 2 ("GW Diversion" marks a groundwater diversion),
''' the percentage of its values to write in column 3 and the output series label in column 4.
''' </summary>
Friend Class frmAWASOutputParametersDialog
    Inherits System.Windows.Forms.Form

    ' The grid row whose percentage and label the edit boxes show.
    Private SelectedRow As Integer

    Private Sub frmAWASOutputParametersDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim n As Integer
        Dim IDName As String

        ' The report period chosen on the data tool is the default.
        BeginInputYearTextBox.Text = frmWBSum_New.BeginYearList.Text
        EndInputYearTextBox.Text = frmWBSum_New.EndYearList.Text
        EndOutputYearTextBox.Text = frmWBSum_New.EndYearList.Text

        With GroundwaterOptionsFlexGrid
            .Clear()
            .Cols = 5
            .Rows = NumDataViewRecords + 1
            .FixedRows = 1
            .FixedCols = 1
            .set_TextMatrix(0, 1, "ID (NAME)")
            .set_TextMatrix(0, 2, "DATA TYPE")
            .set_TextMatrix(0, 3, "PERCENT")
            .set_TextMatrix(0, 4, "OUTPUT LABEL")
            .set_ColWidth(1, 3000)
            .set_ColWidth(2, 2400)
            .set_ColWidth(3, 900)
            .set_ColWidth(4, 3000)
            For n = 1 To NumDataViewRecords
                IDName = frmWBSum_New.DataViewOptionsFlexGrid.get_TextMatrix(n, 2)
                .set_TextMatrix(n, 0, CStr(n))
                .set_TextMatrix(n, 1, IDName)
                .set_TextMatrix(n, 2, Trim(frmWBSum_New.DataViewOptionsFlexGrid.get_TextMatrix(n, 4)))
                .set_TextMatrix(n, 3, "100")
                ' The label defaults to the ID, the text before " (NAME)".
                If InStr(IDName, " (") > 0 Then IDName = Microsoft.VisualBasic.Left(IDName, InStr(IDName, " (") - 1)
                .set_TextMatrix(n, 4, IDName)
            Next n
        End With
        SelectedRow = 0
        If NumDataViewRecords > 0 Then ShowSelectedRow(1)
    End Sub

    Private Sub GroundwaterOptionsFlexGrid_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GroundwaterOptionsFlexGrid.ClickEvent
        If GroundwaterOptionsFlexGrid.Row > 0 Then ShowSelectedRow(GroundwaterOptionsFlexGrid.Row)
    End Sub

    Private Sub ShowSelectedRow(ByVal iRow As Integer)
        ' Cleared first so that filling the boxes writes nothing back.
        SelectedRow = 0
        PercentTextBox.Text = GroundwaterOptionsFlexGrid.get_TextMatrix(iRow, 3)
        OutputLabelTextBox.Text = GroundwaterOptionsFlexGrid.get_TextMatrix(iRow, 4)
        Frame1.Text = "Selected row " & iRow & ": " & GroundwaterOptionsFlexGrid.get_TextMatrix(iRow, 1)
        SelectedRow = iRow
    End Sub

    Private Sub PercentTextBox_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PercentTextBox.TextChanged
        If SelectedRow > 0 Then GroundwaterOptionsFlexGrid.set_TextMatrix(SelectedRow, 3, PercentTextBox.Text)
    End Sub

    Private Sub OutputLabelTextBox_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OutputLabelTextBox.TextChanged
        If SelectedRow > 0 Then GroundwaterOptionsFlexGrid.set_TextMatrix(SelectedRow, 4, OutputLabelTextBox.Text)
    End Sub
End Class
