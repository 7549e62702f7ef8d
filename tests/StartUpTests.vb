Public Class StartUpTests

    Private Shared ReadOnly strCopy As String = Path.Combine(Path.GetTempPath(), "zt_start")

    ''' <summary>
    ''' Starts a copy of the program in a folder of its own and waits for either of its answers:
    ''' the main start goes on and stores the version (True), or the "Already Running" box is shown
    ''' (False). The copy is ended either way.
    ''' </summary>
    Private Shared Function StartsFully(ByVal strArguments As String, ByVal strAllowMultiple As String) As Boolean
        Dim oSettings As New clsXML With {.Filename = Path.Combine(strCopy, "settings.xml")}
        oSettings.Delete()
        oSettings.Write("StartUp", "ShowSplashScreen", "0")
        oSettings.Write("Settings", "AllowMultipleInstances", strAllowMultiple)

        Dim oCopy As Process = Process.Start(New ProcessStartInfo("mono", "ZALTAZO.exe " & strArguments) With {.WorkingDirectory = strCopy, .UseShellExecute = False})
        Dim bStarted, bRefused As Boolean
        Try
            Assert.True(WaitFor(Function()
                                    bStarted = oSettings.Read("ZALTAZO", "Version", "") <> ""
                                    Dim oWindows As Process = Process.Start(New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                                    bRefused = oWindows.StandardOutput.ReadToEnd().Contains("""ZALTAZO Already Running""")
                                    Return bStarted Or bRefused
                                End Function, 30))
        Finally
            oCopy.Kill()
        End Try
        Assert.NotEqual(bStarted, bRefused)
        Return bStarted
    End Function

    ''' <summary>
    ''' With another process of the program's name running, a start is refused, unless it is given
    ''' /new_instance or multiple instances are allowed.
    ''' </summary>
    <Fact>
    Public Sub ASecondStartIsRefusedUnlessAllowed()
        Directory.CreateDirectory(strCopy)
        For Each strFile As String In Directory.GetFiles(Folder)
            If Path.GetFileName(strFile).StartsWith("ZALTAZO.exe") Or strFile.EndsWith(".dll") Or strFile.EndsWith(".so") Then File.Copy(strFile, Path.Combine(strCopy, Path.GetFileName(strFile)), True)
        Next
        StartChild(ChildProgram("ZALTAZO"))
        RunUi(Sub()
                  Try
                      Assert.False(StartsFully("", "0"))
                      Assert.True(StartsFully("/new_instance", "0"))
                      Assert.True(StartsFully("", "1"))
                  Finally
                      EndChildren("ZALTAZO")
                  End Try
              End Sub)
    End Sub

End Class
