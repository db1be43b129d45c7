Partial Public Class frmCheck5
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheck5))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.SS_Operation = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SS_CancelOperation = New System.Windows.Forms.ToolStripSplitButton()
        Me.ProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.SS_Spring = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SS_Grid = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SS_Version = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_QuickFileNames = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_QuickAttribs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_QuickSum = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_Export = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFolderMon_Remove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFolderMon_AddToMonitor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFolderMon_RemoveFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFolderMon_SelectFileFromFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFolderMon_OpenFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileList_AddFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileList_AddFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileList_FileNameMaint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileList_FileAttribMaint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileList_ChangeCreated = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileList_ChangeAccessed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileList_ChangeModified = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileList_CopyCreatedToMod = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileList_CopyModToCreated = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileList_CopyLineData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileList_CopyChecksum = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileList_Recalculate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileList_SelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileList_SelectNone = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileList_Remove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileList_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileList_OpenFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMoveLastModFileToTopOfListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EventLoggingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogging_DisplayLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogging_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLogging_ConfigureEventLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogging = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogging_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLogEvent_Created = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogEvent_Changed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogEvent_Renamed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogEvent_Deleted = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstxtLogPath = New System.Windows.Forms.ToolStripTextBox()
        Me.mnuLogging_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLogging_OpenLogFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogging_OpenLogFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_Website = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_CheckForUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_ReleaseNotes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.lv5 = New System.Windows.Forms.ListView()
        Me.col_Icon = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col_FilePath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col_FileName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col_MD5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col_Size = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col_Created = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col_LastMod = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col_Accessed = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col_Attribs = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip_FileGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuFileListRtClick_AddFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileListRtClick_AddFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileListRtClick_FileNameMaint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileListRtClick_FileAttribMaint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileListRtClick_ChangeCreated = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileListRtClick_ChangeAccessed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileListRtClick_ChangeModified = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileListRtClick_CopyCreatedToMod = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileListRtClick_CopyModToCreated = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileListRtClick_CopyChecksum = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileListRtClick_CopyLineToClip = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileListRtClick_Recalculate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileListRtClick_SelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileListRtClick_SelectNone = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileListRtClick_RemoveLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileListRtClick_OpenFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.gbMonitor = New System.Windows.Forms.GroupBox()
        Me.lvMonitor = New System.Windows.Forms.ListView()
        Me.ContextMenuStrip_FolderGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuFolderMonRtClick_Add = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFolderMonRtClick_Remove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFolderMonRtClick_SelectFilesFromFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFolderMonRtClick_OpenFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbList = New System.Windows.Forms.GroupBox()
        Me.mnuRtClick_CopyLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRtClick_CopyMD5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer_PostLoad = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer_FileFloat = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.ContextMenuStrip_FileGrid.SuspendLayout()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        Me.gbMonitor.SuspendLayout()
        Me.ContextMenuStrip_FolderGrid.SuspendLayout()
        Me.gbList.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SS_Operation, Me.SS_CancelOperation, Me.ProgressBar, Me.SS_Spring, Me.SS_Grid, Me.SS_Version})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 452)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip.Size = New System.Drawing.Size(1043, 22)
        Me.StatusStrip.TabIndex = 0
        '
        'SS_Operation
        '
        Me.SS_Operation.AutoSize = False
        Me.SS_Operation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SS_Operation.Margin = New System.Windows.Forms.Padding(5, 3, 30, 2)
        Me.SS_Operation.Name = "SS_Operation"
        Me.SS_Operation.Size = New System.Drawing.Size(150, 17)
        Me.SS_Operation.Text = "SS_Operation"
        Me.SS_Operation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SS_CancelOperation
        '
        Me.SS_CancelOperation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SS_CancelOperation.DropDownButtonWidth = 0
        Me.SS_CancelOperation.Image = CType(resources.GetObject("SS_CancelOperation.Image"), System.Drawing.Image)
        Me.SS_CancelOperation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SS_CancelOperation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SS_CancelOperation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SS_CancelOperation.Name = "SS_CancelOperation"
        Me.SS_CancelOperation.Size = New System.Drawing.Size(21, 20)
        Me.SS_CancelOperation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SS_CancelOperation.ToolTipText = "Cancel the current operation"
        Me.SS_CancelOperation.Visible = False
        '
        'ProgressBar
        '
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(200, 16)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.Visible = False
        '
        'SS_Spring
        '
        Me.SS_Spring.AutoSize = False
        Me.SS_Spring.Name = "SS_Spring"
        Me.SS_Spring.Size = New System.Drawing.Size(747, 17)
        Me.SS_Spring.Spring = True
        Me.SS_Spring.Text = "-"
        '
        'SS_Grid
        '
        Me.SS_Grid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SS_Grid.Margin = New System.Windows.Forms.Padding(0, 3, 50, 2)
        Me.SS_Grid.Name = "SS_Grid"
        Me.SS_Grid.Size = New System.Drawing.Size(46, 17)
        Me.SS_Grid.Text = "SS_Grid"
        Me.SS_Grid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SS_Version
        '
        Me.SS_Version.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SS_Version.Name = "SS_Version"
        Me.SS_Version.Size = New System.Drawing.Size(63, 15)
        Me.SS_Version.Text = "SS_Version"
        Me.SS_Version.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.mnuFolderMon_Remove, Me.FileListToolStripMenuItem, Me.EventLoggingToolStripMenuItem, Me.mnuHelp})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1043, 24)
        Me.MenuStrip.TabIndex = 1
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_QuickFileNames, Me.mnuFile_QuickAttribs, Me.mnuFile_QuickSum, Me.ToolStripMenuItem7, Me.mnuFile_Export, Me.ToolStripMenuItem5, Me.mnuFile_Exit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'mnuFile_QuickFileNames
        '
        Me.mnuFile_QuickFileNames.Image = CType(resources.GetObject("mnuFile_QuickFileNames.Image"), System.Drawing.Image)
        Me.mnuFile_QuickFileNames.Name = "mnuFile_QuickFileNames"
        Me.mnuFile_QuickFileNames.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuFile_QuickFileNames.Size = New System.Drawing.Size(328, 22)
        Me.mnuFile_QuickFileNames.Text = "Quick file name maintenance..."
        Me.mnuFile_QuickFileNames.ToolTipText = "Alter a group of file names quickly without adding them to the file list grid"
        '
        'mnuFile_QuickAttribs
        '
        Me.mnuFile_QuickAttribs.Image = CType(resources.GetObject("mnuFile_QuickAttribs.Image"), System.Drawing.Image)
        Me.mnuFile_QuickAttribs.Name = "mnuFile_QuickAttribs"
        Me.mnuFile_QuickAttribs.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuFile_QuickAttribs.Size = New System.Drawing.Size(328, 22)
        Me.mnuFile_QuickAttribs.Text = "Quick file attribute maintenance..."
        Me.mnuFile_QuickAttribs.ToolTipText = "Alter a group of file attributes quickly without adding them to the file list gri" &
    "d"
        '
        'mnuFile_QuickSum
        '
        Me.mnuFile_QuickSum.Image = CType(resources.GetObject("mnuFile_QuickSum.Image"), System.Drawing.Image)
        Me.mnuFile_QuickSum.Name = "mnuFile_QuickSum"
        Me.mnuFile_QuickSum.ShortcutKeys = CType((((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuFile_QuickSum.Size = New System.Drawing.Size(328, 22)
        Me.mnuFile_QuickSum.Text = "Quick file checksum..."
        Me.mnuFile_QuickSum.ToolTipText = "Browse for an individual file to view information for - this file will not be ad" &
    "ded to the grid"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(325, 6)
        '
        'mnuFile_Export
        '
        Me.mnuFile_Export.Image = CType(resources.GetObject("mnuFile_Export.Image"), System.Drawing.Image)
        Me.mnuFile_Export.Name = "mnuFile_Export"
        Me.mnuFile_Export.Size = New System.Drawing.Size(328, 22)
        Me.mnuFile_Export.Text = "Export grid to text file"
        Me.mnuFile_Export.ToolTipText = "Create a copy of the file list grid's contents in a text file"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(325, 6)
        '
        'mnuFile_Exit
        '
        Me.mnuFile_Exit.Image = CType(resources.GetObject("mnuFile_Exit.Image"), System.Drawing.Image)
        Me.mnuFile_Exit.Name = "mnuFile_Exit"
        Me.mnuFile_Exit.Size = New System.Drawing.Size(328, 22)
        Me.mnuFile_Exit.Text = "&Exit Check5"
        Me.mnuFile_Exit.ToolTipText = "Close the application - the folder monitor list will be stored and recalled the " &
    "next time you open Check5"
        '
        'mnuFolderMon_Remove
        '
        Me.mnuFolderMon_Remove.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFolderMon_AddToMonitor, Me.mnuFolderMon_RemoveFolder, Me.ToolStripMenuItem9, Me.mnuFolderMon_SelectFileFromFolder, Me.ToolStripMenuItem13, Me.mnuFolderMon_OpenFolder})
        Me.mnuFolderMon_Remove.Name = "mnuFolderMon_Remove"
        Me.mnuFolderMon_Remove.Size = New System.Drawing.Size(98, 20)
        Me.mnuFolderMon_Remove.Text = "Folder monitor"
        '
        'mnuFolderMon_AddToMonitor
        '
        Me.mnuFolderMon_AddToMonitor.Image = CType(resources.GetObject("mnuFolderMon_AddToMonitor.Image"), System.Drawing.Image)
        Me.mnuFolderMon_AddToMonitor.Name = "mnuFolderMon_AddToMonitor"
        Me.mnuFolderMon_AddToMonitor.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Insert), System.Windows.Forms.Keys)
        Me.mnuFolderMon_AddToMonitor.Size = New System.Drawing.Size(295, 22)
        Me.mnuFolderMon_AddToMonitor.Text = "Add folder to &monitor..."
        Me.mnuFolderMon_AddToMonitor.ToolTipText = "Add a folder to the monitor list - all files will automatically be added to the f" &
    "ile list grid"
        '
        'mnuFolderMon_RemoveFolder
        '
        Me.mnuFolderMon_RemoveFolder.Image = CType(resources.GetObject("mnuFolderMon_RemoveFolder.Image"), System.Drawing.Image)
        Me.mnuFolderMon_RemoveFolder.Name = "mnuFolderMon_RemoveFolder"
        Me.mnuFolderMon_RemoveFolder.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.mnuFolderMon_RemoveFolder.Size = New System.Drawing.Size(295, 22)
        Me.mnuFolderMon_RemoveFolder.Text = "Remove folder from monitor"
        Me.mnuFolderMon_RemoveFolder.ToolTipText = "Remove a folder from the monitor list - all individual files will also be remove" &
    "d from the files list grid"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(292, 6)
        '
        'mnuFolderMon_SelectFileFromFolder
        '
        Me.mnuFolderMon_SelectFileFromFolder.Image = CType(resources.GetObject("mnuFolderMon_SelectFileFromFolder.Image"), System.Drawing.Image)
        Me.mnuFolderMon_SelectFileFromFolder.Name = "mnuFolderMon_SelectFileFromFolder"
        Me.mnuFolderMon_SelectFileFromFolder.Size = New System.Drawing.Size(295, 22)
        Me.mnuFolderMon_SelectFileFromFolder.Text = "Select all files in grid from selected folders"
        Me.mnuFolderMon_SelectFileFromFolder.ToolTipText = "Select all items from the file list grid that were added through the selected fol" &
    "ders to monitor"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(292, 6)
        '
        'mnuFolderMon_OpenFolder
        '
        Me.mnuFolderMon_OpenFolder.Image = CType(resources.GetObject("mnuFolderMon_OpenFolder.Image"), System.Drawing.Image)
        Me.mnuFolderMon_OpenFolder.Name = "mnuFolderMon_OpenFolder"
        Me.mnuFolderMon_OpenFolder.Size = New System.Drawing.Size(295, 22)
        Me.mnuFolderMon_OpenFolder.Text = "Open selected folders"
        Me.mnuFolderMon_OpenFolder.ToolTipText = "Open folder to view file contents"
        '
        'FileListToolStripMenuItem
        '
        Me.FileListToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileList_AddFiles, Me.mnuFileList_AddFolder, Me.ToolStripMenuItem1, Me.mnuFileList_FileNameMaint, Me.mnuFileList_FileAttribMaint, Me.ToolStripMenuItem20, Me.mnuFileList_ChangeCreated, Me.mnuFileList_ChangeAccessed, Me.mnuFileList_ChangeModified, Me.mnuFileList_CopyCreatedToMod, Me.mnuFileList_CopyModToCreated, Me.ToolStripMenuItem11, Me.mnuFileList_CopyLineData, Me.mnuFileList_CopyChecksum, Me.ToolStripMenuItem14, Me.mnuFileList_Recalculate, Me.ToolStripMenuItem15, Me.mnuFileList_SelectAll, Me.mnuFileList_SelectNone, Me.ToolStripMenuItem16, Me.mnuFileList_Remove, Me.mnuFileList_Delete, Me.ToolStripMenuItem18, Me.mnuFileList_OpenFolder, Me.ToolStripMenuItem21, Me.OptionsToolStripMenuItem})
        Me.FileListToolStripMenuItem.Name = "FileListToolStripMenuItem"
        Me.FileListToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.FileListToolStripMenuItem.Text = "File list"
        '
        'mnuFileList_AddFiles
        '
        Me.mnuFileList_AddFiles.Image = CType(resources.GetObject("mnuFileList_AddFiles.Image"), System.Drawing.Image)
        Me.mnuFileList_AddFiles.Name = "mnuFileList_AddFiles"
        Me.mnuFileList_AddFiles.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileList_AddFiles.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_AddFiles.Text = "Add f&iles to grid..."
        Me.mnuFileList_AddFiles.ToolTipText = "Add one or more individual files to the file list grid"
        '
        'mnuFileList_AddFolder
        '
        Me.mnuFileList_AddFolder.Image = CType(resources.GetObject("mnuFileList_AddFolder.Image"), System.Drawing.Image)
        Me.mnuFileList_AddFolder.Name = "mnuFileList_AddFolder"
        Me.mnuFileList_AddFolder.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileList_AddFolder.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_AddFolder.Text = "Add f&older to grid..."
        Me.mnuFileList_AddFolder.ToolTipText = "Add the entire file contents of a folder to the file list grid"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(297, 6)
        '
        'mnuFileList_FileNameMaint
        '
        Me.mnuFileList_FileNameMaint.Image = CType(resources.GetObject("mnuFileList_FileNameMaint.Image"), System.Drawing.Image)
        Me.mnuFileList_FileNameMaint.Name = "mnuFileList_FileNameMaint"
        Me.mnuFileList_FileNameMaint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mnuFileList_FileNameMaint.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_FileNameMaint.Text = "File name maintenance..."
        Me.mnuFileList_FileNameMaint.ToolTipText = "This utility helps you batch alter the selected items filenames"
        '
        'mnuFileList_FileAttribMaint
        '
        Me.mnuFileList_FileAttribMaint.Image = CType(resources.GetObject("mnuFileList_FileAttribMaint.Image"), System.Drawing.Image)
        Me.mnuFileList_FileAttribMaint.Name = "mnuFileList_FileAttribMaint"
        Me.mnuFileList_FileAttribMaint.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mnuFileList_FileAttribMaint.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_FileAttribMaint.Text = "File attribute maintenance..."
        Me.mnuFileList_FileAttribMaint.ToolTipText = "Batch edit attributes for all selected files"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(297, 6)
        '
        'mnuFileList_ChangeCreated
        '
        Me.mnuFileList_ChangeCreated.Image = CType(resources.GetObject("mnuFileList_ChangeCreated.Image"), System.Drawing.Image)
        Me.mnuFileList_ChangeCreated.Name = "mnuFileList_ChangeCreated"
        Me.mnuFileList_ChangeCreated.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_ChangeCreated.Text = "Change date created..."
        '
        'mnuFileList_ChangeAccessed
        '
        Me.mnuFileList_ChangeAccessed.Image = CType(resources.GetObject("mnuFileList_ChangeAccessed.Image"), System.Drawing.Image)
        Me.mnuFileList_ChangeAccessed.Name = "mnuFileList_ChangeAccessed"
        Me.mnuFileList_ChangeAccessed.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_ChangeAccessed.Text = "Change date last accessed..."
        Me.mnuFileList_ChangeAccessed.Visible = False
        '
        'mnuFileList_ChangeModified
        '
        Me.mnuFileList_ChangeModified.Image = CType(resources.GetObject("mnuFileList_ChangeModified.Image"), System.Drawing.Image)
        Me.mnuFileList_ChangeModified.Name = "mnuFileList_ChangeModified"
        Me.mnuFileList_ChangeModified.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_ChangeModified.Text = "Change date last modified..."
        '
        'mnuFileList_CopyCreatedToMod
        '
        Me.mnuFileList_CopyCreatedToMod.Image = CType(resources.GetObject("mnuFileList_CopyCreatedToMod.Image"), System.Drawing.Image)
        Me.mnuFileList_CopyCreatedToMod.Name = "mnuFileList_CopyCreatedToMod"
        Me.mnuFileList_CopyCreatedToMod.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_CopyCreatedToMod.Text = "Copy date created to date modified"
        Me.mnuFileList_CopyCreatedToMod.ToolTipText = "Copy the file's creation date to the file's modification date"
        '
        'mnuFileList_CopyModToCreated
        '
        Me.mnuFileList_CopyModToCreated.Image = CType(resources.GetObject("mnuFileList_CopyModToCreated.Image"), System.Drawing.Image)
        Me.mnuFileList_CopyModToCreated.Name = "mnuFileList_CopyModToCreated"
        Me.mnuFileList_CopyModToCreated.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_CopyModToCreated.Text = "Copy date modifed to date created"
        Me.mnuFileList_CopyModToCreated.ToolTipText = "Copy the file's modification date to the file's creation date"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(297, 6)
        '
        'mnuFileList_CopyLineData
        '
        Me.mnuFileList_CopyLineData.Image = CType(resources.GetObject("mnuFileList_CopyLineData.Image"), System.Drawing.Image)
        Me.mnuFileList_CopyLineData.Name = "mnuFileList_CopyLineData"
        Me.mnuFileList_CopyLineData.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuFileList_CopyLineData.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_CopyLineData.Text = "Copy line text to clipboard"
        Me.mnuFileList_CopyLineData.ToolTipText = "Copy all inforamtion for one or more selected grid lines to the clipboard"
        '
        'mnuFileList_CopyChecksum
        '
        Me.mnuFileList_CopyChecksum.Image = CType(resources.GetObject("mnuFileList_CopyChecksum.Image"), System.Drawing.Image)
        Me.mnuFileList_CopyChecksum.Name = "mnuFileList_CopyChecksum"
        Me.mnuFileList_CopyChecksum.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuFileList_CopyChecksum.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_CopyChecksum.Text = "Copy checksum to clipboard"
        Me.mnuFileList_CopyChecksum.ToolTipText = "Copy one or more selected files checksums to the clipboard"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(297, 6)
        '
        'mnuFileList_Recalculate
        '
        Me.mnuFileList_Recalculate.Image = CType(resources.GetObject("mnuFileList_Recalculate.Image"), System.Drawing.Image)
        Me.mnuFileList_Recalculate.Name = "mnuFileList_Recalculate"
        Me.mnuFileList_Recalculate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuFileList_Recalculate.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_Recalculate.Text = "Recalculate line data"
        Me.mnuFileList_Recalculate.ToolTipText = "Force file inforamtion to be recalculated for all selected grid items"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(297, 6)
        '
        'mnuFileList_SelectAll
        '
        Me.mnuFileList_SelectAll.Image = CType(resources.GetObject("mnuFileList_SelectAll.Image"), System.Drawing.Image)
        Me.mnuFileList_SelectAll.Name = "mnuFileList_SelectAll"
        Me.mnuFileList_SelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuFileList_SelectAll.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_SelectAll.Text = "Select all"
        Me.mnuFileList_SelectAll.ToolTipText = "Select all files in the grid"
        '
        'mnuFileList_SelectNone
        '
        Me.mnuFileList_SelectNone.Image = CType(resources.GetObject("mnuFileList_SelectNone.Image"), System.Drawing.Image)
        Me.mnuFileList_SelectNone.Name = "mnuFileList_SelectNone"
        Me.mnuFileList_SelectNone.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuFileList_SelectNone.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_SelectNone.Text = "Select none"
        Me.mnuFileList_SelectNone.ToolTipText = "Unsselect all files in the grid"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(297, 6)
        '
        'mnuFileList_Remove
        '
        Me.mnuFileList_Remove.Image = CType(resources.GetObject("mnuFileList_Remove.Image"), System.Drawing.Image)
        Me.mnuFileList_Remove.Name = "mnuFileList_Remove"
        Me.mnuFileList_Remove.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.mnuFileList_Remove.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_Remove.Text = "Remove line from grid"
        Me.mnuFileList_Remove.ToolTipText = "Remove all selected files from the grid"
        '
        'mnuFileList_Delete
        '
        Me.mnuFileList_Delete.Image = CType(resources.GetObject("mnuFileList_Delete.Image"), System.Drawing.Image)
        Me.mnuFileList_Delete.Name = "mnuFileList_Delete"
        Me.mnuFileList_Delete.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.mnuFileList_Delete.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_Delete.Text = "Delete file from folder"
        Me.mnuFileList_Delete.ToolTipText = "Permanently delete the selected files"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(297, 6)
        '
        'mnuFileList_OpenFolder
        '
        Me.mnuFileList_OpenFolder.Image = CType(resources.GetObject("mnuFileList_OpenFolder.Image"), System.Drawing.Image)
        Me.mnuFileList_OpenFolder.Name = "mnuFileList_OpenFolder"
        Me.mnuFileList_OpenFolder.Size = New System.Drawing.Size(300, 22)
        Me.mnuFileList_OpenFolder.Text = "Open selected containing folders"
        Me.mnuFileList_OpenFolder.ToolTipText = "Open this file's containing folder"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(297, 6)
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Checked = True
        Me.OptionsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiMoveLastModFileToTopOfListToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'tsmiMoveLastModFileToTopOfListToolStripMenuItem
        '
        Me.tsmiMoveLastModFileToTopOfListToolStripMenuItem.CheckOnClick = True
        Me.tsmiMoveLastModFileToTopOfListToolStripMenuItem.Name = "tsmiMoveLastModFileToTopOfListToolStripMenuItem"
        Me.tsmiMoveLastModFileToTopOfListToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.tsmiMoveLastModFileToTopOfListToolStripMenuItem.Text = "Move last file accessed to top of list"
        Me.tsmiMoveLastModFileToTopOfListToolStripMenuItem.ToolTipText = "Check this option so that all files added, changed, renamed and deleted are displ" &
    "ayed at the top of the list"
        '
        'EventLoggingToolStripMenuItem
        '
        Me.EventLoggingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLogging_DisplayLog, Me.mnuLogging_Sep1, Me.mnuLogging_ConfigureEventLog, Me.tstxtLogPath, Me.mnuLogging_Sep2, Me.mnuLogging_OpenLogFolder, Me.mnuLogging_OpenLogFile})
        Me.EventLoggingToolStripMenuItem.Name = "EventLoggingToolStripMenuItem"
        Me.EventLoggingToolStripMenuItem.Size = New System.Drawing.Size(92, 20)
        Me.EventLoggingToolStripMenuItem.Text = "Event logging"
        '
        'mnuLogging_DisplayLog
        '
        Me.mnuLogging_DisplayLog.Image = CType(resources.GetObject("mnuLogging_DisplayLog.Image"), System.Drawing.Image)
        Me.mnuLogging_DisplayLog.Name = "mnuLogging_DisplayLog"
        Me.mnuLogging_DisplayLog.Size = New System.Drawing.Size(335, 22)
        Me.mnuLogging_DisplayLog.Text = "Display file event log window"
        Me.mnuLogging_DisplayLog.ToolTipText = "Display file events that have been logged"
        '
        'mnuLogging_Sep1
        '
        Me.mnuLogging_Sep1.Name = "mnuLogging_Sep1"
        Me.mnuLogging_Sep1.Size = New System.Drawing.Size(332, 6)
        '
        'mnuLogging_ConfigureEventLog
        '
        Me.mnuLogging_ConfigureEventLog.Checked = True
        Me.mnuLogging_ConfigureEventLog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuLogging_ConfigureEventLog.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLogging, Me.mnuLogging_Sep3, Me.mnuLogEvent_Created, Me.mnuLogEvent_Changed, Me.mnuLogEvent_Renamed, Me.mnuLogEvent_Deleted})
        Me.mnuLogging_ConfigureEventLog.Name = "mnuLogging_ConfigureEventLog"
        Me.mnuLogging_ConfigureEventLog.Size = New System.Drawing.Size(335, 22)
        Me.mnuLogging_ConfigureEventLog.Text = "Event log options..."
        '
        'mnuLogging
        '
        Me.mnuLogging.Checked = True
        Me.mnuLogging.CheckOnClick = True
        Me.mnuLogging.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuLogging.Name = "mnuLogging"
        Me.mnuLogging.Size = New System.Drawing.Size(320, 22)
        Me.mnuLogging.Text = "Enable file event logging for monitored folders"
        Me.mnuLogging.ToolTipText = "Enable file event logging (requires a valid log file path)"
        '
        'mnuLogging_Sep3
        '
        Me.mnuLogging_Sep3.Name = "mnuLogging_Sep3"
        Me.mnuLogging_Sep3.Size = New System.Drawing.Size(317, 6)
        '
        'mnuLogEvent_Created
        '
        Me.mnuLogEvent_Created.Checked = True
        Me.mnuLogEvent_Created.CheckOnClick = True
        Me.mnuLogEvent_Created.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuLogEvent_Created.Name = "mnuLogEvent_Created"
        Me.mnuLogEvent_Created.Size = New System.Drawing.Size(320, 22)
        Me.mnuLogEvent_Created.Text = "Log files created"
        Me.mnuLogEvent_Created.ToolTipText = "Enable file creation events to be logged"
        '
        'mnuLogEvent_Changed
        '
        Me.mnuLogEvent_Changed.Checked = True
        Me.mnuLogEvent_Changed.CheckOnClick = True
        Me.mnuLogEvent_Changed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuLogEvent_Changed.Name = "mnuLogEvent_Changed"
        Me.mnuLogEvent_Changed.Size = New System.Drawing.Size(320, 22)
        Me.mnuLogEvent_Changed.Text = "Log files changed"
        Me.mnuLogEvent_Changed.ToolTipText = "Enable file change events to be logged"
        '
        'mnuLogEvent_Renamed
        '
        Me.mnuLogEvent_Renamed.Checked = True
        Me.mnuLogEvent_Renamed.CheckOnClick = True
        Me.mnuLogEvent_Renamed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuLogEvent_Renamed.Name = "mnuLogEvent_Renamed"
        Me.mnuLogEvent_Renamed.Size = New System.Drawing.Size(320, 22)
        Me.mnuLogEvent_Renamed.Text = "Log files renamed"
        Me.mnuLogEvent_Renamed.ToolTipText = "Enable file rename events to be logged"
        '
        'mnuLogEvent_Deleted
        '
        Me.mnuLogEvent_Deleted.Checked = True
        Me.mnuLogEvent_Deleted.CheckOnClick = True
        Me.mnuLogEvent_Deleted.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuLogEvent_Deleted.Name = "mnuLogEvent_Deleted"
        Me.mnuLogEvent_Deleted.Size = New System.Drawing.Size(320, 22)
        Me.mnuLogEvent_Deleted.Text = "Log files deleted"
        Me.mnuLogEvent_Deleted.ToolTipText = "Enable file and folder deletion events to be logged"
        '
        'tstxtLogPath
        '
        Me.tstxtLogPath.BackColor = System.Drawing.Color.Wheat
        Me.tstxtLogPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstxtLogPath.Name = "tstxtLogPath"
        Me.tstxtLogPath.Size = New System.Drawing.Size(275, 23)
        Me.tstxtLogPath.Text = "<path to log file>"
        Me.tstxtLogPath.ToolTipText = "Enter the path where you want the log file saved - double click to browse"
        '
        'mnuLogging_Sep2
        '
        Me.mnuLogging_Sep2.Name = "mnuLogging_Sep2"
        Me.mnuLogging_Sep2.Size = New System.Drawing.Size(332, 6)
        '
        'mnuLogging_OpenLogFolder
        '
        Me.mnuLogging_OpenLogFolder.Image = CType(resources.GetObject("mnuLogging_OpenLogFolder.Image"), System.Drawing.Image)
        Me.mnuLogging_OpenLogFolder.Name = "mnuLogging_OpenLogFolder"
        Me.mnuLogging_OpenLogFolder.Size = New System.Drawing.Size(335, 22)
        Me.mnuLogging_OpenLogFolder.Text = "Open folder containing log"
        Me.mnuLogging_OpenLogFolder.ToolTipText = "Open the folder that contains the file event log"
        '
        'mnuLogging_OpenLogFile
        '
        Me.mnuLogging_OpenLogFile.Image = CType(resources.GetObject("mnuLogging_OpenLogFile.Image"), System.Drawing.Image)
        Me.mnuLogging_OpenLogFile.Name = "mnuLogging_OpenLogFile"
        Me.mnuLogging_OpenLogFile.Size = New System.Drawing.Size(335, 22)
        Me.mnuLogging_OpenLogFile.Text = "Open log as text file"
        Me.mnuLogging_OpenLogFile.ToolTipText = "Open and edit the file event log"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp_Website, Me.mnuHelp_CheckForUpdates, Me.mnuHelp_ReleaseNotes, Me.ToolStripMenuItem6, Me.mnuHelp_About})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelp_Website
        '
        Me.mnuHelp_Website.Image = CType(resources.GetObject("mnuHelp_Website.Image"), System.Drawing.Image)
        Me.mnuHelp_Website.Name = "mnuHelp_Website"
        Me.mnuHelp_Website.Size = New System.Drawing.Size(219, 22)
        Me.mnuHelp_Website.Text = "&Visit Lorsaren.net"
        Me.mnuHelp_Website.ToolTipText = "Go to Lorsaren.net's website"
        '
        'mnuHelp_CheckForUpdates
        '
        Me.mnuHelp_CheckForUpdates.Image = CType(resources.GetObject("mnuHelp_CheckForUpdates.Image"), System.Drawing.Image)
        Me.mnuHelp_CheckForUpdates.Name = "mnuHelp_CheckForUpdates"
        Me.mnuHelp_CheckForUpdates.Size = New System.Drawing.Size(219, 22)
        Me.mnuHelp_CheckForUpdates.Text = "&Check for program updates"
        Me.mnuHelp_CheckForUpdates.ToolTipText = "Check Lorsaren's website to see if an update for Check5 is available"
        '
        'mnuHelp_ReleaseNotes
        '
        Me.mnuHelp_ReleaseNotes.Image = CType(resources.GetObject("mnuHelp_ReleaseNotes.Image"), System.Drawing.Image)
        Me.mnuHelp_ReleaseNotes.Name = "mnuHelp_ReleaseNotes"
        Me.mnuHelp_ReleaseNotes.Size = New System.Drawing.Size(219, 22)
        Me.mnuHelp_ReleaseNotes.Text = "Application release notes"
        Me.mnuHelp_ReleaseNotes.ToolTipText = "View release notes for all versions of this application."
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(216, 6)
        '
        'mnuHelp_About
        '
        Me.mnuHelp_About.Image = CType(resources.GetObject("mnuHelp_About.Image"), System.Drawing.Image)
        Me.mnuHelp_About.Name = "mnuHelp_About"
        Me.mnuHelp_About.Size = New System.Drawing.Size(219, 22)
        Me.mnuHelp_About.Text = "&About Check5"
        Me.mnuHelp_About.ToolTipText = "Display information about the Check5 application"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Multiselect = True
        Me.OpenFileDialog.Title = "Check5 - Add file"
        '
        'lv5
        '
        Me.lv5.AllowColumnReorder = True
        Me.lv5.AllowDrop = True
        Me.lv5.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lv5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_Icon, Me.col_FilePath, Me.col_FileName, Me.col_MD5, Me.col_Size, Me.col_Created, Me.col_LastMod, Me.col_Accessed, Me.col_Attribs})
        Me.lv5.ContextMenuStrip = Me.ContextMenuStrip_FileGrid
        Me.lv5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv5.FullRowSelect = True
        Me.lv5.GridLines = True
        Me.lv5.HideSelection = False
        Me.lv5.LargeImageList = Me.ImageList
        Me.lv5.Location = New System.Drawing.Point(10, 18)
        Me.lv5.Name = "lv5"
        Me.lv5.Size = New System.Drawing.Size(769, 394)
        Me.lv5.SmallImageList = Me.ImageList
        Me.lv5.TabIndex = 1
        Me.lv5.UseCompatibleStateImageBehavior = False
        Me.lv5.View = System.Windows.Forms.View.Details
        '
        'col_Icon
        '
        Me.col_Icon.Text = ""
        Me.col_Icon.Width = 25
        '
        'col_FilePath
        '
        Me.col_FilePath.Text = "File Path"
        '
        'col_FileName
        '
        Me.col_FileName.Text = "File Name"
        '
        'col_MD5
        '
        Me.col_MD5.Text = "MD5 Checksum"
        '
        'col_Size
        '
        Me.col_Size.Text = "File Size (Bytes)"
        '
        'col_Created
        '
        Me.col_Created.Text = "Date Created"
        Me.col_Created.Width = 116
        '
        'col_LastMod
        '
        Me.col_LastMod.Text = "Date Last Modified"
        Me.col_LastMod.Width = 94
        '
        'col_Accessed
        '
        Me.col_Accessed.Text = "Date Accessed (read only)"
        Me.col_Accessed.Width = 85
        '
        'col_Attribs
        '
        Me.col_Attribs.Text = "Attributes"
        '
        'ContextMenuStrip_FileGrid
        '
        Me.ContextMenuStrip_FileGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileListRtClick_AddFiles, Me.mnuFileListRtClick_AddFolder, Me.ToolStripMenuItem8, Me.mnuFileListRtClick_FileNameMaint, Me.mnuFileListRtClick_FileAttribMaint, Me.mnuFileListRtClick_ChangeCreated, Me.mnuFileListRtClick_ChangeAccessed, Me.mnuFileListRtClick_ChangeModified, Me.mnuFileListRtClick_CopyCreatedToMod, Me.mnuFileListRtClick_CopyModToCreated, Me.ToolStripMenuItem12, Me.mnuFileListRtClick_CopyChecksum, Me.mnuFileListRtClick_CopyLineToClip, Me.ToolStripMenuItem2, Me.mnuFileListRtClick_Recalculate, Me.ToolStripMenuItem3, Me.mnuFileListRtClick_SelectAll, Me.mnuFileListRtClick_SelectNone, Me.ToolStripMenuItem4, Me.mnuFileListRtClick_RemoveLine, Me.ToolStripMenuItem19, Me.mnuFileListRtClick_OpenFolder})
        Me.ContextMenuStrip_FileGrid.Name = "ContextMenuStrip_Grid"
        Me.ContextMenuStrip_FileGrid.Size = New System.Drawing.Size(68, 392)
        '
        'mnuFileListRtClick_AddFiles
        '
        Me.mnuFileListRtClick_AddFiles.Name = "mnuFileListRtClick_AddFiles"
        Me.mnuFileListRtClick_AddFiles.Size = New System.Drawing.Size(67, 22)
        '
        'mnuFileListRtClick_AddFolder
        '
        Me.mnuFileListRtClick_AddFolder.Name = "mnuFileListRtClick_AddFolder"
        Me.mnuFileListRtClick_AddFolder.Size = New System.Drawing.Size(67, 22)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(64, 6)
        '
        'mnuFileListRtClick_FileNameMaint
        '
        Me.mnuFileListRtClick_FileNameMaint.Name = "mnuFileListRtClick_FileNameMaint"
        Me.mnuFileListRtClick_FileNameMaint.Size = New System.Drawing.Size(67, 22)
        '
        'mnuFileListRtClick_FileAttribMaint
        '
        Me.mnuFileListRtClick_FileAttribMaint.Name = "mnuFileListRtClick_FileAttribMaint"
        Me.mnuFileListRtClick_FileAttribMaint.Size = New System.Drawing.Size(67, 22)
        '
        'mnuFileListRtClick_ChangeCreated
        '
        Me.mnuFileListRtClick_ChangeCreated.Name = "mnuFileListRtClick_ChangeCreated"
        Me.mnuFileListRtClick_ChangeCreated.Size = New System.Drawing.Size(67, 22)
        '
        'mnuFileListRtClick_ChangeAccessed
        '
        Me.mnuFileListRtClick_ChangeAccessed.Name = "mnuFileListRtClick_ChangeAccessed"
        Me.mnuFileListRtClick_ChangeAccessed.Size = New System.Drawing.Size(67, 22)
        Me.mnuFileListRtClick_ChangeAccessed.Visible = False
        '
        'mnuFileListRtClick_ChangeModified
        '
        Me.mnuFileListRtClick_ChangeModified.Name = "mnuFileListRtClick_ChangeModified"
        Me.mnuFileListRtClick_ChangeModified.Size = New System.Drawing.Size(67, 22)
        '
        'mnuFileListRtClick_CopyCreatedToMod
        '
        Me.mnuFileListRtClick_CopyCreatedToMod.Name = "mnuFileListRtClick_CopyCreatedToMod"
        Me.mnuFileListRtClick_CopyCreatedToMod.Size = New System.Drawing.Size(67, 22)
        '
        'mnuFileListRtClick_CopyModToCreated
        '
        Me.mnuFileListRtClick_CopyModToCreated.Name = "mnuFileListRtClick_CopyModToCreated"
        Me.mnuFileListRtClick_CopyModToCreated.Size = New System.Drawing.Size(67, 22)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(64, 6)
        '
        'mnuFileListRtClick_CopyChecksum
        '
        Me.mnuFileListRtClick_CopyChecksum.Name = "mnuFileListRtClick_CopyChecksum"
        Me.mnuFileListRtClick_CopyChecksum.Size = New System.Drawing.Size(67, 22)
        '
        'mnuFileListRtClick_CopyLineToClip
        '
        Me.mnuFileListRtClick_CopyLineToClip.Name = "mnuFileListRtClick_CopyLineToClip"
        Me.mnuFileListRtClick_CopyLineToClip.Size = New System.Drawing.Size(67, 22)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(64, 6)
        '
        'mnuFileListRtClick_Recalculate
        '
        Me.mnuFileListRtClick_Recalculate.Name = "mnuFileListRtClick_Recalculate"
        Me.mnuFileListRtClick_Recalculate.Size = New System.Drawing.Size(67, 22)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(64, 6)
        '
        'mnuFileListRtClick_SelectAll
        '
        Me.mnuFileListRtClick_SelectAll.Name = "mnuFileListRtClick_SelectAll"
        Me.mnuFileListRtClick_SelectAll.Size = New System.Drawing.Size(67, 22)
        '
        'mnuFileListRtClick_SelectNone
        '
        Me.mnuFileListRtClick_SelectNone.Name = "mnuFileListRtClick_SelectNone"
        Me.mnuFileListRtClick_SelectNone.Size = New System.Drawing.Size(67, 22)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(64, 6)
        '
        'mnuFileListRtClick_RemoveLine
        '
        Me.mnuFileListRtClick_RemoveLine.Name = "mnuFileListRtClick_RemoveLine"
        Me.mnuFileListRtClick_RemoveLine.Size = New System.Drawing.Size(67, 22)
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(64, 6)
        '
        'mnuFileListRtClick_OpenFolder
        '
        Me.mnuFileListRtClick_OpenFolder.Name = "mnuFileListRtClick_OpenFolder"
        Me.mnuFileListRtClick_OpenFolder.Size = New System.Drawing.Size(67, 22)
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "ExaminingFile.png")
        Me.ImageList.Images.SetKeyName(1, csIcon_MonitoredFile)
        Me.ImageList.Images.SetKeyName(2, csIcon_File)
        Me.ImageList.Images.SetKeyName(3, csIcon_MonitoredDir)
        Me.ImageList.Images.SetKeyName(4, "Event_Delete.png")
        Me.ImageList.Images.SetKeyName(5, "Event_Edit.png")
        Me.ImageList.Images.SetKeyName(6, "Event_New.png")
        Me.ImageList.Images.SetKeyName(7, "Event_Rename.png")
        '
        'FolderBrowserDialog
        '
        Me.FolderBrowserDialog.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.Filter = "Text File|*.txt"
        '
        'SplitContainer
        '
        Me.SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer.Name = "SplitContainer"
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.gbMonitor)
        Me.SplitContainer.Panel1.Padding = New System.Windows.Forms.Padding(3)
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.gbList)
        Me.SplitContainer.Panel2.Padding = New System.Windows.Forms.Padding(3)
        Me.SplitContainer.Size = New System.Drawing.Size(1043, 428)
        Me.SplitContainer.SplitterDistance = 244
        Me.SplitContainer.TabIndex = 2
        '
        'gbMonitor
        '
        Me.gbMonitor.BackColor = System.Drawing.Color.White
        Me.gbMonitor.Controls.Add(Me.lvMonitor)
        Me.gbMonitor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbMonitor.Location = New System.Drawing.Point(3, 3)
        Me.gbMonitor.Name = "gbMonitor"
        Me.gbMonitor.Padding = New System.Windows.Forms.Padding(10, 5, 10, 10)
        Me.gbMonitor.Size = New System.Drawing.Size(238, 422)
        Me.gbMonitor.TabIndex = 0
        Me.gbMonitor.TabStop = False
        Me.gbMonitor.Text = "Folders Being Monitored:"
        '
        'lvMonitor
        '
        Me.lvMonitor.AllowDrop = True
        Me.lvMonitor.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lvMonitor.ContextMenuStrip = Me.ContextMenuStrip_FolderGrid
        Me.lvMonitor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvMonitor.LargeImageList = Me.ImageList
        Me.lvMonitor.Location = New System.Drawing.Point(10, 18)
        Me.lvMonitor.Name = "lvMonitor"
        Me.lvMonitor.Size = New System.Drawing.Size(218, 394)
        Me.lvMonitor.SmallImageList = Me.ImageList
        Me.lvMonitor.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvMonitor.TabIndex = 0
        Me.lvMonitor.UseCompatibleStateImageBehavior = False
        Me.lvMonitor.View = System.Windows.Forms.View.List
        '
        'ContextMenuStrip_FolderGrid
        '
        Me.ContextMenuStrip_FolderGrid.AllowMerge = False
        Me.ContextMenuStrip_FolderGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFolderMonRtClick_Add, Me.mnuFolderMonRtClick_Remove, Me.ToolStripMenuItem10, Me.mnuFolderMonRtClick_SelectFilesFromFolder, Me.ToolStripMenuItem17, Me.mnuFolderMonRtClick_OpenFolder})
        Me.ContextMenuStrip_FolderGrid.Name = "ContextMenuStrip_FolderGrid"
        Me.ContextMenuStrip_FolderGrid.Size = New System.Drawing.Size(68, 104)
        Me.ContextMenuStrip_FolderGrid.Text = "rem"
        '
        'mnuFolderMonRtClick_Add
        '
        Me.mnuFolderMonRtClick_Add.Name = "mnuFolderMonRtClick_Add"
        Me.mnuFolderMonRtClick_Add.Size = New System.Drawing.Size(67, 22)
        '
        'mnuFolderMonRtClick_Remove
        '
        Me.mnuFolderMonRtClick_Remove.Name = "mnuFolderMonRtClick_Remove"
        Me.mnuFolderMonRtClick_Remove.Size = New System.Drawing.Size(67, 22)
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(64, 6)
        '
        'mnuFolderMonRtClick_SelectFilesFromFolder
        '
        Me.mnuFolderMonRtClick_SelectFilesFromFolder.Name = "mnuFolderMonRtClick_SelectFilesFromFolder"
        Me.mnuFolderMonRtClick_SelectFilesFromFolder.Size = New System.Drawing.Size(67, 22)
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(64, 6)
        '
        'mnuFolderMonRtClick_OpenFolder
        '
        Me.mnuFolderMonRtClick_OpenFolder.Name = "mnuFolderMonRtClick_OpenFolder"
        Me.mnuFolderMonRtClick_OpenFolder.Size = New System.Drawing.Size(67, 22)
        '
        'gbList
        '
        Me.gbList.BackColor = System.Drawing.Color.White
        Me.gbList.Controls.Add(Me.lv5)
        Me.gbList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbList.Location = New System.Drawing.Point(3, 3)
        Me.gbList.Name = "gbList"
        Me.gbList.Padding = New System.Windows.Forms.Padding(10, 5, 10, 10)
        Me.gbList.Size = New System.Drawing.Size(789, 422)
        Me.gbList.TabIndex = 2
        Me.gbList.TabStop = False
        Me.gbList.Text = "File List Grid:"
        '
        'mnuRtClick_CopyLine
        '
        Me.mnuRtClick_CopyLine.Image = CType(resources.GetObject("mnuRtClick_CopyLine.Image"), System.Drawing.Image)
        Me.mnuRtClick_CopyLine.Name = "mnuRtClick_CopyLine"
        Me.mnuRtClick_CopyLine.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuRtClick_CopyLine.Size = New System.Drawing.Size(288, 22)
        Me.mnuRtClick_CopyLine.Text = "Copy entire line to clipboard"
        '
        'mnuRtClick_CopyMD5
        '
        Me.mnuRtClick_CopyMD5.Image = CType(resources.GetObject("mnuRtClick_CopyMD5.Image"), System.Drawing.Image)
        Me.mnuRtClick_CopyMD5.Name = "mnuRtClick_CopyMD5"
        Me.mnuRtClick_CopyMD5.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuRtClick_CopyMD5.Size = New System.Drawing.Size(288, 22)
        Me.mnuRtClick_CopyMD5.Text = "Copy MD5 checksum to clipboard"
        '
        'Timer_PostLoad
        '
        Me.Timer_PostLoad.Interval = 2000
        '
        'Timer_FileFloat
        '
        Me.Timer_FileFloat.Interval = 3000
        '
        'frmCheck5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1043, 474)
        Me.Controls.Add(Me.SplitContainer)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmCheck5"
        Me.Text = "Check5 ::: File Management Automation"
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ContextMenuStrip_FileGrid.ResumeLayout(False)
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        Me.SplitContainer.ResumeLayout(False)
        Me.gbMonitor.ResumeLayout(False)
        Me.ContextMenuStrip_FolderGrid.ResumeLayout(False)
        Me.gbList.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub

End Class
