''' <summary>
''' Drives the main window's menu items and checks both what they change in the window and what they
''' store in the settings. Toggles are clicked twice and compared with the state they started from,
''' so the tests hold whatever was stored before. Changes to the environment, such as PATH and
''' MONO_ENV_OPTIONS, are undone in Finally blocks, and processes started by a click are waited for
''' by polling a file or /proc.
''' </summary>
Public Class MainMenuTests

    <Fact>
    Public Sub ShowStatusBarHidesAndShowsTheBarAndStoresIt()
        RunUi(Sub()
                  StartMain()
                  ' Works from whatever state the stored settings gave: if the bar was shown, one
                  ' click hides it and stores 0, and the second click shows it again and stores 1.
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
                  ' The memory section is shown first so the Status items act on the memory list.
                  wndMain.mnuSectionInstanceMemory.PerformClick()
                  wndMain.INSTANCE_MEMORY_Add("zt_status", "", "10", "Enabled")
                  Dim lvi As ListViewItem = wndMain.lstvMemory.Items(0)
                  lvi.Selected = True
                  ' The timer tick sets which menu items are enabled, so the Status items are
                  ' clicked only after it.
                  wndMain.tmrTimer_Tick(Nothing, EventArgs.Empty)

                  wndMain.mnuStatusDisabled.PerformClick()
                  ' Column 3 is the status of a memory row, and the row's group must change along
                  ' with it.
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
                  ' Stored as 0 first, so the box starts cleared and checking it is a real change.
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
                  ' With the file deleted, finding the path in it proves that this exit wrote it.
                  File.Delete(Folder & "\launching.zaltazo")
                  ' The confirmation is off so no dialog waits for an answer during Exit.
                  oXML.Write("Settings", "ShowExitConfirmation", "0")
                  wndMain.mnuSectionInstanceLaunching.PerformClick()
                  wndMain.INSTANCE_LAUNCHING_Add("/tmp/zt_exit", "", "Disabled")
                  ' The engine is running when Exit is clicked, which is the case under test.
                  wndMain.INSTANCE_LAUNCHING_ENGINE_Start()

                  wndMain.mnuExit.PerformClick()

                  Assert.True(wndMain.IsDisposed)
                  Assert.Contains("/tmp/zt_exit", File.ReadAllText(Folder & "\launching.zaltazo"))
              End Sub)
    End Sub

    ''' <summary>
    ''' A section link clicked, and so focused, is switched off once its section shows; the focus
    ''' moving on from it afterwards leaves the window up.
    ''' </summary>
    <Fact>
    Public Sub SectionLinksClickedInARowLeaveTheWindowUp()
        RunUi(Sub()
                  StartMain()
                  ' The window is activated so the links can take the focus.
                  wndMain.Activate()
                  Dim oLinks() As LinkLabel = {wndMain.llInstanceLaunching, wndMain.llInstanceMemory, wndMain.llHistory, wndMain.llInstanceControlling}
                  Dim oSections() As ToolStripMenuItem = {wndMain.mnuSectionInstanceLaunching, wndMain.mnuSectionInstanceMemory, wndMain.mnuSectionHistory, wndMain.mnuSectionInstanceControlling}
                  For i As Integer = 0 To 3
                      oLinks(i).Focus()
                      Assert.True(oLinks(i).Focused)
                      oSections(i).PerformClick()
                  Next
                  ' Lets pending focus and section changes run before the window is checked.
                  Application.DoEvents()
                  Assert.True(wndMain.Visible)
              End Sub)
    End Sub

    ''' <summary>Report Bug, Forums and Homepage hand their address on to xdg-open.</summary>
    <Fact>
    Public Sub HelpLinksHandTheirAddressOn()
        RunUi(Sub()
                  StartMain()
                  ' A script named xdg-open is put first on PATH; it appends each argument it gets
                  ' to the opened file, so the addresses can be read back without a browser.
                  Dim strBin As String = Path.Combine(Path.GetTempPath(), "zt_bin")
                  Dim strOpened As String = Path.Combine(strBin, "opened")
                  Dim strPath As String = Environment.GetEnvironmentVariable("PATH")
                  Directory.CreateDirectory(strBin)
                  ' Deleted so lines from an earlier run are not counted.
                  File.Delete(strOpened)
                  File.WriteAllText(Path.Combine(strBin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> " & strOpened & vbLf)
                  ' The script must be executable to be found and run through PATH.
                  Process.Start("chmod", "+x " & Path.Combine(strBin, "xdg-open")).WaitForExit()
                  Environment.SetEnvironmentVariable("PATH", strBin & ":" & strPath)
                  Try
                      For Each oItem As ToolStripMenuItem In {wndMain.mnuReportBug, wndMain.mnuForum, wndMain.mnuHomepage}
                          oItem.PerformClick()
                      Next
                      ' The launches finish in their own time, so the test waits until all three
                      ' lines are written.
                      Assert.True(WaitFor(Function() File.Exists(strOpened) AndAlso File.ReadAllLines(strOpened).Length = 3))
                  Finally
                      ' PATH is restored even if the wait fails.
                      Environment.SetEnvironmentVariable("PATH", strPath)
                  End Try
                  Dim strAddresses() As String = {"mailto:bugs@software.example?SUBJECT=ZALTAZO Bug Report", "http://www.software.example/forum/", "http://www.software.example/"}
                  ' Both sides are sorted, since the launches may append in any order.
                  Assert.Equal(strAddresses.OrderBy(Function(s) s), File.ReadAllLines(strOpened).OrderBy(Function(s) s))
              End Sub)
    End Sub

    ''' <summary>
    ''' After Yes, New Instance starts this program's own file again with /new_instance. Mono's
    ''' debugger agent holds the new copy at its start, so it is seen and ended before it runs.
    ''' </summary>
    <Fact>
    Public Sub NewInstanceStartsTheProgramsOwnFileAgain()
        RunUi(Sub()
                  StartMain()
                  ' Set only around the click, so only the program started by it sees the option.
                  Environment.SetEnvironmentVariable("MONO_ENV_OPTIONS", "--debugger-agent=transport=dt_socket,address=127.0.0.1:0,server=y,suspend=y")
                  Try
                      ' Yes is queued before the click because New Instance asks first.
                      AnswerNextDialog(DialogResult.Yes)
                      wndMain.mnuNewInstance.PerformClick()
                  Finally
                      Environment.SetEnvironmentVariable("MONO_ENV_OPTIONS", Nothing)
                  End Try

                  ' Both are filled inside the polling function and hold the match once it returns
                  ' True.
                  Dim strCommand As String = ""
                  Dim intStarted As Integer
                  Assert.True(WaitFor(Function()
                                          For Each strProcess As String In Directory.GetDirectories("/proc")
                                              Try
                                                  ' cmdline holds the arguments separated by NUL
                                                  ' characters; turning those into spaces gives one
                                                  ' command line.
                                                  strCommand = File.ReadAllText(strProcess & "/cmdline").Replace(vbNullChar, " ").Trim()
                                              Catch ex As IOException
                                                  Continue For
                                              End Try
                                              ' Only /proc entries named by a number are
                                              ' processes, and that number is the id to end.
                                              If strCommand.EndsWith(" /new_instance") AndAlso Integer.TryParse(Path.GetFileName(strProcess), intStarted) Then Return True
                                          Next
                                          Return False
                                      End Function))
                  ' Ended before the last check, so a failing check leaves no copy behind.
                  Process.GetProcessById(intStarted).Kill()
                  Assert.EndsWith(" " & Application.ExecutablePath & " /new_instance", strCommand)
              End Sub)
    End Sub

    ''' <summary>
    ''' With tray support the close box hides the window and the tray's Open brings it back;
    ''' without it, the close box ends the program.
    ''' </summary>
    <Fact>
    Public Sub TheCloseBoxHidesToTheTrayOrEndsTheProgram()
        RunUi(Sub()
                  StartMain()
                  ' With tray support on, Close must leave the window neither disposed nor
                  ' visible.
                  oXML.Write("Settings", "UseSystemTraySupport", "1")
                  wndMain.Close()
                  Assert.False(wndMain.IsDisposed Or wndMain.Visible)
                  wndMain.mnuOpenWnd.PerformClick()
                  Assert.True(wndMain.Visible)
                  ' Open from the tray also restores a normal window state.
                  Assert.Equal(FormWindowState.Normal, wndMain.WindowState)

                  oXML.Write("Settings", "UseSystemTraySupport", "0")
                  Try
                      wndMain.Close()
                      Assert.True(wndMain.IsDisposed)
                  Finally
                      ' Tray support is turned back on even if the close fails.
                      oXML.Write("Settings", "UseSystemTraySupport", "1")
                  End Try
              End Sub)
    End Sub

End Class
