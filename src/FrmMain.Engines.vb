Option Strict On
Option Explicit On
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Instance Controlling Engine:"
    ''' <summary>
    ''' This procedure takes all the items in the 'Instance Controlling'
    ''' list view and will start to monitor them.
    ''' </summary>
    Public Sub INSTANCE_CONTROLLING_ENGINE_Start(Optional ByVal eStart As ENGINE_HowToStart = ENGINE_HowToStart.Normal, Optional ByVal bShowErrors As Boolean = True)

        ' Declarations
        Dim bStart As Boolean
        ' Becomes True when any enabled row already has more copies running than it allows. Only
        ' then is the user asked to confirm.
        Dim bIsOpen As Boolean = False

        bStart = True

        Dim strWarning As String

        Try

            ' The scan below calls Application.DoEvents, which lets queued timer ticks run.
            ' Stopping both timers keeps their Tick handlers out of the scan and the list build.
            tmrTimer.Enabled = False
            tmrMenuText.Enabled = False

            ' Check to see if any of the programs listed have already have instances over their allowed limit.
            Dim intAllowed As Integer
            Dim strProcess As String
            Dim strExtension As String
            Dim strProgram As String

            ' Start fetching items.
            For i As Integer = 0 To lstvControlling.Items.Count - 1
                strProgram = lstvControlling.Items(i).Text
                strExtension = lstvControlling.Items(i).SubItems(1).Text
                ' CInt throws on text that is not a number. The Catch then stops the engine, which
                ' unwinds any monitors already started.
                intAllowed = CInt(lstvControlling.Items(i).SubItems(2).Text)

                ' Is there a extension attached. If so, combine them.
                If strExtension <> "" Then
                    strProcess = strProgram.ToLower & "." & strExtension.ToLower
                Else
                    strProcess = strProgram.ToLower
                End If

                ' The limit is strict: with Allowed = 2, three running copies trigger the prompt
                ' and two do not. The process scan still runs for disabled rows, because the
                ' status test comes second.
                If (Process_NumberOpen(strProcess) > intAllowed) AndAlso (lstvControlling.Items(i).SubItems(3).Text = "Enabled") Then
                    bIsOpen = True
                End If
            Next

            ' If there is, get user confirmation.
            If bIsOpen = True Then
                strWarning = "Some of the programs listed have already exceeded thier instances allowed.  Starting the engine will close all newer instances automatically." & vbNewLine & vbNewLine
                strWarning &= "Are you sure you want to start the engine?"
                ' Display the warning.
                Dim FrmWarning As New FrmMessageBox
                FrmWarning.Message("", "", strWarning, "Start Engine Confirmation", "Always show this message...", False, True, FrmMessageBox.ButtonTypes.YesNo)
                ' Only an explicit No cancels. Any other result from the dialog goes on to start
                ' the engine.
                If FrmWarning.ShowDialog = Windows.Forms.DialogResult.No Then
                    ' User does not want to continue. So Stop.
                    bStart = False
                End If
            End If

            ' Are we good to continue?
            If bStart Then

                ' Create list
                INSTANCE_CONTROLLING_ENGINE_CreateList()

                ' Did we get a list?
                If oINSTANCE_CONTROLLING_List.Count > 0 Then

                    ' All good. Start 'Instance controlling' Engine.
                    bINSTANCE_CONTROLLING_ENGINE_Running = True

                    ' Set system tray tool tip.
                    wndTrayToolTip()

                    ' Set window state.
                    If eStart = ENGINE_HowToStart.Minimize Then Me.WindowState = FormWindowState.Minimized
                    ' The SystemTray option closes the form. The running flag and tray tooltip are
                    ' already set when this runs.
                    If eStart = ENGINE_HowToStart.SystemTray Then Me.Close()

                    ' Add to history.
                    history_Add("The 'Instance Controlling' engine started.")

                Else

                    ' No, we have no items to montitor.
                    If bShowErrors Then
                        strWarning = "None of the listed programs were able to be monitored." & vbNewLine & vbNewLine
                        strWarning &= "This function will not continue." & vbNewLine
                        ' Display the warning.
                        wndMessage(strWarning, "Start Engine Error")
                    End If

                End If

            End If

            ' Re-enable form and timer.
            tmrTimer.Enabled = True
            tmrMenuText.Enabled = True

        Catch ex As Exception

            If bShowErrors Then
                strWarning = "An error occured while while trying to start the engine." & vbNewLine & vbNewLine
                strWarning &= "This function will not continue." & vbNewLine
                ' Display the warning.
                wndMessage(strWarning, "Start Engine Error")
            End If

            ' A failure at any point, such as a bad Allowed value partway through the rows, aborts
            ' whatever monitors were already started, and the timers run again.
            INSTANCE_CONTROLLING_ENGINE_Stop(True, True)
            tmrTimer.Enabled = True
            tmrMenuText.Enabled = True

        End Try

    End Sub

    ''' <summary>
    ''' This Sub takes all the items in the 'Instance Controlling'
    ''' list view and will stop to monitor them.
    ''' </summary>
    Public Sub INSTANCE_CONTROLLING_ENGINE_Stop(Optional ByVal bShowErrors As Boolean = True, Optional ByVal bGenerateHistory As Boolean = True)

        Try

            ' Delete List
            INSTANCE_CONTROLLING_ENGINE_DeleteList()

            ' Set flag.
            bINSTANCE_CONTROLLING_ENGINE_Running = False

            ' Set system tray tool tip.
            wndTrayToolTip()

            ' Add to history.
            If bGenerateHistory Then history_Add("The 'Instance Controlling' engine stopped.")

        Catch ex As Exception

            ' Display the warning.
            If bShowErrors Then
                Dim strWarning As String
                strWarning = "An error occured while while trying to stop the engine." & vbNewLine & vbNewLine
                strWarning &= "This function will not continue." & vbNewLine
                wndMessage(strWarning, "Stop Engine Error")
            End If

        End Try

    End Sub

    ''' <summary>
    ''' This procedure creates a list of clsProcessesAllowed items and starts
    ''' to montior them.
    ''' </summary>
    Public Sub INSTANCE_CONTROLLING_ENGINE_CreateList()

        ' Start fetching items.
        For i As Integer = 0 To lstvControlling.Items.Count - 1

            ' Declarations
            Dim strProgram As String
            Dim strExtension As String
            Dim strProcess As String

            strProgram = lstvControlling.Items(i).Text
            strExtension = lstvControlling.Items(i).SubItems(1).Text
            Dim oProcesses As New clsProcessesAllowed()

            ' Is there a extension attached. If so, combine them.
            If strExtension <> "" Then
                strProcess = strProgram.ToLower & "." & strExtension.ToLower
            Else
                strProcess = strProgram.ToLower
            End If

            ' Exact, case-sensitive match. A row with any other status text is left out of
            ' monitoring.
            If lstvControlling.Items(i).SubItems(3).Text = "Enabled" Then

                ' Should we add this item?
                With oProcesses
                    .ProcessName = strProcess ' Program and process name.
                    .Allowed = CInt(lstvControlling.Items(i).SubItems(2).Text) ' Allowed
                    .Start() ' Start
                End With

                ' Add to the list.
                oINSTANCE_CONTROLLING_List.Add(oProcesses)

            End If

        Next

    End Sub

    ''' <summary>
    ''' This procedure removes the clsProcessesAllowed items from the list
    ''' and stops to montior them.
    ''' </summary>
    Public Sub INSTANCE_CONTROLLING_ENGINE_DeleteList()

        For i As Integer = 0 To oINSTANCE_CONTROLLING_List.Count - 1
            ' DirectCast assumes this list holds nothing but clsProcessesAllowed, which is all
            ' CreateList ever adds.
            DirectCast(oINSTANCE_CONTROLLING_List(i), clsProcessesAllowed).Abort()
        Next

        ' Delete List.
        oINSTANCE_CONTROLLING_List.Clear()

    End Sub

    '/// <summary>
    '/// This procedure add an item to the 'Instance Controlling' listview.
    '/// </summary>
    Public Function INSTANCE_CONTROLLING_Add(ByVal strProgram As String, ByVal strExtension As String, ByVal strAllowed As String, ByVal strStatus As String) As Boolean

        ' Variables
        Dim lvi As New ListViewItem

        ' Check to se if we have this program.
        If Not ListView_FindItem(lstvControlling, strProgram, 0, False, False, False) Then

            ' Add the program to the list view.
            lvi.Text = File_OnlyFilename(strProgram)
            ' Reached only when no matching row exists. A duplicate returns False and writes no
            ' history.
            lvi.SubItems.Add(strExtension) ' Extension
            lvi.SubItems.Add(strAllowed) ' Allowed
            lvi.SubItems.Add(strStatus) ' checked/unchecked
            lvi.SubItems.Add("Never") ' Last detected.
            ' Groups(0) is Enabled and Groups(1) is Disabled, by the order wndCreateGroup adds
            ' them. Any other status leaves the item ungrouped.
            If strStatus = "Enabled" Then lvi.Group = lstvControlling.Groups(0)
            If strStatus = "Disabled" Then lvi.Group = lstvControlling.Groups(1)
            lstvControlling.Items.Add(lvi)

            ' Add to history.
            history_Add(File_OnlyFilename(strProgram) & " was added to the 'Instance Controlling' list.")

            ' Must have been added correctly
            Return True

        End If

        ' Must have failed.
        Return False

    End Function

