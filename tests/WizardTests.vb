Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' Starts the stand-in HydroBase server (stubs/HydroBaseService, built with the tests) on a free
''' port of 127.0.0.1 and points the program's web-service URL setting at it.
''' </summary>
Public Class HydroBaseServer
    Implements IDisposable

    ''' <summary>
    ''' The stub's process is owned by this fixture and is ended in Dispose.
    ''' </summary>
    Private ReadOnly server As Process

    Public Sub New()
        ' tests/bin/<configuration>/net48 -> stubs/HydroBaseService/bin/<configuration>/net48
        Dim testDir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Dim exe As String = Path.Combine(testDir.Parent.Parent.Parent.Parent.FullName, "stubs", "HydroBaseService", "bin", testDir.Parent.Name, "net48", "HydroBaseService.exe")
        ' Binding port 0 lets the system choose a free port; the listener is stopped at once so
        ' the stub can bind that same port.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()

        ' The port goes to the stub as its only argument after the quoted path. UseShellExecute
        ' must be False for standard output to be redirected.
        server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The server names its address once it listens; its request log is read on so it never blocks.
        Do
            Dim line As String = server.StandardOutput.ReadLine()
            ' A null line means the stub's output closed before it announced itself, so it cannot
            ' be serving.
            If line Is Nothing Then Throw New InvalidOperationException("HydroBaseService did not start: " & exe)
            If line.Contains("serving") Then Exit Do
        Loop
        ' A background thread does not keep the test run alive once the tests end.
        Dim drain As New Threading.Thread(Sub() server.StandardOutput.ReadToEnd()) With {.IsBackground = True}
        drain.Start()

        ' Every web-service call the wizard makes goes to the stub through this setting, using the
        ' same port the stub was given.
        statecui.My.MySettings.Default("statecui_us_co_state_zalmenex_www_StateCU") = "http://127.0.0.1:" & port & "/hbwebservice/statecu.asmx"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill only if the stub is still running; WaitForExit runs in both cases, so the process
        ' has ended before the next fixture starts.
        If Not server.HasExited Then server.Kill()
        server.WaitForExit()
    End Sub
End Class

''' <summary>
''' xUnit creates one HydroBaseServer for all tests in this class and disposes it after the last
''' one, so the tests share one stub.
''' </summary>
Public Class WizardTests
    Implements IClassFixture(Of HydroBaseServer)

    ''' <summary>
    ''' These are the default form instances, so a test sees the same wizard forms that the
    ''' program's own code shows.
    ''' </summary>
    Private ReadOnly forms As statecui.My.MyProject.MyForms = statecui.My.MyProject.Forms

    ''' <summary>
    ''' File > Create new scenario with the wizard, through the intro and step 1, with the wizard
    ''' folder on a fresh temporary "drive". Returns the wizard folder.
    ''' </summary>
    Private Function StartWizard(ByVal structureScenario As Boolean, ByVal name As String) As String
        Dim main As statecui.initfm = MainWindow()
        ' The wizard's menu item is off while a scenario is open.
        If main.CloseStateCUScenarioToolStripMenuItem.Enabled Then main.CloseStateCUScenarioToolStripMenuItem.PerformClick()
        ' A new folder for each test keeps wizard runs apart; the refusal tests later check that
        ' this folder is gone.
        statecui.Dimensions.installation_drive_letter = Path.Combine(Path.GetTempPath(), "statecui-tests", "wizard-" & Guid.NewGuid().ToString("N"))
        main.CreateNewToolStripMenuItem.PerformClick()
        forms.WizardIntroForm.OK_Button.PerformClick()
        Dim step1 As statecui.WizardChooseAnalysisTypeForm = forms.WizardChooseAnalysisTypeForm
        If structureScenario Then step1.StructureRadioButton.Checked = True Else step1.ClimateStationRadioButton.Checked = True
        step1.ScenarioNameTextBox.Text = name
        step1.OK_Button.PerformClick()
        ' After step 1, datapath is the wizard folder where the scenario files are written, and
        ' the climate test finds the .cch already there.
        Return statecui.Dimensions.datapath
    End Function

    ''' <summary>
    ''' With no IDs, every row ends up unselected. The refusal tests use this to press OK with
    ''' nothing picked.
    ''' </summary>
    Private Sub SelectStations(ByVal ParamArray ids() As String)
        Dim grid As DataGridView = forms.WizardChooseStationForm.ClimateStationListDataGridView
        grid.ClearSelection()
        For Each row As DataGridViewRow In grid.Rows
            row.Selected = ids.Contains(CStr(row.Cells("stationID").Value))
        Next
    End Sub

    ''' <summary>
    ''' Rows whose crop_name matches are ticked and get the value. In the climate tests the values
    ''' add up to 100 (60 and 40) and show up in the .cds as fractions, 60 becoming 0.600.
    ''' </summary>
    Private Sub TickCrop(ByVal cropName As String, ByVal value As Single)
        For Each row As DataGridViewRow In forms.WizardChooseCropForm.CropListDataGridView.Rows
            If CStr(row.Cells("crop_name").Value) = cropName Then
                row.Cells("select_crop").Value = True
                row.Cells("crop_acres").Value = value
            End If
        Next
    End Sub

    ''' <summary>Creates the scenario from the last step; the assumptions dialog is read and closed.</summary>
    Private Function FinishWizard(ByVal beginYear As Integer, ByVal endYear As Integer) As String
        Dim period As statecui.WizardChooseTimePeriodForm = forms.WizardChooseTimePeriodForm
        period.NumericUpDown1.Value = beginYear
        period.NumericUpDown2.Value = endYear
        period.TextBox1.Text = "Made by the wizard test"
        Dim assumptions As String = Nothing
        Using watcher As New ModalWatcher
            ' The handler only reads the dialog's text; the watcher then closes the dialog if the
            ' handler left it open. assumptions stays Nothing if the dialog never shows.
            watcher.Dialogs("StateCUWizardAssumptionsForm") = Sub(f) assumptions = CType(f, statecui.StateCUWizardAssumptionsForm).AssumptionsTextBox.Text
            period.OK_Button.PerformClick()
            ' No message box may appear, so the wizard took the period and description as given.
            Assert.Empty(watcher.Messages)
        End Using
        Return assumptions
    End Function

    Private Shared Function DataLine(ByVal file As String, ByVal start As String) As String
        ' First throws when no line matches, so a missing record fails the test here.
        Return System.IO.File.ReadAllLines(file).First(Function(line) line.StartsWith(start))
    End Function

    Private Shared Function Fields(ByVal line As String) As String()
        ' Splitting on spaces and dropping empty entries turns padded fixed-width columns into
        ' plain tokens.
        Return line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Public Sub ClimateStationScenarioIsWrittenFromHydroBaseAndOpens()
        Dim folder As String = StartWizard(False, "clim")
        Assert.True(File.Exists(Path.Combine(folder, "clim.cch")))

        TickCrop("ALFALFA.TR21", 60)
        TickCrop("CORN_GRAIN.TR21", 40)
        forms.WizardChooseCropForm.OK_Button.PerformClick()

        ' Two stations are picked, so their weights in the .str come out as one half each.
        SelectStations("USC00053005", "USC00053553")
        forms.WizardChooseStationForm.OK_Button.PerformClick()
        ' The suggested period is the years that both stations' series cover.
        Assert.Equal(1990D, forms.WizardChooseTimePeriodForm.NumericUpDown1.Value)
        Assert.Equal(2005D, forms.WizardChooseTimePeriodForm.NumericUpDown2.Value)
        ' A shorter period than the suggested one is used, so the files must cover only 2001 and
        ' 2002.
        Dim assumptions As String = FinishWizard(2001, 2002)
        Assert.Contains("clim.rcu", assumptions)

        Dim named As Func(Of String, String) = Function(ext) Path.Combine(folder, "clim." & ext)
        Assert.StartsWith("USC00053005  40.62  5004.00  LARIMER", DataLine(named("cli"), "USC00053005"))
        ' The station line's first two values are 1 divided by the number of stations: two
        ' stations give 0.50; in the structure test one station gives 1.00.
        Assert.Equal({"USC00053553", "0.50", "0.50", "0.00", "1.00"}, Fields(DataLine(named("str"), "USC00053553 ")))
        Assert.Equal({"2001", "USC00053005", "29.50", "34.10", "36.30", "52.10"}, Fields(DataLine(named("tmp"), "2001 USC00053005")).Take(6))
        Assert.Equal({"2002", "USC00053553", "0.43", "0.14"}, Fields(DataLine(named("ppt"), "2002 USC00053553")).Take(4))
        Assert.Equal({"2001", "USC00053005", "04/26", "05/07", "09/24", "09/30"}, Fields(DataLine(named("fd"), "2001 USC00053005")))
        ' The 1 acre parcel carries the percentages as fractions every year.
        Dim year As String() = Fields(DataLine(named("cds"), "2002 "))
        ' The year line has the year, a name ending in "_", the total area and the crop count:
        ' 1.000 for the 1 acre parcel and 2 for the two ticked crops.
        Assert.EndsWith("_", year(1))
        Assert.Equal({"1.000", "2"}, year.Skip(2))
        ' Alfalfa's 60 becomes 0.600 as a fraction and 0.600 as an area, since the total area is
        ' 1.
        Assert.Equal({"ALFALFA.TR21", "0.600", "0.600"}, Fields(DataLine(named("cds"), "     ALFALFA")))
        Assert.Equal("0.80", Fields(DataLine(named("ipy"), "2001 "))(2))
        ' The description typed in FinishWizard is written to the .ccu with a period added.
        Assert.Contains("Made by the wizard test.", System.IO.File.ReadAllLines(named("ccu")))
        Assert.StartsWith("2001  2002 ", DataLine(named("ccu"), "2001"))
        ' The climate station scenario writes iclim 0, which matches Dimensions.iclim once the
        ' scenario has opened.
        Assert.Contains(System.IO.File.ReadAllLines(named("ccu")), Function(line) line.StartsWith("0                      - iclim"))
        Assert.Contains("CropCharacteristic = clim.cch", System.IO.File.ReadAllLines(named("rcu")))
        Assert.Contains("Blaney-Criddle_CropCoefficient = clim.kbc", System.IO.File.ReadAllLines(named("rcu")))

        Dim main As statecui.initfm = MainWindow()
        Assert.True(main.Visible)
        Assert.Equal("clim", statecui.Dimensions.scenario)
        Assert.Equal(0, CInt(statecui.Dimensions.iclim))
        Assert.True(main.mnuData.Enabled)
        Assert.True(main.mnuClimStaInfo.Enabled)
        ' The coefficient file that the crop step wrote reads back with the chosen crops.
        Assert.True(statecui.Module2.GetCropListFromKBCfile())
        ' Only entries 0 through intKBCcount are searched, as the count read from the coefficient
        ' file sets the used part of cropdata.
        Assert.Contains("ALFALFA.TR21", statecui.Dimensions.cropdata.Take(statecui.Dimensions.intKBCcount + 1).Select(Function(c) Trim(c)))
    End Sub

    <Fact>
    Public Sub StructureScenarioSumsTheChosenDivClassAndKeepsTheHydroBaseCrops()
        Dim folder As String = StartWizard(True, "str")
        Dim structureForm As statecui.WizardChooseStructureForm = forms.WizardChooseStructureForm
        ' The form opens on the district 1 "Riverside" search; the reservoir is left out.
        Assert.Equal({"0100501", "0100518"}, structureForm.StructureListDataGridView.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("wdid").Value)))
        ' With RadioButton2 checked, pressing OK is expected to bring up the diversion-types
        ' dialog. The handler below ticks only the record whose measurementNum is 4103.
        structureForm.RadioButton2.Checked = True
        Using watcher As New ModalWatcher
            watcher.Dialogs("StructureDiversionTypesSelectionForm") =
                Sub(f)
                    Dim dialog As statecui.StructureDiversionTypesSelectionForm = CType(f, statecui.StructureDiversionTypesSelectionForm)
                    For Each row As DataGridViewRow In dialog.DiversionListDataGridView.Rows
                        If CInt(row.Cells("measurementNum").Value) = 4103 Then row.Cells("select_div").Value = True
                    Next
                    dialog.OK_Button.PerformClick()
                End Sub
            structureForm.OK_Button.PerformClick()
            Assert.Empty(watcher.Messages)
        End Using

        ' The crop form comes up with the structure's latest HydroBase crops ticked.
        forms.WizardChooseCropForm.TR21ElevAdjCheckBox.Checked = True
        forms.WizardChooseCropForm.OK_Button.PerformClick()
        SelectStations("USC00053038")
        forms.WizardChooseStationForm.OK_Button.PerformClick()
        ' With FillAllRadioButton checked, the .ccu is expected to carry imiss 2, as asserted
        ' below.
        forms.WizardChooseTimePeriodForm.FillAllRadioButton.Checked = True
        ' The TR21 crops of the HydroBase coefficient list now carry the elevation adjustment.
        Assert.Contains("TR21 crops with elevation adjustment", FinishWizard(2001, 2002))

        Dim named As Func(Of String, String) = Function(ext) Path.Combine(folder, "str." & ext)
        ' Only the ticked DivClass record (497 AF in April 2001), not the structure's total (3959 AF).
        Dim april As String() = Fields(DataLine(named("ddh"), "2001 0100501"))
        ' With index 2 as the first month, index 5 is April.
        Assert.Equal(497.0, Val(april(5)))
        Assert.Equal(1808.0, Val(april(7)))
        Assert.Equal({"0100501", "40.28", "4365.00", "MORGAN"}, Fields(DataLine(named("str"), "0100501")).Take(4))
        Assert.Equal({"USC00053038", "1.00", "1.00", "0.00", "1.00"}, Fields(DataLine(named("str"), "USC00053038")))
        ' A missing month (February 2001) is written as -999 and so is the year's average.
        Dim temperature As String() = Fields(DataLine(named("tmp"), "2001 USC00053038"))
        ' The .tmp columns are year, station, twelve months and then the average, so index 3 is
        ' February and index 14 is the average.
        Assert.Equal("-999.00", temperature(3))
        Assert.Equal("-999.00", temperature(14))
        ' All six crops of 2005, alfalfa (the grid's current row) included; the fall wheat's acres
        ' go to one wheat row only.
        Dim year As String() = Fields(DataLine(named("cds"), "2001 "))
        ' Index 3 is the crop count and index 2 the total area. A range is used because the area
        ' is compared after rounding.
        Assert.Equal("6", year(3))
        Assert.InRange(Val(year(2)), 21892.75, 21892.85)
        ' Alfalfa's fraction times the total gives its area: 7298.5 / 21892.8 is about 0.333.
        Assert.Equal({"ALFALFA.TR21", "0.333", "7298.500"}, Fields(DataLine(named("cds"), "     ALFALFA")))
        Assert.Contains(System.IO.File.ReadAllLines(named("ccu")), Function(line) line.StartsWith("2                      - imiss"))
        Assert.Contains("Diversion_Historic_Monthly = str.ddh", System.IO.File.ReadAllLines(named("rcu")))

        Dim main As statecui.initfm = MainWindow()
        Assert.Equal("str", statecui.Dimensions.scenario)
        ' The structure scenario opens with iclim 1 and one structure, the single one picked on
        ' the structure form.
        Assert.Equal(1, CInt(statecui.Dimensions.iclim))
        Assert.Equal(1, CInt(statecui.Dimensions.NumStr))
        Assert.True(main.mnuStrucInfo.Enabled)
    End Sub

    <Fact>
    Public Sub StepsLeftEmptyOrOutOfRangeAreRefusedAndExitDeletesTheWizardFolder()
        Dim folder As String = StartWizard(False, "checks")
        TickCrop("ALFALFA.TR21", 100)
        forms.WizardChooseCropForm.OK_Button.PerformClick()

        Dim station As statecui.WizardChooseStationForm = forms.WizardChooseStationForm
        Using watcher As New ModalWatcher
            ' The empty selection gives the first message below.
            SelectStations()
            station.OK_Button.PerformClick()
            ' Show All lists all seven stations.
            station.NoneRadioButton.Checked = True
            station.GenerateStationListButton.PerformClick()
            station.ClimateStationListDataGridView.SelectAll()
            station.OK_Button.PerformClick()
            Assert.Equal({"No stations selected.  Pick one or more climate stations.",
                          "Too many stations selected (>5).  Pick fewer climate stations."}, watcher.Messages)
        End Using
        ' After both refusals the step stays open, so a valid choice can still go on.
        Assert.True(station.Visible)
        SelectStations("USC00057167")
        station.OK_Button.PerformClick()

        Dim period As statecui.WizardChooseTimePeriodForm = forms.WizardChooseTimePeriodForm
        Using watcher As New ModalWatcher
            period.NumericUpDown1.Value = 2005
            period.NumericUpDown2.Value = 2001
            period.OK_Button.PerformClick()
            ' This span is refused even though 2000 − 1900 is 100, so both end years count toward
            ' the limit.
            period.NumericUpDown1.Value = 1900
            period.NumericUpDown2.Value = 2000
            period.OK_Button.PerformClick()
            Assert.Equal({"End year must be greater than or equal to begin year.",
                          "Time period limited to 100 years.  Select a shorter period."}, watcher.Messages)
        End Using
        Assert.True(period.Visible)
        ' No .rcu is written until the last step is accepted.
        Assert.False(File.Exists(Path.Combine(folder, "checks.rcu")))

        ' Exit Wizard drops the files written so far and gives the main window back.
        period.Cancel_Button.PerformClick()
        Assert.False(Directory.Exists(folder))
        Assert.True(MainWindow().Visible)
    End Sub

    <Fact>
    Public Sub StepClosedAfterARefusedContinueEndsTheWizard()
        Dim folder As String = StartWizard(False, "closed")
        TickCrop("ALFALFA.TR21", 100)
        forms.WizardChooseCropForm.OK_Button.PerformClick()
        Using watcher As New ModalWatcher
            SelectStations()
            forms.WizardChooseStationForm.OK_Button.PerformClick()
            ' The empty selection is refused with exactly one message, and the step stays open.
            Assert.Single(watcher.Messages)
        End Using
        ' Closing the step's window, instead of pressing Exit, also removes the wizard folder and
        ' brings the main window back.
        forms.WizardChooseStationForm.Close()
        Assert.False(Directory.Exists(folder))
        Assert.True(forms.initfm.Visible)
    End Sub

End Class
