''' <summary>
''' Tests the version texts and the update check against the running build. The check is pointed at
''' a local file shaped like the settings file, and the served version and build are compared with
''' the running ones. A last case points it at an address where the download fails and expects the
''' failure message.
''' </summary>
Public Class AboutUpdatesTests

    ''' <summary>
    ''' The assembly that holds FrmMain supplies the version used to build the expected texts.
    ''' </summary>
    Private Shared ReadOnly oVersion As Version = GetType(FrmMain).Assembly.GetName().Version

    Private Shared Function Check(ByVal strVersion As String, ByVal strBuild As String) As String
        Dim strServed As String = Path.Combine(Path.GetTempPath(), "zt_updates.xml")
        ' The served values sit in Setting elements under a section named like the application
        ' title, which is where wndCheckForUpdates reads Version and Build.
        File.WriteAllText(strServed, "<?xml version=""1.0"" encoding=""utf-8""?><Configuration><ZALTAZO>" &
                          "<Setting Name=""Version"" Value=""" & strVersion & """ /><Setting Name=""Build"" Value=""" & strBuild & """ />" &
                          "</ZALTAZO></Configuration>")
        ' A file URI lets WebClient.DownloadData read the temporary file as if it were downloaded.
        oXML.Write("Updates", "Address", New Uri(strServed).AbsoluteUri)
        Return New FrmUpdates().wndCheckForUpdates()
    End Function

    <Fact>
    Public Sub AboutShowsTheRunningVersionAndBuild()
        RunUi(Sub()
                  StartMain()
                  Dim oAbout As New FrmAbout
                  oAbout.Show()
                  ' This is the same two-space "(Build #n)" format that FrmSplash builds.
                  Assert.Equal("Version " & oVersion.Major & "." & oVersion.Minor & "  (Build #" & oVersion.Build & ")", oAbout.lblVersion.Text)
                  Assert.Equal(strTestInfo <> "", oAbout.lblTestInfo.Visible)
                  oAbout.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub TheUpdateCheckComparesTheServedVersionWithTheRunningOne()
        RunUi(Sub()
                  StartMain()
                  ' The check saves its download into an Updates folder with File.WriteAllBytes,
                  ' which doesn't create folders.
                  Directory.CreateDirectory(Folder & "/Updates")
                  Dim strRunning As String = oVersion.Major & "." & oVersion.Minor

                  ' Equal values give an equal Version, for example 1.4.210 against 1.4.210, which
                  ' is not greater, so the form reports the program as up to date.
                  Assert.Contains("is up to date", Check(strRunning, "#" & oVersion.Build))
                  Assert.Contains("A newer version of ZALTAZO is available: version " & strRunning & " (build #" & (oVersion.Build + 1) & ")", Check(strRunning, "#" & (oVersion.Build + 1)))
                  ' Minor is compared before Build, so 1.3.999 is still older than 1.4.210.
                  Assert.Contains("is up to date", Check(oVersion.Major & "." & (oVersion.Minor - 1), "#999"))

                  oXML.Write("Updates", "Address", "http://127.0.0.1:9/updates.xml")
                  Assert.Contains("could not be downloaded", New FrmUpdates().wndCheckForUpdates())
              End Sub)
    End Sub

End Class
