' Part of the stand-in for Microsoft Excel (see Excel.vb): the window that shows the workbooks when
' the application is made visible. Each sheet gets a tab: a worksheet shows its cells, a chart shows
' its title, axis titles and legend and a table of its series' X values and values.
Imports System.Windows.Forms

Namespace Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' Shows each sheet of the given workbooks as a tab in a plain form, unlike Excel's own window,
    ''' which draws charts and lets cells be edited: here every grid is read-only and a chart tab
    ''' has only text and a table of values.
    ''' </summary>
    Friend Class WorkbookWindow
        Inherits Form

        Private ReadOnly _tabs As New TabControl

        Friend Sub New()
            Width = 800
            Height = 600
            _tabs.Dock = DockStyle.Fill
            Controls.Add(_tabs)
        End Sub

        Friend Sub ShowWorkbooks(books As List(Of Workbook))
            _tabs.TabPages.Clear()
            Dim active As TabPage = Nothing
            Dim names As New List(Of String)
            For Each book As Workbook In books
                names.Add(book.Name)
                For Each sheet As Object In book.AllSheets
                    Dim page As New TabPage(Sheets.SheetName(sheet))
                    If TypeOf sheet Is Worksheet Then
                        page.Controls.Add(WorksheetGrid(DirectCast(sheet, Worksheet)))
                    Else
                        AddChartView(page, DirectCast(sheet, Chart))
                    End If
                    _tabs.TabPages.Add(page)
                    If sheet Is book.ActiveSheet Then active = page
                Next
            Next
            Text = "Excel - " & String.Join(", ", names)
            If active IsNot Nothing Then _tabs.SelectedTab = active
        End Sub

        ' The cells from A1 to the last used row and column; the first column gives the row number.
        Private Function WorksheetGrid(sheet As Worksheet) As DataGridView
            Dim used As Range = sheet.UsedRange
            Dim columnNames As New List(Of String)
            For c As Integer = 1 To used.Column2
                columnNames.Add(ColumnLetters(c))
            Next
            Return Grid(columnNames, used.Row2, Function(r, c) sheet.GetCell(r, c))
        End Function

        Private Sub AddChartView(page As TabPage, chart As Chart)
            Dim shown As New List(Of Series)(chart.Series.Items)
            Dim columnNames As New List(Of String) From {"X values"}
            Dim columns As New List(Of Object()) From {Nothing}
            Dim legend As New List(Of String)
            Dim rows As Integer = 0
            For i As Integer = 0 To shown.Count - 1
                Dim name As String = If(shown(i).Name Is Nothing, "Series" & (i + 1), CStr(shown(i).Name))
                columnNames.Add(name)
                If shown(i).InLegend Then legend.Add(name)
                columns.Add(DirectCast(shown(i).Values, Object()))
                If columns(0) Is Nothing AndAlso DirectCast(shown(i).XValues, Object()).Length > 0 Then columns(0) = DirectCast(shown(i).XValues, Object())
                rows = Math.Max(rows, columns(i + 1).Length)
            Next
            If columns(0) Is Nothing Then columns(0) = New Object() {}
            rows = Math.Max(rows, columns(0).Length)

            Dim table As DataGridView = Grid(columnNames, rows,
                Function(r, c) If(r <= columns(c - 1).Length, columns(c - 1)(r - 1), Nothing))
            Dim heading As New Label
            heading.Dock = DockStyle.Top
            heading.Height = 80
            heading.Text = "Chart title: " & chart.ChartTitle.Text & vbCrLf &
                "Category (X) axis title: " & chart.Axes(XlAxisType.xlCategory).AxisTitle.Text & vbCrLf &
                "Value (Y) axis title: " & chart.Axes(XlAxisType.xlValue).AxisTitle.Text & vbCrLf &
                If(chart.HasLegend, "Legend: " & String.Join(", ", legend), "")
            page.Controls.Add(table)
            page.Controls.Add(heading)
        End Sub

        ' A read-only grid that asks cellValue(row, column), both from 1, for what it shows.
        Private Function Grid(columnNames As List(Of String), rows As Integer, cellValue As Func(Of Integer, Integer, Object)) As DataGridView
            Dim view As New DataGridView
            view.Dock = DockStyle.Fill
            view.ReadOnly = True
            view.AllowUserToAddRows = False
            view.RowHeadersVisible = False
            view.VirtualMode = True
            view.Columns.Add("Row", "")
            For Each columnName As String In columnNames
                view.Columns.Add(columnName, columnName)
            Next
            view.RowCount = rows
            AddHandler view.CellValueNeeded,
                Sub(sender As Object, e As DataGridViewCellValueEventArgs)
                    If e.ColumnIndex = 0 Then
                        e.Value = e.RowIndex + 1
                    Else
                        Dim v As Object = cellValue(e.RowIndex + 1, e.ColumnIndex)
                        e.Value = If(v Is Nothing, "", CStr(v))
                    End If
                End Sub
            Return view
        End Function

        Private Shared Function ColumnLetters(column As Integer) As String
            Dim letters As String = ""
            Do While column > 0
                letters = ChrW(AscW("A"c) + (column - 1) Mod 26) & letters
                column = (column - 1) \ 26
            Loop
            Return letters
        End Function
    End Class

End Namespace
