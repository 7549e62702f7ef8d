''' <summary>
''' Starts the application and prepares its main window before the message loop runs. The public
''' Main points the shared oXML at the settings file, may show the splash, and passes the command
''' line to the private overload. That overload checks for other running copies, records build
''' details, configures wndMain through Settings and Open, stops and then optionally starts three
''' engines, and calls Application.Run. Destroy runs once that loop returns. wndMain, wndSplash,
''' oXML and strTestInfo are module-wide state that these methods share, and oXML must have its
''' Filename set before any Read or Write.
''' </summary>
Module modMain
    ''' <summary>
    ''' Created when the module is first used, so Settings, Open and Destroy all work on this one
    ''' form instance.
    ''' </summary>
    Public wndMain As New FrmMain
    Public wndSplash As New FrmSplash
    ''' <summary>
    ''' Shown as BetaInformation in the settings file and controls whether the bug-report menus are
    ''' visible.
    ''' </summary>
    Public strTestInfo As String
    Public oXML As New clsXML

    Public Sub Main()
        ' This must run first, because every later oXML.Read and oXML.Write relies on the settings
        ' file sitting beside the executable.
        oXML.Filename = My.Application.Info.DirectoryPath & "\settings.xml"

        strTestInfo = "Beta 2"

        ' The default "1" means the splash appears when the key is missing, and "0" hides it.
        If CBool(oXML.Read("StartUp", "ShowSplashScreen", "1")) = True Then
            wndSplash.Show()
        End If

        ' Gives the splash a chance to paint before the long setup that follows on this same
        ' thread.
        Application.DoEvents()

        ' GetCommandLineArgs puts the executable path at index 0, so real arguments begin at index
        ' 1.
        Main(Environment.GetCommandLineArgs())
    End Sub

    Private Sub Main(ByVal strArguments() As String)
        Dim bCheckMultiple As Boolean = True
        ' Only the first real argument is checked, and it matches "/new_instance" anywhere in its
        ' text with a case-sensitive compare.
        If strArguments.Length > 1 Then
            If InStr(strArguments(1), "/new_instance", CompareMethod.Binary) > 0 Then
                bCheckMultiple = False
            End If
        End If

        'Check for multiple instances
        If bCheckMultiple = True Then
            ' With the default "0", the instance check runs unless the settings file allows
            ' multiple instances.
            If CBool(oXML.Read("Settings", "AllowMultipleInstances", "0")) = False Then
                ' The returned array includes this process. One other copy plus this one gives a
                ' length of 2 and a UBound of 1, which passes the > 0 test, while running alone
                ' gives UBound 0.
                If UBound(System.Diagnostics.Process.GetProcessesByName(Diagnostics.Process.GetCurrentProcess().ProcessName)) > 0 Then
                    'Already running
                    Dim strMultiMsg As String

                    strMultiMsg = "It has been detected that there is another version of this application already running." & vbNewLine & vbNewLine
                    strMultiMsg += "This application will now be closed."

                    ' After this dialog closes, End stops the process at once, so Destroy and the
                    ' normal shutdown do not run.
                    With New FrmMessageBox
                        'Dont log the message when its displayed
                        .Message("Settings", "AllowMultipleInstances", strMultiMsg, Reflection.Assembly.GetExecutingAssembly.GetName.Name & " Already Running", "Allow multiple instances of ZALTAZO to be used...", True, False, FrmMessageBox.ButtonTypes.OK)
                        ' The dialog is modal, so the process only ends after the user dismisses
                        ' it.
                        .ShowDialog()
                    End With


                    End
                End If
            End If
        End If


        Dim strFilename As String
        strFilename = My.Application.Info.DirectoryPath & "\Updates"
        ' Directory_Create does nothing when the folder already exists, so this is safe to repeat
        ' on every start.
        modDirectory.Directory_Create(strFilename)

        'HACK: Update build information
        oXML.Write(My.Application.Info.Title, "Version", My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
        ' Build number 37, for example, is stored as "#37", and the line above stores the version
        ' as "Major.Minor".
        oXML.Write(My.Application.Info.Title, "Build", "#" & My.Application.Info.Version.Build)
        oXML.Write(My.Application.Info.Title, "BetaInformation", strTestInfo)

        'Start form
        With wndMain
            'Set main window settings
            Settings()

            'HACK: no logic behind this
            .wndCreateGroup()

            'Load stuff
            Open()

            'Perform column sizes
            .wndGetColumnSizes()

            'Stop engines, they cant be runnign when program is just starting up
            .INSTANCE_CONTROLLING_ENGINE_Stop(False, False)
            ' All three engines are stopped before the optional starts below, so each engine is
            ' running only if its StartUp key is true.
            .INSTANCE_LAUNCHING_ENGINE_Stop(False, False)
            .INSTANCE_MEMORY_ENGINE_Stop(False, False)

            If CBool(oXML.Read("Settings", "UseSystemTraySupport", "1")) = True Then
                ' The tray icon reuses the form's own icon.
                .niSystemTray.Icon = .Icon

                'Load it
                .niSystemTray.InitializeLifetimeService()
            End If

            'Hide bug report if thats the case
            If strTestInfo = "" Then
                ' The bug-report menus are hidden only when strTestInfo is empty, which Main never
                ' leaves it.
                .mnuReportBug.Visible = False
                .mnuLineReportBug.Visible = False
            Else
                .mnuReportBug.Visible = True
                .mnuLineReportBug.Visible = True
            End If

            ' Calls the timer handler directly once, so its work is done before the timer's first
            ' interval passes.
            .tmrTimer_Tick(Nothing, New EventArgs())

            'Start menu timer
            .tmrTimer.Enabled = True
            .tmrMenuText.Enabled = True

            'Start instance controlling
            If CBool(oXML.Read("StartUp", "StartInstanceControllingEngine", "0")) = True Then
                ' Each start key defaults to "0", so no engine starts unless the settings file
                ' enables it.
                .INSTANCE_CONTROLLING_ENGINE_Start(FrmMain.ENGINE_HowToStart.Normal, False)
            End If

            'Start time controlling
            If CBool(oXML.Read("StartUp", "StartInstanceLaunchingEngine", "0")) = True Then
                .INSTANCE_LAUNCHING_ENGINE_Start(FrmMain.ENGINE_HowToStart.Normal, False)
            End If

            'Start memory control
            If CBool(oXML.Read("StartUp", "StartInstanceMemoryEngine", "0")) = True Then
                .INSTANCE_MEMORY_ENGINE_Start(FrmMain.ENGINE_HowToStart.Normal, False)
            End If
        End With

        ' Reads the same key that decided whether the splash was shown, so Close is paired with
        ' the earlier Show.
        If CBool(oXML.Read("StartUp", "ShowSplashScreen", "1")) = True Then
            'Destroy form
            wndSplash.Close()
            ' Clearing the reference stops later code from reusing the closed form.
            wndSplash = Nothing
        End If

        ' The Minimized and SystemTray launch options apply only when StartWithWindowsSession is
        ' true, and Minimized wins when both are set.
        If CBool(oXML.Read("Settings", "StartWithWindowsSession", "0")) = True Then
            If CBool(oXML.Read("Launching", "Minimized", "0")) = True Then
                'Launch in minimized state
                wndMain.WindowState = FormWindowState.Minimized
            ElseIf CBool(oXML.Read("Launching", "SystemTray", "0")) = True Then
                'Launch in system tray; Application.Run shows the form, so it is hidden once shown,
                'and only then minimized
                AddHandler wndMain.Shown, Sub()
                                              wndMain.Hide()
                                              wndMain.WindowState = FormWindowState.Minimized
                                          End Sub
                ' Runs before Application.Run, while the form is still unshown.
                wndMain.wndShowSystemTrayWarning()
            End If

            'Start app
            Application.Run(wndMain)
        Else
            'Start app
            Application.Run(wndMain)
        End If


        'When we get here, the application has been closed
        Destroy()
    End Sub


    ''' <summary>
    ''' Disposes the tray icon under the same setting that set it up in Main, then releases the
    ''' shared form and settings objects.
    ''' </summary>
    Private Sub Destroy()
        If CBool(oXML.Read("Settings", "UseSystemTraySupport", "1")) = True Then
            wndMain.niSystemTray.Dispose()
        End If

        wndMain = Nothing
        ' After this, any oXML.Read or oXML.Write would fail with a null reference.
        oXML = Nothing
    End Sub

    ''' <summary>
    ''' Copies each saved preference onto wndMain's menus and controls, so a menu's checked state
    ''' always matches the property it stands for.
    ''' </summary>
    Public Sub Settings()
        With wndMain
            If CBool(oXML.Read("Settings", "AlwaysOnTop", "0")) = True Then
                .mnuAlwaysOnTop.Checked = True
                .TopMost = True
            Else
                .mnuAlwaysOnTop.Checked = False
                .TopMost = False
            End If

            'Statusbar settings
            If CBool(oXML.Read("Settings", "ShowStatusBar", "1")) = True Then
                .mnuShowStatusBar.Checked = True
                .pStatusBar.Visible = True
            Else
                .mnuShowStatusBar.Checked = False
                .pStatusBar.Visible = False
            End If

            If CBool(oXML.Read("Settings", "ShowColumnHeaders", "0")) = True Then
                .mnuShowColumnHeaders.Checked = True
                ' Nonclickable shows column headers without letting the user sort by clicking,
                ' while None hides the headers completely.
                .lstvControlling.HeaderStyle = ColumnHeaderStyle.Nonclickable
                .lstvLaunching.HeaderStyle = ColumnHeaderStyle.Nonclickable
                .lstvMemory.HeaderStyle = ColumnHeaderStyle.Nonclickable
                .lstvHistory.HeaderStyle = ColumnHeaderStyle.Nonclickable
            Else
                .mnuShowColumnHeaders.Checked = False
                .lstvControlling.HeaderStyle = ColumnHeaderStyle.None
                .lstvLaunching.HeaderStyle = ColumnHeaderStyle.None
                .lstvMemory.HeaderStyle = ColumnHeaderStyle.None
                .lstvHistory.HeaderStyle = ColumnHeaderStyle.None
            End If

            'Set startup section
            If CBool(oXML.Read("Section", "InstanceControlling", "1")) = True Then
                ' The first section flag that reads true wins, checked in the order controlling,
                ' launching, memory, history. PerformClick runs that menu's click handler, and
                ' InstanceControlling defaults to "1", so a missing key selects it.
                .mnuSectionInstanceControlling.PerformClick()
            ElseIf CBool(oXML.Read("Section", "InstanceLaunching", "0")) = True Then
                'Time controlling
                .mnuSectionInstanceLaunching.PerformClick()
            ElseIf CBool(oXML.Read("Section", "InstanceMemory", "0")) = True Then
                'Memory Controlling
                .mnuSectionInstanceMemory.PerformClick()
            ElseIf CBool(oXML.Read("Section", "History", "0")) = True Then
                'History
                .mnuSectionHistory.PerformClick()
            Else
                'Donts save anything
                .mnuSectionInstanceControlling.PerformClick()
            End If


            'Tooltips

            If CBool(oXML.Read("Settings", "ShowToolTips", "1")) = True Then
                .ttToolTip.Active = True
            Else
                .ttToolTip.Active = False
            End If

            'Saved password and hint
            If oXML.Read("Settings", "Password", "") <> "" Then
                ' The stored password is decrypted only when one is saved, and the hint is loaded
                ' with it.
                Dim oEN As New clsEncryption
                oEN.Data = oXML.Read("Settings", "Password", "")
                .strPassword = oEN.Decrypt()
                .strPasswordHint = oXML.Read("Settings", "PasswordHint", "")
            End If

            'Lock list
            If CBool(oXML.Read("Settings", "LockList", "0")) = True Then
                .mnuLock.Checked = True
            Else
                .mnuLock.Checked = False
            End If

            'Instances launched confirmation
            If CBool(oXML.Read("Settings", "ShowInstanceLaunchedConfirmation", "0")) = True Then
                .mnuShowInstanceLaunchedConfirmation.Checked = True
            Else
                .mnuShowInstanceLaunchedConfirmation.Checked = False
            End If

            'Instances closed confirmation
            If CBool(oXML.Read("Settings", "ShowInstanceClosedConfirmation", "0")) = True Then
                .mnuShowInstanceClosedConfirmation.Checked = True
            Else
                .mnuShowInstanceClosedConfirmation.Checked = False
            End If

            ' With tray support turned off, both confirmation menus are disabled, although their
            ' Checked states were still set above.
            If CBool(oXML.Read("Settings", "UseSystemTraySupport", "1")) = False Then
                'Do not use System Tray Support
                .mnuShowInstanceLaunchedConfirmation.Enabled = False
                .mnuShowInstanceClosedConfirmation.Enabled = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Open plugins and other data from storage
    ''' </summary>
    ''' <remarks>Open plugins and other data from storage</remarks>
    Public Sub Open()
        Dim strInstanceControllingFilename As String
        Dim strInstanceLaunchingFilename As String
        Dim strHistoryFilename As String
        Dim strMemoryFilename As String

        ' All four list files sit beside the executable, under fixed names.
        strInstanceControllingFilename = My.Application.Info.DirectoryPath & "\controlling.zaltazo"
        strInstanceLaunchingFilename = My.Application.Info.DirectoryPath & "\launching.zaltazo"
        strHistoryFilename = My.Application.Info.DirectoryPath & "\history.zaltazo"
        strMemoryFilename = My.Application.Info.DirectoryPath & "\memory.zaltazo"

        ' One Try covers every list, so a failure in one skips the remaining lists and the
        ' grouping step, and a message says so.
        Try
            If strInstanceControllingFilename <> "" Then
                If IO.File.Exists(strInstanceControllingFilename) Then
                    ' Each list gets its own clsXML_ListView, bound to one ListView on wndMain
                    ' before Read is called.
                    Dim clsXML As New clsXML_ListView

                    With clsXML
                        .Filename = strInstanceControllingFilename
                        .List = wndMain.lstvControlling
                        .Read(-1, True, False)
                    End With

                    clsXML = Nothing
                End If
            End If

            If strInstanceLaunchingFilename <> "" Then
                If IO.File.Exists(strInstanceLaunchingFilename) Then
                    Dim clsXML As New clsXML_ListView

                    With clsXML
                        .Filename = strInstanceLaunchingFilename
                        .List = wndMain.lstvLaunching
                        .Read(-1, True, False)
                    End With

                    clsXML = Nothing
                End If
            End If

            If strHistoryFilename <> "" Then
                If IO.File.Exists(strHistoryFilename) Then
                    ' The history list loads only when RememberHistory is true, which defaults to
                    ' "0", even if its file exists.
                    If CBool(oXML.Read("Settings", "RememberHistory", "0")) = True Then
                        'Remember
                        Dim clsXML As New clsXML_ListView

                        With clsXML
                            .Filename = strHistoryFilename
                            .List = wndMain.lstvHistory
                            ' Only the history read passes True as the third argument.
                            .Read(-1, True, True)
                        End With

                        clsXML = Nothing
                    End If
                End If
            End If

            If strMemoryFilename <> "" Then
                If IO.File.Exists(strMemoryFilename) Then
                    Dim clsXML As New clsXML_ListView

                    With clsXML
                        .Filename = strMemoryFilename
                        .List = wndMain.lstvMemory
                        .Read(-1, True, False)
                    End With

                    clsXML = Nothing
                End If
            End If

            'Set up groups
            wndMain.wndSortIntoGroups()
        Catch ex As Exception
            ' wndMessage reports the failure to the user instead of letting the exception end
            ' startup.
            wndMain.wndMessage("An error occured while trying to open the lists." & vbNewLine & vbNewLine & "Some of the lists have not been opened." & vbNewLine, "Open Lists Error")
        End Try
    End Sub

End Module
