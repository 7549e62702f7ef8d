''' <summary>
''' Writes settings to a fresh XML file and reads them back: a second Write to the same key replaces
''' the first, and a key never written reads as the default.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub ReadGivesBackWhatWriteStoredAndTheDefaultOtherwise()
        Dim oSettings As New clsXML
        ' A new GUID for each run keeps this file apart from any other.
        oSettings.Filename = Path.Combine(Path.GetTempPath(), "zaltazo-settings-" & Guid.NewGuid().ToString("N") & ".xml")
        Try
            oSettings.Write("Settings", "AlwaysOnTop", "1")
            oSettings.Write("Settings", "AlwaysOnTop", "0")
            oSettings.Write("StartUp", "ShowSplashScreen", "1")

            Assert.Equal("0", oSettings.Read("Settings", "AlwaysOnTop", "x"))
            Assert.Equal("1", oSettings.Read("StartUp", "ShowSplashScreen", "x"))
            Assert.Equal("x", oSettings.Read("Settings", "LockList", "x"))
        Finally
            oSettings.Delete()
        End Try
    End Sub

End Class
