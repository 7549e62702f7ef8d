''' <summary>
''' Drives the add and edit forms for the controlling and memory lists and checks what the running
''' engines then watch. Watched reads the controlling engine's list in order, so the newest watcher
''' is its last entry. Each engine test stops its engine in Finally, so a failed assertion doesn't
''' leave the engine running.
''' </summary>
Public Class AddDialogTests

    ''' <summary>
    ''' Each entry's ProcessName is the name a watcher looks for.
    ''' </summary>
    Private Shared Function Watched() As String()
        Return wndMain.oINSTANCE_CONTROLLING_List.Cast(Of clsProcessesAllowed).Select(Function(o) o.ProcessName).ToArray()
    End Function

    ''' <summary>
    ''' While the engine runs, a new Enabled row gets its watcher at once, named like the rows
    ''' that INSTANCE_CONTROLLING_ENGINE_CreateList watches.
    ''' </summary>
    <Fact>
    Public Sub AControllingRowAddedWhileTheEngineRunsIsWatchedUnderItsName()
        RunUi(Sub()
                  StartMain()
                  Try
                      ' A row exists before the engine starts, so rows added later are checked
                      ' against a watcher list that already has an entry.
                      wndMain.INSTANCE_CONTROLLING_Add("zt_watched", "", "1", "Enabled")
                      wndMain.INSTANCE_CONTROLLING_ENGINE_Start(FrmMain.ENGINE_HowToStart.Normal, False)
                      Assert.True(wndMain.bINSTANCE_CONTROLLING_ENGINE_Running)

                      ' One name has a dot and one doesn't. Either way, the newest watcher must
                      ' carry exactly the typed text.
                      For Each strName As String In {"zt_plain", "zt_dotted.bin"}
                          Dim oAdd As New FrmAddControlling
                          oAdd.txtName.Text = strName
                          oAdd.rbEnabled.Checked = True
                          ' wndAdd returns True when the row was accepted.
                          Assert.True(oAdd.wndAdd())
                          Assert.Equal(strName, Watched().Last())
                      Next
                  Finally
                      wndMain.INSTANCE_CONTROLLING_ENGINE_Stop(False, False)
                  End Try
              End Sub)
    End Sub

    <Fact>
    Public Sub ARowEditedToDisabledLeavesTheRunningEngine()
        RunUi(Sub()
                  StartMain()
                  Try
                      wndMain.INSTANCE_CONTROLLING_Add("zt_kept", "", "1", "Enabled")
                      wndMain.INSTANCE_CONTROLLING_Add("zt_dropped", "", "1", "Enabled")
                      wndMain.INSTANCE_CONTROLLING_ENGINE_Start(FrmMain.ENGINE_HowToStart.Normal, False)

                      Dim oEdit As New FrmAddControlling
                      ' Setting intSelectedIndex to an existing row's index makes wndAdd replace
                      ' that row instead of appending one.
                      oEdit.intSelectedIndex = wndMain.lstvControlling.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "zt_dropped").Index
                      oEdit.txtName.Text = "zt_dropped"
                      oEdit.rbDisabled.Checked = True
                      oEdit.wndAdd()

                      ' Only the row that is still Enabled is left in the watcher list.
                      Assert.Equal({"zt_kept"}, Watched())
                  Finally
                      wndMain.INSTANCE_CONTROLLING_ENGINE_Stop(False, False)
                  End Try
              End Sub)
    End Sub

    ''' <summary>An edited memory row keeps its " MB", so the engine reads its limit back.</summary>
    <Fact>
    Public Sub AnEditedMemoryRowKeepsItsUnitAndTheEngineStartsOnIt()
        RunUi(Sub()
                  StartMain()
                  Try
                      wndMain.INSTANCE_MEMORY_Add("zt_sized", "", "10", "Enabled")

                      Dim oEdit As New FrmAddMemory
                      ' Index 0 is the zt_sized row added just above.
                      oEdit.intSelectedIndex = 0
                      oEdit.txtName.Text = "zt_sized"
                      oEdit.txtMemory.Value = 250
                      oEdit.rbEnabled.Checked = True
                      oEdit.wndAdd()
                      ' Column 2 shows the limit with its unit.
                      Assert.Equal("250 MB", wndMain.lstvMemory.Items(0).SubItems(2).Text)

                      wndMain.INSTANCE_MEMORY_ENGINE_Start(FrmMain.ENGINE_HowToStart.Normal, False)
                      Assert.True(wndMain.bINSTANCE_MEMORY_ENGINE_Running)
                      ' The engine has parsed the edited "250 MB" back into a limit of 250.
                      Assert.Equal(250, CType(wndMain.oINSTANCE_MEMORY_List(0), clsProcessesMemory).MaxMemoryUsage)
                  Finally
                      wndMain.INSTANCE_MEMORY_ENGINE_Stop(False, False)
                  End Try
              End Sub)
    End Sub

    ''' <summary>
    ''' A listed program typed again with its extension is refused with a message, and the name
    ''' stays in the box.
    ''' </summary>
    <Fact>
    Public Sub AListedProgramTypedWithItsExtensionIsRefused()
        RunUi(Sub()
                  StartMain()
                  wndMain.INSTANCE_CONTROLLING_Add("zt_twice", "bin", "1", "Enabled")
                  ' Both rows store the name and the extension "bin" separately, so typing
                  ' "zt_twice.bin" names a program that is already listed.
                  wndMain.INSTANCE_MEMORY_Add("zt_twice", "bin", "10", "Enabled")
                  For Each oAdd As Form In {New FrmAddControlling, New FrmAddMemory}
                      oAdd.Show()
                      ' The forms are held as Form, so their controls are looked up by name,
                      ' searching child containers too.
                      Dim txtName As Control = oAdd.Controls.Find("txtName", True)(0)
                      txtName.Text = "zt_twice.bin"
                      ' The refusal message is answered with OK before the click shows it.
                      AnswerNextDialog(DialogResult.OK)
                      CType(oAdd.Controls.Find("bAdd", True)(0), Button).PerformClick()
                      Assert.Equal("zt_twice.bin", txtName.Text)
                      oAdd.Close()
                  Next
                  ' Each list still has only its one row, so neither form added a duplicate.
                  Assert.Equal(1, wndMain.lstvControlling.Items.Count)
                  Assert.Equal(1, wndMain.lstvMemory.Items.Count)
              End Sub)
    End Sub

End Class
