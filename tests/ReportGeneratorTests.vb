Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>
''' Results > Time Series Data Report Generator (frmWBSum_New) on a small .BD1 written beside the
''' sample scenario: two structures and a basin total record, 2001-2002, and three data variables
''' whose values are given by the functions below.
''' </summary>
Public Class ReportGeneratorTests

    ''' <summary>
    ''' Ids and Names are indexed by structure number minus one. The third entry is the basin total
    ''' record, which the AWAS import test expects to be left out.
    ''' </summary>
    Private Shared ReadOnly Ids() As String = {"0100501", "0100502", "Basin"}
    Private Shared ReadOnly Names() As String = {"Ditch One", "Ditch Two", "Basin Total"}

    ''' <summary>
    ''' Gives the monthly value of the first data variable, where s is the 1-based structure number.
    ''' y and m raise the value by one for each month from January 2001, so Iwr(2, 2001, 1) is
    ''' 201.25 and Iwr(2, 2002, 3) is 215.25. Because of the 0.25 fraction, a report that drops
    ''' decimals fails the asserts.
    ''' </summary>
    Private Shared Function Iwr(ByVal s As Integer, ByVal y As Integer, ByVal m As Integer) As Single
        Return s * 100 + (y - 2001) * 12 + m + 0.25!
    End Function

    ''' <summary>
    ''' Does not depend on the year, so both years of a structure hold the same twelve values. For
    ''' example, Pumping(2, 1) is 21.
    ''' </summary>
    Private Shared Function Pumping(ByVal s As Integer, ByVal m As Integer) As Single
        Return s * 10 + m
    End Function

    ''' <summary>
    ''' Also independent of the year. NonConsumed(2, 1) is 42, which the AWAS tests split into 70
    ''' and 30 percent shares.
    ''' </summary>
    Private Shared Function NonConsumed(ByVal s As Integer, ByVal m As Integer) As Single
        Return s * 20 + m * 2
    End Function

    ''' <summary>The .BD1 layout that frmWBSum_New reads (model-io-spec §3), little-endian.</summary>
    Private Shared Sub WriteBD1(ByVal fileName As String)
        ' Pads each string with spaces to its fixed width and writes the ASCII bytes with no
        ' length prefix, so every field's position depends only on the declared widths.
        Dim text = Sub(w As BinaryWriter, s As String, n As Integer) w.Write(System.Text.Encoding.ASCII.GetBytes(s.PadRight(n)))
        Dim strVar = Sub(w As BinaryWriter, name As String, n As Integer)
                         ' Writes the descriptor of a per-structure string variable: a type byte,
                         ' the byte width, a 24-character name, the integer 1, and the name again
                         ' padded to 60.
                         w.Write(CByte(Asc("C"))) : w.Write(n) : text(w, name, 24) : w.Write(1) : text(w, name, 60)
                     End Sub
        Dim tsVar = Sub(w As BinaryWriter, type As Char, n As Integer, name As String, units As String)
                        ' Time series descriptors share the leading fields but end in a
                        ' 10-character units field. The generator shows this field in column 5 of
                        ' the data view, as "ACFT".
                        w.Write(CByte(Asc(type))) : w.Write(n) : text(w, name, 24) : w.Write(1) : text(w, units, 10)
                    End Sub
        Using w As New BinaryWriter(File.Create(fileName))
            ' Five Int32 header values come before the descriptors; BinaryWriter writes them
            ' little-endian.
            For Each header As Integer In {3, 24, 2, 7, 12}
                w.Write(header)
            Next
            ' The order of the descriptors fixes the layout below. The two string variables are
            ' written once per structure, and the seven time series fields are written in this
            ' order in every record.
            strVar(w, "Structure ID", 12)
            strVar(w, "Structure Name", 24)
            tsVar(w, "I"c, 4, "Year", "")
            tsVar(w, "I"c, 4, "Month Index", "")
            tsVar(w, "C"c, 3, "Month Name", "")
            tsVar(w, "I"c, 4, "Structure Index", "")
            tsVar(w, "R"c, 4, "Irrigation Water Reqt", "ACFT")
            tsVar(w, "R"c, 4, "GW Diversion", "ACFT")
            tsVar(w, "R"c, 4, "SW_Non_Consumed", "ACFT")
            ' Writes one ID and name block per structure, 12 and 24 characters wide to match the
            ' descriptors.
            For s As Integer = 1 To 3
                text(w, Ids(s - 1), 12)
                text(w, Names(s - 1), 24)
            Next
            ' Records are ordered by structure, then year, then month, giving 3 × 2 × 12 = 72
            ' records. Each record holds the four key fields followed by the three Single data
            ' values.
            For s As Integer = 1 To 3
                For y As Integer = 2001 To 2002
                    For m As Integer = 1 To 12
                        ' MonthName(m, True) gives the abbreviated month name, which fills the
                        ' 3-character field.
                        w.Write(y) : w.Write(m) : text(w, MonthName(m, True), 3) : w.Write(s)
                        w.Write(Iwr(s, y, m)) : w.Write(Pumping(s, m)) : w.Write(NonConsumed(s, m))
                    Next
                Next
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Opens the sample scenario with basin.BD1 beside it and shows the report generator, which
    ''' proposes that file.
    ''' </summary>
    Private Shared Function OpenGenerator() As statecui.frmWBSum_New
        Dim folder As String = CopyScenario("basin")
        ' The file is written before the scenario is opened and the form is shown. The first test
        ' checks that Text1 ends with basin.BD1.
        WriteBD1(Path.Combine(folder, "basin.BD1"))
        Using New ModalWatcher
            OpenScenario(folder)
        End Using
        ' The reports are checked in their files; no outside text editor is started.
        EditorWas = statecui.Dimensions.ExternalTextEditorExists
        statecui.Dimensions.ExternalTextEditorExists = False
        ' My.Forms returns the default instance, so later reads of the same property reach this
        ' form until it is closed.
        Dim generator As statecui.frmWBSum_New = statecui.My.MyProject.Forms.frmWBSum_New
        generator.Show()
        Return generator
    End Function

    ''' <summary>A click on a cell of the data view grid, then a pick from the list it shows.</summary>
    Private Shared Sub Pick(ByVal generator As statecui.frmWBSum_New, ByVal row As Integer, ByVal col As Integer, ByVal item As Integer)
        ' Setting Row and Col makes this the current cell, as a real click would, before the
        ' handler runs.
        generator.DataViewOptionsFlexGrid.Row = row
        generator.DataViewOptionsFlexGrid.Col = col
        ' The handler is non-public, so it is found by reflection and invoked with no sender and
        ' empty event args.
        GetType(statecui.frmWBSum_New).GetMethod("DataViewOptionsFlexGrid_ClickEvent", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(generator, New Object() {Nothing, EventArgs.Empty})
        ' Column 2 takes a structure from StructureListComboBox and column 4 takes a data type
        ' from FieldListComboBox. item is the list position, and position 0 in the structure list
        ' is "All Structures".
        If col = 2 Then generator.StructureListComboBox.SelectedIndex = item Else generator.FieldListComboBox.SelectedIndex = item
    End Sub

    ''' <summary>Adds a data view row for the structure and data type at those list positions.</summary>
    Private Shared Sub AddRow(ByVal generator As statecui.frmWBSum_New, ByVal structureItem As Integer, ByVal fieldItem As Integer)
        ' After the click, NumDataViewRecords counts the new record. Because grid row 0 holds the
        ' headers, that count is also the record's grid row, so the first record is row 1.
        generator.AddRecordCommandButton.PerformClick()
        Dim row As Integer = statecui.Dimensions.NumDataViewRecords
        Pick(generator, row, 2, structureItem)
        Pick(generator, row, 4, fieldItem)
    End Sub

    ''' <summary>
    ''' Holds ExternalTextEditorExists as it was before OpenGenerator cleared it. It is shared
    ''' across tests, so every OpenGenerator needs a matching CloseAll.
    ''' </summary>
    Private Shared EditorWas As Boolean

    Private Shared Sub CloseAll(ByVal generator As statecui.frmWBSum_New)
        Using New ModalWatcher
            statecui.My.MyProject.Forms.TabularReportForm.Close()
            generator.Close()
        End Using
        ' The editor setting is restored only after both forms have been closed.
        statecui.Dimensions.ExternalTextEditorExists = EditorWas
    End Sub

    ''' <summary>
    ''' Answers the windows with the given titles while the code under test waits on them: a file
    ''' dialog gets the file name typed in and its Open/Save button pressed, an input box the text.
    ''' </summary>
    Private Class WindowAnswers
        Implements IDisposable
        ''' <summary>
        ''' Keyed by exact window title. Each entry is used once and then removed.
        ''' </summary>
        Private ReadOnly answers As New Dictionary(Of String, Action(Of Form))
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, so it keeps firing while a modal dialog
        ''' runs its message loop. This is how answers reach windows opened by a call that has not
        ''' yet returned.
        ''' </summary>
        Private WithEvents timer As New Timer With {.Interval = 50}

        Public Sub New()
            ' The timer runs from construction, but answers must be registered before the call
            ' that opens the window, because that call does not return until the window is
            ' dismissed.
            timer.Start()
        End Sub

        Public Sub FileDialog(ByVal dialog As FileDialog, ByVal title As String, ByVal fileName As String)
            answers(title) = Sub(f As Form)
                                 ' Reads non-public fields by name from the FileDialog base type.
                                 ' The controls come from the dialog passed in, not from the form
                                 ' found by title.
                                 Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
                                 ' Typing the full path and pressing the button completes the
                                 ' dialog, so the code under test receives that file name.
                                 DirectCast(field("fileNameComboBox"), ComboBox).Text = fileName
                                 DirectCast(field("openSaveButton"), Button).PerformClick()
                             End Sub
        End Sub

        Public Sub InputBox(ByVal title As String, ByVal answer As String)
            answers(title) = Sub(f As Form)
                                 ' Takes the first TextBox among the form's direct controls and
                                 ' closes the form through its AcceptButton.
                                 f.Controls.OfType(Of TextBox)().First().Text = answer
                                 DirectCast(f.AcceptButton, Button).PerformClick()
                             End Sub
        End Sub

        Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
            ' ToList copies OpenForms first, because answering a form can close it and change the
            ' collection while it is being walked.
            For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                ' Only visible windows are answered, so a dialog is not filled in before it is
                ' shown.
                If open.Visible AndAlso answers.ContainsKey(open.Text) Then
                    Dim answer As Action(Of Form) = answers(open.Text)
                    ' The answer is removed before it runs, so a window still open on the next
                    ' tick, or a later window with the same title, is not answered twice.
                    answers.Remove(open.Text)
                    answer(open)
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stops further ticks; any answers still unused are simply dropped.
            timer.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub OpensBD1FillsItsListsAndTabulatesARow()
        Dim generator As statecui.frmWBSum_New = OpenGenerator()
        Try
            Assert.EndsWith("basin.BD1", generator.Text1.Text)
            ' Structure item 2 is "0100502 (Ditch Two)", and field item 0 is the first data
            ' variable.
            AddRow(generator, 2, 0)

            ' The list starts with "All Structures", followed by each ID with its name in
            ' parentheses, the basin total included.
            Assert.Equal({"All Structures", "0100501 (Ditch One)", "0100502 (Ditch Two)", "Basin (Basin Total)"}, generator.StructureListComboBox.Items.Cast(Of String)().ToArray())
            ' The names are trimmed because they come from 24-character padded fields.
            Assert.Equal({"Irrigation Water Reqt", "GW Diversion", "SW_Non_Consumed"}, generator.FieldListComboBox.Items.Cast(Of String)().Select(Function(s) s.Trim()).ToArray())
            ' The years come from the records: 2001 and 2002.
            Assert.Equal({"2001", "2002"}, generator.BeginYearList.Items.Cast(Of String)().ToArray())
            Assert.Equal("0100502 (Ditch Two)", generator.DataViewOptionsFlexGrid.get_TextMatrix(1, 2))
            ' Column 5 shows the units from the variable's descriptor.
            Assert.Equal("ACFT", generator.DataViewOptionsFlexGrid.get_TextMatrix(1, 5).Trim())

            Using watcher As New ModalWatcher
                generator.TabularDataButton.PerformClick()
                Assert.Empty(watcher.Messages)
            End Using
            Dim table As statecui.TabularReportForm = statecui.My.MyProject.Forms.TabularReportForm
            Assert.True(table.Visible)
            With table.TabularReportGrid
                ' The 28 rows are four header rows (ID, name, data type, "Date") plus 24 months.
                ' The 2 columns are the date and the single data view row.
                Assert.Equal(28, .Rows)
                Assert.Equal(2, .Cols)
                Assert.Equal("0100502", .get_TextMatrix(0, 1))
                Assert.Equal("Ditch Two", .get_TextMatrix(1, 1))
                Assert.Equal("Irrigation Water Reqt", .get_TextMatrix(2, 1))
                Assert.Equal("Date", .get_TextMatrix(3, 0))
                Assert.Equal("2001-01", .get_TextMatrix(4, 0))
                ' Row 4 is 2001-01, so row 18 is the fifteenth month, March 2002.
                Assert.Equal("2002-03", .get_TextMatrix(18, 0))
                ' Val reads the cell's leading number and CSng compares it with Iwr(2, 2001, 1) =
                ' 201.25. Row 18 must hold 215.25.
                Assert.Equal(Iwr(2, 2001, 1), CSng(Val(.get_TextMatrix(4, 1))))
                Assert.Equal(Iwr(2, 2002, 3), CSng(Val(.get_TextMatrix(18, 1))))
            End With

            ' The table's Graph names its series by the row's structure ID.
            Using watcher As New ModalWatcher
                table.GraphButton.PerformClick()
                Assert.Empty(watcher.Messages)
            End Using
            ' Last picks the newest workbook window if several are open.
            Dim excel As Form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.GetType().Name = "WorkbookWindow")
            Dim graph As TabPage = DirectCast(excel.Controls(0), TabControl).TabPages.Cast(Of TabPage)().First(Function(p) p.Text = "Graph")
            ' Single requires exactly one label on the Graph tab.
            Assert.EndsWith("Legend: 0100502", graph.Controls.OfType(Of Label)().Single().Text)
            ' Closed here because CloseAll does not close it.
            excel.Close()
        Finally
            CloseAll(generator)
        End Try
    End Sub

    <Fact>
    Public Sub SummaryStmAndCcrReportsHoldTheValuesWritten()
        Dim generator As statecui.frmWBSum_New = OpenGenerator()
        ' Text1 holds the full path of the proposed BD1, so its folder is the scenario copy.
        Dim folder As String = Path.GetDirectoryName(generator.Text1.Text)
        Try
            ' Selects structure item 1, which is 0100501, with field 0, the first data variable.
            AddRow(generator, 1, 0)
            ' Index 1 is 2002, so the summary and the STM header start at that year.
            generator.BeginYearList.SelectedIndex = 1

            Using watcher As New ModalWatcher
                generator.SummaryButton.PerformClick()
                Assert.Empty(watcher.Messages)
            End Using
            ' The summary is written to TMPSUM.TXT in the folder of the assembly that holds
            ' frmWBSum_New, not in the scenario folder.
            Dim summary() As String = File.ReadAllLines(Path.Combine(Path.GetDirectoryName(GetType(statecui.frmWBSum_New).Assembly.Location), "TMPSUM.TXT"))
            Assert.Contains(summary, Function(l) l.StartsWith("Time Series Identifier") AndAlso l.EndsWith("= 0100501"))
            ' The 2002 line splits into the year, twelve months and the annual total, which makes
            ' 14 tokens.
            Dim months() As String = Array.Find(summary, Function(l) l.StartsWith("2002 ")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal(14, months.Length)
            Assert.Equal(Iwr(1, 2002, 1), CSng(months(1)))
            Assert.Equal(Iwr(1, 2002, 12), CSng(months(12)))
            ' The total is the sum of 112.25 + m over twelve months: 12 × 112.25 + 78 = 1425.
            Assert.Equal(Enumerable.Range(1, 12).Sum(Function(m) Iwr(1, 2002, m)), CSng(months(13)))

            Dim stm As String = Path.Combine(folder, "report.stm")
            Using watcher As New ModalWatcher, answers As New WindowAnswers
                ' The save dialog's title selects this answer; the dialog object itself is
                ' generator.CommonDialog2Save.
                answers.FileDialog(generator.CommonDialog2Save, "Create StateMod Time Series Output File", stm)
                generator.STMReportButton.PerformClick()
                Assert.Empty(watcher.Messages)
            End Using
            Dim stmLines() As String = File.ReadAllLines(stm)
            ' The period in this header line starts at 1/2002 because of the BeginYearList choice.
            Assert.Contains("    1/2002  -     12/2002 ACFT  CYR", stmLines)
            Dim record As String = Array.Find(stmLines, Function(l) l.StartsWith("2002 0100501"))
            ' In the fixed-width record, the months start at column 18 and are 8 characters each.
            ' December therefore starts at 18 + 11 × 8 = 106, and the 10-character total starts at
            ' 114.
            Assert.Equal(Iwr(1, 2002, 1), CSng(Mid(record, 18, 8)))
            Assert.Equal(Iwr(1, 2002, 12), CSng(Mid(record, 106, 8)))
            Assert.Equal(Enumerable.Range(1, 12).Sum(Function(m) Iwr(1, 2002, m)), CSng(Mid(record, 114, 10)))

            ' A second data type of the same structure makes a second CCR column.
            AddRow(generator, 1, 1)
            Dim ccr As String = Path.Combine(folder, "report.ccr")
            Using watcher As New ModalWatcher, answers As New WindowAnswers
                answers.FileDialog(generator.CommonDialog2Save, "Create Custom Columnar Report File", ccr)
                generator.CCRReportButton.PerformClick()
                Assert.Empty(watcher.Messages)
            End Using
            Dim ccrLines() As String = File.ReadAllLines(ccr)
            ' Substring(25) drops the ID and name column. The March line then holds the year, the
            ' month and the two data values, 115.25 and 13.00.
            Dim march() As String = Array.Find(ccrLines, Function(l) l.StartsWith(" 0100501(Ditch One)") AndAlso l.Contains(" 2002  3 ")).Substring(25).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal({"2002", "3", Iwr(1, 2002, 3).ToString("0.00"), Pumping(1, 3).ToString("0.00")}, march)
            ' The totals line is two lines below the "Annual Totals" heading. Token 2 is compared
            ' with the GW Diversion total, 120 + 78 = 198.00.
            Dim total() As String = ccrLines(Array.IndexOf(ccrLines, "Annual Totals") + 2).Substring(25).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal(Enumerable.Range(1, 12).Sum(Function(m) Pumping(1, m)).ToString("0.00"), total(2))
            ' Each data type keeps its own short column label.
            Assert.Equal({"SW CU", "RIV DIV SR", "RIV DIV JR", "RIV DIV OTH"}, {"Crop CU from SW", "River Diversion_Senior", "River Diversion_Junior", "River Diversion_Other"}.Select(Function(t) statecui.PublicFunctions.get_short_parameter_string(t)))
        Finally
            CloseAll(generator)
        End Try
    End Sub

    <Fact>
    Public Sub DataViewCheckRefusesIncompleteRowsAndRowsBeyondAReportsLimits()
        Dim generator As statecui.frmWBSum_New = OpenGenerator()
        Try
            ' An empty record is added without picking anything, so its structure and field cells
            ' stay blank.
            generator.AddRecordCommandButton.PerformClick()
            Using watcher As New ModalWatcher
                generator.TabularDataButton.PerformClick()
                ' The message names the record by its 1-based number.
                Assert.Equal({"Error: Record 1 has an empty field. You must complete the data view record before creating a report. (Be sure to select an item from the dropdown list BEFORE leaving the cell.)"}, watcher.Messages)
            End Using
            ' The report form is not shown when the check fails.
            Assert.False(statecui.My.MyProject.Forms.TabularReportForm.Visible)

            ' All structures hold three; a CCR report takes one structure, an STM report one data type.
            Pick(generator, 1, 2, 0)
            Pick(generator, 1, 4, 0)
            AddRow(generator, 1, 1)
            Using watcher As New ModalWatcher
                generator.CCRReportButton.PerformClick()
                generator.STMReportButton.PerformClick()
                Assert.Equal({"Error: A maximum of 1 structure(s) can be included in the custom columnar report. The data view selects 4.",
                              "Error: A maximum of 1 data type(s) can be included in the StateMod STM file. The data view selects 2."}, watcher.Messages)
            End Using
        Finally
            CloseAll(generator)
        End Try
    End Sub

    <Fact>
    Public Sub AwasImportFileLeavesOutTheBasinTotalAndSplitsTheUnusedWater()
        Dim generator As statecui.frmWBSum_New = OpenGenerator()
        ' The AWAS file goes beside the BD1 in the scenario copy.
        Dim awas As String = Path.Combine(Path.GetDirectoryName(generator.Text1.Text), "awas.txt")
        Try
            Using watcher As New ModalWatcher, answers As New WindowAnswers
                ' Two windows are answered in turn: the input box gets 30, then the save dialog
                ' gets the file name.
                answers.InputBox("IDS AWAS Import File", "30")
                answers.FileDialog(generator.CommonDialog2Save, "Create IDS AWAS Import File", awas)
                generator.AWASButton.PerformClick()
                Assert.Empty(watcher.Messages)
            End Using
            Dim lines() As String = File.ReadAllLines(awas)
            Assert.Equal("2001" & vbTab & "2002" & vbTab & "2001" & vbTab & "2002" & vbTab & "Monthly" & vbTab & "Calendar" & vbTab & "Show in Output", lines(0))
            ' Three series of two years for each of the two structures; none for the basin total.
            Assert.Equal(1 + 2 * 3 * 3, lines.Length)
            Assert.DoesNotContain(lines, Function(l) l.StartsWith("Basin"))
            ' lines(10) is the first line after the first structure's nine lines, which is the
            ' title of Ditch Two's pumping series.
            Assert.StartsWith("0100502_pmp" & vbTab & """Structure 0100502 Ditch Two Pumping (GW Diversion)""", lines(10))
            ' Drops the leading field of a year line and reads the twelve monthly values.
            Dim values = Function(line As String) line.Split(CChar(vbTab)).Skip(1).Select(Function(v) CSng(v)).ToArray()
            ' lines(12) is the 2002 line of that series, where Pumping(2, m) is 20 + m.
            Assert.Equal(Enumerable.Range(1, 12).Select(Function(m) Pumping(2, m)).ToArray(), values(lines(12)))
            ' lines(15) and lines(18) are the 2002 lines of the next two series. They are checked
            ' against 70 and 30 percent of NonConsumed, rounded to one decimal; for January these
            ' are 0.7 × 42 = 29.4 and 0.3 × 42 = 12.6. The 30 share matches the input box answer.
            Assert.Equal(Enumerable.Range(1, 12).Select(Function(m) CSng(Math.Round(0.7 * NonConsumed(2, m), 1))).ToArray(), values(lines(15)))
            Assert.Equal(Enumerable.Range(1, 12).Select(Function(m) CSng(Math.Round(0.3 * NonConsumed(2, m), 1))).ToArray(), values(lines(18)))
        Finally
            CloseAll(generator)
        End Try
    End Sub

    <Fact>
    Public Sub AwasMenuWritesTheRowsWithTheDialogsPercentages()
        Dim generator As statecui.frmWBSum_New = OpenGenerator()
        Try
            ' Selects structure item 2 (0100502) with field 1, GW Diversion.
            AddRow(generator, 2, 1)
            ' This menu writes tmpawasimport.txt in the assembly's folder, not beside the
            ' scenario.
            Dim awas As String = Path.Combine(Path.GetDirectoryName(GetType(statecui.frmWBSum_New).Assembly.Location), "tmpawasimport.txt")
            Using watcher As New ModalWatcher
                ' The handler runs when a form with this type name is shown. It checks that the
                ' dialog lists the data view row, then enters 40 percent.
                watcher.Dialogs("frmAWASOutputParametersDialog") =
                    Sub(f As Form)
                        Dim dialog As statecui.frmAWASOutputParametersDialog = DirectCast(f, statecui.frmAWASOutputParametersDialog)
                        Assert.Equal("0100502 (Ditch Two)", dialog.GroundwaterOptionsFlexGrid.get_TextMatrix(1, 1))
                        dialog.PercentTextBox.Text = "40"
                        dialog.OK_Button.PerformClick()
                    End Sub
                ' The menu item is enabled first, because PerformClick does nothing on a disabled
                ' item.
                generator.AWASImport.Enabled = True
                generator.AWASImport.PerformClick()
                Assert.Empty(watcher.Messages)
            End Using
            Dim lines() As String = File.ReadAllLines(awas)
            Assert.Equal("2001" & vbTab & "2002" & vbTab & "2002" & vbTab & "monthly", lines(0))
            Assert.Equal("0100502 (Ditch Two) - GW Diversion" & vbTab & "0100502" & vbTab & "0", lines(1))
            ' lines(3) is the 2002 line. Each month is 40 percent of Pumping(2, m); January is 21
            ' × 0.4 = 8.4, formatted to one decimal.
            Assert.Equal("2002" & vbTab & String.Join(vbTab, Enumerable.Range(1, 12).Select(Function(m) (Pumping(2, m) * 0.4).ToString("0.0"))), lines(3))
        Finally
            CloseAll(generator)
        End Try
    End Sub

End Class
