Imports System.IO
Imports Microsoft.Win32

Partial Public Class frmCheck5
	Inherits System.Windows.Forms.Form

	Private Sub mnuLogging_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLogging.Click
		'
		' --------------------------------------------------------------------------------
		' mnuLogging_Click
		'
		' Description: This event enables or disables logging of all file events.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 07/08/13  Added this header :)
		' 07/11/13  Added Created, Renamed, Deleted events logging.
		'
		' --------------------------------------------------------------------------------
		'
		On Error Resume Next

		oSettings.LoggingEventsEnabled = mnuLogging.Checked

		' Every per-event item takes the master item's state, so turning logging on enables all
		' four event types at once.
		mnuLogEvent_Created.CheckState = mnuLogging.CheckState
		mnuLogEvent_Changed.CheckState = mnuLogging.CheckState
		mnuLogEvent_Renamed.CheckState = mnuLogging.CheckState
		mnuLogEvent_Deleted.CheckState = mnuLogging.CheckState

		' Setting CheckState does not raise Click. These direct calls are what copy each new state
		' into oSettings; without them the menu and the stored settings would disagree.
		mnuLogEvent_Created_Click(sender, e)
		mnuLogEvent_Changed_Click(sender, e)
		mnuLogEvent_Renamed_Click(sender, e)
		mnuLogEvent_Deleted_Click(sender, e)

	End Sub

	Private Sub mnuLogEvent_Created_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLogEvent_Created.Click
		'
		' --------------------------------------------------------------------------------
		' mnuLogEvent_Created_Click
		'
		' Description: This event handles viewing and toggling the current Logging
		'   Events Enabled status.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 07/07/13  Added this header function
		' 07/08/13  Moved implementation from now-deleted frmSettings
		'
		' --------------------------------------------------------------------------------
		'
		On Error Resume Next

		' This reads the item's state as it is at call time. When called from mnuLogging_Click,
		' that is the state just copied from mnuLogging.
		oSettings.LogEventCreate = mnuLogEvent_Created.Checked

	End Sub

	Private Sub mnuLogEvent_Changed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLogEvent_Changed.Click
		'
		' --------------------------------------------------------------------------------
		' mnuLogEvent_Changed_Click
		'
		' Description: This event handles viewing and toggling the current Logging
		'   Events Enabled status.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 07/07/13  Added this header function
		' 07/08/13  Moved implementation from now-deleted frmSettings
		'
		' --------------------------------------------------------------------------------
		'

		oSettings.LogEventChange = mnuLogEvent_Changed.Checked

	End Sub

	Private Sub mnuLogEvent_Renamed_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLogEvent_Renamed.Click
		'
		' --------------------------------------------------------------------------------
		' mnuLogEvent_Renamed_Click
		'
		' Description: This event handles viewing and toggling the current Logging
		'   Events Enabled status.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 07/07/13  Added this header function
		' 07/08/13  Moved implementation from now-deleted frmSettings
		'
		' --------------------------------------------------------------------------------
		'
		On Error Resume Next

		oSettings.LogEventRename = mnuLogEvent_Renamed.Checked

	End Sub

	Private Sub mnuLogEvent_Deleted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLogEvent_Deleted.Click
		'
		' --------------------------------------------------------------------------------
		' mnuLogEvent_Deleted_Click
		'
		' Description: This event handles viewing and toggling the current Logging
		'   Events Enabled status.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 07/07/13  Added this header function
		' 07/08/13  Moved implementation from now-deleted frmSettings
		'
		' --------------------------------------------------------------------------------
		'
		On Error Resume Next

		oSettings.LogEventDelete = mnuLogEvent_Deleted.Checked

	End Sub

	Private Sub mnuHelp_Website_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp_Website.Click
		'
		' --------------------------------------------------------------------------------
		' mnuHelp_Website_Click
		'
		' Description: This Sub tries to launch the program website.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 04/30/07  Added this header :)
		' 07/11/10  Recoded for multiple web browser launches.
		' 08/30/10  Added error handling code for User-declined UAC.
		'
		' --------------------------------------------------------------------------------
		'
		On Error Resume Next

		' Because of On Error Resume Next, a failed launch ends silently.
		LaunchWebBrowser(Me.Handle.ToInt32, _
			csWebPageBase, _
			AppWinStyle.NormalFocus _
		)

	End Sub

	Private Sub mnuHelp_CheckForUpdates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp_CheckForUpdates.Click
		'
		' --------------------------------------------------------------------------------
		' mnuHelp_CheckForUpdates_Click
		'
		' Description: Shows the Check for Updates status dialog and handles program
		'   cancel/exit events.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' --------------------------------------------------------------------------------
		'
		On Error Resume Next

		Dim oCheckDialog As clsPrgmUpdate
		Dim bUserCancel As Boolean

		'
		' Show an hourglass cursor
		'
		Call Cursor_ShowHourglass(Me)
		'
		' Create a new clsPrgmUpdate object
		'
		oCheckDialog = New clsPrgmUpdate
		'
		' Check for program updates, and (maybe) inform the user on all events
		'
		With oCheckDialog
			' bUserCancel is read after the call, so it must be passed by reference to carry the
			' result back. It starts False. The Revision part of the version is not passed.
			If .CheckForProgramUpdates( _
				True, _
				True, _
				csAppName, _
				csWebUpdateFile, _
				csWebPage, _
				Me.Handle.ToInt32, _
				My.Application.Info.Version.Major, _
				My.Application.Info.Version.Minor, _
				My.Application.Info.Version.Build, _
				bUserCancel _
			) Then
				' The form is closed only when the call returns True and the user chose to download.
				If bUserCancel Then
					Call TryFormClose()
				End If
			End If
		End With
		'
		' Destroy the clsPrgmUpdate object
		'
		oCheckDialog = Nothing
		'
		' Restore previous mouse cursor
		'
		Call Cursor_ShowPrevious(Me)

	End Sub

	Private Sub mnuRtClick_SelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_SelectAll.Click, mnuFileListRtClick_SelectAll.Click
		'
		' --------------------------------------------------------------------------------
		' mnuRtClick_SelectAll_Click
		'
		' Description: Selects all items in the MD5 File/Folder grid.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 06/11/29  Enabled the Copy row and Recalculate options once files
		'            are selected.
		'
		' --------------------------------------------------------------------------------
		'
		Dim itm As ListViewItem
		'
		Try

			For Each itm In lv5.Items
				itm.Selected = True
			Next

		Catch ex As Exception
			MsgBox("An error occurred while performing this action:" _
				& vbNewLine & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Performing Action")
		Finally
			' The menu is reconfigured in Finally so Copy and Recalculate enablement matches the
			' selection even if the loop fails.
			Call ConfigureFileListGridMenu()
		End Try

	End Sub

	Private Sub mnuRtClick_SelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_SelectNone.Click, mnuFileListRtClick_SelectNone.Click
		'
		' --------------------------------------------------------------------------------
		' mnuRtClick_SelectNone_Click
		'
		' Description: Clears the selection of the MD5 File/Folder grid.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 06/11/29  Enabled the Copy row and Recalculate options once files
		'            are selected.
		'
		' --------------------------------------------------------------------------------
		'
		Dim itm As ListViewItem
		'
		Try

			For Each itm In lv5.Items
				itm.Selected = False
			Next

		Catch ex As Exception
			MsgBox("An error occurred while performing this action:" _
				& vbNewLine & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Performing Action")
		Finally
			Call ConfigureFileListGridMenu()
		End Try

	End Sub

	Private Sub SS_CancelOperation_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SS_CancelOperation.ButtonClick
		'
		' --------------------------------------------------------------------------------
		' SS_CancelOperation_ButtonClick
		'
		' Description: This handler is called when the user clicks the Cancel
		'   Operation button.  It sets the Cancel Operation Boolean to True, 
		'   cancelling the current operation.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 06/11/29  Initial creation version 1.0.0.1
		' 04/08/19  Added confirmation dialog
		'
		' --------------------------------------------------------------------------------
		'
		If MsgBox("Cancel current operation?", _
				MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
				"Cancel Operation?") = MsgBoxResult.Yes Then
			' This only sets the flag. Work stops only in loops that poll it, such as
			' recalculation.
			mbCancelOperation = True
		End If

	End Sub

	Private Sub mnuRtClick_CopyMD5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_CopyChecksum.Click, mnuFileListRtClick_CopyChecksum.Click
		'
		' --------------------------------------------------------------------------------
		' mnuRtClick_CopyMD5_Click
		'
		' Description: This function copies all selected items' MD5 information onto
		'   the clipboard.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 02/23/11  Added this header :)
		'
		' --------------------------------------------------------------------------------
		'
		Dim itm As ListViewItem
		Dim sAdd As String
		'
		Try

			sAdd = ""

			' The empty-selection check comes before Clipboard.Clear, so the clipboard keeps its
			' contents when nothing is selected.
			If (lv5.SelectedItems.Count = 0) Then
				MsgBox("You must select one or more rows to copy MD5 checksum information onto the clipboard for.", MsgBoxStyle.Information, "No Rows Selected")
				Exit Sub
			End If

			Clipboard.Clear()

			For Each itm In lv5.SelectedItems
				If sAdd = "" Then
					sAdd = itm.SubItems(ciColMD5).Text
				Else
					sAdd = sAdd & vbNewLine & itm.SubItems(ciColMD5).Text
				End If
			Next

			' Any error from SetText is swallowed by the empty Catch, after Clear has already
			' emptied the clipboard.
			Clipboard.SetText(sAdd)

		Catch ex As Exception

		End Try

	End Sub

	Private Sub mnuRtClick_CopyLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_CopyLineData.Click, mnuFileListRtClick_CopyLineToClip.Click
		'
		' --------------------------------------------------------------------------------
		' mnuRtClick_CopyLine_Click
		'
		' Description: This function copies all selected rows to the clipboard.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 06/11/30  Added this header
		'
		' --------------------------------------------------------------------------------
		'
		Dim itm As ListViewItem
		Dim sAdd As String
		Dim i As Integer
		'
		Try
			sAdd = ""

			If (lv5.SelectedItems.Count = 0) Then
				MsgBox("You must select one or more rows to copy information onto the clipboard for.", MsgBoxStyle.Information, "No Rows Selected")
				Exit Sub
			End If

			Clipboard.Clear()

			For Each itm In lv5.SelectedItems
				If sAdd <> "" Then
					'
					' This is not the first row added to the clipboard; insert a carriage
					' return linefeed before the data to separate rows
					'
					sAdd = sAdd & vbNewLine
				End If
				'
				' Add a row of data
				'
				For i = ciColPath To lv5.Columns.Count - 1
					' The loop starts at the path column, so the icon column is never copied, and a
					' tab goes before every column after it. With four columns a row reads
					' A, tab, B, tab, C.
					If i > ciColPath Then sAdd = sAdd & vbTab
					sAdd = sAdd & itm.SubItems(i).Text
				Next
				'
			Next
			'
			' Set the text on the clipboard
			'
			Clipboard.SetText(sAdd)
			'
		Catch ex As Exception
			MsgBox("An error occurred while performing this action:" _
				& vbNewLine & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Performing Action")
		End Try

	End Sub

	Private Sub mnuRtClick_Recalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_Recalculate.Click, mnuFileListRtClick_Recalculate.Click
		'
		' --------------------------------------------------------------------------------
		' mnuRtClick_Recalculate_Click
		'
		' Description: Recalculates all selected rows in the MD5 File/Folder grid.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 06/11/29  Enabled the Copy row and Recalculate options once files
		'            are selected.
		' 06/11/30  Added Cancel key checks; mouse pointer changes
		' 09/15/09  Added support for ProgressBar control on Toolstrip
		'
		' --------------------------------------------------------------------------------
		'
		Dim itm As ListViewItem
		'
		Try
			If (lv5.SelectedItems.Count = 0) Then
				MsgBox("You must select one or more rows to recalculate information for.", MsgBoxStyle.Information, "No File Grid Rows Selected")
				Exit Sub
			End If
			'
			' Turn flag in process
			'
			If mbFunctionInProg Then
				MsgBox("You must wait for the current operation to complete before starting this one.", MsgBoxStyle.Information, "Operation Already In Progress")
				Exit Sub
			End If
			'
			mbFunctionInProg = True
			' The cancel flag is cleared first, so a Cancel clicked before this run does not stop
			' it.
			mbCancelOperation = False
			'
			Call Cursor_ShowArrowHourglass(Me)
			'
			' Set ProgressBar to appropriate values
			'
			ProgressBar.Value = 0
			ProgressBar.Maximum = lv5.SelectedItems.Count
			ProgressBar.Visible = True
			SS_CancelOperation.Visible = True
			'
			For Each itm In lv5.SelectedItems

				' Cancel is checked only after each item, so the current item always finishes.
				Call CalculateLineData(itm)
				'
				If ProgressBar.Value < ProgressBar.Maximum Then _
					ProgressBar.Value += 1
				'
				Application.DoEvents()
				'
				If mbCancelOperation Then Exit For
				'
			Next
			'
			ProgressBar.Value = 0
			ProgressBar.Visible = False
			SS_CancelOperation.Visible = False
			'
		Catch ex As Exception
			MsgBox("An error occurred while performing this action:" _
				& vbNewLine & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Performing Action")
		Finally
			' The flags and cursor are reset in Finally so an error cannot leave the form locked
			' in the busy state.
			mbFunctionInProg = False
			mbCancelOperation = False
			Call Cursor_ShowPrevious(Me)
		End Try

	End Sub

	Private Sub mnuRtClick_RemoveLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_Remove.Click, mnuFileListRtClick_RemoveLine.Click
		'
		' --------------------------------------------------------------------------------
		' mnuRtClick_RemoveLine_Click
		'
		' Description: Selectively removes rows in the MD5 File/Folder grid.  It does
		'    not change any underlying files.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 06/11/29  Enabled the Copy row and Recalculate options once files
		'            are selected.
		'
		' --------------------------------------------------------------------------------
		'
		Dim itm As ListViewItem
		'
		If (lv5.SelectedItems.Count = 0) Then
			MsgBox("You must select one or more rows to remove from the grid.", MsgBoxStyle.Information, "No Rows Selected")
			Exit Sub

		ElseIf MsgBox("Are you sure you want to remove " _
			& "all selected files from the grid?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Remove Selected Files?") _
			<> MsgBoxResult.Yes Then
			Exit Sub
		End If
		'
		Try
			'
			' Remove selected items from the list, one by one
			'
			For Each itm In lv5.SelectedItems
				itm.Remove()
			Next

		Catch ex As Exception
			MsgBox("An error occurred while performing this action:" _
				& vbNewLine & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Performing Action")
		Finally
			Call ConfigureFileListGridMenu()
			' The count is refreshed in Finally so it matches the grid even after a partial
			' removal.
			SS_Grid.Text = csStat_Grid & lv5.Items.Count.ToString
		End Try

	End Sub

	Private Sub mnuFileList_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_Delete.Click
		'
		' --------------------------------------------------------------------------------
		' mnuFileList_Delete_Click
		'
		' Description: Deletes selected rows in the file list.  It will also
		'    permanently delete the files.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 07/27/16  Initial version
		'
		' --------------------------------------------------------------------------------
		'
		If (lv5.SelectedItems.Count = 0) Then
			MsgBox("You must select one or more rows to remove from the grid.", MsgBoxStyle.Information, "No Rows Selected")
			Exit Sub

		ElseIf MsgBox("WARNING: This will permanently delete all selected files from the disc." _
				& vbNewLine & vbNewLine _
				& "Are you sure you want to permanently delete all selected files and remove from the grid?", _
				MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Permanently Delete Selected Files?" _
			) <> MsgBoxResult.Yes Then
			Exit Sub
		End If
		'
		Dim lvItem As ListViewItem
		'
		Try
			'
			' Remove files and selected items from the list, one by one
			'
			For Each lvItem In lv5.SelectedItems
				'
				Try
					'
					File.Delete(lvItem.SubItems(ciColPath).Text & lvItem.SubItems(ciColName).Text)
					'
				Catch ex As Exception
					MsgBox("An error occurred while deleting this file:" _
						& vbNewLine & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Deleting File")
				End Try
				'
				If Not Me.ItemIsMonitored(lvItem.Index) Then
					lvItem.Remove()
				End If
				'
			Next

		Catch ex As Exception
			MsgBox("An error occurred while performing this action:" _
				& vbNewLine & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Performing Action")
		Finally
			Call ConfigureFileListGridMenu()
			SS_Grid.Text = csStat_Grid & lv5.Items.Count.ToString
		End Try

	End Sub

	Private Sub mnuFileListRtClick_OpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileList_OpenFolder.Click, mnuFileListRtClick_OpenFolder.Click
		'
		' --------------------------------------------------------------------------------
		' mnuFileListRtClick_OpenFolder_Click
		'
		' Description: Opens the current file folder for all currently selected items
		'    in the grid.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 04/19/14  Initial version
		'
		' --------------------------------------------------------------------------------
		Dim lstPaths As List(Of String)
		Dim lvItem As ListViewItem
		Dim sUniquePath As String
		'
		Try
			'
			' Loop throughout selection and compile a list of distinct paths
			'
			lstPaths = New List(Of String)
			'
			For Each lvItem In lv5.SelectedItems
				'
				If Not lstPaths.Contains(lvItem.SubItems(ciColPath).Text) Then _
					lstPaths.Add(lvItem.SubItems(ciColPath).Text)
				'
			Next
			'
			If lstPaths.Count > 10 Then
				'
				If MsgBox("You have selected " & lstPaths.Count.ToString & " distinct folders to open.  This could take a long time." _
						& vbNewLine _
						& "Do you want to continue?" _
						, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Open Multiple Folders" _
					) <> MsgBoxResult.Yes Then
					Exit Sub
				End If
				'
			End If
			'
			For Each sUniquePath In lstPaths
				Call OpenFolder(sUniquePath)
			Next
			'
		Catch ex As Exception
			MsgBox("An error occurred while opening folders:" _
				& vbNewLine & "Description: " & ex.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error Opening Folders")
		End Try

	End Sub

	Private Sub lv5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv5.DoubleClick
		'
		' --------------------------------------------------------------------------------
		' lv5_DoubleClick
		'
		' Description: This handler is called when the user double-clicks to view
		'   what is being checksummed.
		'
		' Parameters: sender: Object that sends this message
		'             e: Event information
		'
		' Assumptions: None.
		'
		' Returns: Nothing of value.
		'
		' Modification history:
		'
		' Date      Reason
		' 06/12/03  Modified call to OpenFile to reflect new functionality
		'
		' --------------------------------------------------------------------------------
		'
		Try
			' Only the first selected row is opened, and any error is silently ignored.
			If lv5.SelectedItems.Count > 0 Then
				OpenFile( _
					Me.Handle.ToInt32, _
					lv5.SelectedItems.Item(0).SubItems(ciColPath).Text & lv5.SelectedItems.Item(0).SubItems(ciColName).Text, _
					"", _
					"C:\", _
					AppWinStyle.NormalFocus, _
					True _
				)
			End If
		Catch ex As Exception

		End Try

	End Sub

    Private Sub oFSW_FileCreated(ByVal sFilePathAndName As String) Handles oFSW.FileCreated
        '
        ' --------------------------------------------------------------------------------
        ' oFSW_FileCreated
        '
        ' Description: This FileSystemWatcher callback adds a file that's been created
        '   to the file grid and logs the event.
        '
        ' Parameters: sFilePathAndName - path and filename of the file to add to the grid
        '
        ' Assumptions: None.
        '
        ' Returns: Nothing.
        '
        ' Modification history:
        '
        ' Date      Reason
        ' 06/18/09  Added this header
        ' 06/19/09  Enhanced the message flow as well as speed/reliability.
        '
        ' --------------------------------------------------------------------------------
        '
        Static lvItem As ListViewItem = Nothing
        ' Static locals keep their values between calls, so they are cleared before each use
        ' below.
        Static sMD5 As String = ""
        Static sSize As String = ""
        '
        Try

            Dim mdCallback As New delsubFileSystemWatchCallback_AddRemoveChange(AddressOf oFSW_FileCreated)

            '
            ' If the calling thread is not the owner of this object's message loop,
            ' then this method should invoke itself to the thread that owns the message loop
            '
            If lvMonitor.InvokeRequired Then
                Me.Invoke(mdCallback, New Object() {sFilePathAndName})
                Exit Sub
            End If
            '
            '
            ' This is a code fix for the FileSystemWatcher object, which has a tendency to
            '   fire multiple events for the same file in a short amount of time, thus
            '   turning a simple create event into a double create event (on the same file).
            '
            If (msFSW_Add_LastFile = sFilePathAndName) And (Timer - mfFSW_Add_LastTimer < 0.15) Then
                Exit Sub
            End If

            sMD5 = ""
            sSize = ""

            ' If AddFileToGrid returns Nothing, the next line throws and the empty Catch ends the
            ' call with nothing logged.
            lvItem = AddFileToGrid(sFilePathAndName, True, csIcon_MonitoredFile)
            sMD5 = lvItem.SubItems(ciColMD5).Text
            sSize = lvItem.SubItems(ciColSize).Text
            ' The size is formatted only when the cell holds a number; any other text is logged as
            ' it stands.
            If IsNumeric(sSize) Then sSize = FileSizeDynamicText(sSize, True)
            '
            ' Float the recent file to the top of the list for viewing purposes
            '
            FloatRecentFilesToTop(FSWEventType.Create, lvItem)
            '
            ' If currently logging and logging is enabled for this action, log it!
            '
            If (mnuLogging.CheckState = CheckState.Checked) Then
                If (mnuLogEvent_Created.CheckState = CheckState.Checked) Then
                    frmLogging.CreateEventLogEntry( _
                        enFileEventType.Create, _
                        sFilePathAndName, _
                        sMD5, _
                        sSize, _
                        "", _
                        "", _
                        "" _
                    )
                End If
            End If
            '
            ' Mark the last add time
            '
            mfFSW_Add_LastTimer = Timer
            msFSW_Add_LastFile = sFilePathAndName
            '
            ' For some reason, you normally get a changed file event after a created
            ' event, so let's do a little optimizing below:
            '
            ' Mark the last change time and file so that we don't compute checksum twice
            '
            mfFSW_Change_LastTimer = Timer
            msFSW_Change_LastFile = sFilePathAndName

        Catch ex As Exception

        End Try

    End Sub

    Private Sub oFSW_FileChanged(ByVal sFilePathAndName As String) Handles oFSW.FileChanged
        '
        ' --------------------------------------------------------------------------------
        ' oFSW_FileChanged
        '
        ' Description: This FileSystemWatcher callback tries to find a file that's been
        '   changed; if found, then it recalculates its data.
        '
        ' Parameters: sFilePathAndName - path and filename of the file to recalculate
        '
        ' Assumptions: None.
        '
        ' Returns: Nothing of value.
        '
        ' Modification history:
        '
        ' Date      Reason
        ' 07/01/09  Added this header
        ' 07/02/09  Added close bracket for If Then statement, which was missing
        '          (whoooops!)
        '
        ' --------------------------------------------------------------------------------
        '
        Static sMD5Before As String = ""
        Static sMD5After As String = ""
        Static sSizeBefore As String = ""
        Static sSizeAfter As String = ""
        Dim lvChangedItem As ListViewItem
        '
        Try

            Dim mdCallback As New delsubFileSystemWatchCallback_AddRemoveChange(AddressOf oFSW_FileChanged)

            '
            ' If the calling thread is not the owner of this object's message loop,
            ' then this method should invoke itself to the thread that owns the message loop
            '
            If lvMonitor.InvokeRequired Then
                Me.Invoke(mdCallback, New Object() {sFilePathAndName})
                Exit Sub
            End If
            '
            If mbRecalcInProg Then Exit Sub
            If mbFSWChangeInProg Then Exit Sub
            '
            ' This is a code fix for the FileSystemWatcher object, which has a tendency to
            '   fire multiple events for the same file in a short amount of time, thus
            '   turning a simple change event into a double change event (on the same file).
            '
            If (msFSW_Change_LastFile = sFilePathAndName) And (Timer - mfFSW_Change_LastTimer < 0.15) Then
                Exit Sub
            End If
            '
            ' We're getting called late; make sure the file actually exists
            '
            If File.Exists(sFilePathAndName) Then
                '
                ' Mark the current thread changing the grid.
                '
                mbFSWChangeInProg = True
                '
                ' Evaluate each line of the grid for current path and filename
                '
                sMD5Before = ""
                sSizeBefore = ""
                sMD5After = ""
                sSizeAfter = ""
                '
                For Each lvChangedItem In lv5.Items
                    '
                    If lvChangedItem.SubItems.Item(ciColPath).Text & lvChangedItem.SubItems.Item(ciColName).Text = sFilePathAndName Then
                        '
                        ' We found a match; record its starting time and size
                        '
                        sMD5Before = lvChangedItem.SubItems(ciColMD5).Text
                        ' With several matching rows, the before/after values logged are those of
                        ' the last match.
                        sSizeBefore = lvChangedItem.SubItems(ciColSize).Text
                        If IsNumeric(sSizeBefore) Then sSizeBefore = FileSizeDynamicText(sSizeBefore, True)
                        '
                        ' Recompute the file
                        '
                        Call CalculateLineData(lvChangedItem)
                        '
                        ' Record the ending time and size
                        '
                        sMD5After = lvChangedItem.SubItems(ciColMD5).Text
                        sSizeAfter = lvChangedItem.SubItems(ciColSize).Text
                        If IsNumeric(sSizeAfter) Then sSizeAfter = FileSizeDynamicText(sSizeAfter, True)
                        '
                        ' Float the recent file to the top of the list for viewing purposes
                        '
                        FloatRecentFilesToTop(FSWEventType.Change, lvChangedItem)
                        '
                    End If
                    '
                Next
                '
                ' If logging is enabled and checksums/sizes/whatever are different,
                '   write an entry.
                '
                If mnuLogging.CheckState = CheckState.Checked Then
                    If mnuLogEvent_Changed.CheckState = CheckState.Checked Then
                        '
                        If (sMD5Before <> sMD5After) Or ((sMD5Before = "") Or (sMD5After = "")) Then
                            '
                            frmLogging.CreateEventLogEntry( _
                                enFileEventType.Change, _
                                sFilePathAndName, _
                                sMD5Before, _
                                sSizeBefore, _
                                "", _
                                sMD5After, _
                                sSizeAfter _
                            )
                            '
                        End If
                        '
                    End If
                End If
                '
                mfFSW_Change_LastTimer = Timer
                msFSW_Change_LastFile = sFilePathAndName
                '
            End If

        Catch ex As Exception
            '
        Finally
            ' This Finally runs on every exit from the Try, including the Invoke hand-off and the
            ' early Exit Sub lines above.
            mbFSWChangeInProg = False
        End Try

    End Sub

End Class
