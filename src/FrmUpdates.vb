''' <summary>
''' Help > Check for Updates: downloads the update file named by the setting Updates/Address into
''' the Updates folder, and compares its Version and Build with the running ones.
''' </summary>
Public Class FrmUpdates

    ''' <summary>
    ''' The update file has the layout of settings.xml: Version ("1.4") and Build ("#210") under
    ''' the section named after the application title, as modMain writes them.
    ''' </summary>
    Public Function wndCheckForUpdates() As String
        Dim strAddress As String = oXML.Read("Updates", "Address", "http://www.software.example/updates.xml")
        Dim strFilename As String = My.Application.Info.DirectoryPath & "\Updates\updates.xml"
        Dim strCurrent As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & " (build #" & My.Application.Info.Version.Build & ")"

        Dim strVersion As String
        Dim strBuild As String
        Dim oVersion As Version
        Try
            ' The file is only written once the whole download has arrived.
            Dim bytData() As Byte
            Using oClient As New System.Net.WebClient
                bytData = oClient.DownloadData(strAddress)
            End Using
            System.IO.File.WriteAllBytes(strFilename, bytData)

            Dim oUpdate As New clsXML
            oUpdate.Filename = strFilename
            strVersion = oUpdate.Read(My.Application.Info.Title, "Version", "")
            strBuild = oUpdate.Read(My.Application.Info.Title, "Build", "")
            oVersion = New Version(strVersion & "." & strBuild.TrimStart("#"c))
        Catch ex As Exception
            Return "The update information could not be downloaded from:" & vbNewLine & strAddress & vbNewLine & vbNewLine & "Please try again later."
        End Try

        If oVersion > New Version(My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build) Then
            Return "A newer version of " & My.Application.Info.Title & " is available: version " & strVersion & " (build " & strBuild & ")." & vbNewLine & vbNewLine & "You are running version " & strCurrent & ". The new version can be downloaded from the homepage: http://www.software.example/"
        Else
            Return My.Application.Info.Title & " is up to date: version " & strCurrent & " is the latest version."
        End If
    End Function

    Private Sub FrmUpdates_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        lblStatus.Text = "Checking for updates..."
        Application.DoEvents()
        lblStatus.Text = wndCheckForUpdates()
    End Sub

End Class
