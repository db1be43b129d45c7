' Runs the main window's lifetime and list events. At startup a one-shot timer reports a program
' upgrade and reloads the saved monitored folders into the folder list, the file grid and the
' folder watcher. At close the folder list is joined into one pipe-delimited string and saved with
' the window size. Dropping files on either list adds folders or files, and selection or
' right-click refreshes menu enablement. FloatRecentFilesToTop moves a changed row to the top with
' an event icon and queues a FloatFiles entry, which Timer_FileFloat_Tick undoes once its reset
' time passes; mbFunctionInProg and mbFileFloatProcessing are shared flags that block re-entry.
Partial Public Class frmCheck5
    Inherits System.Windows.Forms.Form

#Region "Form Events"

    ''' <summary>
    ''' Copies Text, Image, ShortcutKeys and ToolTipText from each main menu item to its right-click
    ''' twin, so only the main items need configuring. Enabled state is not copied here;
    ''' ConfigureFolderMonitorMenu and ConfigureFileListGridMenu set it on both menus. A new item
    ''' pair must be added to each of the four property blocks in its region.
    ''' </summary>
    Private Sub ConfigureRightClickOptions()
        ' An exception anywhere ends the copy silently, and every item after that point keeps its
        ' designer values.
        Try

            'This sub takes the primary menu options and copies the basic configuration settings to the right-click pop-menu options.
            'Do it this way because they both are basically the same and will benefit from having just one place to maintain the options

            'Basic object properties...
            '   Text
            '   ItemImages
            '   ShortcutKeys
            '   ToolTipText


#Region "Folder Monitor Options"
            ' Four folder-monitor pairs. The Add item is matched here, although the enablement
            ' methods below never change it.
            mnuFolderMonRtClick_Add.Text = mnuFolderMon_AddToMonitor.Text
            mnuFolderMonRtClick_Remove.Text = mnuFolderMon_RemoveFolder.Text
            mnuFolderMonRtClick_SelectFilesFromFolder.Text = mnuFolderMon_SelectFileFromFolder.Text
            mnuFolderMonRtClick_OpenFolder.Text = mnuFolderMon_OpenFolder.Text

            mnuFolderMonRtClick_Add.Image = mnuFolderMon_AddToMonitor.Image
            mnuFolderMonRtClick_Remove.Image = mnuFolderMon_RemoveFolder.Image
            mnuFolderMonRtClick_SelectFilesFromFolder.Image = mnuFolderMon_SelectFileFromFolder.Image
            mnuFolderMonRtClick_OpenFolder.Image = mnuFolderMon_OpenFolder.Image

            mnuFolderMonRtClick_Add.ShortcutKeys = mnuFolderMon_AddToMonitor.ShortcutKeys
            mnuFolderMonRtClick_Remove.ShortcutKeys = mnuFolderMon_RemoveFolder.ShortcutKeys
            mnuFolderMonRtClick_SelectFilesFromFolder.ShortcutKeys = mnuFolderMon_SelectFileFromFolder.ShortcutKeys
            mnuFolderMonRtClick_OpenFolder.ShortcutKeys = mnuFolderMon_OpenFolder.ShortcutKeys

            mnuFolderMonRtClick_Add.ToolTipText = mnuFolderMon_AddToMonitor.ToolTipText
            mnuFolderMonRtClick_Remove.ToolTipText = mnuFolderMon_RemoveFolder.ToolTipText
            mnuFolderMonRtClick_SelectFilesFromFolder.ToolTipText = mnuFolderMon_SelectFileFromFolder.ToolTipText
            mnuFolderMonRtClick_OpenFolder.ToolTipText = mnuFolderMon_OpenFolder.ToolTipText
#End Region


