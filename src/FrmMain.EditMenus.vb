' Edits one of three list views, Controlling, Launching or Memory, chosen by whichever section
' menu item is checked, and runs a timer that relaunches programs from the Launching list. Each
' editing handler first calls wndCheckProtection(False) and returns when it answers No. After the
' Controlling or Memory list changes, a running engine has its working list rebuilt by DeleteList
' then CreateList, and is stopped when the rebuilt list is empty. Cut and Copy fill the
' per-section collections oIC_Copied, oIL_Copied and oIM_Copied, and Paste reads them back, so
' Paste has nothing to add until a Cut or Copy has run in that same section. The protect handlers
' set bIsProtected, can start all three engines, and keep the password in oXML settings.
Option Explicit On

Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Functions/Subs: Menu Systems"
    ''' <summary>
    ''' Removes every row whose status reads "Disabled" from the checked section's list. The status
    ''' is in subitem 3 for Controlling and Memory, but in subitem 1 for Launching.
    ''' </summary>
    Private Sub mnuDeleteDisabled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteDisabled.Click

        If wndCheckProtection(False) = DialogResult.No Then Exit Sub

        If mnuSectionInstanceControlling.Checked = True Then
            ' The index starts at -1 and is raised before each use. After RemoveAt it steps back
            ' one, so the row that slid into the freed slot is checked next. Count is read again
            ' on every pass, so the loop ends as the list shrinks. Example: rows E,D,D,E. Index 1
            ' removes D and steps back to 0. Index 1 then removes the second D and steps back
            ' again. Index 1 now holds E, which equals Count-1, so the loop stops. On an empty
            ' list Count-1 is -1, which equals the start value, so the body never runs.
            Dim intCount As Integer = -1
            Do Until intCount = Me.lstvControlling.Items.Count - 1
                intCount += 1
                If Me.lstvControlling.Items(intCount).SubItems(3).Text = "Disabled" Then
                    Me.lstvControlling.Items.RemoveAt(intCount)
                    intCount -= 1
                End If
            Loop
            ' Selects the first row again, because the rows that were selected may have been
            ' removed.
            Call ListView_SelectItem(Me.lstvControlling, 0)

            ' The engine keeps its own list built from the list view, so it is rebuilt here.
            ' Without this it would go on using the deleted rows. If nothing is left to watch, the
            ' engine is stopped.
            If wndMain.bINSTANCE_CONTROLLING_ENGINE_Running = True Then
                wndMain.INSTANCE_CONTROLLING_ENGINE_DeleteList()
                wndMain.INSTANCE_CONTROLLING_ENGINE_CreateList()
                If oINSTANCE_CONTROLLING_List.Count = 0 Then INSTANCE_CONTROLLING_ENGINE_Stop(False, True)
            End If

        ElseIf mnuSectionInstanceLaunching.Checked = True Then
            ' Same step-back removal as Controlling, but the Launching status is in column 1.
            Dim intCount As Integer = -1
            Do Until intCount = Me.lstvLaunching.Items.Count - 1
                intCount += 1
                If Me.lstvLaunching.Items(intCount).SubItems(1).Text = "Disabled" Then
                    Me.lstvLaunching.Items.RemoveAt(intCount)
                    intCount -= 1
                End If
            Loop
            Call ListView_SelectItem(Me.lstvLaunching, 0)

        ElseIf mnuSectionInstanceMemory.Checked = True Then
            ' Same step-back removal, reading the Memory status from subitem 3.
            Dim intCount As Integer = -1
            Do Until intCount = Me.lstvMemory.Items.Count - 1
                intCount += 1
                If Me.lstvMemory.Items(intCount).SubItems(3).Text = "Disabled" Then
                    Me.lstvMemory.Items.RemoveAt(intCount)
                    intCount -= 1
                End If
            Loop
            Call ListView_SelectItem(Me.lstvMemory, 0)

            ' The running memory engine is rebuilt from the edited list and stopped when that list
            ' comes out empty.
            If wndMain.bINSTANCE_MEMORY_ENGINE_Running = True Then
                wndMain.INSTANCE_MEMORY_ENGINE_DeleteList()
                wndMain.INSTANCE_MEMORY_ENGINE_CreateList()
                If oINSTANCE_MEMORY_List.Count = 0 Then INSTANCE_MEMORY_ENGINE_Stop(False, True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rows count as duplicates by column 0 (the name) in Controlling and Memory, but by column 2
    ''' (the path) in Launching. So two launch rows with the same name but different paths both
    ''' stay.
    ''' </summary>
    Private Sub mnuDeleteDuplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteDuplicate.Click

        If wndCheckProtection(False) = DialogResult.No Then Exit Sub

        If mnuSectionInstanceControlling.Checked = True Then
            Call ListView_RemoveDuplicates(Me.lstvControlling, 0, True)
            Call ListView_SelectItem(Me.lstvControlling, 0)

            ' Removing rows changes what the engine should watch, so its list is rebuilt the same
            ' way as after deleting disabled rows.
            If wndMain.bINSTANCE_CONTROLLING_ENGINE_Running = True Then
                wndMain.INSTANCE_CONTROLLING_ENGINE_DeleteList()
                wndMain.INSTANCE_CONTROLLING_ENGINE_CreateList()
                If oINSTANCE_CONTROLLING_List.Count = 0 Then INSTANCE_CONTROLLING_ENGINE_Stop(False, True)
            End If

        ElseIf mnuSectionInstanceLaunching.Checked = True Then
            Call ListView_RemoveDuplicates(Me.lstvLaunching, 2, True)
            Call ListView_SelectItem(Me.lstvLaunching, 0)

        ElseIf mnuSectionInstanceMemory.Checked = True Then
            Call ListView_RemoveDuplicates(Me.lstvMemory, 0, True)
            Call ListView_SelectItem(Me.lstvMemory, 0)

            If wndMain.bINSTANCE_MEMORY_ENGINE_Running = True Then
                wndMain.INSTANCE_MEMORY_ENGINE_DeleteList()
                wndMain.INSTANCE_MEMORY_ENGINE_CreateList()
                If oINSTANCE_MEMORY_List.Count = 0 Then INSTANCE_MEMORY_ENGINE_Stop(False, True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds a row to the checked section for each running process except this application's own. A
    ''' row is marked "Enabled" only when the EnableOnInstallPrograms setting is true and that
    ''' section's engine is not running; otherwise it is "Disabled".
    ''' </summary>
    Private Sub mnuInstallPrograms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInstallPrograms.Click

        If wndCheckProtection(False) = DialogResult.No Then Exit Sub

        If mnuSectionInstanceControlling.Checked = True Then
            Dim mMods As ProcessModule
            Dim pss As Process()
            Dim ps As Process
            Dim strProcessName As String
            Dim intTotalProcessesOpen As Integer

            ' Takes one snapshot of the processes. Processes that start after this call are not
            ' listed.
            pss = System.Diagnostics.Process.GetProcesses
            For Each ps In pss
                ' Keeps the window responsive while the loop runs, which also lets other menu
                ' handlers run in the middle of it.
                Application.DoEvents()
                ' A process that ends while the list is read is left out, and the others are
                ' still listed.
                Try
                    ' InStr returns 0 when the assembly name is not found, so this skips,
                    ' case-insensitively, any process whose name contains it.
                    If InStr(ps.ProcessName.ToLower, My.Application.Info.AssemblyName.ToLower) = 0 Then
                        ' Reading MainModule can throw for processes this one cannot inspect. The
                        ' name then falls back to ProcessName.
                        Try
                            mMods = ps.MainModule
                            strProcessName = mMods.ModuleName
                        Catch
                            strProcessName = ""
                        End Try
                        If strProcessName = "" Then strProcessName = ps.ProcessName
                        ' The running-instance count is stored as text in the row. A name that now
                        ' shows zero instances is not added.
                        intTotalProcessesOpen = Process_NumberOpen(strProcessName)
                        If intTotalProcessesOpen > 0 Then
                            ' The setting is read as a string and defaults to "0", which CBool
                            ' turns into False.
                            If CBool(oXML.Read("Settings", "EnableOnInstallPrograms", "0")) = True AndAlso bINSTANCE_CONTROLLING_ENGINE_Running = False Then
                                ' The extension goes in its own column, trimmed and lower-cased,
                                ' and is empty when the name has none, as with names taken from
                                ' ProcessName.
                                If File_Extension(strProcessName) = "" Then
                                    INSTANCE_CONTROLLING_Add(strProcessName.Trim, "", intTotalProcessesOpen.ToString, "Enabled")
                                Else
                                    INSTANCE_CONTROLLING_Add(strProcessName.Trim, File_Extension(strProcessName).Trim.ToLower, intTotalProcessesOpen.ToString, "Enabled")
                                End If
                            Else
                                If File_Extension(strProcessName) = "" Then
                                    INSTANCE_CONTROLLING_Add(strProcessName.Trim, "", intTotalProcessesOpen.ToString, "Disabled")
                                Else
                                    INSTANCE_CONTROLLING_Add(strProcessName.Trim, File_Extension(strProcessName).Trim.ToLower, intTotalProcessesOpen.ToString, "Disabled")
                                End If
                            End If
                        End If
                    End If
                Catch exProcess As Exception
                End Try
            Next

        ElseIf mnuSectionInstanceLaunching.Checked = True Then
            ' Launching rows need a full file path. Processes whose main module cannot be read get
            ' an empty path and are skipped, not given a fallback name.
            Dim MainMod As ProcessModule
            Dim pss As Process()
            Dim ps As Process
            Dim strFilePath As String
            pss = System.Diagnostics.Process.GetProcesses
            For Each ps In pss
                Application.DoEvents()
                ' A process that ends while the list is read is left out, and the others are
                ' still listed.
                Try
                    If InStr(ps.ProcessName.ToLower, My.Application.Info.AssemblyName.ToLower) = 0 Then
                        Try
                            MainMod = ps.MainModule
                            strFilePath = MainMod.FileName
                        Catch
                            strFilePath = ""
                        End Try
                        If strFilePath.Length > 0 Then
                            If CBool(oXML.Read("Settings", "EnableOnInstallPrograms", "0")) = True AndAlso bINSTANCE_LAUNCHING_ENGINE_Running = False Then
                                ' Options are empty and the window state is "Normal", the values
                                ' the launch timer reads back from columns 3 and 4.
                                INSTANCE_LAUNCHING_Add(strFilePath, "", "Enabled", "Normal")
                            Else
                                INSTANCE_LAUNCHING_Add(strFilePath, "", "Disabled", "Normal")
                            End If
                        End If
                    End If
                Catch exProcess As Exception
                End Try
            Next

        ElseIf mnuSectionInstanceMemory.Checked = True Then
            ' Memory rows hold the process name, its extension and its working-set size in
            ' megabytes as text.
            Dim mMods As ProcessModule
            Dim pss As Process()
            Dim ps As Process
            Dim strProcessName As String
            Dim intProcessMemory As Integer
            Dim strProcessMemory As String
            pss = System.Diagnostics.Process.GetProcesses
            For Each ps In pss
                Application.DoEvents()
                ' A process that ends while the list is read is left out, and the others are
                ' still listed.
                Try
                    If InStr(ps.ProcessName.ToLower, My.Application.Info.AssemblyName.ToLower) = 0 Then
                        Try
                            mMods = ps.MainModule
                            strProcessName = mMods.ModuleName
                        Catch
                            strProcessName = ""
                        End Try
                        If strProcessName = "" Then strProcessName = ps.ProcessName
                        ' WorkingSet64 is in bytes. Dividing by 1024 gives kilobytes, and CInt
                        ' rounds to a whole number. Dividing by 1024 again gives megabytes.
                        ' Example: 524,288 bytes becomes 512 KB, which is 0.5 MB and is shown as
                        ' "0.5". 157,286,400 bytes becomes 153,600 KB, which is 150 MB and is
                        ' shown as "150".
                        intProcessMemory = CInt(ps.WorkingSet64 / 1024)
                        ' Below 1 MB two decimals are kept, so small processes do not round to 0.
                        ' From 1 MB up the value is rounded to a whole number, with halves rounded
                        ' away from zero.
                        If intProcessMemory / 1024 < 1 Then
                            strProcessMemory = CStr(Math.Round(intProcessMemory / 1024, 2, MidpointRounding.AwayFromZero))
                        Else
                            strProcessMemory = CStr(Math.Round(intProcessMemory / 1024, 0, MidpointRounding.AwayFromZero))
                        End If
                        ' Same Enabled/Disabled rule as the other sections, tested against the
                        ' memory engine's running flag.
                        If CBool(oXML.Read("Settings", "EnableOnInstallPrograms", "0")) = True AndAlso bINSTANCE_MEMORY_ENGINE_Running = False Then
                            If File_Extension(strProcessName) = "" Then
                                INSTANCE_MEMORY_Add(strProcessName.Trim, "", strProcessMemory, "Enabled")
                            Else
                                INSTANCE_MEMORY_Add(strProcessName.Trim, File_Extension(strProcessName).Trim.ToLower, strProcessMemory, "Enabled")
                            End If
                        Else
                            If File_Extension(strProcessName) = "" Then
                                INSTANCE_MEMORY_Add(strProcessName.Trim, "", strProcessMemory, "Disabled")
                            Else
                                INSTANCE_MEMORY_Add(strProcessName.Trim, File_Extension(strProcessName).Trim.ToLower, strProcessMemory, "Disabled")
                            End If
                        End If
                    End If
                Catch exProcess As Exception
                End Try
            Next

        End If

    End Sub
#End Region

#Region "Functions/Subs: Protect Menu"
    ''' <summary>
    ''' The menu caption holds the state: "&amp;Protect..." means the program is not protected, and
    ''' any other caption means unprotect.
    ''' </summary>
    Private Sub mnuProtect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProtect.Click

        If mnuProtect.Text = "&Protect..." Then
            ' The prompt appears when at least one of the three engines is stopped. With the
            ' prompt turned off in settings, the answer is taken as Yes.
            If bINSTANCE_CONTROLLING_ENGINE_Running = False Or bINSTANCE_LAUNCHING_ENGINE_Running = False Or bINSTANCE_MEMORY_ENGINE_Running = False Then
                Dim dlgResult As DialogResult
                If CBool(oXML.Read("Settings", "ShowProtectConfirmationForEngines", "1")) = True Then
                    Dim strText As String
                    strText = "You have not started any engines." & vbNewLine & vbNewLine
                    strText = strText & "Would you like to start the engines before protecting ZALTAZO?"
                    Dim wnd As New FrmMessageBox
                    ' Passes the settings section and key, the check-box caption and the current
                    ' setting value to the message form, together with the Yes/No button set.
                    wnd.Message("Settings", "ShowProtectConfirmationForEngines", strText, "Start Engines Confirmation", "Always show this message...", True, CBool(oXML.Read("Settings", "ShowProtectConfirmationForEngines", "1")), FrmMessageBox.ButtonTypes.YesNo)
                    dlgResult = wnd.ShowDialog
                Else
                    dlgResult = DialogResult.Yes
                End If
                If dlgResult = Windows.Forms.DialogResult.Yes Then
                    ' All three engines are started in turn with the same arguments, including
                    ' those that were already running.
                    Call INSTANCE_CONTROLLING_ENGINE_Start(ENGINE_HowToStart.Normal, False)
                    Call INSTANCE_LAUNCHING_ENGINE_Start(ENGINE_HowToStart.Normal, False)
                    Call INSTANCE_MEMORY_ENGINE_Start(ENGINE_HowToStart.Normal, False)
                End If
            End If
            ' Protection is switched on whether the user answered Yes or No.
            bIsProtected = True
        Else
            ' Leaving protection needs wndCheckProtection(True) to return something other than No
            ' first.
            If wndCheckProtection(True) = DialogResult.No Then Exit Sub
            bIsProtected = False
        End If
    End Sub

    Private Sub mnuCreatePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCreatePassword.Click

        ' The menu caption decides between the create form and the change form.
        If mnuCreatePassword.Text = "&Create Password..." Then
            Dim wnd As New FrmCreatePassword
            wnd.ShowDialog()
            wnd = Nothing
        Else
            Dim wnd As New FrmChangePassword
            wnd.ShowDialog()
            wnd = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Clears the password in memory and writes empty values for both Password and PasswordHint to
    ''' the settings file, but only after the protection check passes.
    ''' </summary>
    Private Sub mnuReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReset.Click

        If wndCheckProtection(True) = DialogResult.No Then Exit Sub
        strPassword = ""
        bIsProtected = False
        oXML.Write("Settings", "Password", "")
        oXML.Write("Settings", "PasswordHint", "")

    End Sub
#End Region

#Region "Functions/Subs: Timer System Tray Launch"
    Private Sub tmrLaunching_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLaunching.Tick

        ' Any exception ends this tick quietly, and the next tick scans the whole list again.
        Try
            Dim intProgramLaunchedCount As Integer
            Dim strProgramLaunchedList As String
            Dim strProgramName As String
            intProgramLaunchedCount = 0
            strProgramLaunchedList = ""
            For a As Integer = 0 To Me.lstvLaunching.Items.Count - 1
                ' The row's text in column 0 is the name used to count running instances.
                strProgramName = Me.lstvLaunching.Items(a).Text
                ' An Enabled row (column 1) is relaunched only when no running copy of it is found.
                ' Column 2 holds the path, column 3 the options, and column 4 the window state.
                If Me.lstvLaunching.Items(a).SubItems(1).Text = "Enabled" AndAlso Process_NumberOpen(strProgramName) = 0 Then
                    Dim strLaunchFilePath As String
                    Dim strLaunchOption As String
                    Dim strLaunchState As String
                    strLaunchFilePath = Me.lstvLaunching.Items(a).SubItems(2).Text
                    strLaunchOption = Me.lstvLaunching.Items(a).SubItems(3).Text
                    strLaunchState = Me.lstvLaunching.Items(a).SubItems(4).Text
                    If File.Exists(strLaunchFilePath) Then
                        If strLaunchState = "Normal" Then Call wndProcessStart(strLaunchFilePath, strLaunchOption, ProcessWindowStyle.Normal, False)
                        If strLaunchState = "Maximized" Then Call wndProcessStart(strLaunchFilePath, strLaunchOption, ProcessWindowStyle.Maximized, False)
                        If strLaunchState = "Minimized" Then Call wndProcessStart(strLaunchFilePath, strLaunchOption, ProcessWindowStyle.Minimized, False)
                        ' A row with an empty state is launched as Normal, and "Normal" is written
                        ' back so later ticks find a set value.
                        If strLaunchState = "" Then
                            Call wndProcessStart(strLaunchFilePath, strLaunchOption, ProcessWindowStyle.Normal, False)
                            Me.lstvLaunching.Items(a).SubItems(4).Text = "Normal"
                        End If
                        Call history_Add(strLaunchFilePath & " was successfully re-launched.")
                        intProgramLaunchedCount += 1
                        ' Names are joined with line breaks to build the balloon text.
                        If strProgramLaunchedList = "" Then
                            strProgramLaunchedList = strProgramName
                        Else
                            strProgramLaunchedList = strProgramLaunchedList & vbNewLine & strProgramName
                        End If
                    Else
                        Call history_Add(strLaunchFilePath & " could not be re-launched.")
                    End If
                End If
            Next
            ' The balloon appears only when at least one program was relaunched, the confirmation
            ' menu item is checked, and StartUp/ShowSystemTrayWarning is true (default "1").
            If intProgramLaunchedCount > 0 Then
                If Me.mnuShowInstanceLaunchedConfirmation.Checked = True Then
                    If CBool(oXML.Read("StartUp", "ShowSystemTrayWarning", "1")) = True Then
                        Dim strText As String
                        strText = "ZALTAZO has re-launched the listed program(s):" & vbNewLine & vbNewLine
                        strText = strText & strProgramLaunchedList & vbNewLine & vbNewLine
                        strText = strText & "(Right click and select 'Exit' from the context menu if you want to close ZALTAZO, or 'Open' to re-open it)"
                        Me.niSystemTray.BalloonTipText = strText
                        Me.niSystemTray.BalloonTipTitle = "ZALTAZO Launch Confirmation:"
                        Me.niSystemTray.BalloonTipIcon = ToolTipIcon.Info
                        Me.niSystemTray.ShowBalloonTip(5)
                    End If
                End If
            End If
        Catch
        End Try

    End Sub
#End Region

#Region "Functions/Subs: Cut, Copy, Paste, Select All"
    ''' <summary>
    ''' Cut clears the section's copied collection, then moves each selected row into it and out of
    ''' the list view, using the same step-back index as deleting disabled rows.
    ''' </summary>
    Private Sub mnuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCut.Click

        If wndCheckProtection(False) = DialogResult.No Then Exit Sub

        If mnuSectionInstanceControlling.Checked = True Then
            Try
                Dim intCount As Integer = -1
                ' Clearing first means Paste brings back only the latest cut or copy.
                oIC_Copied.Clear()
                Do Until intCount = Me.lstvControlling.Items.Count - 1
                    intCount += 1
                    If Me.lstvControlling.Items(intCount).Selected = True Then
                        ' This stores the row object itself, not a copy.
                        oIC_Copied.Add(Me.lstvControlling.Items.Item(intCount))
                        Me.lstvControlling.Items.RemoveAt(intCount)
                        intCount -= 1
                    End If
                Loop

                ' Rows were removed, so a running controlling engine is rebuilt and stopped if
                ' nothing is left.
                If wndMain.bINSTANCE_CONTROLLING_ENGINE_Running = True Then
                    wndMain.INSTANCE_CONTROLLING_ENGINE_DeleteList()
                    wndMain.INSTANCE_CONTROLLING_ENGINE_CreateList()
                    If oINSTANCE_CONTROLLING_List.Count = 0 Then INSTANCE_CONTROLLING_ENGINE_Stop(False, True)
                End If
            Catch ex As Exception
            End Try

        ElseIf mnuSectionInstanceLaunching.Checked = True Then
            Try
                Dim intCount As Integer = -1
                ' Launching rows are cut the same way. No engine refresh follows here.
                oIL_Copied.Clear()
                Do Until intCount = Me.lstvLaunching.Items.Count - 1
                    intCount += 1
                    If Me.lstvLaunching.Items(intCount).Selected = True Then
                        oIL_Copied.Add(Me.lstvLaunching.Items.Item(intCount))
                        Me.lstvLaunching.Items.RemoveAt(intCount)
                        intCount -= 1
                    End If
                Loop
            Catch ex As Exception
            End Try

        ElseIf mnuSectionInstanceMemory.Checked = True Then
            Try
                Dim intCount As Integer = -1
                ' Memory rows are cut the same way, followed by a refresh of the memory engine.
                oIM_Copied.Clear()
                Do Until intCount = Me.lstvMemory.Items.Count - 1
                    intCount += 1
                    If Me.lstvMemory.Items(intCount).Selected = True Then
                        oIM_Copied.Add(Me.lstvMemory.Items.Item(intCount))
                        Me.lstvMemory.Items.RemoveAt(intCount)
                        intCount -= 1
                    End If
                Loop

                If wndMain.bINSTANCE_MEMORY_ENGINE_Running = True Then
                    wndMain.INSTANCE_MEMORY_ENGINE_DeleteList()
                    wndMain.INSTANCE_MEMORY_ENGINE_CreateList()
                    If oINSTANCE_MEMORY_List.Count = 0 Then INSTANCE_MEMORY_ENGINE_Stop(False, True)
                End If
            Catch ex As Exception
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Copy fills the same collection as Cut but leaves the rows in the list view.
    ''' </summary>
    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click

        If wndCheckProtection(False) = DialogResult.No Then Exit Sub

        If mnuSectionInstanceControlling.Checked = True Then
            Try
                ' Earlier copied rows are dropped, so only the current selection is kept.
                oIC_Copied.Clear()
                For a As Integer = 0 To Me.lstvControlling.Items.Count - 1
                    If Me.lstvControlling.Items(a).Selected = True Then
                        oIC_Copied.Add(Me.lstvControlling.Items.Item(a))
                    End If
                Next
            Catch ex As Exception
            End Try

        ElseIf mnuSectionInstanceLaunching.Checked = True Then
            Try
                oIL_Copied.Clear()
                For a As Integer = 0 To Me.lstvLaunching.Items.Count - 1
                    If Me.lstvLaunching.Items(a).Selected = True Then
                        oIL_Copied.Add(Me.lstvLaunching.Items.Item(a))
                    End If
                Next
            Catch ex As Exception
            End Try

        ElseIf mnuSectionInstanceMemory.Checked = True Then
            Try
                oIM_Copied.Clear()
                For a As Integer = 0 To Me.lstvMemory.Items.Count - 1
                    If Me.lstvMemory.Items(a).Selected = True Then
                        oIM_Copied.Add(Me.lstvMemory.Items.Item(a))
                    End If
                Next
            Catch ex As Exception
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Paste adds each stored row whose text is not already found in column 0 of the section's
    ''' list, so a name already present is skipped.
    ''' </summary>
    Private Sub mnuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaste.Click

        If wndCheckProtection(False) = DialogResult.No Then Exit Sub

        If mnuSectionInstanceControlling.Checked = True Then
            Try
                For a As Integer = 0 To oIC_Copied.Count - 1
                    ' The name is the only thing compared, so a row with the same name but
                    ' different other columns is still skipped.
                    If ListView_FindItem(Me.lstvControlling, CType(oIC_Copied.Item(a), ListViewItem).Text, 0, False, False, False) = False Then
                        Me.lstvControlling.Items.Add(CType(oIC_Copied.Item(a), ListViewItem))
                    End If
                Next

                ' The engine is rebuilt only after all rows are added. If an exception stops the
                ' loop early, the rows added so far stay and this rebuild is skipped.
                If wndMain.bINSTANCE_CONTROLLING_ENGINE_Running = True Then
                    wndMain.INSTANCE_CONTROLLING_ENGINE_DeleteList()
                    wndMain.INSTANCE_CONTROLLING_ENGINE_CreateList()
                    If oINSTANCE_CONTROLLING_List.Count = 0 Then INSTANCE_CONTROLLING_ENGINE_Stop(False, True)
                End If

            Catch ex As Exception
            End Try

        ElseIf mnuSectionInstanceLaunching.Checked = True Then
            Try
                For a As Integer = 0 To oIL_Copied.Count - 1
                    ' In Launching, duplicates are also judged by column 0 here, unlike Delete
                    ' Duplicate, which compares the path column.
                    If ListView_FindItem(Me.lstvLaunching, CType(oIL_Copied.Item(a), ListViewItem).Text, 0, False, False, False) = False Then
                        Me.lstvLaunching.Items.Add(CType(oIL_Copied.Item(a), ListViewItem))
                    End If
                Next
            Catch ex As Exception
            End Try

        ElseIf mnuSectionInstanceMemory.Checked = True Then
            Try
                For a As Integer = 0 To oIM_Copied.Count - 1
                    If ListView_FindItem(Me.lstvMemory, CType(oIM_Copied.Item(a), ListViewItem).Text, 0, False, False, False) = False Then
                        Me.lstvMemory.Items.Add(CType(oIM_Copied.Item(a), ListViewItem))
                    End If
                Next

                ' A running memory engine is rebuilt from the pasted list, the same way as
                ' Controlling.
                If wndMain.bINSTANCE_MEMORY_ENGINE_Running = True Then
                    wndMain.INSTANCE_MEMORY_ENGINE_DeleteList()
                    wndMain.INSTANCE_MEMORY_ENGINE_CreateList()
                    If oINSTANCE_MEMORY_List.Count = 0 Then INSTANCE_MEMORY_ENGINE_Stop(False, True)
                End If

            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Selects every row in the checked section. Focus is moved to that list so its rows and the
    ''' selection are shown as active.
    ''' </summary>
    Private Sub mnuSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click

        If wndCheckProtection(False) = DialogResult.No Then Exit Sub

        If mnuSectionInstanceControlling.Checked = True Then
            For a As Integer = 0 To Me.lstvControlling.Items.Count - 1
                Me.lstvControlling.Items.Item(a).Selected = True
            Next
            Me.lstvControlling.Focus()

        ElseIf mnuSectionInstanceLaunching.Checked = True Then
            For a As Integer = 0 To Me.lstvLaunching.Items.Count - 1
                Me.lstvLaunching.Items.Item(a).Selected = True
            Next
            Me.lstvLaunching.Focus()

        ElseIf mnuSectionInstanceMemory.Checked = True Then
            For a As Integer = 0 To Me.lstvMemory.Items.Count - 1
                Me.lstvMemory.Items.Item(a).Selected = True
            Next
            Me.lstvMemory.Focus()

        End If

    End Sub
#End Region

End Class
