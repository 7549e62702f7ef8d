''' <summary>
''' Tests password creation, storage and checking through the program's own forms. CreatePassword
''' fills the create dialog and presses Finish. Restart clears the in-memory password and hint, then
''' rereads the settings. Each UI test first calls StartMain, which resets the main window.
''' </summary>
Public Class PasswordTests

    ''' <summary>
    ''' Both entry boxes get the same text, so they always match; bSave sets whether the password is
    ''' stored.
    ''' </summary>
    Private Shared Sub CreatePassword(ByVal strPassword As String, ByVal strHint As String, ByVal bSave As Boolean)
        Dim oCreate As New FrmCreatePassword
        oCreate.Show()
        oCreate.txtPassword1.Text = strPassword
        oCreate.txtPassword2.Text = strPassword
        oCreate.txtHint.Text = strHint
        oCreate.chkSave.Checked = bSave
        oCreate.bFinish.PerformClick()
    End Sub

    ''' <summary>What a restart keeps: modMain.Settings is the start-up reading.</summary>
    Private Shared Sub Restart()
        ' These are cleared first, so anything the assertions see afterwards can only have come
        ' from the settings reread.
        wndMain.strPassword = ""
        wndMain.strPasswordHint = ""
        modMain.Settings()
    End Sub

    <Fact>
    Public Sub ASavedPasswordAndHintComeBackAfterARestart()
        RunUi(Sub()
                  StartMain()
                  ' Lengths 4 to 14 stay inside the 15-character source text: length 4 gives
                  ' "secr" with hint "hint 4", and length 14 gives "secretpassword".
                  For intLength As Integer = 4 To 14
                      Dim strPassword As String = "secretpasswords".Substring(0, intLength)
                      CreatePassword(strPassword, "hint " & intLength, True)
                      Restart()
                      Assert.Equal(strPassword, wndMain.strPassword)
                      Assert.Equal("hint " & intLength, wndMain.strPasswordHint)
                  Next

                  ' This is created right after a saved password, so the empty result shows that
                  ' an unsaved password also leaves no earlier password behind.
                  CreatePassword("notsaved", "no hint", False)
                  Restart()
                  Assert.Equal("", wndMain.strPassword)
              End Sub)
    End Sub

    ''' <summary>
    ''' A file is encrypted and decrypted in place, also without the key; a file that can't be
    ''' decrypted is left as it is.
    ''' </summary>
    <Fact>
    Public Sub AnEncryptedFileComesBackAndAFileThatCantBeDecryptedIsKept()
        Dim oEncryption As New clsEncryption
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "zt_crypt.txt")
        Try
            File.WriteAllText(strFile, "Some Text, 123" & vbCrLf)
            Assert.True(oEncryption.File(strFile, clsEncryption.oFileStatus.EncryptFile))
            Assert.DoesNotContain("Some Text", File.ReadAllText(strFile))
            Assert.True(oEncryption.File(strFile, clsEncryption.oFileStatus.DecryptFile))
            Assert.Equal("Some Text, 123", File.ReadAllText(strFile).TrimEnd())

            Assert.True(oEncryption.File(strFile, clsEncryption.oFileStatus.EncryptFile, False))
            Assert.NotEqual("", File.ReadAllText(strFile).Trim())
            Assert.DoesNotContain("Some Text", File.ReadAllText(strFile))

            File.WriteAllText(strFile, "plain")
            ' Decrypting text that was never encrypted returns False.
            Assert.False(oEncryption.File(strFile, clsEncryption.oFileStatus.DecryptFile))
            Assert.Equal("plain", File.ReadAllText(strFile))
        Finally
            ' This runs even when an assertion fails, so the temp file is removed either way.
            File.Delete(strFile)
        End Try
    End Sub

    <Fact>
    Public Sub EnterPasswordAcceptsOnlyTheRestoredPassword()
        RunUi(Sub()
                  StartMain()
                  CreatePassword("letmein", "", True)
                  Restart()

                  For Each strTyped As String In {"letmein", "wrongone"}
                      Dim strEntered As String = strTyped
                      ' wndCheckProtection blocks until its dialog is answered, so this timer,
                      ' ticking inside that dialog's message loop every 100 ms, finds the dialog
                      ' and fills it in.
                      Dim oWatch As New Windows.Forms.Timer With {.Interval = 100}
                      AddHandler oWatch.Tick, Sub()
                                                  Dim oEnter As FrmEnterPassword = Application.OpenForms.OfType(Of FrmEnterPassword).FirstOrDefault(Function(f) f.Visible)
                                                  If oEnter Is Nothing Then Exit Sub
                                                  ' The timer is stopped before acting, so a later
                                                  ' tick cannot type into the same dialog a second
                                                  ' time.
                                                  oWatch.Stop()
                                                  oEnter.txtPassword.Text = strEntered
                                                  ' A refused password shows an error box; then the dialog is closed.
                                                  AnswerNextDialog(DialogResult.OK)
                                                  oEnter.bFinish.PerformClick()
                                                  ' The dialog is still visible only when the password
                                                  ' was refused, and Close then ends it.
                                                  If oEnter.Visible Then oEnter.bClose.PerformClick()
                                              End Sub
                      oWatch.Start()
                      Dim eResult As DialogResult = wndMain.wndCheckProtection(True)
                      ' This also stops the timer when no dialog ever appeared.
                      oWatch.Stop()
                      ' Yes means the typed password was accepted, and No means it was refused.
                      Assert.Equal(If(strTyped = "letmein", DialogResult.Yes, DialogResult.No), eResult)
                  Next
              End Sub)
    End Sub

End Class
