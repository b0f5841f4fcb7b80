Imports Xunit

Public Class MainWindowTests

    <Fact>
    Public Sub MainWindowLoadsWithTablesAndNoScenarioMenus()
        Dim main As statecui.initfm = MainWindow()
        ' The main window is shared across tests. A scenario left open by an earlier test is
        ' closed so the menus show the state with no scenario loaded.
        If main.CloseStateCUScenarioToolStripMenuItem.Enabled Then statecui.PublicFunctions.initfm_scenario_close()

        Assert.True(statecui.PublicFunctions.StateCUSourceDataSet.Tables.Contains("scenario_files"))
        Assert.True(statecui.PublicFunctions.StateCUTargetDataSet.Tables.Contains("structures"))
        ' The tokens table is already filled after load.
        Assert.True(statecui.PublicFunctions.StateCUDataSet.Tables("output_parameter_tokens").Rows.Count > 0)
        Assert.False(main.mnuData.Enabled)
        Assert.False(main.mnuRun.Enabled)
        Assert.True(main.mnuFileOpen.Enabled)
        Assert.False(main.CloseStateCUScenarioToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub ExitAsksFirstAndNoKeepsTheWindowOpen()
        Dim main As statecui.initfm = MainWindow()
        Using watcher As New ModalWatcher
            ' The queued No answers the exit confirmation. Assert.Single then requires that
            ' exactly one message was shown.
            watcher.Answers.Enqueue(DialogResult.No)
            main.exitm.PerformClick()
            Assert.Equal("Are you sure you want to exit StateCUI?", Assert.Single(watcher.Messages))
        End Using
        Assert.True(main.Visible)
        Assert.False(main.IsDisposed)
    End Sub

End Class
