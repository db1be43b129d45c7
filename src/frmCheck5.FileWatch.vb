' Keeps the lv5 grid in step with rename and delete notifications from the file watcher, and can
' log each event. Each handler first marshals itself onto the UI thread. It then drops a repeat of
' the same path that arrives within a short window. Next it finds the matching row by joining its
' path and name subitems, updates or removes that row, and writes a log entry if both logging menu
' items are checked. The handlers share form-level last-file and last-timer fields, and the rename
' handler also seeds the change-tracking pair with the new name.
Option Strict On
Option Explicit On

Partial Public Class frmCheck5
  Inherits System.Windows.Forms.Form

#Region " Event Monitoring: FileWatch "
  Private Sub oFSW_FileRenamed(ByVal sOldFilePathAndName As String, ByVal sNewFilePathAndName As String) Handles oFSW.FileRenamed
    Try
      Static sDestMD5 As String = ""
      Static sDestSize As String = ""

      Dim oLI As ListViewItem

      ' The check is made on lvMonitor, but Invoke runs on the form's thread. The call repeats
      ' this method there with the same arguments, and that repeat takes the Else branch.
      If lvMonitor.InvokeRequired Then
        Dim d As New delsubFileSystemWatchCallback_Rename(AddressOf oFSW_FileRenamed)
        Me.Invoke(d, New Object() {sOldFilePathAndName, sNewFilePathAndName})
      Else
        ' render change events
        If msFSW_Rename_LastFile = sOldFilePathAndName And (Timer() - mfFSW_Rename_LastTimer) < 0.5 Then
          ' Timer() counts seconds since midnight, so an event for the same old path within 0.5 s
          ' of the last recorded one is ignored.
          Exit Sub
        End If

        ' effect here
        sDestMD5 = ""
        sDestSize = ""
        ' The loop does not stop at a match, so every row with the same path is updated. If no row
        ' matches, the MD5 and size stay "" and the log entry is still written.
        For Each oLI In lv5.Items
          ' this is the renamed item, full path and name
          If String.Concat(oLI.SubItems(ciColPath).Text, oLI.SubItems(ciColName).Text) = sOldFilePathAndName Then
            ' found it, change info
            oLI.SubItems(ciColPath).Text = FilePathFromPathAndName(sNewFilePathAndName, True)
            oLI.SubItems(ciColName).Text = FileNameFromPathAndName(sNewFilePathAndName)
            ' The MD5 and size are read after this call, so they describe the row once it has its
            ' new path and name.
            Call CalculateLineData(oLI)
            sDestMD5 = oLI.SubItems(ciColMD5).Text
            sDestSize = oLI.SubItems(ciColSize).Text
            ' Only numeric text is reformatted; any other size text goes to the log unchanged.
            If IsNumeric(sDestSize) Then
              sDestSize = FileSizeDynamicText(sDestSize, True)
            End If
            Call FloatRecentFilesToTop(FSWEventType.Rename, oLI)
          End If
        Next oLI

        If (mnuLogging.CheckState = CheckState.Checked) AndAlso _
           (mnuLogEvent_Renamed.CheckState = CheckState.Checked) Then
          Call frmLogging.CreateEventLogEntry(enFileEventType.Rename, sOldFilePathAndName, sDestMD5, sDestSize, sNewFilePathAndName, "", "")
        End If

        ' record events
        mfFSW_Rename_LastTimer = Timer()
        ' The timers are stamped after the work is done, so the next window starts from the end of
        ' this event.
        msFSW_Rename_LastFile = sOldFilePathAndName
        mfFSW_Change_LastTimer = Timer()
        msFSW_Change_LastFile = sNewFilePathAndName
      End If
    Catch excp As Exception
    End Try

  End Sub

  Private Sub oFSW_FileDeleted(ByVal sFilePathAndName As String) Handles oFSW.FileDeleted
    Try
      Static sDestMD5 As String = ""
      Static sDestSize As String = ""

      Dim oLI As ListViewItem

      If lvMonitor.InvokeRequired Then
        Dim d As New delsubFileSystemWatchCallback_AddRemoveChange(AddressOf oFSW_FileDeleted)
        Me.Invoke(d, New Object() {sFilePathAndName})
      Else
        ' render change events
        If msFSW_Delete_LastFile = sFilePathAndName And (Timer() - mfFSW_Delete_LastTimer) < 0.15 Then
          ' Repeats of a delete use a shorter window than renames, 0.15 s.
          Exit Sub
        End If

        ' effect here
        sDestMD5 = ""
        sDestSize = ""
        For Each oLI In lv5.Items
          ' this is the deleted item, full path and name
          If String.Concat(oLI.SubItems(ciColPath).Text, oLI.SubItems(ciColName).Text) = sFilePathAndName Then
            ' found it, change info
            sDestMD5 = oLI.SubItems(ciColMD5).Text
            sDestSize = oLI.SubItems(ciColSize).Text
            If IsNumeric(sDestSize) Then
              sDestSize = FileSizeDynamicText(sDestSize, True)
            End If
            ' With the option checked, the row stays and is passed on with the Delete type;
            ' otherwise the row is removed.
            If tsmiMoveLastModFileToTopOfListToolStripMenuItem.CheckState = CheckState.Checked Then
              Call FloatRecentFilesToTop(FSWEventType.Delete, oLI)
            Else
              oLI.Remove()
            End If
            ' The status text is refreshed with the current row count after each match.
            SS_Grid.Text = csStat_Grid & Me.lv5.Items.Count.ToString
          End If
        Next oLI

        If (mnuLogging.CheckState = CheckState.Checked) AndAlso _
           (mnuLogEvent_Deleted.CheckState = CheckState.Checked) Then
          Call frmLogging.CreateEventLogEntry(enFileEventType.Delete, sFilePathAndName, sDestMD5, sDestSize, "", "", "")
        End If

        ' record events
        mfFSW_Delete_LastTimer = Timer()
        msFSW_Delete_LastFile = sFilePathAndName
      End If
    Catch excp As Exception
    End Try

  End Sub

  ''' <summary>
  ''' Watcher errors are received and then ignored.
  ''' </summary>
  Private Sub oFSW_FileWatchError(ByVal sErrMsg As String) Handles oFSW.FileWatchError
    Try
    Catch excp As Exception
    End Try
  End Sub
#End Region ' Event Monitoring: FileWatch

  Private Enum FSWEventType As Integer
    Create = 0
    Change = 1
    Rename = 2
    Delete = 3
  End Enum

  Private Structure FloatFiles
    Public sFilePathAndName As String
    Public sOldIconImageKey As String
    Public dResetAt As DateTime
    Public enEventType As FSWEventType
    Public sText As String
  End Structure

  ''' <summary>
  ''' These signatures match the two handlers, so each handler can wrap itself for Invoke.
  ''' </summary>
  Friend Delegate Sub delsubFileSystemWatchCallback_AddRemoveChange(ByVal sFilePathAndName As String)
  Friend Delegate Sub delsubFileSystemWatchCallback_Rename(ByVal sOldName As String, ByVal sNewName As String)

End Class
