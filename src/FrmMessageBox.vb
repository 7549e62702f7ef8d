''' <summary>
''' Shows a configurable message dialog with either Yes/No or a single OK button, an optional
''' "always show" check box and a matching system sound. Message fills in the text, buttons and
''' check box and plays the sound, so it is called before the form is displayed. When the form
''' closes, the check box state is written through oXML under the section and setting names passed
''' to Message.
''' </summary>
Public Class FrmMessageBox

#Region "API Code"
    Private Const SND_PURGE As Integer = &H40
    Private Const SND_APPLICATION As Integer = &H80
    Private Const SND_ASYNC As Integer = 1
    Private Declare Function PlaySound Lib "winmm.dll" Alias "PlaySoundA" (ByVal lpszName As String, ByVal hModule As Integer, ByVal dwFlags As Integer) As Integer
#End Region

#Region "Declarations"
    Private strSection As String
    Private strSetting As String
#End Region

    Public Enum ButtonTypes
        YesNo
        [OK]
    End Enum

    Public Enum SoundType
        SystemAsterisk
        SystemHand
        SystemExclamation
        SystemQuestion
    End Enum

    ''' <summary>
    ''' Maps each enum value to the system sound alias of the same name, then plays it
    ''' asynchronously.
    ''' </summary>
    Private Sub Sound(ByVal eSound As SoundType)
        Dim strSound As String = ""
        If eSound = SoundType.SystemAsterisk Then strSound = "SystemAsterisk"
        If eSound = SoundType.SystemExclamation Then strSound = "SystemExclamation"
        If eSound = SoundType.SystemHand Then strSound = "SystemHand"
        If eSound = SoundType.SystemQuestion Then strSound = "SystemQuestion"
        Application.DoEvents()
        ' SND_ASYNC plays the sound without blocking the dialog.
        PlaySound(strSound, 0, SND_APPLICATION Or SND_PURGE Or SND_ASYNC)
    End Sub

    Public Sub Message(Optional ByVal strSectionName As String = "", Optional ByVal strSettingName As String = "", Optional ByVal strMessage As String = "", Optional ByVal strTitle As String = "", Optional ByVal strSettingTitle As String = "Always show this message...", Optional ByVal bShowSetting As Boolean = True, Optional ByVal bCheckSetting As Boolean = True, Optional ByVal eButtons As ButtonTypes = ButtonTypes.YesNo)
        strSection = strSectionName
        strSetting = strSettingName
        lblMessage.Text = strMessage
        Me.Text = strTitle
        chkSetting.Text = strSettingTitle
        ' Only ever hides the check box, so a reused form never shows it again.
        If Not bShowSetting Then chkSetting.Visible = False
        chkSetting.Checked = bCheckSetting
        ' OK mode reuses bNo as the only button, so both Enter and Esc close with OK.
        If eButtons = ButtonTypes.OK Then
            bYes.Visible = False
            bNo.Text = "&OK"
            bNo.DialogResult = DialogResult.OK
            Me.AcceptButton = bNo
            Me.CancelButton = bNo
            Sound(SoundType.SystemExclamation)
        Else
            ' In Yes/No mode, Enter answers Yes and Esc answers No.
            Me.AcceptButton = bYes
            Me.CancelButton = bNo
            Sound(SoundType.SystemQuestion)
        End If
    End Sub

    Private Sub FrmMessageBox_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Both names default to empty, so nothing is saved unless both are given.
        If strSection <> "" AndAlso strSetting <> "" Then
            ' VB converts True to -1 and False to 0, so the stored text is "-1" or "0".
            oXML.Write(strSection, strSetting, CType(chkSetting.Checked, Int16).ToString)
        End If
    End Sub
End Class
