Public Class MainMenuTests

    <Fact>
    Public Sub ShowStatusBarHidesAndShowsTheBarAndStoresIt()
        RunUi(Sub()
                  StartMain()
                  Dim bShown As Boolean = wndMain.mnuShowStatusBar.Checked
                  wndMain.mnuShowStatusBar.PerformClick()
                  Assert.Equal(Not bShown, wndMain.pStatusBar.Visible)
                  Assert.Equal(If(bShown, "0", "1"), oXML.Read("Settings", "ShowStatusBar", ""))
                  ' Every section's panel is fitted to the bar, not only the one shown.
                  For Each pSection As Panel In {wndMain.pInstanceLaunching, wndMain.pInstanceMemory, wndMain.pHistory}
                      Assert.Equal(wndMain.pInstanceControlling.Height, pSection.Height)
                  Next
                  wndMain.mnuShowStatusBar.PerformClick()
                  Assert.Equal(bShown, wndMain.pStatusBar.Visible)
                  Assert.Equal(If(bShown, "1", "0"), oXML.Read("Settings", "ShowStatusBar", ""))
              End Sub)
    End Sub

    <Fact>
    Public Sub AlwaysOnTopSetsTopMostAndStoresIt()
        RunUi(Sub()
                  StartMain()
                  Dim bOnTop As Boolean = wndMain.TopMost
                  wndMain.mnuAlwaysOnTop.PerformClick()
                  Assert.Equal(Not bOnTop, wndMain.TopMost)
                  Assert.Equal(If(bOnTop, "0", "1"), oXML.Read("Settings", "AlwaysOnTop", ""))
                  wndMain.mnuAlwaysOnTop.PerformClick()
                  Assert.Equal(bOnTop, wndMain.TopMost)
              End Sub)
    End Sub

    <Fact>
    Public Sub StatusEnabledAndDisabledChangeTheSelectedRowAndItsGroup()
        RunUi(Sub()
                  StartMain()
                  wndMain.mnuSectionInstanceMemory.PerformClick()
                  wndMain.INSTANCE_MEMORY_Add("zt_status", "", "10", "Enabled")
                  Dim lvi As ListViewItem = wndMain.lstvMemory.Items(0)
                  lvi.Selected = True
                  wndMain.tmrTimer_Tick(Nothing, EventArgs.Empty)

                  wndMain.mnuStatusDisabled.PerformClick()
                  Assert.Equal("Disabled", lvi.SubItems(3).Text)
                  Assert.Equal("Disabled", lvi.Group.Name)

                  wndMain.mnuStatusEnabled.PerformClick()
                  Assert.Equal("Enabled", lvi.SubItems(3).Text)
                  Assert.Equal("Enabled", lvi.Group.Name)
              End Sub)
    End Sub

    <Fact>
    Public Sub OptionsFinishStoresTheChoices()
        RunUi(Sub()
                  StartMain()
                  oXML.Write("Settings", "RememberHistory", "0")
                  Dim oOptions As New FrmOptions
                  oOptions.Show()
                  Assert.False(oOptions.chkRememberHistory.Checked)
                  oOptions.chkRememberHistory.Checked = True
                  oOptions.bFinish.PerformClick()
                  Assert.True(CBool(oXML.Read("Settings", "RememberHistory", "0")))
              End Sub)
    End Sub

    <Fact>
    Public Sub ExitWithAnEngineRunningSavesTheListsAndCloses()
        RunUi(Sub()
                  StartMain()
                  File.Delete(Folder & "\launching.zaltazo")
                  oXML.Write("Settings", "ShowExitConfirmation", "0")
                  wndMain.mnuSectionInstanceLaunching.PerformClick()
                  wndMain.INSTANCE_LAUNCHING_Add("/tmp/zt_exit", "", "Disabled")
                  wndMain.INSTANCE_LAUNCHING_ENGINE_Start()

                  wndMain.mnuExit.PerformClick()

                  Assert.True(wndMain.IsDisposed)
                  Assert.Contains("/tmp/zt_exit", File.ReadAllText(Folder & "\launching.zaltazo"))
              End Sub)
    End Sub

End Class