#End Region

#Region "Instance Launching Engine:"

    ''' <summary>
    ''' This procedure starts the 'instance Launching' engine.
    ''' </summary>
    Public Sub INSTANCE_LAUNCHING_ENGINE_Start(Optional ByVal eStart As ENGINE_HowToStart = ENGINE_HowToStart.Normal, Optional ByVal bShowErrors As Boolean = True)

        Try

            ' stop timer.
            tmrTimer.Enabled = False
            tmrMenuText.Enabled = False

            ' Start launching timer.
            tmrLaunching.Enabled = True

            ' Set flag.
            bINSTANCE_LAUNCHING_ENGINE_Running = True

            ' Set system tray tool tip.
            wndTrayToolTip()

            ' Enable timer.
            tmrTimer.Enabled = True
            tmrMenuText.Enabled = True

            ' Set window state.
            If eStart = ENGINE_HowToStart.Minimize Then Me.WindowState = FormWindowState.Minimized
            ' The SystemTray option closes the form once the flag and tooltip are already set.
            If eStart = ENGINE_HowToStart.SystemTray Then Me.Close()

            ' Add to history.
            history_Add("The 'Instance Launching' engine started.")

        Catch ex As Exception

            ' Display the warning.
            If bShowErrors Then
                Dim strWarning As String
                strWarning = "An error occured while while trying to start the engine." & vbNewLine & vbNewLine
                strWarning &= "This function will not continue." & vbNewLine
                wndMessage(strWarning, "Start Engine Error")
            End If

            INSTANCE_LAUNCHING_ENGINE_Stop(True, True)

        End Try

    End Sub

    ''' <summary>
    ''' This procedure stops the 'instance Launching' engine.
    ''' </summary>
    Public Sub INSTANCE_LAUNCHING_ENGINE_Stop(Optional ByVal bShowErrors As Boolean = True, Optional ByVal bGenerateHistory As Boolean = True)

        Try

            ' stop launching timer.
            tmrLaunching.Enabled = False

            ' Set flag.
            bINSTANCE_LAUNCHING_ENGINE_Running = False

            ' Set system tray tool tip.
            wndTrayToolTip()

            ' Add to history.
            If bGenerateHistory Then history_Add("The 'Instance Launching' engine stopped.")

        Catch ex As Exception

            ' Display the warning.
            If bShowErrors Then
                Dim strWarning As String
                strWarning = "An error occured while while trying to stop the engine." & vbNewLine & vbNewLine
                strWarning &= "This function will not continue." & vbNewLine
                wndMessage(strWarning, "Stop Engine Error")
            End If

        End Try

    End Sub

    ''' <summary>
    ''' This procedure add an item to the 'Instance Launching' listview.
    ''' </summary>
    Public Function INSTANCE_LAUNCHING_Add(ByVal strFilename As String, ByVal strArguments As String, ByVal strStatus As String, Optional ByVal strLaunch As String = "Normal") As Boolean

        ' Variables
        Dim lvi As New ListViewItem

        ' Check to se if we have this program.
        If Not ListView_FindItem(lstvLaunching, strFilename, 2, False, False, False) Then

            ' Add the program to the list view.
            lvi.Text = System.IO.Path.GetFileName(strFilename)
            lvi.SubItems.Add(strStatus) ' Checked/unchecked
            ' Column 2 holds the full path, and it is what the duplicate check compares. The same
            ' file name from two folders therefore gives two rows.
            lvi.SubItems.Add(strFilename) ' Filename
            lvi.SubItems.Add(strArguments) ' Arguments
            lvi.SubItems.Add(strLaunch) ' Launch

            ' Same group indices as the other lists: 0 is Enabled, 1 is Disabled.
            If strStatus = "Enabled" Then lvi.Group = lstvLaunching.Groups(0)
            If strStatus = "Disabled" Then lvi.Group = lstvLaunching.Groups(1)
            lstvLaunching.Items.Add(lvi)

            ' Add to history.
            history_Add(System.IO.Path.GetFileName(strFilename) & " was added to the 'Instance Launching' list.")

            ' Must have been added correctly
            Return True

        End If

        ' Must have failed.
        Return False

    End Function

#End Region

#Region "Instance Memory Engine:"
    ''' <summary>
    ''' This procedure takes all the items in the 'Instance Memory'
    ''' list view and will start to monitor them.
    ''' </summary>
    Public Sub INSTANCE_MEMORY_ENGINE_Start(Optional ByVal eStart As ENGINE_HowToStart = ENGINE_HowToStart.Normal, Optional ByVal bShowErrors As Boolean = True)

        ' Declarations
        Dim bStart As Boolean
        Dim bIsOpen As Boolean = False

        bStart = True

        Dim strWarning As String

        Try

            ' Check to see if any of the programs listed have already have instances over their allowed limit.
            Dim strProcess As String
            Dim strExtension As String
            Dim strMaxMemoryUse As String
            Dim strProgram As String

            ' Start fetching items.
            For i As Integer = 0 To lstvMemory.Items.Count - 1

                ' Create string that looks like "program.exe"
                strProgram = lstvMemory.Items(i).Text
                strExtension = lstvMemory.Items(i).SubItems(1).Text
                strMaxMemoryUse = lstvMemory.Items(i).SubItems(2).Text

                ' Strip off the MB.
                strMaxMemoryUse = Strings.Left(strMaxMemoryUse, strMaxMemoryUse.Length - 3)

                ' Is there a extension attached. If so, combine them.
                If strExtension <> "" Then
                    strProcess = strProgram.ToLower & "." & strExtension.ToLower
                Else
                    strProcess = strProgram.ToLower
                End If

                ' Both sides are in KB. Example: a "512 MB" row gives 512 * 1024 = 524288. A
                ' process with a 600000000-byte working set gives 600000000 / 1024 = 585937.5,
                ' which is over the limit.
                If (Process_MemoryUse(strProcess) / 1024 > CInt(CDbl(strMaxMemoryUse) * 1024)) AndAlso (lstvMemory.Items(i).SubItems(3).Text = "Enabled") Then
                    bIsOpen = True
                End If
            Next

            ' If there is, get user confirmation.
            If bIsOpen = True Then
                strWarning = "Some of the programs listed have already exceeded thier memory usage allowed.  Starting the engine will close all the instances automatically." & vbNewLine & vbNewLine
                strWarning &= "Are you sure you want to start the engine?"
                ' Display the warning.
                Dim FrmWarning As New FrmMessageBox
                FrmWarning.Message("", "", strWarning, "Start Engine Confirmation", "Always show this message...", False, True, FrmMessageBox.ButtonTypes.YesNo)
                ' Only an explicit No cancels the start.
                If FrmWarning.ShowDialog = System.Windows.Forms.DialogResult.No Then
                    ' User does not want to continue. So Stop.
                    bStart = False
                End If
            End If

            ' Are we good to continue?
            If bStart Then

                ' disable timer.
                tmrTimer.Enabled = False
                ' In this engine the timers stay on during the memory scan above and are stopped
                ' only from here.
                tmrMenuText.Enabled = False

                ' Create list
                INSTANCE_MEMORY_ENGINE_CreateList()

                ' Did we get a list?
                If oINSTANCE_MEMORY_List.Count > 0 Then

                    ' All good. Start 'Instance Memory' Engine.
                    bINSTANCE_MEMORY_ENGINE_Running = True

                    ' Set system tray tool tip.
                    wndTrayToolTip()

                    ' Set window state.
                    If eStart = ENGINE_HowToStart.Minimize Then Me.WindowState = FormWindowState.Minimized
                    If eStart = ENGINE_HowToStart.SystemTray Then Me.Close()

                    ' Add to history.
                    history_Add("The 'Instance Memory' engine started.")

                Else

                    ' No, we have no items to montitor.
                    If bShowErrors Then
                        strWarning = "None of the listed programs were able to be monitored." & vbNewLine & vbNewLine
                        strWarning &= "This function will not continue." & vbNewLine
                        ' Display the warning.
                        wndMessage(strWarning, "Start Engine Error")
                    End If

                End If

            End If

            ' Restart timer.
            tmrTimer.Enabled = True
            tmrMenuText.Enabled = True

        Catch ex As Exception

            If bShowErrors Then
                strWarning = "An error occured while while trying to start the engine." & vbNewLine & vbNewLine
                strWarning &= "This function will not continue." & vbNewLine
                ' Display the warning.
                wndMessage(strWarning, "Start Engine Error")
            End If

            INSTANCE_MEMORY_ENGINE_Stop(True, True)
            tmrTimer.Enabled = True
            tmrMenuText.Enabled = True

        End Try

    End Sub

    ''' <summary>
    ''' This Sub takes all the items in the 'Instance Memory'
    ''' list view and will stop to monitor them.
    ''' </summary>
    Public Sub INSTANCE_MEMORY_ENGINE_Stop(Optional ByVal bShowErrors As Boolean = True, Optional ByVal bGenerateHistory As Boolean = True)

        Try

            ' Delete List
            INSTANCE_MEMORY_ENGINE_DeleteList()

            ' Set flag.
            bINSTANCE_MEMORY_ENGINE_Running = False

            ' Set system tray tool tip.
            wndTrayToolTip()

            ' Add to history.
            If bGenerateHistory Then history_Add("The 'Instance Memory' engine stopped.")

        Catch ex As Exception

            ' Display the warning.
            If bShowErrors Then
                Dim strWarning As String
                strWarning = "An error occured while while trying to stop the engine." & vbNewLine & vbNewLine
                strWarning &= "This function will not continue." & vbNewLine
                wndMessage(strWarning, "Stop Engine Error")
            End If

        End Try

    End Sub

    ''' <summary>
    ''' This procedure creates a list of clsProcessesMemory items and starts
    ''' to montior them.
    ''' </summary>
    Public Sub INSTANCE_MEMORY_ENGINE_CreateList()

        ' Start fetching items.
        For i As Integer = 0 To lstvMemory.Items.Count - 1

            ' Declarations
            Dim strProgram As String
            Dim strExtension As String
            Dim strMaxMemoryUse As String
            Dim strProcess As String

            strProgram = lstvMemory.Items(i).Text
            strExtension = lstvMemory.Items(i).SubItems(1).Text
            Dim oProcess As New clsProcessesMemory()

            ' Is there a extension attached. If so, combine them.
            If strExtension <> "" Then
                strProcess = strProgram.ToLower & "." & strExtension.ToLower
            Else
                strProcess = strProgram.ToLower
            End If

            If lstvMemory.Items(i).SubItems(3).Text = "Enabled" Then

                ' get memory usage.
                strMaxMemoryUse = Strings.Left(lstvMemory.Items(i).SubItems(2).Text, lstvMemory.Items(i).SubItems(2).Text.Length - 3)

                ' Should we add this item?
                With oProcess
                    .ProcessName = strProcess ' Program and process name.
                    ' CInt rounds a fractional limit, e.g. "2.5" becomes 2. The start-up check
                    ' used the exact value instead, so the two can differ by a fraction of a MB.
                    .MaxMemoryUsage = CInt(strMaxMemoryUse) ' Allowed
                    .Start() ' Start
                End With

                ' Add to the list.
                oINSTANCE_MEMORY_List.Add(oProcess)

            End If

        Next

    End Sub

    ''' <summary>
    ''' This procedure removes the clsProcessesMemory items from the list
    ''' and stops to montior them.
    ''' </summary>
    Public Sub INSTANCE_MEMORY_ENGINE_DeleteList()

        For i As Integer = 0 To oINSTANCE_MEMORY_List.Count - 1
            ' DirectCast assumes this list holds nothing but clsProcessesMemory.
            DirectCast(oINSTANCE_MEMORY_List(i), clsProcessesMemory).Abort()
        Next

        ' Delete List.
        oINSTANCE_MEMORY_List.Clear()

    End Sub

    '/// <summary>
    '/// This procedure add an item to the 'Instance Memory' listview.
    '/// </summary>
    Public Function INSTANCE_MEMORY_Add(ByVal strProgram As String, ByVal strExtension As String, ByVal strMemory As String, ByVal strStatus As String) As Boolean

        ' Variables
        Dim lvi As New ListViewItem

        ' Check to se if we have this program.
        If Not ListView_FindItem(lstvMemory, strProgram, 0, False, False, False) Then

            ' Add the program to the list view.
            lvi.Text = File_OnlyFilename(strProgram)
            lvi.SubItems.Add(strExtension) ' Extension
            ' The " MB" suffix must stay exactly three characters, because both memory methods
            ' strip three characters to read the number back.
            lvi.SubItems.Add(strMemory & " MB") ' Max Memory
            lvi.SubItems.Add(strStatus) ' checked/unchecked
            lvi.SubItems.Add("Never") ' Last detected.
            If strStatus = "Enabled" Then lvi.Group = lstvMemory.Groups(0)
            If strStatus = "Disabled" Then lvi.Group = lstvMemory.Groups(1)
            lstvMemory.Items.Add(lvi)

            ' Add to history.
            history_Add(File_OnlyFilename(strProgram) & " was added to the 'Instance Memory' list.")

            ' Must have been added correctly
            Return True

        End If

        ' Must have failed.
        Return False

    End Function

#End Region

#Region "History Procedures:"

    ''' <summary>
    ''' This procedure adds a history item too our History File
    ''' </summary>
    Public Sub history_Add(ByVal strDescription As String)

        ' Add history to list
        Dim lvi As ListViewItem = Me.lstvHistory.Items.Add(CStr(Now))
        lvi.SubItems.Add(strDescription)

    End Sub

