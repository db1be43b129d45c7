' Lets the user view and edit the attributes of a batch of files at once, with each attribute
' shown as a three-state check box. ImportFileList reads every file's attributes into loFileInfo.
' It sets each box to Checked, Unchecked or Indeterminate depending on whether all, none or some
' of the files carry that flag, and sets mbDataLoading so the change handlers ignore these
' updates. User edits to the read-only, hidden, system, archive and content-indexed boxes set
' mbDataChanged, which the close, cancel and save paths check before dropping work. Saving
' rebuilds each loaded file's attribute mask from those five boxes plus the file's other current
' flags, writes it when it differs, and can refresh the matching row in frmCheck5's list view.
Option Explicit On
Option Strict On 
Imports System.IO
Public Class frmFileAttribs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shown in lblAttributeDescription when the form loads and again whenever the mouse moves over
    ''' the gbAttributes group box itself.
    ''' </summary>
    Const csDefaultQuickHelp As String = "Pass your mouse over attribute check boxes for a detailed " & _
                                         "description of what that attribute is used for."


    ''' <summary>
    ''' Holds one FileInfo per imported path, in the order given. It is cleared at each import and
    ''' walked by the save step, so save only ever touches the latest batch.
    ''' </summary>
    Dim loFileInfo As New List(Of System.IO.FileInfo)

    ''' <summary>
    ''' True only while ImportFileList is setting check states, so the CheckedChanged handlers do
    ''' not mistake those programmatic changes for user edits.
    ''' </summary>
    Dim mbDataLoading As Boolean = False
    ''' <summary>
    ''' Set by the five CheckedChanged handlers. Cleared after an import, when the user confirms
    ''' discarding, and after a save in which no file failed. Read by the close, cancel and save
    ''' paths to decide whether to prompt.
    ''' </summary>
    Dim mbDataChanged As Boolean = False

    ''' <summary>
    ''' Copied from the ImportFileList argument. It decides whether a save also rewrites the
    ''' attribute column of matching rows in frmCheck5.lv5.
    ''' </summary>
    Dim mbFilesFromLVGrid As Boolean = True

    ''' <summary>
    ''' Any exception in either step is caught and ignored, so a failure to restore dimensions or to
    ''' share the tooltip does not stop the form from loading.
    ''' </summary>
    Private Sub frmFileAttribs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            oSettings.RegRecallFormDimensions(Me) ' get user settings of dimensions from the registry or set reasonable defaults.

            lblAttributeDescription.Text = csDefaultQuickHelp ' this is initialized here by default

            ' When we need to display tooltip text, the global tooltip object is called:
            Me.ToolTip = frmCheck5.ToolTip
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' btnCancel and btnSaveFileAttribs also call this directly with Nothing for sender and e. They
    ''' clear mbDataChanged first, so only a real close reaches the prompt, whose No cancels it.
    ''' </summary>
    Private Sub frmFileAttribs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' Dimensions are stored before the unsaved-changes prompt, so they are recorded even
            ' when the close is then called off.
            oSettings.RegStoreFormDimensions(Me) ' record user settings of dimensions to the registry.

            If mbDataChanged Then
                If MsgBox("You have altered one or more file attributes without saving your changes." & vbCrLf & _
                          "Are you sure you want to exit this window?", _
                          MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Cancel Changes?") = MsgBoxResult.Yes Then
                    ' Yes discards the edits. Clearing the flag lets the close continue and keeps
                    ' a later close from asking again.
                    mbDataChanged = False
                Else
                    e.Cancel = True
                End If
            Else
                ' With nothing unsaved, the window is hidden. When btnCancel or btnSaveFileAttribs
                ' call this directly, no close event is under way, so this Hide is what takes the
                ' window off screen.
                Me.Hide()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the given files and sets the attribute check boxes from their combined attributes.
    ''' </summary>
    ''' <remarks>
    ''' Example:
    ''' Dim lsFiles As String() = New String() {"C:\Temp\File1.txt", "C:\Temp\File2.txt"}
    ''' ImportFileList(lsFiles, True)
    ''' </remarks>
    ''' <param name="asFilePathAndName">Combined file paths and names.</param>
    ''' <param name="bFilesFromLVGrid">True if the files come from the main list view.</param>
    Friend Sub ImportFileList(ByVal asFilePathAndName() As String, ByRef bFilesFromLVGrid As Boolean)
        Try
            Dim liReadOnlyFileCount As Int32 = 0
            Dim liReadWriteFileCount As Int32 = 0

            Dim liHiddenFileCount As Int32 = 0
            Dim liNormalFileCount As Int32 = 0

            Dim liSystemFileCount As Int32 = 0
            Dim liNonSystemFileCount As Int32 = 0

            Dim liArchivedFileCount As Int32 = 0
            Dim liNonArchivedFileCount As Int32 = 0

            Dim liContentIndexedFileCount As Int32 = 0
            Dim liNonContentIndexedFileCount As Int32 = 0

            Dim liCompressedFileCount As Int32 = 0
            Dim liNonCompressedFileCount As Int32 = 0

            Dim liTemporaryFileCount As Int32 = 0
            Dim liNonTemporaryFileCount As Int32 = 0

            Dim liEncryptedFileCount As Int32 = 0
            Dim liNonEncryptedFileCount As Int32 = 0

            Dim liOfflineFileCount As Int32 = 0
            Dim liNonOfflineFileCount As Int32 = 0

            Dim liReparsePointFileCount As Int32 = 0
            Dim liNonReparsePointFileCount As Int32 = 0

            Dim liSparseFileCount As Int32 = 0
            Dim liNonSparseFileCount As Int32 = 0

            Dim liDeviceFileCount As Int32 = 0
            Dim liNonDeviceFileCount As Int32 = 0

            ' Drops the previous batch so that save works only on the files imported now.
            loFileInfo.Clear()

            mbDataLoading = True ' flag turns off the file attribute change monitor 

            ' Stored in the field for the save step. The ByRef argument is only read here, never
            ' assigned.
            mbFilesFromLVGrid = bFilesFromLVGrid

            For i As Int32 = 0 To UBound(asFilePathAndName)

                ' If reading a path or its attributes raises an error, control jumps to the Catch
                ' below. The check boxes then keep their earlier states, while the FileInfo
                ' entries added so far stay in loFileInfo.
                loFileInfo.Add(My.Computer.FileSystem.GetFileInfo(asFilePathAndName(i)))


                ' The With block works on the entry just added, which is always the last one in
                ' the list.
                With loFileInfo(loFileInfo.Count - 1)

                    'Get the current file attributes in the loFileInfo + store attributes at this file's index
                    Dim loAttribs As FileAttributes = .Attributes

                    'Read-only:
                    If (loAttribs And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                        liReadOnlyFileCount += 1
                    Else
                        liReadWriteFileCount += 1
                    End If

                    'Hidden:
                    If (loAttribs And FileAttributes.Hidden) = FileAttributes.Hidden Then
                        liHiddenFileCount += 1
                    Else
                        liNormalFileCount += 1
                    End If

                    'System:
                    If (loAttribs And FileAttributes.System) = FileAttributes.System Then
                        liSystemFileCount += 1
                    Else
                        liNonSystemFileCount += 1
                    End If

                    'Archived:
                    If (loAttribs And FileAttributes.Archive) = FileAttributes.Archive Then
                        liArchivedFileCount += 1
                    Else
                        liNonArchivedFileCount += 1
                    End If

                    'Content indexed:
                    If (loAttribs And FileAttributes.NotContentIndexed) = FileAttributes.NotContentIndexed Then
                        ' The flag tested is NotContentIndexed, so the counts are inverted: a file
                        ' with it set counts as not indexed, and a checked chkContentIndexed means
                        ' the files are indexed.
                        liNonContentIndexedFileCount += 1
                    Else
                        liContentIndexedFileCount += 1
                    End If

                    'Compressed:
                    If (loAttribs And FileAttributes.Compressed) = FileAttributes.Compressed Then
                        ' Compressed and the flags that follow are counted only for display. The
                        ' save step copies these bits from each file as they are and never reads
                        ' their check boxes.
                        liCompressedFileCount += 1
                    Else
                        liNonCompressedFileCount += 1
                    End If

                    'Temporary:
                    If (loAttribs And FileAttributes.Temporary) = FileAttributes.Temporary Then
                        liTemporaryFileCount += 1
                    Else
                        liNonTemporaryFileCount += 1
                    End If

                    'Encrypted:
                    If (loAttribs And FileAttributes.Encrypted) = FileAttributes.Encrypted Then
                        liEncryptedFileCount += 1
                    Else
                        liNonEncryptedFileCount += 1
                    End If

                    'Offline:
                    If (loAttribs And FileAttributes.Offline) = FileAttributes.Offline Then
                        liOfflineFileCount += 1
                    Else
                        liNonOfflineFileCount += 1
                    End If

                    'Contains reparse point:
                    If (loAttribs And FileAttributes.ReparsePoint) = FileAttributes.ReparsePoint Then
                        liReparsePointFileCount += 1
                    Else
                        liNonReparsePointFileCount += 1
                    End If

                    'Is a files spase file?:
                    If (loAttribs And FileAttributes.SparseFile) = FileAttributes.SparseFile Then
                        liSparseFileCount += 1
                    Else
                        liNonSparseFileCount += 1
                    End If

                    'Reserved for future os use.
                    If (loAttribs And FileAttributes.Device) = FileAttributes.Device Then
                        liDeviceFileCount += 1
                    Else
                        liNonDeviceFileCount += 1
                    End If
                End With
            Next


            'Apply collected file attributes count to current check boxes:
            If liReadOnlyFileCount = loFileInfo.Count Then
                ' Every box below follows this rule. Because the two counts of a pair add up to
                ' loFileInfo.Count, only one of the first two branches can match when any file was
                ' loaded.
                chkReadOnly.CheckState = CheckState.Checked
            ElseIf liReadWriteFileCount = loFileInfo.Count Then
                chkReadOnly.CheckState = CheckState.Unchecked
            Else
                ' Indeterminate is what lets save keep each file's own read-only bit instead of
                ' forcing one value onto all the files.
                chkReadOnly.CheckState = CheckState.Indeterminate
            End If

            If liHiddenFileCount = loFileInfo.Count Then
                chkHidden.CheckState = CheckState.Checked
            ElseIf liNormalFileCount = loFileInfo.Count Then
                chkHidden.CheckState = CheckState.Unchecked
            Else
                chkHidden.CheckState = CheckState.Indeterminate
            End If

            If liSystemFileCount = loFileInfo.Count Then
                chkSystem.CheckState = CheckState.Checked
            ElseIf liNonSystemFileCount = loFileInfo.Count Then
                chkSystem.CheckState = CheckState.Unchecked
            Else
                chkSystem.CheckState = CheckState.Indeterminate
            End If

            If liArchivedFileCount = loFileInfo.Count Then
                chkArchive.CheckState = CheckState.Checked
            ElseIf liNonArchivedFileCount = loFileInfo.Count Then
                chkArchive.CheckState = CheckState.Unchecked
            Else
                chkArchive.CheckState = CheckState.Indeterminate
            End If

            If liContentIndexedFileCount = loFileInfo.Count Then
                chkContentIndexed.CheckState = CheckState.Checked
            ElseIf liNonContentIndexedFileCount = loFileInfo.Count Then
                ' Unchecked here means every loaded file has NotContentIndexed set.
                chkContentIndexed.CheckState = CheckState.Unchecked
            Else
                chkContentIndexed.CheckState = CheckState.Indeterminate
            End If

            If liCompressedFileCount = loFileInfo.Count Then
                chkCompressed.CheckState = CheckState.Checked
            ElseIf liNonCompressedFileCount = loFileInfo.Count Then
                chkCompressed.CheckState = CheckState.Unchecked
            Else
                chkCompressed.CheckState = CheckState.Indeterminate
            End If

            If liTemporaryFileCount = loFileInfo.Count Then
                chkTemporary.CheckState = CheckState.Checked
            ElseIf liNonTemporaryFileCount = loFileInfo.Count Then
                chkTemporary.CheckState = CheckState.Unchecked
            Else
                chkTemporary.CheckState = CheckState.Indeterminate
            End If

            If liEncryptedFileCount = loFileInfo.Count Then
                Encrypted.CheckState = CheckState.Checked
            ElseIf liNonEncryptedFileCount = loFileInfo.Count Then
                Encrypted.CheckState = CheckState.Unchecked
            Else
                Encrypted.CheckState = CheckState.Indeterminate
            End If

            If liOfflineFileCount = loFileInfo.Count Then
                chkOffline.CheckState = CheckState.Checked
            ElseIf liNonOfflineFileCount = loFileInfo.Count Then
                chkOffline.CheckState = CheckState.Unchecked
            Else
                chkOffline.CheckState = CheckState.Indeterminate
            End If

            If liReparsePointFileCount = loFileInfo.Count Then
                chkReparsePoint.CheckState = CheckState.Checked
            ElseIf liNonReparsePointFileCount = loFileInfo.Count Then
                chkReparsePoint.CheckState = CheckState.Unchecked
            Else
                chkReparsePoint.CheckState = CheckState.Indeterminate
            End If

            If liSparseFileCount = loFileInfo.Count Then
                chkSparseFile.CheckState = CheckState.Checked
            ElseIf liNonSparseFileCount = loFileInfo.Count Then
                chkSparseFile.CheckState = CheckState.Unchecked
            Else
                chkSparseFile.CheckState = CheckState.Indeterminate
            End If

            If liDeviceFileCount = loFileInfo.Count Then
                chkDevice.CheckState = CheckState.Checked
            ElseIf liNonDeviceFileCount = loFileInfo.Count Then
                chkDevice.CheckState = CheckState.Unchecked
            Else
                chkDevice.CheckState = CheckState.Indeterminate
            End If

        Catch ex As Exception
            ' The error text is shown, but the Finally below still clears both flags, so whatever
            ' states the boxes now hold are treated as unsaved-free.
            MsgBox("An error occurred while adding files to be altered: " & vbCrLf & _
                "Description: " & ex.Message, MsgBoxStyle.Exclamation, "File Import Problem")
        Finally
            mbDataChanged = False ' Freshly loaded data is unchanged.
            mbDataLoading = False ' flag turns on the file attribute change monitor 
        End Try
    End Sub

    ''' <summary>
    ''' Only this handler and the next four mark unsaved changes. Those five attributes are the only
    ''' ones the save step takes from the check boxes.
    ''' </summary>
    Private Sub chkReadOnly_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkReadOnly.CheckedChanged
        ' Ignore data load (also this can be thought of as a 'do not ignore data change check)
        ' THIS SHOULD BE EXECUTED AFTER ALL CODE IN THE EVENT:
        If Not mbDataLoading Then mbDataChanged = True ' There is unsaved data.
    End Sub

    Private Sub chkHidden_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkHidden.CheckedChanged
        ' Ignore data load (also this can be thought of as a 'do not ignore data change check)
        ' THIS SHOULD BE EXECUTED AFTER ALL CODE IN THE EVENT:
        If Not mbDataLoading Then mbDataChanged = True ' There is unsaved data.
    End Sub

    Private Sub chkSystem_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSystem.CheckedChanged
        ' Ignore data load (also this can be thought of as a 'do not ignore data change check)
        ' THIS SHOULD BE EXECUTED AFTER ALL CODE IN THE EVENT:
        If Not mbDataLoading Then mbDataChanged = True ' There is unsaved data.
    End Sub

    Private Sub chkArchive_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkArchive.CheckedChanged
        ' Ignore data load (also this can be thought of as a 'do not ignore data change check)
        ' THIS SHOULD BE EXECUTED AFTER ALL CODE IN THE EVENT:
        If Not mbDataLoading Then mbDataChanged = True ' There is unsaved data.
    End Sub

    ''' <summary>
    ''' Leaving this box Unchecked at save makes the save step set NotContentIndexed on every file.
    ''' </summary>
    Private Sub chkContentIndexed_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkContentIndexed.CheckedChanged
        ' Ignore data load (also this can be thought of as a 'do not ignore data change check)
        ' THIS SHOULD BE EXECUTED AFTER ALL CODE IN THE EVENT:
        If Not mbDataLoading Then mbDataChanged = True ' There is unsaved data.
    End Sub

    ''' <summary>
    ''' Prompts only when mbDataChanged is set. The flag is cleared before FormClosing is called, so
    ''' that call just hides the window without asking a second time.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Try
            If mbDataChanged Then
                If MsgBox("You have altered File Attributes without committing your changes." & vbCrLf & _
                         "Are you sure you want to exit without saving?", _
                         MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Cancel Changes?") = MsgBoxResult.Yes Then
                    mbDataChanged = False
                    frmFileAttribs_FormClosing(Nothing, Nothing)
                End If
            Else
                frmFileAttribs_FormClosing(Nothing, Nothing)
            End If
        Catch ex As Exception
            ' Any error is ignored and the window stays as it was.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Works in two stages: a Yes/No/Cancel confirmation, then a loop that writes each loaded
    ''' file's attributes. Yes saves, No discards the edits and hides the window through
    ''' FormClosing, and Cancel leaves everything as it is.
    ''' </summary>
    Private Sub btnSaveFileAttribs_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveFileAttribs.Click
        Dim loNewAttribs As FileAttributes = CType(0, FileAttributes)

        ' There is nothing to write if no tracked box has changed since the last import or the
        ' last error-free save.
        If Not mbDataChanged Then
            MsgBox("There are no changed file attributes to save.", MsgBoxStyle.Information, "No Changes To Save")
            Exit Sub
        End If

        Dim lbYNC As MsgBoxResult
        Try
            lbYNC = MsgBox("Save changed file attributes to all files?", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, "Save File Attrributes?")
            If lbYNC = MsgBoxResult.Cancel Then
                Exit Sub
            ElseIf lbYNC = MsgBoxResult.No Then
                mbDataChanged = False
                frmFileAttribs_FormClosing(Nothing, Nothing)
                Exit Sub
            ElseIf lbYNC = MsgBoxResult.Yes Then
                ' Save the file attributes in this window...
            End If
        Catch ex As Exception
            Exit Sub
        End Try


        Try
            ' Counts files whose update raised an error. A file that no longer exists only
            ' produces a message and is not counted.
            Dim liErrTotal As Int32 = 0

            For Each loItem As System.IO.FileInfo In loFileInfo
                'change for each selected file:

                loNewAttribs = CType(0, FileAttributes)

                ' Each file gets its own Try, so one failure does not stop the rest. loNewAttribs
                ' was reset just above, so no bits carry over from the previous file.
                Try
                    If IO.File.Exists(loItem.FullName) Then

                        ' FileInfo caches attributes from its first read. Refresh reloads them, so
                        ' Indeterminate boxes keep the file's current on-disk bits rather than the
                        ' values seen at import.
                        loItem.Refresh()

                        'Apply begining state:
                        'Read-only:
                        If chkReadOnly.CheckState = CheckState.Checked OrElse _
                            (chkReadOnly.CheckState = CheckState.Indeterminate AndAlso (loItem.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly) Then _
                            loNewAttribs = loNewAttribs Or FileAttributes.ReadOnly

                        'Hidden:
                        If chkHidden.CheckState = CheckState.Checked OrElse _
                            (chkHidden.CheckState = CheckState.Indeterminate AndAlso (loItem.Attributes And FileAttributes.Hidden) = FileAttributes.Hidden) Then _
                            loNewAttribs = loNewAttribs Or FileAttributes.Hidden

                        'System:
                        If chkSystem.CheckState = CheckState.Checked OrElse _
                            (chkSystem.CheckState = CheckState.Indeterminate AndAlso (loItem.Attributes And FileAttributes.System) = FileAttributes.System) Then _
                            loNewAttribs = loNewAttribs Or FileAttributes.System

                        'Archived:
                        If chkArchive.CheckState = CheckState.Checked OrElse _
                            (chkArchive.CheckState = CheckState.Indeterminate AndAlso (loItem.Attributes And FileAttributes.Archive) = FileAttributes.Archive) Then _
                            loNewAttribs = loNewAttribs Or FileAttributes.Archive

                        'Content Indexing:
                        If chkContentIndexed.CheckState = CheckState.Unchecked OrElse _
                            (chkContentIndexed.CheckState = CheckState.Indeterminate AndAlso (loItem.Attributes And FileAttributes.NotContentIndexed) = FileAttributes.NotContentIndexed) Then _
                            loNewAttribs = loNewAttribs Or FileAttributes.NotContentIndexed


                        'Compression:
                        If (loItem.Attributes And FileAttributes.Compressed) = FileAttributes.Compressed Then _
                            loNewAttribs = loNewAttribs Or FileAttributes.Compressed

                        'Temporary:
                        If (loItem.Attributes And FileAttributes.Temporary) = FileAttributes.Temporary Then _
                            loNewAttribs = loNewAttribs Or FileAttributes.Temporary

                        'Encrypted:
                        If (loItem.Attributes And FileAttributes.Encrypted) = FileAttributes.Encrypted Then _
                            loNewAttribs = loNewAttribs Or FileAttributes.Encrypted

                        'Already offline:
                        If (loItem.Attributes And FileAttributes.Offline) = FileAttributes.Offline Then _
                            loNewAttribs = loNewAttribs Or FileAttributes.Offline

                        'Already a reparse point:
                        If (loItem.Attributes And FileAttributes.ReparsePoint) = FileAttributes.ReparsePoint Then _
                            loNewAttribs = loNewAttribs Or FileAttributes.ReparsePoint

                        'Already a sparse file:
                        If (loItem.Attributes And FileAttributes.SparseFile) = FileAttributes.SparseFile Then _
                            loNewAttribs = loNewAttribs Or FileAttributes.SparseFile

                        'Already a device location:
                        If (loItem.Attributes And FileAttributes.Device) = FileAttributes.Device Then _
                            loNewAttribs = loNewAttribs Or FileAttributes.Device

                        'Is a directory:
                        If (loItem.Attributes And FileAttributes.Directory) = FileAttributes.Directory Then _
                            loNewAttribs = loNewAttribs Or FileAttributes.Directory

                        'Is normal:
                        If (loItem.Attributes And FileAttributes.Normal) = FileAttributes.Normal _
                            AndAlso loNewAttribs = (0) Then _
                            loNewAttribs = loNewAttribs Or FileAttributes.Normal

                        ' The mask is rebuilt from zero. For the five editable attributes, Checked
                        ' sets the bit, Unchecked leaves it off (or, for content indexing, sets
                        ' NotContentIndexed), and Indeterminate keeps the file's own bit. Every
                        ' other flag is copied from the file, and Normal is kept only when the
                        ' file had it and nothing else ended up set. Example: read-only and
                        ' archive Indeterminate, hidden Checked, system Unchecked and content
                        ' indexed Checked, applied to a file with ReadOnly and Archive, gives
                        ' ReadOnly, Hidden and Archive. The disk is written only when this differs
                        ' from the current attributes.
                        If loItem.Attributes <> loNewAttribs Then
                            System.IO.File.SetAttributes(loItem.FullName, loNewAttribs)

                        End If

                        '***************************************
                        ' Here apply changes to the grid view:
                        If mbFilesFromLVGrid Then

                            ' Runs only when mbFilesFromLVGrid says the batch came from the main
                            ' list view.
                            For Each loLVItem As ListViewItem In frmCheck5.lv5.Items

                                ' A row matches when the texts of its path and name columns,
                                ' joined together, equal FullName exactly. Only the first matching row is
                                ' considered.
                                If (loLVItem.SubItems(frmCheck5.ciColPath).Text & loLVItem.SubItems(frmCheck5.ciColName).Text = loItem.FullName) Then

                                    ' A matching row showing the monitored-file icon is left as it
                                    ' is. Any other matching row gets its attributes column
                                    ' rewritten from frmCheck5.GetFileAttribs for this FileInfo.
                                    ' Either way, the search stops at that row.
                                    If loLVItem.ImageKey = frmCheck5.csIcon_MonitoredFile Then
                                        Exit For
                                    Else
                                        loLVItem.SubItems(frmCheck5.ciColAttribs).Text = frmCheck5.GetFileAttribs(loItem)
                                        Exit For
                                    End If
                                End If
                            Next

                        End If
                    Else

                        ' A file deleted since import is reported but not counted in liErrTotal,
                        ' so it does not by itself keep mbDataChanged set.
                        MsgBox("File '" & loItem.FullName & "' has been removed since you loaded it into this editor.", MsgBoxStyle.Information, "File No Longer Exists")
                    End If
                Catch exInner As Exception
                    ' The failure is only counted; its message is not shown to the user.
                    liErrTotal += 1
                End Try
            Next

            ' mbDataChanged stays set after any failure, so closing or cancelling still warns
            ' about unsaved changes and a second save can be tried.
            If liErrTotal = 0 Then
                mbDataChanged = False
            Else
                MsgBox(liErrTotal.ToString & " file(s) could not be changed.", MsgBoxStyle.Exclamation, "Error Saving File Attributes")
            End If

        Catch ex As Exception
            ' Reached only for errors outside the per-file Try; errors for individual files are
            ' counted above instead.
            MsgBox("An error occurred while saving your file names:" & vbCrLf & _
                    "Description: " & ex.Message, MsgBoxStyle.Critical, "Error Saving File Names")
        End Try
    End Sub

    ''' <summary>
    ''' Moving over the outer attributes group restores the default help text, while moving over the
    ''' two inner group boxes clears it. Moving over a check box then shows that box's own
    ''' description.
    ''' </summary>
    Private Sub gbAttributes_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles gbAttributes.MouseMove
        lblAttributeDescription.Text = csDefaultQuickHelp
    End Sub

    Private Sub gbAttribEdit_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles gbAttribEdit.MouseMove
        lblAttributeDescription.Text = ""
    End Sub

    Private Sub gbAttribRO_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles gbAttribRO.MouseMove
        lblAttributeDescription.Text = ""
    End Sub

    ''' <summary>
    ''' Each description comes from the check box's Tag, so every attribute box needs a Tag set for
    ''' its help text to appear.
    ''' </summary>
    Private Sub chkReadOnly_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkReadOnly.MouseMove
        lblAttributeDescription.Text = chkReadOnly.Tag.ToString()
    End Sub

    Private Sub chkHidden_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkHidden.MouseMove
        lblAttributeDescription.Text = chkHidden.Tag.ToString()
    End Sub

    Private Sub chkSystem_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkSystem.MouseMove
        lblAttributeDescription.Text = chkSystem.Tag.ToString()
    End Sub

    Private Sub chkArchive_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkArchive.MouseMove
        lblAttributeDescription.Text = chkArchive.Tag.ToString()
    End Sub

    Private Sub chkContentIndexed_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkContentIndexed.MouseMove
        lblAttributeDescription.Text = chkContentIndexed.Tag.ToString()
    End Sub

    Private Sub chkCompressed_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkCompressed.MouseMove
        lblAttributeDescription.Text = chkCompressed.Tag.ToString()
    End Sub

    Private Sub chkTemporary_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkTemporary.MouseMove
        lblAttributeDescription.Text = chkTemporary.Tag.ToString()
    End Sub

    Private Sub Encrypted_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Encrypted.MouseMove
        lblAttributeDescription.Text = Encrypted.Tag.ToString()
    End Sub

    Private Sub chkOffline_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkOffline.MouseMove
        lblAttributeDescription.Text = chkOffline.Tag.ToString()
    End Sub

    Private Sub chkReparsePoint_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkReparsePoint.MouseMove
        lblAttributeDescription.Text = chkReparsePoint.Tag.ToString()
    End Sub

    Private Sub chkSparseFile_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkSparseFile.MouseMove
        lblAttributeDescription.Text = chkSparseFile.Tag.ToString()
    End Sub

    Private Sub chkDevice_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkDevice.MouseMove
        lblAttributeDescription.Text = chkDevice.Tag.ToString()
    End Sub
End Class
