' Declares the controls of the application's main window and releases its designer-owned
' components when the form is disposed. The window has a title panel, a menu strip with File,
' Edit, Engine, View, Window and Help branches, and three list-view areas: the controlled
' programs, the history and the instance memory. It also has a tray icon with its own context
' menu, and a timer. Every control field is WithEvents, so any handler declared with a Handles
' clause attaches to whatever instance is currently stored in that field. Disposal first frees the
' components container and then always passes control to the base Form.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls directly, not only
    ''' this class.
    ''' </summary>
    Friend WithEvents pTop As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents pStatusBar As System.Windows.Forms.Panel
    ''' <summary>
    ''' The menu items below are grouped by the name of the top-level menu they start with, such as
    ''' mnuFile, mnuEngine, mnuView, mnuWindow and mnuHelp; the numbered separators carry no
    ''' behaviour of their own.
    ''' </summary>
    Friend WithEvents mmMainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLine1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLine2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEngine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowStatusBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowColumnHeaders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAlwaysOnTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNewInstance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReportBug As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLineReportBug As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuForum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHomepage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCheckForUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAboutWindows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The controlled-programs list uses the program name, extension, status and last-blocked
    ''' column headers declared next to it, along with chWindowState further down.
    ''' </summary>
    Friend WithEvents lstvControlling As System.Windows.Forms.ListView
    Friend WithEvents chProgramName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chExtension As System.Windows.Forms.ColumnHeader
    Friend WithEvents chStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents chLastBlocked As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' The tray icon and the cmSysTray menu repeat some main-menu commands with a "2" suffix, such
    ''' as mnuAbout2 and mnuExit2, so each copy needs its own handler or a Handles clause that lists
    ''' both items.
    ''' </summary>
    Friend WithEvents niSystemTray As System.Windows.Forms.NotifyIcon
    Friend WithEvents cmSysTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAbout2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAboutWindows2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOpenWnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLine11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOptions2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit2 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update menu or label
    ''' text without marshalling.
    ''' </summary>
    Friend WithEvents tmrMenuText As System.Windows.Forms.Timer
    ''' <summary>
    ''' cmPrograms holds the per-program commands: enable, disable, delete disabled, delete dead and
    ''' delete duplicate, plus the enable-all and disable-all items declared further down.
    ''' </summary>
    Friend WithEvents cmPrograms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAdd2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuStatusEnabled As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStatusDisabled As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDeleteDisabled As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDeleteDead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteDuplicate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chWindowState As System.Windows.Forms.ColumnHeader
    Friend WithEvents pTopContainer As System.Windows.Forms.Panel
    Friend WithEvents lblOptions As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAllEnable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAllDisable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents llHistory As System.Windows.Forms.LinkLabel
    Friend WithEvents mnuSectionHistory As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The history panel pairs lstvHistory with the llNoHistory link label and its date/time and
    ''' description columns.
    ''' </summary>
    Friend WithEvents pHistory As System.Windows.Forms.Panel
    Friend WithEvents llNoHistory As System.Windows.Forms.LinkLabel
    Friend WithEvents lstvHistory As System.Windows.Forms.ListView
    Friend WithEvents chDateTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents chDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmHistory As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDeleteHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowInstanceLaunchedConfirmation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents llInstanceMemory As System.Windows.Forms.LinkLabel
    Friend WithEvents mnuSectionInstanceMemory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuST_IM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIM_Start As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIM_Stop As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The instance-memory panel mirrors the programs list and adds a memory column; its fields
    ''' take a "2" or "3" suffix so they do not clash with the names used by lstvControlling.
    ''' </summary>
    Friend WithEvents pInstanceMemory As System.Windows.Forms.Panel
    Friend WithEvents lstvMemory As System.Windows.Forms.ListView
    Friend WithEvents chProgramName2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chExtension2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chMemory As System.Windows.Forms.ColumnHeader
    Friend WithEvents chStatus3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chLastBlocked2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents llNoMemoryPrograms As System.Windows.Forms.LinkLabel
    Friend WithEvents mnuShowInstanceClosedConfirmation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIC_Add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuIL_Add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuIM_Add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' This Boolean starts as False when the form is created and stays that way until other code
    ''' sets it.
    ''' </summary>
    Public bMenuMessageShown As Boolean

    ''' <summary>
    ''' Both password strings start as Nothing until they are assigned, and being Public they can be
    ''' read or written by any code that holds the form.
    ''' </summary>
    Public strPasswordHint As String
    Public strPassword As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose runs even when disposing the components
        ' container throws.
        Try
            ' components stays Nothing when no designer component was placed in it, and AndAlso
            ' skips the call in that case. When disposing is False, the call comes from
            ' finalization, so other managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form.Dispose releases the window handle and the child controls, which is
            ' why it must run after the components are freed and in every case.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
