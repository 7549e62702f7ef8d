' Options dialog that loads stored preferences from the XML store oXML into its check boxes, radio
' buttons and numeric fields, and writes them back when Finish is pressed. On load, wndSection
' first shows the Settings section, then READ fills the controls and syncs the tray-dependent
' options. bFinish_Click runs SAVE, reports a failure through wndMain, then calls Settings and
' closes. Starting with Windows is kept both as a registry entry, through reg_AddStartup and
' reg_Exists, and as an XML flag. SAVE also pushes the tray icon and tooltip choices straight onto
' wndMain.
Imports Microsoft.Win32

Public Class FrmOptions

    ''' <summary>
    ''' Booleans are stored as CInt(Checked), which in VB gives "-1" for True and "0" for False,
    ''' while READ's defaults use "1". CBool treats any nonzero text as True, so both read back as
    ''' checked. An exception stops the remaining writes but keeps the ones already made, and
    ''' returns False.
    ''' </summary>
    Private Function SAVE() As Boolean
        Try
            Call oXML.Write("Settings", "ShowExitConfirmation", CInt(chkExitConfirmation.Checked).ToString)
            Call oXML.Write("Settings", "ShowSaveConfirmation", CInt(chkSaveConfirmation.Checked).ToString)
            Call oXML.Write("Settings", "ShowProtectConfirmationForEngines", CInt(chkShowConfirmationForProtect.Checked).ToString)
            Call oXML.Write("Settings", "UseWizardOnDropForInstanceControlling", CInt(chkIC_UseWizardOnDrop.Checked).ToString)
            Call oXML.Write("Settings", "UseWizardOnDropForInstanceLaunching", CInt(chkIL_UseWizardOnDrop.Checked).ToString)
            Call oXML.Write("Settings", "UseWizardOnDropForInstanceMemory", CInt(chkIM_UseWizardOnDrop.Checked).ToString)
            Call oXML.Write("Settings", "ActivateNewerInstance", CInt(chkShowInstances.Checked).ToString)
            Call oXML.Write("Defaults", "InstancesAllowed", nudDragAndDropInstances.Value.ToString)
            Call oXML.Write("Defaults", "MaximumMemoryUsage", nudDragAndDropMemory.Value.ToString)
            Call oXML.Write("StartUp", "ShowSplashScreen", CInt(chkShowSplashScreen.Checked).ToString)
            Call oXML.Write("StartUp", "StartInstanceControllingEngine", CInt(chkStartControllingEngine.Checked).ToString)
            Call oXML.Write("StartUp", "StartInstanceLaunchingEngine", CInt(chkStartLaunchingEngine.Checked).ToString)
            Call oXML.Write("StartUp", "StartInstanceMemoryEngine", CInt(chkStartMemoryEngine.Checked).ToString)
            Call oXML.Write("StartUp", "ShowSystemTrayWarning", CInt(chkShowSystemTrayWarning.Checked).ToString)
            ' The registry entry is written with the path of zaltazo.exe in the application
            ' folder, or with an empty path when disabled. The XML flag here is a literal "1" or
            ' "0", unlike the "-1" from CInt used for the other booleans.
            If rbEnableWS.Checked = True Then
                Call reg_AddStartup("ZALTAZO", My.Application.Info.DirectoryPath & "\zaltazo.exe")
                Call oXML.Write("Settings", "StartWithWindowsSession", "1")
            Else
                Call reg_AddStartup("ZALTAZO", "")
                Call oXML.Write("Settings", "StartWithWindowsSession", "0")
            End If
            ' Each launching option is stored as its own flag rather than as one chosen value, and
            ' READ restores each flag independently.
            Call oXML.Write("Launching", "Normally", CInt(rbNormally.Checked).ToString)
            Call oXML.Write("Launching", "Minimized", CInt(rbMinimized.Checked).ToString)
            Call oXML.Write("Launching", "SystemTray", CInt(rbSystemTray.Checked).ToString)
            Call oXML.Write("Settings", "AllowMultipleInstances", CInt(chkMultipleInstances.Checked).ToString)
            Call oXML.Write("Settings", "UseSystemTraySupport", CInt(chkUseSystemTraySupport.Checked).ToString)
            Call oXML.Write("Settings", "RememberWindowPosition", CInt(chkRememberWindowPosition.Checked).ToString)
            Call oXML.Write("Settings", "RememberHistory", CInt(chkRememberHistory.Checked).ToString)
            Call oXML.Write("Settings", "ShowToolTips", CInt(chkShowToolTips.Checked).ToString)
            Call oXML.Write("Settings", "EnableOnInstallPrograms", CInt(chkEnableOnInstallPrograms.Checked).ToString)
            ' The engine start mode is stored as three flags. READ takes the first true one in the
            ' order normal, minimized, tray.
            Call oXML.Write("Engine", "StartNormally", CInt(rbES_Normal.Checked).ToString)
            Call oXML.Write("Engine", "StartMinimized", CInt(rbES_Minimize.Checked).ToString)
            Call oXML.Write("Engine", "StartInSystemTray", CInt(rbES_SystemTray.Checked).ToString)
            ' Applies the tray choice to the main window at once, so the icon and its two menu
            ' items change without waiting for a restart.
            If chkUseSystemTraySupport.Checked = True Then
                wndMain.niSystemTray.Visible = True
                wndMain.niSystemTray.Icon = wndMain.Icon
                wndMain.niSystemTray.InitializeLifetimeService()
                wndMain.mnuShowInstanceLaunchedConfirmation.Enabled = True
                wndMain.mnuShowInstanceClosedConfirmation.Enabled = True
            Else
                wndMain.niSystemTray.Visible = False
                wndMain.mnuShowInstanceLaunchedConfirmation.Enabled = False
                wndMain.mnuShowInstanceClosedConfirmation.Enabled = False
            End If
            ' Tooltip activation is applied to the main window immediately, in the same way as the
            ' tray setting.
            If chkShowToolTips.Checked = True Then
                wndMain.ttToolTip.Active = True
            Else
                wndMain.ttToolTip.Active = False
            End If
            Return True
        Catch ex As Exception
            ' Returning False lets bFinish_Click tell the user that some options were not saved.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies every stored value into its control, passing a default for each key. The order
    ''' matters: the startup radio buttons are set before the final call, which reads rbEnableWS.
    ''' </summary>
    Private Sub READ()
        ' Settings
        chkExitConfirmation.Checked = CBool(oXML.Read("Settings", "ShowExitConfirmation", "1"))
        chkSaveConfirmation.Checked = CBool(oXML.Read("Settings", "ShowSaveConfirmation", "1"))
        chkShowConfirmationForProtect.Checked = CBool(oXML.Read("Settings", "ShowProtectConfirmationForEngines", "1"))
        chkIC_UseWizardOnDrop.Checked = CBool(oXML.Read("Settings", "UseWizardOnDropForInstanceControlling", "0"))
        chkIL_UseWizardOnDrop.Checked = CBool(oXML.Read("Settings", "UseWizardOnDropForInstanceLaunching", "0"))
        chkIM_UseWizardOnDrop.Checked = CBool(oXML.Read("Settings", "UseWizardOnDropForInstanceMemory", "0"))
        chkShowInstances.Checked = CBool(oXML.Read("Settings", "ActivateNewerInstance", "0"))
        ' Defaults
        nudDragAndDropInstances.Value = CInt(oXML.Read("Defaults", "InstancesAllowed", "5"))
        nudDragAndDropMemory.Value = CInt(oXML.Read("Defaults", "MaximumMemoryUsage", "100"))
        ' StartUp
        chkShowSplashScreen.Checked = CBool(oXML.Read("StartUp", "ShowSplashScreen", "1"))
        chkStartControllingEngine.Checked = CBool(oXML.Read("StartUp", "StartInstanceControllingEngine", "0"))
        chkStartLaunchingEngine.Checked = CBool(oXML.Read("StartUp", "StartInstanceLaunchingEngine", "0"))
        chkStartMemoryEngine.Checked = CBool(oXML.Read("StartUp", "StartInstanceMemoryEngine", "0"))
        chkShowSystemTrayWarning.Checked = CBool(oXML.Read("StartUp", "ShowSystemTrayWarning", "1"))
        ' The presence of the registry entry, not the StartWithWindowsSession XML key, decides
        ' which startup radio button is checked.
        If reg_Exists("ZALTAZO") = True Then
            rbEnableWS.Checked = True
        Else
            rbDisableWS.Checked = True
        End If
        rbNormally.Checked = CBool(oXML.Read("Launching", "Normally", "1"))
        rbMinimized.Checked = CBool(oXML.Read("Launching", "Minimized", "0"))
        rbSystemTray.Checked = CBool(oXML.Read("Launching", "SystemTray", "0"))
        ' Settings
        chkMultipleInstances.Checked = CBool(oXML.Read("Settings", "AllowMultipleInstances", "0"))
        chkUseSystemTraySupport.Checked = CBool(oXML.Read("Settings", "UseSystemTraySupport", "1"))
        chkRememberWindowPosition.Checked = CBool(oXML.Read("Settings", "RememberWindowPosition", "1"))
        chkRememberHistory.Checked = CBool(oXML.Read("Settings", "RememberHistory", "0"))
        chkShowToolTips.Checked = CBool(oXML.Read("Settings", "ShowToolTips", "1"))
        chkEnableOnInstallPrograms.Checked = CBool(oXML.Read("Settings", "EnableOnInstallPrograms", "0"))
        ' Engine
        If CBool(oXML.Read("Engine", "StartNormally", "1")) = True Then
            rbES_Normal.Checked = True
        ElseIf CBool(oXML.Read("Engine", "StartMinimized", "0")) = True Then
            rbES_Minimize.Checked = True
        ElseIf CBool(oXML.Read("Engine", "StartInSystemTray", "0")) = True Then
            rbES_SystemTray.Checked = True
        Else
            rbES_Normal.Checked = True
        End If
        ' Called directly because CheckedChanged fires only when the value actually changes. When
        ' tray support is off, this call overrides the loaded launching and engine choices and
        ' sets both to normal.
        Call chkUseSystemTraySupport_CheckedChanged(Nothing, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Resets all four content panels to hidden and all four navigation panels to a white
    ''' background, a hand cursor and a regular label font. It then shows the chosen content panel
    ''' and marks its navigation panel with gray, an arrow cursor and a bold label. pPanelToShow is
    ''' the content and pSectionPanel the navigation entry.
    ''' </summary>
    Public Sub wndSection(ByVal pPanelToShow As Panel, ByVal lblSectionLabel As Label, ByVal pSectionPanel As Panel)
        pSEC_Settings.Visible = False
        pSEC_Defaults.Visible = False
        pSEC_StartUp.Visible = False
        pSEC_Advanced.Visible = False
        pSettings.Cursor = Cursors.Hand
        pDefaults.Cursor = Cursors.Hand
        pStartUp.Cursor = Cursors.Hand
        pAdvanced.Cursor = Cursors.Hand
        pSettings.BackColor = Color.White
        pDefaults.BackColor = Color.White
        pStartUp.BackColor = Color.White
        pAdvanced.BackColor = Color.White
        lblSettings.Font = New Font(lblSettings.Font.FontFamily, lblSettings.Font.Size, FontStyle.Regular)
        lblDefaults.Font = New Font(lblDefaults.Font.FontFamily, lblDefaults.Font.Size, FontStyle.Regular)
        lblStartUp.Font = New Font(lblStartUp.Font.FontFamily, lblStartUp.Font.Size, FontStyle.Regular)
        lblAdvanced.Font = New Font(lblAdvanced.Font.FontFamily, lblAdvanced.Font.Size, FontStyle.Regular)
        pPanelToShow.Visible = True
        pSectionPanel.Cursor = Cursors.Arrow
        lblSectionLabel.Font = New Font(lblSectionLabel.Font.FontFamily, lblSectionLabel.Font.Size, FontStyle.Bold)
        pSectionPanel.BackColor = Color.LightGray
    End Sub

    ''' <summary>
    ''' Clicks on the panel, its label and its picture all route here. The visibility check skips
    ''' the restyle when this section is already shown. The other three section handlers follow the
    ''' same pattern.
    ''' </summary>
    Private Sub pSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pSettings.Click, lblSettings.Click, picSettings.Click
        If pSEC_Settings.Visible = False Then
            Call wndSection(pSEC_Settings, lblSettings, pSettings)
        End If
    End Sub

    Private Sub pDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pDefaults.Click, lblDefaults.Click, picDefaults.Click
        If pSEC_Defaults.Visible = False Then
            Call wndSection(pSEC_Defaults, lblDefaults, pDefaults)
        End If
    End Sub

    Private Sub pStartUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pStartUp.Click, lblStartUp.Click, picStartup.Click
        If pSEC_StartUp.Visible = False Then
            Call wndSection(pSEC_StartUp, lblStartUp, pStartUp)
        End If
    End Sub

    Private Sub pAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pAdvanced.Click, lblAdvanced.Click, picAdvanced.Click
        If pSEC_Advanced.Visible = False Then
            Call wndSection(pSEC_Advanced, lblAdvanced, pAdvanced)
        End If
    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        ' Closes without calling SAVE, so any changes made in the dialog are discarded.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The section is chosen before READ fills the controls. Enter then triggers bFinish and Escape
    ''' triggers bClose.
    ''' </summary>
    Private Sub FrmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call wndSection(pSEC_Settings, lblSettings, pSettings)
        Call READ()
        Me.AcceptButton = bFinish
        Me.CancelButton = bClose
    End Sub

    Private Sub bFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFinish.Click
        ' Settings runs even when SAVE fails, so any writes that completed before the error still
        ' get applied.
        If SAVE() = False Then
            wndMain.wndMessage("An error occured while trying to save the options." & vbCrLf & vbCrLf & "Some of the options have not been saved." & vbCrLf, "Save Options Error")
        End If
        Call Settings()
        Close()
    End Sub

    Private Sub rbEnableWS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbEnableWS.CheckedChanged
        ' The launching choices are editable only while starting with Windows is selected.
        pLaunching.Enabled = True
    End Sub

    Private Sub rbDisableWS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDisableWS.CheckedChanged
        ' Disabling startup greys out the launching choices but leaves their stored values in
        ' place.
        pLaunching.Enabled = False
    End Sub

    Private Sub chkUseSystemTraySupport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseSystemTraySupport.CheckedChanged
        ' Without tray support, both tray options are disabled and both choices are moved to
        ' normal, so no saved mode depends on the tray.
        If chkUseSystemTraySupport.Checked = False Then
            rbES_SystemTray.Enabled = False
            rbSystemTray.Enabled = False
            rbES_Normal.Checked = True
            rbNormally.Checked = True
        Else
            rbES_SystemTray.Enabled = True
            ' The engine tray option comes back whenever tray support is on. The launching tray
            ' option comes back only if starting with Windows is also selected, and that condition
            ' is checked only here.
            If rbEnableWS.Checked = True Then rbSystemTray.Enabled = True
        End If
    End Sub

End Class
