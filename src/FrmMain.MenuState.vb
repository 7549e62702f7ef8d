' Runs on each tick of a form timer and re-derives the enabled, checked, visible and text state of
' the form's menus, link labels, list views and status bar from current data, so no other handler
' has to keep these controls in step. Whichever section menu is checked first, in the order
' controlling, launching, memory, history, picks one branch. That branch sets the shared
' start/stop labels, the edit menus and the status bar from its own list view, engine flag, lock
' state and copy buffer. After the branch, the per-engine start/stop/add items, the options
' controls and the password menus are set for every section. The running engine lists feed back
' into the controlling and memory list views, whose last-blocked column is refreshed from them on
' each tick.
Option Explicit On
Option Strict On

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Menu State"
    ''' <summary>
    ''' Every pass recomputes all state from scratch, so any control these branches touch ends up
    ''' matching the data within one tick, whatever changed it in between.
    ''' </summary>
    Public Sub tmrTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTimer.Tick
        ' intRow and intEntry are shared by the controlling and memory refresh loops; only one of
        ' those loops runs on a given tick.
        Dim intRow As Integer
        Dim intEntry As Integer

        ' The ElseIf chain makes the sections mutually exclusive: if more than one section menu
        ' were checked, only the first in this order would be handled. If none is checked, only
        ' the shared code after End If runs.
        If mnuSectionInstanceControlling.Checked = True Then
            'Hide menus
            mnuDeleteDead.Visible = False


            'Set start/stop labels visible states
            If lstvControlling.Items.Count = 0 Then
                ' An empty list disables both start and stop whatever the engine flag says. The
                ' labels are styled as plain text with the default cursor, so they stop looking
                ' like links. A new Font is built each time because Font.Style cannot be changed
                ' on an existing instance.
                lblStart.Font = New Font(lblStart.Font.FontFamily, lblStart.Font.Size, FontStyle.Regular)
                lblStart.Cursor = Cursors.Default
                mnuStart.Enabled = False
                lblStop.Font = New Font(lblStop.Font.FontFamily, lblStop.Font.Size, FontStyle.Regular)
                lblStop.Cursor = Cursors.Default
                mnuStop.Enabled = False
            Else
                ' With items present, exactly one of start and stop is offered. If the engine
                ' runs, stop is underlined with a hand cursor; if not, start is.
                If bINSTANCE_CONTROLLING_ENGINE_Running = True Then
                    lblStart.Font = New Font(lblStart.Font.FontFamily, lblStart.Font.Size, FontStyle.Regular)
                    lblStart.Cursor = Cursors.Default
                    mnuStart.Enabled = False
                    lblStop.Font = New Font(lblStop.Font.FontFamily, lblStop.Font.Size, FontStyle.Underline)
                    lblStop.Cursor = Cursors.Hand
                    mnuStop.Enabled = True
                Else
                    lblStart.Font = New Font(lblStart.Font.FontFamily, lblStart.Font.Size, FontStyle.Underline)
                    lblStart.Cursor = Cursors.Hand
                    mnuStart.Enabled = True
                    lblStop.Font = New Font(lblStop.Font.FontFamily, lblStop.Font.Size, FontStyle.Regular)
                    lblStop.Cursor = Cursors.Default
                    mnuStop.Enabled = False
                End If
            End If


            ' The lock only matters while the engine is running. Locked and running turns off
            ' every edit item, turns off drop onto the list, and clears both status checks. When
            ' the engine is stopped, or the lock is unchecked, the Else branch below rebuilds edit
            ' state from the list and selection.
            If bINSTANCE_CONTROLLING_ENGINE_Running = True AndAlso mnuLock.Checked = True Then
                'Lock, can't stop - disable what isn't allowed
                mnuNew.Enabled = False
                mnuAdd.Enabled = False
                mnuAdd2.Enabled = False
                mnuCut.Enabled = False
                mnuCopy.Enabled = False
                mnuPaste.Enabled = False
                mnuDelete.Enabled = False
                mnuDelete2.Enabled = False
                mnuDeleteEnabled.Enabled = False
                mnuDeleteDisabled.Enabled = False
                mnuDeleteDead.Enabled = False
                mnuDeleteDuplicate.Enabled = False
                mnuAllEnable.Enabled = False
                mnuAllDisable.Enabled = False
                mnuSelectAll.Enabled = False
                mnuProperties.Enabled = False
                lstvControlling.AllowDrop = False
                mnuStatusEnabled.Checked = False
                mnuStatusDisabled.Checked = False
                mnuStatusEnabled.Enabled = False
                mnuStatusDisabled.Enabled = False
            Else
                'Unlocked - enable all
                mnuAdd.Enabled = True
                mnuAdd2.Enabled = True
                lstvControlling.AllowDrop = True

                'Check if should be enabled
                If oIC_Copied.Count = 0 Then
                    'None copied
                    mnuPaste.Enabled = False
                Else
                    'Some copied
                    mnuPaste.Enabled = True
                End If

                ' Bulk commands, such as select all, enable or disable all and the delete-by-kind
                ' items, need at least one row, so they follow the item count. Per-selection
                ' commands are handled separately below.
                If lstvControlling.Items.Count = 0 Then
                    mnuNew.Enabled = False
                    mnuDeleteEnabled.Enabled = False
                    mnuDeleteDisabled.Enabled = False
                    mnuDeleteDead.Enabled = False
                    mnuDeleteDuplicate.Enabled = False
                    mnuAllEnable.Enabled = False
                    mnuAllDisable.Enabled = False
                    mnuSelectAll.Enabled = False
                Else
                    mnuNew.Enabled = True
                    mnuDeleteEnabled.Enabled = True
                    mnuDeleteDisabled.Enabled = True
                    mnuDeleteDead.Enabled = True
                    mnuDeleteDuplicate.Enabled = True
                    mnuAllEnable.Enabled = True
                    mnuAllDisable.Enabled = True
                    mnuSelectAll.Enabled = True
                End If

                ' Cut, copy, delete and the status items need a selection. Properties is offered
                ' only for a single selection: one selected row enables it, two or more disable
                ' it.
                If ListView_isSelected(lstvControlling) Then
                    mnuCut.Enabled = True
                    mnuCopy.Enabled = True
                    mnuDelete.Enabled = True
                    mnuDelete2.Enabled = True
                    mnuStatusEnabled.Enabled = True
                    mnuStatusDisabled.Enabled = True
                    If lstvControlling.SelectedItems.Count > 1 Then
                        mnuProperties.Enabled = False
                    Else
                        mnuProperties.Enabled = True
                    End If

                    ' With several rows selected, only the first selected row (SelectedItems(0))
                    ' decides the checks, using its status text in column 3. If that text is
                    ' neither "Enabled" nor "Disabled", both checks keep whatever they held before
                    ' this tick.
                    If lstvControlling.Items(lstvControlling.SelectedItems(0).Index).SubItems(3).Text = "Enabled" Then
                        mnuStatusEnabled.Checked = True
                        mnuStatusDisabled.Checked = False
                    ElseIf lstvControlling.Items(lstvControlling.SelectedItems(0).Index).SubItems(3).Text = "Disabled" Then
                        mnuStatusEnabled.Checked = False
                        mnuStatusDisabled.Checked = True
                    End If
                Else
                    mnuStatusEnabled.Checked = False
                    mnuStatusDisabled.Checked = False
                    mnuCut.Enabled = False
                    mnuCopy.Enabled = False
                    mnuDelete.Enabled = False
                    mnuDelete2.Enabled = False
                    mnuStatusEnabled.Enabled = False
                    mnuStatusDisabled.Enabled = False
                    mnuProperties.Enabled = False
                End If
            End If

            ' Runs only while the controlling engine is running, so the last-blocked column is
            ' left frozen once the engine stops.
            If bINSTANCE_CONTROLLING_ENGINE_Running = True Then
                If mnuSectionInstanceControlling.Checked = True Then
                    'Update time last blocked
                    ' The bound is taken once, before the loop starts. The row bound below is
                    ' taken again for each entry.
                    For intEntry = 0 To oINSTANCE_CONTROLLING_List.Count - 1
                        ' An entry with an empty LastBlocked is skipped, so its row keeps its
                        ' existing column-4 text until the entry records a value.
                        If CType(oINSTANCE_CONTROLLING_List.Item(intEntry), clsProcessesAllowed).LastBlocked = "" Then Continue For
                        ' Every row is scanned, so if two rows match the same entry, both are
                        ' updated.
                        For intRow = 0 To lstvControlling.Items.Count - 1
                            ' The row text and the result of File_OnlyFilename on the entry's
                            ' ProcessName are both lowercased before comparing. "App.EXE" in the
                            ' list therefore matches a process name that yields "app.exe".
                            If lstvControlling.Items(intRow).Text.ToLower = File_OnlyFilename(CType(oINSTANCE_CONTROLLING_List.Item(intEntry), clsProcessesAllowed).ProcessName).ToLower Then
                                ' In VB, Continue For acts on the innermost loop, so this moves on
                                ' to the next row. A row whose column 4 already equals LastBlocked
                                ' is not rewritten, and the list view is touched only when the
                                ' value changed.
                                If lstvControlling.Items(intRow).SubItems(4).Text = CType(oINSTANCE_CONTROLLING_List.Item(intEntry), clsProcessesAllowed).LastBlocked Then Continue For
                                lstvControlling.Items(intRow).SubItems(4).Text = CType(oINSTANCE_CONTROLLING_List.Item(intEntry), clsProcessesAllowed).LastBlocked
                            End If
                        Next
                    Next
                End If
            End If

            ' An empty list view is hidden and the matching "no programs" link label is shown in
            ' its place, so exactly one of the two is visible.
            If lstvControlling.Items.Count = 0 Then
                lstvControlling.Visible = False
                llNoControllingPrograms.Visible = True
                ssPrograms.Text = "Programs:  None"
            Else
                lstvControlling.Visible = True
                llNoControllingPrograms.Visible = False
                ' The "0#" format pads to at least two digits: 7 rows gives "Programs:  07", 12
                ' gives "12", and 150 gives "150".
                ssPrograms.Text = "Programs:  " & Format(lstvControlling.Items.Count, "0#")
            End If

            ' While bMenuMessageShown is True, the status text is left alone, so whatever message
            ' was put there stays until the flag is cleared. The running message counts entries in
            ' the engine list, not rows in the list view, so the two numbers can differ.
            If bINSTANCE_CONTROLLING_ENGINE_Running = True Then
                If bMenuMessageShown = False Then
                    ssStatus.Text = "Status:  Engine running, " & oINSTANCE_CONTROLLING_List.Count & " program(s) monitored."
                End If
            Else
                If bMenuMessageShown = False Then
                    ssStatus.Text = "Status:  Engine stopped."
                End If
            End If

        ElseIf mnuSectionInstanceLaunching.Checked = True Then

            ' Delete-dead is made visible only in the launching section; the controlling and
            ' memory branches hide it. Its Enabled state is still set in all three.
            mnuDeleteDead.Visible = True

            'Set start/stop labels visible states
            If lstvLaunching.Items.Count = 0 Then
                lblStart.Font = New Font(lblStart.Font.FontFamily, lblStart.Font.Size, FontStyle.Regular)
                lblStart.Cursor = Cursors.Default
                mnuStart.Enabled = False
                lblStop.Font = New Font(lblStop.Font.FontFamily, lblStop.Font.Size, FontStyle.Regular)
                lblStop.Cursor = Cursors.Default
                mnuStop.Enabled = False
            Else
                ' Same start/stop rules as the controlling section, driven here by the launching
                ' engine flag and the launching list.
                If bINSTANCE_LAUNCHING_ENGINE_Running = True Then
                    lblStart.Font = New Font(lblStart.Font.FontFamily, lblStart.Font.Size, FontStyle.Regular)
                    lblStart.Cursor = Cursors.Default
                    mnuStart.Enabled = False
                    lblStop.Font = New Font(lblStop.Font.FontFamily, lblStop.Font.Size, FontStyle.Underline)
                    lblStop.Cursor = Cursors.Hand
                    mnuStop.Enabled = True
                Else
                    lblStart.Font = New Font(lblStart.Font.FontFamily, lblStart.Font.Size, FontStyle.Underline)
                    lblStart.Cursor = Cursors.Hand
                    mnuStart.Enabled = True
                    lblStop.Font = New Font(lblStop.Font.FontFamily, lblStop.Font.Size, FontStyle.Regular)
                    lblStop.Cursor = Cursors.Default
                    mnuStop.Enabled = False
                End If
            End If

            ' As in the controlling branch, but the lock also disables the install-programs item,
            ' which only this branch manages.
            If bINSTANCE_LAUNCHING_ENGINE_Running = True AndAlso mnuLock.Checked = True Then
                'Lock, can't stop - disable what isn't allowed
                mnuNew.Enabled = False
                mnuAdd.Enabled = False
                mnuAdd2.Enabled = False
                mnuCut.Enabled = False
                mnuCopy.Enabled = False
                mnuPaste.Enabled = False
                mnuDelete.Enabled = False
                mnuDelete2.Enabled = False
                mnuDeleteEnabled.Enabled = False
                mnuDeleteDisabled.Enabled = False
                mnuDeleteDead.Enabled = False
                mnuDeleteDuplicate.Enabled = False
                mnuAllEnable.Enabled = False
                mnuAllDisable.Enabled = False
                mnuSelectAll.Enabled = False
                mnuInstallPrograms.Enabled = False
                mnuProperties.Enabled = False
                lstvLaunching.AllowDrop = False
                mnuStatusEnabled.Checked = False
                mnuStatusDisabled.Checked = False
                mnuStatusEnabled.Enabled = False
                mnuStatusDisabled.Enabled = False
            Else
                'Unlocked - enable all
                mnuAdd.Enabled = True
                mnuAdd2.Enabled = True
                ' Install-programs does not depend on items or selection; it is on whenever the
                ' launching edit menus are unlocked.
                mnuInstallPrograms.Enabled = True
                lstvLaunching.AllowDrop = True

                'Check if should be enabled
                If oIL_Copied.Count = 0 Then
                    'None copied
                    mnuPaste.Enabled = False
                Else
                    'Some copied
                    mnuPaste.Enabled = True
                End If

                ' Bulk commands again follow the launching list's item count, as in the
                ' controlling branch.
                If lstvLaunching.Items.Count = 0 Then
                    mnuNew.Enabled = False
                    mnuDeleteEnabled.Enabled = False
                    mnuDeleteDisabled.Enabled = False
                    mnuDeleteDead.Enabled = False
                    mnuDeleteDuplicate.Enabled = False
                    mnuAllEnable.Enabled = False
                    mnuAllDisable.Enabled = False
                    mnuSelectAll.Enabled = False
                Else
                    mnuNew.Enabled = True
                    mnuDeleteEnabled.Enabled = True
                    mnuDeleteDisabled.Enabled = True
                    mnuDeleteDead.Enabled = True
                    mnuDeleteDuplicate.Enabled = True
                    mnuAllEnable.Enabled = True
                    mnuAllDisable.Enabled = True
                    mnuSelectAll.Enabled = True
                End If

                ' The selection rules match the controlling branch: cut, copy, delete and status
                ' items need a selection, and Properties needs exactly one selected row.
                If ListView_isSelected(lstvLaunching) Then
                    mnuCut.Enabled = True
                    mnuCopy.Enabled = True
                    mnuDelete.Enabled = True
                    mnuDelete2.Enabled = True
                    mnuStatusEnabled.Enabled = True
                    mnuStatusDisabled.Enabled = True
                    If lstvLaunching.SelectedItems.Count > 1 Then
                        mnuProperties.Enabled = False
                    Else
                        mnuProperties.Enabled = True
                    End If

                    ' In the launching list, the status text is in column 1, not column 3 as in
                    ' the controlling and memory lists. As before, only the first selected row is
                    ' read.
                    If lstvLaunching.Items(lstvLaunching.SelectedItems(0).Index).SubItems(1).Text = "Enabled" Then
                        mnuStatusEnabled.Checked = True
                        mnuStatusDisabled.Checked = False
                    ElseIf lstvLaunching.Items(lstvLaunching.SelectedItems(0).Index).SubItems(1).Text = "Disabled" Then
                        mnuStatusEnabled.Checked = False
                        mnuStatusDisabled.Checked = True
                    End If
                Else
                    mnuStatusEnabled.Checked = False
                    mnuStatusDisabled.Checked = False
                    mnuCut.Enabled = False
                    mnuCopy.Enabled = False
                    mnuDelete.Enabled = False
                    mnuDelete2.Enabled = False
                    mnuStatusEnabled.Enabled = False
                    mnuStatusDisabled.Enabled = False
                    mnuProperties.Enabled = False
                End If
            End If

            ' Launching has no last-blocked refresh, so the list is only shown or hidden here and
            ' its row count written to the status bar, again padded by "0#".
            If lstvLaunching.Items.Count = 0 Then
                lstvLaunching.Visible = False
                llNoLaunchingPrograms.Visible = True
                ssPrograms.Text = "Programs:  None"
            Else
                lstvLaunching.Visible = True
                llNoLaunchingPrograms.Visible = False
                ssPrograms.Text = "Programs:  " & Format(lstvLaunching.Items.Count, "0#")
            End If

            ' The launching running message gives no program count, unlike the other two engines.
            If bINSTANCE_LAUNCHING_ENGINE_Running = True Then
                If bMenuMessageShown = False Then
                    ssStatus.Text = "Status:  Engine running."
                End If
            Else
                If bMenuMessageShown = False Then
                    ssStatus.Text = "Status:  Engine stopped."
                End If
            End If

        ElseIf mnuSectionInstanceMemory.Checked = True Then
            'Hide menus
            mnuDeleteDead.Visible = False

            'Set start/stop labels visible states
            If lstvMemory.Items.Count = 0 Then
                lblStart.Font = New Font(lblStart.Font.FontFamily, lblStart.Font.Size, FontStyle.Regular)
                lblStart.Cursor = Cursors.Default
                mnuStart.Enabled = False
                lblStop.Font = New Font(lblStop.Font.FontFamily, lblStop.Font.Size, FontStyle.Regular)
                lblStop.Cursor = Cursors.Default
                mnuStop.Enabled = False
            Else
                ' Start/stop rules as above, driven by the memory engine flag and the memory list.
                If bINSTANCE_MEMORY_ENGINE_Running = True Then
                    lblStart.Font = New Font(lblStart.Font.FontFamily, lblStart.Font.Size, FontStyle.Regular)
                    lblStart.Cursor = Cursors.Default
                    mnuStart.Enabled = False
                    lblStop.Font = New Font(lblStop.Font.FontFamily, lblStop.Font.Size, FontStyle.Underline)
                    lblStop.Cursor = Cursors.Hand
                    mnuStop.Enabled = True
                Else
                    lblStart.Font = New Font(lblStart.Font.FontFamily, lblStart.Font.Size, FontStyle.Underline)
                    lblStart.Cursor = Cursors.Hand
                    mnuStart.Enabled = True
                    lblStop.Font = New Font(lblStop.Font.FontFamily, lblStop.Font.Size, FontStyle.Regular)
                    lblStop.Cursor = Cursors.Default
                    mnuStop.Enabled = False
                End If
            End If


            ' The memory lock disables the same set as the controlling lock; install-programs is
            ' not touched here.
            If bINSTANCE_MEMORY_ENGINE_Running = True AndAlso mnuLock.Checked = True Then
                'Lock, can't stop - disable what isn't allowed
                mnuNew.Enabled = False
                mnuAdd.Enabled = False
                mnuAdd2.Enabled = False
                mnuCut.Enabled = False
                mnuCopy.Enabled = False
                mnuPaste.Enabled = False
                mnuDelete.Enabled = False
                mnuDelete2.Enabled = False
                mnuDeleteEnabled.Enabled = False
                mnuDeleteDisabled.Enabled = False
                mnuDeleteDead.Enabled = False
                mnuDeleteDuplicate.Enabled = False
                mnuAllEnable.Enabled = False
                mnuAllDisable.Enabled = False
                mnuSelectAll.Enabled = False
                mnuProperties.Enabled = False
                lstvMemory.AllowDrop = False
                mnuStatusEnabled.Checked = False
                mnuStatusDisabled.Checked = False
                mnuStatusEnabled.Enabled = False
                mnuStatusDisabled.Enabled = False
            Else
                'Unlocked - enable all
                mnuAdd.Enabled = True
                mnuAdd2.Enabled = True
                lstvMemory.AllowDrop = True

                'Check if should be enabled
                If oIM_Copied.Count = 0 Then
                    'None copied
                    mnuPaste.Enabled = False
                Else
                    'Some copied
                    mnuPaste.Enabled = True
                End If

                If lstvMemory.Items.Count = 0 Then
                    mnuNew.Enabled = False
                    mnuDeleteEnabled.Enabled = False
                    mnuDeleteDisabled.Enabled = False
                    mnuDeleteDead.Enabled = False
                    mnuDeleteDuplicate.Enabled = False
                    mnuAllEnable.Enabled = False
                    mnuAllDisable.Enabled = False
                    mnuSelectAll.Enabled = False
                Else
                    mnuNew.Enabled = True
                    mnuDeleteEnabled.Enabled = True
                    mnuDeleteDisabled.Enabled = True
                    mnuDeleteDead.Enabled = True
                    mnuDeleteDuplicate.Enabled = True
                    mnuAllEnable.Enabled = True
                    mnuAllDisable.Enabled = True
                    mnuSelectAll.Enabled = True
                End If

                ' Selection rules as in the other two editable sections; status is read from
                ' column 3 of the first selected row.
                If ListView_isSelected(lstvMemory) Then
                    mnuCut.Enabled = True
                    mnuCopy.Enabled = True
                    mnuDelete.Enabled = True
                    mnuDelete2.Enabled = True
                    mnuStatusEnabled.Enabled = True
                    mnuStatusDisabled.Enabled = True
                    If lstvMemory.SelectedItems.Count > 1 Then
                        mnuProperties.Enabled = False
                    Else
                        mnuProperties.Enabled = True
                    End If

                    If lstvMemory.Items(lstvMemory.SelectedItems(0).Index).SubItems(3).Text = "Enabled" Then
                        mnuStatusEnabled.Checked = True
                        mnuStatusDisabled.Checked = False
                    ElseIf lstvMemory.Items(lstvMemory.SelectedItems(0).Index).SubItems(3).Text = "Disabled" Then
                        mnuStatusEnabled.Checked = False
                        mnuStatusDisabled.Checked = True
                    End If
                Else
                    mnuStatusEnabled.Checked = False
                    mnuStatusDisabled.Checked = False
                    mnuCut.Enabled = False
                    mnuCopy.Enabled = False
                    mnuDelete.Enabled = False
                    mnuDelete2.Enabled = False
                    mnuStatusEnabled.Enabled = False
                    mnuStatusDisabled.Enabled = False
                    mnuProperties.Enabled = False
                End If
            End If


            ' Refreshes the memory list's last-blocked column (subitem 4) from the running memory
            ' engine list. The matching and skip rules are the same as in the controlling loop:
            ' entries with an empty LastBlocked are skipped, rows match by lowercased filename,
            ' and unchanged cells are not rewritten.
            If bINSTANCE_MEMORY_ENGINE_Running = True Then
                If mnuSectionInstanceMemory.Checked = True Then
                    'Update time last blocked
                    For intEntry = 0 To oINSTANCE_MEMORY_List.Count - 1
                        If CType(oINSTANCE_MEMORY_List.Item(intEntry), clsProcessesMemory).LastBlocked = "" Then Continue For
                        For intRow = 0 To lstvMemory.Items.Count - 1
                            ' Each entry in oINSTANCE_MEMORY_List is cast to clsProcessesMemory. A
                            ' different object type in that list would make CType throw here.
                            If lstvMemory.Items(intRow).Text.ToLower = File_OnlyFilename(CType(oINSTANCE_MEMORY_List.Item(intEntry), clsProcessesMemory).ProcessName).ToLower Then
                                If lstvMemory.Items(intRow).SubItems(4).Text = CType(oINSTANCE_MEMORY_List.Item(intEntry), clsProcessesMemory).LastBlocked Then Continue For
                                lstvMemory.Items(intRow).SubItems(4).Text = CType(oINSTANCE_MEMORY_List.Item(intEntry), clsProcessesMemory).LastBlocked
                            End If
                        Next
                    Next
                End If
            End If

            ' The memory list view and its "no programs" label swap visibility on the item count,
            ' as in the other sections.
            If lstvMemory.Items.Count = 0 Then
                lstvMemory.Visible = False
                llNoMemoryPrograms.Visible = True
                ssPrograms.Text = "Programs:  None"
            Else
                lstvMemory.Visible = True
                llNoMemoryPrograms.Visible = False
                ssPrograms.Text = "Programs:  " & Format(lstvMemory.Items.Count, "0#")
            End If
            ' The running status counts entries in oINSTANCE_MEMORY_List and, like the other
            ' sections, is suppressed while bMenuMessageShown is True.
            If bINSTANCE_MEMORY_ENGINE_Running = True Then
                If bMenuMessageShown = False Then
                    ssStatus.Text = "Status:  Engine running, " & oINSTANCE_MEMORY_List.Count & " program(s) monitored."
                End If
            Else
                If bMenuMessageShown = False Then
                    ssStatus.Text = "Status:  Engine stopped."
                End If
            End If

        ElseIf mnuSectionHistory.Checked = True Then
            ' History has no engine, so start and stop are always off, and the add, clipboard,
            ' bulk-delete and enable/disable items are switched off on every tick.
            lblStart.Font = New Font(lblStart.Font.FontFamily, lblStart.Font.Size, FontStyle.Regular)
            lblStart.Cursor = Cursors.Default
            mnuStart.Enabled = False
            lblStop.Font = New Font(lblStop.Font.FontFamily, lblStop.Font.Size, FontStyle.Regular)
            lblStop.Cursor = Cursors.Default
            mnuStop.Enabled = False
            mnuAdd.Enabled = False
            mnuCut.Enabled = False
            mnuCopy.Enabled = False
            mnuPaste.Enabled = False
            mnuDeleteEnabled.Enabled = False
            mnuDeleteDisabled.Enabled = False
            mnuDeleteDead.Enabled = False
            mnuDeleteDuplicate.Enabled = False
            mnuAllEnable.Enabled = False
            mnuAllDisable.Enabled = False
            ' With no history rows, the new, select-all and delete items for history are all off.
            ' Once rows exist, delete also needs a selection.
            If lstvHistory.Items.Count = 0 Then
                mnuNew.Enabled = False
                mnuNewHistory.Enabled = False
                mnuSelectAll.Enabled = False
                mnuDelete.Enabled = False
                mnuDeleteHistory.Enabled = False
            Else
                mnuNew.Enabled = True
                mnuNewHistory.Enabled = True
                mnuSelectAll.Enabled = True
                If ListView_isSelected(lstvHistory) Then
                    mnuDelete.Enabled = True
                    mnuDeleteHistory.Enabled = True
                Else
                    mnuDelete.Enabled = False
                    mnuDeleteHistory.Enabled = False
                End If
            End If


            ' The history count goes into the same status-bar pane as the program counts, prefixed
            ' "History:" instead of "Programs:".
            If lstvHistory.Items.Count = 0 Then
                lstvHistory.Visible = False
                llNoHistory.Visible = True
                ssPrograms.Text = "History:  None"
            Else
                lstvHistory.Visible = True
                llNoHistory.Visible = False
                ssPrograms.Text = "History:  " & Format(lstvHistory.Items.Count, "0#")
            End If

        End If

        ' From here on, code runs for every section. These items mirror the start/stop rule for
        ' each engine even while another section is shown: both are off for an empty list, and
        ' otherwise only the opposite of the current engine state is offered.
        If lstvControlling.Items.Count = 0 Then
            mnuIC_Start.Enabled = False
            mnuIC_Stop.Enabled = False
        Else
            If bINSTANCE_CONTROLLING_ENGINE_Running = True Then
                mnuIC_Start.Enabled = False
                mnuIC_Stop.Enabled = True
            Else
                mnuIC_Start.Enabled = True
                mnuIC_Stop.Enabled = False
            End If
        End If

        ' Add for the controlling engine is blocked only when that engine runs and the lock is
        ' checked. A stopped engine always allows adding, even with the lock on.
        If bINSTANCE_CONTROLLING_ENGINE_Running = True Then
            If mnuLock.Checked = True Then
                mnuIC_Add.Enabled = False
            Else
                mnuIC_Add.Enabled = True
            End If
        Else
            mnuIC_Add.Enabled = True
        End If

        ' Same start/stop rule for the launching engine, using the launching list's item count and
        ' its running flag.
        If lstvLaunching.Items.Count = 0 Then
            mnuIL_Start.Enabled = False
            mnuIL_Stop.Enabled = False
        Else
            If bINSTANCE_LAUNCHING_ENGINE_Running = True Then
                mnuIL_Start.Enabled = False
                mnuIL_Stop.Enabled = True
            Else
                mnuIL_Start.Enabled = True
                mnuIL_Stop.Enabled = False
            End If
        End If

        ' Launching add follows the same lock rule: disabled only while running and locked.
        If bINSTANCE_LAUNCHING_ENGINE_Running = True Then
            If mnuLock.Checked = True Then
                mnuIL_Add.Enabled = False
            Else
                mnuIL_Add.Enabled = True
            End If
        Else
            mnuIL_Add.Enabled = True
        End If

        ' Same start/stop rule for the memory engine.
        If lstvMemory.Items.Count = 0 Then
            mnuIM_Start.Enabled = False
            mnuIM_Stop.Enabled = False
        Else
            If bINSTANCE_MEMORY_ENGINE_Running = True Then
                mnuIM_Start.Enabled = False
                mnuIM_Stop.Enabled = True
            Else
                mnuIM_Start.Enabled = True
                mnuIM_Stop.Enabled = False
            End If
        End If

        ' Memory add follows the same lock rule as the other two engines.
        If bINSTANCE_MEMORY_ENGINE_Running = True Then
            If mnuLock.Checked = True Then
                mnuIM_Add.Enabled = False
            Else
                mnuIM_Add.Enabled = True
            End If
        Else
            mnuIM_Add.Enabled = True
        End If

        ' Options are available only when all three engines are stopped; any single running engine
        ' disables both option items and turns the options label back into plain text.
        If bINSTANCE_CONTROLLING_ENGINE_Running = True Or bINSTANCE_LAUNCHING_ENGINE_Running = True Or bINSTANCE_MEMORY_ENGINE_Running = True Then
            mnuOptions.Enabled = False
            mnuOptions2.Enabled = False
            lblOptions.Font = New Font(lblOptions.Font.FontFamily, lblOptions.Font.Size, FontStyle.Regular)
            lblOptions.Cursor = Cursors.Default
        Else
            mnuOptions.Enabled = True
            mnuOptions2.Enabled = True
            lblOptions.Font = New Font(lblOptions.Font.FontFamily, lblOptions.Font.Size, FontStyle.Underline)
            lblOptions.Cursor = Cursors.Hand
        End If

        'Set password menu's
        If strPassword <> "" Then
            ' Only reached when a password is set. The Protect item's caption toggles with
            ' bIsProtected, and the caption checks mean the text is reassigned only when it
            ' currently shows the other wording.
            If bIsProtected = True Then
                If mnuProtect.Text = "&Protect..." Then mnuProtect.Text = "Un&protect..."
            Else
                If mnuProtect.Text = "Un&protect..." Then mnuProtect.Text = "&Protect..."
            End If
            ' These guards assign only when the current value differs, so a tick where nothing
            ' changed leaves the menu untouched.
            If mnuProtect.Enabled = False Then mnuProtect.Enabled = True
            If mnuReset.Enabled = False Then mnuReset.Enabled = True
            If mnuCreatePassword.Text = "&Create Password..." Then mnuCreatePassword.Text = "&Change Password..."
        Else
            ' With no password, protect and reset are disabled, the create/change item reverts to
            ' "Create", and the protect caption is reset so it does not show "Unprotect".
            If mnuProtect.Enabled = True Then mnuProtect.Enabled = False
            If mnuReset.Enabled = True Then mnuReset.Enabled = False
            If mnuCreatePassword.Text = "&Change Password..." Then mnuCreatePassword.Text = "&Create Password..."
            If mnuProtect.Text = "Un&protect..." Then mnuProtect.Text = "&Protect..."
        End If
    End Sub
#End Region

End Class