#Region "File List Options"
            ' File-list pairs. Two pairs have names that differ, CopyLineToClip with CopyLineData
            ' and RemoveLine with Remove, and they must be kept matched the same way in every
            ' block.
            mnuFileListRtClick_AddFiles.Text = mnuFileList_AddFiles.Text
            mnuFileListRtClick_AddFolder.Text = mnuFileList_AddFolder.Text
            mnuFileListRtClick_FileNameMaint.Text = mnuFileList_FileNameMaint.Text
            mnuFileListRtClick_CopyChecksum.Text = mnuFileList_CopyChecksum.Text
            mnuFileListRtClick_CopyLineToClip.Text = mnuFileList_CopyLineData.Text
            mnuFileListRtClick_Recalculate.Text = mnuFileList_Recalculate.Text
            mnuFileListRtClick_SelectAll.Text = mnuFileList_SelectAll.Text
            mnuFileListRtClick_SelectNone.Text = mnuFileList_SelectNone.Text
            mnuFileListRtClick_RemoveLine.Text = mnuFileList_Remove.Text
            mnuFileListRtClick_OpenFolder.Text = mnuFileList_OpenFolder.Text

            mnuFileListRtClick_ChangeCreated.Text = mnuFileList_ChangeCreated.Text
            mnuFileListRtClick_ChangeAccessed.Text = mnuFileList_ChangeAccessed.Text
            mnuFileListRtClick_ChangeModified.Text = mnuFileList_ChangeModified.Text

            mnuFileListRtClick_CopyCreatedToMod.Text = mnuFileList_CopyCreatedToMod.Text
            mnuFileListRtClick_CopyModToCreated.Text = mnuFileList_CopyModToCreated.Text

            mnuFileListRtClick_FileAttribMaint.Text = mnuFileList_FileAttribMaint.Text

            mnuFileListRtClick_AddFiles.Image = mnuFileList_AddFiles.Image
            mnuFileListRtClick_AddFolder.Image = mnuFileList_AddFolder.Image
            mnuFileListRtClick_FileNameMaint.Image = mnuFileList_FileNameMaint.Image
            mnuFileListRtClick_CopyChecksum.Image = mnuFileList_CopyChecksum.Image
            mnuFileListRtClick_CopyLineToClip.Image = mnuFileList_CopyLineData.Image
            mnuFileListRtClick_Recalculate.Image = mnuFileList_Recalculate.Image
            mnuFileListRtClick_SelectAll.Image = mnuFileList_SelectAll.Image
            mnuFileListRtClick_SelectNone.Image = mnuFileList_SelectNone.Image
            mnuFileListRtClick_RemoveLine.Image = mnuFileList_Remove.Image
            mnuFileListRtClick_OpenFolder.Image = mnuFileList_OpenFolder.Image

            mnuFileListRtClick_ChangeCreated.Image = mnuFileList_ChangeCreated.Image
            mnuFileListRtClick_ChangeAccessed.Image = mnuFileList_ChangeAccessed.Image
            mnuFileListRtClick_ChangeModified.Image = mnuFileList_ChangeModified.Image

            mnuFileListRtClick_CopyCreatedToMod.Image = mnuFileList_CopyCreatedToMod.Image
            mnuFileListRtClick_CopyModToCreated.Image = mnuFileList_CopyModToCreated.Image

            mnuFileListRtClick_FileAttribMaint.Image = mnuFileList_FileAttribMaint.Image

            mnuFileListRtClick_AddFiles.ShortcutKeys = mnuFileList_AddFiles.ShortcutKeys
            mnuFileListRtClick_AddFolder.ShortcutKeys = mnuFileList_AddFolder.ShortcutKeys
            mnuFileListRtClick_FileNameMaint.ShortcutKeys = mnuFileList_FileNameMaint.ShortcutKeys
            mnuFileListRtClick_CopyChecksum.ShortcutKeys = mnuFileList_CopyChecksum.ShortcutKeys
            mnuFileListRtClick_CopyLineToClip.ShortcutKeys = mnuFileList_CopyLineData.ShortcutKeys
            mnuFileListRtClick_Recalculate.ShortcutKeys = mnuFileList_Recalculate.ShortcutKeys
            mnuFileListRtClick_SelectAll.ShortcutKeys = mnuFileList_SelectAll.ShortcutKeys
            mnuFileListRtClick_SelectNone.ShortcutKeys = mnuFileList_SelectNone.ShortcutKeys
            mnuFileListRtClick_RemoveLine.ShortcutKeys = mnuFileList_Remove.ShortcutKeys
            mnuFileListRtClick_OpenFolder.ShortcutKeys = mnuFileList_OpenFolder.ShortcutKeys

            mnuFileListRtClick_ChangeCreated.ShortcutKeys = mnuFileList_ChangeCreated.ShortcutKeys
            mnuFileListRtClick_ChangeAccessed.ShortcutKeys = mnuFileList_ChangeAccessed.ShortcutKeys
            mnuFileListRtClick_ChangeModified.ShortcutKeys = mnuFileList_ChangeModified.ShortcutKeys

            mnuFileListRtClick_CopyCreatedToMod.ShortcutKeys = mnuFileList_CopyCreatedToMod.ShortcutKeys
            mnuFileListRtClick_CopyModToCreated.ShortcutKeys = mnuFileList_CopyModToCreated.ShortcutKeys

            mnuFileListRtClick_FileAttribMaint.ShortcutKeys = mnuFileList_FileAttribMaint.ShortcutKeys

            mnuFileListRtClick_AddFiles.ToolTipText = mnuFileList_AddFiles.ToolTipText
            mnuFileListRtClick_AddFolder.ToolTipText = mnuFileList_AddFolder.ToolTipText
            mnuFileListRtClick_FileNameMaint.ToolTipText = mnuFileList_FileNameMaint.ToolTipText
            mnuFileListRtClick_CopyChecksum.ToolTipText = mnuFileList_CopyChecksum.ToolTipText
            mnuFileListRtClick_CopyLineToClip.ToolTipText = mnuFileList_CopyLineData.ToolTipText
            mnuFileListRtClick_Recalculate.ToolTipText = mnuFileList_Recalculate.ToolTipText
            mnuFileListRtClick_SelectAll.ToolTipText = mnuFileList_SelectAll.ToolTipText
            mnuFileListRtClick_SelectNone.ToolTipText = mnuFileList_SelectNone.ToolTipText
            mnuFileListRtClick_RemoveLine.ToolTipText = mnuFileList_Remove.ToolTipText
            mnuFileListRtClick_OpenFolder.ToolTipText = mnuFileList_OpenFolder.ToolTipText

            mnuFileListRtClick_ChangeCreated.ToolTipText = mnuFileList_ChangeCreated.ToolTipText
            mnuFileListRtClick_ChangeAccessed.ToolTipText = mnuFileList_ChangeAccessed.ToolTipText
            mnuFileListRtClick_ChangeModified.ToolTipText = mnuFileList_ChangeModified.ToolTipText

            mnuFileListRtClick_CopyCreatedToMod.ToolTipText = mnuFileList_CopyCreatedToMod.ToolTipText
            mnuFileListRtClick_CopyModToCreated.ToolTipText = mnuFileList_CopyModToCreated.ToolTipText

            mnuFileListRtClick_FileAttribMaint.ToolTipText = mnuFileList_FileAttribMaint.ToolTipText
