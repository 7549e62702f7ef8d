Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.pTop = New System.Windows.Forms.Panel()
        Me.picCorner = New System.Windows.Forms.PictureBox()
        Me.pSectionPanel = New System.Windows.Forms.Panel()
        Me.pTopContainer = New System.Windows.Forms.Panel()
        Me.llInstanceMemory = New System.Windows.Forms.LinkLabel()
        Me.llHistory = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblOptions = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.llInstanceLaunching = New System.Windows.Forms.LinkLabel()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.llInstanceControlling = New System.Windows.Forms.LinkLabel()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.lblStop = New System.Windows.Forms.Label()
        Me.pStatusBar = New System.Windows.Forms.Panel()
        Me.ssPrograms = New System.Windows.Forms.Label()
        Me.ssStatus = New System.Windows.Forms.Label()
        Me.mmMainMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLine1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLine2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteSub = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDeleteEnabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteDisabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDeleteDead = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteDuplicate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAllEnable = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAllDisable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEngine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLock = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProtection = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProtect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProtectLine1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCreatePassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProtectLine2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowStatusBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowColumnHeaders = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSectionInstanceControlling = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSectionInstanceLaunching = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSectionInstanceMemory = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSectionHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuShowInstanceLaunchedConfirmation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowInstanceClosedConfirmation = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAlwaysOnTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuNewInstance = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCentreWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReportBug = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLineReportBug = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuForum = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHomepage = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCheckForUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAboutWindows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.lstvControlling = New System.Windows.Forms.ListView()
        Me.chProgramName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chExtension = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chAllowed = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chStatus = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chLastBlocked = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmPrograms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAdd2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuStatusEnabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStatusDisabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInstallPrograms = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIPLine = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDelete2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.niSystemTray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmSysTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAbout2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAboutWindows2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOpenWnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuST_IC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIC_Start = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIC_Stop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuST_IL = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIL_Start = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIL_Stop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuST_IM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIM_Start = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIM_Stop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLine11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptions2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrMenuText = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lstvLaunching = New System.Windows.Forms.ListView()
        Me.chName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chStatus2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chFilename = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chArguments = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chWindowState = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.llNoControllingPrograms = New System.Windows.Forms.LinkLabel()
        Me.llNoLaunchingPrograms = New System.Windows.Forms.LinkLabel()
        Me.lstvMemory = New System.Windows.Forms.ListView()
        Me.chProgramName2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chExtension2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chMemory = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chStatus3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chLastBlocked2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.llNoMemoryPrograms = New System.Windows.Forms.LinkLabel()
        Me.pInstanceControlling = New System.Windows.Forms.Panel()
        Me.pInstanceLaunching = New System.Windows.Forms.Panel()
        Me.tmrLaunching = New System.Windows.Forms.Timer(Me.components)
        Me.pHistory = New System.Windows.Forms.Panel()
        Me.llNoHistory = New System.Windows.Forms.LinkLabel()
        Me.lstvHistory = New System.Windows.Forms.ListView()
        Me.chDateTime = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chDescription = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmHistory = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuNewHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDeleteHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.pInstanceMemory = New System.Windows.Forms.Panel()
        Me.mnuIC_Add = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIL_Add = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIM_Add = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.pTop.SuspendLayout()
        CType(Me.picCorner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pTopContainer.SuspendLayout()
        Me.pStatusBar.SuspendLayout()
        Me.mmMainMenu.SuspendLayout()
        Me.cmPrograms.SuspendLayout()
        Me.cmSysTray.SuspendLayout()
        Me.pInstanceControlling.SuspendLayout()
        Me.pInstanceLaunching.SuspendLayout()
        Me.pHistory.SuspendLayout()
        Me.cmHistory.SuspendLayout()
        Me.pInstanceMemory.SuspendLayout()
        Me.SuspendLayout()
        '
        'pTop
        '
        Me.pTop.Controls.Add(Me.picCorner)
        Me.pTop.Controls.Add(Me.pSectionPanel)
        Me.pTop.Controls.Add(Me.pTopContainer)
        Me.pTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pTop.ForeColor = System.Drawing.Color.Black
        Me.pTop.Location = New System.Drawing.Point(0, 24)
        Me.pTop.Name = "pTop"
        Me.pTop.Size = New System.Drawing.Size(661, 112)
        Me.pTop.TabIndex = 0
        '
        'picCorner
        '
        Me.picCorner.BackColor = System.Drawing.Color.Transparent
        Me.picCorner.Image = CType(resources.GetObject("picCorner.Image"), System.Drawing.Image)
        Me.picCorner.Location = New System.Drawing.Point(192, 91)
        Me.picCorner.Name = "picCorner"
        Me.picCorner.Size = New System.Drawing.Size(21, 21)
        Me.picCorner.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCorner.TabIndex = 5
        Me.picCorner.TabStop = False
        '
        'pSectionPanel
        '
        Me.pSectionPanel.Location = New System.Drawing.Point(0, 91)
        Me.pSectionPanel.Name = "pSectionPanel"
        Me.pSectionPanel.Size = New System.Drawing.Size(192, 21)
        Me.pSectionPanel.TabIndex = 4
        '
        'pTopContainer
        '
        Me.pTopContainer.BackColor = System.Drawing.Color.Transparent
        Me.pTopContainer.Controls.Add(Me.llInstanceMemory)
        Me.pTopContainer.Controls.Add(Me.llHistory)
        Me.pTopContainer.Controls.Add(Me.Label1)
        Me.pTopContainer.Controls.Add(Me.lblOptions)
        Me.pTopContainer.Controls.Add(Me.lblTitle)
        Me.pTopContainer.Controls.Add(Me.llInstanceLaunching)
        Me.pTopContainer.Controls.Add(Me.lblDescription)
        Me.pTopContainer.Controls.Add(Me.llInstanceControlling)
        Me.pTopContainer.Controls.Add(Me.lblStart)
        Me.pTopContainer.Controls.Add(Me.lblStop)
        Me.pTopContainer.Dock = System.Windows.Forms.DockStyle.Right
        Me.pTopContainer.Location = New System.Drawing.Point(156, 0)
        Me.pTopContainer.Name = "pTopContainer"
        Me.pTopContainer.Size = New System.Drawing.Size(505, 112)
        Me.pTopContainer.TabIndex = 8
        '
        'llInstanceMemory
        '
        Me.llInstanceMemory.ActiveLinkColor = System.Drawing.Color.White
        Me.llInstanceMemory.AutoSize = True
        Me.llInstanceMemory.BackColor = System.Drawing.Color.Transparent
        Me.llInstanceMemory.DisabledLinkColor = System.Drawing.Color.White
        Me.llInstanceMemory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llInstanceMemory.LinkColor = System.Drawing.Color.Black
        Me.llInstanceMemory.Location = New System.Drawing.Point(336, 92)
        Me.llInstanceMemory.Name = "llInstanceMemory"
        Me.llInstanceMemory.Size = New System.Drawing.Size(100, 15)
        Me.llInstanceMemory.TabIndex = 11
        Me.llInstanceMemory.TabStop = True
        Me.llInstanceMemory.Text = "Instance Memory"
        Me.llInstanceMemory.VisitedLinkColor = System.Drawing.Color.White
        '
        'llHistory
        '
        Me.llHistory.ActiveLinkColor = System.Drawing.Color.White
        Me.llHistory.AutoSize = True
        Me.llHistory.BackColor = System.Drawing.Color.Transparent
        Me.llHistory.DisabledLinkColor = System.Drawing.Color.White
        Me.llHistory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llHistory.LinkColor = System.Drawing.Color.Black
        Me.llHistory.Location = New System.Drawing.Point(448, 92)
        Me.llHistory.Name = "llHistory"
        Me.llHistory.Size = New System.Drawing.Size(45, 15)
        Me.llHistory.TabIndex = 10
        Me.llHistory.TabStop = True
        Me.llHistory.Text = "History"
        Me.llHistory.VisitedLinkColor = System.Drawing.Color.White
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(408, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(10, 15)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "|"
        Me.ttToolTip.SetToolTip(Me.Label1, "Stop the engine")
        '
        'lblOptions
        '
        Me.lblOptions.AutoSize = True
        Me.lblOptions.BackColor = System.Drawing.Color.Transparent
        Me.lblOptions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOptions.Location = New System.Drawing.Point(424, 56)
        Me.lblOptions.Name = "lblOptions"
        Me.lblOptions.Size = New System.Drawing.Size(50, 15)
        Me.lblOptions.TabIndex = 8
        Me.lblOptions.Text = "Options"
        Me.ttToolTip.SetToolTip(Me.lblOptions, "View available options")
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(176, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(318, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "ZALTAZO (Control Running Programs)"
        '
        'llInstanceLaunching
        '
        Me.llInstanceLaunching.ActiveLinkColor = System.Drawing.Color.White
        Me.llInstanceLaunching.AutoSize = True
        Me.llInstanceLaunching.BackColor = System.Drawing.Color.Transparent
        Me.llInstanceLaunching.DisabledLinkColor = System.Drawing.Color.White
        Me.llInstanceLaunching.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llInstanceLaunching.LinkColor = System.Drawing.Color.Black
        Me.llInstanceLaunching.Location = New System.Drawing.Point(208, 92)
        Me.llInstanceLaunching.Name = "llInstanceLaunching"
        Me.llInstanceLaunching.Size = New System.Drawing.Size(115, 15)
        Me.llInstanceLaunching.TabIndex = 7
        Me.llInstanceLaunching.TabStop = True
        Me.llInstanceLaunching.Text = "Instance Launching"
        Me.llInstanceLaunching.VisitedLinkColor = System.Drawing.Color.White
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(240, 56)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(70, 15)
        Me.lblDescription.TabIndex = 1
        Me.lblDescription.Text = "Description"
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'llInstanceControlling
        '
        Me.llInstanceControlling.ActiveLinkColor = System.Drawing.Color.White
        Me.llInstanceControlling.AutoSize = True
        Me.llInstanceControlling.BackColor = System.Drawing.Color.Transparent
        Me.llInstanceControlling.DisabledLinkColor = System.Drawing.Color.White
        Me.llInstanceControlling.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llInstanceControlling.LinkColor = System.Drawing.Color.Black
        Me.llInstanceControlling.Location = New System.Drawing.Point(80, 92)
        Me.llInstanceControlling.Name = "llInstanceControlling"
        Me.llInstanceControlling.Size = New System.Drawing.Size(117, 15)
        Me.llInstanceControlling.TabIndex = 6
        Me.llInstanceControlling.TabStop = True
        Me.llInstanceControlling.Text = "Instance Controlling"
        Me.llInstanceControlling.VisitedLinkColor = System.Drawing.Color.White
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.BackColor = System.Drawing.Color.Transparent
        Me.lblStart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStart.Location = New System.Drawing.Point(328, 56)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(32, 15)
        Me.lblStart.TabIndex = 2
        Me.lblStart.Text = "Start"
        Me.ttToolTip.SetToolTip(Me.lblStart, "Starts the engine for the selected section")
        '
        'lblStop
        '
        Me.lblStop.AutoSize = True
        Me.lblStop.BackColor = System.Drawing.Color.Transparent
        Me.lblStop.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStop.Location = New System.Drawing.Point(368, 56)
        Me.lblStop.Name = "lblStop"
        Me.lblStop.Size = New System.Drawing.Size(32, 15)
        Me.lblStop.TabIndex = 3
        Me.lblStop.Text = "Stop"
        Me.ttToolTip.SetToolTip(Me.lblStop, "Stops the engine for the selected section")
        '
        'pStatusBar
        '
        Me.pStatusBar.Controls.Add(Me.ssPrograms)
        Me.pStatusBar.Controls.Add(Me.ssStatus)
        Me.pStatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pStatusBar.Location = New System.Drawing.Point(0, 377)
        Me.pStatusBar.Name = "pStatusBar"
        Me.pStatusBar.Size = New System.Drawing.Size(661, 25)
        Me.pStatusBar.TabIndex = 1
        '
        'ssPrograms
        '
        Me.ssPrograms.BackColor = System.Drawing.Color.Transparent
        Me.ssPrograms.Location = New System.Drawing.Point(472, 6)
        Me.ssPrograms.Name = "ssPrograms"
        Me.ssPrograms.Size = New System.Drawing.Size(119, 13)
        Me.ssPrograms.TabIndex = 1
        Me.ssPrograms.Text = "Programs:  None"
        Me.ssPrograms.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ssStatus
        '
        Me.ssStatus.AutoSize = True
        Me.ssStatus.BackColor = System.Drawing.Color.Transparent
        Me.ssStatus.ForeColor = System.Drawing.Color.Black
        Me.ssStatus.Location = New System.Drawing.Point(8, 6)
        Me.ssStatus.Name = "ssStatus"
        Me.ssStatus.Size = New System.Drawing.Size(91, 13)
        Me.ssStatus.TabIndex = 0
        Me.ssStatus.Text = "Status:  Ready..."
        '
        'mmMainMenu
        '
        Me.mmMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuEngine, Me.mnuProtection, Me.mnuView, Me.mnuWindow, Me.mnuHelp})
        Me.mmMainMenu.Location = New System.Drawing.Point(0, 0)
        Me.mmMainMenu.Name = "mmMainMenu"
        Me.mmMainMenu.Size = New System.Drawing.Size(661, 24)
        Me.mmMainMenu.TabIndex = 6
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuLine1, Me.mnuAdd, Me.mnuLine2, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuNew
        '
        Me.mnuNew.Image = CType(resources.GetObject("mnuNew.Image"), System.Drawing.Image)
        Me.mnuNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNew.Size = New System.Drawing.Size(146, 22)
        Me.mnuNew.Text = "&New..."
        '
        'mnuLine1
        '
        Me.mnuLine1.Name = "mnuLine1"
        Me.mnuLine1.Size = New System.Drawing.Size(143, 6)
        '
        'mnuAdd
        '
        Me.mnuAdd.Image = CType(resources.GetObject("mnuAdd.Image"), System.Drawing.Image)
        Me.mnuAdd.Name = "mnuAdd"
        Me.mnuAdd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuAdd.Size = New System.Drawing.Size(146, 22)
        Me.mnuAdd.Text = "&Add..."
        '
        'mnuLine2
        '
        Me.mnuLine2.Name = "mnuLine2"
        Me.mnuLine2.Size = New System.Drawing.Size(143, 6)
        '
        'mnuExit
        '
        Me.mnuExit.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuExit.Size = New System.Drawing.Size(146, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCut, Me.mnuCopy, Me.mnuPaste, Me.mnuDeleteSub, Me.ToolStripSeparator7, Me.mnuAllEnable, Me.mnuAllDisable, Me.ToolStripSeparator6, Me.mnuSelectAll})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(37, 20)
        Me.mnuEdit.Text = "E&dit"
        '
        'mnuCut
        '
        Me.mnuCut.Image = CType(resources.GetObject("mnuCut.Image"), System.Drawing.Image)
        Me.mnuCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuCut.Name = "mnuCut"
        Me.mnuCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuCut.Size = New System.Drawing.Size(168, 22)
        Me.mnuCut.Text = "Cu&t"
        '
        'mnuCopy
        '
        Me.mnuCopy.Image = CType(resources.GetObject("mnuCopy.Image"), System.Drawing.Image)
        Me.mnuCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCopy.Size = New System.Drawing.Size(168, 22)
        Me.mnuCopy.Text = "&Copy"
        '
        'mnuPaste
        '
        Me.mnuPaste.Image = CType(resources.GetObject("mnuPaste.Image"), System.Drawing.Image)
        Me.mnuPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuPaste.Name = "mnuPaste"
        Me.mnuPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuPaste.Size = New System.Drawing.Size(168, 22)
        Me.mnuPaste.Text = "&Paste"
        '
        'mnuDeleteSub
        '
        Me.mnuDeleteSub.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDelete, Me.ToolStripSeparator3, Me.mnuDeleteEnabled, Me.mnuDeleteDisabled, Me.ToolStripSeparator5, Me.mnuDeleteDead, Me.mnuDeleteDuplicate})
        Me.mnuDeleteSub.Name = "mnuDeleteSub"
        Me.mnuDeleteSub.Size = New System.Drawing.Size(168, 22)
        Me.mnuDeleteSub.Text = "&Delete:"
        '
        'mnuDelete
        '
        Me.mnuDelete.Image = CType(resources.GetObject("mnuDelete.Image"), System.Drawing.Image)
        Me.mnuDelete.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.mnuDelete.Size = New System.Drawing.Size(171, 22)
        Me.mnuDelete.Text = "&Delete..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(168, 6)
        '
        'mnuDeleteEnabled
        '
        Me.mnuDeleteEnabled.Name = "mnuDeleteEnabled"
        Me.mnuDeleteEnabled.Size = New System.Drawing.Size(171, 22)
        Me.mnuDeleteEnabled.Text = "Delete:  &Enabled..."
        '
        'mnuDeleteDisabled
        '
        Me.mnuDeleteDisabled.Name = "mnuDeleteDisabled"
        Me.mnuDeleteDisabled.Size = New System.Drawing.Size(171, 22)
        Me.mnuDeleteDisabled.Text = "Delete:  Disa&bled..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(168, 6)
        '
        'mnuDeleteDead
        '
        Me.mnuDeleteDead.Name = "mnuDeleteDead"
        Me.mnuDeleteDead.Size = New System.Drawing.Size(171, 22)
        Me.mnuDeleteDead.Text = "Delete:  De&ad..."
        '
        'mnuDeleteDuplicate
        '
        Me.mnuDeleteDuplicate.Name = "mnuDeleteDuplicate"
        Me.mnuDeleteDuplicate.Size = New System.Drawing.Size(171, 22)
        Me.mnuDeleteDuplicate.Text = "Delete:  D&uplicate..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(165, 6)
        '
        'mnuAllEnable
        '
        Me.mnuAllEnable.Name = "mnuAllEnable"
        Me.mnuAllEnable.Size = New System.Drawing.Size(168, 22)
        Me.mnuAllEnable.Text = "All:  &Enable..."
        '
        'mnuAllDisable
        '
        Me.mnuAllDisable.Name = "mnuAllDisable"
        Me.mnuAllDisable.Size = New System.Drawing.Size(168, 22)
        Me.mnuAllDisable.Text = "All:  Disa&ble..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(165, 6)
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuSelectAll.Size = New System.Drawing.Size(168, 22)
        Me.mnuSelectAll.Text = "&Select All..."
        '
        'mnuEngine
        '
        Me.mnuEngine.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStart, Me.mnuStop, Me.ToolStripMenuItem4, Me.mnuLock})
        Me.mnuEngine.Name = "mnuEngine"
        Me.mnuEngine.Size = New System.Drawing.Size(51, 20)
        Me.mnuEngine.Text = "&Engine"
        '
        'mnuStart
        '
        Me.mnuStart.Image = CType(resources.GetObject("mnuStart.Image"), System.Drawing.Image)
        Me.mnuStart.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuStart.Name = "mnuStart"
        Me.mnuStart.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuStart.Size = New System.Drawing.Size(144, 22)
        Me.mnuStart.Text = "&Start..."
        '
        'mnuStop
        '
        Me.mnuStop.Image = CType(resources.GetObject("mnuStop.Image"), System.Drawing.Image)
        Me.mnuStop.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuStop.Name = "mnuStop"
        Me.mnuStop.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuStop.Size = New System.Drawing.Size(144, 22)
        Me.mnuStop.Text = "S&top..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(141, 6)
        '
        'mnuLock
        '
        Me.mnuLock.Name = "mnuLock"
        Me.mnuLock.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuLock.Size = New System.Drawing.Size(144, 22)
        Me.mnuLock.Text = "&Lock..."
        '
        'mnuProtection
        '
        Me.mnuProtection.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProtect, Me.mnuProtectLine1, Me.mnuCreatePassword, Me.mnuProtectLine2, Me.mnuReset})
        Me.mnuProtection.Name = "mnuProtection"
        Me.mnuProtection.Size = New System.Drawing.Size(54, 20)
        Me.mnuProtection.Text = "&Protect"
        '
        'mnuProtect
        '
        Me.mnuProtect.Image = CType(resources.GetObject("mnuProtect.Image"), System.Drawing.Image)
        Me.mnuProtect.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuProtect.Name = "mnuProtect"
        Me.mnuProtect.Size = New System.Drawing.Size(168, 22)
        Me.mnuProtect.Text = "&Protect..."
        '
        'mnuProtectLine1
        '
        Me.mnuProtectLine1.Name = "mnuProtectLine1"
        Me.mnuProtectLine1.Size = New System.Drawing.Size(165, 6)
        '
        'mnuCreatePassword
        '
        Me.mnuCreatePassword.Name = "mnuCreatePassword"
        Me.mnuCreatePassword.Size = New System.Drawing.Size(168, 22)
        Me.mnuCreatePassword.Text = "&Create Password..."
        '
        'mnuProtectLine2
        '
        Me.mnuProtectLine2.Name = "mnuProtectLine2"
        Me.mnuProtectLine2.Size = New System.Drawing.Size(165, 6)
        '
        'mnuReset
        '
        Me.mnuReset.Name = "mnuReset"
        Me.mnuReset.Size = New System.Drawing.Size(168, 22)
        Me.mnuReset.Text = "&Reset..."
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShowStatusBar, Me.mnuShowColumnHeaders, Me.ToolStripMenuItem12, Me.mnuSectionInstanceControlling, Me.mnuSectionInstanceLaunching, Me.mnuSectionInstanceMemory, Me.mnuSectionHistory, Me.ToolStripSeparator2, Me.mnuShowInstanceLaunchedConfirmation, Me.mnuShowInstanceClosedConfirmation, Me.ToolStripSeparator8, Me.mnuOptions})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(41, 20)
        Me.mnuView.Text = "&View"
        '
        'mnuShowStatusBar
        '
        Me.mnuShowStatusBar.Name = "mnuShowStatusBar"
        Me.mnuShowStatusBar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.mnuShowStatusBar.Size = New System.Drawing.Size(270, 22)
        Me.mnuShowStatusBar.Text = "Show &Status Bar..."
        '
        'mnuShowColumnHeaders
        '
        Me.mnuShowColumnHeaders.Name = "mnuShowColumnHeaders"
        Me.mnuShowColumnHeaders.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.mnuShowColumnHeaders.Size = New System.Drawing.Size(270, 22)
        Me.mnuShowColumnHeaders.Text = "Show Colum&n Headers..."
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(267, 6)
        '
        'mnuSectionInstanceControlling
        '
        Me.mnuSectionInstanceControlling.Name = "mnuSectionInstanceControlling"
        Me.mnuSectionInstanceControlling.Size = New System.Drawing.Size(270, 22)
        Me.mnuSectionInstanceControlling.Text = "Section:  Instance &Controlling..."
        '
        'mnuSectionInstanceLaunching
        '
        Me.mnuSectionInstanceLaunching.Name = "mnuSectionInstanceLaunching"
        Me.mnuSectionInstanceLaunching.Size = New System.Drawing.Size(270, 22)
        Me.mnuSectionInstanceLaunching.Text = "Section:  Instance &Launching..."
        '
        'mnuSectionInstanceMemory
        '
        Me.mnuSectionInstanceMemory.Name = "mnuSectionInstanceMemory"
        Me.mnuSectionInstanceMemory.Size = New System.Drawing.Size(270, 22)
        Me.mnuSectionInstanceMemory.Text = "Section:  Instance &Memory..."
        '
        'mnuSectionHistory
        '
        Me.mnuSectionHistory.Name = "mnuSectionHistory"
        Me.mnuSectionHistory.Size = New System.Drawing.Size(270, 22)
        Me.mnuSectionHistory.Text = "Section:  &History..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(267, 6)
        '
        'mnuShowInstanceLaunchedConfirmation
        '
        Me.mnuShowInstanceLaunchedConfirmation.Name = "mnuShowInstanceLaunchedConfirmation"
        Me.mnuShowInstanceLaunchedConfirmation.Size = New System.Drawing.Size(270, 22)
        Me.mnuShowInstanceLaunchedConfirmation.Text = "Show &Instance Launched Confirmation..."
        '
        'mnuShowInstanceClosedConfirmation
        '
        Me.mnuShowInstanceClosedConfirmation.Name = "mnuShowInstanceClosedConfirmation"
        Me.mnuShowInstanceClosedConfirmation.Size = New System.Drawing.Size(270, 22)
        Me.mnuShowInstanceClosedConfirmation.Text = "Sh&ow Instance Closed Confirmation..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(267, 6)
        '
        'mnuOptions
        '
        Me.mnuOptions.Image = CType(resources.GetObject("mnuOptions.Image"), System.Drawing.Image)
        Me.mnuOptions.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(270, 22)
        Me.mnuOptions.Text = "&Options..."
        '
        'mnuWindow
        '
        Me.mnuWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAlwaysOnTop, Me.ToolStripMenuItem11, Me.mnuNewInstance, Me.MenuItem4, Me.mnuCentreWindow})
        Me.mnuWindow.Name = "mnuWindow"
        Me.mnuWindow.Size = New System.Drawing.Size(57, 20)
        Me.mnuWindow.Text = "&Window"
        '
        'mnuAlwaysOnTop
        '
        Me.mnuAlwaysOnTop.Name = "mnuAlwaysOnTop"
        Me.mnuAlwaysOnTop.Size = New System.Drawing.Size(158, 22)
        Me.mnuAlwaysOnTop.Text = "&Always On Top..."
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(155, 6)
        '
        'mnuNewInstance
        '
        Me.mnuNewInstance.Name = "mnuNewInstance"
        Me.mnuNewInstance.Size = New System.Drawing.Size(158, 22)
        Me.mnuNewInstance.Text = "&New Instance..."
        '
        'MenuItem4
        '
        Me.MenuItem4.MergeIndex = 6
        Me.MenuItem4.Name = "MenuItem4"
        Me.MenuItem4.Size = New System.Drawing.Size(155, 6)
        '
        'mnuCentreWindow
        '
        Me.mnuCentreWindow.MergeIndex = 7
        Me.mnuCentreWindow.Name = "mnuCentreWindow"
        Me.mnuCentreWindow.Size = New System.Drawing.Size(158, 22)
        Me.mnuCentreWindow.Text = "&Centre..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReportBug, Me.mnuLineReportBug, Me.mnuForum, Me.mnuHomepage, Me.MenuItem7, Me.mnuCheckForUpdates, Me.MenuItem9, Me.mnuAboutWindows, Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuReportBug
        '
        Me.mnuReportBug.Name = "mnuReportBug"
        Me.mnuReportBug.Size = New System.Drawing.Size(192, 22)
        Me.mnuReportBug.Text = "&Report Bug..."
        '
        'mnuLineReportBug
        '
        Me.mnuLineReportBug.Name = "mnuLineReportBug"
        Me.mnuLineReportBug.Size = New System.Drawing.Size(189, 6)
        '
        'mnuForum
        '
        Me.mnuForum.Image = CType(resources.GetObject("mnuForum.Image"), System.Drawing.Image)
        Me.mnuForum.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuForum.MergeIndex = 0
        Me.mnuForum.Name = "mnuForum"
        Me.mnuForum.Size = New System.Drawing.Size(192, 22)
        Me.mnuForum.Text = "Valretia &Forums..."
        '
        'mnuHomepage
        '
        Me.mnuHomepage.Image = CType(resources.GetObject("mnuHomepage.Image"), System.Drawing.Image)
        Me.mnuHomepage.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuHomepage.MergeIndex = 1
        Me.mnuHomepage.Name = "mnuHomepage"
        Me.mnuHomepage.Size = New System.Drawing.Size(192, 22)
        Me.mnuHomepage.Text = "Valretia &Homepage..."
        '
        'MenuItem7
        '
        Me.MenuItem7.MergeIndex = 2
        Me.MenuItem7.Name = "MenuItem7"
        Me.MenuItem7.Size = New System.Drawing.Size(189, 6)
        '
        'mnuCheckForUpdates
        '
        Me.mnuCheckForUpdates.MergeIndex = 3
        Me.mnuCheckForUpdates.Name = "mnuCheckForUpdates"
        Me.mnuCheckForUpdates.Size = New System.Drawing.Size(192, 22)
        Me.mnuCheckForUpdates.Text = "&Check For Updates..."
        '
        'MenuItem9
        '
        Me.MenuItem9.MergeIndex = 4
        Me.MenuItem9.Name = "MenuItem9"
        Me.MenuItem9.Size = New System.Drawing.Size(189, 6)
        '
        'mnuAboutWindows
        '
        Me.mnuAboutWindows.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuAboutWindows.MergeIndex = 5
        Me.mnuAboutWindows.Name = "mnuAboutWindows"
        Me.mnuAboutWindows.Size = New System.Drawing.Size(192, 22)
        Me.mnuAboutWindows.Text = "About &Windows..."
        '
        'mnuAbout
        '
        Me.mnuAbout.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuAbout.MergeIndex = 6
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(192, 22)
        Me.mnuAbout.Text = "&About ZALTAZO..."
        '
        'lstvControlling
        '
        Me.lstvControlling.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstvControlling.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chProgramName, Me.chExtension, Me.chAllowed, Me.chStatus, Me.chLastBlocked})
        Me.lstvControlling.ContextMenuStrip = Me.cmPrograms
        Me.lstvControlling.FullRowSelect = True
        Me.lstvControlling.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstvControlling.HideSelection = False
        Me.lstvControlling.Location = New System.Drawing.Point(24, 16)
        Me.lstvControlling.Name = "lstvControlling"
        Me.lstvControlling.Size = New System.Drawing.Size(552, 168)
        Me.lstvControlling.TabIndex = 7
        Me.ttToolTip.SetToolTip(Me.lstvControlling, "Drop programs here")
        Me.lstvControlling.UseCompatibleStateImageBehavior = False
        Me.lstvControlling.View = System.Windows.Forms.View.Details
        '
        'chProgramName
        '
        Me.chProgramName.Text = "Program Name:"
        Me.chProgramName.Width = 180
        '
        'chExtension
        '
        Me.chExtension.Text = "Extension:"
        Me.chExtension.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chExtension.Width = 80
        '
        'chAllowed
        '
        Me.chAllowed.Text = "Allowed:"
        Me.chAllowed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chAllowed.Width = 80
        '
        'chStatus
        '
        Me.chStatus.Text = "Status:"
        Me.chStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chStatus.Width = 80
        '
        'chLastBlocked
        '
        Me.chLastBlocked.Text = "Last Blocked:"
        Me.chLastBlocked.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chLastBlocked.Width = 130
        '
        'cmPrograms
        '
        Me.cmPrograms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdd2, Me.ToolStripSeparator1, Me.mnuStatusEnabled, Me.mnuStatusDisabled, Me.ToolStripSeparator4, Me.mnuInstallPrograms, Me.mnuIPLine, Me.mnuDelete2, Me.ToolStripMenuItem3, Me.mnuProperties})
        Me.cmPrograms.Name = "cmContext"
        Me.cmPrograms.Size = New System.Drawing.Size(168, 160)
        '
        'mnuAdd2
        '
        Me.mnuAdd2.Image = CType(resources.GetObject("mnuAdd2.Image"), System.Drawing.Image)
        Me.mnuAdd2.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuAdd2.Name = "mnuAdd2"
        Me.mnuAdd2.Size = New System.Drawing.Size(167, 22)
        Me.mnuAdd2.Text = "&Add..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(164, 6)
        '
        'mnuStatusEnabled
        '
        Me.mnuStatusEnabled.Name = "mnuStatusEnabled"
        Me.mnuStatusEnabled.Size = New System.Drawing.Size(167, 22)
        Me.mnuStatusEnabled.Text = "Status:  &Enabled..."
        '
        'mnuStatusDisabled
        '
        Me.mnuStatusDisabled.Name = "mnuStatusDisabled"
        Me.mnuStatusDisabled.Size = New System.Drawing.Size(167, 22)
        Me.mnuStatusDisabled.Text = "Status:  &Disabled..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(164, 6)
        '
        'mnuInstallPrograms
        '
        Me.mnuInstallPrograms.Name = "mnuInstallPrograms"
        Me.mnuInstallPrograms.Size = New System.Drawing.Size(167, 22)
        Me.mnuInstallPrograms.Text = "&Install Programs..."
        '
        'mnuIPLine
        '
        Me.mnuIPLine.Name = "mnuIPLine"
        Me.mnuIPLine.Size = New System.Drawing.Size(164, 6)
        '
        'mnuDelete2
        '
        Me.mnuDelete2.Image = CType(resources.GetObject("mnuDelete2.Image"), System.Drawing.Image)
        Me.mnuDelete2.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuDelete2.Name = "mnuDelete2"
        Me.mnuDelete2.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.mnuDelete2.Size = New System.Drawing.Size(167, 22)
        Me.mnuDelete2.Text = "&Delete..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(164, 6)
        '
        'mnuProperties
        '
        Me.mnuProperties.Name = "mnuProperties"
        Me.mnuProperties.Size = New System.Drawing.Size(167, 22)
        Me.mnuProperties.Text = "&Properties..."
        '
        'niSystemTray
        '
        Me.niSystemTray.ContextMenuStrip = Me.cmSysTray
        Me.niSystemTray.Visible = True
        '
        'cmSysTray
        '
        Me.cmSysTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout2, Me.mnuAboutWindows2, Me.ToolStripMenuItem10, Me.mnuST_IC, Me.mnuST_IL, Me.mnuST_IM, Me.mnuLine11, Me.mnuOptions2, Me.MenuItem11, Me.mnuOpenWnd, Me.ToolStripSeparator11, Me.mnuExit2})
        Me.cmSysTray.Name = "cmSysTray"
        Me.cmSysTray.Size = New System.Drawing.Size(175, 204)
        '
        'mnuAbout2
        '
        Me.mnuAbout2.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuAbout2.MergeIndex = 0
        Me.mnuAbout2.Name = "mnuAbout2"
        Me.mnuAbout2.Size = New System.Drawing.Size(174, 22)
        Me.mnuAbout2.Text = "&About ZALTAZO..."
        '
        'mnuAboutWindows2
        '
        Me.mnuAboutWindows2.MergeIndex = 1
        Me.mnuAboutWindows2.Name = "mnuAboutWindows2"
        Me.mnuAboutWindows2.Size = New System.Drawing.Size(174, 22)
        Me.mnuAboutWindows2.Text = "About &Windows..."
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(171, 6)
        '
        'mnuOpenWnd
        '
        Me.mnuOpenWnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuOpenWnd.MergeIndex = 5
        Me.mnuOpenWnd.Name = "mnuOpenWnd"
        Me.mnuOpenWnd.Size = New System.Drawing.Size(174, 22)
        Me.mnuOpenWnd.Text = "&Open"
        '
        'MenuItem11
        '
        Me.MenuItem11.MergeIndex = 6
        Me.MenuItem11.Name = "MenuItem11"
        Me.MenuItem11.Size = New System.Drawing.Size(171, 6)
        '
        'mnuST_IC
        '
        Me.mnuST_IC.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIC_Add, Me.ToolStripSeparator9, Me.mnuIC_Start, Me.mnuIC_Stop})
        Me.mnuST_IC.Name = "mnuST_IC"
        Me.mnuST_IC.Size = New System.Drawing.Size(174, 22)
        Me.mnuST_IC.Text = "Instance &Controlling:"
        '
        'mnuIC_Start
        '
        Me.mnuIC_Start.Image = CType(resources.GetObject("mnuIC_Start.Image"), System.Drawing.Image)
        Me.mnuIC_Start.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuIC_Start.Name = "mnuIC_Start"
        Me.mnuIC_Start.Size = New System.Drawing.Size(152, 22)
        Me.mnuIC_Start.Text = "&Start..."
        '
        'mnuIC_Stop
        '
        Me.mnuIC_Stop.Image = CType(resources.GetObject("mnuIC_Stop.Image"), System.Drawing.Image)
        Me.mnuIC_Stop.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuIC_Stop.Name = "mnuIC_Stop"
        Me.mnuIC_Stop.Size = New System.Drawing.Size(152, 22)
        Me.mnuIC_Stop.Text = "S&top..."
        '
        'mnuST_IL
        '
        Me.mnuST_IL.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIL_Add, Me.ToolStripSeparator10, Me.mnuIL_Start, Me.mnuIL_Stop})
        Me.mnuST_IL.Name = "mnuST_IL"
        Me.mnuST_IL.Size = New System.Drawing.Size(174, 22)
        Me.mnuST_IL.Text = "Instance &Launching:"
        '
        'mnuIL_Start
        '
        Me.mnuIL_Start.Image = CType(resources.GetObject("mnuIL_Start.Image"), System.Drawing.Image)
        Me.mnuIL_Start.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuIL_Start.Name = "mnuIL_Start"
        Me.mnuIL_Start.Size = New System.Drawing.Size(152, 22)
        Me.mnuIL_Start.Text = "&Start..."
        '
        'mnuIL_Stop
        '
        Me.mnuIL_Stop.Image = CType(resources.GetObject("mnuIL_Stop.Image"), System.Drawing.Image)
        Me.mnuIL_Stop.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuIL_Stop.Name = "mnuIL_Stop"
        Me.mnuIL_Stop.Size = New System.Drawing.Size(152, 22)
        Me.mnuIL_Stop.Text = "S&top..."
        '
        'mnuST_IM
        '
        Me.mnuST_IM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIM_Add, Me.ToolStripSeparator12, Me.mnuIM_Start, Me.mnuIM_Stop})
        Me.mnuST_IM.Name = "mnuST_IM"
        Me.mnuST_IM.Size = New System.Drawing.Size(174, 22)
        Me.mnuST_IM.Text = "Instance &Memory:"
        '
        'mnuIM_Start
        '
        Me.mnuIM_Start.Image = CType(resources.GetObject("mnuIM_Start.Image"), System.Drawing.Image)
        Me.mnuIM_Start.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuIM_Start.Name = "mnuIM_Start"
        Me.mnuIM_Start.Size = New System.Drawing.Size(152, 22)
        Me.mnuIM_Start.Text = "&Start..."
        '
        'mnuIM_Stop
        '
        Me.mnuIM_Stop.Image = CType(resources.GetObject("mnuIM_Stop.Image"), System.Drawing.Image)
        Me.mnuIM_Stop.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuIM_Stop.Name = "mnuIM_Stop"
        Me.mnuIM_Stop.Size = New System.Drawing.Size(152, 22)
        Me.mnuIM_Stop.Text = "S&top..."
        '
        'mnuLine11
        '
        Me.mnuLine11.Name = "mnuLine11"
        Me.mnuLine11.Size = New System.Drawing.Size(171, 6)
        '
        'mnuOptions2
        '
        Me.mnuOptions2.Image = CType(resources.GetObject("mnuOptions2.Image"), System.Drawing.Image)
        Me.mnuOptions2.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuOptions2.Name = "mnuOptions2"
        Me.mnuOptions2.Size = New System.Drawing.Size(174, 22)
        Me.mnuOptions2.Text = "O&ptions..."
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(171, 6)
        '
        'mnuExit2
        '
        Me.mnuExit2.ImageTransparentColor = System.Drawing.Color.Silver
        Me.mnuExit2.MergeIndex = 7
        Me.mnuExit2.Name = "mnuExit2"
        Me.mnuExit2.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuExit2.Size = New System.Drawing.Size(174, 22)
        Me.mnuExit2.Text = "E&xit"
        '
        'tmrMenuText
        '
        Me.tmrMenuText.Interval = 1
        '
        'lstvLaunching
        '
        Me.lstvLaunching.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstvLaunching.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chStatus2, Me.chFilename, Me.chArguments, Me.chWindowState})
        Me.lstvLaunching.ContextMenuStrip = Me.cmPrograms
        Me.lstvLaunching.FullRowSelect = True
        Me.lstvLaunching.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstvLaunching.HideSelection = False
        Me.lstvLaunching.Location = New System.Drawing.Point(24, 32)
        Me.lstvLaunching.Name = "lstvLaunching"
        Me.lstvLaunching.Size = New System.Drawing.Size(552, 168)
        Me.lstvLaunching.TabIndex = 10
        Me.ttToolTip.SetToolTip(Me.lstvLaunching, "Drop programs here")
        Me.lstvLaunching.UseCompatibleStateImageBehavior = False
        Me.lstvLaunching.View = System.Windows.Forms.View.Details
        '
        'chName
        '
        Me.chName.Text = "Name:"
        Me.chName.Width = 180
        '
        'chStatus2
        '
        Me.chStatus2.Text = "Status:"
        Me.chStatus2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chStatus2.Width = 80
        '
        'chFilename
        '
        Me.chFilename.Text = "Filename:"
        Me.chFilename.Width = 130
        '
        'chArguments
        '
        Me.chArguments.Text = "Arguments:"
        Me.chArguments.Width = 120
        '
        'chWindowState
        '
        Me.chWindowState.Text = "WindowState:"
        '
        'llNoControllingPrograms
        '
        Me.llNoControllingPrograms.AllowDrop = True
        Me.llNoControllingPrograms.DisabledLinkColor = System.Drawing.Color.Blue
        Me.llNoControllingPrograms.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llNoControllingPrograms.LinkArea = New System.Windows.Forms.LinkArea(0, 0)
        Me.llNoControllingPrograms.Location = New System.Drawing.Point(8, 8)
        Me.llNoControllingPrograms.Name = "llNoControllingPrograms"
        Me.llNoControllingPrograms.Size = New System.Drawing.Size(488, 136)
        Me.llNoControllingPrograms.TabIndex = 9
        Me.llNoControllingPrograms.Text = resources.GetString("llNoControllingPrograms.Text")
        Me.llNoControllingPrograms.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttToolTip.SetToolTip(Me.llNoControllingPrograms, "Drop programs here")
        Me.llNoControllingPrograms.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'llNoLaunchingPrograms
        '
        Me.llNoLaunchingPrograms.AllowDrop = True
        Me.llNoLaunchingPrograms.DisabledLinkColor = System.Drawing.Color.Blue
        Me.llNoLaunchingPrograms.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llNoLaunchingPrograms.LinkArea = New System.Windows.Forms.LinkArea(0, 0)
        Me.llNoLaunchingPrograms.Location = New System.Drawing.Point(8, 24)
        Me.llNoLaunchingPrograms.Name = "llNoLaunchingPrograms"
        Me.llNoLaunchingPrograms.Size = New System.Drawing.Size(504, 160)
        Me.llNoLaunchingPrograms.TabIndex = 11
        Me.llNoLaunchingPrograms.Text = resources.GetString("llNoLaunchingPrograms.Text")
        Me.llNoLaunchingPrograms.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttToolTip.SetToolTip(Me.llNoLaunchingPrograms, "Drop programs here")
        Me.llNoLaunchingPrograms.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lstvMemory
        '
        Me.lstvMemory.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstvMemory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chProgramName2, Me.chExtension2, Me.chMemory, Me.chStatus3, Me.chLastBlocked2})
        Me.lstvMemory.ContextMenuStrip = Me.cmPrograms
        Me.lstvMemory.FullRowSelect = True
        Me.lstvMemory.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstvMemory.HideSelection = False
        Me.lstvMemory.Location = New System.Drawing.Point(16, 28)
        Me.lstvMemory.Name = "lstvMemory"
        Me.lstvMemory.Size = New System.Drawing.Size(552, 168)
        Me.lstvMemory.TabIndex = 8
        Me.ttToolTip.SetToolTip(Me.lstvMemory, "Drop programs here")
        Me.lstvMemory.UseCompatibleStateImageBehavior = False
        Me.lstvMemory.View = System.Windows.Forms.View.Details
        '
        'chProgramName2
        '
        Me.chProgramName2.Text = "Program Name:"
        Me.chProgramName2.Width = 180
        '
        'chExtension2
        '
        Me.chExtension2.Text = "Extension:"
        Me.chExtension2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chExtension2.Width = 80
        '
        'chMemory
        '
        Me.chMemory.Text = "Memory:"
        Me.chMemory.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chMemory.Width = 80
        '
        'chStatus3
        '
        Me.chStatus3.Text = "Status:"
        Me.chStatus3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chStatus3.Width = 80
        '
        'chLastBlocked2
        '
        Me.chLastBlocked2.Text = "Last Blocked:"
        Me.chLastBlocked2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chLastBlocked2.Width = 130
        '
        'llNoMemoryPrograms
        '
        Me.llNoMemoryPrograms.AllowDrop = True
        Me.llNoMemoryPrograms.DisabledLinkColor = System.Drawing.Color.Blue
        Me.llNoMemoryPrograms.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llNoMemoryPrograms.LinkArea = New System.Windows.Forms.LinkArea(0, 0)
        Me.llNoMemoryPrograms.Location = New System.Drawing.Point(40, 32)
        Me.llNoMemoryPrograms.Name = "llNoMemoryPrograms"
        Me.llNoMemoryPrograms.Size = New System.Drawing.Size(504, 160)
        Me.llNoMemoryPrograms.TabIndex = 12
        Me.llNoMemoryPrograms.Text = resources.GetString("llNoMemoryPrograms.Text")
        Me.llNoMemoryPrograms.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttToolTip.SetToolTip(Me.llNoMemoryPrograms, "Drop programs here")
        Me.llNoMemoryPrograms.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'pInstanceControlling
        '
        Me.pInstanceControlling.Controls.Add(Me.lstvControlling)
        Me.pInstanceControlling.Controls.Add(Me.llNoControllingPrograms)
        Me.pInstanceControlling.Location = New System.Drawing.Point(8, 144)
        Me.pInstanceControlling.Name = "pInstanceControlling"
        Me.pInstanceControlling.Size = New System.Drawing.Size(584, 224)
        Me.pInstanceControlling.TabIndex = 10
        '
        'pInstanceLaunching
        '
        Me.pInstanceLaunching.Controls.Add(Me.llNoLaunchingPrograms)
        Me.pInstanceLaunching.Controls.Add(Me.lstvLaunching)
        Me.pInstanceLaunching.Location = New System.Drawing.Point(8, 144)
        Me.pInstanceLaunching.Name = "pInstanceLaunching"
        Me.pInstanceLaunching.Size = New System.Drawing.Size(584, 224)
        Me.pInstanceLaunching.TabIndex = 11
        '
        'tmrLaunching
        '
        Me.tmrLaunching.Interval = 500
        '
        'pHistory
        '
        Me.pHistory.Controls.Add(Me.llNoHistory)
        Me.pHistory.Controls.Add(Me.lstvHistory)
        Me.pHistory.Location = New System.Drawing.Point(8, 144)
        Me.pHistory.Name = "pHistory"
        Me.pHistory.Size = New System.Drawing.Size(584, 224)
        Me.pHistory.TabIndex = 12
        '
        'llNoHistory
        '
        Me.llNoHistory.BackColor = System.Drawing.Color.White
        Me.llNoHistory.DisabledLinkColor = System.Drawing.Color.Blue
        Me.llNoHistory.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llNoHistory.LinkArea = New System.Windows.Forms.LinkArea(0, 0)
        Me.llNoHistory.Location = New System.Drawing.Point(88, 56)
        Me.llNoHistory.Name = "llNoHistory"
        Me.llNoHistory.Size = New System.Drawing.Size(440, 112)
        Me.llNoHistory.TabIndex = 13
        Me.llNoHistory.Text = "No history has been generated yet." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "History is gene" & _
            "rated from each section as they are used." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(If you wa" & _
            "nt ZALTAZO to remember the history within each use, click here)"
        Me.llNoHistory.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.llNoHistory.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lstvHistory
        '
        Me.lstvHistory.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstvHistory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chDateTime, Me.chDescription})
        Me.lstvHistory.ContextMenuStrip = Me.cmHistory
        Me.lstvHistory.FullRowSelect = True
        Me.lstvHistory.Location = New System.Drawing.Point(16, 16)
        Me.lstvHistory.Name = "lstvHistory"
        Me.lstvHistory.Size = New System.Drawing.Size(528, 168)
        Me.lstvHistory.TabIndex = 6
        Me.lstvHistory.TabStop = False
        Me.lstvHistory.UseCompatibleStateImageBehavior = False
        Me.lstvHistory.View = System.Windows.Forms.View.Details
        '
        'chDateTime
        '
        Me.chDateTime.Text = "Date/Time:"
        Me.chDateTime.Width = 188
        '
        'chDescription
        '
        Me.chDescription.Text = "Description:"
        Me.chDescription.Width = 293
        '
        'cmHistory
        '
        Me.cmHistory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewHistory, Me.ToolStripMenuItem1, Me.mnuDeleteHistory})
        Me.cmHistory.Name = "cmReports"
        Me.cmHistory.Size = New System.Drawing.Size(118, 54)
        '
        'mnuNewHistory
        '
        Me.mnuNewHistory.Image = CType(resources.GetObject("mnuNewHistory.Image"), System.Drawing.Image)
        Me.mnuNewHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuNewHistory.Name = "mnuNewHistory"
        Me.mnuNewHistory.Size = New System.Drawing.Size(117, 22)
        Me.mnuNewHistory.Text = "&New..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(114, 6)
        '
        'mnuDeleteHistory
        '
        Me.mnuDeleteHistory.Image = CType(resources.GetObject("mnuDeleteHistory.Image"), System.Drawing.Image)
        Me.mnuDeleteHistory.Name = "mnuDeleteHistory"
        Me.mnuDeleteHistory.Size = New System.Drawing.Size(117, 22)
        Me.mnuDeleteHistory.Text = "&Delete..."
        '
        'pInstanceMemory
        '
        Me.pInstanceMemory.Controls.Add(Me.llNoMemoryPrograms)
        Me.pInstanceMemory.Controls.Add(Me.lstvMemory)
        Me.pInstanceMemory.Location = New System.Drawing.Point(8, 144)
        Me.pInstanceMemory.Name = "pInstanceMemory"
        Me.pInstanceMemory.Size = New System.Drawing.Size(584, 224)
        Me.pInstanceMemory.TabIndex = 13
        '
        'mnuIC_Add
        '
        Me.mnuIC_Add.Image = CType(resources.GetObject("mnuIC_Add.Image"), System.Drawing.Image)
        Me.mnuIC_Add.Name = "mnuIC_Add"
        Me.mnuIC_Add.Size = New System.Drawing.Size(152, 22)
        Me.mnuIC_Add.Text = "&Add..."
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(149, 6)
        '
        'mnuIL_Add
        '
        Me.mnuIL_Add.Image = CType(resources.GetObject("mnuIL_Add.Image"), System.Drawing.Image)
        Me.mnuIL_Add.Name = "mnuIL_Add"
        Me.mnuIL_Add.Size = New System.Drawing.Size(152, 22)
        Me.mnuIL_Add.Text = "&Add..."
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(149, 6)
        '
        'mnuIM_Add
        '
        Me.mnuIM_Add.Image = CType(resources.GetObject("mnuIM_Add.Image"), System.Drawing.Image)
        Me.mnuIM_Add.Name = "mnuIM_Add"
        Me.mnuIM_Add.Size = New System.Drawing.Size(152, 22)
        Me.mnuIM_Add.Text = "&Add..."
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(149, 6)
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(661, 402)
        Me.Controls.Add(Me.pStatusBar)
        Me.Controls.Add(Me.pTop)
        Me.Controls.Add(Me.mmMainMenu)
        Me.Controls.Add(Me.pInstanceMemory)
        Me.Controls.Add(Me.pInstanceLaunching)
        Me.Controls.Add(Me.pInstanceControlling)
        Me.Controls.Add(Me.pHistory)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(607, 427)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZALTAZO (Control Running Programs)"
        Me.pTop.ResumeLayout(False)
        Me.pTop.PerformLayout()
        CType(Me.picCorner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pTopContainer.ResumeLayout(False)
        Me.pTopContainer.PerformLayout()
        Me.pStatusBar.ResumeLayout(False)
        Me.pStatusBar.PerformLayout()
        Me.mmMainMenu.ResumeLayout(False)
        Me.mmMainMenu.PerformLayout()
        Me.cmPrograms.ResumeLayout(False)
        Me.cmSysTray.ResumeLayout(False)
        Me.pInstanceControlling.ResumeLayout(False)
        Me.pInstanceLaunching.ResumeLayout(False)
        Me.pHistory.ResumeLayout(False)
        Me.cmHistory.ResumeLayout(False)
        Me.pInstanceMemory.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
