Imports System.IO
Imports Xunit

Public Class SubsetScenarioTests

    Private Shared Function ScenarioWithThreeStructures() As String
        Dim folder As String = CopyScenario("basin")
        ' The appended record is fixed width with the structure ID in the first 12 characters,
        ' which is how the test below reads it; its STATION1 line follows, which brings the
        ' structure count to 3.
        File.AppendAllText(Path.Combine(folder, "basin.str"),
            "0100503      40.20  5200.00  Larimer             10190007  Ditch Three                1  0.1000" & vbLf &
            "STATION1      1.00     1.00     0.00     1.00" & vbLf)
        Return folder
    End Function

    <Fact>
    Public Sub SavesOnlyTheSelectedStructures()
        Dim folder As String = ScenarioWithThreeStructures()
        Using watcher As New ModalWatcher
            ' The save dialog is closed as soon as it appears, so the save goes on without waiting
            ' on it.
            watcher.Dialogs("frmScenSave") = Sub(f) f.Close()
            OpenScenario(folder)
            Assert.Equal(3, CInt(statecui.Dimensions.NumStr))

            Dim subset As statecui.frmCreateNew = statecui.My.MyProject.Forms.frmCreateNew
            subset.Show()
            ' Only the first and third structures are selected, so the second and its station
            ' lines should drop out of the saved file.
            subset.ListView2.Items(0).Selected = True
            subset.ListView2.Items(1).Selected = False
            subset.ListView2.Items(2).Selected = True
            subset.mnuSave_Click(Nothing, EventArgs.Empty)
            Assert.Empty(watcher.Messages)
        End Using

        ' Lines starting with "#" are left out, so only the records are compared.
        Dim records As String() = File.ReadAllLines(Path.Combine(folder, "basin.str")).Where(Function(l) Not l.StartsWith("#")).ToArray()
        Assert.Equal({"0100501", "STATION1", "STATION2", "0100503", "STATION1"}, records.Select(Function(l) l.Substring(0, 12).Trim()).ToArray())
        Assert.Contains("Ditch Three", records(3))

        ' The scenario opens again on the subset.
        statecui.PublicFunctions.initfm_scenario_close()
        Using watcher As New ModalWatcher
            OpenScenario(folder)
            Assert.Empty(watcher.Messages)
        End Using
        Assert.Equal(2, CInt(statecui.Dimensions.NumStr))
    End Sub

    <Fact>
    Public Sub ReservedFileNameDisablesSave()
        Dim folder As String = ScenarioWithThreeStructures()
        OpenScenario(folder)
        ' With irf at 1 and reservef(1) set to the scenario's own .str name, the subset form
        ' treats that file name as reserved.
        statecui.Dimensions.irf = 1
        statecui.Dimensions.reservef(1) = "basin.str"
        Try
            Dim subset As statecui.frmCreateNew = statecui.My.MyProject.Forms.frmCreateNew
            subset.Show()
            Assert.False(subset.mnuSave.Enabled)
            Assert.True(subset.mnuSaveAs.Enabled)
            subset.Close()
        Finally
            ' Reset in Finally because the globals outlive the test, and tests run one after
            ' another on the same state.
            statecui.Dimensions.irf = 0
        End Try
    End Sub

End Class
