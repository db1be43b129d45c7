' Partial Windows Forms class for a file-monitoring form. It declares the form's menu items,
' log-path box, tooltip and file-float timer as WithEvents fields, along with column indexes for a
' file grid, status and icon strings, and a watcher object. It also holds per-event "last file /
' last timer" pairs and busy flags that the form's handlers share. The constructor builds the
' controls before wiring extra click handlers, and Dispose frees the designer container before the
' base form.
Option Explicit On
Option Strict On

Imports System.IO


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCheck5
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that handlers elsewhere in the class can bind to these controls with
    ''' Handles clauses; each stays Nothing until the designer code assigns it.
    ''' </summary>
    Friend WithEvents mnuFileList_CopyModToCreated As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileListRtClick_CopyCreatedToMod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileListRtClick_CopyModToCreated As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileList_FileAttribMaint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileListRtClick_FileAttribMaint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileList_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EventLoggingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogging_ConfigureEventLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogEvent_Created As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogEvent_Changed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogEvent_Deleted As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_QuickFileNames As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_QuickAttribs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogEvent_Renamed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tstxtLogPath As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents mnuLogging_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLogging_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLogging_DisplayLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogging_OpenLogFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogging_OpenLogFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents mnuLogging As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogging_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelp_CheckForUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMoveLastModFileToTopOfListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_FileFloat As System.Windows.Forms.Timer
    Friend WithEvents mnuHelp_ReleaseNotes As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Status-bar texts; the grid prefix is meant to be followed by an item count.
    ''' </summary>
    Private Const csStat_Ready As String = "Ready"
    Private Const csStat_Grid As String = "Grid items: "

    ''' <summary>
    ''' Zero-based grid column positions, from the icon column at 0 to attributes at 8. The Friend
    ''' ones can also be read by other types in the same assembly, so renumbering affects them too.
    ''' </summary>
    Private Const ciColIcon As Integer = 0
    Friend Const ciColPath As Integer = 1
    Friend Const ciColName As Integer = 2
    Private Const ciColMD5 As Integer = 3
    Private Const ciColSize As Integer = 4
    Private Const ciColCreated As Integer = 5
    Private Const ciColMod As Integer = 6
    Private Const ciColAccessed As Integer = 7
    Friend Const ciColAttribs As Integer = 8

    ''' <summary>
    ''' Image file names for the grid icons, split by monitored file, monitored folder and manually
    ''' added file.
    ''' </summary>
    Friend Const csIcon_MonitoredFile As String = "MonitoredFile.png"
    Friend Const csIcon_MonitoredDir As String = "fav-folders.png"
    Friend Const csIcon_File As String = "ManualFile.png"
    Private Const csIconSpacePad As String = "    "        'pad the filename text so that it can accomodate the icon

    ''' <summary>
    ''' Display texts for a file's access state.
    ''' </summary>
    Private Const csFileIsReadOnly As String = "Read only"
    Private Const csFileIsReadWrite As String = "Read/Write"
    Private Const csFileIsOffline As String = "Offline"

    ''' <summary>
    ''' Created by its field initializer, which VB runs before the constructor body, so it already
    ''' exists when InitializeComponent runs.
    ''' </summary>
    Private WithEvents oFSW As New clsFileSystemWatch   'the file system watcher component

    ''' <summary>
    ''' One last-file name and one timer value for each watcher event kind (add, change, rename,
    ''' delete), so the value kept for one kind never overwrites another; they start empty and zero.
    ''' </summary>
    Private msFSW_Add_LastFile As String = ""
    Private mfFSW_Add_LastTimer As Double = 0
    Private msFSW_Change_LastFile As String = ""
    Private mfFSW_Change_LastTimer As Double = 0
    Private msFSW_Rename_LastFile As String = ""
    Private mfFSW_Rename_LastTimer As Double = 0
    Private msFSW_Delete_LastFile As String = ""
    Private mfFSW_Delete_LastTimer As Double = 0

    ''' <summary>
    ''' Shared busy and cancel flags, all cleared at start.
    ''' </summary>
    Private mbFunctionInProg As Boolean = False
    Private mbCancelOperation As Boolean = False
    Private mbRecalcInProg As Boolean = False
    Private mbFSWChangeInProg As Boolean = False         'Used to stop the changed event from firing multiple times on same file

    ''' <summary>
    ''' Starts True so that code run during Form Load can tell the form is still starting up.
    ''' </summary>
    Private mbProgInitializing As Boolean = True        'used during Form Load
    ''' <summary>
    ''' Has no initializer, so it is Nothing until first assigned.
    ''' </summary>
    Private msLogFolderOnFocus As String

    ''' <summary>
    ''' Empty at construction; its entries are of type FloatFiles.
    ''' </summary>
    Private mlistFloatFiles As New List(Of FloatFiles)     'used for the recently modified floating /hold files into the top row
    Private mbFileFloatProcessing As Boolean = False

    ''' <summary>
    ''' InitializeComponent has to run first, because tstxtLogPath is Nothing until it is created
    ''' and its TextBox cannot be reached before then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The log folder box takes its clicks from the text box it hosts, which raises them under
        ' Mono as well; Mono's ToolStripTextBox does not pass them on.
        AddHandler tstxtLogPath.TextBox.Click, AddressOf tstxtLogPath_Click
        AddHandler tstxtLogPath.TextBox.DoubleClick, AddressOf tstxtLogPath_DoubleClick
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from finalization and managed objects must not
        ' be touched. The container may also be Nothing if the designer never created one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path so that the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
