Public Class clsEncryption
#Region "Declarations"
#Region "Variables"
    Private strString As String
#End Region
#End Region

#Region "Enums"
    Enum oFileStatus
        EncryptFile = 0
        DecryptFile = 1
    End Enum
#End Region

#Region "Properties"
    Property Data() As String
        Set(ByVal value As String)
            strString = value
        End Set
        Get
            Return strString
        End Get
    End Property
#End Region

#Region "Instance Methods"
    Public Function Encrypt(ByVal bInsertKey As Boolean) As String
        '
        ' Encrypts text
        '
        Dim intCounter As Integer = -1
        Dim strCrypt As String = ""
        Dim strActualKey As String = ""
        Dim strNewString As String = ""
        Dim strKey() As String = RandomCharacters()
        Dim strData(26) As String ' stores A-Z as encryption key
        Dim intCode, intCount As Integer
        Dim strCharacter As String
        Dim intChar As Integer, intCharPos As Integer

        Try
            If strString.Length = 0 Then Return strString ' No text to encrypt

            If strKey.Length = 0 Then Return strString ' No encryption key to use

            ' Populate our encryption key with letters
            For intChar = 65 To 90 ' only a-z
                intCounter += 1
                strData(intCounter) = Chr(intChar).ToString.ToLower
            Next

            ' Encrypt the string!
            For intChar = 1 To strString.Length
                strCharacter = Mid(strString, intChar, 1).ToLower
                intCode = Asc(Mid(strString, intChar, 1))

                If intCode >= 65 And intCode <= 90 OrElse intCode >= 97 And intCode <= 122 Then
                    ' compares the character to the array of values,
                    ' if it matches, then replaces the ASC code of that character
                    ' in the string with the same letter from the array of values
                    For intCharPos = 0 To strData.Length - 1
                        If strData(intCharPos) <> "" Then
                            If strData(intCharPos) = strCharacter Then
                                intCount = intCharPos
                                Exit For
                            End If
                        End If
                    Next

                    If intCode >= 65 And intCode <= 90 Then
                        ' If the character was originally a capital
                        ' letter make it upper case after encryption
                        strCrypt &= strKey(intCount).ToUpper
                    Else
                        strCrypt &= strKey(intCount)
                    End If
                Else
                    strCrypt &= Mid(strString, intChar, 1)
                End If
            Next

            ' Save the encryption key
            For intChar = 0 To strKey.Length - 1
                strActualKey &= strKey(intChar)
            Next

            ' Output encrypted string and key
            If bInsertKey Then
                strNewString = strCrypt & "    " & strActualKey
            Else
                strNewString = strCrypt
            End If

            strNewString = SwitchChars(strNewString) ' version 1
            strNewString = Split(strNewString) ' version 1
            strNewString = ReverseChars(strNewString) ' version 1

            Return strNewString
        Catch exp As Exception
            Return ""
        End Try
    End Function

    Public Function Decrypt() As String
        '
        ' Decrypts text
        '
        Dim intCounter As Integer = -1
        Dim strKey(26) As String
        Dim strData(26) As String
        Dim intCode, intCharPos, intPos, intChar As Integer
        Dim strCharacter As String

        Dim strActualData As String = ""
        Dim strActualKey As String = ""

        Try
            If strString.Length = 0 Then Return strString ' No text to decrypt

            ' Reverse Encrypted String
            strString = ReverseChars(strString)
            strString = Split(strString)
            strString = SwitchChars(strString)

            ' Populate our decryption key with letters
            For intChar = 65 To 90 ' only a-z
                intCounter += 1
                strData(intCounter) = Chr(intChar).ToString.ToLower
            Next

            ' Separate the key from the data
            strActualKey = Microsoft.VisualBasic.Right(strString, 26)
            strString = Microsoft.VisualBasic.Left(strString, strString.Length - 30)

            ' Store the key
            For intChar = 1 To strActualKey.Length
                strKey(intChar - 1) = Mid(strActualKey, intChar, 1)
            Next

            ' Decrypt the string!
            For intChar = 1 To strString.Length
                strCharacter = Mid(strString, intChar, 1).ToLower
                intCode = Asc(Mid(strString, intChar, 1))

                If intCode >= 65 And intCode <= 90 OrElse intCode >= 97 And intCode <= 122 Then
                    ' compares the character to the array of values,
                    ' if it matches, then replaces the ASC code of that character
                    ' in the string with the same letter from the array of values
                    For intCharPos = 0 To strKey.Length - 1
                        If strKey(intCharPos) <> "" Then
                            If strKey(intCharPos) = strCharacter Then
                                intPos = intCharPos
                                Exit For
                            End If
                        End If
                    Next

                    If intCode >= 65 And intCode <= 90 Then
                        ' If the character was originally a capital
                        ' letter make it upper case after decryption
                        strActualData &= strData(intPos).ToUpper
                    Else
                        strActualData &= strData(intPos)
                    End If

                Else
                    strActualData &= Mid(strString, intChar, 1)
                End If
            Next

            Return strActualData
        Catch exp As Exception
            Return ""
        End Try
    End Function

    Public Function File(ByVal strFilename As String, ByVal oStatus As oFileStatus, Optional ByVal bInsertKey As Boolean = True, Optional ByVal bChangeFilename As Boolean = False) As Boolean
        Try

            If FileLen(strFilename) > 0 Then
                If oStatus = oFileStatus.EncryptFile Then
                    Dim oEncryption As New clsEncryption
                    Dim strFile As String = ""

                    FileOpen(1, strFilename, OpenMode.Input)
                    strFile = InputString(1, LOF(1))
                    FileClose(1)
                    strFile = RemoveBottomSpaces(strFile)
                    oEncryption.Data = strFile
                    strFile = oEncryption.Encrypt(bInsertKey)
                    ' An empty result means the text could not be encrypted: the file is left as it is.
                    If strFile = "" Then Return False

                    FileOpen(1, strFilename, OpenMode.Output)
                    PrintLine(1, strFile)
                    FileClose(1)

                    If bChangeFilename Then
                        Dim strNewName, strPath As String

                        strNewName = System.IO.Path.GetFileName(strFilename)
                        strPath = System.IO.Path.GetDirectoryName(strFilename)
                        If Microsoft.VisualBasic.Right(strPath, 1) <> "\" Then strPath &= "\"
                        strNewName = Split(strNewName)
                        strNewName = SwitchChars(strNewName) ' version 1
                        strNewName = ReverseChars(strNewName)
                        Rename(strFilename, strPath & strNewName)
                    End If
                End If

                If oStatus = oFileStatus.DecryptFile Then
                    Dim oEncryption As New clsEncryption
                    Dim strFile As String = ""

                    FileOpen(1, strFilename, OpenMode.Input)
                    strFile = InputString(1, LOF(1))
                    FileClose(1)
                    strFile = RemoveBottomSpaces(strFile)
                    oEncryption.Data = strFile
                    strFile = oEncryption.Decrypt
                    ' An empty result means the text could not be decrypted: the file is left as it is.
                    If strFile = "" Then Return False

                    FileOpen(1, strFilename, OpenMode.Output)
                    PrintLine(1, strFile)
                    FileClose(1)

                    If bChangeFilename Then
                        Dim strNewName, strPath As String

                        strNewName = System.IO.Path.GetFileName(strFilename)
                        strPath = System.IO.Path.GetDirectoryName(strFilename)
                        If Microsoft.VisualBasic.Right(strPath, 1) <> "\" Then strPath &= "\"
                        strNewName = ReverseChars(strNewName) ' version 1
                        strNewName = SwitchChars(strNewName) ' version 1
                        strNewName = Split(strNewName) ' version 1
                        Rename(strFilename, strPath & strNewName)
                    End If
                End If
            End If

            Return True
        Catch exp As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    Public Function RemoveBottomSpaces(ByVal strText As String) As String
        Dim bGo As Boolean = True

        Do While bGo And Len(strText) > 0
            If Asc(Microsoft.VisualBasic.Right(strText, 1)) = 13 Or Asc(Microsoft.VisualBasic.Right(strText, 1)) = 10 Then
                bGo = True
                strText = Microsoft.VisualBasic.Left(strText, Len(strText) - 1)
            Else
                bGo = False
            End If
        Loop

        Return strText
    End Function

    Private Function RandomCharacters() As String()
        '
        ' Create a random key for use with the encryption functions
        '
        Dim oRandom As New Random
        Dim strData(26) As String
        Dim bSuccess As Boolean
        Dim intCount, intCounter As Integer

        Try
            ' Initialize random encryption key
            For intCount = 65 To 90 ' only a-z
                bSuccess = False
                Do
                    intCounter = oRandom.Next(0, 26)
                    If strData(intCounter) = "" Then
                        strData(intCounter) = Chr(intCount).ToString.ToLower
                        bSuccess = True
                    End If
                Loop Until bSuccess
            Next

            Return strData
        Catch exp As Exception
            Dim strReturn(26) As String

            Return strReturn
        End Try
    End Function

    Private Function Split(ByVal strText As String) As String
        '
        ' Version 1
        ' Split the string in half then switch the ends
        '
        Dim intLen As Integer = Len(strText) \ 2
        Dim strLeft, strRight, strMiddle As String

        ' Keep length of strString, used to put the string back together
        intLen = Math.Round(intLen, 0)

        If Len(strText) Mod 2 = 1 Then
            ' Odd number of characters:

            ' Split into two equal leftovers
            ' No middle character
            strLeft = Microsoft.VisualBasic.Left(strText, intLen)
            strText = Microsoft.VisualBasic.Right(strText, intLen + 1)
            strRight = Microsoft.VisualBasic.Right(strText, intLen)
            strText = Microsoft.VisualBasic.Left(strText, 1)
            strMiddle = strText

            strText = strRight & strMiddle & strLeft
        Else
            ' Even number of characters:

            ' Split in the middle
            strLeft = Microsoft.VisualBasic.Left(strText, intLen)
            strRight = Microsoft.VisualBasic.Right(strText, Len(strText) - Len(strLeft))

            strText = strRight & strLeft
        End If

        Return strText
    End Function

    Private Function ReverseChars(ByVal strText As String) As String
        ' Reverse Encrypted String
        Dim intLen As Integer = -1
        Dim strReversed As String = ""

        Do Until intLen = Len(strText) - 1
            intLen += 1
            strReversed &= Mid(strText, Len(strText) - intLen, 1)
        Loop

        Return strReversed
    End Function

    Private Function SwitchChars(ByVal strText As String) As String
        '
        ' Version 1
        ' Switches characters around, similar to ROT13
        '
        Dim intCount As Integer
        Dim strChar As String
        Dim intCharCode As Integer

        For intCount = 1 To Len(strText)
            strChar = Mid(strText, intCount, 1)
            If Asc(strChar) >= 97 And Asc(strChar) <= 122 Then
                intCharCode = Asc(strChar)
                If intCharCode >= 97 And intCharCode <= 109 Then
                    Mid(strText, intCount, 1) = Chr(Asc(strChar) + 13)
                Else
                    Mid(strText, intCount, 1) = Chr(Asc(strChar) - 13)
                End If
            ElseIf Asc(strChar) >= 65 And Asc(strChar) <= 90 Then
                intCharCode = Asc(strChar)
                If intCharCode >= 65 And intCharCode <= 77 Then
                    Mid(strText, intCount, 1) = Chr(Asc(strChar) + 13)
                Else
                    Mid(strText, intCount, 1) = Chr(Asc(strChar) - 13)
                End If
            ElseIf Asc(strChar) >= 48 And Asc(strChar) <= 57 Then
                intCharCode = Asc(strChar)
                If intCharCode >= 48 And intCharCode <= 52 Then
                    Mid(strText, intCount, 1) = Chr(Asc(strChar) + 5)
                Else
                    Mid(strText, intCount, 1) = Chr(Asc(strChar) - 5)
                End If
            End If
        Next

        Return strText
    End Function
#End Region
End Class
