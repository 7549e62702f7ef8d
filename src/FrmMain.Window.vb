' Drives the main window's presentation and lifecycle: switching between the four list sections,
' building the tray tooltip, hiding to the tray or exiting, and persisting lists, column widths
' and window position through the shared oXML settings store. wndShowSection resets every section
' menu check, panel and link label before marking the chosen one, so only the passed menu item
' ends up checked and that choice is written back to settings. Closing is routed through bClosing:
' wndExit saves settings and sets the flag before calling Close, while the FormClosing handler
' cancels any close without it and either hides to the tray or hands over to mnuExit_Click. The
' new, add and delete handlers first ask wndCheckProtection, then act on whichever section menu is
' checked, stopping or rebuilding the engine lists as items disappear.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The three arguments belong together: the menu item to check, the link label that becomes the
    ''' plain heading, and the panel to show. Every call first undoes the state of all four
    ''' sections, so repeating a call gives the same result, and the trailing colon is stripped from
    ''' all labels before being added back to llName alone.
    ''' </summary>
    Public Sub wndShowSection(ByVal MenuName As ToolStripMenuItem, ByVal llName As LinkLabel, ByVal pSection As Panel)
        ' Lets uncheck them all, just to make sure
        mnuSectionInstanceControlling.Checked = False
        mnuSectionInstanceLaunching.Checked = False
        mnuSectionInstanceMemory.Checked = False
        mnuSectionHistory.Checked = False
        pInstanceControlling.Visible = False
        pInstanceLaunching.Visible = False
        pInstanceMemory.Visible = False
        pHistory.Visible = False

        ' Reset the links
        Dim iControllingArea As New LinkArea(0, llInstanceControlling.Text.Length)
        Dim iLaunchingArea As New LinkArea(0, llInstanceLaunching.Text.Length)
        Dim iMemoryArea As New LinkArea(0, llInstanceMemory.Text.Length)
        Dim iHistoryArea As New LinkArea(0, llHistory.Text.Length)
        ' A zero-length area turns the chosen label into plain text, so the section already shown
        ' cannot be clicked again.
        Dim iTurnOff As New LinkArea(0, 0)

        llInstanceControlling.LinkArea = iControllingArea
        llInstanceLaunching.LinkArea = iLaunchingArea
        llInstanceMemory.LinkArea = iMemoryArea
        llHistory.LinkArea = iHistoryArea

        ' Remove the : from all choices
        If Microsoft.VisualBasic.Right(llInstanceControlling.Text, 1) = ":" Then llInstanceControlling.Text = Microsoft.VisualBasic.Left(llInstanceControlling.Text, llInstanceControlling.Text.Length - 1)
        If Microsoft.VisualBasic.Right(llInstanceLaunching.Text, 1) = ":" Then llInstanceLaunching.Text = Microsoft.VisualBasic.Left(llInstanceLaunching.Text, llInstanceLaunching.Text.Length - 1)
        If Microsoft.VisualBasic.Right(llInstanceMemory.Text, 1) = ":" Then llInstanceMemory.Text = Microsoft.VisualBasic.Left(llInstanceMemory.Text, llInstanceMemory.Text.Length - 1)
        If Microsoft.VisualBasic.Right(llHistory.Text, 1) = ":" Then llHistory.Text = Microsoft.VisualBasic.Left(llHistory.Text, llHistory.Text.Length - 1)

        ' CHANGES LISTVIEW DEPENDING ON SELECTED MENU OPTION
        pSection.Visible = True

        ' Lets modify the link. The focus moves into the shown section first: a link with an
        ' empty area must not hold the focus when it loses it.
        pSection.SelectNextControl(pSection, True, True, True, False)
        llName.LinkArea = iTurnOff

        MenuName.Checked = True

        ' CInt of a Boolean in VB gives -1 for True, so the shown section is stored as "-1" and
        ' the other three as "0".
        oXML.Write("Section", "InstanceControlling", CInt(mnuSectionInstanceControlling.Checked).ToString)
        oXML.Write("Section", "InstanceLaunching", CInt(mnuSectionInstanceLaunching.Checked).ToString)
        oXML.Write("Section", "InstanceMemory", CInt(mnuSectionInstanceMemory.Checked).ToString)
        oXML.Write("Section", "History", CInt(mnuSectionHistory.Checked).ToString)

        ' The description and title follow the menu check state set just above, not the pSection
        ' argument, so the menu passed in decides which text appears.
        If mnuSectionInstanceControlling.Checked = True Then
            lblDescription.Text = "Control the number of instances of specific programs..."
            Me.Text = "ZALTAZO - [Instance Controlling]"
        ElseIf mnuSectionInstanceLaunching.Checked = True Then
            lblDescription.Text = "Launch a new instance of a program once it closes..."
            Me.Text = "ZALTAZO - [Instance Launching]"
        ElseIf mnuSectionInstanceMemory.Checked = True Then
            lblDescription.Text = "Close instances once they exceed a memory size..."
            Me.Text = "ZALTAZO - [Instance Memory]"
        ElseIf mnuSectionHistory.Checked Then
            lblDescription.Text = "Show the history of events that have occured..."
            Me.Text = "ZALTAZO - [History]"
        End If

        ' Places the description left of the start, stop and options labels with an 80 pixel
        ' margin; a 800 wide container, a 300 wide description and three 50 wide labels give 800 -
        ' 300 - 150 - 80 = 270.
        lblDescription.Left = pTopContainer.Width - lblDescription.Width - lblStart.Width - lblStop.Width - lblOptions.Width - 80
        ' The colon is added only after the link area was switched off, marking the current
        ' section heading.
        llName.Text = llName.Text & ":"

    End Sub

    ''' <summary>
    ''' Builds a three-line status text from the three engine flags and puts it on the tray icon.
    ''' </summary>
    Public Sub wndTrayToolTip()

        Dim strOutput As String = ""
        ' With every engine off the full text is 61 characters, counting each two-character line
        ' break, so any added line has to keep within the tray icon's tooltip length limit.
        strOutput = "ZALTAZO:" & vbNewLine

        If bINSTANCE_CONTROLLING_ENGINE_Running Then
            strOutput = strOutput & "Controlling:  On." & vbNewLine
        Else
            strOutput = strOutput & "Controlling:  Off." & vbNewLine
        End If

        If bINSTANCE_LAUNCHING_ENGINE_Running Then
            strOutput = strOutput & "Launching:  On." & vbNewLine
        Else
            strOutput = strOutput & "Launching:  Off." & vbNewLine
        End If

        If bINSTANCE_MEMORY_ENGINE_Running Then
            ' The last line takes no line break, so the tooltip ends without an empty line.
            strOutput = strOutput & "Memory:  On."
        Else
            strOutput = strOutput & "Memory:  Off."
        End If

        niSystemTray.Text = strOutput

    End Sub

    ''' <summary>
    ''' Settings and lists are saved first; bClosing must be True before Close, otherwise
    ''' FormClosing cancels the close and hides to the tray or goes back to mnuExit_Click.
    ''' </summary>
    Public Sub wndExit()
        ' EXITS FROM THE PROGRAM

        wndSaveSettings()
        bClosing = True
        Me.Close()
    End Sub

    Public Sub wndOpen()
        ' SHOWS THE WINDOW
        If wndCheckProtection(False) = DialogResult.No Then Exit Sub

        ' IF IT IS MINIMIZED, RESTORE IT. A window hidden to the tray is shown again as well: under
        ' Mono a hidden window no longer reports Minimized.
        If Me.WindowState = FormWindowState.Minimized Or Me.Visible = False Then

            ' bWasMaximized is recorded by FormClosing when the window was hidden to the tray, so
            ' the window returns in the state it had then.
            If bWasMaximized Then
                Me.Show()
                Me.WindowState = FormWindowState.Maximized
                Me.Focus()
            Else
                Me.Show()
                Me.WindowState = FormWindowState.Normal
                Me.Focus()
            End If

        Else
            ' IF NOT, BRING IT TO THE FRONT (RESTORE TOPMOST ATTRIBUTE)
            Me.TopMost = True
            Me.Focus()
            If mnuAlwaysOnTop.Checked = False Then
                Me.TopMost = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each list goes to its own file in the application directory when it has items; an empty list
    ''' deletes its file instead, so a cleared list is not loaded again. The files are handled in
    ''' the order controlling, launching, history, memory, and a failure skips the ones after it.
    ''' </summary>
    Public Sub wndSaveLists()

        ' An exception at any step ends the rest of the saving, and a message says so.
        Try

            Dim strFilenameControlling As String = My.Application.Info.DirectoryPath & "\controlling.zaltazo"
            Dim strFilenameLaunching As String = My.Application.Info.DirectoryPath & "\launching.zaltazo"
            Dim strFilenameHistory As String = My.Application.Info.DirectoryPath & "\history.zaltazo"
            Dim strFilenameMemory As String = My.Application.Info.DirectoryPath & "\memory.zaltazo"

            If lstvControlling.Items.Count > 0 Then
                Dim oControllingList As New clsXML_ListView
                oControllingList.Filename = strFilenameControlling
                oControllingList.List = lstvControlling
                oControllingList.Write(False)

                oControllingList = Nothing
            Else
                If System.IO.File.Exists(strFilenameControlling) Then
                    System.IO.File.Delete(strFilenameControlling)
                End If
            End If

            If lstvLaunching.Items.Count > 0 Then
                Dim oLaunchingList As New clsXML_ListView
                oLaunchingList.Filename = strFilenameLaunching
                oLaunchingList.List = lstvLaunching
                oLaunchingList.Write(False)

                oLaunchingList = Nothing
            Else
                ' Delete the file
                If System.IO.File.Exists(strFilenameLaunching) Then
                    System.IO.File.Delete(strFilenameLaunching)
                End If
            End If

            ' With history remembering off, whose default is "0", an existing history file is
            ' deleted even when the list still has entries.
            If lstvHistory.Items.Count > 0 AndAlso oXML.Read("Settings", "RememberHistory", "0") = True Then
                Dim oHistoryList As New clsXML_ListView
                oHistoryList.Filename = strFilenameHistory
                oHistoryList.List = lstvHistory
                oHistoryList.Write(False)

                oHistoryList = Nothing
            Else
                ' Delete the file
                If System.IO.File.Exists(strFilenameHistory) Then
                    System.IO.File.Delete(strFilenameHistory)
                End If
            End If

            If lstvMemory.Items.Count > 0 Then
                Dim oMemoryList As New clsXML_ListView
                oMemoryList.Filename = strFilenameMemory
                oMemoryList.List = lstvMemory
                oMemoryList.Write(False)

                oMemoryList = Nothing
            Else
                If System.IO.File.Exists(strFilenameMemory) Then
                    System.IO.File.Delete(strFilenameMemory)
                End If
            End If


        Catch ex As Exception
            ' The failing list and every later one keep whatever file was on disk before.
            wndMessage("An error occured while trying to save the lists." & vbNewLine & vbNewLine & "Some of the lists have not been saved." & vbNewLine, "Save Lists Error")
        End Try


    End Sub

    ''' <summary>
    ''' Stops the controlling and launching engines with the same arguments used elsewhere, then
    ''' saves lists and column widths, and the window position only when remembering it is on.
    ''' wndExit calls this before setting bClosing.
    ''' </summary>
    Public Sub wndSaveSettings()
        ' SAVES SETTINGS
        INSTANCE_CONTROLLING_ENGINE_Stop(False, True)
        INSTANCE_LAUNCHING_ENGINE_Stop(False, True)

        wndSaveLists()
        wndSaveColumnSizes()

        ' Save the Window position
        If oXML.Read("Settings", "RememberWindowPosition", "1") = True Then
            windows_SavePosition(Me, 250)
        End If

    End Sub

    ''' <summary>
    ''' Shows the text in a modal FrmMessageBox with only an OK button and blocks until it is
    ''' closed.
    ''' </summary>
    Public Sub wndMessage(ByVal strMessage As String, ByVal strTitle As String)

        Dim oMessageBox As New FrmMessageBox
        With oMessageBox
            .Message("", "", strMessage, strTitle, "Always show this message...", False, True, FrmMessageBox.ButtonTypes.OK)
            .ShowDialog()

        End With

    End Sub

    ''' <summary>
    ''' The section and key names here must match those in wndGetColumnSizes, otherwise saved widths
    ''' are never read back and the defaults apply.
    ''' </summary>
    Public Sub wndSaveColumnSizes()
        oXML.Write("InstanceControlling", "ProcessName", chProgramName.Width)
        oXML.Write("InstanceControlling", "Extension", chExtension.Width)
        oXML.Write("InstanceControlling", "Allowed", chAllowed.Width)
        oXML.Write("InstanceControlling", "Status", chStatus.Width)
        oXML.Write("InstanceControlling", "LastBlocked", chLastBlocked.Width)

        oXML.Write("InstanceLaunching", "Name", chName.Width)
        oXML.Write("InstanceLaunching", "Status", chStatus2.Width)
        oXML.Write("InstanceLaunching", "Filename", chFilename.Width)
        oXML.Write("InstanceLaunching", "Arguments", chArguments.Width)
        oXML.Write("InstanceLaunching", "WindowState", chWindowState.Width)

        oXML.Write("InstanceMemory", "ProcessName", chProgramName2.Width)
        oXML.Write("InstanceMemory", "Extension", chExtension2.Width)
        oXML.Write("InstanceMemory", "Memory", chMemory.Width)
        oXML.Write("InstanceMemory", "Status", chStatus3.Width)
        oXML.Write("InstanceMemory", "LastBlocked", chLastBlocked2.Width)

        oXML.Write("ReportsColumns", "DateTime", chDateTime.Width)
        oXML.Write("ReportsColumns", "Description", chDescription.Width)

    End Sub

    ''' <summary>
    ''' Each default is the width used when no value is saved; a fresh settings store gives the
    ''' program name columns 180 pixels and the filename column 300.
    ''' </summary>
    Public Sub wndGetColumnSizes()
        chProgramName.Width = oXML.Read("InstanceControlling", "ProcessName", "180")
        chExtension.Width = oXML.Read("InstanceControlling", "Extension", "80")
        chAllowed.Width = oXML.Read("InstanceControlling", "Allowed", "80")
        chStatus.Width = oXML.Read("InstanceControlling", "Status", "80")
        chLastBlocked.Width = oXML.Read("InstanceControlling", "LastBlocked", "150")

        chName.Width = oXML.Read("InstanceLaunching", "Name", "180")
        chStatus2.Width = oXML.Read("InstanceLaunching", "Status", "80")
        chFilename.Width = oXML.Read("InstanceLaunching", "Filename", "300")
        chArguments.Width = oXML.Read("InstanceLaunching", "Arguments", "120")
        chWindowState.Width = oXML.Read("InstanceLaunching", "WindowState", "100")

        chProgramName2.Width = oXML.Read("InstanceMemory", "ProcessName", "180")
        chExtension2.Width = oXML.Read("InstanceMemory", "Extension", "80")
        chMemory.Width = oXML.Read("InstanceMemory", "Memory", "80")
        chStatus3.Width = oXML.Read("InstanceMemory", "Status", "80")
        chLastBlocked2.Width = oXML.Read("InstanceMemory", "LastBlocked", "150")


        chDateTime.Width = oXML.Read("ReportsColumns", "DateTime", "150")
        chDescription.Width = oXML.Read("ReportsColumns", "Description", "300")


    End Sub


    ' -----------------------------------------------------------------------------------------
    ' Event Handlers
    ' -----------------------------------------------------------------------------------------

    Private Sub pTop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pTop.Paint
        Try
            ' Nothing is painted while minimized, and any painting error is discarded by the empty
            ' Catch.
            If Me.WindowState <> FormWindowState.Minimized Then
                ' The gradient spans one and a half times the panel height, so the visible panel
                ' only reaches two thirds of the way from dark to light blue; a 40 pixel panel
                ' gives a 60 pixel rectangle.
                Dim iRect As New Rectangle(0, 0, pTop.Width, (pTop.Height + (pTop.Height / 2)))
                Dim iBrush As New Drawing2D.LinearGradientBrush(iRect, Color.DarkBlue, Color.LightBlue, Drawing2D.LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(iBrush, iRect)
                ' The brush is disposed on each paint, since one is created on every call.
                iBrush.Dispose()

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only a close with bClosing set, as wndExit does, is allowed through; every other close is
    ''' cancelled here.
    ''' </summary>
    Private Sub FrmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' APPLICATION IS CLOSING
        If e.CloseReason = CloseReason.WindowsShutDown Then
            ' EXIT APPLICATION AUTOMATICALLY
            mnuExit_Click(Nothing, New System.EventArgs)

        End If

        ' bClosing is False when the close came from the window itself, such as the close button
        ' or Escape, not from wndExit.
        If bClosing = False Then
            ' IF THE APPLICATION IS STILL OPEN (ONLY SUBMENUS)

            If oXML.Read("Settings", "UseSystemTraySupport", "1") Then
                ' IF SYSTEM TRAY IS ACTIVE
                ' HIDE THE WINDOW TO THE TRAY INSTEAD

                If Me.WindowState = FormWindowState.Maximized Then
                    ' Recorded so wndOpen can bring the window back maximized.
                    bWasMaximized = True
                Else
                    bWasMaximized = False
                End If

                ' Cancelling keeps the form and its engines alive; it is then minimized and
                ' hidden, which wndOpen undoes.
                e.Cancel = True

                Me.WindowState = FormWindowState.Minimized
                Me.Hide()

                wndShowSystemTrayWarning()

            Else
                ' IF NOT, SHOW THE EXIT CONFIRMATION
                e.Cancel = True
                ' Without tray support the close is cancelled and mnuExit_Click decides whether
                ' the program ends.
                mnuExit_Click(Nothing, New System.EventArgs)

            End If

        End If


    End Sub

    Private Sub FrmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through Close and so through FormClosing, which hides to the tray or asks
        ' about exiting rather than ending the program directly.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' APPLICATION HAS LOADED
        Try
            ' POSITION THE FORM

            If oXML.Read("Settings", "RememberWindowPosition", "1") = True Then
                ' A manual start position keeps the saved position from being centred afterwards.
                Me.StartPosition = FormStartPosition.Manual
                ' Manual start position and saved position are set together, so the saved position
                ' is used as loaded.
                windows_GetPosition(Me, 250)
            Else
                ' Without a saved position the form is sized with 250 pixel margins and centred; a
                ' 1920 by 1040 working area gives height 540, width 1420, left 250 and top 250.
                Me.Top = 250
                Me.Left = 250
                Me.Height = Screen.PrimaryScreen.WorkingArea.Height - Me.Top - 250
                Me.Width = Screen.PrimaryScreen.WorkingArea.Width - Me.Left - 250
                Me.Left = Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2
                Me.Top = Screen.PrimaryScreen.WorkingArea.Height / 2 - Me.Height / 2
            End If

            pTop.ForeColor = Color.White
            ssStatus.ForeColor = Color.White
            ssPrograms.ForeColor = Color.White
            pStatusBar.BackColor = Color.DarkBlue

            lblTitle.Left = pTopContainer.Width - lblTitle.Width - 4

            ' Right-aligns ssPrograms, using the left offset of ssStatus as the matching right
            ' margin.
            ssPrograms.Left = pStatusBar.Width - ssPrograms.Width - ssStatus.Left

            ' Links.Add takes a character start, a length and link data; the offsets must match
            ' the label texts, and the data lets a click handler tell the "add", "install" and
            ' "enable" parts apart.
            llNoControllingPrograms.Links.Add(59, 3, "add")
            llNoLaunchingPrograms.Links.Add(59, 3, "add")
            llNoMemoryPrograms.Links.Add(59, 3, "add")

            llNoControllingPrograms.Links.Add(98, 4, "install")
            llNoLaunchingPrograms.Links.Add(98, 4, "install")
            llNoMemoryPrograms.Links.Add(98, 4, "install")

            llNoHistory.Links.Add(166, 4, "enable")

            llInstanceControlling.LinkColor = Color.White
            llInstanceLaunching.LinkColor = Color.White
            llInstanceMemory.LinkColor = Color.White
            llHistory.LinkColor = Color.White

            ' The list views and their empty-list labels all fill their panels, then wndResize
            ' lays out the rest.
            lstvControlling.Dock = DockStyle.Fill
            lstvLaunching.Dock = DockStyle.Fill
            lstvMemory.Dock = DockStyle.Fill
            lstvHistory.Dock = DockStyle.Fill

            llNoControllingPrograms.Dock = DockStyle.Fill
            llNoLaunchingPrograms.Dock = DockStyle.Fill
            llNoMemoryPrograms.Dock = DockStyle.Fill
            llNoHistory.Dock = DockStyle.Fill

            wndResize()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clears only the list of the checked section, then stops its engine when running, since it
    ''' has nothing left to act on; the history list has no engine.
    ''' </summary>
    Private Sub mnuNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNew.Click, mnuNewHistory.Click
        If wndCheckProtection(False) = DialogResult.No Then Exit Sub

        ' About to clear
        If mnuSectionInstanceControlling.Checked Then
            lstvControlling.Items.Clear()

            If bINSTANCE_CONTROLLING_ENGINE_Running Then INSTANCE_CONTROLLING_ENGINE_Stop(False, True)

        ElseIf mnuSectionInstanceLaunching.Checked Then
            lstvLaunching.Items.Clear()

            If bINSTANCE_LAUNCHING_ENGINE_Running Then INSTANCE_LAUNCHING_ENGINE_Stop(False, True)

        ElseIf mnuSectionInstanceMemory.Checked Then
            lstvMemory.Items.Clear()

            If bINSTANCE_MEMORY_ENGINE_Running Then INSTANCE_MEMORY_ENGINE_Stop(False, True)

        ElseIf mnuSectionHistory.Checked Then
            lstvHistory.Items.Clear()
        End If
    End Sub


    ''' <summary>
    ''' Opens the add dialog for the checked section and disposes it once closed; the history
    ''' section has no add dialog.
    ''' </summary>
    Private Sub mnuAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAdd.Click, mnuAdd2.Click
        If wndCheckProtection(False) = DialogResult.No Then Exit Sub

        If mnuSectionInstanceControlling.Checked Then
            Dim oInstance As New FrmAddControlling
            oInstance.ShowDialog()
            oInstance.Dispose()
            oInstance = Nothing

        ElseIf mnuSectionInstanceLaunching.Checked Then
            Dim oInstance As New FrmAddLaunching
            oInstance.ShowDialog()
            oInstance.Dispose()
            oInstance = Nothing

        ElseIf mnuSectionInstanceMemory.Checked Then
            Dim oInstance As New FrmAddMemory
            oInstance.ShowDialog()
            oInstance.Dispose()
            oInstance = Nothing

        End If
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDelete2.Click, mnuDelete.Click, mnuDeleteHistory.Click
        If wndCheckProtection(False) = DialogResult.No Then Exit Sub

        If mnuSectionInstanceControlling.Checked Then
            ' After removing the selection the first item is selected, so the list keeps a
            ' selection while it has items.
            ListView_RemoveSelectedItems(lstvControlling)
            ListView_SelectItem(lstvControlling, 0)

            ' A running engine rebuilds its list from the remaining items, and is stopped once
            ' that list is empty.
            If wndMain.bINSTANCE_CONTROLLING_ENGINE_Running Then
                wndMain.INSTANCE_CONTROLLING_ENGINE_DeleteList()
                wndMain.INSTANCE_CONTROLLING_ENGINE_CreateList()

                If oINSTANCE_CONTROLLING_List.Count = 0 Then
                    INSTANCE_CONTROLLING_ENGINE_Stop(False, True)
                End If
            End If

        ElseIf mnuSectionInstanceLaunching.Checked Then
            ' The launching engine list is not rebuilt here; only the list view changes.
            ListView_RemoveSelectedItems(lstvLaunching)
            ListView_SelectItem(lstvLaunching, 0)

        ElseIf mnuSectionInstanceMemory.Checked Then
            ListView_RemoveSelectedItems(lstvMemory)
            ListView_SelectItem(lstvMemory, 0)

            ' The memory engine is treated like the controlling one: rebuilt from the remaining
            ' items and stopped when none are left.
            If wndMain.bINSTANCE_MEMORY_ENGINE_Running Then
                wndMain.INSTANCE_MEMORY_ENGINE_DeleteList()
                wndMain.INSTANCE_MEMORY_ENGINE_CreateList()

                If oINSTANCE_MEMORY_List.Count = 0 Then
                    INSTANCE_MEMORY_ENGINE_Stop(False, True)
                End If
            End If


        ElseIf mnuSectionHistory.Checked Then
            ListView_RemoveSelectedItems(lstvHistory)
            ListView_SelectItem(lstvHistory, 0)

        End If
    End Sub

    Private Sub mnuReportBug_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReportBug.Click
        windows_OpenEmail("bugs@software.example", My.Application.Info.Title & " Bug Report")
    End Sub

    Private Sub mnuForum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuForum.Click
        windows_OpenWebsite("http://www.software.example/forum/")
    End Sub

    Private Sub mnuHomepage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHomepage.Click
        windows_OpenWebsite("http://www.software.example/")
    End Sub

    Private Sub mnuCheckForUpdates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCheckForUpdates.Click
        ' The dialog is modal, so the menu handler waits until the update window is closed.
        Dim oUpdates As New FrmUpdates
        oUpdates.ShowDialog()
        oUpdates = Nothing
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click, mnuAbout2.Click
        Dim oAbout As New FrmAbout
        oAbout.ShowDialog()
        oAbout = Nothing
    End Sub

    Private Sub mnuAboutWindows_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAboutWindows.Click, mnuAboutWindows2.Click
        windows_About(Me.Handle.ToInt32, "")
    End Sub

End Class