#End Region

#Region "Process Procedures:"
    ''' <summary>
    ''' This procedure returns the memory that is being used by a program.
    ''' </summary>
    ''' <param name="strProcessName">The process name of the program. May contain the extension.</param>
    ''' <remarks>If the strProcessName doesn't contain an extension, all loaded 
    ''' processes with that name are compared. If more than 1 process is found, return the 
    ''' largest memory usage.</remarks>
    Public Function Process_MemoryUse(ByVal strProcessName As String) As Long

        ' Declarations.
        Dim MemoryUse As Long = 0

        ' Only a failure to list the processes returns 0 for the whole search.
        Try

            ' Variables
            Dim oPRO() As System.Diagnostics.Process
            Dim oMOD As System.Diagnostics.ProcessModule
            Dim strModuleName As String
            Dim strFileName As String

            ' Get the processes.
            oPRO = System.Diagnostics.Process.GetProcesses

            ' Does the process name contain the extension.
            For Each p As Process In oPRO
                ' A process that ends while the list is read, or whose module or memory can't
                ' be read, is left out, and the scan goes on with the others.
                Try

                    ' With no extension, only the name is compared. Process.ProcessName carries no
                    ' extension, so "notepad" matches every notepad process wherever it runs from.
                    If File_Extension(strProcessName).Trim = "" Then

                        ' NO: Only compare the name.
                        If p.ProcessName.ToLower = strProcessName.ToLower Then

                            ' Force to do some application update events so the program does not lock up when the search takes time.
                            Application.DoEvents()

                            ' Get memory.
                            If p.WorkingSet64 > MemoryUse Then
                                MemoryUse = p.WorkingSet64
                            End If

                        End If

                    Else

                        ' Yes: Only compare with it.
                        If p.ProcessName.ToLower = Strings.Left(strProcessName.ToLower, p.ProcessName.Length) Then

                            ' Force to do some application update events so the program does not lock up when the search takes time.
                            Application.DoEvents()

                            ' Get memory.
                            oMOD = p.MainModule
                            ' Reading MainModule can throw for processes this program may not inspect.
                            ' Such a process is left out.
                            strFileName = oMOD.FileName
                            strModuleName = oMOD.ModuleName

                            ' The name test above only compares the process name with the same number
                            ' of leading characters: "notepad" against "notepad.exe" compares
                            ' "notepad". A shorter name such as "note" also passes that test, so the
                            ' module name, extension included, decides the match.
                            If strModuleName.ToLower = strProcessName.ToLower Then
                                If p.WorkingSet64 > MemoryUse Then
                                    MemoryUse = p.WorkingSet64
                                End If
                            End If

                        End If

                    End If

                Catch exProcess As Exception
                End Try

            Next

            Return MemoryUse

        Catch ex As Exception

            Return 0

        End Try

    End Function

    ''' <summary>
    ''' This procedure returns the number of instances open for a given program.
    ''' </summary>
    ''' <param name="strProcessName">The process name of the program. May contain the extension.</param>
    ''' <remarks>If the strProcessName doesn't contain an extension, all loaded 
    ''' processes with that name are counted.</remarks>
    Public Function Process_NumberOpen(ByVal strProcessName As String) As Integer

        ' Declarations.
        Dim intOpen As Integer = 0

        Try

            ' Variables
            Dim oPRO() As System.Diagnostics.Process
            Dim oMOD As System.Diagnostics.ProcessModule
            Dim strModuleName As String
            Dim strFileName As String

            ' Get the processes.
            oPRO = System.Diagnostics.Process.GetProcesses

            ' Does the process name contain the extension.
            For Each p As Process In oPRO
                ' A process that ends while the list is read, or whose module can't be read,
                ' is not counted, and the scan goes on with the others.
                Try

                    If File_Extension(strProcessName).Trim = "" Then

                        ' NO: Only compare the name.
                        If p.ProcessName.ToLower = strProcessName.ToLower Then

                            ' Force to do some application update events so the program does not lock up when the search takes time.
                            Application.DoEvents()

                            ' Add to open.
                            intOpen += 1

                        End If

                    Else

                        ' Yes: Only compare with it.
                        If p.ProcessName.ToLower = Strings.Left(strProcessName.ToLower, p.ProcessName.Length) Then

                            ' Force to do some application update events so the program does not lock up when the search takes time.
                            Application.DoEvents()

                            ' Get modules.
                            oMOD = p.MainModule
                            ' MainModule can throw for processes this program may not inspect. Such
                            ' a process is not counted.
                            strFileName = oMOD.FileName
                            strModuleName = oMOD.ModuleName

                            ' The full module name, e.g. "notepad.exe", must match. The prefix test
                            ' only narrows the candidates.
                            If strModuleName.ToLower = strProcessName.ToLower Then
                                ' Add to open.
                                intOpen += 1
                            End If

                        End If

                    End If

                Catch exProcess As Exception
                End Try

            Next

            ' A count of 0 from the Catch below, where the processes could not be listed, looks
            ' the same as "none running", so a failed scan never triggers the over-limit prompt.
            Return intOpen

        Catch ex As Exception

            Return 0

        End Try

    End Function

#End Region

    Public Sub wndResize()

        ' A minimised form reports a zero client size, which would give the panels negative sizes.
        If Me.WindowState <> FormWindowState.Minimized Then

            ' Main Form
            If Me.mnuShowStatusBar.Checked Then
                ' Each panel fills the client area to an 8-pixel margin on the right and bottom,
                ' minus the status bar height when the bar is shown.
                Me.pInstanceLaunching.Height = Me.ClientSize.Height - Me.pInstanceLaunching.Top - 8 - Me.pStatusBar.Height
                Me.pInstanceLaunching.Width = Me.ClientSize.Width - Me.pInstanceLaunching.Left - 8

                Me.pInstanceControlling.Height = Me.ClientSize.Height - Me.pInstanceControlling.Top - 8 - Me.pStatusBar.Height
                Me.pInstanceControlling.Width = Me.ClientSize.Width - Me.pInstanceControlling.Left - 8

                Me.pInstanceMemory.Height = Me.ClientSize.Height - Me.pInstanceMemory.Top - 8 - Me.pStatusBar.Height
                Me.pInstanceMemory.Width = Me.ClientSize.Width - Me.pInstanceMemory.Left - 8

                Me.pHistory.Height = Me.ClientSize.Height - Me.pHistory.Top - 8 - Me.pStatusBar.Height
                Me.pHistory.Width = Me.ClientSize.Width - Me.pHistory.Left - 8
            Else
                Me.pInstanceLaunching.Height = Me.ClientSize.Height - Me.pInstanceLaunching.Top - 8
                Me.pInstanceLaunching.Width = Me.ClientSize.Width - Me.pInstanceLaunching.Left - 8

                Me.pInstanceControlling.Height = Me.ClientSize.Height - Me.pInstanceControlling.Top - 8
                Me.pInstanceControlling.Width = Me.ClientSize.Width - Me.pInstanceControlling.Left - 8

                Me.pInstanceMemory.Height = Me.ClientSize.Height - Me.pInstanceMemory.Top - 8
                Me.pInstanceMemory.Width = Me.ClientSize.Width - Me.pInstanceMemory.Left - 8

                Me.pHistory.Height = Me.ClientSize.Height - Me.pHistory.Top - 8
                Me.pHistory.Width = Me.ClientSize.Width - Me.pHistory.Left - 8
            End If

            ' Status bar.
            Me.ssPrograms.Left = Me.pStatusBar.Width - Me.ssPrograms.Width - Me.ssStatus.Left

            ' Buttons
            Me.pSectionPanel.Width = Me.pTop.Width - Me.llInstanceControlling.Width - Me.llInstanceLaunching.Width - Me.llInstanceMemory.Width - Me.llHistory.Width - 72 - picCorner.Width
            ' The corner picture starts where the section panel ends, so the width calculation
            ' above also sets its position.
            picCorner.Left = pSectionPanel.Width

        End If

    End Sub

    ''' <summary>
    ''' This procedure starts any given file of process.
    ''' </summary>
    ''' <param name="strFilename">The filename or process name</param>
    ''' <returns>True = Started/False = Error</returns>
    Public Function wndProcessStart(ByVal strFilename As String, Optional ByVal strArguments As String = "", Optional ByVal oStyle As ProcessWindowStyle = ProcessWindowStyle.Normal, Optional ByVal bUseShell As Boolean = False) As Boolean

        Try

            ' Variables
            Dim oStartInfo As New ProcessStartInfo

            ' Start the process.
            oStartInfo.FileName = strFilename
            oStartInfo.Arguments = strArguments
            ' With bUseShell False, strFilename must be an executable. Opening a document through
            ' its associated program needs True.
            oStartInfo.UseShellExecute = bUseShell
            oStartInfo.WindowStyle = oStyle

            ' Start does not wait for the program. True only means the launch call did not throw.
            System.Diagnostics.Process.Start(oStartInfo)

            Return True

        Catch ex As Exception

            Return False

        End Try

    End Function

    Public Sub wndShowSystemTrayWarning()

        ' Show warning if...
        Dim bShowMessage As Boolean = CBool(oXML.Read("StartUp", "ShowSystemTrayWarning", "1"))
        Dim strMessage As String

        ' CBool turns the stored "1" or "0" into True or False. A stored value that is neither a
        ' number nor True/False makes CBool throw.
        If bShowMessage Then

            strMessage = "ZALTAZO has been minimized to the system tray." & vbNewLine & vbNewLine
            strMessage &= "All entries will continue to run (if the engines are activated)." & vbNewLine & vbNewLine
            strMessage &= "(Right click and select 'Exit' from the context menu if you want to close ZALTAZO, or 'Open' to re-open it)"

            niSystemTray.BalloonTipText = strMessage
            niSystemTray.BalloonTipTitle = "ZALTAZO Still Running:"
            niSystemTray.BalloonTipIcon = ToolTipIcon.Info
            ' The timeout is in milliseconds, and Windows applies its own display rules on top of
            ' it.
            niSystemTray.ShowBalloonTip(5)

        End If

    End Sub

    Public Sub wndSortIntoGroups()

        ' Controlling
        If Me.lstvControlling.Items.Count > 0 Then
            ' Each item is removed and re-added so that its group matches its status column
            ' (column 3 here).
            ' The loop runs over a copy, because the removals change the list's own items.
            For Each lvi As ListViewItem In New ArrayList(Me.lstvControlling.Items)
                lvi.Remove()
                If lvi.SubItems(3).Text = "Enabled" Then lvi.Group = lstvControlling.Groups(0)
                If lvi.SubItems(3).Text = "Disabled" Then lvi.Group = lstvControlling.Groups(1)
                Me.lstvControlling.Items.Add(lvi)
            Next
        End If

        ' Launching
        If Me.lstvLaunching.Items.Count > 0 Then
            For Each lvi As ListViewItem In New ArrayList(Me.lstvLaunching.Items)
                lvi.Remove()
                ' In the launching list the status is read from column 1.
                If lvi.SubItems(1).Text = "Enabled" Then lvi.Group = lstvLaunching.Groups(0)
                If lvi.SubItems(1).Text = "Disabled" Then lvi.Group = lstvLaunching.Groups(1)
                Me.lstvLaunching.Items.Add(lvi)
            Next
        End If

        ' Memory
        If Me.lstvMemory.Items.Count > 0 Then
            For Each lvi As ListViewItem In New ArrayList(Me.lstvMemory.Items)
                lvi.Remove()
                ' In the memory list the status is read from column 3.
                If lvi.SubItems(3).Text = "Enabled" Then lvi.Group = lstvMemory.Groups(0)
                If lvi.SubItems(3).Text = "Disabled" Then lvi.Group = lstvMemory.Groups(1)
                Me.lstvMemory.Items.Add(lvi)
            Next
        End If

    End Sub

    Public Sub wndCreateGroup()

        Dim lvgroupEnabled As New ListViewGroup
        Dim lvgroupDisabled As New ListViewGroup
        ' The order of the Add calls below fixes the indices used everywhere else: Groups(0) is
        ' Enabled and Groups(1) is Disabled.
        lvgroupEnabled.Name = "Enabled"
        lvgroupEnabled.Header = "Enabled:"
        lvgroupDisabled.Name = "Disabled"
        lvgroupDisabled.Header = "Disabled:"

        Me.lstvControlling.Groups.Add(lvgroupEnabled)
        Me.lstvControlling.Groups.Add(lvgroupDisabled)
        ' A group belongs to one list, so the other two lists get groups of their own.
        Me.lstvLaunching.Groups.Add(lvgroupEnabled.Name, lvgroupEnabled.Header)
        Me.lstvLaunching.Groups.Add(lvgroupDisabled.Name, lvgroupDisabled.Header)
        Me.lstvMemory.Groups.Add(lvgroupEnabled.Name, lvgroupEnabled.Header)
        Me.lstvMemory.Groups.Add(lvgroupDisabled.Name, lvgroupDisabled.Header)

    End Sub

End Class
