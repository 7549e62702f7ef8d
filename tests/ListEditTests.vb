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

    Private Shared Function Rows(ByVal oList As ListView) As String()
        Return oList.Items.Cast(Of ListViewItem).Select(Function(lvi) String.Join("|", lvi.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>Runs a menu item as the program does: the timer first sets what is enabled.</summary>
    Private Shared Sub Click(ByVal oItem As ToolStripMenuItem)
        wndMain.tmrTimer_Tick(Nothing, EventArgs.Empty)
        oItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Delete removes the selected rows, Delete: Enabled and Delete: Disabled the rows of that
    ''' status, and File > New the whole list.
    ''' </summary>
    <Fact>
    Public Sub TheDeleteCommandsAndNewRemoveTheirRows()
        RunUi(Sub()
                  StartMain()
                  wndMain.mnuSectionInstanceControlling.PerformClick()
                  For Each strRow As String In {"zt_a Enabled", "zt_b Disabled", "zt_c Enabled", "zt_d Disabled", "zt_e Enabled"}
                      wndMain.INSTANCE_CONTROLLING_Add(strRow.Split(" "c)(0), "", "1", strRow.Split(" "c)(1))
                  Next
                  Dim Names = Function() wndMain.lstvControlling.Items.Cast(Of ListViewItem).Select(Function(lvi) lvi.Text).ToArray()

                  wndMain.lstvControlling.Items(0).Selected = True
                  Click(wndMain.mnuDelete)
                  Assert.Equal({"zt_b", "zt_c", "zt_d", "zt_e"}, Names())
                  Click(wndMain.mnuDeleteEnabled)
                  Assert.Equal({"zt_b", "zt_d"}, Names())
                  wndMain.INSTANCE_CONTROLLING_Add("zt_f", "", "1", "Enabled")
                  Click(wndMain.mnuDeleteDisabled)
                  Assert.Equal({"zt_f"}, Names())
                  Click(wndMain.mnuNew)
                  Assert.Empty(Names())
              End Sub)
    End Sub

    ''' <summary>
    ''' On the launching list, Delete: Duplicate keeps one row of a path and tells how many went;
    ''' Delete: Dead removes the rows whose file is gone.
    ''' </summary>
    <Fact>
    Public Sub DuplicateAndDeadRowsAreRemoved()
        RunUi(Sub()
                  StartMain()
                  wndMain.mnuSectionInstanceLaunching.PerformClick()
                  Dim strLive As String = ChildProgram("zt_live")
                  wndMain.INSTANCE_LAUNCHING_Add(strLive, "", "Enabled")
                  wndMain.INSTANCE_LAUNCHING_Add("/tmp/zt_gone", "", "Enabled")
                  For intCopy As Integer = 1 To 2
                      wndMain.lstvLaunching.Items.Add(CType(wndMain.lstvLaunching.Items(0).Clone(), ListViewItem))
                  Next

                  AnswerNextDialog(DialogResult.OK)
                  Click(wndMain.mnuDeleteDuplicate)
                  Assert.Contains("you had 2 duplicate items", strAnswered)
                  Assert.Equal(2, wndMain.lstvLaunching.Items.Count)

                  AnswerNextDialog(DialogResult.OK)
                  Click(wndMain.mnuDeleteDead)
                  Assert.Contains("you had 1 dead filenames", strAnswered)
                  Assert.Equal({"zt_live|Enabled|" & strLive & "||Normal"}, Rows(wndMain.lstvLaunching))
              End Sub)
    End Sub

    ''' <summary>
    ''' Select All selects every row; cut rows come back with Paste, and a second Paste leaves out
    ''' the names already listed; a copied row comes back with Paste once it is deleted.
    ''' </summary>
    <Fact>
    Public Sub CutCopyPasteAndSelectAllWithinAList()
        RunUi(Sub()
                  StartMain()
                  wndMain.mnuSectionInstanceMemory.PerformClick()
                  wndMain.INSTANCE_MEMORY_Add("zt_x", "", "10", "Enabled")
                  wndMain.INSTANCE_MEMORY_Add("zt_y", "", "20", "Disabled")
                  Dim oBefore() As String = Rows(wndMain.lstvMemory)

                  Click(wndMain.mnuSelectAll)
                  Assert.Equal(2, wndMain.lstvMemory.SelectedItems.Count)
                  Click(wndMain.mnuCut)
                  Assert.Empty(wndMain.lstvMemory.Items)
                  Click(wndMain.mnuPaste)
                  Click(wndMain.mnuPaste)
                  Assert.Equal(oBefore, Rows(wndMain.lstvMemory))

                  wndMain.lstvMemory.SelectedItems.Clear()
                  wndMain.lstvMemory.Items(1).Selected = True
                  Click(wndMain.mnuCopy)
                  Click(wndMain.mnuDelete)
                  Assert.Equal({oBefore(0)}, Rows(wndMain.lstvMemory))
                  Click(wndMain.mnuPaste)
                  Assert.Equal(oBefore, Rows(wndMain.lstvMemory))
              End Sub)
    End Sub

    ''' <summary>
    ''' Program files (.exe and .dll) dropped on a list become rows with the defaults from
    ''' Options; other and missing files are left out.
    ''' </summary>
    <Fact>
    Public Sub DroppedProgramFilesBecomeRowsWithTheDefaults()
        RunUi(Sub()
                  StartMain()
                  oXML.Write("Defaults", "InstancesAllowed", "3")
                  oXML.Write("Defaults", "MaximumMemoryUsage", "64")
                  Dim strFiles() As String = {"zt_drop1.exe", "zt_drop2.dll", "zt_drop3.txt", "zt_missing.exe"}.Select(Function(s) Path.Combine(Path.GetTempPath(), s)).ToArray()
                  For intFile As Integer = 0 To 2
                      File.WriteAllText(strFiles(intFile), "")
                  Next
                  Dim oDrop As New DragEventArgs(New DataObject(DataFormats.FileDrop, strFiles), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
                  For Each oList As ListView In {wndMain.lstvControlling, wndMain.lstvLaunching, wndMain.lstvMemory}
                      GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oList, {oDrop})
                  Next

                  Assert.Equal({"zt_drop1|exe|3|Enabled|Never", "zt_drop2|dll|3|Enabled|Never"}, Rows(wndMain.lstvControlling))
                  Assert.Equal({"zt_drop1.exe|Enabled|" & strFiles(0) & "||Normal", "zt_drop2.dll|Enabled|" & strFiles(1) & "||Normal"}, Rows(wndMain.lstvLaunching))
                  Assert.Equal({"zt_drop1|exe|64 MB|Enabled|Never", "zt_drop2|dll|64 MB|Enabled|Never"}, Rows(wndMain.lstvMemory))
              End Sub)
    End Sub

    ''' <summary>
    ''' The Add dialogs and the engines write the history; Delete removes the selected entries and
    ''' File > New clears it.
    ''' </summary>
    <Fact>
    Public Sub HistoryRecordsEventsAndCanBeCleared()
        RunUi(Sub()
                  StartMain()
                  Dim oAdd As New FrmAddControlling
                  oAdd.txtName.Text = "zt_history"
                  oAdd.rbEnabled.Checked = True
                  oAdd.wndAdd()
                  wndMain.INSTANCE_CONTROLLING_ENGINE_Start(FrmMain.ENGINE_HowToStart.Normal, False)
                  wndMain.INSTANCE_CONTROLLING_ENGINE_Stop()
                  Dim History = Function() wndMain.lstvHistory.Items.Cast(Of ListViewItem).Select(Function(lvi) lvi.SubItems(1).Text).ToArray()
                  Assert.Equal({"zt_history was added to the 'Instance Controlling' list.", "The 'Instance Controlling' engine started.", "The 'Instance Controlling' engine stopped."}, History())

                  wndMain.mnuSectionHistory.PerformClick()
                  wndMain.lstvHistory.Items(0).Selected = True
                  Click(wndMain.mnuDeleteHistory)
                  Assert.Equal(2, History().Length)
                  Click(wndMain.mnuNewHistory)
                  Assert.Empty(History())
              End Sub)
    End Sub

End Class
