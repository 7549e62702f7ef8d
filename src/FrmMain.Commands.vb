' Routes the main form's menu, tray, link-label and drag-and-drop events to the three program
' lists (controlling, launching, memory) and to the oXML settings store. Section-aware commands
' pick their list from the Checked state of the section menu items, tested in the order
' controlling, launching, memory, so nothing happens for them while the history section is shown.
' Most handlers that change data or settings first call wndCheckProtection(False) and return when
' it answers No. When the controlling or memory list changes while its engine runs, the engine's
' list is deleted and rebuilt from the list view, and that engine is stopped if the rebuilt list
' is empty. View and option toggles flip the menu check, apply it to the form and store "0" or "1"
' under Settings.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Drag / Drop"

    ''' <summary>
    ''' Shared by the controlling list view and its empty-list link label, so a drop on either adds
    ''' programs. A single file with the wizard setting on opens the add dialog and returns early,
    ''' skipping the engine refresh at the end; every other drop is validated file by file and added
    ''' directly.
    ''' </summary>
    Private Sub lstvControlling_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles llNoControllingPrograms.DragDrop, lstvControlling.DragDrop
        Try
            If wndCheckProtection(False) = Windows.Forms.DialogResult.No Then Exit Sub
            ' GetData returns an Object that is late-bound into a String array. DragEnter only
            ' allows a copy when FileDrop data is present, so other data normally never reaches
            ' this point.
            Dim Files() As String = e.Data.GetData(DataFormats.FileDrop)
            Dim i As Integer
            Dim s_File As String

            ' An empty array goes to the loop branch, which then runs zero times. The single-file
            ' branch below repeats the loop's checks, so any change to the checks has to be made
            ' in both places.
            If Files.Length = 1 Then
                'Well if you really need a Wizard to add a simple program
                'Then this code is going to be yours to modify >:P
                If oXML.Read("Settings", "UseWizardOnDropForInstanceControlling", "0") = True Then
                    'Try to add using wizard.  Even if the drop is invalid, then can add manually ;)
                    Dim s_FileName As String
                    Dim f_ControllingAdd As FrmAddControlling

                    s_FileName = Files(0)
                    f_ControllingAdd = New FrmAddControlling

                    With f_ControllingAdd
                        ' Only the file name with its extension is placed in the dialog, without
                        ' the folder. The launching drop handler passes the full path instead.
                        .txtName.Text = System.IO.Path.GetFileName(s_FileName)

                        .ShowDialog()
                    End With

                    f_ControllingAdd = Nothing
                    Exit Sub
                Else
                    'Try to add normally
                    s_File = Files(0)

                    ' Files with a blank extension are skipped before the disk is touched. Only
                    ' existing files whose extension is exe or dll in any letter case get through,
                    ' so "APP.EXE" is accepted.
                    If File_Extension(s_File).Trim <> "" Then
                        If System.IO.File.Exists(s_File) Then
                            If File_Extension(s_File).ToLower = "exe" Or File_Extension(s_File).ToLower = "dll" Then
                                ' The name and the extension are passed to
                                ' INSTANCE_CONTROLLING_Add as separate values rather than as the
                                ' full path.
                                Dim s_FileName As String = File_OnlyFilename(s_File)
                                Dim s_FileExtension As String = File_Extension(s_File)

                                'Make sure that it's not adding itself
                                If InStr(s_FileName.ToLower, My.Application.Info.AssemblyName.ToLower) = 0 Then
                                    'Doing a DoEvents so we can still do work
                                    'in the background
                                    Application.DoEvents()

                                    ' Each new entry starts as "Enabled", with its instance limit
                                    ' taken from Defaults/InstancesAllowed; "5" is the third
                                    ' argument of that read.
                                    INSTANCE_CONTROLLING_Add(s_FileName, s_FileExtension, oXML.Read("Defaults", "InstancesAllowed", "5"), "Enabled")
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                'Try to add multiple programs at once
                For i = 0 To Files.Length - 1
                    ' The self-check further down uses InStr on lowercased strings, so a name that
                    ' contains the assembly name anywhere is skipped, not only an exact match.
                    s_File = Files(i)

                    If File_Extension(s_File).Trim <> "" Then
                        If System.IO.File.Exists(s_File) Then
                            If File_Extension(s_File).ToLower = "exe" Or File_Extension(s_File).ToLower = "dll" Then
                                Dim s_FileName As String = File_OnlyFilename(s_File)
                                Dim s_FileExtension As String = File_Extension(s_File)

                                'Make sure that it's not adding itself
                                If InStr(s_FileName.ToLower, My.Application.Info.AssemblyName.ToLower) = 0 Then
                                    'Doing a DoEvents so we can still do work
                                    'in the background
                                    Application.DoEvents()

                                    ' Items are added one at a time, so any item already added
                                    ' stays in the list if a later file throws.
                                    INSTANCE_CONTROLLING_Add(s_FileName, s_FileExtension, oXML.Read("Defaults", "InstancesAllowed", "5"), "Enabled")
                                End If
                            End If
                        End If
                    End If
                Next i
            End If

            'If the Instance Controlling Engine is running
            'the new programs will be done controlling
            If wndMain.bINSTANCE_CONTROLLING_ENGINE_Running = True Then
                ' The order matters: the engine's list is dropped and then rebuilt from the
                ' current list view, so the added programs are picked up while the engine keeps
                ' running.
                wndMain.INSTANCE_CONTROLLING_ENGINE_DeleteList()
                wndMain.INSTANCE_CONTROLLING_ENGINE_CreateList()

                ' If the rebuilt list has no entries, the engine is stopped with (False, True),
                ' which differs from the (True, True) used by the Stop command.
                If oINSTANCE_CONTROLLING_List.Count = 0 Then
                    INSTANCE_CONTROLLING_ENGINE_Stop(False, True)
                End If
            End If

        Catch ex As Exception
            ' Any exception ends the whole drop, and the remaining files are not processed.
            Dim MsgText As String

            MsgText = "An error occured while while trying to add the programs." + vbNewLine + vbNewLine
            MsgText += "This function will not continue." + vbNewLine

            wndMessage(MsgText, "Add Programs Error")
        End Try
    End Sub

    ''' <summary>
    ''' Gives copy feedback only for file drops. Anything else shows the no-drop cursor, and then
    ''' DragDrop is not raised.
    ''' </summary>
    Private Sub lstvControlling_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles llNoControllingPrograms.DragEnter, lstvControlling.DragEnter
        Try
            'Make sure what is being dragged is files
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.[Copy]
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            Dim MsgText As String

            MsgText = "An error occured while while trying to add the programs." + vbNewLine + vbNewLine
            MsgText += "This function will not continue." + vbNewLine

            wndMessage(MsgText, "Add Programs Error")
        End Try
    End Sub
