' Stand-in for the ActiveX wrapper of the Microsoft Hierarchical FlexGrid control
' (AxMSHierarchicalFlexGridLib, MSHFLXGD.OCX): the FlexGrid cells plus the accessor methods, cell
' formatting, row removal, click event and saved state that the program uses, done over a Windows
' Forms DataGridView. Widths and cell positions are in twips (15 to a pixel).
Imports System.Drawing
Imports System.Windows.Forms

Namespace AxMSHierarchicalFlexGridLib

    ''' <summary>
    ''' The Cell* properties act on the current cell (Row, Col). Alignments take the FlexGrid values:
    ''' 0 to 8 are left/centre/right (value \ 3) by top/centre/bottom (value Mod 3), 9 is general.
    ''' </summary>
    Public Class AxMSHFlexGrid
        Inherits MSFlexGridLib.MSFlexGrid

        Private Const TwipsPerPixel As Integer = 15

        Public Event ClickEvent As EventHandler

        ''' <summary>
        ''' The saved design settings of the original control; none of them is needed here.
        ''' </summary>
        Public Property OcxState() As AxHost.State

        Public Shadows Function get_TextMatrix(ByVal iRow As Integer, ByVal iCol As Integer) As String
            Return TextMatrix(iRow, iCol)
        End Function

        Public Shadows Sub set_TextMatrix(ByVal iRow As Integer, ByVal iCol As Integer, ByVal value As String)
            TextMatrix(iRow, iCol) = value
        End Sub

        Public Sub set_ColWidth(ByVal index As Integer, ByVal value As Integer)
            Columns(index).Width = Math.Max(Columns(index).MinimumWidth, value \ TwipsPerPixel)
        End Sub

        Public Sub set_ColWidth(ByVal index As Integer, ByVal bandNumber As Integer, ByVal value As Integer)
            set_ColWidth(index, value)
        End Sub

        Public Sub set_ColAlignment(ByVal index As Integer, ByVal value As Short)
            Columns(index).DefaultCellStyle.Alignment = ToContentAlignment(value)
        End Sub

        Private Shared Function ToContentAlignment(ByVal value As Short) As DataGridViewContentAlignment
            If value < 0 OrElse value > 8 Then Return DataGridViewContentAlignment.MiddleLeft
            Return CType((1 << (value \ 3)) << (4 * (value Mod 3)), DataGridViewContentAlignment)
        End Function

        Private ReadOnly Property CurrentCellStyle() As DataGridViewCellStyle
            Get
                Return Cell(Row, Col).Style
            End Get
        End Property

        Public Property CellFontBold() As Boolean
            Get
                Return CurrentCellStyle.Font IsNot Nothing AndAlso CurrentCellStyle.Font.Bold
            End Get
            Set(ByVal value As Boolean)
                CurrentCellStyle.Font = New Font(Font, If(value, FontStyle.Bold, FontStyle.Regular))
            End Set
        End Property

        Public Property CellAlignment() As Short
            Get
                For value As Short = 0 To 8
                    If ToContentAlignment(value) = CurrentCellStyle.Alignment Then Return value
                Next
                Return 9
            End Get
            Set(ByVal value As Short)
                CurrentCellStyle.Alignment = ToContentAlignment(value)
            End Set
        End Property

        Public Property CellBackColor() As Color
            Get
                Return CurrentCellStyle.BackColor
            End Get
            Set(ByVal value As Color)
                CurrentCellStyle.BackColor = value
            End Set
        End Property

        Public Property CellForeColor() As Color
            Get
                Return CurrentCellStyle.ForeColor
            End Get
            Set(ByVal value As Color)
                CurrentCellStyle.ForeColor = value
            End Set
        End Property

        Public ReadOnly Property CellLeft() As Integer
            Get
                Return GetCellDisplayRectangle(Col, Row, False).Left * TwipsPerPixel
            End Get
        End Property

        Public ReadOnly Property CellTop() As Integer
            Get
                Return GetCellDisplayRectangle(Col, Row, False).Top * TwipsPerPixel
            End Get
        End Property

        Public ReadOnly Property CellWidth() As Integer
            Get
                Return Columns(Col).Width * TwipsPerPixel
            End Get
        End Property

        ''' <summary>
        ''' Empties every cell and drops its formatting; the number of rows and columns stays.
        ''' </summary>
        Public Sub Clear()
            For Each gridRow As DataGridViewRow In DirectCast(Me, DataGridView).Rows
                For Each cell As DataGridViewCell In gridRow.Cells
                    cell.Value = Nothing
                    cell.Style = Nothing
                Next
            Next
        End Sub

        Public Sub RemoveItem(ByVal index As Integer)
            DirectCast(Me, DataGridView).Rows.RemoveAt(index)
        End Sub

        Protected Overrides Sub OnCellMouseClick(ByVal e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseClick(e)
            RaiseEvent ClickEvent(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
