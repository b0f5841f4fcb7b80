' Stand-in for the Microsoft FlexGrid control (MSFlexGridLib, MSFLXGRD.OCX): a grid of text cells
' addressed from row 0 and column 0, where the first FixedRows rows and FixedCols columns are the
' grey header cells, done over a Windows Forms DataGridView.
Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms

Namespace MSFlexGridLib

    ''' <summary>
    ''' Row and Col are the current cell; RowSel and ColSel the opposite corner of the selection,
    ''' which Clip reads and fills (cells split by tab, rows by carriage return). A user's click on a
    ''' cell makes it the current cell.
    ''' </summary>
    Public Class MSFlexGrid
        Inherits DataGridView

        Private mRow, mCol, mRowSel, mColSel As Integer
        Private mFixedRows As Integer = 1
        Private mFixedCols As Integer = 1

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            [ReadOnly] = True
            ColumnHeadersVisible = False
            RowHeadersVisible = False
            Cols = 2
            Rows = 2
        End Sub

        Public Shadows Property Rows() As Integer
            Get
                Return RowCount
            End Get
            Set(ByVal value As Integer)
                RowCount = value
                ShowFixedCells()
            End Set
        End Property

        Public Property Cols() As Integer
            Get
                Return ColumnCount
            End Get
            Set(ByVal value As Integer)
                ColumnCount = value
                For Each column As DataGridViewColumn In Columns
                    column.SortMode = DataGridViewColumnSortMode.NotSortable
                Next
                ShowFixedCells()
            End Set
        End Property

        Public Property FixedRows() As Integer
            Get
                Return mFixedRows
            End Get
            Set(ByVal value As Integer)
                mFixedRows = value
                ShowFixedCells()
            End Set
        End Property

        Public Property FixedCols() As Integer
            Get
                Return mFixedCols
            End Get
            Set(ByVal value As Integer)
                mFixedCols = value
                ShowFixedCells()
            End Set
        End Property

        ''' <summary>
        ''' Fixed cells are grey and stay in view when the grid scrolls.
        ''' </summary>
        Private Sub ShowFixedCells()
            Dim header As Color = SystemColors.Control
            For c As Integer = 0 To ColumnCount - 1
                Columns(c).Frozen = c < mFixedCols
                Columns(c).DefaultCellStyle.BackColor = If(c < mFixedCols, header, Color.Empty)
            Next
            For r As Integer = 0 To Math.Min(mFixedRows, RowCount) - 1
                MyBase.Rows(r).Frozen = True
                MyBase.Rows(r).DefaultCellStyle.BackColor = header
            Next
        End Sub

        ''' <summary>
        ''' Setting Row or Col also collapses the selection onto the new current cell.
        ''' </summary>
        Public Property Row() As Integer
            Get
                Return mRow
            End Get
            Set(ByVal value As Integer)
                mRow = value
                mRowSel = value
            End Set
        End Property

        Public Property Col() As Integer
            Get
                Return mCol
            End Get
            Set(ByVal value As Integer)
                mCol = value
                mColSel = value
            End Set
        End Property

        Public Property RowSel() As Integer
            Get
                Return mRowSel
            End Get
            Set(ByVal value As Integer)
                mRowSel = value
            End Set
        End Property

        Public Property ColSel() As Integer
            Get
                Return mColSel
            End Get
            Set(ByVal value As Integer)
                mColSel = value
            End Set
        End Property

        ''' <summary>
        ''' The first scrolling row shown below the fixed rows.
        ''' </summary>
        Public Property TopRow() As Integer
            Get
                Return Math.Max(FirstDisplayedScrollingRowIndex, mFixedRows)
            End Get
            Set(ByVal value As Integer)
                If value >= mFixedRows AndAlso value < RowCount Then FirstDisplayedScrollingRowIndex = value
            End Set
        End Property

        Public Property TextMatrix(ByVal iRow As Integer, ByVal iCol As Integer) As String
            Get
                Return CStr(Cell(iRow, iCol).Value)
            End Get
            Set(ByVal value As String)
                Cell(iRow, iCol).Value = value
            End Set
        End Property

        Friend Function Cell(ByVal iRow As Integer, ByVal iCol As Integer) As DataGridViewCell
            Return MyBase.Rows(iRow).Cells(iCol)
        End Function

        Public Property Clip() As String
            Get
                Dim text As New StringBuilder()
                For r As Integer = Math.Min(mRow, mRowSel) To Math.Max(mRow, mRowSel)
                    If r > Math.Min(mRow, mRowSel) Then text.Append(vbCr)
                    For c As Integer = Math.Min(mCol, mColSel) To Math.Max(mCol, mColSel)
                        If c > Math.Min(mCol, mColSel) Then text.Append(vbTab)
                        text.Append(TextMatrix(r, c))
                    Next
                Next
                Return text.ToString()
            End Get
            Set(ByVal value As String)
                ' Only cells inside the selection are filled; text beyond it is dropped.
                Dim lines() As String = value.Split(CChar(vbCr))
                For i As Integer = 0 To lines.Length - 1
                    Dim r As Integer = Math.Min(mRow, mRowSel) + i
                    If r > Math.Max(mRow, mRowSel) Then Exit For
                    Dim cells() As String = lines(i).Split(CChar(vbTab))
                    For j As Integer = 0 To cells.Length - 1
                        Dim c As Integer = Math.Min(mCol, mColSel) + j
                        If c > Math.Max(mCol, mColSel) Then Exit For
                        TextMatrix(r, c) = cells(j)
                    Next
                Next
            End Set
        End Property

        Protected Overrides Sub OnCellMouseDown(ByVal e As DataGridViewCellMouseEventArgs)
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Row = e.RowIndex
                Col = e.ColumnIndex
            End If
            MyBase.OnCellMouseDown(e)
        End Sub
    End Class

End Namespace
