<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOptions))
        Me.bClose = New System.Windows.Forms.Button
        Me.bFinish = New System.Windows.Forms.Button
        Me.chkShowInstances = New System.Windows.Forms.CheckBox
        Me.chkIL_UseWizardOnDrop = New System.Windows.Forms.CheckBox
        Me.chkIC_UseWizardOnDrop = New System.Windows.Forms.CheckBox
        Me.chkShowConfirmationForProtect = New System.Windows.Forms.CheckBox
        Me.chkSaveConfirmation = New System.Windows.Forms.CheckBox
        Me.chkExitConfirmation = New System.Windows.Forms.CheckBox
        Me.nudDragAndDropInstances = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkShowSystemTrayWarning = New System.Windows.Forms.CheckBox
        Me.chkStartLaunchingEngine = New System.Windows.Forms.CheckBox
        Me.chkStartControllingEngine = New System.Windows.Forms.CheckBox
        Me.chkShowSplashScreen = New System.Windows.Forms.CheckBox
        Me.pLaunching = New System.Windows.Forms.Panel
        Me.rbSystemTray = New System.Windows.Forms.RadioButton
        Me.rbMinimized = New System.Windows.Forms.RadioButton
        Me.rbNormally = New System.Windows.Forms.RadioButton
        Me.rbDisableWS = New System.Windows.Forms.RadioButton
        Me.rbEnableWS = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkEnableOnInstallPrograms = New System.Windows.Forms.CheckBox
        Me.chkShowToolTips = New System.Windows.Forms.CheckBox
        Me.chkRememberWindowPosition = New System.Windows.Forms.CheckBox
        Me.chkUseSystemTraySupport = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rbES_SystemTray = New System.Windows.Forms.RadioButton
        Me.rbES_Minimize = New System.Windows.Forms.RadioButton
        Me.rbES_Normal = New System.Windows.Forms.RadioButton
        Me.chkMultipleInstances = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pAdvanced = New System.Windows.Forms.Panel
        Me.lblAdvanced = New System.Windows.Forms.Label
        Me.picAdvanced = New System.Windows.Forms.PictureBox
        Me.pStartUp = New System.Windows.Forms.Panel
        Me.lblStartUp = New System.Windows.Forms.Label
        Me.picStartup = New System.Windows.Forms.PictureBox
        Me.pDefaults = New System.Windows.Forms.Panel
        Me.lblDefaults = New System.Windows.Forms.Label
        Me.picDefaults = New System.Windows.Forms.PictureBox
        Me.pSettings = New System.Windows.Forms.Panel
        Me.lblSettings = New System.Windows.Forms.Label
        Me.picSettings = New System.Windows.Forms.PictureBox
        Me.pSEC_Settings = New System.Windows.Forms.Panel
        Me.chkIM_UseWizardOnDrop = New System.Windows.Forms.CheckBox
        Me.CtlLabelLine2 = New ZALTAZO.ctlLabelLine
        Me.CtlLabelLine7 = New ZALTAZO.ctlLabelLine
        Me.CtlLabelLine6 = New ZALTAZO.ctlLabelLine
        Me.pSEC_Defaults = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudDragAndDropMemory = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.CtlLabelLine8 = New ZALTAZO.ctlLabelLine
        Me.CtlLabelLine4 = New ZALTAZO.ctlLabelLine
        Me.pSEC_StartUp = New System.Windows.Forms.Panel
        Me.chkStartMemoryEngine = New System.Windows.Forms.CheckBox
        Me.CtlLabelLine1 = New ZALTAZO.ctlLabelLine
        Me.CtlLabelLine5 = New ZALTAZO.ctlLabelLine
        Me.pSEC_Advanced = New System.Windows.Forms.Panel
        Me.chkRememberHistory = New System.Windows.Forms.CheckBox
        Me.CtlLabelLine9 = New ZALTAZO.ctlLabelLine
        Me.CtlLabelLine3 = New ZALTAZO.ctlLabelLine
        Me.CtlWidthLine1 = New ZALTAZO.ctlWidthLine
        Me.CtlWidthLine2 = New ZALTAZO.ctlWidthLine
        CType(Me.nudDragAndDropInstances, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pLaunching.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pAdvanced.SuspendLayout()
        CType(Me.picAdvanced, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pStartUp.SuspendLayout()
        CType(Me.picStartup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pDefaults.SuspendLayout()
        CType(Me.picDefaults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pSettings.SuspendLayout()
        CType(Me.picSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pSEC_Settings.SuspendLayout()
        Me.pSEC_Defaults.SuspendLayout()
        CType(Me.nudDragAndDropMemory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pSEC_StartUp.SuspendLayout()
        Me.pSEC_Advanced.SuspendLayout()
        Me.SuspendLayout()
        '
        'bClose
        '
        Me.bClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bClose.Location = New System.Drawing.Point(376, 368)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(72, 24)
        Me.bClose.TabIndex = 1
        Me.bClose.Text = "&Close"
        Me.bClose.UseVisualStyleBackColor = True
        '
        'bFinish
        '
        Me.bFinish.Location = New System.Drawing.Point(296, 368)
        Me.bFinish.Name = "bFinish"
        Me.bFinish.Size = New System.Drawing.Size(72, 24)
        Me.bFinish.TabIndex = 0
        Me.bFinish.Text = "&Finish"
        Me.bFinish.UseVisualStyleBackColor = True
        '
        'chkShowInstances
        '
        Me.chkShowInstances.AutoSize = True
        Me.chkShowInstances.Location = New System.Drawing.Point(16, 200)
        Me.chkShowInstances.Name = "chkShowInstances"
        Me.chkShowInstances.Size = New System.Drawing.Size(360, 17)
        Me.chkShowInstances.TabIndex = 23
        Me.chkShowInstances.TabStop = False
        Me.chkShowInstances.Text = "Show the current instance of a program when a new one is blocked..."
        Me.chkShowInstances.UseVisualStyleBackColor = True
        '
        'chkIL_UseWizardOnDrop
        '
        Me.chkIL_UseWizardOnDrop.AutoSize = True
        Me.chkIL_UseWizardOnDrop.Location = New System.Drawing.Point(16, 128)
        Me.chkIL_UseWizardOnDrop.Name = "chkIL_UseWizardOnDrop"
        Me.chkIL_UseWizardOnDrop.Size = New System.Drawing.Size(355, 17)
        Me.chkIL_UseWizardOnDrop.TabIndex = 21
        Me.chkIL_UseWizardOnDrop.TabStop = False
        Me.chkIL_UseWizardOnDrop.Text = "Instance Launching:  Use the 'Add' window for single files dropped..."
        Me.chkIL_UseWizardOnDrop.UseVisualStyleBackColor = True
        '
        'chkIC_UseWizardOnDrop
        '
        Me.chkIC_UseWizardOnDrop.AutoSize = True
        Me.chkIC_UseWizardOnDrop.Location = New System.Drawing.Point(16, 112)
        Me.chkIC_UseWizardOnDrop.Name = "chkIC_UseWizardOnDrop"
        Me.chkIC_UseWizardOnDrop.Size = New System.Drawing.Size(358, 17)
        Me.chkIC_UseWizardOnDrop.TabIndex = 19
        Me.chkIC_UseWizardOnDrop.TabStop = False
        Me.chkIC_UseWizardOnDrop.Text = "Instance Controlling:  Use the 'Add' window for single files dropped..."
        Me.chkIC_UseWizardOnDrop.UseVisualStyleBackColor = True
        '
        'chkShowConfirmationForProtect
        '
        Me.chkShowConfirmationForProtect.AutoSize = True
        Me.chkShowConfirmationForProtect.Location = New System.Drawing.Point(16, 56)
        Me.chkShowConfirmationForProtect.Name = "chkShowConfirmationForProtect"
        Me.chkShowConfirmationForProtect.Size = New System.Drawing.Size(285, 17)
        Me.chkShowConfirmationForProtect.TabIndex = 15
        Me.chkShowConfirmationForProtect.TabStop = False
        Me.chkShowConfirmationForProtect.Text = "Show confirmation (on protect) to start the engines..."
        Me.chkShowConfirmationForProtect.UseVisualStyleBackColor = True
        '
        'chkSaveConfirmation
        '
        Me.chkSaveConfirmation.AutoSize = True
        Me.chkSaveConfirmation.Location = New System.Drawing.Point(16, 40)
        Me.chkSaveConfirmation.Name = "chkSaveConfirmation"
        Me.chkSaveConfirmation.Size = New System.Drawing.Size(321, 17)
        Me.chkSaveConfirmation.TabIndex = 10
        Me.chkSaveConfirmation.TabStop = False
        Me.chkSaveConfirmation.Text = "Show save confirmation (on exit) when the list is not saved..."
        Me.chkSaveConfirmation.UseVisualStyleBackColor = True
        '
        'chkExitConfirmation
        '
        Me.chkExitConfirmation.AutoSize = True
        Me.chkExitConfirmation.Location = New System.Drawing.Point(16, 24)
        Me.chkExitConfirmation.Name = "chkExitConfirmation"
        Me.chkExitConfirmation.Size = New System.Drawing.Size(279, 17)
        Me.chkExitConfirmation.TabIndex = 9
        Me.chkExitConfirmation.TabStop = False
        Me.chkExitConfirmation.Text = "Show exit confirmation when the engine is running..."
        Me.chkExitConfirmation.UseVisualStyleBackColor = True
        '
        'nudDragAndDropInstances
        '
        Me.nudDragAndDropInstances.Location = New System.Drawing.Point(240, 24)
        Me.nudDragAndDropInstances.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudDragAndDropInstances.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDragAndDropInstances.Name = "nudDragAndDropInstances"
        Me.nudDragAndDropInstances.Size = New System.Drawing.Size(88, 21)
        Me.nudDragAndDropInstances.TabIndex = 17
        Me.nudDragAndDropInstances.TabStop = False
        Me.nudDragAndDropInstances.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(207, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Number of instances upon drag and drop:"
        '
        'chkShowSystemTrayWarning
        '
        Me.chkShowSystemTrayWarning.AutoSize = True
        Me.chkShowSystemTrayWarning.Location = New System.Drawing.Point(16, 88)
        Me.chkShowSystemTrayWarning.Name = "chkShowSystemTrayWarning"
        Me.chkShowSystemTrayWarning.Size = New System.Drawing.Size(362, 17)
        Me.chkShowSystemTrayWarning.TabIndex = 39
        Me.chkShowSystemTrayWarning.TabStop = False
        Me.chkShowSystemTrayWarning.Text = "Show an alert when minimized to the system tray (on start or close)..."
        Me.chkShowSystemTrayWarning.UseVisualStyleBackColor = True
        '
        'chkStartLaunchingEngine
        '
        Me.chkStartLaunchingEngine.AutoSize = True
        Me.chkStartLaunchingEngine.Location = New System.Drawing.Point(16, 56)
        Me.chkStartLaunchingEngine.Name = "chkStartLaunchingEngine"
        Me.chkStartLaunchingEngine.Size = New System.Drawing.Size(273, 17)
        Me.chkStartLaunchingEngine.TabIndex = 36
        Me.chkStartLaunchingEngine.TabStop = False
        Me.chkStartLaunchingEngine.Text = "Start the 'Instance Launching' engine on start-up..."
        Me.chkStartLaunchingEngine.UseVisualStyleBackColor = True
        '
        'chkStartControllingEngine
        '
        Me.chkStartControllingEngine.AutoSize = True
        Me.chkStartControllingEngine.Location = New System.Drawing.Point(16, 40)
        Me.chkStartControllingEngine.Name = "chkStartControllingEngine"
        Me.chkStartControllingEngine.Size = New System.Drawing.Size(276, 17)
        Me.chkStartControllingEngine.TabIndex = 14
        Me.chkStartControllingEngine.TabStop = False
        Me.chkStartControllingEngine.Text = "Start the 'Instance Controlling' engine on start-up..."
        Me.chkStartControllingEngine.UseVisualStyleBackColor = True
        '
        'chkShowSplashScreen
        '
        Me.chkShowSplashScreen.AutoSize = True
        Me.chkShowSplashScreen.Location = New System.Drawing.Point(16, 24)
        Me.chkShowSplashScreen.Name = "chkShowSplashScreen"
        Me.chkShowSplashScreen.Size = New System.Drawing.Size(273, 17)
        Me.chkShowSplashScreen.TabIndex = 37
        Me.chkShowSplashScreen.TabStop = False
        Me.chkShowSplashScreen.Text = "Show the splash screen when the program starts..."
        Me.chkShowSplashScreen.UseVisualStyleBackColor = True
        '
        'pLaunching
        '
        Me.pLaunching.Controls.Add(Me.rbSystemTray)
        Me.pLaunching.Controls.Add(Me.rbMinimized)
        Me.pLaunching.Controls.Add(Me.rbNormally)
        Me.pLaunching.Location = New System.Drawing.Point(112, 168)
        Me.pLaunching.Name = "pLaunching"
        Me.pLaunching.Size = New System.Drawing.Size(320, 56)
        Me.pLaunching.TabIndex = 34
        '
        'rbSystemTray
        '
        Me.rbSystemTray.AutoSize = True
        Me.rbSystemTray.Location = New System.Drawing.Point(0, 32)
        Me.rbSystemTray.Name = "rbSystemTray"
        Me.rbSystemTray.Size = New System.Drawing.Size(161, 17)
        Me.rbSystemTray.TabIndex = 2
        Me.rbSystemTray.Text = "Launch in the system tray..."
        Me.rbSystemTray.UseVisualStyleBackColor = True
        '
        'rbMinimized
        '
        Me.rbMinimized.AutoSize = True
        Me.rbMinimized.Location = New System.Drawing.Point(0, 16)
        Me.rbMinimized.Name = "rbMinimized"
        Me.rbMinimized.Size = New System.Drawing.Size(119, 17)
        Me.rbMinimized.TabIndex = 1
        Me.rbMinimized.Text = "Launch minimized..."
        Me.rbMinimized.UseVisualStyleBackColor = True
        '
        'rbNormally
        '
        Me.rbNormally.AutoSize = True
        Me.rbNormally.Location = New System.Drawing.Point(0, 0)
        Me.rbNormally.Name = "rbNormally"
        Me.rbNormally.Size = New System.Drawing.Size(126, 17)
        Me.rbNormally.TabIndex = 0
        Me.rbNormally.Text = "Launched normally..."
        Me.rbNormally.UseVisualStyleBackColor = True
        '
        'rbDisableWS
        '
        Me.rbDisableWS.AutoSize = True
        Me.rbDisableWS.Location = New System.Drawing.Point(16, 216)
        Me.rbDisableWS.Name = "rbDisableWS"
        Me.rbDisableWS.Size = New System.Drawing.Size(59, 17)
        Me.rbDisableWS.TabIndex = 33
        Me.rbDisableWS.Text = "Disable"
        Me.rbDisableWS.UseVisualStyleBackColor = True
        '
        'rbEnableWS
        '
        Me.rbEnableWS.AutoSize = True
        Me.rbEnableWS.Location = New System.Drawing.Point(16, 168)
        Me.rbEnableWS.Name = "rbEnableWS"
        Me.rbEnableWS.Size = New System.Drawing.Size(69, 17)
        Me.rbEnableWS.TabIndex = 32
        Me.rbEnableWS.Text = "Enable..."
        Me.rbEnableWS.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(356, 13)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "This setting will allow you to start ZALTAZO when the Windows session starts."
        '
        'chkEnableOnInstallPrograms
        '
        Me.chkEnableOnInstallPrograms.AutoSize = True
        Me.chkEnableOnInstallPrograms.Location = New System.Drawing.Point(16, 104)
        Me.chkEnableOnInstallPrograms.Name = "chkEnableOnInstallPrograms"
        Me.chkEnableOnInstallPrograms.Size = New System.Drawing.Size(345, 17)
        Me.chkEnableOnInstallPrograms.TabIndex = 41
        Me.chkEnableOnInstallPrograms.TabStop = False
        Me.chkEnableOnInstallPrograms.Text = "Upon using 'Install Programs', enable the programs when adding..."
        Me.chkEnableOnInstallPrograms.UseVisualStyleBackColor = True
        '
        'chkShowToolTips
        '
        Me.chkShowToolTips.AutoSize = True
        Me.chkShowToolTips.Location = New System.Drawing.Point(16, 88)
        Me.chkShowToolTips.Name = "chkShowToolTips"
        Me.chkShowToolTips.Size = New System.Drawing.Size(278, 17)
        Me.chkShowToolTips.TabIndex = 40
        Me.chkShowToolTips.TabStop = False
        Me.chkShowToolTips.Text = "Show tooltips on the main window (recommended)..."
        Me.chkShowToolTips.UseVisualStyleBackColor = True
        '
        'chkRememberWindowPosition
        '
        Me.chkRememberWindowPosition.AutoSize = True
        Me.chkRememberWindowPosition.Location = New System.Drawing.Point(16, 56)
        Me.chkRememberWindowPosition.Name = "chkRememberWindowPosition"
        Me.chkRememberWindowPosition.Size = New System.Drawing.Size(284, 17)
        Me.chkRememberWindowPosition.TabIndex = 38
        Me.chkRememberWindowPosition.TabStop = False
        Me.chkRememberWindowPosition.Text = "Always rememeber the position of the main window..."
        Me.chkRememberWindowPosition.UseVisualStyleBackColor = True
        '
        'chkUseSystemTraySupport
        '
        Me.chkUseSystemTraySupport.AutoSize = True
        Me.chkUseSystemTraySupport.Location = New System.Drawing.Point(16, 40)
        Me.chkUseSystemTraySupport.Name = "chkUseSystemTraySupport"
        Me.chkUseSystemTraySupport.Size = New System.Drawing.Size(285, 17)
        Me.chkUseSystemTraySupport.TabIndex = 39
        Me.chkUseSystemTraySupport.TabStop = False
        Me.chkUseSystemTraySupport.Text = "Use system tray support as default (recommended)..."
        Me.chkUseSystemTraySupport.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbES_SystemTray)
        Me.Panel2.Controls.Add(Me.rbES_Minimize)
        Me.Panel2.Controls.Add(Me.rbES_Normal)
        Me.Panel2.Location = New System.Drawing.Point(16, 160)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(416, 56)
        Me.Panel2.TabIndex = 32
        '
        'rbES_SystemTray
        '
        Me.rbES_SystemTray.AutoSize = True
        Me.rbES_SystemTray.Location = New System.Drawing.Point(0, 32)
        Me.rbES_SystemTray.Name = "rbES_SystemTray"
        Me.rbES_SystemTray.Size = New System.Drawing.Size(234, 17)
        Me.rbES_SystemTray.TabIndex = 2
        Me.rbES_SystemTray.Text = "Minimize the window into the system tray..."
        Me.rbES_SystemTray.UseVisualStyleBackColor = True
        '
        'rbES_Minimize
        '
        Me.rbES_Minimize.AutoSize = True
        Me.rbES_Minimize.Location = New System.Drawing.Point(0, 16)
        Me.rbES_Minimize.Name = "rbES_Minimize"
        Me.rbES_Minimize.Size = New System.Drawing.Size(205, 17)
        Me.rbES_Minimize.TabIndex = 1
        Me.rbES_Minimize.Text = "Minimize the window to the taskbar..."
        Me.rbES_Minimize.UseVisualStyleBackColor = True
        '
        'rbES_Normal
        '
        Me.rbES_Normal.AutoSize = True
        Me.rbES_Normal.Location = New System.Drawing.Point(0, 0)
        Me.rbES_Normal.Name = "rbES_Normal"
        Me.rbES_Normal.Size = New System.Drawing.Size(199, 17)
        Me.rbES_Normal.TabIndex = 0
        Me.rbES_Normal.Text = "Leave the window in normal focus..."
        Me.rbES_Normal.UseVisualStyleBackColor = True
        '
        'chkMultipleInstances
        '
        Me.chkMultipleInstances.AutoSize = True
        Me.chkMultipleInstances.Location = New System.Drawing.Point(16, 24)
        Me.chkMultipleInstances.Name = "chkMultipleInstances"
        Me.chkMultipleInstances.Size = New System.Drawing.Size(240, 17)
        Me.chkMultipleInstances.TabIndex = 22
        Me.chkMultipleInstances.TabStop = False
        Me.chkMultipleInstances.Text = "Allow multiple instances of ZALTAZO to be used..."
        Me.chkMultipleInstances.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.pAdvanced)
        Me.Panel1.Controls.Add(Me.pStartUp)
        Me.Panel1.Controls.Add(Me.pDefaults)
        Me.Panel1.Controls.Add(Me.pSettings)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(466, 72)
        Me.Panel1.TabIndex = 9
        '
        'pAdvanced
        '
        Me.pAdvanced.Controls.Add(Me.lblAdvanced)
        Me.pAdvanced.Controls.Add(Me.picAdvanced)
        Me.pAdvanced.Location = New System.Drawing.Point(280, 0)
        Me.pAdvanced.Name = "pAdvanced"
        Me.pAdvanced.Size = New System.Drawing.Size(80, 72)
        Me.pAdvanced.TabIndex = 4
        '
        'lblAdvanced
        '
        Me.lblAdvanced.BackColor = System.Drawing.Color.Transparent
        Me.lblAdvanced.Location = New System.Drawing.Point(8, 48)
        Me.lblAdvanced.Name = "lblAdvanced"
        Me.lblAdvanced.Size = New System.Drawing.Size(64, 13)
        Me.lblAdvanced.TabIndex = 1
        Me.lblAdvanced.Text = "Advanced"
        Me.lblAdvanced.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picAdvanced
        '
        Me.picAdvanced.BackColor = System.Drawing.Color.Transparent
        Me.picAdvanced.Image = CType(resources.GetObject("picAdvanced.Image"), System.Drawing.Image)
        Me.picAdvanced.Location = New System.Drawing.Point(24, 8)
        Me.picAdvanced.Name = "picAdvanced"
        Me.picAdvanced.Size = New System.Drawing.Size(32, 32)
        Me.picAdvanced.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAdvanced.TabIndex = 0
        Me.picAdvanced.TabStop = False
        '
        'pStartUp
        '
        Me.pStartUp.Controls.Add(Me.lblStartUp)
        Me.pStartUp.Controls.Add(Me.picStartup)
        Me.pStartUp.Location = New System.Drawing.Point(192, 0)
        Me.pStartUp.Name = "pStartUp"
        Me.pStartUp.Size = New System.Drawing.Size(80, 72)
        Me.pStartUp.TabIndex = 3
        '
        'lblStartUp
        '
        Me.lblStartUp.BackColor = System.Drawing.Color.Transparent
        Me.lblStartUp.Location = New System.Drawing.Point(8, 48)
        Me.lblStartUp.Name = "lblStartUp"
        Me.lblStartUp.Size = New System.Drawing.Size(64, 13)
        Me.lblStartUp.TabIndex = 1
        Me.lblStartUp.Text = "Start-Up"
        Me.lblStartUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picStartup
        '
        Me.picStartup.BackColor = System.Drawing.Color.Transparent
        Me.picStartup.Image = CType(resources.GetObject("picStartup.Image"), System.Drawing.Image)
        Me.picStartup.Location = New System.Drawing.Point(24, 8)
        Me.picStartup.Name = "picStartup"
        Me.picStartup.Size = New System.Drawing.Size(32, 32)
        Me.picStartup.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picStartup.TabIndex = 0
        Me.picStartup.TabStop = False
        '
        'pDefaults
        '
        Me.pDefaults.Controls.Add(Me.lblDefaults)
        Me.pDefaults.Controls.Add(Me.picDefaults)
        Me.pDefaults.Location = New System.Drawing.Point(104, 0)
        Me.pDefaults.Name = "pDefaults"
        Me.pDefaults.Size = New System.Drawing.Size(80, 72)
        Me.pDefaults.TabIndex = 1
        '
        'lblDefaults
        '
        Me.lblDefaults.BackColor = System.Drawing.Color.Transparent
        Me.lblDefaults.Location = New System.Drawing.Point(8, 48)
        Me.lblDefaults.Name = "lblDefaults"
        Me.lblDefaults.Size = New System.Drawing.Size(64, 13)
        Me.lblDefaults.TabIndex = 1
        Me.lblDefaults.Text = "Defaults"
        Me.lblDefaults.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picDefaults
        '
        Me.picDefaults.BackColor = System.Drawing.Color.Transparent
        Me.picDefaults.Image = CType(resources.GetObject("picDefaults.Image"), System.Drawing.Image)
        Me.picDefaults.Location = New System.Drawing.Point(24, 8)
        Me.picDefaults.Name = "picDefaults"
        Me.picDefaults.Size = New System.Drawing.Size(32, 32)
        Me.picDefaults.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDefaults.TabIndex = 0
        Me.picDefaults.TabStop = False
        '
        'pSettings
        '
        Me.pSettings.BackColor = System.Drawing.Color.White
        Me.pSettings.Controls.Add(Me.lblSettings)
        Me.pSettings.Controls.Add(Me.picSettings)
        Me.pSettings.Location = New System.Drawing.Point(16, 0)
        Me.pSettings.Name = "pSettings"
        Me.pSettings.Size = New System.Drawing.Size(80, 72)
        Me.pSettings.TabIndex = 0
        '
        'lblSettings
        '
        Me.lblSettings.BackColor = System.Drawing.Color.Transparent
        Me.lblSettings.Location = New System.Drawing.Point(8, 48)
        Me.lblSettings.Name = "lblSettings"
        Me.lblSettings.Size = New System.Drawing.Size(64, 13)
        Me.lblSettings.TabIndex = 1
        Me.lblSettings.Text = "Settings"
        Me.lblSettings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picSettings
        '
        Me.picSettings.BackColor = System.Drawing.Color.Transparent
        Me.picSettings.Image = CType(resources.GetObject("picSettings.Image"), System.Drawing.Image)
        Me.picSettings.Location = New System.Drawing.Point(24, 8)
        Me.picSettings.Name = "picSettings"
        Me.picSettings.Size = New System.Drawing.Size(32, 32)
        Me.picSettings.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSettings.TabIndex = 0
        Me.picSettings.TabStop = False
        '
        'pSEC_Settings
        '
        Me.pSEC_Settings.Controls.Add(Me.chkIM_UseWizardOnDrop)
        Me.pSEC_Settings.Controls.Add(Me.chkIL_UseWizardOnDrop)
        Me.pSEC_Settings.Controls.Add(Me.chkShowConfirmationForProtect)
        Me.pSEC_Settings.Controls.Add(Me.chkSaveConfirmation)
        Me.pSEC_Settings.Controls.Add(Me.chkShowInstances)
        Me.pSEC_Settings.Controls.Add(Me.CtlLabelLine2)
        Me.pSEC_Settings.Controls.Add(Me.CtlLabelLine7)
        Me.pSEC_Settings.Controls.Add(Me.chkExitConfirmation)
        Me.pSEC_Settings.Controls.Add(Me.CtlLabelLine6)
        Me.pSEC_Settings.Controls.Add(Me.chkIC_UseWizardOnDrop)
        Me.pSEC_Settings.Location = New System.Drawing.Point(16, 88)
        Me.pSEC_Settings.Name = "pSEC_Settings"
        Me.pSEC_Settings.Size = New System.Drawing.Size(432, 256)
        Me.pSEC_Settings.TabIndex = 10
        '
        'chkIM_UseWizardOnDrop
        '
        Me.chkIM_UseWizardOnDrop.AutoSize = True
        Me.chkIM_UseWizardOnDrop.Location = New System.Drawing.Point(16, 144)
        Me.chkIM_UseWizardOnDrop.Name = "chkIM_UseWizardOnDrop"
        Me.chkIM_UseWizardOnDrop.Size = New System.Drawing.Size(345, 17)
        Me.chkIM_UseWizardOnDrop.TabIndex = 24
        Me.chkIM_UseWizardOnDrop.TabStop = False
        Me.chkIM_UseWizardOnDrop.Text = "Instance Memory:  Use the 'Add' window for single files dropped..."
        Me.chkIM_UseWizardOnDrop.UseVisualStyleBackColor = True
        '
        'CtlLabelLine2
        '
        Me.CtlLabelLine2.Caption = "Standard confirmations:"
        Me.CtlLabelLine2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlLabelLine2.Location = New System.Drawing.Point(0, 0)
        Me.CtlLabelLine2.Name = "CtlLabelLine2"
        Me.CtlLabelLine2.Size = New System.Drawing.Size(432, 13)
        Me.CtlLabelLine2.TabIndex = 14
        Me.CtlLabelLine2.TabStop = False
        '
        'CtlLabelLine7
        '
        Me.CtlLabelLine7.Caption = "'Instance Controlling' settings:"
        Me.CtlLabelLine7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlLabelLine7.Location = New System.Drawing.Point(0, 176)
        Me.CtlLabelLine7.Name = "CtlLabelLine7"
        Me.CtlLabelLine7.Size = New System.Drawing.Size(432, 13)
        Me.CtlLabelLine7.TabIndex = 22
        Me.CtlLabelLine7.TabStop = False
        '
        'CtlLabelLine6
        '
        Me.CtlLabelLine6.Caption = "List 'Drag and Drop' settings:"
        Me.CtlLabelLine6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlLabelLine6.Location = New System.Drawing.Point(0, 88)
        Me.CtlLabelLine6.Name = "CtlLabelLine6"
        Me.CtlLabelLine6.Size = New System.Drawing.Size(432, 13)
        Me.CtlLabelLine6.TabIndex = 20
        Me.CtlLabelLine6.TabStop = False
        '
        'pSEC_Defaults
        '
        Me.pSEC_Defaults.Controls.Add(Me.Label4)
        Me.pSEC_Defaults.Controls.Add(Me.nudDragAndDropMemory)
        Me.pSEC_Defaults.Controls.Add(Me.Label3)
        Me.pSEC_Defaults.Controls.Add(Me.CtlLabelLine8)
        Me.pSEC_Defaults.Controls.Add(Me.nudDragAndDropInstances)
        Me.pSEC_Defaults.Controls.Add(Me.CtlLabelLine4)
        Me.pSEC_Defaults.Controls.Add(Me.Label2)
        Me.pSEC_Defaults.Location = New System.Drawing.Point(16, 88)
        Me.pSEC_Defaults.Name = "pSEC_Defaults"
        Me.pSEC_Defaults.Size = New System.Drawing.Size(432, 256)
        Me.pSEC_Defaults.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(344, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Mega-Bytes"
        '
        'nudDragAndDropMemory
        '
        Me.nudDragAndDropMemory.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDragAndDropMemory.Location = New System.Drawing.Point(240, 80)
        Me.nudDragAndDropMemory.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.nudDragAndDropMemory.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDragAndDropMemory.Name = "nudDragAndDropMemory"
        Me.nudDragAndDropMemory.Size = New System.Drawing.Size(88, 21)
        Me.nudDragAndDropMemory.TabIndex = 20
        Me.nudDragAndDropMemory.TabStop = False
        Me.nudDragAndDropMemory.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(179, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Memory usage upon drag and drop:"
        '
        'CtlLabelLine8
        '
        Me.CtlLabelLine8.Caption = "Defaults for 'Instance Memory':"
        Me.CtlLabelLine8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlLabelLine8.Location = New System.Drawing.Point(0, 56)
        Me.CtlLabelLine8.Name = "CtlLabelLine8"
        Me.CtlLabelLine8.Size = New System.Drawing.Size(432, 13)
        Me.CtlLabelLine8.TabIndex = 18
        Me.CtlLabelLine8.TabStop = False
        '
        'CtlLabelLine4
        '
        Me.CtlLabelLine4.Caption = "Defaults for 'Instance Controlling':"
        Me.CtlLabelLine4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlLabelLine4.Location = New System.Drawing.Point(0, 0)
        Me.CtlLabelLine4.Name = "CtlLabelLine4"
        Me.CtlLabelLine4.Size = New System.Drawing.Size(432, 13)
        Me.CtlLabelLine4.TabIndex = 15
        Me.CtlLabelLine4.TabStop = False
        '
        'pSEC_StartUp
        '
        Me.pSEC_StartUp.Controls.Add(Me.chkShowSystemTrayWarning)
        Me.pSEC_StartUp.Controls.Add(Me.chkStartMemoryEngine)
        Me.pSEC_StartUp.Controls.Add(Me.chkStartLaunchingEngine)
        Me.pSEC_StartUp.Controls.Add(Me.chkStartControllingEngine)
        Me.pSEC_StartUp.Controls.Add(Me.CtlLabelLine1)
        Me.pSEC_StartUp.Controls.Add(Me.CtlLabelLine5)
        Me.pSEC_StartUp.Controls.Add(Me.Label1)
        Me.pSEC_StartUp.Controls.Add(Me.chkShowSplashScreen)
        Me.pSEC_StartUp.Controls.Add(Me.rbEnableWS)
        Me.pSEC_StartUp.Controls.Add(Me.pLaunching)
        Me.pSEC_StartUp.Controls.Add(Me.rbDisableWS)
        Me.pSEC_StartUp.Location = New System.Drawing.Point(16, 88)
        Me.pSEC_StartUp.Name = "pSEC_StartUp"
        Me.pSEC_StartUp.Size = New System.Drawing.Size(432, 256)
        Me.pSEC_StartUp.TabIndex = 12
        '
        'chkStartMemoryEngine
        '
        Me.chkStartMemoryEngine.AutoSize = True
        Me.chkStartMemoryEngine.Location = New System.Drawing.Point(16, 72)
        Me.chkStartMemoryEngine.Name = "chkStartMemoryEngine"
        Me.chkStartMemoryEngine.Size = New System.Drawing.Size(263, 17)
        Me.chkStartMemoryEngine.TabIndex = 40
        Me.chkStartMemoryEngine.TabStop = False
        Me.chkStartMemoryEngine.Text = "Start the 'Instance Memory' engine on start-up..."
        Me.chkStartMemoryEngine.UseVisualStyleBackColor = True
        '
        'CtlLabelLine1
        '
        Me.CtlLabelLine1.Caption = "Start-up settings:"
        Me.CtlLabelLine1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlLabelLine1.Location = New System.Drawing.Point(0, 0)
        Me.CtlLabelLine1.Name = "CtlLabelLine1"
        Me.CtlLabelLine1.Size = New System.Drawing.Size(432, 13)
        Me.CtlLabelLine1.TabIndex = 16
        Me.CtlLabelLine1.TabStop = False
        '
        'CtlLabelLine5
        '
        Me.CtlLabelLine5.Caption = "Window settings:"
        Me.CtlLabelLine5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlLabelLine5.Location = New System.Drawing.Point(0, 120)
        Me.CtlLabelLine5.Name = "CtlLabelLine5"
        Me.CtlLabelLine5.Size = New System.Drawing.Size(432, 13)
        Me.CtlLabelLine5.TabIndex = 35
        Me.CtlLabelLine5.TabStop = False
        '
        'pSEC_Advanced
        '
        Me.pSEC_Advanced.Controls.Add(Me.chkEnableOnInstallPrograms)
        Me.pSEC_Advanced.Controls.Add(Me.chkShowToolTips)
        Me.pSEC_Advanced.Controls.Add(Me.chkRememberHistory)
        Me.pSEC_Advanced.Controls.Add(Me.chkRememberWindowPosition)
        Me.pSEC_Advanced.Controls.Add(Me.chkUseSystemTraySupport)
        Me.pSEC_Advanced.Controls.Add(Me.CtlLabelLine9)
        Me.pSEC_Advanced.Controls.Add(Me.CtlLabelLine3)
        Me.pSEC_Advanced.Controls.Add(Me.chkMultipleInstances)
        Me.pSEC_Advanced.Controls.Add(Me.Panel2)
        Me.pSEC_Advanced.Location = New System.Drawing.Point(16, 88)
        Me.pSEC_Advanced.Name = "pSEC_Advanced"
        Me.pSEC_Advanced.Size = New System.Drawing.Size(432, 256)
        Me.pSEC_Advanced.TabIndex = 13
        '
        'chkRememberHistory
        '
        Me.chkRememberHistory.AutoSize = True
        Me.chkRememberHistory.Location = New System.Drawing.Point(16, 72)
        Me.chkRememberHistory.Name = "chkRememberHistory"
        Me.chkRememberHistory.Size = New System.Drawing.Size(318, 17)
        Me.chkRememberHistory.TabIndex = 42
        Me.chkRememberHistory.TabStop = False
        Me.chkRememberHistory.Text = "Force the 'History' to remember it's entries within each use..."
        Me.chkRememberHistory.UseVisualStyleBackColor = True
        '
        'CtlLabelLine9
        '
        Me.CtlLabelLine9.Caption = "Program settings:"
        Me.CtlLabelLine9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlLabelLine9.Location = New System.Drawing.Point(0, 0)
        Me.CtlLabelLine9.Name = "CtlLabelLine9"
        Me.CtlLabelLine9.Size = New System.Drawing.Size(432, 13)
        Me.CtlLabelLine9.TabIndex = 23
        Me.CtlLabelLine9.TabStop = False
        '
        'CtlLabelLine3
        '
        Me.CtlLabelLine3.Caption = "Engine settings (when one is started):"
        Me.CtlLabelLine3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlLabelLine3.Location = New System.Drawing.Point(0, 136)
        Me.CtlLabelLine3.Name = "CtlLabelLine3"
        Me.CtlLabelLine3.Size = New System.Drawing.Size(432, 13)
        Me.CtlLabelLine3.TabIndex = 24
        Me.CtlLabelLine3.TabStop = False
        '
        'CtlWidthLine1
        '
        Me.CtlWidthLine1.Location = New System.Drawing.Point(16, 344)
        Me.CtlWidthLine1.Name = "CtlWidthLine1"
        Me.CtlWidthLine1.Size = New System.Drawing.Size(432, 16)
        Me.CtlWidthLine1.TabIndex = 14
        Me.CtlWidthLine1.TabStop = False
        '
        'CtlWidthLine2
        '
        Me.CtlWidthLine2.Location = New System.Drawing.Point(0, 64)
        Me.CtlWidthLine2.Name = "CtlWidthLine2"
        Me.CtlWidthLine2.Size = New System.Drawing.Size(464, 16)
        Me.CtlWidthLine2.TabIndex = 15
        Me.CtlWidthLine2.TabStop = False
        '
        'FrmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(466, 409)
        Me.ControlBox = False
        Me.Controls.Add(Me.CtlWidthLine1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.bFinish)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.CtlWidthLine2)
        Me.Controls.Add(Me.pSEC_Defaults)
        Me.Controls.Add(Me.pSEC_Settings)
        Me.Controls.Add(Me.pSEC_Advanced)
        Me.Controls.Add(Me.pSEC_StartUp)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        CType(Me.nudDragAndDropInstances, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pLaunching.ResumeLayout(False)
        Me.pLaunching.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pAdvanced.ResumeLayout(False)
        Me.pAdvanced.PerformLayout()
        CType(Me.picAdvanced, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pStartUp.ResumeLayout(False)
        Me.pStartUp.PerformLayout()
        CType(Me.picStartup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pDefaults.ResumeLayout(False)
        Me.pDefaults.PerformLayout()
        CType(Me.picDefaults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pSettings.ResumeLayout(False)
        Me.pSettings.PerformLayout()
        CType(Me.picSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pSEC_Settings.ResumeLayout(False)
        Me.pSEC_Settings.PerformLayout()
        Me.pSEC_Defaults.ResumeLayout(False)
        Me.pSEC_Defaults.PerformLayout()
        CType(Me.nudDragAndDropMemory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pSEC_StartUp.ResumeLayout(False)
        Me.pSEC_StartUp.PerformLayout()
        Me.pSEC_Advanced.ResumeLayout(False)
        Me.pSEC_Advanced.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents bFinish As System.Windows.Forms.Button
    Friend WithEvents chkExitConfirmation As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveConfirmation As System.Windows.Forms.CheckBox
    Friend WithEvents CtlLabelLine2 As ZALTAZO.ctlLabelLine
    Friend WithEvents CtlLabelLine9 As ZALTAZO.ctlLabelLine
    Friend WithEvents chkMultipleInstances As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rbES_SystemTray As System.Windows.Forms.RadioButton
    Friend WithEvents rbES_Minimize As System.Windows.Forms.RadioButton
    Friend WithEvents rbES_Normal As System.Windows.Forms.RadioButton
    Friend WithEvents CtlLabelLine3 As ZALTAZO.ctlLabelLine
    Friend WithEvents CtlLabelLine5 As ZALTAZO.ctlLabelLine
    Friend WithEvents pLaunching As System.Windows.Forms.Panel
    Friend WithEvents rbSystemTray As System.Windows.Forms.RadioButton
    Friend WithEvents rbMinimized As System.Windows.Forms.RadioButton
    Friend WithEvents rbNormally As System.Windows.Forms.RadioButton
    Friend WithEvents rbDisableWS As System.Windows.Forms.RadioButton
    Friend WithEvents rbEnableWS As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CtlLabelLine1 As ZALTAZO.ctlLabelLine
    Friend WithEvents chkStartControllingEngine As System.Windows.Forms.CheckBox
    Friend WithEvents chkStartLaunchingEngine As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowSplashScreen As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowSystemTrayWarning As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowConfirmationForProtect As System.Windows.Forms.CheckBox
    Friend WithEvents CtlLabelLine4 As ZALTAZO.ctlLabelLine
    Friend WithEvents nudDragAndDropInstances As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkShowToolTips As System.Windows.Forms.CheckBox
    Friend WithEvents chkRememberWindowPosition As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseSystemTraySupport As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableOnInstallPrograms As System.Windows.Forms.CheckBox
    Friend WithEvents chkIL_UseWizardOnDrop As System.Windows.Forms.CheckBox
    Friend WithEvents CtlLabelLine6 As ZALTAZO.ctlLabelLine
    Friend WithEvents chkIC_UseWizardOnDrop As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowInstances As System.Windows.Forms.CheckBox
    Friend WithEvents CtlLabelLine7 As ZALTAZO.ctlLabelLine
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pAdvanced As System.Windows.Forms.Panel
    Friend WithEvents lblAdvanced As System.Windows.Forms.Label
    Friend WithEvents picAdvanced As System.Windows.Forms.PictureBox
    Friend WithEvents pStartUp As System.Windows.Forms.Panel
    Friend WithEvents lblStartUp As System.Windows.Forms.Label
    Friend WithEvents picStartup As System.Windows.Forms.PictureBox
    Friend WithEvents pDefaults As System.Windows.Forms.Panel
    Friend WithEvents lblDefaults As System.Windows.Forms.Label
    Friend WithEvents picDefaults As System.Windows.Forms.PictureBox
    Friend WithEvents pSettings As System.Windows.Forms.Panel
    Friend WithEvents lblSettings As System.Windows.Forms.Label
    Friend WithEvents picSettings As System.Windows.Forms.PictureBox
    Friend WithEvents pSEC_Settings As System.Windows.Forms.Panel
    Friend WithEvents pSEC_Defaults As System.Windows.Forms.Panel
    Friend WithEvents pSEC_StartUp As System.Windows.Forms.Panel
    Friend WithEvents pSEC_Advanced As System.Windows.Forms.Panel
    Friend WithEvents CtlWidthLine1 As ZALTAZO.ctlWidthLine
    Friend WithEvents CtlWidthLine2 As ZALTAZO.ctlWidthLine
    Friend WithEvents chkRememberHistory As System.Windows.Forms.CheckBox
    Friend WithEvents nudDragAndDropMemory As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CtlLabelLine8 As ZALTAZO.ctlLabelLine
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkIM_UseWizardOnDrop As System.Windows.Forms.CheckBox
    Friend WithEvents chkStartMemoryEngine As System.Windows.Forms.CheckBox
End Class
