Imports System.IO
Imports Xunit

''' <summary>
''' The scenario file editor frmRCU2 on its three menu paths, and the scenario save prompt
''' frmScenSave, driven through initfm's menu items and the forms' own handlers.
''' </summary>
Public Class RcuEditorTests

    <Fact>
    Public Sub InputFileListSaveRewritesRcuAndReopenedScenarioReadsNewFile()
        Dim folder As String = CopyScenario("basin")
        ' basin2.cli differs from basin.cli only in the station name. Reading Gamma Station later
        ' proves the new file was used.
        File.WriteAllText(Path.Combine(folder, "basin2.cli"), File.ReadAllText(Path.Combine(folder, "basin.cli")).Replace("Alpha Station", "Gamma Station"))
        Dim main As statecui.initfm = OpenScenario(folder)

        Using watcher As New ModalWatcher
            ' This handler runs while frmRCU2 is shown modally. It changes the ClimateStation row
            ' and saves.
            watcher.Dialogs("frmRCU2") = Sub(f)
                                             Dim editor As statecui.frmRCU2 = CType(f, statecui.frmRCU2)
                                             SetFileName(editor, "ClimateStation", "basin2.cli")
                                             editor.mnuSave_Click(Nothing, EventArgs.Empty)
                                         End Sub
            main.mnuInputFileList_Click(Nothing, EventArgs.Empty)
            Assert.Empty(watcher.Messages)
        End Using

        Dim rcu As String = File.ReadAllText(Path.Combine(folder, "basin.rcu"))
        ' Line endings are normalized first. LF becomes CRLF, then CR CR LF collapses back to
        ' CRLF, so a bare LF and a CRLF both end as CRLF whichever style the file uses.
        Assert.Contains("ClimateStation = basin2.cli" & vbCrLf, rcu.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
        ' Records that were not edited stay in the file.
        Assert.Contains("CropDistribution_Yearly = ", rcu)
        ' After saving, the scenario is read again. clifile now ends in basin2.cli, and StaName(1)
        ' holds the station from that file.
        Assert.EndsWith("basin2.cli", statecui.Dimensions.clifile)
        Assert.Equal("Gamma Station", Trim(statecui.Dimensions.StaName(1)))
    End Sub

    <Fact>
    Public Sub InputFileListBlanksNameOfMissingFileAndSaveLeavesItOut()
        Dim folder As String = CopyScenario("basin")
        Dim main As statecui.initfm = OpenScenario(folder)
        ' The file is deleted after the scenario has opened, so only the editor finds it missing.
        File.Delete(Path.Combine(folder, "basin.ddh"))
        Dim shownDdh As String = Nothing
        Dim shownCds As String = Nothing

        Using watcher As New ModalWatcher
            watcher.Dialogs("frmRCU2") = Sub(f)
                                             Dim editor As statecui.frmRCU2 = CType(f, statecui.frmRCU2)
                                             shownDdh = GetFileName(editor, "Diversion_Historic_Monthly")
                                             shownCds = GetFileName(editor, "CropDistribution_Yearly")
                                             editor.mnuSave_Click(Nothing, EventArgs.Empty)
                                         End Sub
            main.mnuInputFileList_Click(Nothing, EventArgs.Empty)
        End Using

        ' A missing file shows as an empty name, while an existing one keeps its path.
        Assert.Equal("", shownDdh)
        Assert.EndsWith("basin.cds", shownCds)
        Dim rcu As String = File.ReadAllText(Path.Combine(folder, "basin.rcu"))
        ' Saving leaves out the blank row's token entirely and keeps the other records.
        Assert.DoesNotContain("Diversion_Historic_Monthly", rcu)
        Assert.Contains("CropDistribution_Yearly = ", rcu)
    End Sub

    <Fact>
    Public Sub EditExistingRcuFileWritesBackSameFileNamesAndComments()
        Dim folder As String = CopyScenario("basin")
        Dim rcuFile As String = Path.Combine(folder, "basin.rcu")
        Dim main As statecui.initfm = MainWindow()
        If main.CloseStateCUScenarioToolStripMenuItem.Enabled Then statecui.PublicFunctions.initfm_scenario_close()
        Dim before As Dictionary(Of String, String) = Nothing

        Using watcher As New ModalWatcher
            ' The file dialog is answered with the copied basin.rcu. The frmRCU2 handler then
            ' snapshots the source file names and saves without edits.
            watcher.Dialogs("") = Sub(f) AnswerFileDialog(f, rcuFile)
            watcher.Dialogs("frmRCU2") = Sub(f)
                                             before = SourceFileNames()
                                             CType(f, statecui.frmRCU2).mnuSave_Click(Nothing, EventArgs.Empty)
                                         End Sub
            main.EditExistingScenarioFileToolStripMenuItem.PerformClick()
            Assert.Empty(watcher.Messages)
        End Using

        ' scenfull takes the full path chosen in the dialog.
        Assert.Equal(rcuFile, statecui.Dimensions.scenfull)
        ' Comment lines survive the rewrite.
        Assert.Contains("# Minimal StateCU scenario", File.ReadAllText(rcuFile))
        ' Reloading the written file and comparing its token-to-name map with the snapshot shows
        ' that the same 11 names were written back.
        Assert.True(statecui.PublicFunctions.LoadRCUFileIntoSourceDataset(rcuFile))
        Assert.Equal(11, before.Values.Where(Function(n) n <> "").Count())
        Assert.Equal(before, SourceFileNames())
    End Sub

    <Fact>
    Public Sub NewRcuFileFromEmptyTableAsksForNameAndHoldsOnlyItsOwnNames()
        Dim folder As String = CopyScenario("basin")
        Dim newFile As String = Path.Combine(folder, "new.rcu")
        Dim main As statecui.initfm = MainWindow()
        If main.CloseStateCUScenarioToolStripMenuItem.Enabled Then statecui.PublicFunctions.initfm_scenario_close()
        ' An RCU file read earlier leaves its comment records in the source data set.
        Assert.True(statecui.PublicFunctions.LoadRCUFileIntoSourceDataset(Path.Combine(folder, "basin.rcu")))
        ' The value -1 shows that the handler never ran.
        Dim listed As Integer = -1

        ' The save dialog opens inside the frmRCU2 handler, so a second watcher answers it.
        Using watcher As New ModalWatcher, fileDialogWatcher As New ModalWatcher
            ' Answers the save dialog with new.rcu.
            fileDialogWatcher.Dialogs("") = Sub(f) AnswerFileDialog(f, newFile)
            watcher.Dialogs("frmRCU2") = Sub(f)
                                             Dim editor As statecui.frmRCU2 = CType(f, statecui.frmRCU2)
                                             ' Counts the non-empty names in the source table
                                             ' while the editor is open. A count of 0 means the
                                             ' new file starts empty despite the earlier load.
                                             listed = SourceFileNames().Values.Where(Function(n) n <> "").Count()
                                             SetFileName(editor, "CUControl", "basin.ccu")
                                             SetFileName(editor, "ClimateStation", "basin.cli")
                                             editor.mnuSave_Click(Nothing, EventArgs.Empty)
                                         End Sub
            main.EditNewScenarioFileToolStripMenuItem.PerformClick()
            Assert.Empty(watcher.Messages)
        End Using

        Assert.Equal(0, listed)
        Assert.Equal(newFile, statecui.Dimensions.scenfull)
        ' Comment lines are dropped so only records are compared. Exactly the two rows that were
        ' set are written, in this order.
        Dim records As String() = File.ReadAllLines(newFile).Where(Function(l) Not l.StartsWith("#")).ToArray()
        Assert.Equal({"CUControl = basin.ccu", "ClimateStation = basin.cli"}, records)
        ' Comments from the earlier basin.rcu load are not carried into the new file.
        Assert.DoesNotContain("# Minimal StateCU scenario", File.ReadAllText(newFile))
    End Sub

    <Fact>
    Public Sub ScenSaveRewritesScenarioFileWithTheFileJustSaved()
        Dim folder As String = CopyScenario("basin")
        Dim main As statecui.initfm = OpenScenario(folder)
        Dim newKbc As String = Path.Combine(folder, "basin2.kbc")
        File.Copy(Path.Combine(folder, "basin.kbc"), newKbc)
        ' As the editors' Save As paths leave it: the global names the new file, and scenfl too.
        statecui.Dimensions.kbcfile = newKbc
        statecui.Dimensions.scenfl = newKbc

        Using watcher As New ModalWatcher
            ' Pressing cmdSave rewrites the scenario file for the file named in scenfl.
            watcher.Dialogs("frmScenSave") = Sub(f) CType(f, statecui.frmScenSave).cmdSave.PerformClick()
            statecui.My.MyProject.Forms.frmScenSave.ShowDialog()
            Assert.Empty(watcher.Messages)
        End Using

        Dim rcu As String = File.ReadAllText(Path.Combine(folder, "basin.rcu"))
        ' The record holds the new kbc's full path, while the comment names only the file.
        Assert.Contains("Blaney-Criddle_CropCoefficient = " & newKbc, rcu)
        Assert.Contains("# Modified (updated basin2.kbc)", rcu)
        ' Reopening the scenario reads the new record back into kbcfile.
        main.scenario_open(Path.Combine(folder, "basin.rcu"))
        Assert.Equal(newKbc, statecui.Dimensions.kbcfile)
    End Sub

    Private Shared Function RowOf(ByVal editor As statecui.frmRCU2, ByVal token As String) As DataGridViewRow
        ' Single throws if no row, or more than one row, holds the token, so a wrong token fails
        ' the test at once.
        Return editor.dgv_files.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("token").Value) = token)
    End Function

    Private Shared Sub SetFileName(ByVal editor As statecui.frmRCU2, ByVal token As String, ByVal name As String)
        RowOf(editor, token).Cells("file_name").Value = name
    End Sub

    Private Shared Function GetFileName(ByVal editor As statecui.frmRCU2, ByVal token As String) As String
        Return CStr(RowOf(editor, token).Cells("file_name").Value)
    End Function

    Private Shared Function SourceFileNames() As Dictionary(Of String, String)
        ' Maps each token in scenario_files to its file name. A repeated token would make
        ' ToDictionary throw.
        Return statecui.PublicFunctions.StateCUSourceDataSet.Tables("scenario_files").Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r("token")), Function(r) CStr(r("file_name")))
    End Function

    ''' <summary>Types the name into Mono's open/save file dialog and presses its Open/Save button.</summary>
    Private Shared Sub AnswerFileDialog(ByVal dialog As Form, ByVal fileName As String)
        ' Takes as the name box the first combo that has no items or whose first item lacks "(".
        ' This passes over a list whose entries contain parentheses.
        Dim nameBox As ComboBox = dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.Items.Count = 0 OrElse Not CStr(c.Items(0)).Contains("("))
        nameBox.Text = fileName
        ' Accepting either caption lets the same helper serve both open and save dialogs.
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
    End Sub

End Class
