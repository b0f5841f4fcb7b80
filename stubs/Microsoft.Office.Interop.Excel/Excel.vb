' Stands in for Microsoft Excel, reached through its interop assembly (Microsoft.Office.Interop.Excel)
' and CreateObject("Excel.Application"). Excel is a host program that cannot be had here, so this
' plain stand-in keeps the workbooks that ExcelCharting builds: sheets and cells, and charts with
' their titles, axis titles and series. Workbooks.Add reads a template written as plain text lines:
'   worksheet|<name>                       a worksheet
'   chart|<name>|<series count>            a chart sheet with that many empty series
'   series|<sheet>|<x range>|<y range>[|<name cell>]   a series of the last chart linked to cells
'   title|<sheet>|<cell>, categorytitle|<sheet>|<cell>, valuetitle|<sheet>|<cell>
'                                          the last chart's title or axis title linked to a cell
'   valuetitletext|<text>                  the last chart's value-axis title, typed in the template
' Sheets come in the order listed, and the first is the active one; a linked sheet must be listed
' before the line that names it. Lines starting with ' are comments. Making the application visible
' shows what it holds.
Imports System.IO

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlAxisType
        xlCategory = 1
        xlValue = 2
    End Enum

    Public Enum XlAxisGroup
        xlPrimary = 1
    End Enum

    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Private ReadOnly _workbooks As New Workbooks(Me)
        Private _visible As Boolean
        Private _window As WorkbookWindow

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _workbooks
            End Get
        End Property

        Public ReadOnly Property UserName As String
            Get
                Return Environment.UserName
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If value Then
                    ShowWorkbooks()
                ElseIf _window IsNot Nothing AndAlso Not _window.IsDisposed Then
                    _window.Hide()
                End If
            End Set
        End Property

        ' Builds the window anew from what the workbooks hold now.
        Friend Sub ShowWorkbooks()
            If Not _visible Then Exit Sub
            If _window Is Nothing OrElse _window.IsDisposed Then _window = New WorkbookWindow()
            _window.ShowWorkbooks(_workbooks.Items)
            _window.Show()
            _window.Activate()
        End Sub

        ''' <summary>Closes the workbooks and the window.</summary>
        Public Sub Quit()
            _workbooks.Items.Clear()
            If _window IsNot Nothing Then _window.Close()
        End Sub
    End Class

    ''' <summary>Excel's global object; its Application is started when first asked for.</summary>
    Public Class [Global]
        Private _application As Application

        Public ReadOnly Property Application As Application
            Get
                If _application Is Nothing Then _application = New Application()
                Return _application
            End Get
        End Property
    End Class

    Public Class Workbooks
        Friend ReadOnly Items As New List(Of Workbook)
        Private ReadOnly _application As Application

        Friend Sub New(application As Application)
            _application = application
        End Sub

        ''' <summary>A new workbook from a template file; raises when the file cannot be read.</summary>
        Public Function Add(Template As Object) As Workbook
            Dim path As String = CStr(Template)
            Dim lines() As String = File.ReadAllLines(path)
            Dim book As New Workbook(_application, IO.Path.GetFileNameWithoutExtension(path) & (Items.Count + 1))
            Dim chart As Chart = Nothing
            For Each line As String In lines
                If line.Trim() = "" OrElse line.Trim().StartsWith("'") Then Continue For
                Dim f() As String = line.Split("|"c)
                Select Case f(0).Trim().ToLowerInvariant()
                    Case "worksheet"
                        book.AddSheet(New Worksheet(book, f(1).Trim()), book.Worksheets)
                    Case "chart"
                        chart = New Chart(book, f(1).Trim())
                        book.AddSheet(chart, book.Charts)
                        For i As Integer = 1 To CInt(f(2))
                            chart.Series.NewSeries()
                        Next
                    Case "series"
                        Dim sheet As Worksheet = book.Worksheets(f(1).Trim())
                        Dim s As Series = chart.Series.NewSeries()
                        s.XValues = sheet.Range(f(2).Trim())
                        s.Values = sheet.Range(f(3).Trim())
                        If f.Length > 4 Then s.Name = sheet.Range(f(4).Trim())
                    Case "title"
                        chart.ChartTitle.Link = book.Worksheets(f(1).Trim()).Range(f(2).Trim())
                    Case "categorytitle"
                        chart.Axes(XlAxisType.xlCategory).AxisTitle.Link = book.Worksheets(f(1).Trim()).Range(f(2).Trim())
                    Case "valuetitle"
                        chart.Axes(XlAxisType.xlValue).AxisTitle.Link = book.Worksheets(f(1).Trim()).Range(f(2).Trim())
                    Case "valuetitletext"
                        chart.Axes(XlAxisType.xlValue).AxisTitle.Text = f(1).Trim()
                    Case Else
                        Throw New InvalidDataException("Template " & path & " has a line that is not understood: " & line)
                End Select
            Next
            Items.Add(book)
            Return book
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Application As Application
        Friend ReadOnly Name As String
        ''' <summary>Every sheet in the template's order.</summary>
        Friend ReadOnly AllSheets As New List(Of Object)
        Friend ActiveSheet As Object
        Private ReadOnly _worksheets As New Sheets
        Private ReadOnly _charts As New Sheets

        Friend Sub New(application As Application, name As String)
            Me.Application = application
            Me.Name = name
        End Sub

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return _worksheets
            End Get
        End Property

        Public ReadOnly Property Charts As Sheets
            Get
                Return _charts
            End Get
        End Property

        Friend Sub AddSheet(sheet As Object, kind As Sheets)
            AllSheets.Add(sheet)
            kind.Items.Add(sheet)
            If ActiveSheet Is Nothing Then ActiveSheet = sheet
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly Items As New List(Of Object)

        ''' <summary>A sheet by its name or by its number from 1; raises when there is none.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                If TypeOf Index Is String Then
                    For Each sheet As Object In Items
                        If String.Equals(SheetName(sheet), CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return sheet
                    Next
                    Throw New ArgumentOutOfRangeException("Index", "There is no sheet named " & CStr(Index) & ".")
                End If
                Return Items(CInt(Index) - 1)
            End Get
        End Property

        Friend Shared Function SheetName(sheet As Object) As String
            If TypeOf sheet Is Worksheet Then Return DirectCast(sheet, Worksheet).Name
            Return DirectCast(sheet, Chart).Name
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Parent As Workbook
        Friend ReadOnly Name As String
        ''' <summary>The cells that hold a value, keyed by row * 16384 + column.</summary>
        Friend ReadOnly CellValues As New Dictionary(Of Long, Object)
        Friend Const MaxRows As Integer = 1048576
        Friend Const MaxColumns As Integer = 16384

        Friend Sub New(parent As Workbook, name As String)
            Me.Parent = parent
            Me.Name = name
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxColumns)
            End Get
        End Property

        ''' <summary>The block between two cells, or the block an address such as "A1:B2" names.</summary>
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim first As Range
                Dim last As Range
                If TypeOf Cell1 Is String Then
                    Dim parts() As String = CStr(Cell1).Split(":"c)
                    first = CellAt(parts(0))
                    last = CellAt(parts(parts.Length - 1))
                Else
                    first = DirectCast(Cell1, Range)
                    last = first
                End If
                If Cell2 IsNot Nothing Then last = If(TypeOf Cell2 Is String, CellAt(CStr(Cell2)), DirectCast(Cell2, Range))
                Return New Range(Me, Math.Min(first.Row1, last.Row1), Math.Min(first.Column1, last.Column1),
                                 Math.Max(first.Row2, last.Row2), Math.Max(first.Column2, last.Column2))
            End Get
        End Property

        ''' <summary>The block from A1 to the last row and column that hold a value.</summary>
        Public ReadOnly Property UsedRange As Range
            Get
                Dim lastRow As Integer = 1
                Dim lastColumn As Integer = 1
                For Each key As Long In CellValues.Keys
                    lastRow = Math.Max(lastRow, CInt(key \ MaxColumns))
                    lastColumn = Math.Max(lastColumn, CInt(key Mod MaxColumns))
                Next
                Return New Range(Me, 1, 1, lastRow, lastColumn)
            End Get
        End Property

        Public Sub Activate()
            Parent.ActiveSheet = Me
        End Sub

        Friend Function GetCell(row As Integer, column As Integer) As Object
            Dim value As Object = Nothing
            CellValues.TryGetValue(CLng(row) * MaxColumns + column, value)
            Return value
        End Function

        ''' <summary>Nothing or an empty string leaves the cell empty.</summary>
        Friend Sub SetCell(row As Integer, column As Integer, value As Object)
            Dim key As Long = CLng(row) * MaxColumns + column
            If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                CellValues.Remove(key)
            Else
                CellValues(key) = value
            End If
        End Sub

        ' One cell from an address such as "B27".
        Private Function CellAt(address As String) As Range
            Dim column As Integer = 0
            Dim i As Integer = 0
            address = address.Trim().Replace("$", "").ToUpperInvariant()
            Do While i < address.Length AndAlso Char.IsLetter(address(i))
                column = column * 26 + AscW(address(i)) - AscW("A"c) + 1
                i += 1
            Loop
            Dim row As Integer = CInt(address.Substring(i))
            Return New Range(Me, row, column, row, column)
        End Function
    End Class

    Public Class Range
        Friend ReadOnly Sheet As Worksheet
        Friend ReadOnly Row1, Column1, Row2, Column2 As Integer

        Friend Sub New(sheet As Worksheet, row1 As Integer, column1 As Integer, row2 As Integer, column2 As Integer)
            Me.Sheet = sheet
            Me.Row1 = row1
            Me.Column1 = column1
            Me.Row2 = row2
            Me.Column2 = column2
        End Sub

        ''' <summary>The cell at a row and column counted from this block's top left cell, from 1.</summary>
        Default Public ReadOnly Property Item(RowIndex As Integer, ColumnIndex As Integer) As Range
            Get
                Return New Range(Sheet, Row1 + RowIndex - 1, Column1 + ColumnIndex - 1, Row1 + RowIndex - 1, Column1 + ColumnIndex - 1)
            End Get
        End Property

        ''' <summary>
        ''' One cell's value, or a rows-by-columns array for a block. A two-dimensional array fills the
        ''' block from its top left cell, a one-dimensional one fills its first row, and any other value
        ''' goes into every cell.
        ''' </summary>
        Public Property Value As Object
            Get
                If Row1 = Row2 AndAlso Column1 = Column2 Then Return Sheet.GetCell(Row1, Column1)
                Dim values(Row2 - Row1, Column2 - Column1) As Object
                For r As Integer = Row1 To Row2
                    For c As Integer = Column1 To Column2
                        values(r - Row1, c - Column1) = Sheet.GetCell(r, c)
                    Next
                Next
                Return values
            End Get
            Set(value As Object)
                Dim a As Array = TryCast(value, Array)
                If a IsNot Nothing AndAlso a.Rank = 2 Then
                    For r As Integer = 0 To Math.Min(Row2 - Row1 + 1, a.GetLength(0)) - 1
                        For c As Integer = 0 To Math.Min(Column2 - Column1 + 1, a.GetLength(1)) - 1
                            Sheet.SetCell(Row1 + r, Column1 + c, a.GetValue(a.GetLowerBound(0) + r, a.GetLowerBound(1) + c))
                        Next
                    Next
                ElseIf a IsNot Nothing Then
                    For c As Integer = 0 To Math.Min(Column2 - Column1 + 1, a.Length) - 1
                        Sheet.SetCell(Row1, Column1 + c, a.GetValue(a.GetLowerBound(0) + c))
                    Next
                Else
                    For r As Integer = Row1 To Row2
                        For c As Integer = Column1 To Column2
                            Sheet.SetCell(r, c, value)
                        Next
                    Next
                End If
            End Set
        End Property

        ''' <summary>The same as Value.</summary>
        Public Property _Default As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                Me.Value = value
            End Set
        End Property

        Public Sub ClearContents()
            Dim inside As New List(Of Long)
            For Each key As Long In Sheet.CellValues.Keys
                Dim r As Long = key \ Worksheet.MaxColumns
                Dim c As Long = key Mod Worksheet.MaxColumns
                If r >= Row1 AndAlso r <= Row2 AndAlso c >= Column1 AndAlso c <= Column2 Then inside.Add(key)
            Next
            For Each key As Long In inside
                Sheet.CellValues.Remove(key)
            Next
        End Sub
    End Class

    Public Class Chart
        Friend ReadOnly Parent As Workbook
        Friend ReadOnly Name As String
        Friend ReadOnly Series As New SeriesCollection
        Private ReadOnly _chartTitle As New ChartTitle
        Private ReadOnly _axes As New Dictionary(Of Integer, Axis)
        Private ReadOnly _legend As Legend

        Friend Sub New(parent As Workbook, name As String)
            Me.Parent = parent
            Me.Name = name
            _legend = New Legend(Series)
        End Sub

        Public Property HasLegend As Boolean

        Public ReadOnly Property ChartTitle As ChartTitle
            Get
                Return _chartTitle
            End Get
        End Property

        Public ReadOnly Property Legend As Legend
            Get
                Return _legend
            End Get
        End Property

        Public Function Axes(Type As XlAxisType, Optional AxisGroup As XlAxisGroup = XlAxisGroup.xlPrimary) As Axis
            Dim key As Integer = CInt(Type) * 10 + CInt(AxisGroup)
            If Not _axes.ContainsKey(key) Then _axes(key) = New Axis()
            Return _axes(key)
        End Function

        Public Function SeriesCollection() As SeriesCollection
            Return Series
        End Function

        Public Function SeriesCollection(Index As Object) As Series
            Return Series(Index)
        End Function

        Public Sub Activate()
            Parent.ActiveSheet = Me
        End Sub

        ''' <summary>Shows the chart's present data again when the workbook is on view.</summary>
        Public Sub Refresh()
            Parent.Application.ShowWorkbooks()
        End Sub
    End Class

    Public Class ChartTitle
        Private _text As String = ""
        ''' <summary>The cell whose value the title shows until Text is set.</summary>
        Friend Link As Range

        Public Property Text As String
            Get
                If Link IsNot Nothing Then Return CStr(Link.Value)
                Return _text
            End Get
            Set(value As String)
                _text = value
                Link = Nothing
            End Set
        End Property
    End Class

    Public Class AxisTitle
        Inherits ChartTitle
    End Class

    Public Class Axis
        Private ReadOnly _axisTitle As New AxisTitle

        Public ReadOnly Property AxisTitle As AxisTitle
            Get
                Return _axisTitle
            End Get
        End Property
    End Class

    Public Class SeriesCollection
        Friend ReadOnly Items As New List(Of Series)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>The series numbered from 1.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Series
            Get
                Return Items(CInt(Index) - 1)
            End Get
        End Property

        ''' <summary>A new series holding the values of Source, a range or values.</summary>
        Public Function Add(Source As Object) As Series
            Dim s As Series = NewSeries()
            s.Values = Source
            Return s
        End Function

        ''' <summary>A new empty series.</summary>
        Public Function NewSeries() As Series
            Dim s As New Series(Me)
            Items.Add(s)
            Return s
        End Function
    End Class

    ''' <summary>
    ''' A chart series. XValues, Values and Name take values, or a range whose cells they then show.
    ''' </summary>
    Public Class Series
        Private ReadOnly _parent As SeriesCollection
        Private _name As Object
        Private _xValues As Object
        Private _values As Object
        Friend InLegend As Boolean = True

        Friend Sub New(parent As SeriesCollection)
            _parent = parent
        End Sub

        Public Property Name As Object
            Get
                If TypeOf _name Is Range Then Return DirectCast(_name, Range).Value
                Return _name
            End Get
            Set(value As Object)
                _name = value
            End Set
        End Property

        Public Property XValues As Object
            Get
                Return Points(_xValues).ToArray()
            End Get
            Set(value As Object)
                _xValues = value
            End Set
        End Property

        Public Property Values As Object
            Get
                Return Points(_values).ToArray()
            End Get
            Set(value As Object)
                _values = value
            End Set
        End Property

        Public Sub Delete()
            _parent.Items.Remove(Me)
        End Sub

        ' The values in order, row by row; a range's empty cells at its end are left out.
        Private Shared Function Points(source As Object) As List(Of Object)
            Dim result As New List(Of Object)
            If TypeOf source Is Range Then source = DirectCast(source, Range).Value
            If TypeOf source Is Array Then
                For Each v As Object In DirectCast(source, Array)
                    result.Add(v)
                Next
                Do While result.Count > 0 AndAlso result(result.Count - 1) Is Nothing
                    result.RemoveAt(result.Count - 1)
                Loop
            ElseIf source IsNot Nothing Then
                result.Add(source)
            End If
            Return result
        End Function
    End Class

    Public Class Legend
        Private ReadOnly _series As SeriesCollection

        Friend Sub New(series As SeriesCollection)
            _series = series
        End Sub

        ''' <summary>The legend entry of the series numbered Index from 1.</summary>
        Public Function LegendEntries(Index As Object) As LegendEntry
            Return New LegendEntry(_series(Index))
        End Function
    End Class

    Public Class LegendEntry
        Private ReadOnly _series As Series

        Friend Sub New(series As Series)
            _series = series
        End Sub

        Public Sub Delete()
            _series.InLegend = False
        End Sub
    End Class

End Namespace
