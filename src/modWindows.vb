' Wraps a few Windows API calls and keeps a form's bounds in the "Position" section of the oXML
' settings store. windows_SavePosition writes the keys that windows_GetPosition reads, so a save
' must come before a restore can use stored values; until then, reads fall back to bounds built
' from intDefault. The other helpers return the foreground window's title, report internet and
' audio-output state, show the shell About box, and open web or mail links, falling back to
' xdg-open.
Option Explicit On
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.SystemInformation
Imports Microsoft.Win32

Module modWindows

    Declare Function ExitWindowsEx Lib "user32" (ByVal uFlags As Long, ByVal dwReserved As Long) As Long
    ''' <summary>
    ''' These flags for ExitWindowsEx combine with Or, e.g. EWX_SHUTDOWN Or EWX_FORCE gives 5.
    ''' </summary>
    Public Const EWX_LOGOFF = 0
    Public Const EWX_SHUTDOWN = 1
    Public Const EWX_FORCE = 4
    Public Const EWX_REBOOT = 2

    Private Declare Function ShellExecute Lib "Shell32.dll" Alias "ShellExecuteA" _
        (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, _
        ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    Private Declare Function ShellAbout Lib "Shell32.dll" Alias _
         "ShellAboutA" (ByVal hWnd As Integer, ByVal szApp As String, _
         ByVal szOtherStuff As String, ByVal hIcon As Integer) As Integer

    Declare Sub LockWorkStation Lib "user32.dll" ()
    Private Declare Function waveOutGetNumDevs Lib "winmm.dll" () As Integer
    Declare Function GetForegroundWindow Lib "user32" () As Integer
    Private Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As Integer, ByVal lpString As StringBuilder, ByVal cch As Integer) As Integer
    Private Declare Function InternetGetConnectedState Lib "wininet" (ByRef lpdwFlags As Integer, ByVal dwReserved As Integer) As Boolean

    Public Sub windows_SavePosition(ByRef FormName As Form, ByVal intDefault As Integer)
        ' A minimized form writes nothing, so the last stored bounds survive rather than being
        ' replaced by minimized coordinates.
        If FormName.WindowState <> FormWindowState.Minimized Then
            ' While maximized, an inset rectangle is stored instead of the real bounds: with
            ' intDefault 20, Top 0 and a 1040-pixel working area, height becomes 1040 - 0 - 20 =
            ' 1020.
            If FormName.WindowState = FormWindowState.Maximized Then
                oXML.Write("Position", "Window_Top", CStr(intDefault))
                oXML.Write("Position", "Window_left", CStr(intDefault))
                oXML.Write("Position", "Window_Height", CStr(Screen.PrimaryScreen.WorkingArea.Height - FormName.Top - intDefault))
                oXML.Write("Position", "Window_Width", CStr(Screen.PrimaryScreen.WorkingArea.Width - FormName.Left - intDefault))
                oXML.Write("Position", "Window_Maximized", "1")
            Else
                oXML.Write("Position", "Window_Top", CStr(FormName.Top))
                oXML.Write("Position", "Window_left", CStr(FormName.Left))
                oXML.Write("Position", "Window_Height", CStr(FormName.Height))
                oXML.Write("Position", "Window_Width", CStr(FormName.Width))
                oXML.Write("Position", "Window_Maximized", "0")
            End If
        End If
    End Sub

    Public Sub windows_GetPosition(ByRef FormName As Form, ByVal intDefault As Integer)
        ' The stored flag is "1" or "0", which CBool turns into True or False; with no key it
        ' defaults to "0".
        If CBool(oXML.Read("Position", "Window_Maximized", "0")) Then
            ' Top and Left are set before the size because the height and width formulas read them
            ' back.
            FormName.Top = intDefault
            FormName.Left = intDefault
            FormName.Height = Screen.PrimaryScreen.WorkingArea.Height - FormName.Top - intDefault
            FormName.Width = Screen.PrimaryScreen.WorkingArea.Width - FormName.Left - intDefault
            ' WindowState is set last, so restoring the window down returns it to the inset
            ' rectangle just applied.
            FormName.WindowState = FormWindowState.Maximized
        Else
            FormName.Top = CInt(oXML.Read("Position", "Window_Top", CStr(intDefault)))
            FormName.Left = CInt(oXML.Read("Position", "Window_left", CStr(intDefault)))
            ' Each default fills the working area less the margin, so the form opens inset from
            ' the edges even when no position was saved.
            FormName.Height = CInt(oXML.Read("Position", "Window_Height", CStr(Screen.PrimaryScreen.WorkingArea.Height - FormName.Top - intDefault)))
            FormName.Width = CInt(oXML.Read("Position", "Window_Width", CStr(Screen.PrimaryScreen.WorkingArea.Width - FormName.Left - intDefault)))
        End If
    End Sub

    Public Function windows_GetWindowTitle() As String
        Dim hwnd As Integer
        ' The 256-character buffer caps the title, so longer titles come back truncated; when
        ' there is no title, an empty string is returned.
        Dim strTitle As New StringBuilder(256)
        hwnd = GetForegroundWindow()
        GetWindowText(hwnd, strTitle, 256)
        Return strTitle.ToString
    End Function

    Public Function windows_isNetConnected() As Boolean
        Dim Result As Boolean
        Dim Flags As Integer
        ' Flags receives the connection-type bits, but only the Boolean result is used.
        Result = InternetGetConnectedState(Flags, 0)
        If Result = True Then
            windows_isNetConnected = True
        Else
            windows_isNetConnected = False
        End If
    End Function

    Public Function windows_isSoundPresent() As Boolean
        Dim intOutPut As Long
        intOutPut = waveOutGetNumDevs()
        ' Zero devices means no audio output is present.
        If intOutPut > 0 Then
            windows_isSoundPresent = True
        Else
            windows_isSoundPresent = False
        End If
    End Function

    Public Sub windows_About(ByVal Form_hwnd As Integer, ByVal strInfo As String)
        ShellAbout(Form_hwnd, "Windows", strInfo, 1)
    End Sub

    Public Sub windows_OpenWebsite(ByRef strURLAddress As String)
        Try
            Process.Start(strURLAddress)
        Catch ex As System.ComponentModel.Win32Exception
            ' Where the address itself can't be started, as under Mono, xdg-open hands it on.
            Process.Start("xdg-open", """" & strURLAddress & """")
        End Try
    End Sub

    Public Sub windows_OpenEmail(ByRef strEmailAddress As String, ByRef strEmailSubject As String)
        ' Builds a URI of the form mailto:<address>?SUBJECT=<subject> and opens it the same way as
        ' a web address.
        windows_OpenWebsite("mailto:" & strEmailAddress & "?SUBJECT=" & strEmailSubject)
    End Sub

End Module
