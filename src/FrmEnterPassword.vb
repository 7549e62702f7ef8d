Option Strict On

Public Class FrmEnterPassword

    Private Sub FrmEnterPassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Enable or disable hint button
        'based on the value of wndMain.strPasswordHint
        If wndMain.strPasswordHint = "" Then
            ' With no hint stored, the button stays disabled so an empty hint is never shown.
            bHint.Enabled = False
        Else
            bHint.Enabled = True
        End If

        'Set accept button to bFinish and cancel button to bClose
        Me.AcceptButton = bFinish
        ' Enter runs the Finish checks and Esc closes with No.
        Me.CancelButton = bClose

    End Sub

    'Close form on bClose click
    Private Sub bClose_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles bClose.Click
        Me.Close()
    End Sub

    Private Sub txtPassword_GotFocus(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles txtPassword.GotFocus
        ' Selecting all lets a retry after a refused entry overwrite the old text.
        txtPassword.SelectAll()
    End Sub

    Private Sub bHint_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles bHint.Click
        'Display message showing wndMain.strPasswordHint on bHint click
        Dim message As String

        message = "Your password hint is:" & vbCrLf & vbCrLf
        message = message & wndMain.strPasswordHint & vbCrLf
        wndMain.wndMessage(message, "Your Password Hint")
    End Sub

    'Perform checks and set wndMain.bIsProtected to False if password is correct
    Private Sub bFinish_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles bFinish.Click
        Dim strOutput As String

        'Check if field is blank
        If txtPassword.Text = "" Then
            strOutput = "You have not entered a password into the first field." & _
                vbCrLf & vbCrLf
            strOutput = strOutput & "This function will not continue." & vbCrLf
            wndMain.wndMessage(strOutput, "Create Password Error")
            txtPassword.Focus()

            'if password is entered, check if it's valid
        ElseIf txtPassword.Text <> wndMain.strPassword Then
            strOutput = "The password you have entered is incorrect." & _
                vbCrLf & vbCrLf
            strOutput = strOutput & "This function will not continue." & vbCrLf
            wndMain.wndMessage(strOutput, "Create Password Error")
            txtPassword.Focus()

            'if password is entered that matches the stored password,
            'set wndMain.bIsProtected to False when requested
        Else
            If chkDisable.Checked = True Then
                ' Protection is switched off only after a correct password and only when the box
                ' is ticked. Otherwise it stays on for later runs.
                wndMain.bIsProtected = False
            End If

            Me.Close()
            ' Only this path ends with Yes. Closing with bClose or Esc returns No, so the caller
            ' must check for Yes before running the protected function.
            Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        End If

    End Sub

End Class
