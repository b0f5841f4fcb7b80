Imports System.IO
Imports Xunit

Public Class RunSimulationTests

    <Fact>
    Public Sub RunSimulationClosesOtherFormsRunsTheModelAndReportsSuccess()
        Dim folder As String = CopyScenario("basin")
        Dim main As statecui.initfm
        Using watcher As New ModalWatcher
            ' The watcher stays open through the run, so the warning about open forms is captured.
            main = OpenScenario(folder)
            ' An extra form is shown so that the run finds another form open.
            statecui.My.MyProject.Forms.frmAboutStateCU.Show()
            main.Update()
            main.mnuRunSimulation_Click(Nothing, EventArgs.Empty)
            main.Update()
            ' Exactly one message is raised, the warning about open forms. The run still goes on
            ' and closes the About form.
            Assert.StartsWith("The system indicates that some forms may still be open.", Assert.Single(watcher.Messages))
        End Using

        Assert.False(statecui.My.MyProject.Forms.frmAboutStateCU.Visible)
        Assert.Equal("Simulation Performed", main.Label6.Text)
        ' Each output file named after the scenario must exist after the run; the extension is
        ' passed as the assert's message.
        For Each ext As String In {".log", ".sum", ".obc", ".dwb", ".4wb", ".swb", ".BD1"}
            Assert.True(File.Exists(Path.Combine(folder, "basin" & ext)), ext)
        Next
        ' Closes the scenario so the next test starts without it.
        statecui.PublicFunctions.initfm_scenario_close()
    End Sub

    <Fact>
    Public Sub RunWithAnInputMissingShowsTheLogInTheTextEditor()
        Dim folder As String = CopyScenario("basin")
        Dim main As statecui.initfm
        Using watcher As New ModalWatcher
            main = OpenScenario(folder)
            main.mnuRunSimulation_Click(Nothing, EventArgs.Empty)
            main.Update()
            Assert.Equal("Simulation Performed", main.Label6.Text)
            ' basin.tmp is deleted before the second run, which then ends unsuccessfully and names
            ' that file in its log.
            File.Delete(Path.Combine(folder, "basin.tmp"))
            main.mnuRunSimulation_Click(Nothing, EventArgs.Empty)
            main.Update()
            ' The failure is shown through the log in the editor, not through a message box.
            Assert.Empty(watcher.Messages)
        End Using

        Assert.Equal("Unsuccessful Simulation", main.Label6.Text)
        Assert.Contains("basin.tmp", File.ReadAllText(Path.Combine(folder, "basin.log")))
        Assert.True(EditorOpened(Path.Combine(folder, "basin.log")))
        statecui.PublicFunctions.initfm_scenario_close()
    End Sub

    <Fact>
    Public Sub ReportsReachTheEditorAsTheFilesOnDisk()
        Dim folder As String = CopyScenario("basin")
        ' A log with a successful-termination line is written in place of running the model.
        File.WriteAllText(Path.Combine(folder, "basin.log"), " Successful termination" & vbLf)
        Using watcher As New ModalWatcher
            Dim main As statecui.initfm = OpenScenario(folder)
            ' Opening a scenario leaves the current folder where it was.
            Environment.CurrentDirectory = Path.GetTempPath()
            ' With the current folder moved elsewhere, the editor only receives the log if the
            ' menu passes the full scenario path.
            main.mnuToolsLog_Click(Nothing, EventArgs.Empty)
            Assert.Empty(watcher.Messages)
        End Using
        Assert.True(EditorOpened(Path.Combine(folder, "basin.log")))

        ' The reports of the time series generator are "\"-joined names.
        statecui.misc.DisplayTextFileInEditor(folder & "\basin.ccu")
        Assert.True(EditorOpened(Path.Combine(folder, "basin.ccu")))
        statecui.PublicFunctions.initfm_scenario_close()
    End Sub

    ' Whether the registered editor was started on the file, as one argument; its window is closed.
    Private Function EditorOpened(ByVal file As String) As Boolean
        ' The process name is the file name of the configured editor command.
        Dim editorName As String = Path.GetFileName(statecui.Dimensions.ExternalTextEditorCommandString)
        ' Polls up to 50 times, 100 ms apart, for about five seconds in all, since the editor
        ' starts separately.
        For wait As Integer = 1 To 50
            For Each editor As Process In Process.GetProcessesByName(editorName)
                ' /proc/<pid>/cmdline holds the arguments separated by NUL characters. Matching a
                ' NUL on both sides therefore requires the path to be one whole argument.
                If System.IO.File.ReadAllText("/proc/" & editor.Id & "/cmdline").Contains(vbNullChar & file & vbNullChar) Then
                    ' The matched editor is killed so that its window does not outlive the test.
                    editor.Kill()
                    Return True
                End If
            Next
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

End Class
