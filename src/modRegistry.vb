Module modRegistry
    ''' <summary>
    ''' Add an Application to the windows startup
    ''' </summary>
    ''' <param name="strApplicationTitle">Title of the application to add</param>
    ''' <param name="strFilename">Filename of the application to add</param>
    Public Sub reg_AddStartup(ByVal strApplicationTitle As String, ByVal strFilename As String)
        Dim oKey As Microsoft.Win32.RegistryKey
        ' CreateSubKey opens the Run key for writing and creates it if missing. Values stored here
        ' run at each logon of the current user.
        oKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")

        With oKey
            .OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            .SetValue(strApplicationTitle, strFilename)
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Delete an Application from the windows startup
    ''' </summary>
    ''' <param name="strApplicationTitle">Title of the application to add</param>
    Public Sub reg_DeleteStartup(ByVal strApplicationTitle As String)
        Dim oKey As Microsoft.Win32.RegistryKey
        oKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)

        With oKey
            ' False means a missing value is not an error.
            .DeleteValue(strApplicationTitle, False)
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Checks to see if an application with the specified name
    ''' exists in current users startups in the registry
    ''' </summary>
    ''' <param name="strApplicationTitle">Application Title to check for</param>
    ''' <returns>Truse if the application exists, false otherwise</returns>
    Public Function reg_Exists(ByVal strApplicationTitle As String) As Boolean
        Dim oKey As Microsoft.Win32.RegistryKey
        Dim strValue As String
        ' Because CreateSubKey is used, even a lookup creates the Run key if it is absent.
        oKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")

        With oKey
            .OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            strValue = .GetValue(strApplicationTitle)
            .Close()
        End With

        ' GetValue returns Nothing for a missing value, and Nothing equals "" in VB. Both a
        ' missing and an empty value give False.
        If strValue = "" Then
            Return False
        Else
            Return True
        End If
    End Function
End Module
