''' <summary>
''' Checks that the lists survive a restart: rows are added, saved with wndSaveLists, cleared, and
''' read back with modMain.Open, and each must return with every column and its group. It also
''' checks that a list file that cannot be written is reported, and that saving an empty list
''' removes its file. Rows are compared as sorted text, so the order in which they come back does
''' not matter.
''' </summary>
Public Class ListStoreTests

    Private Shared Function Rows(ByVal oList As ListView) As String()
        ' Each row becomes its columns joined by | with @ and its group name added, as zt_five||64
        ' MB|Enabled|Never@Enabled.
        Return oList.Items.Cast(Of ListViewItem).Select(Function(lvi) String.Join("|", lvi.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)) & "@" & If(lvi.Group Is Nothing, "", lvi.Group.Name)).OrderBy(Function(s) s).ToArray()
    End Function

    ''' <summary>
    ''' The lists are saved on exit by wndSaveLists and loaded at start by modMain.Open, each row
    ''' with all its columns and in the group its status names.
    ''' </summary>
    <Fact>
    Public Sub TheListsComeBackAfterARestart()
        RunUi(Sub()
                  StartMain()
                  ' History is remembered here so that its list is saved and compared too.
                  oXML.Write("Settings", "RememberHistory", "1")
                  wndMain.INSTANCE_CONTROLLING_Add("zt_one", "", "2", "Enabled")
                  wndMain.INSTANCE_CONTROLLING_Add("zt_two", "bin", "0", "Disabled")
                  wndMain.INSTANCE_LAUNCHING_Add("/tmp/zt_three", "-a 1", "Disabled", "Minimized")
                  wndMain.INSTANCE_LAUNCHING_Add("/tmp/zt_four", "", "Enabled")
                  wndMain.INSTANCE_MEMORY_Add("zt_five", "", "64", "Enabled")
                  wndMain.INSTANCE_MEMORY_Add("zt_six", "", "0.5", "Disabled")
                  ' An emptied column checks that a blank value survives the save and load.
                  wndMain.lstvControlling.Items(0).SubItems(4).Text = ""
                  Dim oBefore = {Rows(wndMain.lstvControlling), Rows(wndMain.lstvLaunching), Rows(wndMain.lstvMemory), Rows(wndMain.lstvHistory)}

                  wndMain.wndSaveLists()
                  wndMain.lstvControlling.Items.Clear()
                  wndMain.lstvLaunching.Items.Clear()
                  wndMain.lstvMemory.Items.Clear()
                  wndMain.lstvHistory.Items.Clear()
                  modMain.Open()

                  Assert.Equal(oBefore, {Rows(wndMain.lstvControlling), Rows(wndMain.lstvLaunching), Rows(wndMain.lstvMemory), Rows(wndMain.lstvHistory)})
                  ' The limit of 0.5 is shown as 0.5 MB, so a fraction is kept as given.
                  Assert.Contains("zt_six||0.5 MB|Disabled|Never@Disabled", oBefore(2))
                  Assert.Contains("zt_five||64 MB|Enabled|Never@Enabled", oBefore(2))

                  ' History is only loaded while it is remembered.
                  oXML.Write("Settings", "RememberHistory", "0")
                  wndMain.lstvHistory.Items.Clear()
                  modMain.Open()
                  Assert.Empty(wndMain.lstvHistory.Items)
              End Sub)
    End Sub

    <Fact>
    Public Sub AListThatCantBeSavedIsReported()
        RunUi(Sub()
                  StartMain()
                  ' A directory in place of the controlling list's file makes its save fail.
                  Dim strBlocked As String = Path.Combine(Folder, "controlling.zaltazo")
                  Directory.CreateDirectory(strBlocked)
                  Try
                      wndMain.INSTANCE_CONTROLLING_Add("zt_eight", "", "1", "Enabled")
                      ' Cleared so the check sees only what this save reported.
                      strAnswered = ""
                      AnswerNextDialog(DialogResult.OK)
                      wndMain.wndSaveLists()
                      Assert.Equal("Save Lists Error", strAnswered)
                  Finally
                      Directory.Delete(strBlocked)
                  End Try
              End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyListDeletesItsFile()
        RunUi(Sub()
                  StartMain()
                  wndMain.INSTANCE_MEMORY_Add("zt_seven", "", "10", "Enabled")
                  wndMain.wndSaveLists()
                  Assert.True(File.Exists(Folder & "\memory.zaltazo"))

                  wndMain.lstvMemory.Items.Clear()
                  wndMain.wndSaveLists()
                  ' Once the list is emptied, the next save deletes the file rather than writing
                  ' an empty one.
                  Assert.False(File.Exists(Folder & "\memory.zaltazo"))
              End Sub)
    End Sub

End Class