#End Region

#Region "Status Enabled / Disabled"

    ''' <summary>
    ''' Sets the status text of every selected row in the active section to "Enabled". The status
    ''' sits in sub-item 3 for the controlling and memory lists but in sub-item 1 for the launching
    ''' list. After each change wndSortIntoGroups regroups the rows, and the controlling and memory
    ''' engines are refreshed.
    ''' </summary>
    Private Sub mnuStatusEnabled_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStatusEnabled.Click
        If wndCheckProtection(False) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim i As Integer
        Dim ii As Integer
        Dim iv As Integer

        'Change the status of the selected items to enabled
        If mnuSectionInstanceControlling.Checked = True Then
            For i = 0 To lstvControlling.Items.Count - 1
                If lstvControlling.Items.Item(i).Selected = True Then
                    ' This exact text is what Delete Enabled and the drop handlers compare against
                    ' or write, so the spelling and case must stay the same across all of them.
                    lstvControlling.Items.Item(i).SubItems(3).Text = "Enabled"
                End If
            Next i

            ' Regroups the rows so that the changed status shows up in the grouping.
            wndSortIntoGroups()

            'If the instance controlling engine is running
            'the programs will be enabled on next loop
            If wndMain.bINSTANCE_CONTROLLING_ENGINE_Running = True Then
                wndMain.INSTANCE_CONTROLLING_ENGINE_DeleteList()
                wndMain.INSTANCE_CONTROLLING_ENGINE_CreateList()

                If oINSTANCE_CONTROLLING_List.Count = 0 Then
                    INSTANCE_CONTROLLING_ENGINE_Stop(False, True)
                End If
            End If
        ElseIf mnuSectionInstanceLaunching.Checked = True Then
            ' The launching branch only regroups; it does not refresh any engine.
            For ii = 0 To lstvLaunching.Items.Count - 1
                If lstvLaunching.Items.Item(ii).Selected = True Then
                    lstvLaunching.Items.Item(ii).SubItems(1).Text = "Enabled"
                End If
            Next ii

            wndSortIntoGroups()
        ElseIf mnuSectionInstanceMemory.Checked = True Then
            ' Works like the controlling branch, but reports to the memory engine through its own
            ' list and stop call.
            For iv = 0 To lstvMemory.Items.Count - 1
                If lstvMemory.Items.Item(iv).Selected = True Then
                    lstvMemory.Items.Item(iv).SubItems(3).Text = "Enabled"
                End If
            Next iv

            wndSortIntoGroups()

            'If the Instance Memory Engine is running
            'the programs will be done optomising the memory
            If wndMain.bINSTANCE_MEMORY_ENGINE_Running = True Then
                wndMain.INSTANCE_MEMORY_ENGINE_DeleteList()
                wndMain.INSTANCE_MEMORY_ENGINE_CreateList()

                If oINSTANCE_MEMORY_List.Count = 0 Then
                    INSTANCE_MEMORY_ENGINE_Stop(False, True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of mnuStatusEnabled_Click that writes "Disabled" into the same status columns.
    ''' Running engines are refreshed, so disabled programs drop out of the rebuilt list, and the
    ''' engine stops if none remain.
    ''' </summary>
    Private Sub mnuStatusDisabled_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStatusDisabled.Click
        If wndCheckProtection(False) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim i As Integer
        Dim ii As Integer
        Dim iv As Integer

        'Change the status of the selected items to disabled
        If mnuSectionInstanceControlling.Checked = True Then
            For i = 0 To lstvControlling.Items.Count - 1
                If lstvControlling.Items.Item(i).Selected = True Then
                    lstvControlling.Items.Item(i).SubItems(3).Text = "Disabled"
                End If
            Next i

            wndSortIntoGroups()

            'If the instance controlling engine is running
            'the programs will no longer be done
            If wndMain.bINSTANCE_CONTROLLING_ENGINE_Running = True Then
                ' Disabling the last enabled program leaves the rebuilt list empty, which leads to
                ' the stop just below.
                wndMain.INSTANCE_CONTROLLING_ENGINE_DeleteList()
                wndMain.INSTANCE_CONTROLLING_ENGINE_CreateList()

                If oINSTANCE_CONTROLLING_List.Count = 0 Then
                    INSTANCE_CONTROLLING_ENGINE_Stop(False, True)
                End If
            End If
        ElseIf mnuSectionInstanceLaunching.Checked = True Then
            For ii = 0 To lstvLaunching.Items.Count - 1
                If lstvLaunching.Items.Item(ii).Selected = True Then
                    lstvLaunching.Items.Item(ii).SubItems(1).Text = "Disabled"
                End If
            Next ii

            wndSortIntoGroups()
        ElseIf mnuSectionInstanceMemory.Checked = True Then
            For iv = 0 To lstvMemory.Items.Count - 1
                If lstvMemory.Items.Item(iv).Selected = True Then
                    lstvMemory.Items.Item(iv).SubItems(3).Text = "Disabled"
                End If
            Next iv

            wndSortIntoGroups()

            'If the Instance Memory Engine is running
            'then the program will no longer be optimised
            If wndMain.bINSTANCE_MEMORY_ENGINE_Running = True Then
                wndMain.INSTANCE_MEMORY_ENGINE_DeleteList()
                wndMain.INSTANCE_MEMORY_ENGINE_CreateList()

                If oINSTANCE_MEMORY_List.Count = 0 Then
                    INSTANCE_MEMORY_ENGINE_Stop(False, True)
                End If
            End If
        End If
    End Sub
#End Region

#Region "View"

    ''' <summary>
    ''' Toggles the status bar and stores "1" or "0" under Settings/ShowStatusBar, then resizes the
    ''' panels for the new visibility.
    ''' </summary>
    Private Sub mnuShowStatusBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowStatusBar.Click
        If wndCheckProtection(False) = Windows.Forms.DialogResult.No Then Exit Sub

        If mnuShowStatusBar.Checked = True Then
            mnuShowStatusBar.Checked = False
            pStatusBar.Visible = False
            oXML.Write("Settings", "ShowStatusBar", "0")
        Else
            mnuShowStatusBar.Checked = True
            pStatusBar.Visible = True
            oXML.Write("Settings", "ShowStatusBar", "1")
        End If

        ' Each of the four panels fills the client area below its top edge with an 8 pixel
        ' margin. For example, with a client height of 600, Top 80 and a 22 pixel status bar, the
        ' height is 600 - 80 - 22 - 8 = 490, or 512 with the bar hidden.
        wndResize()

        ' Repaints the form at once so that the panels resized by wndResize appear without waiting
        ' for the next paint.
        Refresh()
    End Sub

    ''' <summary>
    ''' Shows or hides the column headers on all four list views together and stores the choice as
    ''' Settings/ShowColumnHeaders. When shown, the headers use the Nonclickable style, so a click
    ''' on a header does nothing.
    ''' </summary>
    Private Sub mnuShowColumnHeaders_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowColumnHeaders.Click
        If wndCheckProtection(False) = Windows.Forms.DialogResult.No Then Exit Sub

        If mnuShowColumnHeaders.Checked = True Then
            'Turn off
            mnuShowColumnHeaders.Checked = False

            oXML.Write("Settings", "ShowColumnHeaders", "0")
            lstvControlling.HeaderStyle = ColumnHeaderStyle.None
            lstvLaunching.HeaderStyle = ColumnHeaderStyle.None
            lstvMemory.HeaderStyle = ColumnHeaderStyle.None
            lstvHistory.HeaderStyle = ColumnHeaderStyle.None
        Else
            'Turn on
            mnuShowColumnHeaders.Checked = True

            oXML.Write("Settings", "ShowColumnHeaders", "1")
            lstvControlling.HeaderStyle = ColumnHeaderStyle.Nonclickable
            lstvLaunching.HeaderStyle = ColumnHeaderStyle.Nonclickable
            lstvMemory.HeaderStyle = ColumnHeaderStyle.Nonclickable
            lstvHistory.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' The form is refreshed first, and then each list view is updated so that the header
        ' change is painted at once.
        Me.Refresh()
        lstvControlling.Update()
        lstvLaunching.Update()
        lstvMemory.Update()
        lstvHistory.Update()
    End Sub
#End Region

#Region "Options"

    ''' <summary>
    ''' Applies the toggle straight to TopMost and stores it as Settings/AlwaysOnTop.
    ''' </summary>
    Private Sub mnuAlwaysOnTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAlwaysOnTop.Click
        If wndCheckProtection(False) = Windows.Forms.DialogResult.No Then Exit Sub

        If mnuAlwaysOnTop.Checked = True Then
            mnuAlwaysOnTop.Checked = False
            Me.TopMost = False
            oXML.Write("Settings", "AlwaysOnTop", "0")
        Else
            mnuAlwaysOnTop.Checked = True
            Me.TopMost = True
            oXML.Write("Settings", "AlwaysOnTop", "1")
        End If
    End Sub

    Private Sub mnuNewInstance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNewInstance.Click
        ' Any failure while asking or spawning shows a message.
        Try
            If wndCheckProtection(False) = Windows.Forms.DialogResult.No Then Exit Sub

            Dim MsgText As String
            Dim MsgResult As System.Windows.Forms.DialogResult
            ' A new message box form is created on every call.
            Dim f_MsgBox As New FrmMessageBox

            MsgText = "Spawning a new instance of ZALTAZO might effect some of the settings that are saved in any of the instances currently open." + vbNewLine + vbNewLine
            MsgText += "Are you sure you want to create a new instance?"

            ' Unlike the exit prompt, this call passes an empty section and key, so the
            ' confirmation is not tied to a stored setting.
            f_MsgBox.Message("", "", MsgText, "Spawn New Instance Confirmation", "Always show this message...", False, True, FrmMessageBox.ButtonTypes.YesNo)
            MsgResult = f_MsgBox.ShowDialog()

            If MsgResult = Windows.Forms.DialogResult.Yes Then
                ' The running program's own file is started again, whatever its name or folder.
                Shell("""" & Application.ExecutablePath & """ /new_instance", AppWinStyle.NormalFocus)
            End If
        Catch ex As Exception
            ' The error text is built inline here, while the other handlers build it in a MsgText
            ' variable first.
            wndMessage("An error occured while trying to create a new instance." & vbNewLine & vbNewLine & "This function will not continue." & vbNewLine, "Spawn New Instance Error")
        End Try
    End Sub
#End Region

#Region "Start / Stop"

    ''' <summary>
    ''' Handles both the toolbar label and the menu item. A label click is raised even while the
    ''' menu item is disabled, which is why mnuStart.Enabled is checked below.
    ''' </summary>
    Private Sub mnuStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStart.Click, mnuStart.Click
        If wndCheckProtection(False) = Windows.Forms.DialogResult.No Then Exit Sub

        If mnuStart.Enabled = False Then Exit Sub

        ' The start mode settings are tested in a fixed order: StartNormally, then StartMinimized,
        ' then StartInSystemTray. With StartNormally "0" and StartMinimized "1", the engine starts
        ' minimized, and if none of the three is set it starts normally. The same order is
        ' repeated for each engine.
        If mnuSectionInstanceControlling.Checked = True Then
            If oXML.Read("Engine", "StartNormally", "1") = True Then
                INSTANCE_CONTROLLING_ENGINE_Start(ENGINE_HowToStart.Normal, True)
            ElseIf oXML.Read("Engine", "StartMinimized", "0") = True Then
                INSTANCE_CONTROLLING_ENGINE_Start(ENGINE_HowToStart.Minimize, True)
            ElseIf oXML.Read("Engine", "StartInSystemTray", "0") = True Then
                INSTANCE_CONTROLLING_ENGINE_Start(ENGINE_HowToStart.SystemTray, True)
            Else
                INSTANCE_CONTROLLING_ENGINE_Start(ENGINE_HowToStart.Normal, True)
            End If
        ElseIf mnuSectionInstanceLaunching.Checked = True Then
            If oXML.Read("Engine", "StartNormally", "1") = True Then
                INSTANCE_LAUNCHING_ENGINE_Start(ENGINE_HowToStart.Normal, True)
            ElseIf oXML.Read("Engine", "StartMinimized", "0") = True Then
                INSTANCE_LAUNCHING_ENGINE_Start(ENGINE_HowToStart.Minimize, True)
            ElseIf oXML.Read("Engine", "StartInSystemTray", "0") = True Then
                INSTANCE_LAUNCHING_ENGINE_Start(ENGINE_HowToStart.SystemTray, True)
            Else
                INSTANCE_LAUNCHING_ENGINE_Start(ENGINE_HowToStart.Normal, True)
            End If
        ElseIf mnuSectionInstanceMemory.Checked = True Then
            If oXML.Read("Engine", "StartNormally", "1") = True Then
                INSTANCE_MEMORY_ENGINE_Start(ENGINE_HowToStart.Normal, True)
            ElseIf oXML.Read("Engine", "StartMinimized", "0") = True Then
                INSTANCE_MEMORY_ENGINE_Start(ENGINE_HowToStart.Minimize, True)
            ElseIf oXML.Read("Engine", "StartInSystemTray", "0") = True Then
                INSTANCE_MEMORY_ENGINE_Start(ENGINE_HowToStart.SystemTray, True)
            Else
                INSTANCE_MEMORY_ENGINE_Start(ENGINE_HowToStart.Normal, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stops the engine of the active section with (True, True). The Enabled check again guards the
    ''' label path.
    ''' </summary>
    Private Sub mnuStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblStop.Click, mnuStop.Click
        If wndCheckProtection(False) = Windows.Forms.DialogResult.No Then Exit Sub

        If mnuStop.Enabled = False Then Exit Sub

        If mnuSectionInstanceControlling.Checked = True Then
            INSTANCE_CONTROLLING_ENGINE_Stop(True, True)
        ElseIf mnuSectionInstanceLaunching.Checked = True Then
            INSTANCE_LAUNCHING_ENGINE_Stop(True, True)
        ElseIf mnuSectionInstanceMemory.Checked = True Then
            INSTANCE_MEMORY_ENGINE_Stop(True, True)
        End If
    End Sub
#End Region

#Region "System Tray"

    ''' <summary>
    ''' The tray menu item and a double-click on the tray icon both call wndOpen.
    ''' </summary>
    Private Sub mnuOpenWnd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenWnd.Click
        wndOpen()
    End Sub

    Private Sub niSystemTray_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles niSystemTray.MouseDoubleClick
        wndOpen()
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when at least one of the three engine flags on this form is set
    ''' and Settings/ShowExitConfirmation reads true; otherwise it exits at once. Any exception also
    ''' leads to wndExit, so an error can never block closing.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click, mnuExit2.Click
        Try
            If wndCheckProtection(False) = Windows.Forms.DialogResult.No Then Exit Sub

            If bINSTANCE_CONTROLLING_ENGINE_Running = True Or bINSTANCE_LAUNCHING_ENGINE_Running = True Or bINSTANCE_MEMORY_ENGINE_Running = True Then
                If oXML.Read("Settings", "ShowExitConfirmation", "1") = True Then
                    Dim MsgText As String
                    Dim MsgResult As System.Windows.Forms.DialogResult
                    Dim f_MsgBox As New FrmMessageBox

                    MsgText = "It has been detected that an engine is still running.  Once you close ZALTAZO, all programs will no longer be protected." + vbNewLine + vbNewLine
                    MsgText += "Are you sure you want to close ZALTAZO?"

                    ' Unlike the new-instance prompt, this call passes the ShowExitConfirmation
                    ' section and key together with its current value.
                    f_MsgBox.Message("Settings", "ShowExitConfirmation", MsgText, "Close ZALTAZO Confirmation", "Always show this message...", True, oXML.Read("Settings", "ShowExitConfirmation", "1"), FrmMessageBox.ButtonTypes.YesNo)
                    MsgResult = f_MsgBox.ShowDialog()

                    If MsgResult = Windows.Forms.DialogResult.Yes Then
                        wndExit()
                    Else
                        ' Answering No just returns, and the application keeps running.
                        Exit Sub
                    End If
                Else
                    wndExit()
                End If
            Else
                wndExit()
            End If
        Catch ex As Exception
            wndExit()
        End Try
    End Sub
#End Region

#Region "Toolbar"

    ''' <summary>
    ''' Handles the toolbar label and two menu items; the mnuOptions.Enabled check covers all three
    ''' sources. The options dialog is shown modally, so this handler waits until it closes.
    ''' </summary>
    Private Sub mnuOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOptions.Click, mnuOptions.Click, mnuOptions2.Click
        If wndCheckProtection(False) = Windows.Forms.DialogResult.No Then Exit Sub

        If mnuOptions.Enabled = False Then Exit Sub

        Dim f_Options As FrmOptions
        f_Options = New FrmOptions
        f_Options.ShowDialog()
        f_Options = Nothing
    End Sub

    ''' <summary>
    ''' A maximized window is first restored to normal, because position and size changes do not
    ''' take visible effect while it is maximized. Both branches then set the same values.
    ''' </summary>
    Private Sub mnuCentreWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCentreWindow.Click
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal

            Me.Top = 250
            Me.Left = 250
            ' The window leaves 250 pixels on each side of the working area. For a 1920x1040
            ' working area this gives a width of 1420 and a height of 540.
            Me.Height = Screen.PrimaryScreen.WorkingArea.Height - Me.Top - 250
            Me.Width = Screen.PrimaryScreen.WorkingArea.Width - Me.Left - 250
        Else
            Me.Top = 250
            Me.Left = 250
            Me.Height = Screen.PrimaryScreen.WorkingArea.Height - Me.Top - 250
            Me.Width = Screen.PrimaryScreen.WorkingArea.Width - Me.Left - 250
        End If

        ' Centres on the working area's size. Continuing the example, Left = 960 - 710 = 250 and
        ' Top = 520 - 270 = 250. The / division yields a Double, which is rounded when it is
        ' stored into the Integer property.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width / 2) - (Me.Width / 2)
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height / 2) - (Me.Height / 2)

        ' The new position is saved only when Settings/RememberWindowPosition reads true.
        If oXML.Read("Settings", "RememberWindowPosition", "1") = True Then
            windows_SavePosition(Me, 250)
        End If
    End Sub
