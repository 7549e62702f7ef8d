Public Class FrmAddControlling
    ''' <summary>
    ''' Index of the row in wndMain.lstvControlling that is being edited, or -1 when the form adds a
    ''' new entry. It must be set before the form is shown. Load, wndAdd, bAdd_Click and bNew_Click
    ''' all switch between add and edit mode on this value.
    ''' </summary>
    Public intSelectedIndex As Integer = -1

    ''' <summary>
    ''' Either adds a new entry or rewrites the selected row in place, using the form's fields. In
    ''' add mode the result is whatever INSTANCE_CONTROLLING_Add returns; in edit mode it is always
    ''' True.
    ''' </summary>
    Public Function wndAdd() As Boolean
        Dim sState As String
        sState = ""
        ' If neither radio button is checked, sState stays empty and is passed on that way.
        If rbEnabled.Checked = True Then sState = "Enabled"
        If rbDisabled.Checked = True Then sState = "Disabled"

        If intSelectedIndex = -1 Then
            'not an external call
            Select Case modFiles.File_Extension(txtName.Text)
                Case ""
                    wndAdd = wndMain.INSTANCE_CONTROLLING_Add(modFiles.File_OnlyFilename(txtName.Text.Trim), "", CStr(txtAllowed.Value), sState)
                Case Else
                    wndAdd = wndMain.INSTANCE_CONTROLLING_Add(modFiles.File_OnlyFilename(txtName.Text.Trim), modFiles.File_Extension(txtName.Text).Trim, CStr(txtAllowed.Value), sState)
            End Select
            ' When the engine is already running and the new entry is enabled, a watcher is built
            ' and started at once, so the limit applies without restarting the engine. Disabled
            ' entries get no watcher here.
            If wndMain.bINSTANCE_CONTROLLING_ENGINE_Running = True And rbEnabled.Checked = True Then
                Dim newItem As New clsProcessesAllowed
                Dim sProcess As String

                ' The watched name is lower-cased and rebuilt as name.extension, so a base name
                ' "Notepad" with extension "EXE" becomes "notepad.exe".
                Select Case modFiles.File_Extension(txtName.Text)
                    Case ""
                        sProcess = modFiles.File_OnlyFilename(txtName.Text.Trim).ToLower
                    Case Else
                        sProcess = modFiles.File_OnlyFilename(txtName.Text.Trim).ToLower & "." & modFiles.File_Extension(txtName.Text).Trim.ToLower()
                End Select

                newItem.ProcessName = sProcess
                newItem.Allowed = CInt(txtAllowed.Value)
                newItem.Start()
                wndMain.oINSTANCE_CONTROLLING_List.Add(newItem)
            End If
        Else
            ' Edit mode writes the existing row's columns: 0 is the name, 1 the extension, 2 the
            ' allowed count and 3 the state.
            Dim LI As ListViewItem = wndMain.lstvControlling.Items(intSelectedIndex)

            LI.Text = modFiles.File_OnlyFilename(txtName.Text.Trim)
            Select Case modFiles.File_Extension(txtName.Text)
                Case ""
                    wndMain.lstvControlling.Items(intSelectedIndex).SubItems(1).Text = ""
                Case Else
                    wndMain.lstvControlling.Items(intSelectedIndex).SubItems(1).Text = modFiles.File_Extension(txtName.Text).Trim
            End Select

            wndMain.lstvControlling.Items(intSelectedIndex).SubItems(2).Text = CStr(txtAllowed.Value)
            wndMain.lstvControlling.Items(intSelectedIndex).SubItems(3).Text = sState
            ' Called after all four columns are written, so the grouping sees the new values.
            wndMain.wndSortIntoGroups()

            ' A running engine's list is rebuilt from the rows rather than patched, so the edited
            ' values replace the old watchers. If the rebuilt list comes out empty, the engine is
            ' stopped.
            If wndMain.bINSTANCE_CONTROLLING_ENGINE_Running = True Then
                wndMain.INSTANCE_CONTROLLING_ENGINE_DeleteList()
                wndMain.INSTANCE_CONTROLLING_ENGINE_CreateList()

                If wndMain.oINSTANCE_CONTROLLING_List.Count = 0 Then wndMain.INSTANCE_CONTROLLING_ENGINE_Stop(False, True)
            End If
            wndAdd = True
        End If
    End Function

    Private Sub bClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bClose.Click
        Me.Close()
    End Sub

    Private Sub txtName_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtName.GotFocus
        txtName.SelectAll()
    End Sub

    Private Sub bAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bAdd.Click
        Dim sMsg As String, sState As String
        sState = ""
        'this method is called whenever the add button is clicked

        'make sure the text of the program name is not blank
        If txtName.Text = "" Then
            sMsg = "You have not entered a valid program name." & vbNewLine & vbNewLine
            sMsg &= "This function will not continue." & vbNewLine
            wndMain.wndMessage(sMsg, "Add Program Error")
            txtName.Focus()
            Exit Sub
        End If

        'make sure the program name is not the same as this program
        If InStr(txtName.Text.ToLower, My.Application.Info.AssemblyName.ToLower) Then
            sMsg = "You have not entered a valid program name." & vbNewLine & vbNewLine
            sMsg &= "This function will not continue." & vbNewLine
            wndMain.wndMessage(sMsg, "Add Program Error")
            txtName.Focus()
            Exit Sub
        End If

        ' An edit is checked only when it changes the name, because an edited row would match its
        ' own name.
        If modControls.ListView_FindItem(wndMain.lstvControlling, modFiles.File_OnlyFilename(txtName.Text.Trim), 0, False, False, False) = True And (intSelectedIndex = -1 OrElse modFiles.File_OnlyFilename(txtName.Text.Trim) <> wndMain.lstvControlling.Items(intSelectedIndex).Text) Then
            'status is found
            sMsg = "The process you have entered is already available in the list." & vbNewLine & vbNewLine
            sMsg &= "This function will not continue." & vbNewLine
            wndMain.wndMessage(sMsg, "Add Program Error")
            txtName.Focus()
            Exit Sub
        End If

        If rbEnabled.Checked = True Then sState = "Enabled"
        If rbDisabled.Checked = True Then sState = "Disabled"

        ' The return value of wndAdd is not checked, so the settings write and the engine start
        ' below run either way.
        wndAdd()
        ' Saves the close-after-add choice so Load can restore it. CInt of a Boolean gives -1 for
        ' True and 0 for False, and CBool turns any non-zero value back into True.
        oXML.Write("AddControllingProgram", "CloseWindow", CInt(chkClose.Checked).ToString)
        If chkStartEngine.Checked = True Then
            ' The start mode comes from the first of StartNormally, StartMinimized and
            ' StartInSystemTray that reads as set. Normal is the fallback when none is set.
            If oXML.Read("Engine", "StartNormally", "1") = True Then
                wndMain.INSTANCE_CONTROLLING_ENGINE_Start(FrmMain.ENGINE_HowToStart.Normal, True)
            ElseIf oXML.Read("Engine", "StartMinimized", "0") = True Then
                wndMain.INSTANCE_CONTROLLING_ENGINE_Start(FrmMain.ENGINE_HowToStart.Minimize, True)
            ElseIf oXML.Read("Engine", "StartInSystemTray", "0") = True Then
                wndMain.INSTANCE_CONTROLLING_ENGINE_Start(FrmMain.ENGINE_HowToStart.SystemTray, True)
            Else
                wndMain.INSTANCE_CONTROLLING_ENGINE_Start(FrmMain.ENGINE_HowToStart.Normal, True)
            End If
        End If
        If chkClose.Checked = True Then
            Me.Close()
        Else
            ' When the form stays open, it is reset to add mode just as bNew_Click does, so the
            ' next entry is a new one.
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

    Private Sub FrmAddProgram_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.AcceptButton = bAdd
        Me.CancelButton = bClose

        ' The mode is chosen once at load, from intSelectedIndex as the caller set it.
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

        ' The saved CloseWindow setting defaults to "0", which leaves the box unchecked.
        chkClose.Checked = CBool(oXML.Read("AddControllingProgram", "CloseWindow", "0"))
    End Sub

    Private Sub bFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFind.Click
        Dim oForm As New FrmFindProgram

        oForm.oView = FrmFindProgram.View.All
        oForm.ShowDialog()
        ' An empty ProcessName means the finder returned nothing, so the name already typed is
        ' kept.
        If oForm.ProcessName <> "" Then txtName.Text = oForm.ProcessName
        oForm.Dispose()
        oForm = Nothing
    End Sub

    ''' <summary>
    ''' Leaves edit mode for add mode without closing the form, clearing the name and the selected
    ''' index.
    ''' </summary>
    Private Sub bNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bNew.Click
        bAdd.Text = "&Add"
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
