Imports Microsoft
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

Module modFiles
    ''' <summary>
    ''' These values are passed unchanged as ShellExecute's nShowCmd, so they must stay the Windows
    ''' show-command numbers.
    ''' </summary>
    Public Enum file_LoadStyle
        wsHide = 0
        wsNormal = 1
        wsMinimized = 2
        wsMaximized = 3
        wsNormalNoFocus = 4
        wsMinimizedNoFocus = 6
    End Enum

    ''' <summary>
    ''' Shell operation codes and flag bits must match what SHFileOperation expects. Each flag is a
    ''' separate bit.
    ''' </summary>
    Public Const FO_DELETE As Short = 3
    Public Const FO_MOVE As Short = 1
    Public Const FO_COPY As Short = 2
    Public Const FOF_ALLOWUNDO As Short = 64
    Public Const FOF_NOCONFIRMATION As Short = 16
    Public Const FOF_SILENT As Short = 4

    Private Declare Function SHFileOperation Lib "Shell32.dll" Alias "SHFileOperationA" (ByRef lpFileOp As SHFILEOPSTRUCT) As Integer
    Private Declare Function ShellExecute Lib "Shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    Private Structure SHFILEOPSTRUCT
        Public hWnd As Integer
        Public wFunc As Integer
        Public pFrom As String
        Public pTo As String
        Public fFlags As Short
        Public fAnyOperationsAborted As Boolean
        Public hNameMappings As Integer
        Public lpszProgressTitle As String
    End Structure

    ''' <summary>
    ''' Check to see if a file is locked or not.
    ''' </summary>
    ''' <param name="filePath">Path to check and see if it can be accessed</param>
    ''' <returns>True if file is locked or can not be accessed, false otherwise</returns>
    ''' <remarks>True if file is locked or can not be accessed, false otherwise</remarks>
    Public Function File_isLocked(ByVal filePath As String) As Boolean
        Dim bReturn As Boolean = False
        Try
            ' Opening for write with FileShare.None fails if any other handle is open. A missing,
            ' read-only or access-denied file also throws, so those report True as well.
            Using stFileStream As System.IO.Stream = _
                System.IO.File.Open(filePath, _
                                    System.IO.FileMode.Open, _
                                    System.IO.FileAccess.Write, _
                                    System.IO.FileShare.None)
                'Close the stream when done
                stFileStream.Close()

                bReturn = False
            End Using
        Catch
            bReturn = True
        End Try

        Return bReturn
    End Function

    ''' <summary>
    ''' Get the size of a file in bytes
    ''' </summary>
    ''' <param name="strFilename">File name to get the size of</param>
    ''' <returns>Size of file in bytes</returns>
    ''' <remarks>Size of file in bytes</remarks>
    Public Function File_Size(ByRef strFilename As String) As String
        ' FileLen throws for a missing file. The size comes back as text, for example "2048".
        Return CStr(FileLen(strFilename))
    End Function

    ''' <summary>
    ''' Open a file in a specified state
    ''' </summary>
    ''' <param name="FormName">Form control you are placing object in</param>
    ''' <param name="strFilename">Filename to open</param>
    ''' <param name="WindowState">State of file when open</param>
    ''' <remarks>Opens file in form control name you specify</remarks>
    Public Sub File_Open(ByRef FormName As Form, ByRef strFilename As String, ByRef WindowState As file_LoadStyle)
        ' Opens the file with its associated program. The form handle is the owner for any dialog
        ' the shell shows.
        ShellExecute(FormName.Handle.ToInt32, "Open", strFilename, "", "", WindowState)
    End Sub

    ''' <summary>
    ''' Returns only the file name, excluding the extension
    ''' </summary>
    ''' <param name="strFilename">File name to the name of</param>
    ''' <returns>Only the name excluding the extension</returns>
    Public Function File_OnlyFilename(ByRef strFilename As String) As String
        ' "C:\a\b.tar.gz" gives "b.tar"; only the last extension is dropped.
        Return System.IO.Path.GetFileNameWithoutExtension(strFilename)
    End Function

    ''' <summary>
    ''' Delete File
    ''' </summary>
    ''' <param name="strFilename">File name to delete</param>
    Public Sub File_Delete(ByRef strFilename As String)
        System.IO.File.Delete(strFilename)
    End Sub

    ''' <summary>
    ''' Deletes a file using the shell API
    ''' </summary>
    ''' <param name="strFilename">file name</param>
    ''' <param name="bConfirm">Confrim deletion</param>
    ''' <param name="bSilent">Do operation silently</param>
    ''' <remarks>Deletes a file using the shell API</remarks>
    Public Sub File_DeleteA(ByVal strFilename As String, Optional ByVal bConfirm As Boolean = True, Optional ByVal bSilent As Boolean = False)
        Dim SHFileOp As SHFILEOPSTRUCT

        Try
            SHFileOp.wFunc = FO_DELETE    'Delete Option
            ' pFrom is a list of names closed by an extra null. Without the double terminator the
            ' shell reads past the string.
            SHFileOp.pFrom = strFilename & vbNullChar & vbNullChar  'File to be deleted
            ' With FOF_ALLOWUNDO the file goes to the Recycle Bin rather than being removed
            ' outright.
            SHFileOp.fFlags = FOF_ALLOWUNDO 'Send file to recycle bin

            ' Plain addition works because each flag is a distinct bit and is added at most once.
            If Not bConfirm Then SHFileOp.fFlags = SHFileOp.fFlags + FOF_NOCONFIRMATION
            If bSilent Then
                SHFileOp.fFlags = SHFileOp.fFlags + FOF_SILENT
            End If

            SHFileOperation(SHFileOp)   'Finally we delete the file here

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Get only the size. No identifier.
    ''' </summary>
    ''' <param name="strFilename">Filename to get size from</param>
    ''' <returns>Text with only the size of the file</returns>
    ''' <remarks>Returns the size of file (1 Kb example) instead of 1024 bytes</remarks>
    Public Function File_CorrectSize(ByVal strFilename As String, Optional ByVal bIncludeMB As Boolean = True) As String
        Dim iSize As Long
        Dim dSize As Double
        ' FileLen throws when the file is missing.
        iSize = FileLen(strFilename)

        ' Anything above 1024 bytes is shown in MB, not KB. 3145728 bytes gives 3 MB, 1536000
        ' gives 1.46 MB and 2048 rounds to 0 MB. Exactly 1024 stays "1024 Bytes".
        If iSize > 1024 Then
            'Over 1 KB
            'Convert to Kb
            dSize = iSize / 1024
            ' This second division turns KB into MB.
            dSize = dSize / 1024
            If bIncludeMB Then
                File_CorrectSize = Math.Round(dSize, 2) & " MB"
            Else
                File_CorrectSize = Math.Round(dSize, 2).ToString
            End If
        Else
            'Less than 1 KB
            If bIncludeMB Then
                File_CorrectSize = iSize & " Bytes"
            Else
                File_CorrectSize = iSize.ToString
            End If
        End If
    End Function
    ''' <summary>
    ''' Same rules as File_CorrectSize for a size already known: 5242880 gives "5 MB" and 512 gives
    ''' "512 Bytes".
    ''' </summary>
    Public Function File_CorrectSize_VAL(ByVal lSize As Long, Optional ByVal bIncludeMB As Boolean = True) As String
        Dim dSize As Double
        If lSize > 1024 Then
            'Over 1 KB
            'Convert to Kb
            dSize = lSize / 1024
            dSize = dSize / 1024
            If bIncludeMB Then
                File_CorrectSize_VAL = Math.Round(dSize, 2) & " MB"
            Else
                File_CorrectSize_VAL = Math.Round(dSize, 2).ToString
            End If
        Else
            'Less than 1 KB
            If bIncludeMB Then
                File_CorrectSize_VAL = lSize & " Bytes"
            Else
                File_CorrectSize_VAL = lSize.ToString
            End If
        End If
    End Function

    ''' <summary>
    ''' Rename file
    ''' </summary>
    ''' <param name="strOldFilename">Old file name</param>
    ''' <param name="strNewFilename">New file name</param>
    ''' <returns>True if the file was renamed, false otherwise</returns>
    ''' <remarks>True if file was renamed, false otherwise</remarks>
    Public Function File_Rename(ByRef strOldFilename As String, ByRef strNewFilename As String) As Boolean
        Try
            ' Any failure, such as an existing target, returns False instead of throwing.
            Rename(strOldFilename, strNewFilename)
            File_Rename = True
        Catch ex As Exception
            File_Rename = False
        End Try
    End Function

    ''' <summary>
    ''' Copy File
    ''' </summary>
    ''' <param name="strFilename">File name to copy</param>
    ''' <param name="strDestination">Destination to copy the file to</param>
    Public Sub File_Copy(ByRef strFilename As String, ByRef strDestination As String)
        ' Does not overwrite; an existing destination throws IOException.
        System.IO.File.Copy(strFilename, strDestination)
    End Sub

    ''' <summary>
    ''' Copy File using Shell API
    ''' </summary>
    ''' <param name="strFilename">File name</param>
    ''' <param name="strDestination">Destination</param>
    Public Sub File_CopyA(ByRef strFilename As String, ByRef strDestination As String)
        Dim SHFileOp As SHFILEOPSTRUCT
        Try
            SHFileOp.hWnd = 0
            SHFileOp.wFunc = FO_COPY
            ' Both lists need the double null terminator, as in File_DeleteA.
            SHFileOp.pFrom = strFilename & vbNullChar & vbNullChar
            SHFileOp.pTo = strDestination & vbNullChar & vbNullChar
            ' FOF_NOCONFIRMATION replaces an existing destination without asking. Any exception is
            ' swallowed.
            SHFileOp.fFlags = FOF_ALLOWUNDO Or FOF_NOCONFIRMATION

            SHFileOperation(SHFileOp)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Move file
    ''' </summary>
    ''' <param name="strFilename">File name to move</param>
    ''' <param name="strDestination">Destination to move the file to</param>
    Public Sub File_Move(ByRef strFilename As String, ByRef strDestination As String)
        ' File.Move throws if the destination already exists.
        System.IO.File.Move(strFilename, strDestination)
    End Sub

    ''' <summary>
    ''' Move file using shell API
    ''' </summary>
    ''' <param name="strFilename">File name</param>
    ''' <param name="strDestination">Destination</param>
    Public Sub File_MoveA(ByRef strFilename As String, ByRef strDestination As String)
        Dim SHFileOp As SHFILEOPSTRUCT
        Try
            SHFileOp.hWnd = 0
            SHFileOp.wFunc = FO_MOVE
            SHFileOp.pFrom = strFilename & vbNullChar & vbNullChar
            SHFileOp.pTo = strDestination & vbNullChar & vbNullChar
            SHFileOp.fFlags = FOF_ALLOWUNDO Or FOF_NOCONFIRMATION

            SHFileOperation(SHFileOp)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Check to see if a file exists
    ''' </summary>
    ''' <param name="strFilename">File name to check the existance of</param>
    ''' <returns>True if the file exists, false otherwise</returns>
    ''' <remarks>True if the file exists, false otherwise</remarks>
    Public Function File_Exists(ByRef strFilename As String) As Boolean
        File_Exists = System.IO.File.Exists(strFilename)
    End Function

    ''' <summary>
    ''' Returns only the file extension, without the leading dot
    ''' </summary>
    ''' <param name="strFilename">File name</param>
    ''' <returns>Only the file extension</returns>
    ''' <remarks>Only the file extension</remarks>
    Public Function File_Extension(ByRef strFilename As String) As String
        Dim strReturn As String
        strReturn = System.IO.Path.GetExtension(strFilename)

        ' GetExtension returns "" when there is none, so this check also covers that case.
        ' "b.tar.gz" gives "gz".
        If Left(strReturn, 1) = "." Then
            strReturn = Right(strReturn, strReturn.Length - 1)
        End If

        Return strReturn
    End Function

    ''' <summary>
    ''' Get only the file name, excluding the path
    ''' </summary>
    ''' <param name="strFilename">File name</param>
    ''' <returns>Only the file name</returns>
    ''' <remarks>Only the file name</remarks>
    Public Function File_ShortPath(ByRef strFilename As String) As String
        ' "C:\a\b.txt" gives "b.txt".
        Return System.IO.Path.GetFileName(strFilename)
    End Function

    ''' <summary>
    ''' Get only the path name and exclude the filename
    ''' </summary>
    ''' <param name="strFilename">Filename to get path from</param>
    ''' <returns>Path excluding file name</returns>
    ''' <remarks>Path excluding the file name</remarks>
    Public Function File_GetPath(ByRef strFilename As String) As String
        ' "C:\a\b.txt" gives "C:\a"; a root such as "C:\" gives Nothing.
        Return System.IO.Path.GetDirectoryName(strFilename)
    End Function

    ''' <summary>
    ''' Get the total line count of a file
    ''' </summary>
    ''' <param name="strFilename">Filename to line count of</param>
    ''' <returns>Total line count of file</returns>
    ''' <remarks>Total line count of file</remarks>
    Public Function Filename_getLineCount(ByVal strFilename As String) As Integer
        Dim iCount As Integer = 0


        ' Missing, empty and unreadable files all give 0, so 0 alone does not tell which.
        Try
            If File_Exists(strFilename) Then
                'Open file
                FileOpen(1, strFilename, OpenMode.Input)
                ' File number 1 is fixed and shared with the other line helpers. If it is already
                ' open, FileOpen throws and 0 is returned.
                Do While Not EOF(1)
                    'Count each line on each iteration
                    LineInput(1)
                    iCount += 1
                Loop        'Line input

                'Close file
                FileClose(1)

                'Return value
                Filename_getLineCount = iCount
            Else
                'Doesn't exist
                'return 0
                Filename_getLineCount = 0
            End If

        Catch ex As Exception
            'Can't access file
            'Return 0
            Filename_getLineCount = 0
        End Try
    End Function

    ''' <summary>
    ''' Check to see if a line exists in a file
    ''' </summary>
    ''' <param name="strFilename">Filename to check existance of line in</param>
    ''' <param name="strText">Line to check existance of</param>
    ''' <returns>True if the line exists, false otherwise</returns>
    Public Function Filename_findLine(ByRef strFilename As String, ByRef strText As String) As Boolean
        Dim strLine As String = ""

        Filename_findLine = False

        ' No Try here, so open or read errors propagate to the caller.
        If File_Exists(strFilename) Then
            'Open file
            FileOpen(1, strFilename, OpenMode.Input)

            ' Each whole line is compared, commas included. The comparison ignores case.
            Do While Not EOF(1)
                'Input line
                strLine = LineInput(1)
                Application.DoEvents()

                'Check the text
                If LCase(strLine) = LCase(strText) Then
                    'Line exists
                    Filename_findLine = True
                    'Close file
                    FileClose(1)

                    'Leave
                    Exit Function
                End If
            Loop

            'Close file
            FileClose(1)
        End If
    End Function

    ''' <summary>
    ''' Get a line from a file of a specified line number
    ''' </summary>
    ''' <param name="strFilename">Filename to get line from</param>
    ''' <param name="intLine">Line number to get line from</param>
    ''' <returns>String</returns>
    Public Function Filename_getLine(ByRef strFilename As String, ByRef intLine As Integer) As String
        Dim strLine As String = ""
        Dim iCount As Integer

        If File_Exists(strFilename) Then
            'Open file
            FileOpen(1, strFilename, OpenMode.Input)

            ' Line numbers start at 1, and 0 or less returns "". Asking past the last line throws,
            ' since LineInput raises at end of file; the file is closed all the same.
            Try
                For iCount = 1 To intLine
                    'Move through each one
                    strLine = LineInput(1)
                Next
            Finally
                'Close file
                FileClose(1)
            End Try

            'Return line
            Filename_getLine = strLine
        Else
            'File doesn't exist
            'Return empty
            Filename_getLine = ""
        End If
    End Function

End Module
