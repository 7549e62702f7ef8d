' Menu, paint and drag-and-drop handlers for the main window, working over three sections:
' controlling, launching and memory. Which section a handler acts on depends on which of the
' mnuSectionInstance* menu items is checked, and each section's ListView keeps its own column
' layout. The state column is column 3 in the controlling and memory lists and column 1 in the
' launching list. Almost every handler first calls wndCheckProtection(False) and returns if it
' answers No. After rows change, the code regroups the lists; if the controlling or memory engine
' is running, it rebuilds that engine's list from the rows and stops the engine when the rebuilt
' list is empty. Settings are read and written through oXML as section/key strings, with "1" and
' "0" as the stored booleans.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Start mode handed to the engine start routines; the menu start handlers pick it from the
    ''' Engine settings.
    ''' </summary>
    Public Enum ENGINE_HowToStart
        Normal = 0
        Minimize = 1
        SystemTray = 2
    End Enum

#Region " General Functions Program "
    ''' <summary>
    ''' Opens the section's add dialog in edit mode, filled from the first selected row of the
    ''' active list; a row must be selected or SelectedItems(0) throws.
    ''' </summary>
    Private Sub mnuProperties_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles mnuProperties.Click
        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub
        If mnuSectionInstanceControlling.Checked Then
            Dim strProgram As String
            Dim strExtension As String
            Dim strInstancesAllowed As String
            Dim strState As String

            ' Controlling columns are 0 program name, 1 extension, 2 instances allowed and 3
            ' state.
            strProgram = lstvControlling.Items(lstvControlling.SelectedItems(0).Index).Text
            strExtension = lstvControlling.Items(lstvControlling.SelectedItems(0).Index).SubItems(1).Text
            strInstancesAllowed = lstvControlling.Items(lstvControlling.SelectedItems(0).Index).SubItems(2).Text
            strState = lstvControlling.Items(lstvControlling.SelectedItems(0).Index).SubItems(3).Text

            Dim frmAddC As New FrmAddControlling

            With frmAddC
                ' The ampersand makes E the keyboard mnemonic of the relabelled button.
                .bAdd.Text = "&Edit"
                .intSelectedIndex = lstvControlling.SelectedItems(0).Index
                .txtName.Text = strProgram
                ' CInt needs the allowed-count cell to hold a number; other text raises a cast
                ' exception.
                .txtAllowed.Value = CInt(strInstancesAllowed)
                ' Puts the split name back together, so "notepad" with extension "exe" shows as
                ' "notepad.exe"; an empty extension leaves the bare name.
                If strExtension <> "" Then .txtName.Text += "." + strExtension
                ' Only the exact text "Enabled" selects the enabled option; any other state text
                ' selects disabled.
                If strState = "Enabled" Then
                    .rbEnabled.Checked = True
                Else
                    .rbDisabled.Checked = True
                End If
                .ShowDialog()

            End With

            frmAddC = Nothing

        ElseIf mnuSectionInstanceLaunching.Checked Then
            Dim strProgram As String
            Dim strState As String
            Dim strName As String
            Dim strArguments As String
            Dim strWindowState As String

            ' Launching columns are 0 name, 1 state, 2 program, 3 arguments and 4 window state.
            strName = lstvLaunching.Items(lstvLaunching.SelectedItems(0).Index).Text
            strState = lstvLaunching.Items(lstvLaunching.SelectedItems(0).Index).SubItems(1).Text
            strProgram = lstvLaunching.Items(lstvLaunching.SelectedItems(0).Index).SubItems(2).Text
            strArguments = lstvLaunching.Items(lstvLaunching.SelectedItems(0).Index).SubItems(3).Text
            strWindowState = lstvLaunching.Items(lstvLaunching.SelectedItems(0).Index).SubItems(4).Text

            Dim frmAddL As New FrmAddLaunching

            With frmAddL
                .bAdd.Text = "&Edit"
                .intSelectedIndex = lstvLaunching.SelectedItems(0).Index
                ' The dialog's name box gets column 2, the program, not the display name from
                ' column 0.
                .txtName.Text = strProgram
                .txtArguments.Text = strArguments
                .cbWindowState.Text = strWindowState
                If strState = "Enabled" Then
                    .rbEnabled.Checked = True
                Else
                    .rbDisabled.Checked = True
                End If
                .ShowDialog()

            End With
            frmAddL = Nothing

        ElseIf mnuSectionInstanceMemory.Checked Then
            Dim strName As String
            Dim strExtension As String
            Dim strMemory As String
            Dim strState As String

            ' Memory columns are 0 name, 1 extension, 2 memory limit with a trailing unit and 3
            ' state.
            strName = lstvMemory.Items(lstvMemory.SelectedItems(0).Index).Text
            strExtension = lstvMemory.Items(lstvMemory.SelectedItems(0).Index).SubItems(1).Text
            strMemory = lstvMemory.Items(lstvMemory.SelectedItems(0).Index).SubItems(2).Text
            strState = lstvMemory.Items(lstvMemory.SelectedItems(0).Index).SubItems(3).Text

            ' Drops the last three characters of the memory cell so that only the number is left
            ' for CInt; the cell must be at least three characters long or Left is given a
            ' negative length.
            strMemory = Strings.Left(strMemory, strMemory.Length - 3)

            Dim frmAddM As New FrmAddMemory

            With frmAddM
                .bAdd.Text = "&Edit"
                .intSelectedIndex = lstvMemory.SelectedItems(0).Index
                .txtName.Text = strName
                ' Raises limits below 1 to 1, so a stored 0 opens the dialog showing 1; any other
                ' value passes unchanged.
                If CInt(strMemory) < 1 Then .txtMemory.Value = 1 Else .txtMemory.Value = CInt(strMemory)
                If strExtension <> "" Then .txtName.Text += "." + strExtension
                If strState = "Enabled" Then
                    .rbEnabled.Checked = True
                Else
                    .rbDisabled.Checked = True
                End If
                .ShowDialog()

            End With
            frmAddM = Nothing

        End If

    End Sub
    ''' <summary>
    ''' Passes column 2 of the launching list, the program path, to the dead-filename routine, then
    ''' selects row 0 of whatever is left.
    ''' </summary>
    Private Sub mnuDeleteDead_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles mnuDeleteDead.Click

        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub
        ListView_RemoveDeadFilenames(lstvLaunching, 2, True)
        ListView_SelectItem(lstvLaunching, 0)

    End Sub
    ''' <summary>
    ''' Does nothing while mnuStart is disabled, so this menu cannot start an engine the main Start
    ''' command would refuse.
    ''' </summary>
    Private Sub mnuIC_Start_Click(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) Handles mnuIC_Start.Click
        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub
        If mnuStart.Enabled = False Then Exit Sub

        ' The Engine keys are tested in order, and StartNormally defaults to "1", so Normal wins
        ' unless that key reads false. For example, StartNormally "0" with StartMinimized "1"
        ' starts minimized. If all three are false, the Else falls back to Normal. CBool accepts
        ' "1", "0", "True" and "False"; other text throws.
        If CBool(oXML.Read("Engine", "StartNormally", "1")) Then
            INSTANCE_CONTROLLING_ENGINE_Start(ENGINE_HowToStart.Normal, True)
        ElseIf CBool(oXML.Read("Engine", "StartMinimized", "0")) Then
            INSTANCE_CONTROLLING_ENGINE_Start(ENGINE_HowToStart.Minimize, True)
        ElseIf CBool(oXML.Read("Engine", "StartInSystemTray", "0")) Then
            INSTANCE_CONTROLLING_ENGINE_Start(ENGINE_HowToStart.SystemTray, True)
        Else
            INSTANCE_CONTROLLING_ENGINE_Start(ENGINE_HowToStart.Normal, True)
        End If
    End Sub
    ''' <summary>
    ''' The stop menus pass True as the first argument, while the bulk edits and drops pass False
    ''' when a rebuilt list comes out empty.
    ''' </summary>
    Private Sub mnuIC_Stop_Click(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles mnuIC_Stop.Click

        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub
        If mnuStop.Enabled = False Then Exit Sub
        INSTANCE_CONTROLLING_ENGINE_Stop(True, True)
    End Sub
    ''' <summary>
    ''' Same gating and start-mode order as the controlling start, applied to the launching engine.
    ''' </summary>
    Private Sub mnuIL_Start_Click(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) Handles mnuIL_Start.Click
        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub
        If mnuStart.Enabled = False Then Exit Sub

        If CBool(oXML.Read("Engine", "StartNormally", "1")) Then
            INSTANCE_LAUNCHING_ENGINE_Start(ENGINE_HowToStart.Normal, True)
        ElseIf CBool(oXML.Read("Engine", "StartMinimized", "0")) Then
            INSTANCE_LAUNCHING_ENGINE_Start(ENGINE_HowToStart.Minimize, True)
        ElseIf CBool(oXML.Read("Engine", "StartInSystemTray", "0")) Then
            INSTANCE_LAUNCHING_ENGINE_Start(ENGINE_HowToStart.SystemTray, True)
        Else
            INSTANCE_LAUNCHING_ENGINE_Start(ENGINE_HowToStart.Normal, True)
        End If
    End Sub
    Private Sub mnuIL_Stop_Click(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles mnuIL_Stop.Click
        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub
        If mnuStop.Enabled = False Then Exit Sub
        INSTANCE_LAUNCHING_ENGINE_Stop(True, True)
    End Sub
    ''' <summary>
    ''' All layout on resize is delegated to wndResize.
    ''' </summary>
    Private Sub FrmMain_Resize(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles Me.Resize
        wndResize()
    End Sub
    ''' <summary>
    ''' Paints a vertical gradient from dark blue to light blue behind the status bar panel, skipped
    ''' while the form is minimized; any drawing exception is swallowed.
    ''' </summary>
    Private Sub pStatusBar_Paint(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.PaintEventArgs) Handles pStatusBar.Paint
        Try
            If Me.WindowState <> FormWindowState.Minimized Then
                Dim rect As Rectangle
                Dim objBrush As Drawing.Drawing2D.LinearGradientBrush

                ' The rectangle is one and a half times the panel's height, so only the top two
                ' thirds of the blend shows. Height / 2 is a floating-point division that is
                ' rounded back to Integer: a 20-pixel bar gives 30, and 21 gives 31.5, which
                ' rounds to 32.
                rect = New Rectangle(0, 0, pStatusBar.Width, pStatusBar.Height + (pStatusBar.Height / 2))
                objBrush = New Drawing.Drawing2D.LinearGradientBrush(rect, Color.DarkBlue, Color.LightBlue, _
                                                                     Drawing.Drawing2D.LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(objBrush, rect)
                objBrush.Dispose()
            End If
        Catch ex As System.Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sets every row in the active list to "Enabled", regroups, and if that section's engine is
    ''' running rebuilds its list from the rows.
    ''' </summary>
    Private Sub mnuAllEnable_Click(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) Handles mnuAllEnable.Click
        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub

        If mnuSectionInstanceControlling.Checked Then
            Dim intRow As Integer
            For intRow = 0 To lstvControlling.Items.Count - 1
                lstvControlling.Items(intRow).SubItems(3).Text = "Enabled"
            Next intRow
            wndSortIntoGroups()
            ' Only the controlling and memory sections have an engine refresh here; the launching
            ' branch only regroups.
            If wndMain.bINSTANCE_CONTROLLING_ENGINE_Running Then
                wndMain.INSTANCE_CONTROLLING_ENGINE_DeleteList()
                wndMain.INSTANCE_CONTROLLING_ENGINE_CreateList()
                ' If the rebuilt list has no entries, the running engine is stopped rather than
                ' left idle.
                If oINSTANCE_CONTROLLING_List.Count = 0 Then
                    INSTANCE_CONTROLLING_ENGINE_Stop(False, True)
                End If
            End If

        ElseIf mnuSectionInstanceLaunching.Checked Then
            Dim intRow As Integer
            For intRow = 0 To lstvLaunching.Items.Count - 1
                lstvLaunching.Items(intRow).SubItems(1).Text = "Enabled"
            Next intRow
            wndSortIntoGroups()

        ElseIf mnuSectionInstanceMemory.Checked Then
            Dim intRow As Integer
            For intRow = 0 To lstvMemory.Items.Count - 1
                lstvMemory.Items(intRow).SubItems(3).Text = "Enabled"
            Next intRow
            wndSortIntoGroups()
            If wndMain.bINSTANCE_MEMORY_ENGINE_Running Then
                wndMain.INSTANCE_MEMORY_ENGINE_DeleteList()
                wndMain.INSTANCE_MEMORY_ENGINE_CreateList()
                If oINSTANCE_MEMORY_List.Count = 0 Then
                    INSTANCE_MEMORY_ENGINE_Stop(False, True)
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' The mirror of enable-all: it writes "Disabled" into the same state column, then regroups and
    ''' rebuilds in the same order.
    ''' </summary>
    Private Sub mnuAllDisable_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles mnuAllDisable.Click
        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub

        If mnuSectionInstanceControlling.Checked Then
            Dim intRow As Integer
            For intRow = 0 To lstvControlling.Items.Count - 1
                lstvControlling.Items(intRow).SubItems(3).Text = "Disabled"
            Next intRow
            wndSortIntoGroups()
            If wndMain.bINSTANCE_CONTROLLING_ENGINE_Running Then
                wndMain.INSTANCE_CONTROLLING_ENGINE_DeleteList()
                wndMain.INSTANCE_CONTROLLING_ENGINE_CreateList()
                ' Stops the running controlling engine when the rebuilt list comes out empty.
                If oINSTANCE_CONTROLLING_List.Count = 0 Then
                    INSTANCE_CONTROLLING_ENGINE_Stop(False, True)
                End If
            End If

        ElseIf mnuSectionInstanceLaunching.Checked Then
            Dim intRow As Integer
            For intRow = 0 To lstvLaunching.Items.Count - 1
                lstvLaunching.Items(intRow).SubItems(1).Text = "Disabled"
            Next intRow
            wndSortIntoGroups()

        ElseIf mnuSectionInstanceMemory.Checked Then
            Dim intRow As Integer
            For intRow = 0 To lstvMemory.Items.Count - 1
                lstvMemory.Items(intRow).SubItems(3).Text = "Disabled"
            Next intRow
            wndSortIntoGroups()
            If wndMain.bINSTANCE_MEMORY_ENGINE_Running Then
                wndMain.INSTANCE_MEMORY_ENGINE_DeleteList()
                wndMain.INSTANCE_MEMORY_ENGINE_CreateList()
                ' The same empty-list stop for the memory engine.
                If oINSTANCE_MEMORY_List.Count = 0 Then
                    INSTANCE_MEMORY_ENGINE_Stop(False, True)
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Flips the lock check and stores the matching LockList value, so the menu state and the
    ''' setting always change together.
    ''' </summary>
    Private Sub mnuLock_Click(ByVal sender As Object, _
                              ByVal e As System.EventArgs) Handles mnuLock.Click

        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub
        If mnuLock.Checked = True Then
            mnuLock.Checked = False
            oXML.Write("Settings", "LockList", "0")
        Else
            mnuLock.Checked = True
            oXML.Write("Settings", "LockList", "1")
        End If
    End Sub
    ''' <summary>
    ''' Unlike the menu handlers, this one doesn't consult wndCheckProtection. It stores
    ''' RememberHistory as "1" only when the clicked link's data is exactly "enable"; any other link
    ''' data does nothing.
    ''' </summary>
    Private Sub llNoHistory_LinkClicked(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llNoHistory.LinkClicked
        Dim strAction As String

        strAction = e.Link.LinkData
        If strAction = "enable" Then
            oXML.Write("Settings", "RememberHistory", "1")
        End If

    End Sub
    ''' <summary>
    ''' Flips the check and stores the matching ShowInstanceLaunchedConfirmation value.
    ''' </summary>
    Private Sub mnuShowInstanceLaunchedConfirmation_Click(ByVal sender As Object, _
                                                          ByVal e As System.EventArgs) Handles mnuShowInstanceLaunchedConfirmation.Click
        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub
        If mnuShowInstanceLaunchedConfirmation.Checked = True Then
            mnuShowInstanceLaunchedConfirmation.Checked = False
            oXML.Write("Settings", "ShowInstanceLaunchedConfirmation", "0")
        Else
            mnuShowInstanceLaunchedConfirmation.Checked = True
            oXML.Write("Settings", "ShowInstanceLaunchedConfirmation", "1")
        End If
    End Sub
    ''' <summary>
    ''' Handles drops on both the memory list and the llNoMemoryPrograms link label. A single file
    ''' goes either to the add wizard or straight into the list; several files are each filtered and
    ''' added, then the engine is refreshed once.
    ''' </summary>
    Private Sub lstvMemory_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstvMemory.DragDrop, llNoMemoryPrograms.DragDrop
        Dim strMessage As String

        Try

            If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub

            ' DragEnter accepts only file drops, so this data is expected to be an array of full
            ' paths.
            Dim files() As String = e.Data.GetData(DataFormats.FileDrop)
            Dim I As Integer
            If files.Length = 1 Then
                ' With the wizard setting on, the dialog gets only the file name without its
                ' folder, for example "app.exe" from a full path. The method then returns before
                ' the engine refresh and without checking extension or existence.
                If CBool(oXML.Read("Settings", "UseWizardOnDropForInstanceMemory", "0")) Then
                    Dim strDropFilename As String
                    strDropFilename = files(0)
                    Dim frmM As New FrmAddMemory
                    With frmM
                        .txtName.Text = IO.Path.GetFileName(strDropFilename)
                        .ShowDialog()
                    End With
                    frmM = Nothing
                    Exit Sub
                End If
                Dim strFilepath As String
                strFilepath = files(0)
                Dim strFilename As String
                Dim strFileExtension As String
                ' A file is added only if it has an extension, exists on disk, and its extension
                ' is exe or dll in any letter case; dropped folders fail the existence test and
                ' are skipped.
                If File_Extension(strFilepath).Trim <> "" Then
                    If IO.File.Exists(strFilepath) Then
                        If File_Extension(strFilepath).ToLower = "exe" Or File_Extension(strFilepath).ToLower = "dll" Then
                            strFilename = File_OnlyFilename(strFilepath)
                            strFileExtension = File_Extension(strFilepath)

                            ' InStr returns 0 when the assembly name does not occur in the file
                            ' name. This is a substring test, so with an assembly named "abc",
                            ' both "abc.exe" and "abcd.exe" would be skipped.
                            If InStr(strFilename.ToLower, My.Application.Info.AssemblyName.ToLower) = 0 Then
                                Application.DoEvents()
                                ' New entries take the Defaults/MaximumMemoryUsage limit, "100"
                                ' when unset, and start as "Enabled".
                                INSTANCE_MEMORY_Add(strFilename, strFileExtension, oXML.Read("Defaults", "MaximumMemoryUsage", "100"), "Enabled")
                            End If
                        End If
                    End If
                End If
                ' Rebuilds the running memory engine's list so the new entry takes effect, and
                ' stops the engine if nothing is left in it.
                If wndMain.bINSTANCE_MEMORY_ENGINE_Running Then
                    wndMain.INSTANCE_MEMORY_ENGINE_DeleteList()
                    wndMain.INSTANCE_MEMORY_ENGINE_CreateList()
                    If oINSTANCE_MEMORY_List.Count = 0 Then
                        INSTANCE_MEMORY_ENGINE_Stop(False, True)
                    End If
                End If

                Exit Sub
            End If

            ' Multi-file path, with the same filters as the single-file branch but no wizard.
            For I = 0 To files.Length - 1
                Dim strFilepath As String
                strFilepath = files(I)

                Dim strFilename As String
                Dim strFileExtension As String
                If File_Extension(strFilepath).Trim <> "" Then
                    If IO.File.Exists(strFilepath) Then
                        If File_Extension(strFilepath).ToLower = "exe" Or File_Extension(strFilepath).ToLower = "dll" Then
                            strFilename = File_OnlyFilename(strFilepath)
                            strFileExtension = File_Extension(strFilepath)

                            If InStr(strFilename.ToLower, My.Application.Info.AssemblyName.ToLower) = 0 Then
                                ' Lets the window process pending messages between additions
                                ' during a long drop.
                                Application.DoEvents()
                                INSTANCE_MEMORY_Add(strFilename, strFileExtension, oXML.Read("Defaults", "MaximumMemoryUsage", "100"), "Enabled")
                            End If
                        End If
                    End If
                End If

            Next 'I

            ' One refresh after the whole batch instead of once per file.
            If wndMain.bINSTANCE_MEMORY_ENGINE_Running Then
                wndMain.INSTANCE_MEMORY_ENGINE_DeleteList()
                wndMain.INSTANCE_MEMORY_ENGINE_CreateList()
                If oINSTANCE_MEMORY_List.Count = 0 Then
                    INSTANCE_MEMORY_ENGINE_Stop(False, True)
                End If
            End If

        Catch ex As Exception
            ' Any exception, including one from an add partway through a batch, ends the drop with
            ' this message; files already added stay in the list.
            strMessage = "An error occured while while trying to add the programs." + vbCrLf + vbCrLf
            strMessage += "This function will not continue." + vbCrLf
            wndMessage(strMessage, "Add Programs Error")
        End Try

    End Sub
    ''' <summary>
    ''' Shows the copy cursor only for file drops, so other drag data cannot be dropped.
    ''' </summary>
    Private Sub lstvMemory_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstvMemory.DragEnter, llNoMemoryPrograms.DragEnter
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If

        Catch ex As Exception
            Dim strMessage As String
            strMessage = "An error occured while while trying to add the programs." + vbCrLf + vbCrLf
            strMessage += "This function will not continue." + vbCrLf
            wndMessage(strMessage, "Add Programs Error")
        End Try
    End Sub
    ''' <summary>
    ''' Same gating and start-mode order as the controlling start, applied to the memory engine.
    ''' </summary>
    Private Sub mnuIM_Start_Click(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) Handles mnuIM_Start.Click
        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub
        If mnuStart.Enabled = False Then Exit Sub

        If CBool(oXML.Read("Engine", "StartNormally", "1")) Then
            INSTANCE_MEMORY_ENGINE_Start(ENGINE_HowToStart.Normal, True)
        ElseIf CBool(oXML.Read("Engine", "StartMinimized", "0")) Then
            INSTANCE_MEMORY_ENGINE_Start(ENGINE_HowToStart.Minimize, True)
        ElseIf CBool(oXML.Read("Engine", "StartInSystemTray", "0")) Then
            INSTANCE_MEMORY_ENGINE_Start(ENGINE_HowToStart.SystemTray, True)
        Else
            INSTANCE_MEMORY_ENGINE_Start(ENGINE_HowToStart.Normal, True)
        End If
    End Sub
    ''' <summary>
    ''' Stops the memory engine with the menu-stop arguments, only while mnuStop is enabled.
    ''' </summary>
    Private Sub mnuIM_Stop_Click(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles mnuIM_Stop.Click
        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub
        If mnuStop.Enabled = False Then Exit Sub
        INSTANCE_MEMORY_ENGINE_Stop(True, True)
    End Sub
    ''' <summary>
    ''' Flips the check and stores the matching ShowInstanceClosedConfirmation value.
    ''' </summary>
    Private Sub mnuShowInstanceClosedConfirmation_Click(ByVal sender As Object, _
                                                        ByVal e As System.EventArgs) Handles mnuShowInstanceClosedConfirmation.Click
        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub
        If mnuShowInstanceClosedConfirmation.Checked = True Then
            mnuShowInstanceClosedConfirmation.Checked = False
            oXML.Write("Settings", "ShowInstanceClosedConfirmation", "0")
        Else
            mnuShowInstanceClosedConfirmation.Checked = True
            oXML.Write("Settings", "ShowInstanceClosedConfirmation", "1")
        End If
    End Sub
    ''' <summary>
    ''' Opens a fresh, empty add dialog modally and disposes it once it closes; the three add
    ''' handlers differ only in which dialog they create.
    ''' </summary>
    Private Sub mnuIC_Add_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles mnuIC_Add.Click
        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub
        Dim frmAddControlling As New FrmAddControlling
        frmAddControlling.ShowDialog()
        frmAddControlling.Dispose()
        frmAddControlling = Nothing
    End Sub
    Private Sub mnuIL_Add_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles mnuIL_Add.Click
        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub
        Dim frmAddLaunching As New FrmAddLaunching
        frmAddLaunching.ShowDialog()
        frmAddLaunching.Dispose()
        frmAddLaunching = Nothing
    End Sub
    Private Sub mnuIM_Add_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles mnuIM_Add.Click
        If wndCheckProtection(False) = MsgBoxResult.No Then Exit Sub
        Dim frmAddMemory As New FrmAddMemory
        frmAddMemory.ShowDialog()
        frmAddMemory.Dispose()
        frmAddMemory = Nothing
    End Sub
#End Region
End Class
