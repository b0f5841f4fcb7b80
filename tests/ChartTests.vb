Imports System.IO
Imports Xunit

''' <summary>
''' The editors' Graph menus, through ExcelCharting and the Excel stand-in: the chart is read back
''' from the window that the stand-in shows when the code makes Excel visible.
''' </summary>
Public Class ChartTests

    ''' <summary>
    ''' The stand-in's window last opened, and the chart tab's title lines and columns (header text
    ''' to cell texts).
    ''' </summary>
    Private Class ShownChart
        ''' <summary>
        ''' Filled by splitting the tab's single label on CRLF; the tests read index 0 as the chart
        ''' title, 1 as the category axis title and 2 as the value axis title.
        ''' </summary>
        Public Titles() As String
        ''' <summary>
        ''' Keyed by header text and filled for every column after the first, so a repeated header
        ''' keeps only the cells of its last column.
        ''' </summary>
        Public ReadOnly Columns As New Dictionary(Of String, List(Of String))

        Public Sub New(ByVal chartTab As String)
            ' Takes the last WorkbookWindow in open-form order, so each test closes its windows at
            ' the end to keep an older chart from being read; Last throws when none is open.
            Dim window As Form = WorkbookWindows().Last()
            ' Expects the window's first control to be a TabControl; First throws if no tab
            ' carries the given text.
            Dim page As TabPage = DirectCast(window.Controls(0), TabControl).TabPages.Cast(Of TabPage)().First(Function(p) p.Text = chartTab)
            ' Single throws unless the tab holds exactly one label.
            Titles = page.Controls.OfType(Of Label)().Single().Text.Split({vbCrLf}, StringSplitOptions.None)
            Dim table As DataGridView = page.Controls.OfType(Of DataGridView)().Single()
            ' Starts at 1, so the grid's first column is never read.
            For c As Integer = 1 To table.ColumnCount - 1
                Dim cells As New List(Of String)
                For r As Integer = 0 To table.RowCount - 1
                    cells.Add(CStr(table.Rows(r).Cells(c).Value))
                Next
                Columns(table.Columns(c).HeaderText) = cells
            Next
        End Sub
    End Class

    Private Shared Function WorkbookWindows() As List(Of Form)
        ' Matches on the runtime type name, so a form counts whatever namespace its WorkbookWindow
        ' class is in.
        Return Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "WorkbookWindow").ToList()
    End Function

    Private Shared Sub CloseWorkbookWindows()
        ' WorkbookWindows returns a list built before the loop, so closing forms here does not
        ' change the collection being walked.
        For Each window As Form In WorkbookWindows()
            window.Close()
        Next
    End Sub

    ''' <summary>
    ''' Clears the selection first so only the given item is selected, then calls
    ''' PopulateFormAfterListClick2 directly; an index outside ListView2's items throws.
    ''' </summary>
    Private Shared Function SelectStructure(ByVal index As Integer) As statecui.frmStrucInfo
        Dim info As statecui.frmStrucInfo = statecui.My.MyProject.Forms.frmStrucInfo
        info.Show()
        info.ListView2.SelectedItems.Clear()
        info.ListView2.Items(index).Selected = True
        info.PopulateFormAfterListClick2()
        Return info
    End Function

    <Fact>
    Public Sub HistoricalDiversionGraphChartsEachMonthOfTheGrid()
        OpenScenario(CopyScenario("basin"))
        Dim info As statecui.frmStrucInfo = SelectStructure(0)
        ' Set after the structure is chosen and before the editor's default instance is first
        ' used.
        statecui.Dimensions.presw = 1
        Dim editor As statecui.frmHistDiv2 = statecui.My.MyProject.Forms.frmHistDiv2
        Using w As New ModalWatcher
            editor.Show()
            editor.mnuGraph_Click(Nothing, EventArgs.Empty)
            ' The graph click must finish with no message recorded by the watcher.
            Assert.Empty(w.Messages)
        End Using

        Dim chart As New ShownChart("Chart")
        Assert.Equal("Chart title: " & editor.Label1.Text, chart.Titles(0))
        Assert.Equal("Category (X) axis title: Date", chart.Titles(1))
        Assert.Equal("Value (Y) axis title: Acre feet", chart.Titles(2))
        Dim months As New List(Of String)
        Dim values As New List(Of String)
        ' Two grid rows give 24 points, row 0 as 2001 and row 1 as 2002; values(6) is row 0, month
        ' 7, expected as "350".
        For row As Integer = 0 To 1
            For month As Integer = 1 To 12
                months.Add(CStr(DateSerial(2001 + row, month, 1)))
                ' Passes through CSng before CStr, so the expected text is a Single's formatting,
                ' such as "350".
                values.Add(CStr(CSng(editor.dgv_monthly_values(month, row).Value)))
            Next
        Next
        Assert.Equal(months, chart.Columns("X values"))
        Assert.Equal(values, chart.Columns("Series1"))
        Assert.Equal("350", values(6))

        ' Closing also runs under a watcher, and chart windows go first, before the forms that
        ' opened them.
        Using New ModalWatcher
            CloseWorkbookWindows()
            editor.Close()
            info.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DailyTemperatureGraphChartsEachDayOfTheGridMonths()
        Dim folder As String = CopyScenario("basin")
        ' Every file in data\charts under the test output folder is copied into the scenario
        ' folder before daily.rcu is opened from it.
        For Each file As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "charts"))
            System.IO.File.Copy(file, Path.Combine(folder, Path.GetFileName(file)))
        Next
        OpenScenario(folder, "daily.rcu")
        Dim stations As statecui.frmClimInfo_Alternative = statecui.My.MyProject.Forms.frmClimInfo_Alternative
        Dim editor As statecui.frmTMN2 = statecui.My.MyProject.Forms.frmTMN2
        Using w As New ModalWatcher
            stations.Show()
            ' The station is selected before the editor is shown.
            stations.ListView1.Items(0).Selected = True
            editor.Show()
            editor.mnuGraph_Click(Nothing, EventArgs.Empty)
            Assert.Empty(w.Messages)
        End Using

        Dim chart As New ShownChart("Chart")
        Assert.Equal("Chart title: " & editor.Label1.Text, chart.Titles(0))
        Assert.Equal("Category (X) axis title: Date", chart.Titles(1))
        Assert.Equal("Value (Y) axis title: Temperature (deg F)", chart.Titles(2))
        ' Day 29 to 31 of February are in the grid (as -999) but are not days of the year.
        Dim days As New List(Of String)
        Dim values As New List(Of String)
        For row As Integer = 0 To 11
            ' 2001 is not a leap year, so February gives 28 days and the twelve months give 365
            ' points.
            For day As Integer = 1 To Date.DaysInMonth(2001, row + 1)
                days.Add(CStr(DateSerial(2001, row + 1, day)))
                ' Day d is read from grid column d + 1.
                values.Add(CStr(CSng(editor.dgv_daily_values(day + 1, row).Value)))
            Next
        Next
        Assert.Equal(365, values.Count)
        Assert.Equal(days, chart.Columns("X values"))
        Assert.Equal(values, chart.Columns("Temperature (deg F)"))
        ' January fills indexes 0 to 30 and February 31 to 58, so index 59 is 1 March 2001.
        Assert.Equal("16.1", values(59))

        Using New ModalWatcher
            CloseWorkbookWindows()
            editor.Close()
            stations.Close()
        End Using
    End Sub

    <Fact>
    Public Sub StructureMonthlyGridGraphChartsTheMonthColumns()
        OpenScenario(CopyScenario("basin"))
        statecui.Dimensions.presw = 1
        ' Clone copies only the schema; ImportRow then adds the rows for structure 0100502.
        Dim table As DataTable = statecui.Dimensions.DDHFileData.Clone()
        For Each record As DataRow In statecui.Dimensions.DDHFileData.Select("Structure = '0100502'")
            table.ImportRow(record)
        Next
        Dim grid As New statecui.MonthlyEditableGrid()
        grid.Label1String = "Historical Surface Water Diversions for Structure: 0100502"
        grid.Label3String = "Acre feet"
        grid.SetDataSource(table)
        Using w As New ModalWatcher
            grid.Show()
            grid.mnuGraph_Click(Nothing, EventArgs.Empty)
            Assert.Empty(w.Messages)
        End Using

        Dim chart As New ShownChart("Chart")
        Assert.Equal("Chart title: Historical Surface Water Diversions for Structure: 0100502", chart.Titles(0))
        ' Only the chart title and value axis title are checked here.
        Assert.Equal("Value (Y) axis title: Acre feet", chart.Titles(2))
        Dim values As New List(Of String)
        For Each record As DataRow In table.Rows
            ' Columns 2 to 13 of each record are the twelve months, so two records give X values
            ' from January 2001 at index 0 to December 2002 at index 23.
            For month As Integer = 2 To 13
                values.Add(CStr(record(month)))
            Next
        Next
        Assert.Equal(CStr(DateSerial(2001, 1, 1)), chart.Columns("X values")(0))
        Assert.Equal(CStr(DateSerial(2002, 12, 1)), chart.Columns("X values")(23))
        Assert.Equal(values, chart.Columns("Series1"))
        ' values(6) is the seventh month of the first record.
        Assert.Equal("700", values(6))

        Using New ModalWatcher
            CloseWorkbookWindows()
            grid.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MissingTemplateIsReportedAndNoWorkbookOpens()
        Dim template As String = Path.Combine(statecui.My.MyProject.Application.Info.DirectoryPath, "MonthlyDiversionChart.xlt")
        OpenScenario(CopyScenario("basin"))
        Dim info As statecui.frmStrucInfo = SelectStructure(0)
        statecui.Dimensions.presw = 1
        Dim editor As statecui.frmHistDiv2 = statecui.My.MyProject.Forms.frmHistDiv2
        ' The template is moved aside so opening the workbook fails; Finally moves it back even
        ' when an assert fails, so later tests find it.
        File.Move(template, template & ".away")
        Try
            Using w As New ModalWatcher
                editor.Show()
                editor.mnuGraph_Click(Nothing, EventArgs.Empty)
                ' Exactly one message must be recorded, and it must name the template's full path.
                Assert.StartsWith("Error opening a new workbook based on the template: " & statecui.My.MyProject.Application.Info.DirectoryPath & "\MonthlyDiversionChart.xlt. [53 ", Assert.Single(w.Messages))
            End Using
        Finally
            File.Move(template & ".away", template)
        End Try
        ' After the failure no workbook window may remain open.
        Assert.Empty(WorkbookWindows())

        Using New ModalWatcher
            editor.Close()
            info.Close()
        End Using
    End Sub

End Class