#End Region


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form, whose FormClosing saves the settings once, as File > Exit does.
    ''' </summary>
    Friend Sub TryFormClose()
        Try
            ' Close raises FormClosing, which can set e.Cancel while a function is in progress, so
            ' the form may still be open after this call returns.
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The order matters. The in-progress check comes first, so a cancelled close returns before
    ''' anything is saved and oSettings is still usable afterward.
    ''' </summary>
    Private Sub frmCheck5_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim sTemp As String
        Dim liItem As ListViewItem

        Try

            sTemp = ""

            ' mbFunctionInProg is the same flag that the drag-drop handlers check before adding
            ' files.
            If mbFunctionInProg Then
                If MsgBox("There is a function currently in progress.  Do you want to exit Check5 anyway?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Exit Application") <> MsgBoxResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            ' Builds the saved string from the rows currently in lvMonitor. For example, folders
            ' C:\A and D:\B become "C:\A|D:\B", and an empty list gives "", which
            ' Timer_PostLoad_Tick treats as no saved folders.
            For Each liItem In lvMonitor.Items
                If sTemp <> "" Then sTemp = sTemp & "|"
                sTemp = sTemp & liItem.Text
            Next

            ' MonitoredFolders must be set before RegistryStoreSettings so that the new list is
            ' included in the save.
            oSettings.MonitoredFolders = sTemp


            'Save parameter settings
            With oSettings
                ' Settings are stored before oSettings is set to Nothing. Any handler that runs
                ' after this point would find no settings object.
                .RegistryStoreSettings()
                .RegStoreFormDimensions(Me)
            End With

            'Destroy the access to the settings class
            oSettings = Nothing

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs once after the form loads. The timer is disabled first because a WinForms timer keeps
    ''' ticking while the modal MsgBox below is open, and a second tick would load every folder
    ''' twice.
    ''' </summary>
    Private Sub Timer_PostLoad_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_PostLoad.Tick
        Dim sFolders(0) As String
        Dim X, sTemp As String
        Dim oPU As clsPrgmUpdate

        Timer_PostLoad.Enabled = False

        Try
            ' Builds the running version as Major.Minor.Build, for example 5.2.140, and compares
            ' it with the stored LastProgramRunVersion. The stored value is then overwritten, so
            ' the message appears on the first run after an upgrade only.
            oPU = New clsPrgmUpdate
            If oPU.ProgVersionIsUpgraded(oSettings.LastProgramRunVersion, My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build) = True Then
                MsgBox("Check5 has successfully been upgraded!   " & vbCrLf & vbCrLf & "The previous version you were using was " & oSettings.LastProgramRunVersion & vbCrLf & "The current version you are using is " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build, MsgBoxStyle.Information, "Check5 Upgraded")
            End If

            'Reset the version number
            oSettings.LastProgramRunVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build

        Catch ex As Exception
        End Try

        ' Kept in its own Try so that a failed version check does not stop the folders from
        ' loading.
        Try
            'Load Folders Being Monitored
            sFolders = Split(oSettings.MonitoredFolders, "|")

            ' Split on an empty string returns one empty element, so an empty first element means
            ' no folders were saved.
            If sFolders(0) <> "" Then

                ' The status text is saved here and restored after the loop, so the "Collecting
                ' files..." message lasts only for the scan.
                sTemp = SS_Operation.Text
                SS_Operation.Text = "Collecting files..."
                ' Refresh paints the status bar now, because the folder scan below blocks the UI
                ' thread until it finishes.
                StatusStrip.Refresh()

                ' Folders that no longer exist are skipped and never added to lvMonitor. Because
                ' FormClosing saves only lvMonitor rows, they drop out of the saved list at the
                ' next close.
                For Each X In sFolders
                    If IO.Directory.Exists(X) Then
                        ' Each existing folder goes to three places: a row in the monitor list,
                        ' grid rows for every file beneath it, and the watcher with a "*.*"
                        ' filter.
                        lvMonitor.Items.Add(X, csIcon_MonitoredDir)
                        AddFolderToGrid(X, csIcon_MonitoredFile)
                        oFSW.AddFolderToMonitor(X, "*.*")
                    End If
                Next

                SS_Operation.Text = sTemp
            End If
        Catch ex As Exception
        End Try

        ' Runs after loading so that both menus start in the state matching the current selection,
        ' which is disabled when nothing is selected.
        ConfigureFolderMonitorMenu()
        ConfigureFileListGridMenu()

        Try
            ' Disposing the timer and setting its WithEvents field to Nothing detaches this
            ' handler, so the post-load work can never run again.
            Timer_PostLoad.Dispose()
            Timer_PostLoad = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A FloatFiles entry is due when DateDiff in seconds from Now to dResetAt turns negative. For
    ''' example, an entry with a reset time of 10:00:05 is due on the first tick after that moment.
    ''' Each due entry is matched against every grid row, acted on, then removed from
    ''' mlistFloatFiles.
    ''' </summary>
    Private Sub Timer_FileFloat_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_FileFloat.Tick
        Dim lFile As FloatFiles
        Dim liItem As ListViewItem

        Try

            ' DoEvents inside the loop can let another Tick run before this one ends. The flag
            ' makes that nested tick return at once.
            If mbFileFloatProcessing = True Then Exit Sub
            mbFileFloatProcessing = True

            ' A copy is walked, since expired entries are removed from the list inside the loop.
            For Each lFile In mlistFloatFiles.ToArray
                'Check if this should reset now...
                If DateDiff(DateInterval.Second, Now, lFile.dResetAt) < 0 Then
                    'Set it back...
                    For Each liItem In lv5.Items
                        ' The row is matched on its path and name cells, the same key
                        ' FloatRecentFilesToTop stores in sFilePathAndName. Both places must build
                        ' it the same way.
                        If lFile.sFilePathAndName = liItem.SubItems(ciColPath).Text & liItem.SubItems(ciColName).Text Then
                            ' Delete events remove the row and refresh the count in the grid
                            ' status, while other event types put back the icon key saved when the
                            ' row was floated.
                            If lFile.enEventType = FSWEventType.Delete Then
                                liItem.Remove()
                                SS_Grid.Text = csStat_Grid & lv5.Items.Count.ToString
                            Else
                                liItem.ImageKey = lFile.sOldIconImageKey
                                liItem.Text = csIconSpacePad & lFile.sOldIconImageKey
                            End If
                        End If
                        ' Lets the window repaint and respond during long scans of a large grid,
                        ' which is also why the re-entry flag above is needed.
                        Application.DoEvents()
                    Next

                    'Remove from list of values to reset...
                    mlistFloatFiles.Remove(lFile)

                    ' Stops walking the copied array once nothing is left to reset.
                    If mlistFloatFiles.Count = 0 Then Exit For
                End If
            Next

            ' The timer stays on while entries are still pending. FloatRecentFilesToTop turns it
            ' back on when it queues a new one.
            If mlistFloatFiles.Count = 0 Then Timer_FileFloat.Enabled = False
            mbFileFloatProcessing = False

        Catch ex As Exception
            ' The flag is cleared on failure too; otherwise every later tick would exit at once
            ' and floated rows would never be reset.
            mbFileFloatProcessing = False
        Finally

        End Try
    End Sub

    Private Sub lvMonitor_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles lvMonitor.ItemDrag

    End Sub

    ''' <summary>
    ''' Shared by both lists. Only a file-list drop ("FileDrop") gets an allowed effect, so the
    ''' DragDrop handlers below are reached only with file paths.
    ''' </summary>
    Private Sub lvListViewX_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lv5.DragEnter, lvMonitor.DragEnter
        Try
            If e.Data.GetDataPresent("FileDrop") Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Dropped paths go to AddMonitoredFolder one at a time, with a DoEvents after each so the
    ''' window stays responsive across a large drop.
    ''' </summary>
    Private Sub lvMonitor_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvMonitor.DragDrop
        Dim sItem() As String, iCnt As Integer

        Try

            ' A drop is refused while another function runs, so two additions never overlap.
            If mbFunctionInProg Then
                MsgBox("There is already a file addition in progress.  You must wait for it to complete before adding more files.", vbInformation, "Addition In Progress")
                Exit Sub
            End If

            ' For FileDrop the data is a string array of full paths, with one element per dropped
            ' item.
            sItem = e.Data.GetData("FileDrop", False)

            For iCnt = 0 To UBound(sItem)
                AddMonitoredFolder(sItem(iCnt))
                Windows.Forms.Application.DoEvents()
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' All dropped paths are passed to AddFileListToGrid in one call, with the plain csIcon_File
    ''' key rather than the csIcon_MonitoredFile key used for a monitored folder's contents.
    ''' </summary>
    Private Sub lv5_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lv5.DragDrop
        Dim sItem() As String

        Try

            If mbFunctionInProg Then
                MsgBox("There is already a file addition in progress.  You must wait for it to complete before adding more files.", vbInformation, "Addition In Progress")
                Exit Sub
            End If

            sItem = e.Data.GetData("FileDrop", False)

            AddFileListToGrid(sItem, csIcon_File)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A change in selection re-evaluates which folder-monitor menu items are enabled.
    ''' </summary>
    Private Sub lvMonitor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvMonitor.SelectedIndexChanged
        ConfigureFolderMonitorMenu()
    End Sub

    ''' <summary>
    ''' Refreshing on right-button release makes the context menu match the selection when it opens.
    ''' </summary>
    Private Sub lvMonitor_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvMonitor.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Right Then ConfigureFolderMonitorMenu()
    End Sub

    ''' <summary>
    ''' Keeps the file-grid menus in step with the selection.
    ''' </summary>
    Private Sub lv5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv5.SelectedIndexChanged
        ConfigureFileListGridMenu()
    End Sub

    Private Sub lv5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv5.MouseUp
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Right Then ConfigureFileListGridMenu()
    End Sub

    ''' <summary>
    ''' eSortOrder is static and shared by all columns, and it flips after each sort. Clicks
    ''' therefore alternate between ascending and descending whichever column is clicked; for
    ''' example, clicking Size sorts ascending and then clicking Name sorts descending.
    ''' </summary>
    Private Sub lv5_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lv5.ColumnClick
        Dim ch As ColumnHeader

        On Error Resume Next
        Static bFirstTime As Boolean = True
        Static eSortOrder As SortOrder = SortOrder.Ascending


        If bFirstTime Then
            bFirstTime = False
            eSortOrder = SortOrder.Ascending
        End If

        ' ch.Index equals e.Column. The comparer chosen below receives that index and the current
        ' direction.
        ch = lv5.Columns(e.Column)

        'Show busy icon
        Cursor_ShowHourglass(Me)


        ' The size column sorts as a number, the three date columns as dates, and all others as
        ' text. The comparer must match each column's contents.
        If ch.Index = ciColSize Then
            lv5.ListViewItemSorter = New clsListViewItemNumberComparer(ch.Index, eSortOrder)
        ElseIf ch.Index = ciColMod Or ch.Index = ciColCreated Or ch.Index = ciColAccessed Then
            lv5.ListViewItemSorter = New clsListViewItemDateComparer(ch.Index, eSortOrder)
        Else
            lv5.ListViewItemSorter = New clsListViewItemComparer(ch.Index, eSortOrder)
        End If


        ' Perform the sort
        lv5.Sort()

        ' The direction is flipped after the sort, so the next click sorts the other way.
        If eSortOrder = SortOrder.Ascending Then
            eSortOrder = SortOrder.Descending
        Else
            eSortOrder = SortOrder.Ascending
        End If

        ' Under On Error Resume Next, a failed sort still reaches this line, so the cursor is
        ' always restored.
        Cursor_ShowPrevious(Me)
    End Sub


    ''' <summary>
    ''' Keeps the icon column at 25 pixels. Setting Width can raise this event again, so bInProcessing
    ''' stops the nested call.
    ''' </summary>
    Private Sub lv5_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles lv5.ColumnWidthChanging
        Static bInProcessing As Boolean = False


        Try
            If bInProcessing Then Exit Sub
            bInProcessing = True

            ' Runs when any column's width changes, not only the icon column's, so the icon column
            ' is reset to 25 pixels whichever column is dragged.
            lv5.Columns(ciColIcon).Width = 25

            bInProcessing = False

        Catch ex As Exception
            ' The flag is cleared on failure as well; otherwise every later width change would be
            ' skipped.
            bInProcessing = False
        Finally

        End Try

    End Sub

