''' <summary>
''' Adds a program entry with a memory figure and an Enabled/Disabled state to the main window's
''' memory list, or edits an existing row, depending on intSelectedIndex. bAdd_Click checks the
''' typed name, then calls wndAdd, which either hands the entry to wndMain.INSTANCE_MEMORY_Add or
''' rewrites the selected list row in place. When the main window's engine is running, an added
''' enabled entry is started as a clsProcessesMemory and appended to the live list. An edit instead
''' rebuilds that list and stops the engine if the list comes out empty. intSelectedIndex must be
''' set before the form loads, because Load picks the add or edit captions from it.
''' </summary>
Public Class FrmAddMemory

    ''' <summary>
    ''' -1 means add mode; any other value is the row index in wndMain.lstvMemory being edited.
    ''' </summary>
    Public intSelectedIndex As Int32 = -1

    Public Function wndAdd() As Boolean

        Dim strRadioButtonIsEnabled As String = ""

        If (rbEnabled.Checked = True) Then
            strRadioButtonIsEnabled = "Enabled"
        End If
        If (rbDisabled.Checked = True) Then
            strRadioButtonIsEnabled = "Disabled"
        End If

        If (intSelectedIndex = -1) Then
            Dim bINSTANCE_MEMORY_add As Boolean
            ' With no extension, an empty string is stored in the extension column rather than a
            ' trimmed value.
            If File_Extension(txtName.Text) = "" Then
                bINSTANCE_MEMORY_add = wndMain.INSTANCE_MEMORY_Add(File_OnlyFilename(txtName.Text.Trim), "", txtMemory.Value.ToString(), strRadioButtonIsEnabled)
            Else
                bINSTANCE_MEMORY_add = wndMain.INSTANCE_MEMORY_Add(File_OnlyFilename(txtName.Text.Trim), File_Extension(txtName.Text).Trim, txtMemory.Value.ToString(), strRadioButtonIsEnabled)
            End If

            'Restart the engine and add the new process if its enabled...
            If (wndMain.bINSTANCE_MEMORY_ENGINE_Running = True) AndAlso (rbEnabled.Checked = True) Then
                ' Only an enabled entry added while the engine runs is started here; a disabled
                ' one only goes into the list.
                Dim oProcess As New clsProcessesMemory
                Dim strProcessName As String
                ' The engine name is lower-cased and rebuilt as name.extension, so if
                ' File_OnlyFilename gives "Notepad" and File_Extension gives "EXE", it becomes
                ' "notepad.exe".
                If (File_Extension(txtName.Text) <> "") Then
                    strProcessName = File_OnlyFilename(txtName.Text.Trim).ToLower & "." & File_Extension(txtName.Text).Trim.ToLower
                Else
                    strProcessName = File_OnlyFilename(txtName.Text.Trim).ToLower
                End If
                oProcess.ProcessName = strProcessName
                oProcess.MaxMemoryUsage = Convert.ToInt32(txtMemory.Value)
                ' The monitor is started before it joins oINSTANCE_MEMORY_List.
                oProcess.Start()
                wndMain.oINSTANCE_MEMORY_List.Add(oProcess)
            End If

            Return bINSTANCE_MEMORY_add
        Else
            ' Columns are 0 name, 1 extension, 2 memory with an " MB" suffix, and 3 the state
            ' text.
            wndMain.lstvMemory.Items(intSelectedIndex).Text = File_OnlyFilename(txtName.Text.Trim)
            If File_Extension(txtName.Text) = "" Then
                wndMain.lstvMemory.Items(intSelectedIndex).SubItems(1).Text = ""
            Else
                wndMain.lstvMemory.Items(intSelectedIndex).SubItems(1).Text = File_Extension(txtName.Text).Trim
            End If
            wndMain.lstvMemory.Items(intSelectedIndex).SubItems(2).Text = txtMemory.Value.ToString() & " MB"
            wndMain.lstvMemory.Items(intSelectedIndex).SubItems(3).Text = strRadioButtonIsEnabled
            ' Regrouping follows the column updates, so a changed state moves the row to its new
            ' group.
            wndMain.wndSortIntoGroups()

            'Rebuild the engine's list from the edited rows...
            If (wndMain.bINSTANCE_MEMORY_ENGINE_Running = True) Then
                ' The engine list is rebuilt from the rows rather than patched, so every edited
                ' field takes effect; an empty result stops the engine.
                wndMain.INSTANCE_MEMORY_ENGINE_DeleteList()
                wndMain.INSTANCE_MEMORY_ENGINE_CreateList()
                If (wndMain.oINSTANCE_MEMORY_List.Count = 0) Then wndMain.INSTANCE_MEMORY_ENGINE_Stop(False, True)
            End If

            ' The edit path reports success without checking anything else.
            Return True
        End If

    End Function

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        Me.Close()
    End Sub

    Private Sub txtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus

        txtName.SelectAll()

    End Sub
    Private Sub bAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAdd.Click

        Dim strMessage As String = ""

        Dim strRadioButtonIsEnabled As String = ""

        If (txtName.Text = "") Then
            strMessage = "You have not entered a valid program name." & vbNewLine & vbNewLine
            strMessage = strMessage & "This function will not continue." & vbNewLine
            wndMain.wndMessage(strMessage, "Add Program Error")
            txtName.Focus()
            Exit Sub
        End If

        ' Any name that contains the application's own assembly name is rejected,
        ' case-insensitively, so "MyApp" also blocks "myapp.exe" and "oldmyapp".
        If InStr(txtName.Text.ToLower, My.Application.Info.AssemblyName.ToLower) <> 0 Then
            strMessage = "You have not entered a valid program name." & vbNewLine & vbNewLine
            strMessage = strMessage & "This function will not continue." & vbNewLine
            wndMain.wndMessage(strMessage, "Add Program Error")
            txtName.Focus()
            Exit Sub
        End If

        ' An edit is checked only when it changes the name, so an edit may keep its own name.
        If (ListView_FindItem(wndMain.lstvMemory, File_OnlyFilename(txtName.Text.Trim), 0, False, False, False) = True) AndAlso (intSelectedIndex = -1 OrElse File_OnlyFilename(txtName.Text.Trim) <> wndMain.lstvMemory.Items(intSelectedIndex).Text) Then
            strMessage = "The process you have entered is already available in the list." & vbNewLine & vbNewLine
            strMessage = strMessage & "This function will not continue." & vbNewLine
            wndMain.wndMessage(strMessage, "Add Program Error")
            txtName.Focus()
            Exit Sub
        End If

        If (rbEnabled.Checked = True) Then
            strRadioButtonIsEnabled = "Enabled"
        End If
        If (rbDisabled.Checked = True) Then
            strRadioButtonIsEnabled = "Disabled"
        End If

        ' wndAdd runs only after all three checks pass.
        wndAdd()
        ' CInt(True) is -1 in Visual Basic, so "-1" or "0" is written; Load reads it back with
        ' CBool, which treats any nonzero value as True.
        oXML.Write("AddMemoryProgram", "CloseWindow", CInt(chkClose.Checked).ToString)

        If (chkStartEngine.Checked = True) Then
            ' The first setting that reads True picks the start mode, in the order normal,
            ' minimized, system tray. With nothing stored, the defaults make it normal, and it
            ' also falls back to normal if all three are false.
            If CBool(oXML.Read("Engine", "StartNormally", "1")) = True Then
                wndMain.INSTANCE_MEMORY_ENGINE_Start(FrmMain.ENGINE_HowToStart.Normal, True)
            ElseIf CBool(oXML.Read("Engine", "StartMinimized", "0")) = True Then
                wndMain.INSTANCE_MEMORY_ENGINE_Start(FrmMain.ENGINE_HowToStart.Minimize, True)
            ElseIf CBool(oXML.Read("Engine", "StartInSystemTray", "0")) = True Then
                wndMain.INSTANCE_MEMORY_ENGINE_Start(FrmMain.ENGINE_HowToStart.SystemTray, True)
            Else
                wndMain.INSTANCE_MEMORY_ENGINE_Start(FrmMain.ENGINE_HowToStart.Normal, True)
            End If
        End If

        ' When the window stays open, it returns to add mode, as bNew_Click does, so the next
        ' press adds rather than edits.
        If chkClose.Checked Then
            Me.Close()
        Else
            bAdd.Text = "&Add"
            intSelectedIndex = -1
            txtName.Text = ""
            bNew.Visible = False
            chkClose.Visible = True
            lblBottom.Text = "Press 'Add' to finish."
            Me.Text = "Add Program"
            lblTitle.Text = "Add Program:"
            txtName.Focus()
        End If

    End Sub
    Private Sub FrmAddProgram_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.AcceptButton = bAdd
        Me.CancelButton = bClose

        ' Edit mode shows bNew so the user can switch to adding, and hides chkClose, whose setting
        ' is only acted on after an add.
        If intSelectedIndex > -1 Then
            bNew.Visible = True
            chkClose.Visible = False
            lblBottom.Text = "Press 'Edit' to finish."
            Me.Text = "Edit Program"
            lblTitle.Text = "Edit Program:"
        Else
            bNew.Visible = False
            chkClose.Visible = True
            lblBottom.Text = "Press 'Add' to finish."
            Me.Text = "Add Program"
            lblTitle.Text = "Add Program:"
        End If

        ' With nothing stored, the default "0" leaves the box unchecked.
        chkClose.Checked = CBool(oXML.Read("AddMemoryProgram", "CloseWindow", "0"))

    End Sub
    Private Sub bFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFind.Click

        Dim strProcessName As String
        Dim oFindProcess As New FrmFindProgram

        oFindProcess.oView = FrmFindProgram.View.All

        oFindProcess.ShowDialog()

        strProcessName = oFindProcess.ProcessName

        ' An empty ProcessName from the finder leaves the typed name as it was.
        If (strProcessName <> "") Then txtName.Text = strProcessName
        oFindProcess.Dispose()
        oFindProcess = Nothing

    End Sub

    Private Sub bNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNew.Click
        bAdd.Text = "&Add"
        ' Clearing the index is what makes the next wndAdd call take the add path.
        intSelectedIndex = -1
        txtName.Text = ""
        bNew.Visible = False
        chkClose.Visible = True
        lblBottom.Text = "Press 'Add' to finish."
        Me.Text = "Add Program"
        lblTitle.Text = "Add Program:"
        txtName.Focus()
    End Sub

End Class
