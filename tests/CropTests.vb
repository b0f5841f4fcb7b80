Imports System.IO
Imports Xunit

Public Class CropTests

    ''' <summary>
    ''' A copy of the sample scenario whose TR21 crops carry the method flag 0 (modified
    ''' Blaney-Criddle) that frmCropCoef expects of TR21 crops, so it opens them without a warning.
    ''' </summary>
    Private Shared Function CropScenario() As String
        Dim folder As String = CopyScenario("basin")
        Dim kbc As String = Path.Combine(folder, "basin.kbc")
        ' String.Replace changes every match, so each crop header that carries either flag text is
        ' switched, not just the first one.
        File.WriteAllText(kbc, File.ReadAllText(kbc).Replace(" Day 1", " Day 0").Replace(" Percent 1", " Percent 0"))
        Return folder
    End Function

    ''' <summary>
    ''' In Newcrop: picks CORN_GRAIN, opens its coefficients (a nested dialog needs a watcher of
    ''' its own), changes one and saves; returns what frmCropCoef showed.
    ''' </summary>
    Private Shared Function EditCornCoefficientAndSave(ByVal crops As statecui.Newcrop) As String
        Dim shown As String = ""
        ' Index 1 is the second entry in the list, CORN_GRAIN.TR21. The list reads ALFALFA,
        ' CORN_GRAIN in kbc order.
        crops.CropListBox.SelectedIndex = 1
        ' frmCropCoef opens from Newcrop's button, and frmScenSave is expected from frmCropCoef's
        ' save. Each of these nested modals is answered by its own watcher, and both are disposed
        ' when the click returns.
        Using coefWatcher As New ModalWatcher, saveWatcher As New ModalWatcher
            coefWatcher.Dialogs("frmCropCoef") = Sub(f)
                                                     Dim coef As statecui.frmCropCoef = CType(f, statecui.frmCropCoef)
                                                     ' The heading and the radio button state are
                                                     ' captured as one string. For CORN_GRAIN.TR21 this
                                                     ' is "CORN_GRAIN (SCS TR21)" plus " True", which
                                                     ' matches the parts ParseCropName and
                                                     ' GetLongCropNameExtension give.
                                                     shown = coef.Label3.Text & " " & coef.OptionModBC.Checked
                                                     ' Column 1, row 2 is the coefficient of the third
                                                     ' curve point, because the grid counts from zero. It
                                                     ' reads back as userdata2(2, 3), while the day in
                                                     ' column 0 stays 10.
                                                     coef.DataGridView1.Item(1, 2).Value = 0.5!
                                                     coef.mnuSave_Click(Nothing, EventArgs.Empty)
                                                 End Sub
            ' The save prompt is dismissed with Close, pressing none of its buttons.
            saveWatcher.Dialogs("frmScenSave") = Sub(f) f.Close()
            ' PerformClick runs the handler synchronously. Both watchers must already be
            ' registered, because the dialogs block inside it.
            crops.cmdCoefficients.PerformClick()
        End Using
        Return shown
    End Function

    <Fact>
    Public Sub CoefficientEditedThroughTheMenuIsSavedInTheKbcFile()
        Dim folder As String = CropScenario()
        Dim main As statecui.initfm = OpenScenario(folder)
        Dim shown As String = ""
        Using watcher As New ModalWatcher
            ' The handler runs while Newcrop is modal, so shown is filled only by the time
            ' cropm_Click returns.
            watcher.Dialogs("Newcrop") = Sub(f) shown = EditCornCoefficientAndSave(CType(f, statecui.Newcrop))
            main.cropm_Click(Nothing, EventArgs.Empty)
            ' No message box may appear anywhere along the menu path, including frmCropCoef's
            ' check of the method flag.
            Assert.Empty(watcher.Messages)
        End Using
        Assert.Equal("CORN_GRAIN (SCS TR21) True", shown)
        ' The default Newcrop instance must have closed once the coefficient dialog returned.
        Assert.False(statecui.My.MyProject.Forms.Newcrop.Visible)

        ' The file is rewritten in the scenario folder (not the current directory), with no
        ' temporary copy left beside it, and reads back with the edit and everything else kept.
        Assert.False(File.Exists(Path.Combine(folder, "temporar")))
        ' The rewrite puts a "#Modified from" header on the first line.
        Assert.StartsWith("#Modified from", File.ReadAllLines(Path.Combine(folder, "basin.kbc"))(0))
        ' GetCropListFromKBCfile rereads the file named by Dimensions.kbcfile, which was set when
        ' the scenario opened. It fills the Dimensions arrays, indexed from 1.
        Assert.True(statecui.Module2.GetCropListFromKBCfile())
        Assert.Equal(2, CInt(statecui.Dimensions.intKBCcount))
        ' Names come back padded, hence Trim.
        Assert.Equal("CORN_GRAIN.TR21", Trim(statecui.Dimensions.cropdata(2)))
        Assert.Equal(2, CInt(statecui.Dimensions.croptyp(2)))
        ' CUtyp 0 is the method flag CropScenario wrote, and it survives the rewrite.
        Assert.Equal(0, CInt(statecui.Dimensions.CUtyp(2)))
        Assert.Equal(10, CInt(statecui.Dimensions.UserData1(2, 3)))
        Assert.Equal(0.5!, statecui.Dimensions.userdata2(2, 3))
        ' The neighbouring point, grid row 1, is unchanged, so only the edited cell moved.
        Assert.Equal(0.43!, statecui.Dimensions.userdata2(2, 2))
        ' Alfalfa's last point, day 365 at 0.84, shows that a crop which was not edited is written
        ' back intact.
        Assert.Equal(365, CInt(statecui.Dimensions.UserData1(1, 25)))
        Assert.Equal(0.84!, statecui.Dimensions.userdata2(1, 25))
    End Sub

    <Fact>
    Public Sub CropListHoldsCoefficientCropsThenCharacteristicsOnlyCrops()
        Dim folder As String = CropScenario()
        ' Appends a fixed-width .cch record: the name padded to 31 columns, then fields six
        ' columns wide. The seventh field, 183, is the one the grid later shows at row 5.
        File.AppendAllText(Path.Combine(folder, "basin.cch"), "GRASS_PASTURE.TR21".PadRight(31) & "     3     4    15    10    15    30   183    45    45    50   1.0   3.0   2.0   4.0     0     0" & vbLf)
        OpenScenario(folder)
        Dim crops As statecui.Newcrop = statecui.My.MyProject.Forms.Newcrop
        ' Show rather than ShowDialog keeps the form non-modal, so the test drives its controls
        ' directly. Finally closes the default instance even when an assertion fails.
        crops.Show()
        Try
            ' Crops from the .kbc come first in file order, followed by the one found only in the
            ' .cch.
            Assert.Equal({"ALFALFA.TR21", "CORN_GRAIN.TR21", "GRASS_PASTURE.TR21"}, crops.CropListBox.Items.Cast(Of String)())
            ' Alfalfa's cutting days are shown; other crops have none.
            Assert.Equal(17, crops.DataGridView1.Rows.Count)
            ' Row 16 is the last of 17 rows and holds the day count 45, which the cch test reads
            ' back as AlfalfaCut3Days.
            Assert.Equal("45", crops.DataGridView1.Item(1, 16).FormattedValue)
            crops.CropListBox.SelectedIndex = 1
            ' Corn shows two rows fewer than alfalfa.
            Assert.Equal(15, crops.DataGridView1.Rows.Count)
            Assert.True(crops.cmdCoefficients.Enabled)
            ' A crop only in the .cch has characteristics but no coefficients to open.
            crops.CropListBox.SelectedIndex = 2
            Assert.Equal("183", crops.DataGridView1.Item(1, 5).FormattedValue)
            ' cmdCoefficients follows whether the selected crop has a kbc entry.
            Assert.False(crops.cmdCoefficients.Enabled)
        Finally
            crops.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CharacteristicEditedInNewcropIsSavedInTheCchFile()
        Dim folder As String = CropScenario()
        OpenScenario(folder)
        Dim crops As statecui.Newcrop = statecui.My.MyProject.Forms.Newcrop
        crops.Show()
        Try
            crops.CropListBox.SelectedIndex = 1
            ' Row 5 is the season length. The value is set as text, as a typed entry would be.
            crops.DataGridView1.Item(1, 5).Value = "150"
            crops.mnuSave_Click(Nothing, EventArgs.Empty)
        Finally
            crops.Close()
        End Try

        Dim cch As String = Path.Combine(folder, "basin.cch")
        Dim lines() As String = File.ReadAllLines(cch)
        ' The rewritten .cch starts with a modified-by header, followed by the characteristics
        ' heading.
        Assert.StartsWith("# Modified by the StateCU GUI", lines(0))
        Assert.StartsWith("# Crop characteristics", lines(1))
        ' Loading the file into the crop_characteristics table gives named columns to check
        ' instead of fixed-width text.
        Assert.True(statecui.PublicFunctions.LoadCCHFileIntoSourceDataset(cch))
        Dim table As DataTable = statecui.PublicFunctions.StateCUSourceDataSet.Tables("crop_characteristics")
        Dim corn As DataRow = table.Select("crop_name = 'CORN_GRAIN.TR21'")(0)
        Assert.Equal(150, CInt(corn("SeasonLength")))
        ' The harvest day keeps its prior value of 15, because only the season length was edited.
        Assert.Equal(15, CInt(corn("HarvestDay")))
        ' A crop other than alfalfa stores no cutting days, so the column is DBNull rather than
        ' zero.
        Assert.True(IsDBNull(corn("AlfalfaCut2Days")))
        Dim alfalfa As DataRow = table.Select("crop_name = 'ALFALFA.TR21'")(0)
        ' Alfalfa, which was never selected, is written back with its values unchanged.
        Assert.Equal(214, CInt(alfalfa("SeasonLength")))
        Assert.Equal(5.0!, CSng(alfalfa("RootZoneMax")))
        Assert.Equal(45, CInt(alfalfa("AlfalfaCut3Days")))
    End Sub

    <Fact>
    Public Sub WizardKbcFileFromTargetTablesReadsBack()
        ' Opening the main window gives StateCUTargetDataSet its tables, as
        ' MainWindowLoadsWithTablesAndNoScenarioMenus checks.
        MainWindow()
        Dim list As DataTable = statecui.PublicFunctions.StateCUTargetDataSet.Tables("blaney_criddle_crop_coefficient_list")
        Dim points As DataTable = statecui.PublicFunctions.StateCUTargetDataSet.Tables("blaney_criddle_crop_coefficients")
        ' Clearing drops any rows other tests left in these shared tables.
        list.Clear()
        points.Clear()
        ' Fields are passed as crop index, name, "Percent" or "Day", and a number. The reader
        ' returns that number as CUtyp, with Day read back as croptyp 1 and Percent as croptyp 2.
        list.Rows.Add(7, "GRASS_PASTURE.TR21", "Percent", 2)
        list.Rows.Add(3, "ALFALFA.TR21", "Day", 0)
        ' Builds 25 alfalfa points. The day is i*15 for i below 24 and 365 for i = 24. The
        ' coefficient is 0.6 + i/100, so the last point is 0.6 + 0.24 = 0.84 on day 365.
        For i As Integer = 0 To 24
            points.Rows.Add(3, If(i = 24, 365, i * 15), 0.6! + i / 100)
        Next
        ' Builds 21 grass points at days 0, 5, …, 100, all at 0.25, so the 21st point is day 100.
        For i As Integer = 0 To 20
            points.Rows.Add(7, i * 5, 0.25!)
        Next
        Dim kbc As String = Path.Combine(CopyScenario("basin"), "wizard.kbc")

        statecui.PublicFunctions.CreateKBCFileFromTargetDataset(kbc)

        ' The reader takes its path from Dimensions.kbcfile, so that global is pointed at the new
        ' file first.
        statecui.Dimensions.kbcfile = kbc
        Assert.True(statecui.Module2.GetCropListFromKBCfile())
        Assert.Equal(2, CInt(statecui.Dimensions.intKBCcount))
        ' Crops follow crop_index order, whatever order the rows were added in.
        Assert.Equal("ALFALFA.TR21", Trim(statecui.Dimensions.cropdata(1)))
        Assert.Equal(1, CInt(statecui.Dimensions.croptyp(1)))
        Assert.Equal(0, CInt(statecui.Dimensions.CUtyp(1)))
        Assert.Equal(365, CInt(statecui.Dimensions.UserData1(1, 25)))
        Assert.Equal(0.84!, statecui.Dimensions.userdata2(1, 25))
        Assert.Equal("GRASS_PASTURE.TR21", Trim(statecui.Dimensions.cropdata(2)))
        Assert.Equal(2, CInt(statecui.Dimensions.croptyp(2)))
        Assert.Equal(2, CInt(statecui.Dimensions.CUtyp(2)))
        Assert.Equal(100, CInt(statecui.Dimensions.UserData1(2, 21)))
        Assert.Equal(0.25!, statecui.Dimensions.userdata2(2, 21))
    End Sub

    <Fact>
    Public Sub ParseCropNameSplitsAtTheLastDelimiter()
        Dim baseName As String = ""
        Dim extension As String = ""
        ' ParseCropName returns True and fills both ByRef outputs, splitting at the delimiter.
        Assert.True(statecui.PublicFunctions.ParseCropName("WHEAT_FALL.TR21", ".", baseName, extension))
        Assert.Equal("WHEAT_FALL", baseName)
        Assert.Equal("TR21", extension)
        ' Without the delimiter the whole name is the base; frmCropCoef then tries "_".
        Assert.True(statecui.PublicFunctions.ParseCropName("WHEAT_FALL", ".", baseName, extension))
        Assert.Equal("WHEAT_FALL", baseName)
        Assert.Equal("", extension)
        Assert.True(statecui.PublicFunctions.ParseCropName("WHEAT_FALL", "_", baseName, extension))
        Assert.Equal("WHEAT", baseName)
        Assert.Equal("FALL", extension)
        ' An empty name returns False.
        Assert.False(statecui.PublicFunctions.ParseCropName("", ".", baseName, extension))
    End Sub

    <Fact>
    Public Sub LongCropNameExtensionOfKnownAndUnknownTokens()
        ' Known tokens map to long names, and the lowercase "pochop" is still recognized; an
        ' unknown token comes back unchanged.
        Assert.Equal("SCS TR21", statecui.PublicFunctions.GetLongCropNameExtension("TR21"))
        Assert.Equal("Pochop Bluegrass Coef", statecui.PublicFunctions.GetLongCropNameExtension("pochop"))
        Assert.Equal("XYZ", statecui.PublicFunctions.GetLongCropNameExtension("XYZ"))
    End Sub

End Class
