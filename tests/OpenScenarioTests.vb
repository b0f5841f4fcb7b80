Imports System.IO
Imports System.Reflection
Imports Xunit

Public Class OpenScenarioTests

    <Fact>
    Public Sub OpensScenarioAtPosixPathAndTurnsMenusOn()
        Dim folder As String = CopyScenario("basin")
        Dim main As statecui.initfm
        Using watcher As New ModalWatcher
            ' Opening inside the watcher records any message box instead of blocking on it.
            main = OpenScenario(folder)
            Assert.Empty(watcher.Messages)
        End Using

        ' datapath is the folder with a "/" appended, the POSIX separator.
        Assert.Equal(folder & "/", statecui.Dimensions.datapath)
        Assert.Equal("basin", statecui.Dimensions.scenario)
        ' These flags and the counts NumSta and NumStr come from the sample scenario's files.
        Assert.Equal(1, CInt(statecui.Dimensions.ioption))
        Assert.Equal(1, CInt(statecui.Dimensions.iclim))
        Assert.Equal(1, CInt(statecui.Dimensions.iwatsup))
        Assert.Equal(2, CInt(statecui.Dimensions.NumSta))
        Assert.Equal(2, CInt(statecui.Dimensions.NumStr))
        Assert.True(main.mnuData.Enabled)
        Assert.True(main.mnuStrucInfo.Enabled)
        Assert.True(main.DetailedWaterBudget.Enabled)
        ' File Open stays disabled while a scenario is loaded.
        Assert.False(main.mnuFileOpen.Enabled)

        ' Closing the scenario reverses the menu state.
        statecui.PublicFunctions.initfm_scenario_close()
        Assert.False(main.mnuData.Enabled)
        Assert.True(main.mnuFileOpen.Enabled)
    End Sub

    <Fact>
    Public Sub MissingFileAndBadControlFlagAreReported()
        Dim folder As String = CopyScenario("basin")
        ' Deleting the frost date file named in basin.rcu makes opening fail. It yields a single
        ' message and a status in Label6, and the data menus stay off.
        File.Delete(Path.Combine(folder, "basin.fd"))
        Using watcher As New ModalWatcher
            Dim main As statecui.initfm = OpenScenario(folder)
            Assert.Equal("Error: Frost date file (FD) does not exist as defined in RCU file.", Assert.Single(watcher.Messages))
            Assert.Equal("Could not open scenario (basin). Open a different scenario file.", main.Label6.Text)
            Assert.False(main.mnuData.Enabled)
        End Using

        folder = CopyScenario("basin")
        Dim ccu As String = Path.Combine(folder, "basin.ccu")
        ' Changes the flag1 value from 1 to 7. The error quotes it as IOPTION, which reads as
        ' ioption 1 in the unmodified sample.
        File.WriteAllText(ccu, File.ReadAllText(ccu).Replace("1                      - flag1", "7                      - flag1"))
        Using watcher As New ModalWatcher
            OpenScenario(folder)
            Assert.Equal("Error: Invalid CU Method Flag in CCU file (IOPTION=7). Please correct or select a new scenario (RCU) file.", Assert.Single(watcher.Messages))
        End Using
    End Sub

    <Fact>
    Public Sub MapListsFillFromLayerTablesAndSortOnColumnClick()
        Dim folder As String = CopyScenario("basin")
        ' The layer files under data/gis beside the test assembly are copied into the scenario
        ' folder.
        For Each layer As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "gis"))
            File.Copy(layer, Path.Combine(folder, Path.GetFileName(layer)))
        Next
        ' The two appended tokens name the climate and structure layers.
        File.AppendAllText(Path.Combine(folder, "basin.rcu"), "gis_clim = climsta" & vbLf & "gis_str = strucs" & vbLf)

        Dim main As statecui.initfm
        Using watcher As New ModalWatcher
            main = OpenScenario(folder)
            Assert.Empty(watcher.Messages)
        End Using
        Assert.True(main.ListView1.Visible)
        Assert.True(main.ListView2.Visible)
        Dim stations As New List(Of String)
        For i As Integer = 1 To main.ListView1.Items.Count
            ' ListItems and SubItems are indexed from 1 here. SubItems(1) is the ID column,
            ' trimmed of padding.
            stations.Add(main.ListView1.ListItems(i).SubItems(1).Trim())
        Next
        ' Unsorted, the list keeps the layer table's order.
        Assert.Equal({"STATION2", "STATION1", "STATION9"}, stations)
        Assert.False(File.Exists(Path.Combine(folder, "c_l_i__.dbf")))

        ' A click on the ID column sorts the list on it.
        Dim click As MethodInfo = GetType(ListView).GetMethod("OnColumnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        click.Invoke(main.ListView1, {New ColumnClickEventArgs(1)})
        ' Sorting ascending on ID gives STATION1, STATION2, STATION9.
        Assert.Equal("STATION1", main.ListView1.ListItems(1).SubItems(1).Trim())
        Assert.Equal("STATION9", main.ListView1.ListItems(3).SubItems(1).Trim())
    End Sub

End Class
