Imports System.IO
Imports Xunit

Public Class OpenScenarioTests

    <Fact>
    Public Sub OpensScenarioAtPosixPathAndTurnsMenusOn()
        Dim folder As String = CopyScenario("basin")
        Dim main As statecui.initfm
        Using watcher As New ModalWatcher
            main = OpenScenario(folder)
            Assert.Empty(watcher.Messages)
        End Using

        Assert.Equal(folder & "/", statecui.Dimensions.datapath)
        Assert.Equal("basin", statecui.Dimensions.scenario)
        Assert.Equal(1, CInt(statecui.Dimensions.ioption))
        Assert.Equal(1, CInt(statecui.Dimensions.iclim))
        Assert.Equal(1, CInt(statecui.Dimensions.iwatsup))
        Assert.Equal(2, CInt(statecui.Dimensions.NumSta))
        Assert.Equal(2, CInt(statecui.Dimensions.NumStr))
        Assert.True(main.mnuData.Enabled)
        Assert.True(main.mnuStrucInfo.Enabled)
        Assert.True(main.DetailedWaterBudget.Enabled)
        Assert.False(main.mnuFileOpen.Enabled)
    End Sub

End Class
