Imports System.IO
Imports Xunit

''' <summary>
''' Edit > Structure Information (frmStrucInfo) and the editors it opens, on a copy of the sample
''' structure scenario: each edit is saved through the form's own routine and read back from the
''' file by the program's own reader.
''' </summary>
Public Class StructureEditorTests

    ''' <summary>
    ''' Shows Structure Information and selects a structure as a click in its list does, which sets
    ''' selid for the editors it opens.
    ''' </summary>
    Private Shared Function SelectStructure(ByVal index As Integer) As statecui.frmStrucInfo
        Dim info As statecui.frmStrucInfo = statecui.My.MyProject.Forms.frmStrucInfo
        info.Show()
        ' Clearing first leaves only the wanted item selected.
        info.ListView2.SelectedItems.Clear()
        info.ListView2.Items(index).Selected = True
        ' Fills the form for the selected item; the editors opened afterwards work on the
        ' structure chosen here.
        info.PopulateFormAfterListClick2()
        Return info
    End Function

    <Fact>
    Public Sub StructureSaveWritesTheEditedRecordAndReadsBack()
        Dim folder As String = CopyScenario("basin")
        Dim main As statecui.initfm = OpenScenario(folder)
        Using w As New ModalWatcher
            ' mnuStrucInfo_Click shows frmStrucInfo modally, so the edits run inside this handler
            ' while the form is open.
            w.Dialogs("frmStrucInfo") = Sub(f)
                                            Dim info As statecui.frmStrucInfo = DirectCast(f, statecui.frmStrucInfo)
                                            info.ListView2.SelectedItems.Clear()
                                            ' List item 1 is 0100502. The Dimensions arrays are
                                            ' 1-based, so this structure reads back at index 2.
                                            info.ListView2.Items(1).Selected = True
                                            info.PopulateFormAfterListClick2()
                                            info.txtCounty.Text = "Rio Grande County"
                                            info.txtElevation.Text = "5450"
                                            ' Saves through the form's own routine before the
                                            ' dialog returns.
                                            info.mnuSave_Click(Nothing, EventArgs.Empty)
                                        End Sub
            main.mnuStrucInfo_Click(Nothing, EventArgs.Empty)
            Assert.Empty(w.Messages)
        End Using

        ' The whole fixed-width record for 0100502 is matched, so every other field must be
        ' written back unchanged alongside the new elevation and county.
        Assert.Contains("0100502      40.40  5450.00  Rio Grande County   10190007  Ditch Two                  2  0.2000", File.ReadAllText(Path.Combine(folder, "basin.str")))
        ' Reopening rereads basin.str with the program's reader.
        main = OpenScenario(folder)
        Assert.Equal("Rio Grande County", Trim(statecui.Dimensions.StrLoc1(2)))
        Assert.Equal("5450.00", Trim(statecui.Dimensions.StrElev(2)))
        ' The soil moisture capacity shown for each selected structure is written back unchanged.
        Assert.Equal("0.1500", Trim(statecui.Dimensions.StrSoil(1)))
        Assert.Equal("0.2000", Trim(statecui.Dimensions.StrSoil(2)))
        ' The second structure's climate station entry survives the save.
        Assert.Equal("STATION2", Trim(statecui.Dimensions.WtdClimID(2, 2)))

        ' An elevation typed before another structure is selected is saved too.
        Using w As New ModalWatcher
            w.Dialogs("frmStrucInfo") = Sub(f)
                                            Dim info As statecui.frmStrucInfo = DirectCast(f, statecui.frmStrucInfo)
                                            info.ListView2.SelectedItems.Clear()
                                            info.ListView2.Items(1).Selected = True
                                            info.PopulateFormAfterListClick2()
                                            ' The elevation is typed for 0100502, and then 0100501
                                            ' is selected before saving.
                                            info.txtElevation.Text = "5500"
                                            info.ListView2.SelectedItems.Clear()
                                            info.ListView2.Items(0).Selected = True
                                            info.PopulateFormAfterListClick2()
                                            info.mnuSave_Click(Nothing, EventArgs.Empty)
                                        End Sub
            main.mnuStrucInfo_Click(Nothing, EventArgs.Empty)
        End Using
        ' The 5500 typed for 0100502 reached the file even though 0100501 was selected at save
        ' time.
        Assert.Contains("0100502      40.40  5500.00", File.ReadAllText(Path.Combine(folder, "basin.str")))
    End Sub

    <Fact>
    Public Sub EfficiencyEditIsSavedToTheIpyFile()
        Dim folder As String = CopyScenario("basin")
        OpenScenario(folder)
        Dim info As statecui.frmStrucInfo = SelectStructure(0)
        Using w As New ModalWatcher
            Dim eff As statecui.frmEff2 = statecui.My.MyProject.Forms.frmEff2
            eff.Show()
            ' The grid has one row per year, 2001 and 2002.
            Assert.Equal(2, eff.dgv_annual_values.Rows.Count)
            ' Column 1, row 0 is the 2001 value that reads back as canal_efficiency for 0100501.
            eff.dgv_annual_values(1, 0).Value = 0.55F
            eff.mnuSave_Click(Nothing, EventArgs.Empty)
            eff.Close()
            Assert.Empty(w.Messages)
        End Using
        info.Close()

        ' The program's loader fills StateCUSourceDataSet, which the asserts then query.
        Assert.True(statecui.PublicFunctions.LoadIPYFileIntoSourceDataset(Path.Combine(folder, "basin.ipy")))
        Dim ds As DataSet = statecui.PublicFunctions.StateCUSourceDataSet
        ' Compared to 3 decimal places. The 2002 value and the other structure keep 0.6, and the
        ' flood acreage of 300 is unchanged.
        Assert.Equal(0.55F, CSng(ds.Tables("structures_efficiency").Select("wdid = '0100501' and year = 2001")(0)("canal_efficiency")), 3)
        Assert.Equal(0.6F, CSng(ds.Tables("structures_efficiency").Select("wdid = '0100501' and year = 2002")(0)("canal_efficiency")), 3)
        Assert.Equal(0.6F, CSng(ds.Tables("structures_efficiency").Select("wdid = '0100502' and year = 2001")(0)("canal_efficiency")), 3)
        Assert.Equal(300.0F, CSng(ds.Tables("structures_irrigation_method").Select("wdid = '0100501' and year = 2001")(0)("sw_flood_acreage")))
    End Sub

    <Fact>
    Public Sub IrrigationMethodEditIsSavedToTheIpyFile()
        Dim folder As String = CopyScenario("basin")
        OpenScenario(folder)
        Dim info As statecui.frmStrucInfo = SelectStructure(1)
        Using w As New ModalWatcher
            Dim ipy As statecui.frmIPY2 = statecui.My.MyProject.Forms.frmIPY2
            ipy.Show()
            ' Columns: year, SW flood, SW sprinkler, SW and GW flood, SW and GW sprinkler, the two
            ' totals, maximum pumping, GW mode.
            ipy.dgv_annual_values(3, 1).Value = 50.0F
            ipy.dgv_annual_values(7, 1).Value = 120.0F
            ipy.dgv_annual_values(8, 1).Value = 2S
            ' Column 6, the second total, is recomputed from the edit to 50 before saving.
            Assert.Equal(50.0F, CSng(ipy.dgv_annual_values(6, 1).Value))
            ipy.mnuSave_Click(Nothing, EventArgs.Empty)
            ipy.Close()
            Assert.Empty(w.Messages)
        End Using
        info.Close()

        Assert.True(statecui.PublicFunctions.LoadIPYFileIntoSourceDataset(Path.Combine(folder, "basin.ipy")))
        Dim ds As DataSet = statecui.PublicFunctions.StateCUSourceDataSet
        Dim where As String = "wdid = '0100502' and year = 2002"
        Assert.Equal(400.0F, CSng(ds.Tables("structures_irrigation_method").Select(where)(0)("sw_flood_acreage")))
        Assert.Equal(50.0F, CSng(ds.Tables("structures_irrigation_method").Select(where)(0)("sw_gw_flood_acreage")))
        Assert.Equal(120.0F, CSng(ds.Tables("structures_max_pumping").Select(where)(0)("max_monthly_pumping_af")))
        Assert.Equal(2, CInt(ds.Tables("structures_gwmode").Select(where)(0)("gwmode")))
        ' Fields that were not edited keep their values: the 2002 sprinkler efficiency of 0.75 and
        ' the 2001 acreage of 0.
        Assert.Equal(0.75F, CSng(ds.Tables("structures_efficiency").Select(where)(0)("sprinkler_efficiency")), 3)
        Assert.Equal(0.0F, CSng(ds.Tables("structures_irrigation_method").Select("wdid = '0100502' and year = 2001")(0)("sw_gw_flood_acreage")))
    End Sub

    <Fact>
    Public Sub DiversionEditIsSavedToTheDdhFile()
        Dim folder As String = CopyScenario("basin")
        OpenScenario(folder)
        Dim info As statecui.frmStrucInfo = SelectStructure(0)
        statecui.Dimensions.presw = 1
        Using w As New ModalWatcher
            Dim div As statecui.frmHistDiv2 = statecui.My.MyProject.Forms.frmHistDiv2
            div.Show()
            ' Column 1, row 0 is January 2001 for 0100501.
            div.dgv_monthly_values(1, 0).Value = 75.0F
            ' Column 13 holds the row total, which is 1445 after the edit.
            Assert.Equal(1445.0F, CSng(div.dgv_monthly_values(13, 0).Value))
            div.mnuSave_Click(Nothing, EventArgs.Empty)
            div.Close()
            Assert.Empty(w.Messages)
        End Using
        info.Close()

        Assert.True(statecui.PublicFunctions.LoadDDHFileIntoSourceDataset(Path.Combine(folder, "basin.ddh")))
        Dim diversions As DataTable = statecui.PublicFunctions.StateCUSourceDataSet.Tables("structures_diversions")
        ' Column 3 of structures_diversions is compared. July 2001, January 2002 and the other
        ' structure keep their values.
        Assert.Equal(75.0F, CSng(diversions.Select("wdid = '0100501' and year = 2001 and month = 1")(0)(3)))
        Assert.Equal(350.0F, CSng(diversions.Select("wdid = '0100501' and year = 2001 and month = 7")(0)(3)))
        Assert.Equal(0.0F, CSng(diversions.Select("wdid = '0100501' and year = 2002 and month = 1")(0)(3)))
        Assert.Equal(700.0F, CSng(diversions.Select("wdid = '0100502' and year = 2001 and month = 7")(0)(3)))
    End Sub

    <Fact>
    Public Sub DiversionOutOfRangeIsRejectedWithItsMessage()
        Dim folder As String = CopyScenario("basin")
        OpenScenario(folder)
        Dim before As String = File.ReadAllText(Path.Combine(folder, "basin.ddh"))
        Dim info As statecui.frmStrucInfo = SelectStructure(0)
        statecui.Dimensions.presw = 1
        Using w As New ModalWatcher
            Dim div As statecui.frmHistDiv2 = statecui.My.MyProject.Forms.frmHistDiv2
            div.Show()
            ' Enters 150000 in column 5 of row 1, a value the editor refuses.
            div.dgv_monthly_values(5, 1).Value = 150000.0F
            div.mnuSave_Click(Nothing, EventArgs.Empty)
            Assert.Equal({"Please enter a valid diversion value for the selected cell."}, w.Messages.ToArray())
            ' The current cell moves to the rejected column.
            Assert.Equal(5, div.dgv_monthly_values.CurrentCell.ColumnIndex)
            ' Closing asks whether to save the changes: No.
            w.Answers.Enqueue(DialogResult.No)
            ' The No answer is taken from the watcher's queue when the close asks.
            div.Close()
        End Using
        info.Close()

        ' Comparing the whole file shows that neither the refused save nor the close wrote to it.
        Assert.Equal(before, File.ReadAllText(Path.Combine(folder, "basin.ddh")))
    End Sub

    <Fact>
    Public Sub CropAcreageEditIsSavedToTheCdsFile()
        Dim folder As String = CopyScenario("basin")
        OpenScenario(folder)
        Dim info As statecui.frmStrucInfo = SelectStructure(0)
        Using w As New ModalWatcher
            Dim cds As statecui.frmCDS2 = statecui.My.MyProject.Forms.frmCDS2
            cds.Show()
            ' One row per crop (ALFALFA.TR21, CORN_GRAIN.TR21), one column per year after the crop.
            cds.dgv_crop_acreage(1, 0).Value = 180.0F
            cds.mnuSave_Click(Nothing, EventArgs.Empty)
            cds.Close()
            Assert.Empty(w.Messages)
        End Using
        info.Close()

        Assert.True(statecui.PublicFunctions.LoadCDSFileIntoSourceDataset(Path.Combine(folder, "basin.cds")))
        Dim crops As DataTable = statecui.PublicFunctions.StateCUSourceDataSet.Tables("structures_to_crops")
        ' The 2002 alfalfa and the other structure's corn keep 200 and 250.
        Assert.Equal(180.0F, CSng(crops.Select("wdid = '0100501' and year = 2001 and crop_name = 'ALFALFA.TR21'")(0)("acreage")))
        Assert.Equal(200.0F, CSng(crops.Select("wdid = '0100501' and year = 2002 and crop_name = 'ALFALFA.TR21'")(0)("acreage")))
        Assert.Equal(250.0F, CSng(crops.Select("wdid = '0100502' and year = 2001 and crop_name = 'CORN_GRAIN.TR21'")(0)("acreage")))
        ' The scenario still opens, with the new total for the structure.
        Using w As New ModalWatcher
            ' Reopening checks that the edited basin.cds still loads without a message.
            OpenScenario(folder)
            Assert.Empty(w.Messages)
        End Using
        Assert.Equal("0100501", Trim(statecui.Dimensions.StrCDSIDName(1)))
        ' With the first index as the structure and the second as the year, both 1-based, the 2001
        ' total becomes 280 while 2002 stays at 300.
        Assert.Equal(280.0F, statecui.Dimensions.StrCDSAcreage(1, 1))
        Assert.Equal(300.0F, statecui.Dimensions.StrCDSAcreage(1, 2))
    End Sub

End Class
