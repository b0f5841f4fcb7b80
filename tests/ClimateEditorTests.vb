Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>
''' Edit > Climate Station Information (frmClimInfo_Alternative) and the editors it opens: each is
''' reached through the program's menus and buttons, edited through its grid or boxes, saved
''' through its File menu, and the value is read back from the file on disk.
''' </summary>
Public Class ClimateEditorTests

    ''' <summary>The text of every message box the code showed during the test.</summary>
    Private ReadOnly Shown As New List(Of String)

    ''' <summary>
    ''' A copy of the sample scenario. fields makes it a climate station scenario (iclim 0, whose
    ''' structures are fields); daily makes it a daily one (ioption 5) with one year, the leap year
    ''' 2004, of daily data for STATION1 in each daily file.
    ''' </summary>
    Private Shared Function Scenario(Optional ByVal fields As Boolean = False, Optional ByVal daily As Boolean = False) As String
        ' Each test gets its own copy of the sample, so the rewrites below change only this test's
        ' folder and every test starts from the same files.
        Dim folder As String = CopyScenario("basin")
        Dim ccu As String = Path.Combine(folder, "basin.ccu")
        ' String.Replace must match the iclim line with its exact run of spaces; if the sample
        ' were spaced differently, nothing would be replaced and the scenario would silently keep
        ' iclim 1.
        If fields Then File.WriteAllText(ccu, File.ReadAllText(ccu).Replace("1                      - iclim", "0                      - iclim"))
        If daily Then
            ' The same exact-spacing match turns flag1 into 5; the daily files written next are
            ' only read by a scenario that has this setting.
            File.WriteAllText(ccu, File.ReadAllText(ccu).Replace("1                      - flag1", "5                      - flag1"))
            ' The six daily kinds get files with the same layout and values, so one theory row per
            ' kind can check the same cells.
            For Each kind As String In {"tmx", "tmn", "pdy", "wnd", "sol", "vap"}
                ' Header record giving the period, month 1 of 2004 through month 12 of 2004.
                Dim lines As New List(Of String) From {"    1/2004  -     12/2004       CYR"}
                For month As Integer = 1 To 12
                    ' Each record has a 21-character prefix: "2004", two spaces, the month
                    ' right-aligned in two places, a space, and STATION1 padded to 12. Then come
                    ' 31 values of 10, each written as "    10.0" in eight columns. Day 1
                    ' therefore sits in columns 22-29, where DailyEditIsSaved reads it back.
                    ' February also gets 31 values.
                    lines.Add(String.Format("2004  {0,2} {1,-12}", month, "STATION1") & String.Concat(Enumerable.Repeat(String.Format("{0,8:0.0}", 10), 31)))
                Next
                ' Each file holds the header and twelve month records, and replaces any file of
                ' that name in the copy.
                File.WriteAllLines(Path.Combine(folder, "basin." & kind), lines)
                ' Each daily file is registered in basin.rcu by appending a "kind = basin.kind"
                ' line that ends in a bare line feed.
                File.AppendAllText(Path.Combine(folder, "basin.rcu"), kind & " = basin." & kind & vbLf)
            Next
        End If
        Return folder
    End Function

    ''' <summary>
    ''' Runs action with a watcher of its own, which answers the message boxes and dialogs shown
    ''' meanwhile (the watchers of the forms shown around it are busy handing those forms on).
    ''' </summary>
    Private Sub Watching(ByVal action As Action(Of ModalWatcher))
        ' A fresh watcher per call means dialog handlers and queued answers set up for one action
        ' do not carry over into the next.
        Using watcher As New ModalWatcher
            action(watcher)
            ' Lets pending window messages run before the messages are collected, so a box raised
            ' at the very end of action is still counted.
            Application.DoEvents()
            ' This watcher's messages are appended to Shown in the order they appeared; the tests
            ' check Shown by position and by count.
            Shown.AddRange(watcher.Messages)
        End Using
    End Sub

    ''' <summary>
    ''' Runs open, which shows the named form modally, and hands the form to body while it is
    ''' shown. The form is closed afterwards, answering No to a save prompt (not counted in Shown),
    ''' if body left it open, also when body fails; the failure is then raised here.
    ''' </summary>
    Private Sub WhileShown(ByVal formName As String, ByVal open As Action, ByVal body As Action(Of Form))
        ' Holds an exception thrown by body. It cannot propagate from the handler, because the
        ' form is still modal and must be closed first; it is rethrown once open has returned.
        Dim failure As Exception = Nothing
        Watching(Sub(watcher)
                     ' The handler is keyed by the form's name and runs while that form is up
                     ' modally, in the middle of the open call below.
                     watcher.Dialogs(formName) = Sub(f)
                                                     Try
                                                         body(f)
                                                     Catch ex As Exception
                                                         failure = ex
                                                     End Try
                                                     ' A separate watcher is needed because the outer one
                                                     ' is still inside this handler; it answers the
                                                     ' prompt that Close may raise.
                                                     Using closing As New ModalWatcher
                                                         closing.Answers.Enqueue(DialogResult.No)
                                                         ' Only a form that is still visible is closed, so a
                                                         ' form that body already saved and closed is left
                                                         ' alone.
                                                         If f.Visible Then f.Close()
                                                         ' Lets the close and its prompt be processed before
                                                         ' the closing watcher is disposed.
                                                         Application.DoEvents()
                                                     End Using
                                                 End Sub
                     ' open blocks until the modal form closes, so by the time it returns both
                     ' body and the closing code have run.
                     open()
                 End Sub)
        ' ExceptionDispatchInfo rethrows the captured exception with its original stack trace, so
        ' a failed assertion inside body reports the place where it failed.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Edit > Climate Station Information on the scenario in folder.</summary>
    Private Sub InClimateInfo(ByVal folder As String, ByVal body As Action(Of statecui.frmClimInfo_Alternative))
        Dim main As statecui.initfm = Nothing
        ' Opening runs in its own watcher so that any message lands in Shown; the next assertion
        ' then fails the test when the scenario itself opened with a message.
        Watching(Sub(w) main = OpenScenario(folder))
        Assert.Empty(Shown)
        ' The menu handler is called directly with no sender, in place of a click on the menu
        ' item.
        WhileShown("frmClimInfo_Alternative", Sub() main.mnuClimStaInfo_Click(Nothing, EventArgs.Empty),
                   Sub(f) body(CType(f, statecui.frmClimInfo_Alternative)))
    End Sub

    ''' <summary>Selects a row of the list as a click on it does.</summary>
    Private Shared Sub SelectRow(ByVal climInfo As statecui.frmClimInfo_Alternative, ByVal row As Integer)
        ' Setting Selected does not run the form's click handler, so the private ListView1_Click
        ' is invoked by reflection with the list as sender. If it were renamed, GetMethod would
        ' return Nothing and Invoke would throw.
        climInfo.ListView1.Items(row).Selected = True
        GetType(statecui.frmClimInfo_Alternative).GetMethod("ListView1_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(climInfo, {climInfo.ListView1, EventArgs.Empty})
    End Sub

    ''' <summary>Types text into a grid cell and commits it as Enter does; False if it was refused.</summary>
    Private Function EditCell(ByVal grid As DataGridView, ByVal column As Integer, ByVal row As Integer, ByVal text As String) As Boolean
        Dim accepted As Boolean
        Watching(Sub(w)
                     ' The target cell is made current first, so that BeginEdit edits that cell.
                     grid.CurrentCell = grid(column, row)
                     ' BeginEdit(True) selects the cell's existing text, so the editing control
                     ' takes the new text whole.
                     grid.BeginEdit(True)
                     grid.EditingControl.Text = text
                     ' EndEdit returns False when the grid's validation cancels the commit, which
                     ' is how a refused entry shows up here; the form's message box is caught by
                     ' this watcher.
                     accepted = grid.EndEdit()
                     If Not accepted Then
                         ' On refusal, CancelEdit restores the old value and the second EndEdit
                         ' leaves edit mode, so the next EditCell starts from a normal grid. For
                         ' example, "abc" leaves 25 in place before 22.5 is entered.
                         grid.CancelEdit()
                         grid.EndEdit()
                     End If
                 End Sub)
        Return accepted
    End Function

    ''' <summary>Answers the Save dialog of Save As with the given file.</summary>
    Private Shared Function SaveDialogAnswer(ByVal fileName As String) As Action(Of Form)
        Return Sub(dialog)
                   ' The file name box is the combo box whose style is DropDown; First throws if
                   ' the dialog has none, which fails the test.
                   dialog.Controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                   ' Clicking the dialog's button captioned Save commits the typed name.
                   dialog.Controls.OfType(Of Button)().First(Function(button) button.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>Fills the weighting form of Add a Field Location: FIELD1, weighted on STATION1 alone.</summary>
    Private Shared Sub FillNewField(ByVal weights As statecui.frmClimWts)
        weights.txtID.Text = "FIELD1"
        weights.txtName.Text = "New Field"
        weights.Combo1.SelectedIndex = 1
        ' Both weight 1 boxes are 1.00, so the weights sum to 1 and the save raises no sum
        ' warning.
        weights.txtTmpWt1.Text = "1.00"
        weights.txtPptWt1.Text = "1.00"
    End Sub

    Private Shared Function DataLine(ByVal file As String, ByVal start As String) As String
        ' Returns the first line that begins with start; First throws InvalidOperationException if
        ' no line does, which fails the calling test.
        Return System.IO.File.ReadAllLines(file).First(Function(line) line.StartsWith(start))
    End Function

    <Fact>
    Public Sub ClimateInfoSavesStationDataAndSaveAsOffersTheScenarioSave()
        Dim folder As String = Scenario()
        InClimateInfo(folder, Sub(climInfo)
                                  ' Two stations are listed before any edit.
                                  Assert.Equal(2, climInfo.ListView1.Items.Count)
                                  Assert.Equal("Larimer", climInfo.txtCounty.Text)
                                  climInfo.txtCounty.Text = "Weld"
                                  ' The second InClimateInfo asserts that Shown is empty, so this
                                  ' save must show no message.
                                  Watching(Sub(w) climInfo.mnuSave_Click(Nothing, EventArgs.Empty))
                              End Sub)
        ' The county is read from four characters starting at column 30 of STATION1's record, just
        ' wide enough for Weld.
        Assert.Equal("Weld", Mid(DataLine(Path.Combine(folder, "basin.cli"), "STATION1"), 30, 4))

        ' Save As onto a file that already exists, whose replacement is confirmed.
        Dim newCli As String = Path.Combine(folder, "basin2.cli")
        ' Copying basin.cli first makes the target exist, so Save As must raise the replace
        ' confirmation counted below.
        File.Copy(Path.Combine(folder, "basin.cli"), newCli)
        Dim scenSaveShown As Boolean
        InClimateInfo(folder, Sub(climInfo)
                                  ' Reopening shows Weld, proving that the first save reached the
                                  ' file the editor reads.
                                  Assert.Equal("Weld", climInfo.txtCounty.Text)
                                  ' Row 1 is the second station, so its latitude is checked on the
                                  ' STATION2 record.
                                  SelectRow(climInfo, 1)
                                  climInfo.txtLatitude.Text = "40.75"
                                  Watching(Sub(w)
                                               ' The file dialog is registered under an empty name
                                               ' in Dialogs, unlike the named forms.
                                               w.Dialogs("") = SaveDialogAnswer(newCli)
                                               ' After the file is written, the scenario save form
                                               ' appears; clicking its cmdSave leads to the
                                               ' basin.rcu entry checked below.
                                               w.Dialogs("frmScenSave") = Sub(f)
                                                                              scenSaveShown = True
                                                                              CType(f.Controls.Find("cmdSave", True)(0), Button).PerformClick()
                                                                          End Sub
                                               climInfo.mnuSaveAs_Click(Nothing, EventArgs.Empty)
                                           End Sub)
                              End Sub)
        Assert.True(scenSaveShown)
        ' The overwrite confirmation is the only message, and since the new file is written, the
        ' replacement went ahead.
        Assert.StartsWith("The file " & newCli & " already exists.", Assert.Single(Shown))
        ' The latitude is written right-aligned in six columns from column 13.
        Assert.Equal(" 40.75", Mid(DataLine(newCli, "STATION2"), 13, 6))
        ' The response file now points ClimateStation at the new file's full path.
        Assert.Contains(File.ReadAllLines(Path.Combine(folder, "basin.rcu")), Function(line) line.StartsWith("ClimateStation = ") AndAlso line.EndsWith(newCli))
    End Sub

    <Fact>
    Public Sub MonthlyTemperatureEditIsSavedAndABadEntryRefused()
        Dim folder As String = Scenario()
        InClimateInfo(folder, Sub(climInfo)
                                  WhileShown("frmTemp2", Sub() climInfo.ViewMonthlyTempButton.PerformClick(),
                                             Sub(f)
                                                 Dim grid As DataGridView = CType(f, statecui.frmTemp2).dgv_monthly_values
                                                 ' Grid column 1 is January and row 0 is the first
                                                 ' year, which reads 25 in the sample.
                                                 Assert.Equal(25.0!, CSng(grid(1, 0).Value))
                                                 ' A non-number is refused with the "must be a
                                                 ' number" box, and the cell keeps 25.
                                                 Assert.False(EditCell(grid, 1, 0, "abc"))
                                                 Assert.True(EditCell(grid, 1, 0, "22.5"))
                                                 CType(f, statecui.frmTemp2).mnuSave_Click(Nothing, EventArgs.Empty)
                                             End Sub)
                              End Sub)
        ' The refusal is the only message; neither the accepted edit nor the save shows one.
        Assert.Single(Shown)
        Assert.Contains("must be a number", Shown(0))
        Dim line As String = DataLine(Path.Combine(folder, "basin.tmp"), "2001 STATION1")
        ' January takes eight columns from column 18. Twelve months of eight columns end at column
        ' 113, because 18 + 12×8 = 114, so 22.5 is written as "   22.50".
        Assert.Equal("   22.50", Mid(line, 18, 8))
        ' The annual mean fills columns 114-123, as in the file that was read.
        Assert.Equal(123, line.Length)
    End Sub

    <Fact>
    Public Sub MonthlyTemperatureSaveAsRewritesTheScenarioFile()
        Dim folder As String = Scenario()
        Dim newTmp As String = Path.Combine(folder, "basin2.tmp")
        InClimateInfo(folder, Sub(climInfo)
                                  WhileShown("frmTemp2", Sub() climInfo.ViewMonthlyTempButton.PerformClick(),
                                             Sub(f) Watching(Sub(w)
                                                                 ' Save As writes, through the file dialog, to
                                                                 ' basin2.tmp in the scenario folder.
                                                                 w.Dialogs("") = SaveDialogAnswer(newTmp)
                                                                 CType(f, statecui.frmTemp2).SaveAsToolStripMenuItem.PerformClick()
                                                             End Sub))
                              End Sub)
        Assert.True(File.Exists(newTmp))
        ' The response file's MeanTemperature_Monthly entry now ends with the new file name.
        Assert.Contains(File.ReadAllLines(Path.Combine(folder, "basin.rcu")), Function(line) line.StartsWith("MeanTemperature_Monthly = ") AndAlso line.EndsWith("basin2.tmp"))
    End Sub

    <Fact>
    Public Sub MonthlyPrecipitationEditIsSavedAndABadEntryRefused()
        Dim folder As String = Scenario()
        InClimateInfo(folder, Sub(climInfo)
                                  ' Row 1 is STATION2, whose second year is checked in basin.ppt
                                  ' below.
                                  SelectRow(climInfo, 1)
                                  WhileShown("frmPrecip2", Sub() climInfo.ViewMonthlyPrecipButton.PerformClick(),
                                             Sub(f)
                                                 Dim grid As DataGridView = CType(f, statecui.frmPrecip2).dgv_monthly_values
                                                 ' Column 12 is December and row 1 is the second
                                                 ' year; -5 falls outside 0 to 100 and is refused.
                                                 Assert.False(EditCell(grid, 12, 1, "-5"))
                                                 Assert.True(EditCell(grid, 12, 1, "0.75"))
                                                 ' Column 13 is the annual total, updated as soon as
                                                 ' the cell commits, and it is compared to three
                                                 ' decimals.
                                                 Assert.Equal(15.4!, CSng(grid(13, 1).Value), 3)
                                                 CType(f, statecui.frmPrecip2).mnuSave_Click(Nothing, EventArgs.Empty)
                                             End Sub)
                              End Sub)
        Assert.Single(Shown)
        Assert.Contains("between 0 and 100", Shown(0))
        Dim line As String = DataLine(Path.Combine(folder, "basin.ppt"), "2002 STATION2")
        ' December's eight columns start at 18 + 11×8 = 106, and the total follows in the ten
        ' columns from 114.
        Assert.Equal("    0.75", Mid(line, 106, 8))
        Assert.Equal("15.40", Trim(Mid(line, 114, 10)))
    End Sub

    <Fact>
    Public Sub FrostDateEditIsSavedAndABadDateRefused()
        Dim folder As String = Scenario()
        InClimateInfo(folder, Sub(climInfo)
                                  WhileShown("frmFrost2", Sub() climInfo.ViewAnnualFrostDateButton.PerformClick(),
                                             Sub(f)
                                                 Dim grid As DataGridView = CType(f, statecui.frmFrost2).dgv_frost_dates
                                                 ' Column 1 holds the first date of the first year as
                                                 ' month/day text.
                                                 Assert.Equal("04/25", grid(1, 0).Value)
                                                 ' Month 13, day 45 is not a date and is refused; it
                                                 ' is the one message this test expects.
                                                 Assert.False(EditCell(grid, 1, 0, "13/45"))
                                                 Assert.True(EditCell(grid, 1, 0, "04/20"))
                                                 ' -999 is accepted in column 4 of the second year
                                                 ' and written as -999.0 in that date's eight-column
                                                 ' slot, as the second expected record shows.
                                                 Assert.True(EditCell(grid, 4, 1, "-999"))
                                                 CType(f, statecui.frmFrost2).mnuSave_Click(Nothing, EventArgs.Empty)
                                             End Sub)
                              End Sub)
        Assert.Single(Shown)
        Dim fd As String = Path.Combine(folder, "basin.fd")
        ' In 2001 only the edited date changes; the other three keep the sample's values.
        Assert.Equal("2001 STATION1       04/20   05/10   09/25   10/05", DataLine(fd, "2001 STATION1"))
        Assert.Equal("2002 STATION1       04/25   05/10   09/25  -999.0", DataLine(fd, "2002 STATION1"))
    End Sub

    ''' <summary>
    ''' The daily editors, each on its own file of a daily (ioption 5) scenario. February's average
    ''' (or total, for precipitation) counts day 29 of the leap year.
    ''' </summary>
    <Theory>
    <InlineData("ViewDailyMaxTempButton", "frmTMX2", "tmx", 10.25!)>
    <InlineData("ViewDailyMinTempButton", "frmTMN2", "tmn", 10.25!)>
    <InlineData("ViewDailyPrecipButton", "frmPDY2", "pdy", 297.25!)>
    <InlineData("ViewDailyWindSpeedButton", "frmWND2", "wnd", 10.25!)>
    <InlineData("ViewDailySolarRadButton", "frmSOL2", "sol", 10.25!)>
    <InlineData("ViewDailyVaporPressButton", "frmVAP2", "vap", 10.25!)>
    Public Sub DailyEditIsSaved(ByVal button As String, ByVal formName As String, ByVal kind As String, ByVal february As Single)
        Dim folder As String = Scenario(daily:=True)
        InClimateInfo(folder, Sub(climInfo)
                                  ' CallByName reads the button property named in the theory row,
                                  ' so each row opens its own editor.
                                  WhileShown(formName, Sub() CType(CallByName(climInfo, button, CallType.Get), Button).PerformClick(),
                                             Sub(f)
                                                 ' Controls.Find with True searches nested controls;
                                                 ' the six forms differ in type but share the grid
                                                 ' name dgv_daily_values.
                                                 Dim grid As DataGridView = CType(f.Controls.Find("dgv_daily_values", True)(0), DataGridView)
                                                 ' Column 2 of row 0 is January 1, holding the 10.0
                                                 ' that Scenario wrote.
                                                 Assert.Equal(10.0!, CSng(grid(2, 0).Value))
                                                 Assert.True(EditCell(grid, 2, 0, "12.5"))
                                                 ' Column 30 of row 1 is February 29. The other 28
                                                 ' days are 10, so the total is 280 + 17.25 = 297.25
                                                 ' and the average is 297.25 / 29 = 10.25. The two
                                                 ' values past day 29 that Scenario wrote do not
                                                 ' count.
                                                 Assert.True(EditCell(grid, 30, 1, "17.25"))
                                                 ' Column 33 is the month's average, or its total for
                                                 ' precipitation, as the theory rows give it.
                                                 Assert.Equal(february, CSng(grid(33, 1).Value))
                                                 ' mnuSave_Click is found by reflection because each
                                                 ' form is a different type; GetMethod finds only a
                                                 ' public method.
                                                 f.GetType().GetMethod("mnuSave_Click").Invoke(f, {Nothing, EventArgs.Empty})
                                             End Sub)
                              End Sub)
        ' No message at all, because every entry here is accepted.
        Assert.Empty(Shown)
        ' Val reads columns 22-29 of the January record, day 1, back as 12.5.
        Assert.Equal(12.5, Val(Mid(DataLine(Path.Combine(folder, "basin." & kind), "2004   1 STATION1"), 22, 8)))
    End Sub

    <Fact>
    Public Sub CropTypesEditIsSavedWithZeroSharesForAYearWithoutCrops()
        Dim folder As String = Scenario(fields:=True)
        InClimateInfo(folder, Sub(climInfo)
                                  ' Row 2 is the third list entry, which the crop editor shows as
                                  ' structure 0100501.
                                  SelectRow(climInfo, 2)
                                  WhileShown("frmCDS2", Sub() climInfo.EditCropTypesButton.PerformClick(),
                                             Sub(f)
                                                 Dim cds As statecui.frmCDS2 = CType(f, statecui.frmCDS2)
                                                 Assert.Equal("0100501", Trim(Mid(cds.StructureComboBox.Text, 1, 12)))
                                                 ' Column 0 holds the crop name, and the later
                                                 ' columns hold one year each; columns 1 and 2 end up
                                                 ' in the 2001 and 2002 records checked below.
                                                 Assert.Equal("CORN_GRAIN.TR21", cds.dgv_crop_acreage(0, 1).Value)
                                                 Assert.True(EditCell(cds.dgv_crop_acreage, 1, 1, "120"))
                                                 ' Zeroing both crops in 2002 leaves that year with
                                                 ' no acreage at all.
                                                 Assert.True(EditCell(cds.dgv_crop_acreage, 2, 0, "0"))
                                                 Assert.True(EditCell(cds.dgv_crop_acreage, 2, 1, "0"))
                                                 cds.mnuSave_Click(Nothing, EventArgs.Empty)
                                             End Sub)
                              End Sub)
        Dim lines() As String = File.ReadAllLines(Path.Combine(folder, "basin.cds"))
        Dim at As Integer = Array.FindIndex(lines, Function(line) line.StartsWith("2001 0100501"))
        ' The 2001 total, in ten columns from column 36, is 320 after corn is set to 120.
        Assert.Equal("320.000", Trim(Mid(lines(at), 36, 10)))
        ' Corn is the second crop record under the year's header, and its share is its acreage
        ' over the total: 120 / 320 = 0.375.
        Assert.Equal("     CORN_GRAIN.TR21                    0.375   120.000", lines(at + 2))
        at = Array.FindIndex(lines, Function(line) line.StartsWith("2002 0100501"))
        ' For 2002 the total is 0, and the first crop's share and acreage are both written as
        ' 0.000.
        Assert.Equal("     ALFALFA.TR21                       0.000     0.000", lines(at + 1))
    End Sub

    <Fact>
    Public Sub StationWeightsShowTheFieldAndRefuseBadEntries()
        Dim folder As String = Scenario(fields:=True)
        Dim helpShown As Boolean
        InClimateInfo(folder, Sub(climInfo)
                                  SelectRow(climInfo, 2)
                                  WhileShown("frmClimWts", Sub() climInfo.EditWeightedStationButton.PerformClick(),
                                             Sub(f)
                                                 Dim weights As statecui.frmClimWts = CType(f, statecui.frmClimWts)
                                                 ' The form opens with the field's ID, elevation,
                                                 ' second station STATION2 and its temperature weight
                                                 ' 0.50 already filled in.
                                                 Assert.Equal("0100501", weights.txtID.Text)
                                                 Assert.Equal("5100.00", weights.txtElev.Text)
                                                 Assert.Equal("STATION2", Trim(Mid(weights.Combo2.Text, 1, 12)))
                                                 Assert.Equal("0.50", weights.txtTmpWt2.Text)
                                                 Watching(Sub(w)
                                                              ' The help form is a dialog, not a message box, so
                                                              ' only helpShown records it and it never enters
                                                              ' Shown.
                                                              w.Dialogs("frmOroAdjHelp") = Sub(help) helpShown = True
                                                              weights.OroAdjHelp_Click(Nothing, EventArgs.Empty)
                                                          End Sub)
                                                 ' Weights that do not add up to 1: Cancel keeps the form open.
                                                 weights.txtTmpWt1.Text = "0.40"
                                                 Watching(Sub(w)
                                                              ' Cancel answers the sum warning, and the assertion
                                                              ' below shows the form stays open.
                                                              w.Answers.Enqueue(DialogResult.Cancel)
                                                              weights.mnuSave_Click(Nothing, EventArgs.Empty)
                                                          End Sub)
                                                 Assert.True(weights.Visible)
                                                 ' With an empty ID, the only message is the ID one
                                                 ' (Shown(1)), so this check refuses the save before
                                                 ' any sum warning.
                                                 weights.txtID.Text = ""
                                                 Watching(Sub(w) weights.mnuSave_Click(Nothing, EventArgs.Empty))
                                                 Assert.True(weights.Visible)
                                                 weights.txtID.Text = "0100501"
                                                 ' OK goes on with the weights as entered.
                                                 Watching(Sub(w) weights.mnuSave_Click(Nothing, EventArgs.Empty))
                                             End Sub)
                              End Sub)
        Assert.True(helpShown)
        ' Three messages, in order: the sum warning, the missing ID, and the sum warning again,
        ' which was answered this time without Cancel.
        Assert.Equal(3, Shown.Count)
        Assert.StartsWith("The temperature weight fractions do not sum to 1.0", Shown(0))
        Assert.Equal("Specify a Weighted Climate Station ID.", Shown(1))
        Assert.StartsWith("The temperature weight fractions do not sum to 1.0", Shown(2))
        ' The fifth line of basin.str holds STATION1's weights as saved, with the temperature
        ' weight 0.40 that did not sum to 1.
        Assert.Equal("STATION1      0.40     0.50     0.00     1.00", File.ReadAllLines(Path.Combine(folder, "basin.str"))(4))
    End Sub

    <Fact>
    Public Sub AddedFieldIsWrittenToTheStructureAndCropFilesAndOpensInCropTypes()
        Dim folder As String = Scenario(fields:=True)
        Dim cropForm As String = ""
        InClimateInfo(folder, Sub(climInfo)
                                  Watching(Sub(w)
                                               ' Saving a new field opens the crop editor modally;
                                               ' this outer watcher catches it, because
                                               ' WhileShown's own watcher is busy with the
                                               ' weighting form.
                                               w.Dialogs("frmCDS2") = Sub(f) cropForm = CType(f, statecui.frmCDS2).StructureComboBox.Text
                                               WhileShown("frmClimWts", Sub() climInfo.AddWeightedStationButton.PerformClick(),
                                                          Sub(f)
                                                              Dim weights As statecui.frmClimWts = CType(f, statecui.frmClimWts)
                                                              ' A new field starts with an empty ID and latitude
                                                              ' 40.00.
                                                              Assert.Equal("", weights.txtID.Text)
                                                              Assert.Equal("40.00", weights.txtLat.Text)
                                                              FillNewField(weights)
                                                              weights.mnuSave_Click(Nothing, EventArgs.Empty)
                                                          End Sub)
                                           End Sub)
                              End Sub)
        Assert.StartsWith("FIELD1", cropForm)
        ' The note is the only message.
        Assert.Equal({"Note: The new field has been added to the current StateCU structure and crop distribution input files.  The following form allows you to edit the crop distribution data for the new field."}, Shown)
        Dim str() As String = File.ReadAllLines(Path.Combine(folder, "basin.str"))
        ' The new field is the last-but-one line of basin.str, and its station weights, both 1.00,
        ' are the last.
        Assert.StartsWith("FIELD1       40.00  5000.00  Larimer", str(str.Length - 2))
        Assert.Equal("STATION1      1.00     1.00", str(str.Length - 1).Substring(0, 27))
        ' FIELD1, padded to 12 in columns 6-17, appears in two records of the crop file.
        Assert.Equal(2, File.ReadAllLines(Path.Combine(folder, "basin.cds")).Count(Function(line) Mid(line, 6, 12) = "FIELD1      "))
    End Sub

    <Fact>
    Public Sub AddedFieldSavedAsANewStructureFileRewritesTheScenarioFileInItsFolder()
        Dim folder As String = Scenario(fields:=True)
        Dim newStr As String = Path.Combine(folder, "basin2.str")
        ' This subfolder becomes the current directory, so a file written through a relative path
        ' would land here.
        Dim elsewhere As String = Directory.CreateDirectory(Path.Combine(folder, "Elsewhere")).FullName
        InClimateInfo(folder, Sub(climInfo)
                                  Environment.CurrentDirectory = elsewhere
                                  Watching(Sub(w)
                                               w.Dialogs("") = SaveDialogAnswer(newStr)
                                               ' The scenario save form and the crop editor are
                                               ' closed unanswered.
                                               w.Dialogs("frmScenSave") = Sub(f) f.Close()
                                               w.Dialogs("frmCDS2") = Sub(f) f.Close()
                                               WhileShown("frmClimWts", Sub() climInfo.AddWeightedStationButton.PerformClick(),
                                                          Sub(f)
                                                              FillNewField(CType(f, statecui.frmClimWts))
                                                              CType(f, statecui.frmClimWts).mnuSaveAs_Click(Nothing, EventArgs.Empty)
                                                          End Sub)
                                           End Sub)
                              End Sub)
        ' Nothing is written into the current directory; the response file that changes is the one
        ' in the scenario folder.
        Assert.False(File.Exists(Path.Combine(elsewhere, "basin.rcu")))
        Assert.Contains(File.ReadAllLines(Path.Combine(folder, "basin.rcu")), Function(line) line.StartsWith("Structure = ") AndAlso line.EndsWith(newStr))
    End Sub

    <Fact>
    Public Sub MoreThanFiveStationWeightsAreRefused()
        Dim folder As String = Scenario()
        Dim str As String = Path.Combine(folder, "basin.str")
        Dim lines As List(Of String) = File.ReadAllLines(str).ToList()
        ' Keeps the first 83 characters, puts "   6" in the four after them and keeps the rest, so
        ' the field from column 84 becomes 6.
        lines(1) = lines(1).Substring(0, 83) & "   6" & lines(1).Substring(87)
        ' Inserts four copies of the line at index 2 right after it.
        lines.InsertRange(3, Enumerable.Repeat(lines(2), 4))
        File.WriteAllLines(str, lines)
        Dim main As statecui.initfm = Nothing
        Watching(Sub(w) main = OpenScenario(folder))
        ' Opening refuses the file with this single message.
        Assert.Equal({"Error:  More than 5 climate stations have been specified in the *.str file for weighting.  A maximum of 5 stations can be used."}, Shown)
        ' The Data menu stays disabled after the refusal.
        Assert.False(main.mnuData.Enabled)
        ' The refused file is closed again, so a scenario opens afterwards.
        Watching(Sub(w) OpenScenario(Scenario()))
        ' A fresh copy opens with no further message, and main's Data menu is enabled again.
        Assert.Single(Shown)
        Assert.True(main.mnuData.Enabled)
    End Sub

End Class
