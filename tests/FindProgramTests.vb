''' <summary>
''' Checks the Find Program dialog against a child process that the test starts: choosing its row
''' and pressing OK must give back its name and path, Cancel must leave both empty, and a cancelled
''' Find from the Add Launching dialog must keep the typed path. Each dialog's rows are chosen from
''' its Shown handler, because ShowDialog blocks until the dialog closes.
''' </summary>
Public Class FindProgramTests

    <Fact>
    Public Sub ChoosingARunningProgramGivesItsNameAndPath()
        RunUi(Sub()
                  StartMain()
                  Dim strPath As String = ChildProgram("zt_findme")
                  StartChild(strPath)
                  Try
                      Dim oFind As New FrmFindProgram
                      oFind.oView = FrmFindProgram.View.All
                      AddHandler oFind.Shown, Sub()
                                                  ' First throws if the child is not in the list,
                                                  ' which fails the test.
                                                  Dim lvi As ListViewItem = oFind.lstvPrograms.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "zt_findme")
                                                  lvi.Selected = True
                                                  oFind.bOK.PerformClick()
                                              End Sub
                      Assert.Equal(DialogResult.OK, oFind.ShowDialog())
                      Assert.Equal("zt_findme", oFind.ProcessName)
                      Assert.Equal(strPath, oFind.Path)

                      Dim oCancelled As New FrmFindProgram
                      AddHandler oCancelled.Shown, Sub()
                                                       oCancelled.lstvPrograms.Items(0).Selected = True
                                                       oCancelled.bCancel.PerformClick()
                                                   End Sub
                      oCancelled.ShowDialog()
                      Assert.Equal("", oCancelled.ProcessName)
                      Assert.Equal("", oCancelled.Path)

                      ' Cancelled from the Launching dialog, Find leaves the typed path alone.
                      Dim oLaunching As New FrmAddLaunching
                      oLaunching.Show()
                      oLaunching.txtName.Text = "/tmp/zt_typed"
                      ' Queued before the click, because the Find dialog opens inside it.
                      AnswerNextDialog(DialogResult.Cancel)
                      oLaunching.bFindProgram.PerformClick()
                      Assert.Equal("/tmp/zt_typed", oLaunching.txtName.Text)
                      oLaunching.Close()
                  Finally
                      ' Ends the child even when an assertion fails.
                      EndChildren("zt_findme")
                  End Try
              End Sub)
    End Sub

End Class
