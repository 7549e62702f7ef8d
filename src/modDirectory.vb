Module modDirectory

    ''' <summary>
    ''' Get all sub folders under a folder including
    ''' itself. Full path name is included.
    ''' </summary>
    ''' <param name="strDirectory">Folder name to create the folder list from</param>
    ''' <returns>List of full path names</returns>
    Public Function Directory_getSubFolders(ByVal strDirectory As String) As String()
        ' Built before the Try, so a path the constructor rejects throws to the caller instead of
        ' returning an empty list.
        Dim oFolderInfo As New System.IO.DirectoryInfo( _
                    strDirectory)

        Dim aFolders() As String
        ' ReDim to -1 gives a zero-length array, so callers can use Length or For Each without
        ' checking for Nothing.
        ReDim aFolders(-1)

        Dim aEmpty() As String
        ReDim aEmpty(-1)

        Try
            'Does the folder exist?
            If Directory_Exists(strDirectory) = False Then
                Directory_getSubFolders = aEmpty
                Exit Function
            Else
                Dim strPath As String
                strPath = strDirectory
                'Always add last backslash, if there is none
                If Right(strPath, 1) <> "\" Then
                    strPath = strPath & "\"
                End If

                'Now add all folders found
                For Each objFolder As System.IO.DirectoryInfo In _
                          oFolderInfo.GetDirectories

                    ' Keeps the window responsive on large trees, but UI events can run while the
                    ' walk is still in progress.
                    System.Windows.Forms.Application.DoEvents()

                    ReDim Preserve aFolders(UBound(aFolders) + 1)
                    aFolders(UBound(aFolders)) = (strPath & objFolder.Name)
                Next

                'Now do the same for each subfolder
                Dim iFolder As Integer
                Dim aSubFolders() As String
                Dim strFolder As String
                ' The upper bound is taken once, so folders appended below are not walked again
                ' here. Direct children come first, then each child's descendants: for A holding B
                ' and C the order is B, C, then B's subfolders, then C's.
                For iFolder = 0 To aFolders.Length - 1
                    aSubFolders = Directory_getSubFolders(aFolders(iFolder))
                    For Each strFolder In aSubFolders
                        System.Windows.Forms.Application.DoEvents()

                        ReDim Preserve aFolders(UBound(aFolders) + 1)
                        aFolders(UBound(aFolders)) = strFolder
                    Next
                Next

                Directory_getSubFolders = aFolders
            End If

        Catch ex As Exception
            ' A failure in a nested call only empties that branch; the caller keeps what it
            ' already collected.
            Directory_getSubFolders = aEmpty
        End Try
    End Function

    ''' <summary>
    ''' Open a window to the directory
    ''' </summary>
    ''' <param name="strDirectory">Directory name to open</param>
    ''' <param name="Mode">AppWindowStyle to open the window as</param>
    Public Sub Directory_Open(ByRef strDirectory As String, ByRef Mode As AppWinStyle)
        ' A missing folder is silently ignored.
        If Directory_Exists(strDirectory) Then
            Shell("Explorer """ & strDirectory & """", Mode)
        End If
    End Sub

    ''' <summary>
    ''' Check to see if a directory exists
    ''' </summary>
    ''' <param name="strDirectory">Directory to check for existance of</param>
    ''' <returns>True or Flase</returns>
    ''' <remarks>True if the directory exists, false otherwise</remarks>
    Public Function Directory_Exists(ByRef strDirectory As String) As Boolean
        Return System.IO.Directory.Exists(strDirectory)
    End Function

    ''' <summary>
    ''' Create a directory if it doesn't exist!
    ''' </summary>
    ''' <param name="strDirectory">The directory to create</param>
    Public Sub Directory_Create(ByRef strDirectory As String)
        If Directory_Exists(strDirectory) = False Then
            System.IO.Directory.CreateDirectory(strDirectory)
        End If
    End Sub

    ''' <summary>
    ''' Delete specified directory
    ''' </summary>
    ''' <param name="strDirectory">Directory to delete</param>
    ''' <remarks>Deletes specified directory</remarks>
    Public Sub Directory_Delete(ByRef strDirectory As String)
        If Directory_Exists(strDirectory) Then
            ' This delete is not recursive, so a folder that still holds files or subfolders
            ' throws IOException.
            System.IO.Directory.Delete(strDirectory)
        End If
    End Sub

End Module