#End Region

#Region "No Active Programs"

    ''' <summary>
    ''' Shared by the three "no programs" link labels. The link's LinkData string picks the action:
    ''' "add" or "install" clicks the matching menu item, and any other value does nothing.
    ''' </summary>
    Private Sub lblNoPrograms_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llNoControllingPrograms.LinkClicked, llNoLaunchingPrograms.LinkClicked, llNoMemoryPrograms.LinkClicked
        Dim s_Type As String

        s_Type = e.Link.LinkData

        If s_Type = "add" Then
            ' Returns when the menu item is disabled, so the link cannot get round the menu's
            ' enabled state.
            If mnuAdd.Enabled = False Then Exit Sub

            mnuAdd.PerformClick()
        End If

        If s_Type = "install" Then
            If mnuInstallPrograms.Enabled = False Then Exit Sub

            mnuInstallPrograms.PerformClick()
        End If
    End Sub
#End Region

#Region "wndShow Section"

    ''' <summary>
    ''' Each section menu item and its matching link label pass the same menu, link and panel trio
    ''' to wndShowSection, so both routes lead to the same result.
    ''' </summary>
    Private Sub mnuSectionInstanceControlling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSectionInstanceControlling.Click
        wndShowSection(mnuSectionInstanceControlling, llInstanceControlling, pInstanceControlling)
    End Sub

    Private Sub mnuSectionInstanceLaunching_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSectionInstanceLaunching.Click
        wndShowSection(mnuSectionInstanceLaunching, llInstanceLaunching, pInstanceLaunching)
    End Sub

    Private Sub mnuSectionInstanceMemory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSectionInstanceMemory.Click
        wndShowSection(mnuSectionInstanceMemory, llInstanceMemory, pInstanceMemory)
    End Sub

    Private Sub mnuSectionHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSectionHistory.Click
        wndShowSection(mnuSectionHistory, llHistory, pHistory)
    End Sub

    Private Sub llInstanceControlling_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llInstanceControlling.LinkClicked
        wndShowSection(mnuSectionInstanceControlling, llInstanceControlling, pInstanceControlling)
    End Sub

    Private Sub llInstanceLaunching_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llInstanceLaunching.LinkClicked
        wndShowSection(mnuSectionInstanceLaunching, llInstanceLaunching, pInstanceLaunching)
    End Sub

    Private Sub llInstanceMemory_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llInstanceMemory.LinkClicked
        wndShowSection(mnuSectionInstanceMemory, llInstanceMemory, pInstanceMemory)
    End Sub

    Private Sub llHistory_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llHistory.LinkClicked
        wndShowSection(mnuSectionHistory, llHistory, pHistory)
    End Sub
