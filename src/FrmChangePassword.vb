''' <summary>
''' Lets the user replace the current password, held in wndMain.strPassword, after checking the old
''' password and the two new entries. The Load handler restores the two option checkboxes from oXML
''' and enables the hint button when a hint exists. bSet_Click checks the inputs in a fixed order
''' and stops at the first failure. On success it updates the in-memory password and hint. It then
''' either stores an encrypted copy through oXML or blanks the stored values, depending on chkSave,
''' and records both checkbox states.
''' </summary>
Public Class FrmChangePassword

    Private Sub FrmChangePassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The hint button works only when a hint is already held in memory; an empty hint leaves
        ' it disabled.
        If wndMain.strPasswordHint = "" Then bHint.Enabled = False Else bHint.Enabled = True

        ' Enter runs the change and Esc closes the form without touching any setting.
        Me.AcceptButton = bFinish
        Me.CancelButton = bClose

        ' Missing settings default to "0", meaning unchecked; if this assignment changes Checked,
        ' the CheckedChanged handler below applies the matching masking.
        chkShowPasswords.Checked = oXML.Read("PasswordWindows", "ShowPasswords", "0")
        chkSave.Checked = oXML.Read("PasswordWindows", "SavePasswordWithinUse", "0")

    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each password and hint box selects its whole text on focus, so typing replaces any earlier
    ''' entry.
    ''' </summary>
    Private Sub txtOldPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOldPassword.GotFocus
        txtOldPassword.SelectAll()
    End Sub

    Private Sub txtPassword1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword1.GotFocus
        txtPassword1.SelectAll()
    End Sub

    Private Sub txtPassword2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword2.GotFocus
        txtPassword2.SelectAll()
    End Sub

    Private Sub txtHint_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHint.GotFocus
        txtHint.SelectAll()
    End Sub

    Private Sub bSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFinish.Click

        'check to make sure no values are empty
        Dim strMessage As String
        ' Only the first failing rule in this ElseIf chain is reported; each branch focuses the
        ' relevant box and exits before any value or setting is changed.
        If txtOldPassword.Text = "" Then

            strMessage = "You have not entered a password into the first field." + vbNewLine + vbNewLine
            strMessage += "This function will not continue." + vbNewLine
            wndMain.wndMessage(strMessage, "Change Password Error")
            txtOldPassword.Focus()
            Exit Sub

        ElseIf txtPassword1.Text = "" Then

            strMessage = "You have not entered a password into the second field." + vbNewLine + vbNewLine
            strMessage += "This function will not continue." + vbNewLine
            wndMain.wndMessage(strMessage, "Change Password Error")
            txtPassword1.Focus()
            Exit Sub

        ElseIf txtPassword2.Text = "" Then

            strMessage = "You have not entered a password into the third field." + vbNewLine + vbNewLine
            strMessage += "This function will not continue." + vbNewLine
            wndMain.wndMessage(strMessage, "Change Password Error")
            txtPassword2.Focus()
            Exit Sub

        ElseIf txtOldPassword.Text <> wndMain.strPassword Then

            ' The old password must equal the value held in memory for this session, not the
            ' stored setting.
            strMessage = "The old password you have entered is invalid." + vbNewLine + vbNewLine
            strMessage += "This function will not continue." + vbNewLine
            wndMain.wndMessage(strMessage, "Change Password Error")
            txtOldPassword.Focus()
            Exit Sub

        ElseIf Len(txtPassword1.Text) < 4 Or Len(txtPassword2.Text) < 4 Then

            ' Both new entries are length-checked before they are compared: "abc" (3) is rejected,
            ' "abcd" (4) passes.
            strMessage = "The password you use must be longer than 4 characters." + vbNewLine + vbNewLine
            strMessage += "This function will not continue." + vbNewLine
            wndMain.wndMessage(strMessage, "Change Password Error")
            txtPassword1.Focus()
            Exit Sub

        ElseIf txtPassword1.Text <> txtPassword2.Text Then

            strMessage = "The passwords you have entered do not match." + vbNewLine + vbNewLine
            strMessage += "This function will not continue." + vbNewLine
            wndMain.wndMessage(strMessage, "Change Password Error")
            txtPassword1.Focus()
            Exit Sub

        End If

        'if everthing is ok, then write the new password into current session variables
        wndMain.strPassword = txtPassword1.Text
        ' The session values change whether or not the password is saved, so the new password
        ' applies until the program closes.
        wndMain.strPasswordHint = txtHint.Text

        If chkSave.Checked = True Then

            'sets the new password
            Dim oEncryption As New clsEncryption
            ' Only the encrypted form of the new password is written to the settings; the hint is
            ' stored as typed.
            oEncryption.Data = txtPassword1.Text
            Dim strProcessed As String
            strProcessed = oEncryption.Encrypt(True)

            'write settings to XML
            oXML.Write("Settings", "Password", strProcessed)
            oXML.Write("Settings", "PasswordHint", txtHint.Text)

        Else
            ' Without saving, the stored password and hint are blanked so no earlier value remains
            ' in the settings.
            oXML.Write("Settings", "Password", "")
            oXML.Write("Settings", "PasswordHint", "")
        End If

        ' CInt of True is -1 in VB, so a checked box is stored as "-1" and an unchecked one as
        ' "0".
        oXML.Write("PasswordWindows", "ShowPasswords", CInt(chkShowPasswords.Checked).ToString)
        oXML.Write("PasswordWindows", "SavePasswordWithinUse", CInt(chkSave.Checked).ToString)

        'closes form
        Me.Close()

    End Sub

    Private Sub bHint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bHint.Click

        Dim strMessage As String
        strMessage = "Your password hint is:" + vbNewLine + vbNewLine
        ' Shows the in-memory hint, which is the one from the current session.
        strMessage += wndMain.strPasswordHint + vbNewLine
        wndMain.wndMessage(strMessage, "Your Password Hint")

    End Sub

    Private Sub chkShowPasswords_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowPasswords.CheckedChanged

        ' Only the three password boxes switch masking; the hint box is never masked.
        If chkShowPasswords.Checked = True Then
            txtOldPassword.UseSystemPasswordChar = False
            txtPassword1.UseSystemPasswordChar = False
            txtPassword2.UseSystemPasswordChar = False
        Else
            txtOldPassword.UseSystemPasswordChar = True
            txtPassword1.UseSystemPasswordChar = True
            txtPassword2.UseSystemPasswordChar = True
        End If

    End Sub

End Class
