Partial Class frmCheck5
    Inherits System.Windows.Forms.Form

#Region " Component Designer generated code "
Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
Friend WithEvents SS_Operation As System.Windows.Forms.ToolStripStatusLabel
Friend WithEvents SS_Spring As System.Windows.Forms.ToolStripStatusLabel
Friend WithEvents SS_Grid As System.Windows.Forms.ToolStripStatusLabel
Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuFile_QuickSum As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuFile_Exit As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
Friend WithEvents SS_Version As System.Windows.Forms.ToolStripStatusLabel
Friend WithEvents lv5 As System.Windows.Forms.ListView
Friend WithEvents col_FilePath As System.Windows.Forms.ColumnHeader
Friend WithEvents col_FileName As System.Windows.Forms.ColumnHeader
Friend WithEvents col_MD5 As System.Windows.Forms.ColumnHeader
Friend WithEvents col_Size As System.Windows.Forms.ColumnHeader
Friend WithEvents col_LastMod As System.Windows.Forms.ColumnHeader
Friend WithEvents col_Attribs As System.Windows.Forms.ColumnHeader
Friend WithEvents ImageList As System.Windows.Forms.ImageList
Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
Friend WithEvents ContextMenuStrip_FileGrid As System.Windows.Forms.ContextMenuStrip
Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
Friend WithEvents mnuFileListRtClick_RemoveLine As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuHelp_About As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents col_Icon As System.Windows.Forms.ColumnHeader
Friend WithEvents ProgressBar As System.Windows.Forms.ToolStripProgressBar
Friend WithEvents SS_CancelOperation As System.Windows.Forms.ToolStripSplitButton
Friend WithEvents mnuFileListRtClick_SelectAll As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuFileListRtClick_SelectNone As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
Friend WithEvents mnuFile_Export As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
Friend WithEvents mnuHelp_Website As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
Friend WithEvents gbMonitor As System.Windows.Forms.GroupBox
Friend WithEvents lvMonitor As System.Windows.Forms.ListView
Friend WithEvents gbList As System.Windows.Forms.GroupBox
Friend WithEvents col_Created As System.Windows.Forms.ColumnHeader
Friend WithEvents col_Accessed As System.Windows.Forms.ColumnHeader
Friend WithEvents mnuFolderMon_Remove As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuFolderMon_AddToMonitor As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents FileListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuFileList_AddFiles As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuFileList_AddFolder As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
Friend WithEvents mnuFileList_CopyChecksum As System.Windows.Forms.ToolStripMenuItem
Friend WithEvents mnuFileList_CopyLineData As System.Windows.Forms.ToolStripMenuItem

#End Region

End Class
