Public Class ListEditTests

    ''' <summary>Each list keeps its rows in Enabled and Disabled groups of its own.</summary>
    <Fact>
    Public Sub EachListGroupsItsRowsInGroupsOfItsOwn()
        RunUi(Sub()
                  StartMain()
                  wndMain.INSTANCE_CONTROLLING_Add("zt_grouped", "", "1", "Disabled")
                  wndMain.INSTANCE_MEMORY_Add("zt_grouped", "", "10", "Disabled")
                  For Each oList As ListView In {wndMain.lstvControlling, wndMain.lstvMemory}
                      Dim oGroup As ListViewGroup = oList.Items(0).Group
                      Assert.Equal("Disabled", oGroup.Name)
                      Assert.Same(oList, oGroup.ListView)
                      Assert.Equal(1, oGroup.Items.Count)
                  Next
              End Sub)
    End Sub

End Class
