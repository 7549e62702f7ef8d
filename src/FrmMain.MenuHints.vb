' Polls the menu bar and right-click menus on a timer and shows a one-line hint in the status bar
' for whichever menu item is currently highlighted. One tick handler walks a single ElseIf chain
' of every item's Selected property, so only the first match in the chain sets the text. The
' shared field bMenuMessageShown records whether the last tick found a highlighted item. Because
' nothing is event-driven, a hint appears only once the timer next fires after the highlight
' moves.
Imports System.IO
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "   Menu Messages"
    ''' <summary>
    ''' Runs on every tick of tmrMenuText and re-evaluates the whole chain from the top each time,
    ''' so while an item stays highlighted its hint is rewritten with the same text on every tick
    ''' rather than only once.
    ''' </summary>
    Private Sub tmrMenuText_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrMenuText.Tick
        'menu bar
        If mnuNew.Selected Or mnuNewHistory.Selected Then
            ' Each matching branch pairs a status text with setting bMenuMessageShown to True, so
            ' code that reads the flag can tell a hint is on screen; keep both lines together when
            ' adding a new item.
            ssStatus.Text = "Create a new list."
            bMenuMessageShown = True
        ElseIf mnuAdd.Selected Or mnuAdd2.Selected Then
            ssStatus.Text = "Add a program to the selected section."
            bMenuMessageShown = True
        ElseIf mnuExit.Selected Or mnuExit2.Selected Then
            ssStatus.Text = "Exit ZALTAZO."
            bMenuMessageShown = True

        ElseIf mnuCut.Selected Then
            ssStatus.Text = "Copies and deletes the selected entries in the selected list."
            bMenuMessageShown = True
        ElseIf mnuCopy.Selected Then
            ssStatus.Text = "Copies the selected entries in the selected list."
            bMenuMessageShown = True
        ElseIf mnuPaste.Selected Then
            ssStatus.Text = "Pastes any copied entries into the selected list."
            bMenuMessageShown = True
        ElseIf mnuDelete.Selected Or mnuDelete2.Selected Or mnuDeleteHistory.Selected Then
            ssStatus.Text = "Removes the selected items in the list."
            bMenuMessageShown = True
        ElseIf mnuDeleteEnabled.Selected Then
            ssStatus.Text = "Removes the items that are set to:  Enabled."
            bMenuMessageShown = True
        ElseIf mnuDeleteDisabled.Selected Then
            ssStatus.Text = "Removes the items that are set to:  Disabled."
            bMenuMessageShown = True
        ElseIf mnuDeleteDead.Selected Then
            ssStatus.Text = "Removes all dead items from the list."
            bMenuMessageShown = True
        ElseIf mnuDeleteDuplicate.Selected Then
            ssStatus.Text = "Removes all duplicate items from the list."
            bMenuMessageShown = True
        ElseIf mnuDeleteSub.Selected Then
            ssStatus.Text = "Contains all of the delete commands."
            bMenuMessageShown = True
        ElseIf mnuAllEnable.Selected Then
            ssStatus.Text = "Enables all of the entries in the current list."
            bMenuMessageShown = True
        ElseIf mnuAllDisable.Selected Then
            ssStatus.Text = "Disables all of the entries in the current list."
            bMenuMessageShown = True
        ElseIf mnuSelectAll.Selected Then
            ssStatus.Text = "Selects all of the items in the current list."
            bMenuMessageShown = True

        ElseIf mnuStart.Selected Then
            ssStatus.Text = "Starts the engine for the selected section."
            bMenuMessageShown = True
        ElseIf mnuStop.Selected Then
            ssStatus.Text = "Stops the engine for the selected section."
            bMenuMessageShown = True
        ElseIf mnuLock.Selected Then
            ssStatus.Text = "Locks the current list so that entries cannot be added/edited while the engine is running."
            bMenuMessageShown = True

        ElseIf mnuProtect.Selected Then
            ssStatus.Text = "Protects the window from modification using the entered password."
            bMenuMessageShown = True
        ElseIf mnuCreatePassword.Selected Then
            ssStatus.Text = "Allows you to create/change the protection password."
            bMenuMessageShown = True
        ElseIf mnuReset.Selected Then
            ssStatus.Text = "Resets the protection password."
            bMenuMessageShown = True

        ElseIf mnuShowStatusBar.Selected Then
            ssStatus.Text = "Show the status bar at the bottom of the main window."
            bMenuMessageShown = True
        ElseIf mnuShowColumnHeaders.Selected Then
            ssStatus.Text = "Show the column headers for each section in the lists on the main window."
            bMenuMessageShown = True

        ElseIf mnuSectionInstanceControlling.Selected Then
            ssStatus.Text = "Show the section:  Instance Controlling."
            bMenuMessageShown = True
        ElseIf mnuSectionInstanceLaunching.Selected Then
            ssStatus.Text = "Show the section:  Instance Launching."
            bMenuMessageShown = True
        ElseIf mnuSectionInstanceMemory.Selected Then
            ssStatus.Text = "Show the section:  Instance Memory."
            bMenuMessageShown = True
        ElseIf mnuSectionHistory.Selected Then
            ssStatus.Text = "Show the section:  History."
            bMenuMessageShown = True

        ElseIf mnuShowInstanceLaunchedConfirmation.Selected Then
            ssStatus.Text = "Shows a balloon tooltip for each program re-launched."
            bMenuMessageShown = True
        ElseIf mnuShowInstanceClosedConfirmation.Selected Then
            ssStatus.Text = "Shows a balloon tooltip for each program closed."
            bMenuMessageShown = True

        ElseIf mnuOptions.Selected Or mnuOptions2.Selected Then
            ssStatus.Text = "Show the options available in ZALTAZO."
            bMenuMessageShown = True

        ElseIf mnuAlwaysOnTop.Selected Then
            ssStatus.Text = "Make this window stay on top of all other open windows/programs."
            bMenuMessageShown = True
        ElseIf mnuNewInstance.Selected Then
            ssStatus.Text = "Spawns a new instance of ZALTAZO (other-rides multiple instance setting)."
            bMenuMessageShown = True
        ElseIf mnuCentreWindow.Selected Then
            ssStatus.Text = "Centres this window on the screen."
            bMenuMessageShown = True

        ElseIf mnuReportBug.Selected Then
            ssStatus.Text = "Allows you to report any bugs you find in ZALTAZO."
            bMenuMessageShown = True
        ElseIf mnuForum.Selected Then
            ssStatus.Text = "Go to the main Valretia Forum page, where you can post comments, read news, etc."
            bMenuMessageShown = True
        ElseIf mnuHomepage.Selected Then
            ssStatus.Text = "Go to the main Valretia website, where you can check for updates, etc."
            bMenuMessageShown = True
        ElseIf mnuCheckForUpdates.Selected Then
            ssStatus.Text = "Check for the lastest updates available online."
            bMenuMessageShown = True
        ElseIf mnuAboutWindows.Selected Or mnuAboutWindows2.Selected Then
            ssStatus.Text = "Show information about this version of Microsoft Windows."
            bMenuMessageShown = True
        ElseIf mnuAbout.Selected Or mnuAbout2.Selected Then
            ssStatus.Text = "Show information about this version of ZALTAZO."
            bMenuMessageShown = True

        ElseIf mnuFile.Selected Then
            ssStatus.Text = "Contains all of the list file commands."
            bMenuMessageShown = True
        ElseIf mnuEdit.Selected Then
            ssStatus.Text = "Contains edit commands for dealing with the list entries."
            bMenuMessageShown = True
        ElseIf mnuEngine.Selected Then
            ssStatus.Text = "Contains all the engine commands."
            bMenuMessageShown = True
        ElseIf mnuProtection.Selected Then
            ssStatus.Text = "Contains all the password protection commands."
            bMenuMessageShown = True
        ElseIf mnuView.Selected Then
            ssStatus.Text = "Contains all of the viewing options."
            bMenuMessageShown = True
        ElseIf mnuWindow.Selected Then
            ssStatus.Text = "Contains all of the window options."
            bMenuMessageShown = True
        ElseIf mnuHelp.Selected Then
            ssStatus.Text = "Contains the commands for displaying help."
            bMenuMessageShown = True

            'right click menus
        ElseIf mnuIC_Add.Selected Then
            ssStatus.Text = "Add a program to the 'Instance Controlling' section."
            bMenuMessageShown = True
        ElseIf mnuIC_Start.Selected Then
            ssStatus.Text = "Starts the engine for the 'Instance Controlling' section."
            bMenuMessageShown = True
        ElseIf mnuIC_Stop.Selected Then
            ssStatus.Text = "Stops the engine for the 'Instance Controlling' section."
            bMenuMessageShown = True

        ElseIf mnuIL_Add.Selected Then
            ssStatus.Text = "Add a program to the 'Instance Launching' section."
            bMenuMessageShown = True
        ElseIf mnuIL_Start.Selected Then
            ssStatus.Text = "Starts the engine for the 'Instance Launching' section."
            bMenuMessageShown = True
        ElseIf mnuIL_Stop.Selected Then
            ssStatus.Text = "Stops the engine for the 'Instance Launching' section."
            bMenuMessageShown = True

        ElseIf mnuIM_Add.Selected Then
            ssStatus.Text = "Add a program to the 'Instance Memory' section."
            bMenuMessageShown = True
        ElseIf mnuIM_Start.Selected Then
            ssStatus.Text = "Starts the engine for the 'Instance Memory' section."
            bMenuMessageShown = True
        ElseIf mnuIM_Stop.Selected Then
            ssStatus.Text = "Stops the engine for the 'Instance Memory' section."
            bMenuMessageShown = True

        ElseIf mnuST_IC.Selected Then
            ssStatus.Text = "Contains the 'Instance Controlling' engine commands."
            bMenuMessageShown = True
        ElseIf mnuST_IL.Selected Then
            ssStatus.Text = "Contains the 'Instance Launching' engine commands."
            bMenuMessageShown = True
        ElseIf mnuST_IM.Selected Then
            ssStatus.Text = "Contains the 'Instance Memory' engine commands."
            bMenuMessageShown = True

        ElseIf mnuOpenWnd.Selected Then
            ssStatus.Text = "Re-Opens the main window into the users view."
            bMenuMessageShown = True

        ElseIf mnuStatusEnabled.Selected Then
            ssStatus.Text = "Sets the status of the selected programs to:  Enabled."
            bMenuMessageShown = True
        ElseIf mnuStatusDisabled.Selected Then
            ssStatus.Text = "Sets the status of the selected programs to:  Disabled."
            bMenuMessageShown = True

        ElseIf mnuInstallPrograms.Selected Then
            ssStatus.Text = "Installs all the open programs in the current list (disabled by default)."
            bMenuMessageShown = True
        ElseIf mnuProperties.Selected Then
            ssStatus.Text = "Allows you to edit the selected item in the list."
            bMenuMessageShown = True

        Else
            bMenuMessageShown = False
        End If
    End Sub
#End Region

End Class
