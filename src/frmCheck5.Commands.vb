Partial Public Class frmCheck5
    Inherits System.Windows.Forms.Form

    Private Sub mnuFile_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_Exit.Click
        ' FormClosing saves the monitored folders, settings and window dimensions.
        Me.Close()
    End Sub

#Region "Grid Rows"

    ''' <summary>
    ''' The VB Timer function (seconds since midnight) that the watcher handlers time their events
    ''' with; the imported System.Windows.Forms.Timer class would hide it otherwise.
    ''' </summary>
    Private ReadOnly Property Timer() As Double
        Get
            Return DateAndTime.Timer
        End Get
    End Property

    ''' <summary>
    ''' Adds one row for the file and fills it. A path that is not a file gives Nothing and adds no
    ''' row. bUpdateGridCount shows the new row count on the status strip.
    ''' </summary>
    Friend Function AddFileToGrid(ByVal sFilePathAndName As String, ByVal bUpdateGridCount As Boolean, ByVal sIconKey As String) As ListViewItem
        Dim liItem As ListViewItem
        Dim iCol As Integer

        If Not IO.File.Exists(sFilePathAndName) Then Return Nothing

        ' The row goes into the grid with all its cells filled: a sorted grid compares it at once.
        liItem = New ListViewItem(csIconSpacePad & sIconKey, sIconKey)
        For iCol = 1 To lv5.Columns.Count - 1
            liItem.SubItems.Add("")
        Next
        liItem.SubItems(ciColPath).Text = FilePathFromPathAndName(sFilePathAndName, True)
        liItem.SubItems(ciColName).Text = FileNameFromPathAndName(sFilePathAndName)
        CalculateLineData(liItem)
        lv5.Items.Add(liItem)

        If bUpdateGridCount Then SS_Grid.Text = csStat_Grid & lv5.Items.Count.ToString
        Return liItem
    End Function

    ''' <summary>
    ''' Adds a row for each file, with the progress bar and the cancel button on the status strip.
    ''' mbFunctionInProg is held for the whole addition.
    ''' </summary>
    Friend Sub AddFileListToGrid(ByVal sFileList() As String, ByVal sIconKey As String)
        Dim sFile, sTemp As String

        If mbFunctionInProg Then Exit Sub
        mbFunctionInProg = True
        mbCancelOperation = False
        sTemp = SS_Operation.Text
        Call Cursor_ShowArrowHourglass(Me)

        Try
            SS_Operation.Text = "Adding files..."
            ProgressBar.Value = 0
            ProgressBar.Maximum = sFileList.Length
            ProgressBar.Visible = True
            SS_CancelOperation.Visible = True

            For Each sFile In sFileList
                AddFileToGrid(sFile, False, sIconKey)
                If ProgressBar.Value < ProgressBar.Maximum Then ProgressBar.Value += 1
                Application.DoEvents()
                If mbCancelOperation Then Exit For
            Next

        Catch ex As Exception
            MsgBox("An error occurred while adding files to the grid:" _
                & vbNewLine & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Adding Files")
        Finally
            ProgressBar.Visible = False
            SS_CancelOperation.Visible = False
            SS_Operation.Text = sTemp
            SS_Grid.Text = csStat_Grid & lv5.Items.Count.ToString
            mbFunctionInProg = False
            mbCancelOperation = False
            Call Cursor_ShowPrevious(Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the row's checksum, size in bytes, dates and attributes from its file.
    ''' oFSW_FileChanged ignores the watcher's change events while mbRecalcInProg is set.
    ''' </summary>
    Private Sub CalculateLineData(ByVal liItem As ListViewItem)
        Dim sFile As String = liItem.SubItems(ciColPath).Text & liItem.SubItems(ciColName).Text
        Dim oFileInfo As IO.FileInfo

        mbRecalcInProg = True
        Try
            liItem.SubItems(ciColMD5).Text = ChecksumMD5(sFile)
            oFileInfo = New IO.FileInfo(sFile)
            liItem.SubItems(ciColSize).Text = oFileInfo.Length.ToString
            liItem.SubItems(ciColCreated).Text = oFileInfo.CreationTime.ToString
            liItem.SubItems(ciColMod).Text = oFileInfo.LastWriteTime.ToString
            liItem.SubItems(ciColAccessed).Text = oFileInfo.LastAccessTime.ToString
            liItem.SubItems(ciColAttribs).Text = GetFileAttribs(oFileInfo)
        Catch ex As Exception
        Finally
            mbRecalcInProg = False
        End Try
    End Sub

    ''' <summary>
    ''' Read only or Read/Write, followed by every other attribute that is set, e.g.
    ''' "Read only, Hidden".
    ''' </summary>
    Friend Function GetFileAttribs(ByVal oFileInfo As IO.FileInfo) As String
        Dim sAttribs As String
        Dim enAttrib As IO.FileAttributes

        ' A FileInfo keeps the attributes it read first; frmFileAttribs passes one whose file it has
        ' changed since.
        oFileInfo.Refresh()
        If (oFileInfo.Attributes And IO.FileAttributes.ReadOnly) = IO.FileAttributes.ReadOnly Then
            sAttribs = csFileIsReadOnly
        Else
            sAttribs = csFileIsReadWrite
        End If

        For Each enAttrib In [Enum].GetValues(GetType(IO.FileAttributes))
            If (oFileInfo.Attributes And enAttrib) = enAttrib Then
                Select Case enAttrib
                    Case IO.FileAttributes.ReadOnly, IO.FileAttributes.Normal
                    Case IO.FileAttributes.Offline
                        sAttribs = sAttribs & ", " & csFileIsOffline
                    Case Else
                        sAttribs = sAttribs & ", " & enAttrib.ToString
                End Select
            End If
        Next

        Return sAttribs
    End Function

    ''' <summary>
    ''' True when the row came through a monitored folder.
    ''' </summary>
    Friend Function ItemIsMonitored(ByVal iIndex As Integer) As Boolean
        Return lv5.Items(iIndex).ImageKey = csIcon_MonitoredFile
    End Function

#End Region

#Region "File List"

    Private Sub mnuFileList_AddFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_AddFiles.Click, mnuFileListRtClick_AddFiles.Click
        If OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then AddFileListToGrid(OpenFileDialog.FileNames, csIcon_File)
    End Sub

    Private Sub mnuFileList_AddFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_AddFolder.Click, mnuFileListRtClick_AddFolder.Click
        If FolderBrowserDialog.ShowDialog(Me) = DialogResult.OK Then AddFolderToGrid(FolderBrowserDialog.SelectedPath, csIcon_File)
    End Sub

    Private Sub FileListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileListToolStripMenuItem.Click, FileListToolStripMenuItem.MouseUp
        ConfigureFileListGridMenu()
    End Sub

    Private Sub mnuFileList_ChangeCreated_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_ChangeCreated.Click, mnuFileListRtClick_ChangeCreated.Click
        ChangeSelectedFileDates(ciColCreated)
    End Sub

    Private Sub mnuFileList_ChangeAccessed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_ChangeAccessed.Click, mnuFileListRtClick_ChangeAccessed.Click
        ChangeSelectedFileDates(ciColAccessed)
    End Sub

    Private Sub mnuFileList_ChangeModified_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_ChangeModified.Click, mnuFileListRtClick_ChangeModified.Click
        ChangeSelectedFileDates(ciColMod)
    End Sub

    Private Sub mnuFileList_CopyCreatedToMod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_CopyCreatedToMod.Click, mnuFileListRtClick_CopyCreatedToMod.Click
        Dim itm As ListViewItem
        For Each itm In lv5.SelectedItems
            SetFileDate(itm, ciColMod, IO.File.GetCreationTime(itm.SubItems(ciColPath).Text & itm.SubItems(ciColName).Text))
        Next
    End Sub

    Private Sub mnuFileList_CopyModToCreated_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_CopyModToCreated.Click, mnuFileListRtClick_CopyModToCreated.Click
        Dim itm As ListViewItem
        For Each itm In lv5.SelectedItems
            SetFileDate(itm, ciColCreated, IO.File.GetLastWriteTime(itm.SubItems(ciColPath).Text & itm.SubItems(ciColName).Text))
        Next
    End Sub

    ''' <summary>
    ''' Asks for a date and gives it to every selected file in the date column iDateCol. A Cancel or
    ''' an empty answer changes nothing; text that is not a date is refused.
    ''' </summary>
    Private Sub ChangeSelectedFileDates(ByVal iDateCol As Integer)
        Dim sDate As String
        Dim itm As ListViewItem

        If lv5.SelectedItems.Count = 0 Then
            MsgBox("You must select one or more rows to change the date of.", MsgBoxStyle.Information, "No Rows Selected")
            Exit Sub
        End If

        sDate = InputBox("Enter the new " & lv5.Columns(iDateCol).Text.ToLower & ":", _
                         "Change " & lv5.Columns(iDateCol).Text, lv5.SelectedItems(0).SubItems(iDateCol).Text).Trim
        If sDate = "" Then Exit Sub
        If Not IsDate(sDate) Then
            MsgBox("'" & sDate & "' is not a date.", MsgBoxStyle.Exclamation, "Invalid Date")
            Exit Sub
        End If

        For Each itm In lv5.SelectedItems
            SetFileDate(itm, iDateCol, CDate(sDate))
        Next
    End Sub

    ''' <summary>
    ''' Sets the date of the row's file that column iDateCol shows, then refreshes the row.
    ''' </summary>
    Private Sub SetFileDate(ByVal itm As ListViewItem, ByVal iDateCol As Integer, ByVal dDate As Date)
        Dim sFile As String = itm.SubItems(ciColPath).Text & itm.SubItems(ciColName).Text

        Try
            Select Case iDateCol
                Case ciColCreated
                    IO.File.SetCreationTime(sFile, dDate)
                Case ciColMod
                    IO.File.SetLastWriteTime(sFile, dDate)
                Case ciColAccessed
                    IO.File.SetLastAccessTime(sFile, dDate)
            End Select
            CalculateLineData(itm)
        Catch ex As Exception
            MsgBox("An error occurred while changing the date of '" & sFile & "':" _
                & vbNewLine & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Changing Date")
        End Try
    End Sub

    Private Sub mnuFile_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_Export.Click
        If SaveFileDialog.ShowDialog(Me) = DialogResult.OK Then ExportGrid(SaveFileDialog.FileName)
    End Sub

    ''' <summary>
    ''' Writes every grid row to the text file, one line a row, its columns after the icon column
    ''' separated by tabs.
    ''' </summary>
    Friend Sub ExportGrid(ByVal sFile As String)
        Dim itm As ListViewItem
        Dim i As Integer

        Try
            Using oWriter As New IO.StreamWriter(sFile, False)
                For Each itm In lv5.Items
                    For i = ciColPath To lv5.Columns.Count - 1
                        oWriter.Write(itm.SubItems(i).Text & If(i < lv5.Columns.Count - 1, vbTab, vbNewLine))
                    Next
                Next
            End Using
        Catch ex As Exception
            MsgBox("An error occurred while exporting the grid:" _
                & vbNewLine & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Exporting Grid")
        End Try
    End Sub

    Private Sub mnuFile_QuickSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_QuickSum.Click
        OpenFileDialog.Multiselect = False
        If OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then ShowQuickChecksum(OpenFileDialog.FileName)
        OpenFileDialog.Multiselect = True
    End Sub

    ''' <summary>
    ''' Shows the file's checksum and details without adding it to the grid.
    ''' </summary>
    Friend Sub ShowQuickChecksum(ByVal sFile As String)
        Dim oFileInfo As New IO.FileInfo(sFile)

        MsgBox("File: " & oFileInfo.FullName & vbNewLine & vbNewLine _
            & "MD5 checksum: " & ChecksumMD5(sFile) & vbNewLine _
            & "Size: " & FileSizeDynamicText(oFileInfo.Length.ToString, True) & " (" & oFileInfo.Length & " bytes)" & vbNewLine _
            & "Created: " & oFileInfo.CreationTime.ToString & vbNewLine _
            & "Modified: " & oFileInfo.LastWriteTime.ToString & vbNewLine _
            & "Accessed: " & oFileInfo.LastAccessTime.ToString & vbNewLine _
            & "Attributes: " & GetFileAttribs(oFileInfo), MsgBoxStyle.Information, "Quick File Checksum")
    End Sub

#End Region

#Region "Maintenance Dialogs"

    Private Sub mnuFileList_FileNameMaint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_FileNameMaint.Click, mnuFileListRtClick_FileNameMaint.Click
        frmFilenameMaint.ImportFileList(SelectedGridFiles(), True)
        frmFilenameMaint.Show()
    End Sub

    Private Sub mnuFile_QuickFileNames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_QuickFileNames.Click
        If OpenFileDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        frmFilenameMaint.ImportFileList(OpenFileDialog.FileNames, False)
        frmFilenameMaint.Show()
    End Sub

    Private Sub mnuFileList_FileAttribMaint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_FileAttribMaint.Click, mnuFileListRtClick_FileAttribMaint.Click
        frmFileAttribs.ImportFileList(SelectedGridFiles(), True)
        frmFileAttribs.Show()
    End Sub

    Private Sub mnuFile_QuickAttribs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFile_QuickAttribs.Click
        If OpenFileDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        frmFileAttribs.ImportFileList(OpenFileDialog.FileNames, False)
        frmFileAttribs.Show()
    End Sub

    ''' <summary>
    ''' Path and name of every selected grid row.
    ''' </summary>
    Private Function SelectedGridFiles() As String()
        Return lv5.SelectedItems.Cast(Of ListViewItem).Select(Function(itm) itm.SubItems(ciColPath).Text & itm.SubItems(ciColName).Text).ToArray
    End Function

#End Region

#Region "Help"

    Private Sub mnuHelp_ReleaseNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp_ReleaseNotes.Click
        LaunchWebBrowser(Me.Handle.ToInt32, csWebPageBase & csReleaseNotesSuffix, AppWinStyle.NormalFocus)
    End Sub

    Private Sub mnuHelp_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp_About.Click
        With My.Application.Info
            MsgBox(.ProductName & vbNewLine _
                & "Version " & .Version.Major & "." & .Version.Minor & "." & .Version.Build & vbNewLine & vbNewLine _
                & .CompanyName & vbNewLine _
                & .Copyright, MsgBoxStyle.Information, "About " & .ProductName)
        End With
    End Sub

#End Region

#Region "Folder Monitor"

    ''' <summary>
    ''' Does for one folder what Timer_PostLoad does for each saved one: lists it, adds its files
    ''' and starts its watcher. A path that is not a folder, or a folder already listed, is skipped.
    ''' </summary>
    Friend Sub AddMonitoredFolder(ByVal sFolder As String)
        Dim liItem As ListViewItem

        If Not IO.Directory.Exists(sFolder) Then Exit Sub
        For Each liItem In lvMonitor.Items
            If liItem.Text = sFolder Then Exit Sub
        Next

        lvMonitor.Items.Add(sFolder, csIcon_MonitoredDir)
        AddFolderToGrid(sFolder, csIcon_MonitoredFile)
        oFSW.AddFolderToMonitor(sFolder, "*.*")
        ConfigureFolderMonitorMenu()
    End Sub

    Private Sub mnuFolderMon_AddToMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFolderMon_AddToMonitor.Click, mnuFolderMonRtClick_Add.Click
        If FolderBrowserDialog.ShowDialog(Me) = DialogResult.OK Then AddMonitoredFolder(FolderBrowserDialog.SelectedPath)
    End Sub

    Private Sub mnuFolderMon_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFolderMon_Remove.Click, mnuFolderMon_Remove.MouseUp
        ConfigureFolderMonitorMenu()
    End Sub

    ''' <summary>
    ''' Stops the watcher of each selected folder and takes its files out of the grid.
    ''' </summary>
    Private Sub mnuFolderMon_RemoveFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFolderMon_RemoveFolder.Click, mnuFolderMonRtClick_Remove.Click
        Dim liFolder, itm As ListViewItem

        For Each liFolder In lvMonitor.SelectedItems
            oFSW.RemoveFolderFromMonitor(liFolder.Text)
            ' A copy of the rows: Mono's enumerator skips the row after one that is removed.
            For Each itm In lv5.Items.Cast(Of ListViewItem).ToArray
                If RowIsInFolder(itm, liFolder.Text) Then itm.Remove()
            Next
            liFolder.Remove()
        Next

        SS_Grid.Text = csStat_Grid & lv5.Items.Count.ToString
        ConfigureFolderMonitorMenu()
        ConfigureFileListGridMenu()
    End Sub

    Private Sub mnuFolderMon_SelectFileFromFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFolderMon_SelectFileFromFolder.Click, mnuFolderMonRtClick_SelectFilesFromFolder.Click
        Dim itm, liFolder As ListViewItem

        For Each itm In lv5.Items
            itm.Selected = False
            For Each liFolder In lvMonitor.SelectedItems
                If RowIsInFolder(itm, liFolder.Text) Then itm.Selected = True
            Next
        Next
        ConfigureFileListGridMenu()
    End Sub

    Private Sub mnuFolderMon_OpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFolderMon_OpenFolder.Click, mnuFolderMonRtClick_OpenFolder.Click, lvMonitor.DoubleClick
        Dim liFolder As ListViewItem

        For Each liFolder In lvMonitor.SelectedItems
            OpenFolder(liFolder.Text)
        Next
    End Sub

    ''' <summary>
    ''' True when the row came through the monitored folder sFolder, from the folder itself or one
    ''' below it.
    ''' </summary>
    Private Function RowIsInFolder(ByVal itm As ListViewItem, ByVal sFolder As String) As Boolean
        Return ItemIsMonitored(itm.Index) AndAlso _
            itm.SubItems(ciColPath).Text.StartsWith(sFolder.TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar)
    End Function

#End Region

#Region "Event Logging"

    ''' <summary>
    ''' An existing folder in tstxtLogPath becomes the log folder. Otherwise the log folder stays as
    ''' it was, or is unset when that one is gone too, and the box shows it again; bNotifyUser says
    ''' whether the user is told.
    ''' </summary>
    Friend Function LogPathValidate(ByVal bNotifyUser As Boolean) As Boolean
        Dim sFolder As String = tstxtLogPath.Text.Trim

        If sFolder <> "" AndAlso IO.Directory.Exists(sFolder) Then
            oSettings.LogFilePath = sFolder
            Return True
        End If

        If bNotifyUser Then
            MsgBox("The folder '" & sFolder & "' does not exist.  Enter or browse to an existing folder for the file event log.", MsgBoxStyle.Exclamation, "Invalid Log File Folder")
        End If
        If Not IO.Directory.Exists(oSettings.LogFilePath) Then oSettings.LogFilePath = frmLogging.csDefaultLogFileText
        tstxtLogPath.Text = oSettings.LogFilePath
        Return False
    End Function

    ''' <summary>
    ''' Keeps the folder the box shows when the user enters it, so that closing the menu checks
    ''' only a folder that was changed.
    ''' </summary>
    Private Sub tstxtLogPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        msLogFolderOnFocus = tstxtLogPath.Text
    End Sub

    Private Sub EventLoggingToolStripMenuItem_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EventLoggingToolStripMenuItem.DropDownClosed
        If msLogFolderOnFocus IsNot Nothing AndAlso tstxtLogPath.Text <> msLogFolderOnFocus Then LogPathValidate(True)
        msLogFolderOnFocus = Nothing
    End Sub

    Private Sub tstxtLogPath_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If FolderBrowserDialog.ShowDialog(Me) = DialogResult.OK Then
            tstxtLogPath.Text = FolderBrowserDialog.SelectedPath
            LogPathValidate(True)
        End If
    End Sub

    Private Sub mnuLogging_DisplayLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogging_DisplayLog.Click
        frmLogging.ShowMe()
    End Sub

    Private Sub mnuLogging_OpenLogFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogging_OpenLogFolder.Click
        If IO.Directory.Exists(oSettings.LogFilePath) Then
            OpenFolder(oSettings.LogFilePath)
        Else
            MsgBox("A file event log folder has not been entered yet.", MsgBoxStyle.Information, "Invalid Log File Folder")
        End If
    End Sub

    Private Sub mnuLogging_OpenLogFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLogging_OpenLogFile.Click
        If IO.File.Exists(frmLogging.LogFilePathAndName) Then
            OpenFile(Me.Handle.ToInt32, frmLogging.LogFilePathAndName)
        Else
            MsgBox("An event log file has not been created yet.", MsgBoxStyle.Information, "Event Log File Does Not Exist")
        End If
    End Sub

#End Region

End Class
