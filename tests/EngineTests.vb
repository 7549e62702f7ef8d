''' <summary>
''' Runs the controlling, launching and memory engines against real child processes and checks which
''' processes are closed, started or left running. It also checks the history messages and the row
''' columns those engines update, and the Lock, Install Programs and process-count behaviour.
''' History joins the message column of every history row, so a single Contains can look for a
''' message among them. Each test ends the children it started in Finally.
''' </summary>
Public Class EngineTests

    Private Shared Function History() As String
        Return String.Join(vbLf, wndMain.lstvHistory.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
    End Function

    ''' <summary>
    ''' With one copy allowed, the newest copy beyond it is closed, and the start-up prompt asks
    ''' first when copies already run over the limit; Stop ends the watching.
    ''' </summary>
    <Fact>
    Public Sub ControllingClosesTheNewestCopiesBeyondTheAllowedCount()
        RunUi(Sub()
                  StartMain()
                  Dim strPath As String = ChildProgram("zt_ctl")
                  Try
                      wndMain.mnuSectionInstanceControlling.PerformClick()
                      wndMain.INSTANCE_CONTROLLING_Add("zt_ctl", "", "1", "Enabled")
                      Dim oOldest As Process = StartChild(strPath)
                      ' Starting the copies more than a second apart gives them distinct start
                      ' times, so oNewer is clearly the newest.
                      Threading.Thread.Sleep(1100)
                      Dim oNewer As Process = StartChild(strPath)
                      ' The timer tick is run by hand, as it is before each menu action in these
                      ' tests, because the Lock test shows that ticks bring the menu states and
                      ' tray text up to date.
                      wndMain.tmrTimer_Tick(Nothing, EventArgs.Empty)

                      ' Two copies run with one allowed, so Start asks first. Yes lets the start
                      ' go ahead.
                      AnswerNextDialog(DialogResult.Yes)
                      wndMain.mnuStart.PerformClick()
                      Assert.True(wndMain.bINSTANCE_CONTROLLING_ENGINE_Running)
                      Assert.Contains("Controlling:  On.", wndMain.niSystemTray.Text)

                      Assert.True(WaitFor(Function() oNewer.HasExited))
                      Assert.False(oOldest.HasExited)
                      ' Column 4 of the row changes from "Never" once a copy has been closed.
                      Assert.True(WaitFor(Function() wndMain.lstvControlling.Items(0).SubItems(4).Text <> "Never"))
                      Assert.True(WaitFor(Function() History().Contains("zt_ctl was successfully blocked from loading a new instance.")))

                      wndMain.tmrTimer_Tick(Nothing, EventArgs.Empty)
                      wndMain.mnuStop.PerformClick()
                      Assert.False(wndMain.bINSTANCE_CONTROLLING_ENGINE_Running)
                      ' A copy started after Stop is given the full wait, since the condition
                      ' never turns true, and must still be running.
                      Dim oAfterStop As Process = StartChild(strPath)
                      WaitFor(Function() False, 3)
                      Assert.False(oAfterStop.HasExited)
                  Finally
                      EndChildren("zt_ctl")
                  End Try
              End Sub)
    End Sub

    <Fact>
    Public Sub TheStartUpPromptCanCancelTheStart()
        RunUi(Sub()
                  StartMain()
                  Dim strPath As String = ChildProgram("zt_prompt")
                  Try
                      ' A limit of 0 with one copy already running is over the limit, so the
                      ' prompt appears. Answering No leaves the engine stopped.
                      wndMain.INSTANCE_CONTROLLING_Add("zt_prompt", "", "0", "Enabled")
                      StartChild(strPath)
                      AnswerNextDialog(DialogResult.No)
                      wndMain.INSTANCE_CONTROLLING_ENGINE_Start()
                      Assert.False(wndMain.bINSTANCE_CONTROLLING_ENGINE_Running)
                  Finally
                      EndChildren("zt_prompt")
                  End Try
              End Sub)
    End Sub

    ''' <summary>
    ''' An Enabled row whose program isn't running is started from its path with its arguments;
    ''' a Disabled row is left alone and a missing file is recorded.
    ''' </summary>
    <Fact>
    Public Sub LaunchingStartsEnabledProgramsOnceTheyClose()
        RunUi(Sub()
                  StartMain()
                  Dim strOn As String = ChildProgram("zt_launch_on")
                  Dim strOff As String = ChildProgram("zt_launch_off")
                  Try
                      wndMain.mnuSectionInstanceLaunching.PerformClick()
                      ' The second value, "61", is the argument the program is started with.
                      wndMain.INSTANCE_LAUNCHING_Add(strOn, "61", "Enabled")
                      wndMain.INSTANCE_LAUNCHING_Add(strOff, "61", "Disabled")
                      wndMain.INSTANCE_LAUNCHING_Add("/tmp/zt_launch_missing", "", "Enabled")
                      wndMain.tmrTimer_Tick(Nothing, EventArgs.Empty)
                      wndMain.mnuStart.PerformClick()

                      Assert.True(WaitFor(Function() Running("zt_launch_on").Length = 1))
                      Assert.Contains(strOn & " was successfully re-launched.", History())
                      Assert.Contains("/tmp/zt_launch_missing could not be re-launched.", History())
                      Assert.Empty(Running("zt_launch_off"))

                      ' Closed again, it is started again, with its arguments.
                      Running("zt_launch_on")(0).Kill()
                      ' The copy is captured inside the condition, so its Id can be used after the
                      ' wait.
                      Dim oAgain() As Process = {}
                      Assert.True(WaitFor(Function()
                                              oAgain = Running("zt_launch_on")
                                              ' The killed copy may still be listed, so only a
                                              ' copy that hasn't exited counts.
                                              Return oAgain.Length = 1 AndAlso Not oAgain(0).HasExited
                                          End Function))
                      ' On Linux, /proc/<id>/cmdline holds the started process's arguments, so
                      ' finding "61" there shows the arguments were passed again.
                      Assert.Contains("61", File.ReadAllText("/proc/" & oAgain(0).Id & "/cmdline"))
                      Assert.Empty(Running("zt_launch_off"))
                  Finally
                      ' The engine is stopped before the children are ended; otherwise it would
                      ' start zt_launch_on again.
                      wndMain.INSTANCE_LAUNCHING_ENGINE_Stop(False, False)
                      EndChildren("zt_launch_on", "zt_launch_off")
                  End Try
              End Sub)
    End Sub

    ''' <summary>A copy past the row's limit in MB is closed; a smaller copy is left running.</summary>
    <Fact>
    Public Sub MemoryClosesACopyPastItsLimit()
        RunUi(Sub()
                  StartMain()
                  Dim strPath As String = ChildProgram("zt_memhog", "/usr/bin/perl")
                  Try
                      wndMain.mnuSectionInstanceMemory.PerformClick()
                      ' The row's limit is 40 MB.
                      wndMain.INSTANCE_MEMORY_Add("zt_memhog", "", "40", "Enabled")
                      Dim oSmall As Process = StartChild(strPath, "-e ""sleep 60""")
                      wndMain.tmrTimer_Tick(Nothing, EventArgs.Empty)
                      wndMain.mnuStart.PerformClick()
                      Assert.True(wndMain.bINSTANCE_MEMORY_ENGINE_Running)

                      ' The string holds 80 × 1024 × 1024 = 83,886,080 bytes, about 80 MB, which
                      ' is twice the limit.
                      Dim oLarge As Process = StartChild(strPath, "-e ""my $x = 'a' x (80 * 1024 * 1024); sleep 60""")
                      Assert.True(WaitFor(Function() oLarge.HasExited))
                      Assert.False(oSmall.HasExited)
                      Assert.True(WaitFor(Function() History().Contains("zt_memhog was successfully closed after it exceeded it's assigned memory usage.")))
                  Finally
                      wndMain.INSTANCE_MEMORY_ENGINE_Stop(False, False)
                      EndChildren("zt_memhog")
                  End Try
              End Sub)
    End Sub

    ''' <summary>A copy using more than 2 GB is measured as such, so the start-up prompt sees it.</summary>
    <Fact>
    Public Sub MemoryUseCountsAWorkingSetPast2GB()
        RunUi(Sub()
                  StartMain()
                  Dim strPath As String = ChildProgram("zt_bighog", "/usr/bin/perl")
                  Try
                      ' The string holds 2200 × 1024 × 1024 = 2,306,867,200 bytes, above
                      ' Integer.MaxValue (2,147,483,647).
                      StartChild(strPath, "-e ""my $x = 'a' x (2200 * 1024 * 1024); sleep 60""")
                      ' Process_MemoryUse must return more than Integer.MaxValue here, so the
                      ' value is not held in a 32-bit Integer.
                      Assert.True(WaitFor(Function() wndMain.Process_MemoryUse("zt_bighog") > Integer.MaxValue, 30))
                  Finally
                      EndChildren("zt_bighog")
                  End Try
              End Sub)
    End Sub

    ''' <summary>While an engine runs with Lock checked, the list can't be edited.</summary>
    <Fact>
    Public Sub LockDisablesEditingWhileTheEngineRuns()
        RunUi(Sub()
                  StartMain()
                  Try
                      wndMain.mnuSectionInstanceLaunching.PerformClick()
                      wndMain.mnuLock.Checked = True
                      wndMain.INSTANCE_LAUNCHING_Add("/tmp/zt_locked", "", "Disabled")
                      wndMain.lstvLaunching.Items(0).Selected = True
                      wndMain.tmrTimer_Tick(Nothing, EventArgs.Empty)
                      ' Before the engine starts, the status items can still be used on the
                      ' selected row.
                      Assert.True(wndMain.mnuStatusEnabled.Enabled)
                      wndMain.INSTANCE_LAUNCHING_ENGINE_Start()
                      wndMain.tmrTimer_Tick(Nothing, EventArgs.Empty)
                      Assert.False(wndMain.mnuAdd.Enabled)
                      Assert.False(wndMain.mnuInstallPrograms.Enabled)
                      ' Add, Install Programs and both status items are disabled while the locked
                      ' engine runs.
                      Assert.False(wndMain.mnuStatusEnabled.Enabled Or wndMain.mnuStatusDisabled.Enabled)

                      wndMain.INSTANCE_LAUNCHING_ENGINE_Stop()
                      wndMain.tmrTimer_Tick(Nothing, EventArgs.Empty)
                      Assert.True(wndMain.mnuAdd.Enabled)
                      Assert.Contains("Launching:  Off.", wndMain.niSystemTray.Text)
                  Finally
                      ' Lock is cleared again, so the tests that follow don't start with it
                      ' checked.
                      wndMain.mnuLock.Checked = False
                  End Try
              End Sub)
    End Sub

    <Fact>
    Public Sub InstallProgramsListsTheRunningProgramsButNotThisProgram()
        RunUi(Sub()
                  StartMain()
                  Try
                      StartChild(ChildProgram("zt_installed"))
                      ' This child is named like the application title and must not be added to
                      ' the list.
                      StartChild(ChildProgram("ZALTAZO"))
                      wndMain.mnuSectionInstanceControlling.PerformClick()
                      ' Install Programs adds rows to the controlling list from the programs that
                      ' are running.
                      wndMain.mnuInstallPrograms.PerformClick()

                      Dim strNames = wndMain.lstvControlling.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
                      Assert.Contains("zt_installed", strNames)
                      Assert.DoesNotContain("ZALTAZO", strNames)
                  Finally
                      EndChildren("zt_installed", "ZALTAZO")
                  End Try
              End Sub)
    End Sub

    ''' <summary>
    ''' A process that ends while the processes are counted is left out and the others are still
    ''' counted: the DoEvents after the first match ends a process that comes later in the list.
    ''' </summary>
    <Fact>
    Public Sub AProcessThatEndsDuringTheCountIsLeftOut()
        RunUi(Sub()
                  StartMain()
                  Try
                      StartChild(ChildProgram("zt_counted"))
                      Dim oEnding As Process = StartChild(ChildProgram("zt_ending"))
                      ' When called on the UI thread, BeginInvoke only queues the kill. It runs
                      ' when the count pumps messages.
                      wndMain.BeginInvoke(CType(Sub()
                                                    oEnding.Kill()
                                                    oEnding.WaitForExit()
                                                End Sub, MethodInvoker))
                      Assert.Equal(1, wndMain.Process_NumberOpen("zt_counted"))
                      ' The kill really happened during the count, so the count ran while a
                      ' process was ending.
                      Assert.True(oEnding.HasExited)
                  Finally
                      EndChildren("zt_counted", "zt_ending")
                  End Try
              End Sub)
    End Sub

End Class
