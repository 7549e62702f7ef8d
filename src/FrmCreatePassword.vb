''' <summary>
''' Form for choosing a password: it checks two typed entries, then hands the password and hint to
''' wndMain. If chkSave is ticked, it also stores an encrypted copy and the hint through oXML. Both
''' checkbox states are saved on finish and read back on load, so the form reopens with the user's
''' last choices. After saving, it runs wndMain's timer handler once and closes.
''' </summary>
Public Class FrmCreatePassword

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        Me.Close()
    End Sub

    Private Sub txtPassword1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword1.GotFocus

        ' Selecting all text on focus lets the focus calls after an error put the whole entry up
        ' for retyping.
        txtPassword1.SelectAll()

    End Sub

    Private Sub txtPassword2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword2.GotFocus

        txtPassword2.SelectAll()

    End Sub

    Private Sub txtHint_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHint.GotFocus

        txtHint.SelectAll()

    End Sub

    Private Sub bSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFinish.Click

        Dim s As String

        ' Checks run in order and only the first failure is reported, so an empty first field
        ' hides any other error.
        If txtPassword1.Text = "" Then

            s = "You have not entered a password into the first field." & vbNewLine & vbNewLine
            s = s & "This function will not continue." & vbNewLine
            wndMain.wndMessage(s, "Create Password Error")
            txtPassword1.Focus()
        ElseIf txtPassword2.Text = "" Then

            s = "You have not entered a password into the second field." & vbNewLine & vbNewLine
            s = s & "This function will not continue." & vbNewLine
            wndMain.wndMessage(s, "Create Password Error")
            txtPassword2.Focus()

        ElseIf Len(txtPassword1.Text) < 4 Or Len(txtPassword2.Text) < 4 Then

            ' Reached only with both fields non-empty; a 4-character entry such as "abcd" passes,
            ' while 3 characters are refused.
            s = "The password you use must be longer than 4 characters." & vbNewLine & vbNewLine
            s = s & "This function will not continue." & vbNewLine
            wndMain.wndMessage(s, "Create Password Error")
            txtPassword1.Focus()
        ElseIf txtPassword1.Text <> txtPassword2.Text Then

            s = "The passwords you have entered do not match." & vbNewLine & vbNewLine
            s = s & "This function will not continue." & vbNewLine
            wndMain.wndMessage(s, "Create Password Error")
            txtPassword1.Focus()
        Else
            ' The in-memory password is set whether or not it is persisted.
            wndMain.strPassword = txtPassword1.Text
            wndMain.strPasswordHint = txtHint.Text
            'Save password, etc.

            If chkSave.Checked = True Then
                ' The saved password is the encrypted text produced by clsEncryption, while the
                ' hint is written as typed.
                Dim oEN As New clsEncryption

                oEN.Data = txtPassword1.Text

                Dim strEncryptedPassword As String
                strEncryptedPassword = oEN.Encrypt(True)
                oXML.Write("Settings", "Password", strEncryptedPassword)
                oXML.Write("Settings", "PasswordHint", txtHint.Text)

            Else
                ' Writing empty strings clears any previously saved password and hint.
                oXML.Write("Settings", "Password", "")
                oXML.Write("Settings", "PasswordHint", "")
            End If

            ' CInt of a Boolean gives -1 for True and 0 for False, so these settings hold "-1" or
            ' "0".
            oXML.Write("PasswordWindows", "ShowPasswords", CInt(chkShowPasswords.Checked).ToString)
            oXML.Write("PasswordWindows", "SavePasswordWithinUse", CInt(chkSave.Checked).ToString)
            ' Invoked directly with a Nothing sender so wndMain reacts at once rather than on its
            ' next tick.
            wndMain.tmrTimer_Tick(Nothing, New System.EventArgs)
            Me.Close()
        End If

    End Sub

    Private Sub chkShowPasswords_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowPasswords.CheckedChanged

        ' Turning masking off shows both password fields as plain text.
        If chkShowPasswords.Checked = True Then
            txtPassword1.UseSystemPasswordChar = False
            txtPassword2.UseSystemPasswordChar = False
        Else
            txtPassword1.UseSystemPasswordChar = True
            txtPassword2.UseSystemPasswordChar = True
        End If

    End Sub

    Private Sub FrmCreatePassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Enter triggers bFinish and Escape triggers bClose.
        Me.AcceptButton = bFinish
        Me.CancelButton = bClose

        ' A missing setting defaults to "0", which is unchecked. Changing the box here raises
        ' CheckedChanged, which applies the matching masking.
        chkShowPasswords.Checked = oXML.Read("PasswordWindows", "ShowPasswords", "0")
        chkSave.Checked = oXML.Read("PasswordWindows", "SavePasswordWithinUse", "0")

    End Sub

End Class
