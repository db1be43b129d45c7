''' <summary>
''' Covers event logging: choosing the log folder by typing it into the toolbar box, and unsetting a
''' saved folder that no longer exists. It also checks watcher events written to the log file and
''' the log window, switching event types off, clearing the log, and opening the folder or file.
''' Each test gets its own watched folder, apart from msFolder where the log is written, which keeps
''' log writes out of the watched events. Teardown turns logging back on, closes the log window and
''' deletes the watched folder.
''' </summary>
<TestFixture>
Public Class LoggingTests
    Inherits MainFormTest

    Private msWatched As String

    <SetUp>
    Public Sub MakeWatchedFolder()
        msWatched = NewTempFolder()
    End Sub

    <TearDown>
    Public Sub ResetLogging()
        ' The menu item toggles logging, so it is clicked only when logging is off.
        If Not frm.mnuLogging.Checked Then frm.mnuLogging.PerformClick()
        Check5.My.MyProject.Forms.frmLogging.Close()
        IO.Directory.Delete(msWatched, True)
    End Sub

    Private ReadOnly Property LogFile As String
        Get
            ' The file name is fixed; only its folder is chosen.
            Return IO.Path.Combine(msFolder, "Check5FileEventLog.txt")
        End Get
    End Property

    Private Function LogText() As String
        ' An absent file reads as empty, so Contains checks work before the first event is logged.
        Return If(IO.File.Exists(LogFile), IO.File.ReadAllText(LogFile), "")
    End Function

    ''' <summary>
    ''' Types sFolder into the log folder box and closes the Event logging menu, as a user does.
    ''' </summary>
    Private Sub TypeLogFolder(ByVal sFolder As String)
        ' OnClick is protected, so it is invoked through reflection to give the box the click a
        ' user makes before typing.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.tstxtLogPath.TextBox, New Object() {EventArgs.Empty})
        frm.tstxtLogPath.Text = sFolder
        ' The drop-down is shown so that hiding it closes an open menu, which applies the typed
        ' text.
        frm.EventLoggingToolStripMenuItem.ShowDropDown()
        frm.EventLoggingToolStripMenuItem.HideDropDown()
    End Sub

    <Test>
    Public Sub TypedFolderBecomesTheLogFolderOnlyWhenItExists()
        TypeLogFolder(msFolder)
        Assert.That(oSettings.LogFilePath, [Is].EqualTo(msFolder))

        Dim oAnswer As New DialogAnswerer("OK")
        ' A missing folder is refused with a message, and both the setting and the box keep the
        ' previous folder.
        TypeLogFolder(IO.Path.Combine(msFolder, "missing"))
        StringAssert.Contains("does not exist", oAnswer.AllText)
        Assert.That(oSettings.LogFilePath, [Is].EqualTo(msFolder))
        Assert.That(frm.tstxtLogPath.Text, [Is].EqualTo(msFolder))
    End Sub

    <Test>
    Public Sub SavedLogFolderThatIsGoneIsUnsetAtTheNextStart()
        TypeLogFolder(msWatched)
        ExitMainForm()
        Dim sGone As String = NewTempFolder()
        ' Written after the exit, so the next start reads this value.
        Call New clsRegistry("Lorsaren", "Check5").SaveUserSetting("LogFilePath", sGone)
        IO.Directory.Delete(sGone)

        frm = LoadMainForm()
        ' The unset state shows the default text in both the setting and the box.
        Assert.That(oSettings.LogFilePath, [Is].EqualTo(frmLogging.csDefaultLogFileText))
        Assert.That(frm.tstxtLogPath.Text, [Is].EqualTo(frmLogging.csDefaultLogFileText))
    End Sub

    <Test>
    Public Sub WatcherEventsAreWrittenToTheLogFileAndWindow()
        TypeLogFolder(msFolder)
        Dim sFile As String = WriteFile(msWatched, "w.txt", "a")
        frm.AddMonitoredFolder(msWatched)
        Pump(1500)

        WriteFile(msWatched, "new.txt", "abc")
        WaitFor(Function() LogText.Contains("Create: " & IO.Path.Combine(msWatched, "new.txt")), 10)
        IO.File.AppendAllText(sFile, "bc")
        WaitFor(Function() LogText.Contains("Change: " & sFile), 10)
        IO.File.Delete(sFile)
        WaitFor(Function() LogText.Contains("Delete: " & sFile), 10)

        ' The new file logs its checksum, and w.txt, holding a then abc after the append, logs a
        ' new one; both match the value for abc.
        StringAssert.Contains("MD5: 900150983CD24FB0D6963F7D28E17F72", LogText)
        StringAssert.Contains("New MD5: 900150983CD24FB0D6963F7D28E17F72", LogText)
        frm.mnuLogging_DisplayLog.PerformClick()
        Dim frmLog As frmLogging = Check5.My.MyProject.Forms.frmLogging
        Assert.That(frmLog.Visible, [Is].True)
        StringAssert.Contains("Delete: " & sFile, frmLog.rtbLog.Text)
    End Sub

    <Test>
    Public Sub AnEventTypeSwitchedOffIsNotLoggedAndTheMasterSwitchSetsAll()
        TypeLogFolder(msFolder)
        ' Clicking the Created item switches that event type off.
        frm.mnuLogEvent_Created.PerformClick()
        Assert.That(oSettings.LogEventCreate, [Is].False)
        frm.AddMonitoredFolder(msWatched)
        Pump(1500)

        WriteFile(msWatched, "quiet.txt", "q")
        WaitFor(Function() frm.lv5.Items.Count = 1, 10)
        ' The row shows the event was handled, and the extra pump gives any log write time to land
        ' before checking that none happened.
        Pump(1500)
        Assert.That(LogText, [Does].Not.Contain("Create:"))

        frm.mnuLogging.PerformClick()
        ' Switching the master item off clears the enabled flag, each event setting and the menu
        ' checks; switching it on sets them all.
        Assert.That({oSettings.LoggingEventsEnabled, oSettings.LogEventChange, frm.mnuLogEvent_Deleted.Checked}, [Is].All.False)
        frm.mnuLogging.PerformClick()
        Assert.That({oSettings.LogEventCreate, oSettings.LogEventRename, frm.mnuLogEvent_Created.Checked}, [Is].All.True)
    End Sub

    <Test>
    Public Sub ClearLogEmptiesTheFileAndTheWindowAfterAsking()
        TypeLogFolder(msFolder)
        IO.File.WriteAllText(LogFile, "old entry")
        frm.mnuLogging_DisplayLog.PerformClick()
        Dim frmLog As frmLogging = Check5.My.MyProject.Forms.frmLogging
        Assert.That(frmLog.rtbLog.Text, [Is].EqualTo("old entry"))

        Dim oYes As New DialogAnswerer("Yes")
        frmLog.btnClearLog.PerformClick()
        ' Answering Yes deletes the file rather than emptying it, and clears the window.
        Assert.That(IO.File.Exists(LogFile), [Is].False)
        Assert.That(frmLog.rtbLog.Text, [Is].Empty)
    End Sub

    <Test>
    Public Sub OpenLogFolderAndFileGoToTheOpenerOrSayWhatIsMissing()
        Dim sRecord As String = RecordOpener()
        TypeLogFolder(msFolder)
        Dim oNoFile As New DialogAnswerer("OK")
        frm.mnuLogging_OpenLogFile.PerformClick()
        ' Before the file exists, opening it shows a message and calls no opener.
        StringAssert.Contains("has not been created yet", oNoFile.AllText)

        IO.File.WriteAllText(LogFile, "entry")
        frm.mnuLogging_OpenLogFolder.PerformClick()
        frm.mnuLogging_OpenLogFile.PerformClick()
        WaitFor(Function() IO.File.Exists(sRecord) AndAlso IO.File.ReadAllLines(sRecord).Length = 2, 10)
        ' EqualTo checks order here: the folder first, then the file, as clicked.
        Assert.That(IO.File.ReadAllLines(sRecord), [Is].EqualTo({msFolder, LogFile}))
    End Sub

End Class
