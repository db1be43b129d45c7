' Keeps a log of file events, both in a text file on disk and in the form's rtbLog box.
' CreateEventLogEntry asks LogFilePathAndName for the target file, appends a timestamped block to
' it, and hands the same text to UpdateLogText so the open form shows it. ShowMe reloads the whole
' file into the box before showing the form, and the Clear Log button deletes the file and empties
' the box. All of them share oSettings.LogFilePath and the csDefaultLogFileText marker, which
' means no usable log folder is set. Form size and position are saved through oSettings on close
' and restored on load.
Option Explicit On 
Imports System.IO
Imports System.text
Public Class frmLogging

    ''' <summary>
    ''' LogFilePathAndName returns this text when no usable log folder is configured, and
    ''' CreateEventLogEntry checks for it to skip writing.
    ''' </summary>
    Friend Const csDefaultLogFileText As String = "<path to log file>"
    Private Const csLogFileName As String = "Check5FileEventLog.txt"


    Private Sub frmLogging_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Failures while restoring the size or sharing frmCheck5's tooltip are ignored, so the
            ' form still loads with its design-time layout.
            oSettings.RegRecallFormDimensions(Me)
            ToolTip = frmCheck5.ToolTip 'Set up the form's tool tip
        Catch ex As Exception
        End Try
        
        
    End Sub

    Private Sub frmLogging_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            oSettings.RegStoreFormDimensions(Me)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ShowMe()
        'Load current log file into RichTextBox, then show log form
        Dim rStream As StreamReader = Nothing

        Try
            rtbLog.Text = ""
            ' When no folder is set, LogFilePathAndName returns the marker text, File.Exists is
            ' false for it, and the box is left empty.
            If File.Exists(LogFilePathAndName()) Then
                rStream = File.OpenText(LogFilePathAndName)
                rtbLog.Text = rStream.ReadToEnd
                If Not rStream Is Nothing Then rStream.Close()
            End If

        Catch ex As Exception
            MsgBox("An error occurred while performing this action:" & vbCrLf & _
               "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Performing Action")
            Try
                If Not rStream Is Nothing Then rStream.Close()
            Catch
            End Try
        Finally
            ' The form is shown in all cases, even after a read error.
            Me.Show()
        End Try
    End Sub

    Friend Function LogFilePathAndName() As String
        'Returns fully qualified path and file name
        Try
            ' A path of two characters or fewer, such as "C:", yields the marker. A Nothing path
            ' throws here and also ends in the marker through the Catch.
            If oSettings.LogFilePath.Length > 2 Then
                ' The first two characters are kept as they are, and Replace starting at position
                ' 3 returns only the rest with any "\\" collapsed. For example, "C:\Logs\" becomes
                ' "C:" plus "\Logs\Check5FileEventLog.txt". A UNC path such as "\\srv\logs" keeps
                ' its leading "\\".
                LogFilePathAndName = Trim(Mid(oSettings.LogFilePath, 1, 2) & Replace(oSettings.LogFilePath & "\" & csLogFileName, "\\", "\", 3))
            Else
                Return csDefaultLogFileText
            End If
        Catch ex As Exception
            Return csDefaultLogFileText
        End Try
    End Function

    Private Sub UpdateLogText(ByVal sNewLogText As String)
        Try
            Dim sbLogEntry As New StringBuilder

            sbLogEntry.Append(rtbLog.Text)
            ' A line break is added only when the box already has text, so the first entry starts
            ' at the top. Each entry also ends with vbCrLf, which leaves a blank line between
            ' entries, the same as the blank line written to the file.
            If rtbLog.Text <> "" Then sbLogEntry.Append(vbCrLf)
            sbLogEntry.Append(sNewLogText)
            sbLogEntry.Append(vbCrLf)
            rtbLog.Text = sbLogEntry.ToString

            'SELECT THE TEXT OF THE RichTextBox AND THEN SCROLL DOWN
            If chkAutoScrollToNewEvents.CheckState = CheckState.Checked Then
                ' Putting the caret at the end and scrolling to it keeps the newest entry in view.
                rtbLog.SelectionStart = rtbLog.Text.Length
                rtbLog.SelectionLength = 0
                rtbLog.ScrollToCaret()
            End If
        Catch ex As Exception
            '(Silently fail)
        End Try
    End Sub

    ''' <summary>
    ''' The optional arguments are read only by some cases: sPathAndNameOnRename by Rename, and the
    ''' two OnChange values by Change.
    ''' </summary>
    Friend Sub CreateEventLogEntry(ByRef EventType As enFileEventType, ByRef sEventFilePathAndName As String, _
                                    ByRef sFileMD5 As String, ByRef sFileSize As String, _
                                    Optional ByRef sPathAndNameOnRename As String = "", _
                                    Optional ByRef sFileMD5OnChange As String = "", _
                                    Optional ByRef sFileSizeOnChange As String = "")

        Dim FStream As System.IO.FileStream = Nothing
        Dim fsWrite As System.IO.StreamWriter = Nothing
        Dim sLogFilePathAndName As String
        Dim sNewLogEntryText As String = ""

        'Write out to log file
        Try
            sLogFilePathAndName = LogFilePathAndName()
            ' The comparison ignores case, so the marker text is matched in any casing.
            If InStr(sLogFilePathAndName, csDefaultLogFileText, CompareMethod.Text) > 0 Then Return

            If File.Exists(sLogFilePathAndName) Then
                ' OpenWrite keeps the existing content, so the position is moved to the end below
                ' to append rather than overwrite. A missing file is created with a 1000-byte
                ' buffer.
                FStream = File.OpenWrite(sLogFilePathAndName)
            Else
                FStream = File.Create(sLogFilePathAndName, 1000)
            End If
            fsWrite = New System.IO.StreamWriter(FStream)
            ' This runs before anything is written, so all of the writer's output lands after the
            ' existing text.
            FStream.Position = FStream.Length 'Append to the end of the file
            fsWrite.WriteLine(Now.ToString)

            'Save to log form
            sNewLogEntryText = Now.ToString & vbCrLf
            ' An event type outside these four cases writes only the timestamp and the trailing
            ' blank line.
            Select Case EventType
                Case enFileEventType.Create
                    fsWrite.Write(EventType.ToString & ": ")
                    fsWrite.WriteLine(sEventFilePathAndName)
                    fsWrite.WriteLine("MD5: " & sFileMD5)
                    fsWrite.WriteLine("FS: " & sFileSize)

                    sNewLogEntryText = sNewLogEntryText & EventType.ToString & ": " & sEventFilePathAndName & vbCrLf & _
                        "MD5: " & sFileMD5 & vbCrLf & "FS: " & sFileSize
                Case enFileEventType.Change
                    fsWrite.Write(EventType.ToString & ": ")
                    fsWrite.WriteLine(sEventFilePathAndName)
                    fsWrite.WriteLine("Old MD5: " & sFileMD5)
                    fsWrite.WriteLine("New MD5: " & sFileMD5OnChange)
                    fsWrite.WriteLine("Old FS: " & sFileSize)
                    fsWrite.WriteLine("New FS: " & sFileSizeOnChange)
                    sNewLogEntryText = sNewLogEntryText & EventType.ToString & ": " & sEventFilePathAndName & _
                        vbCrLf & "Old MD5: " & sFileMD5 & vbCrLf & _
                        "New MD5: " & sFileMD5OnChange & vbCrLf & "Old FS: " & _
                        sFileSize & vbCrLf & "New FS: " & sFileSizeOnChange

                Case enFileEventType.Rename
                    ' Rename puts the type on its own line because it lists both the old and the
                    ' new path. The other cases write "Type: path" on a single line.
                    fsWrite.WriteLine(EventType.ToString)
                    fsWrite.WriteLine("Old: " & sEventFilePathAndName)
                    fsWrite.WriteLine("New: " & sPathAndNameOnRename)
                    fsWrite.WriteLine("MD5: " & sFileMD5)
                    fsWrite.WriteLine("FS: " & sFileSize)
                    sNewLogEntryText = sNewLogEntryText & EventType.ToString & vbCrLf & _
                        "Old: " & sEventFilePathAndName & vbCrLf & "New: " & _
                        sPathAndNameOnRename & vbCrLf & "MD5: " & sFileMD5 & _
                        vbCrLf & "FS: " & sFileSize
                Case enFileEventType.Delete
                    fsWrite.Write(EventType.ToString & ": ")
                    fsWrite.WriteLine(sEventFilePathAndName)
                    fsWrite.WriteLine("MD5: " & sFileMD5)
                    fsWrite.WriteLine("FS: " & sFileSize)
                    sNewLogEntryText = sNewLogEntryText & EventType.ToString & ": " & sEventFilePathAndName & vbCrLf & _
                        "MD5: " & sFileMD5 & vbCrLf & "FS: " & sFileSize

            End Select
            ' The blank line separates entries in the file.
            fsWrite.WriteLine()
            ' The box is updated before the file is closed, and any failure there is silently
            ' ignored inside UpdateLogText.
            UpdateLogText(sNewLogEntryText)

            fsWrite.Close()
            FStream.Close()
            fsWrite = Nothing
            FStream = Nothing

        Catch ex As Exception
            MsgBox("An error occurred while creating a file event log entry:" & vbCrLf & _
                   "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Creating Log Entry")
            Try
                If Not FStream Is Nothing Then FStream.Close()
                fsWrite = Nothing
                FStream = Nothing
            Catch
            End Try
        End Try
    End Sub

    Private Sub btnClearLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearLog.Click
        Try
            ' The folder is checked from frmCheck5's text box, while the file path itself comes
            ' from oSettings.LogFilePath.
            If Not Directory.Exists(frmCheck5.tstxtLogPath.Text.Trim) Then
                MsgBox("A file event log folder has not been entered yet.", _
                        MsgBoxStyle.Information, "Invalid Log File Folder")
                Return
            End If
            If Not File.Exists(LogFilePathAndName()) Then
                MsgBox("An event log file has not been created yet.", _
                        MsgBoxStyle.Information, "Event Log File Does Not Exist")
                Return
            End If

            If MsgBox("Are you sure you want to permanently clear all file event log entries?  " & vbCrLf & vbCrLf & _
                      "Warning: This action is permanent and can not be undone.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, _
                      "Permanently Delete Log?") <> MsgBoxResult.Yes Then

                Return
            End If

            ' Deleting the file means the next CreateEventLogEntry starts a fresh file through
            ' File.Create.
            File.Delete(LogFilePathAndName)
            rtbLog.Text = ""

        Catch ex As Exception
            MsgBox("An error occurred while attempting to delete the file event log:" & vbCrLf & _
                   "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Problem Clearing Log")
        End Try
    End Sub

End Class
