' Gates actions behind a password prompt, returning Yes when the caller may go ahead and No when
' the prompt is refused. The prompt is shown only when the form is marked protected or a caller
' forces it, and it is skipped whenever strPassword is empty. bWndOpen records that a prompt is
' already on screen.
Imports System.Runtime.InteropServices

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Visual styles are enabled before InitializeComponent so that the controls it creates use
        ' themed rendering.
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.DoEvents()
        Me.InitializeComponent()

    End Sub

#Region "Dim's"
    Dim bClosing As Boolean = False
    Dim bWasMaximized As Boolean = False

    Friend bINSTANCE_CONTROLLING_ENGINE_Running As Boolean = False
    Dim bINSTANCE_LAUNCHING_ENGINE_Running As Boolean = False
    Friend bINSTANCE_MEMORY_ENGINE_Running As Boolean = False

    Dim oIC_Copied As New System.Collections.ArrayList()
    Public oINSTANCE_CONTROLLING_List As New System.Collections.ArrayList()
    Dim oIL_Copied As New System.Collections.ArrayList()

    ''' <summary>
    ''' When True, wndCheckProtection asks for the password before returning; when False it returns
    ''' Yes without prompting.
    ''' </summary>
    Friend bIsProtected As Boolean = False
    Dim bWndOpen As Boolean = False

#End Region

#Region "Instance Memory"
    Dim oIM_Copied As New System.Collections.ArrayList()
    Public oINSTANCE_MEMORY_List As New System.Collections.ArrayList()
#End Region

#Region "Check Protection"
    ''' <summary>
    ''' With bOverride True the prompt appears even on an unprotected form and even while another
    ''' prompt is open, and its disable checkbox is hidden. Any dialog result other than Yes, such
    ''' as Cancel, comes back as No.
    ''' </summary>
    Public Function wndCheckProtection(Optional ByVal bOverride As Boolean = False) As System.Windows.Forms.DialogResult
        If bOverride = True Then
            If Not strPassword = "" Then
                Dim oEP As New FrmEnterPassword()
                oEP.chkDisable.Visible = False
                bWndOpen = True
                Dim ret As DialogResult = oEP.ShowDialog
                oEP = Nothing
                bWndOpen = False
                If ret = Windows.Forms.DialogResult.Yes Then Return Windows.Forms.DialogResult.Yes Else Return Windows.Forms.DialogResult.No
            Else
                bWndOpen = False
                Return Windows.Forms.DialogResult.Yes
            End If
        End If


        If bIsProtected = True Then
            ' If a prompt is already open, a nested check returns Yes at once instead of stacking
            ' a second dialog.
            If bWndOpen = False Then
                If Not strPassword = "" Then


                    Dim oEP As New FrmEnterPassword()
                    bWndOpen = True
                    Dim ret As DialogResult = oEP.ShowDialog
                    oEP = Nothing
                    bWndOpen = False
                    If ret = Windows.Forms.DialogResult.Yes Then Return Windows.Forms.DialogResult.Yes Else Return Windows.Forms.DialogResult.No
                Else
                    bWndOpen = False
                    Return Windows.Forms.DialogResult.Yes
                End If
            Else
                bWndOpen = False
                Return Windows.Forms.DialogResult.Yes
            End If
        Else
            bWndOpen = False
            Return Windows.Forms.DialogResult.Yes
        End If

    End Function
#End Region

End Class
