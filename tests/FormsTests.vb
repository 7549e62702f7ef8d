Public Class FormsTests

    ''' <summary>
    ''' Every form reads its resources while it is built, so a missing or wrong resource throws
    ''' here. The separator line keeps the size its Resize handler gives it.
    ''' </summary>
    <Fact>
    Public Sub TheMainWindowAndEachDialogAreBuiltAndShown()
        RunUi(Sub()
                  StartMain()
                  Dim oForms() As Form = {New FrmSplash, New FrmAddControlling, New FrmAddLaunching, New FrmAddMemory, New FrmChangePassword,
                                          New FrmCreatePassword, New FrmEnterPassword, New FrmOptions, New FrmMessageBox, New FrmAbout,
                                          New FrmFindProgram}
                  ' Check for Updates downloads once shown, so it is only built.
                  Dim oUpdates As New FrmUpdates
                  For Each oForm As Form In oForms
                      oForm.Show()
                      Application.DoEvents()
                      oForm.Close()
                  Next

                  Dim oLine As New ctlWidthLine
                  oLine.Width = 300
                  Assert.Equal(16, oLine.Height)
                  Assert.True(oLine.lDarkLine.Visible And oLine.lLightLine.Visible)
                  Assert.Equal(300, oLine.lDarkLine.Width)
                  Assert.True(oLine.lDarkLine.Top < oLine.lLightLine.Top)
              End Sub)
    End Sub

    ''' <summary>The links of the empty-list texts fall on the words they act on.</summary>
    <Fact>
    Public Sub TheEmptyListLinksFallOnTheirWords()
        RunUi(Sub()
                  StartMain()
                  For Each oLabel As LinkLabel In {wndMain.llNoControllingPrograms, wndMain.llNoLaunchingPrograms, wndMain.llNoMemoryPrograms}
                      Assert.Equal("add", oLabel.Text.Substring(oLabel.Links(0).Start, oLabel.Links(0).Length))
                      Assert.Equal("here", oLabel.Text.Substring(oLabel.Links(1).Start, oLabel.Links(1).Length))
                      Assert.Equal("install", oLabel.Links(1).LinkData)
                  Next
                  Dim oHistory As LinkLabel.Link = wndMain.llNoHistory.Links(0)
                  Assert.Equal("here", wndMain.llNoHistory.Text.Substring(oHistory.Start, oHistory.Length))
              End Sub)
    End Sub

End Class
