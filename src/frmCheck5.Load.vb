' Restores saved settings and window size, fills the status bar and logging menu from them, and
' then starts a post-load timer; the initializing flag stays set for the whole load and is cleared
' in Finally, even if a step throws.
Partial Public Class frmCheck5
    Inherits System.Windows.Forms.Form

#Region "Form events"

    Private Sub frmCheck5_Load _
        (ByVal sender As System.Object, _
         ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            mbProgInitializing = True

            ' The settings object is built first because every later step reads from it; the
            ' version passed in is Major.Minor.Build, so 2.1.40 for Major 2, Minor 1, Build 40.
            oSettings = New clsSettings(csPublisher, csAppName, _
                                        My.Application.Info.Version.Major & "." _
                                        & My.Application.Info.Version.Minor & "." _
                                        & My.Application.Info.Version.Build, _
                                        frmLogging.csDefaultLogFileText)

            oSettings.RegRecallFormDimensions(Me)

            SS_Grid.Text = csStat_Grid & "0"
            SS_Operation.Text = csStat_Ready
            SS_Version.Text = "Version " _
                & My.Application.Info.Version.Major & "." _
                & My.Application.Info.Version.Minor & "." _
                & My.Application.Info.Version.Build
            SS_Spring.Text = ""

            ConfigureRightClickOptions()

            tstxtLogPath.Text = oSettings.LogFilePath
            LogPathValidate(False)
            mnuLogging.Checked = oSettings.LoggingEventsEnabled
            mnuLogEvent_Created.Checked = oSettings.LogEventCreate
            mnuLogEvent_Changed.Checked = oSettings.LogEventChange
            mnuLogEvent_Renamed.Checked = oSettings.LogEventRename
            mnuLogEvent_Deleted.Checked = oSettings.LogEventDelete

        Catch ex As Exception

            'Mustn't allow the Error handling lead to cleanup issues such 
            'that we can't shut down


        Finally

            ' Finally still repaints the form even if loading failed partway.
            Me.Refresh()

            mbProgInitializing = False

            ' Enabled last; the Windows Forms timer ticks through the message loop, so its work
            ' only runs after Load has returned.
            Timer_PostLoad.Enabled = True

        End Try

    End Sub

#End Region

End Class
