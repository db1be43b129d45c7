''' <summary>
''' Watches folders for file-system changes, keeping one FileSystemWatcher per added folder in
''' lstFSW and forwarding each watcher's events as simple path-based events. AddFolderToMonitor
''' creates, configures and registers a watcher. The removal, lookup and ChangeHostedFolder methods
''' find a watcher by comparing its Path exactly with the folder string given, so callers must pass
''' the same string they added. Every watcher shares the same private handlers, so an event
''' identifies its folder only through the path it carries.
''' </summary>
Class clsFileSystemWatch

    ''' <summary>
    ''' Holds only the most recently created watcher; the other methods search lstFSW instead.
    ''' </summary>
    Friend oFSW As System.IO.FileSystemWatcher
    Friend lstFSW As New List(Of System.IO.FileSystemWatcher)

    Friend Event FileCreated(ByVal sFullPath As String)
    Friend Event FileDeleted(ByVal sFilePath As String)
    Friend Event FileChanged(ByVal sFullPath As String)
    Friend Event FileRenamed(ByVal sOldFileName As String, ByVal sNewFileName As String)
    Friend Event FileWatchError(ByVal sErrMsg As String)

    ''' <summary>
    ''' A folder that does not exist, or any exception during setup, returns the function's default
    ''' of False. An empty filter becomes *.* so every file name matches. Adding the same folder
    ''' twice creates a second watcher, and both then raise every event.
    ''' </summary>
    Friend Function AddFolderToMonitor(ByVal sFolder As String, ByVal sFilter As String) As Boolean
        Try
            If System.IO.Directory.Exists(sFolder) = True Then
                If sFilter = "" Then
                    sFilter = "*.*"
                End If
                oFSW = New System.IO.FileSystemWatcher

                With oFSW
                    .NotifyFilter = IO.NotifyFilters.FileName Or IO.NotifyFilters.DirectoryName Or
                                     IO.NotifyFilters.Attributes Or IO.NotifyFilters.Size Or
                                     IO.NotifyFilters.LastWrite Or
                                     IO.NotifyFilters.CreationTime Or IO.NotifyFilters.Security
                    .Path = sFolder
                    .Filter = sFilter
                    ' Subfolders are watched too, so the paths raised can lie below sFolder.
                    .IncludeSubdirectories = True
                    AddHandler .Changed, AddressOf oFSW_Changed
                    AddHandler .Created, AddressOf oFSW_Created
                    AddHandler .Renamed, AddressOf oFSW_Renamed
                    AddHandler .Deleted, AddressOf oFSW_Deleted
                    AddHandler .Error, AddressOf oFSW_Error
                    ' Events start only here, after path, filter and handlers are in place.
                    .EnableRaisingEvents = True
                End With
                lstFSW.Add(oFSW)
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Friend Function RemoveFolderFromMonitor(ByVal sFolder As String) As Boolean
        Dim oFSW As System.IO.FileSystemWatcher
        Dim bRetVal As Boolean = False
        Try
            ' Only the first watcher with a matching path is stopped and removed, and the loop
            ' exits right after Remove so enumeration does not continue over the changed list.
            For Each oFSW In lstFSW
                If oFSW.Path = sFolder Then
                    oFSW.EnableRaisingEvents = False
                    lstFSW.Remove(oFSW)
                    oFSW = Nothing
                    bRetVal = True
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
        Return bRetVal
    End Function
    Friend Function RemoveAllFoldersFromMonitor() As Boolean
        Dim oFSW As System.IO.FileSystemWatcher
        Dim ex As Exception
        Dim bRetVal As Boolean = False
        Try
            ' Each watcher is stopped before the list is cleared, and True is returned even when
            ' the list was already empty.
            For Each oFSW In lstFSW
                oFSW.EnableRaisingEvents = False
                oFSW = Nothing
            Next
            lstFSW.Clear()
            bRetVal = True
        Catch ex
        End Try
        Return bRetVal
    End Function
    ''' <summary>
    ''' Returns Nothing when no watcher's Path equals sFolder.
    ''' </summary>
    Friend Function MonitorObjFromPath(ByVal sFolder As String) As System.IO.FileSystemWatcher
        Dim oFSW As System.IO.FileSystemWatcher
        Dim oRetVal As System.IO.FileSystemWatcher = Nothing
        Try
            For Each oFSW In lstFSW
                If oFSW.Path = sFolder Then
                    oRetVal = oFSW
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
        Return oRetVal
    End Function
    Friend Function ChangeHostedFolder(ByVal sFolder_From As String, ByVal sFolder_To As String) As Boolean
        Dim bRetVal As Boolean = False
        Dim oFSW As System.IO.FileSystemWatcher
        Try
            oFSW = MonitorObjFromPath(sFolder_From)
            If Not IsNothing(oFSW) Then
                ' Events are paused while the path is swapped, then resumed. If setting the new
                ' path throws, raising stays off and the result is False.
                oFSW.EnableRaisingEvents = False
                oFSW.Path = sFolder_To
                oFSW.EnableRaisingEvents = True
                bRetVal = True
            Else
                bRetVal = False
            End If
        Catch ex As Exception
        End Try
        Return bRetVal
    End Function
    Private Sub oFSW_Created(sender As Object, e As System.IO.FileSystemEventArgs)
        On Error Resume Next
        RaiseEvent FileCreated(e.FullPath)
    End Sub
    Private Sub oFSW_Changed(sender As Object, e As System.IO.FileSystemEventArgs)
        On Error Resume Next
        RaiseEvent FileChanged(e.FullPath)
    End Sub
    Private Sub oFSW_Renamed(sender As Object, e As System.IO.RenamedEventArgs)
        On Error Resume Next
        RaiseEvent FileRenamed(e.OldFullPath, e.FullPath)
    End Sub
    Private Sub oFSW_Deleted(sender As Object, e As System.IO.FileSystemEventArgs)
        On Error Resume Next
        RaiseEvent FileDeleted(e.FullPath)
    End Sub
    ''' <summary>
    ''' Passes on only the exception's message text.
    ''' </summary>
    Private Sub oFSW_Error(sender As Object, e As System.IO.ErrorEventArgs)
        On Error Resume Next
        RaiseEvent FileWatchError(e.GetException.Message)
    End Sub
End Class
