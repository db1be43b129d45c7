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

        liItem = lv5.Items.Add(csIconSpacePad & sIconKey, sIconKey)
        For iCol = 1 To lv5.Columns.Count - 1
            liItem.SubItems.Add("")
        Next
        liItem.SubItems(ciColPath).Text = FilePathFromPathAndName(sFilePathAndName, True)
        liItem.SubItems(ciColName).Text = FileNameFromPathAndName(sFilePathAndName)
        CalculateLineData(liItem)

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
    ''' Fills the row's checksum, size in bytes, dates and attributes from its file. Reading the
    ''' file can raise the watcher's change event; oFSW_FileChanged ignores it while
    ''' mbRecalcInProg is set.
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

#End Region

End Class