#End Region

#Region "Windows Drag / Drop"

    ''' <summary>
    ''' Launching counterpart of the controlling drop. The wizard is used only for a single file
    ''' with UseWizardOnDropForInstanceLaunching on; every other drop, including a single file, goes
    ''' through the loop. No engine list is rebuilt afterwards.
    ''' </summary>
    Private Sub lstvLaunching_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstvLaunching.DragDrop, llNoLaunchingPrograms.DragDrop
        Try
            If wndCheckProtection(False) = Windows.Forms.DialogResult.No Then Exit Sub

            Dim Files() As String = e.Data.GetData(DataFormats.FileDrop)
            Dim i As Integer
            Dim s_File As String

            'Well if you really need a Wizard to add a simple program
            'Then this code is going to be yours to modify >:P
            If Files.Length = 1 AndAlso oXML.Read("Settings", "UseWizardOnDropForInstanceLaunching", "0") = True Then
                'Try to add using wizard.  Even if the drop is invalid, then can add manually ;)
                Dim s_FileName As String
                Dim f_LaunchingAdd As FrmAddLaunching

                s_FileName = Files(0)
                f_LaunchingAdd = New FrmAddLaunching

                With f_LaunchingAdd
                    ' The full dropped path is placed in the dialog, not only the file name.
                    .txtName.Text = s_FileName

                    .ShowDialog()
                End With

                f_LaunchingAdd = Nothing
            Else
                'Try to add multiple programs at once
                For i = 0 To Files.Length - 1
                    ' The self-check below tests the whole lowercased path, so a file in a folder
                    ' whose name contains the assembly name is skipped as well.
                    s_File = Files(i)

                    If File_Extension(s_File).Trim <> "" Then
                        If System.IO.File.Exists(s_File) Then
                            If File_Extension(s_File).ToLower = "exe" Or File_Extension(s_File).ToLower = "dll" Then
                                'Make sure that it's not adding itself
                                If InStr(s_File.ToLower, My.Application.Info.AssemblyName.ToLower) = 0 Then
                                    'Doing a DoEvents so we can still do work
                                    'in the background
                                    Application.DoEvents()

                                    ' Launching entries are stored by full path, with an empty
                                    ' second value, status "Enabled" and "Normal" as the fourth
                                    ' value.
                                    INSTANCE_LAUNCHING_Add(s_File, "", "Enabled", "Normal")
                                End If
                            End If
                        End If
                    End If
                Next i
            End If

        Catch ex As Exception
            Dim MsgText As String

            MsgText = "An error occured while while trying to add the programs." + vbNewLine + vbNewLine
            MsgText += "This function will not continue." + vbNewLine

            wndMessage(MsgText, "Add Programs Error")
        End Try
    End Sub

    ''' <summary>
    ''' Same file-only feedback as the controlling list's DragEnter, here for the launching list and
    ''' its empty-list label.
    ''' </summary>
    Private Sub lstvLaunching_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstvLaunching.DragEnter, llNoLaunchingPrograms.DragEnter
        Try
            'Make sure what is being dragged is files
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.[Copy]
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            Dim MsgText As String

            MsgText = "An error occured while while trying to add the programs." + vbNewLine + vbNewLine
            MsgText += "This function will not continue." + vbNewLine

            wndMessage(MsgText, "Add Programs Error")
        End Try
    End Sub
#End Region

#Region "Right-Click"

    ''' <summary>
    ''' Removes every row in the active section whose status text is exactly "Enabled", then selects
    ''' row 0. The controlling and memory engines are refreshed afterwards, and the launching list
    ''' is not.
    ''' </summary>
    Private Sub mnuDeleteEnabled_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteEnabled.Click
        If wndCheckProtection(False) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim i As Integer
        Dim ii As Integer
        Dim iv As Integer

        If mnuSectionInstanceControlling.Checked = True Then
            ' The index starts one before the first row, and the end test runs before each step
            ' forward, so an empty list (Count - 1 = -1) exits at once.
            i = -1
            Do
                If i = lstvControlling.Items.Count - 1 Then Exit Do

                i += 1

                If lstvControlling.Items.Item(i).SubItems(3).Text = "Enabled" Then
                    lstvControlling.Items.RemoveAt(i)

                    ' After a removal the index steps back, so the row that moved into the freed
                    ' slot is checked next. With rows E, D, E the first E is removed, D is kept
                    ' and the last E is removed, leaving only D.
                    i -= 1
                End If
            Loop

            ' Selects the first remaining row once the removals are done.
            ListView_SelectItem(lstvControlling, 0)

            If wndMain.bINSTANCE_CONTROLLING_ENGINE_Running = True Then
                wndMain.INSTANCE_CONTROLLING_ENGINE_DeleteList()
                wndMain.INSTANCE_CONTROLLING_ENGINE_CreateList()

                ' Deleting every enabled program leaves the rebuilt list empty, so the running
                ' engine is stopped.
                If oINSTANCE_CONTROLLING_List.Count = 0 Then
                    INSTANCE_CONTROLLING_ENGINE_Stop(False, True)
                End If
            End If
        ElseIf mnuSectionInstanceLaunching.Checked = True Then
            ' Same index walk as the controlling branch, reading the launching status from
            ' sub-item 1.
            ii = -1
            Do
                If ii = lstvLaunching.Items.Count - 1 Then Exit Do

                ii += 1

                If lstvLaunching.Items.Item(ii).SubItems(1).Text = "Enabled" Then
                    lstvLaunching.Items.RemoveAt(ii)

                    ii -= 1
                End If
            Loop

            ListView_SelectItem(lstvLaunching, 0)
        ElseIf mnuSectionInstanceMemory.Checked = True Then
            ' Same walk, reading the memory status from sub-item 3.
            iv = -1
            Do
                If iv = lstvMemory.Items.Count - 1 Then Exit Do

                iv += 1

                If lstvMemory.Items.Item(iv).SubItems(3).Text = "Enabled" Then
                    lstvMemory.Items.RemoveAt(iv)

                    iv -= 1
                End If
            Loop

            ListView_SelectItem(lstvMemory, 0)

            If wndMain.bINSTANCE_MEMORY_ENGINE_Running = True Then
                wndMain.INSTANCE_MEMORY_ENGINE_DeleteList()
                wndMain.INSTANCE_MEMORY_ENGINE_CreateList()

                ' Stops the memory engine when none of its programs remain.
                If oINSTANCE_MEMORY_List.Count = 0 Then
                    INSTANCE_MEMORY_ENGINE_Stop(False, True)
                End If
            End If
        End If
    End Sub
#End Region

End Class
