Public Class StandInTests

    ''' <summary>
    ''' Message plays its sound through winmm.dll's stand-in before the box is shown; closing
    ''' the box stores its check under the section and key it was given.
    ''' </summary>
    <Fact>
    Public Sub AMessageBoxShowsAndStoresItsCheck()
        RunUi(Sub()
                  StartMain()
                  Dim oBox As New FrmMessageBox
                  oBox.Message("Settings", "ShowTestMessage", "A message.", "A Title", "Always show this message...", True, False, FrmMessageBox.ButtonTypes.YesNo)
                  oBox.Show()
                  oBox.chkSetting.Checked = True
                  oBox.Close()
                  Assert.Equal("-1", oXML.Read("Settings", "ShowTestMessage", ""))
              End Sub)
    End Sub

    <Fact>
    Public Sub AboutWindowsRuns()
        windows_About(0, "")
    End Sub

End Class