#End Region


#Region "Support Subs"

    ''' <summary>
    ''' Collects every file under the folder, subfolders included, and adds them to the grid with
    ''' the given icon key. If GetFiles throws, for example on a subfolder that cannot be read, no
    ''' file from that folder is added and a message names the folder. The ByRef arguments are never
    ''' changed.
    ''' </summary>
    Private Sub AddFolderToGrid(ByRef sFolderPath As String, ByRef sIconKey As String)
        Dim sFileList(0) As String

        Try
            sFileList = IO.Directory.GetFiles(sFolderPath, "*.*", IO.SearchOption.AllDirectories)
            AddFileListToGrid(sFileList, sIconKey)
        Catch ex As Exception
            MsgBox("An error occurred while collecting files within folder '" & sFolderPath & "':" & vbCrLf & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Collecting Files")
        End Try

    End Sub


    Private Sub FloatRecentFilesToTop(ByVal enEvent As FSWEventType, ByRef liItem As ListViewItem)
        ' Does nothing unless the option to move the last modified file to the top is checked.
        If tsmiMoveLastModFileToTopOfListToolStripMenuItem.CheckState <> CheckState.Checked Then Exit Sub

        Dim liCopy As ListViewItem
        Dim strItem As FloatFiles

        Try

            ' Clears the FloatFiles value before its fields are filled.
            strItem = Nothing
            ' A ListViewItem can sit in only one list at a time, and inserting an item that is
            ' already present throws. The row is therefore removed before being inserted at index
            ' 0.
            lv5.Items.Remove(liItem)
            liCopy = lv5.Items.Insert(0, liItem)

            strItem.enEventType = enEvent
            ' The row keeps its event icon for 5 seconds. Timer_FileFloat_Tick compares this time
            ' with Now and restores the row on its first tick after it.
            strItem.dResetAt = DateAdd(DateInterval.Second, 5, Now)
            ' The match key and the original ImageKey and Text are read before the Select below
            ' replaces the icon; reading them afterward would save the event icon instead.
            strItem.sFilePathAndName = liCopy.SubItems(ciColPath).Text & liCopy.SubItems(ciColName).Text
            strItem.sOldIconImageKey = liCopy.ImageKey
            strItem.sText = liCopy.Text

            mlistFloatFiles.Add(strItem)

            ' Each event type gets its own icon, and Text carries the same key after
            ' csIconSpacePad. Any enum value not listed leaves the icon unchanged, although the
            ' entry is still queued.
            Select Case enEvent
                Case FSWEventType.Create
                    liCopy.ImageKey = "Event_New.png"
                    liCopy.Text = csIconSpacePad & "Event_New.png"
                Case FSWEventType.Change
                    liCopy.ImageKey = "Event_Edit.png"
                    liCopy.Text = csIconSpacePad & "Event_Edit.png"
                Case FSWEventType.Rename
                    liCopy.ImageKey = "Event_Rename.png"
                    liCopy.Text = csIconSpacePad & "Event_Rename.png"
                Case FSWEventType.Delete
                    liCopy.ImageKey = "Event_Delete.png"
                    liCopy.Text = csIconSpacePad & "Event_Delete.png"
            End Select

            ' Starts the reset timer if it is idle; Timer_FileFloat_Tick turns it off again once
            ' the queue is empty.
            If Timer_FileFloat.Enabled = False Then Timer_FileFloat.Enabled = True

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Remove, Select Files and Open Folder need a selected folder, on both the main and
    ''' right-click menus. Add is never changed here, so it stays available with no selection.
    ''' </summary>
    Private Sub ConfigureFolderMonitorMenu()
        On Error Resume Next

        If lvMonitor.SelectedItems.Count = 0 Then
            mnuFolderMon_RemoveFolder.Enabled = False
            mnuFolderMon_SelectFileFromFolder.Enabled = False
            mnuFolderMon_OpenFolder.Enabled = False

            mnuFolderMonRtClick_Remove.Enabled = False
            mnuFolderMonRtClick_SelectFilesFromFolder.Enabled = False
            mnuFolderMonRtClick_OpenFolder.Enabled = False

            Exit Sub
        End If

        mnuFolderMon_RemoveFolder.Enabled = True
        mnuFolderMon_SelectFileFromFolder.Enabled = True
        mnuFolderMon_OpenFolder.Enabled = True

        mnuFolderMonRtClick_Remove.Enabled = True
        mnuFolderMonRtClick_SelectFilesFromFolder.Enabled = True
        mnuFolderMonRtClick_OpenFolder.Enabled = True

    End Sub

    ''' <summary>
    ''' Every listed item on both menus is enabled only when at least one grid row is selected,
    ''' including Select All. AddFiles and AddFolder are never changed here, and mnuFileList_Delete
    ''' has no right-click counterpart in this method.
    ''' </summary>
    Private Sub ConfigureFileListGridMenu()
        On Error Resume Next

        If lv5.SelectedItems.Count = 0 Then
            mnuFileList_FileNameMaint.Enabled = False
            mnuFileList_CopyChecksum.Enabled = False
            mnuFileList_CopyLineData.Enabled = False
            mnuFileList_Recalculate.Enabled = False
            mnuFileList_SelectAll.Enabled = False
            mnuFileList_SelectNone.Enabled = False
            mnuFileList_Remove.Enabled = False
            mnuFileList_Delete.Enabled = False
            mnuFileList_OpenFolder.Enabled = False
            mnuFileList_ChangeCreated.Enabled = False
            mnuFileList_ChangeAccessed.Enabled = False
            mnuFileList_ChangeModified.Enabled = False
            mnuFileList_CopyCreatedToMod.Enabled = False
            mnuFileList_CopyModToCreated.Enabled = False
            mnuFileList_FileAttribMaint.Enabled = False

            mnuFileListRtClick_FileNameMaint.Enabled = False
            mnuFileListRtClick_CopyChecksum.Enabled = False
            mnuFileListRtClick_CopyLineToClip.Enabled = False
            mnuFileListRtClick_Recalculate.Enabled = False
            mnuFileListRtClick_SelectAll.Enabled = False
            mnuFileListRtClick_SelectNone.Enabled = False
            mnuFileListRtClick_RemoveLine.Enabled = False
            mnuFileListRtClick_OpenFolder.Enabled = False
            mnuFileListRtClick_ChangeCreated.Enabled = False
            mnuFileListRtClick_ChangeAccessed.Enabled = False
            mnuFileListRtClick_ChangeModified.Enabled = False
            mnuFileListRtClick_CopyCreatedToMod.Enabled = False
            mnuFileListRtClick_CopyModToCreated.Enabled = False
            mnuFileListRtClick_FileAttribMaint.Enabled = False

            Exit Sub
        End If

        mnuFileList_FileNameMaint.Enabled = True
        mnuFileList_CopyChecksum.Enabled = True
        mnuFileList_CopyLineData.Enabled = True
        mnuFileList_Recalculate.Enabled = True
        mnuFileList_SelectAll.Enabled = True
        mnuFileList_SelectNone.Enabled = True
        mnuFileList_Remove.Enabled = True
        mnuFileList_Delete.Enabled = True
        mnuFileList_OpenFolder.Enabled = True
        mnuFileList_ChangeCreated.Enabled = True
        mnuFileList_ChangeAccessed.Enabled = True
        mnuFileList_ChangeModified.Enabled = True
        mnuFileList_CopyCreatedToMod.Enabled = True
        mnuFileList_CopyModToCreated.Enabled = True
        mnuFileList_FileAttribMaint.Enabled = True

        mnuFileListRtClick_FileNameMaint.Enabled = True
        mnuFileListRtClick_CopyChecksum.Enabled = True
        mnuFileListRtClick_CopyLineToClip.Enabled = True
        mnuFileListRtClick_Recalculate.Enabled = True
        mnuFileListRtClick_SelectAll.Enabled = True
        mnuFileListRtClick_SelectNone.Enabled = True
        mnuFileListRtClick_RemoveLine.Enabled = True
        mnuFileListRtClick_OpenFolder.Enabled = True
        mnuFileListRtClick_ChangeCreated.Enabled = True
        mnuFileListRtClick_ChangeAccessed.Enabled = True
        mnuFileListRtClick_ChangeModified.Enabled = True
        mnuFileListRtClick_CopyCreatedToMod.Enabled = True
        mnuFileListRtClick_CopyModToCreated.Enabled = True
        mnuFileListRtClick_FileAttribMaint.Enabled = True
    End Sub

#End Region
End Class
