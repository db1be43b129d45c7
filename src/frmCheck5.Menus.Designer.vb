Partial Class frmCheck5
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileList_Recalculate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileList_SelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileList_SelectNone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileList_Remove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileListRtClick_CopyChecksum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileListRtClick_CopyLineToClip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileListRtClick_Recalculate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRtClick_CopyLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRtClick_CopyMD5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFolderMon_RemoveFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileListRtClick_AddFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileListRtClick_AddFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip_FolderGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuFolderMonRtClick_Add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFolderMonRtClick_Remove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_PostLoad As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFolderMon_SelectFileFromFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFolderMonRtClick_SelectFilesFromFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileListRtClick_FileNameMaint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFolderMon_OpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFolderMonRtClick_OpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileList_OpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileListRtClick_OpenFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileList_FileNameMaint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileList_ChangeCreated As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileList_ChangeAccessed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileList_ChangeModified As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileListRtClick_ChangeCreated As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileListRtClick_ChangeAccessed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileListRtClick_ChangeModified As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileList_CopyCreatedToMod As System.Windows.Forms.ToolStripMenuItem
End Class
