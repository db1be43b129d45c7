''' <summary>
''' Exercises folder monitoring on the main form. Adding a folder lists it once in lvMonitor and
''' puts each of its files in the lv5 grid as a monitored row. The form's watcher, read through
''' reflection from the non-public oFSW property, then adds, recomputes, renames, floats and removes
''' rows as files change on disk. Most tests write files into msFolder, add the folder, then wait or
''' pump messages so the watcher's events reach the grid before asserting. The float option is
''' unchecked after every test so it cannot leak into the next one.
''' </summary>
<TestFixture>
Public Class FolderMonitorTests
    Inherits MainFormTest

    <TearDown>
    Public Sub ResetFloatOption()
        ' Cleared after each test, so a checked state set by one test is not left for whatever
        ' runs next.
        frm.tsmiMoveLastModFileToTopOfListToolStripMenuItem.Checked = False
    End Sub

    Private Function Row(ByVal sName As String) As ListViewItem
        ' Matches on sub-item 2, the file-name column, and returns Nothing when no row has that
        ' name, which is how tests check that a row is gone. With two rows of the same name the
        ' first one wins.
        Return frm.lv5.Items.Cast(Of ListViewItem).FirstOrDefault(Function(itm) itm.SubItems(2).Text = sName)
    End Function

    Private Function Watcher() As clsFileSystemWatch
        ' oFSW is a non-public instance property of frmCheck5, so it can only be reached through
        ' reflection. The cast throws if the value is not a clsFileSystemWatch.
        Return CType(GetType(frmCheck5).GetProperty("oFSW", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), clsFileSystemWatch)
    End Function

    Private Sub SelectFolders(ParamArray sFolders() As String)
        For Each liFolder As ListViewItem In frm.lvMonitor.Items
            ' Every folder row's selection is assigned, not only added to, so folders not named
            ' are deselected. The match is on the row text, which holds the full folder path.
            liFolder.Selected = sFolders.Contains(liFolder.Text)
        Next
        ' Clicked after the selection is set and before the caller clicks a folder menu item.
        frm.mnuFolderMon_Remove.PerformClick()
    End Sub

    <Test>
    Public Sub AddedFolderIsListedOnceWithItsFilesAndWatched()
        WriteFile(msFolder, "old.txt", "1")
        frm.AddMonitoredFolder(msFolder)
        ' Adding the same folder twice and then a file path inside it must still leave exactly one
        ' folder entry and one grid row.
        frm.AddMonitoredFolder(msFolder)
        frm.AddMonitoredFolder(IO.Path.Combine(msFolder, "old.txt"))

        Assert.That(frm.lvMonitor.Items.Cast(Of ListViewItem).Select(Function(li) li.Text), [Is].EqualTo({msFolder}))
        Assert.That(frm.lv5.Items.Count, [Is].EqualTo(1))
        Assert.That(frm.ItemIsMonitored(Row("old.txt").Index), [Is].True)

        WriteFile(msFolder, "new.txt", "2")
        ' The row for a file created after the folder was added can only come from the watcher,
        ' not from the add call.
        WaitFor(Function() Row("new.txt") IsNot Nothing, 10)
        Assert.That(frm.ItemIsMonitored(Row("new.txt").Index), [Is].True)
    End Sub

    <Test>
    Public Sub ChangedFileIsRecomputedAndDeletedFileLeavesTheGrid()
        Dim sFile As String = WriteFile(msFolder, "f.txt", "a")
        frm.AddMonitoredFolder(msFolder)
        Pump(1500)

        IO.File.WriteAllText(sFile, "abc")
        ' The checksum column (sub-item 3) must change to the value expected for the content abc,
        ' which shows the row was recomputed after the write.
        WaitFor(Function() Row("f.txt").SubItems(3).Text = "900150983CD24FB0D6963F7D28E17F72", 10)
        IO.File.Delete(sFile)
        ' Deleting the file removes its row, and the status bar count drops to zero.
        WaitFor(Function() Row("f.txt") Is Nothing, 10)
        Assert.That(frm.SS_Grid.Text, [Is].EqualTo("Grid items: 0"))
    End Sub

    <Test>
    Public Sub ReadingAMonitoredFileRaisesNoChangeEvent()
        Dim iChanged As Integer = 0
        ' Interlocked keeps the count correct even if the event arrives off the test thread.
        Dim hChanged As clsFileSystemWatch.FileChangedEventHandler = Sub(sFile As String) Threading.Interlocked.Increment(iChanged)
        WriteFile(msFolder, "read.txt", "r")
        frm.AddMonitoredFolder(msFolder)
        Pump(1500)
        ' The handler is attached only after the initial listing has settled, so only events
        ' caused by the recalculation are counted.
        AddHandler Watcher().FileChanged, hChanged
        Try
            ' The program's own checksum read of the row.
            Row("read.txt").Selected = True
            frm.mnuFileList_Recalculate.PerformClick()
            Pump(2500)
            Assert.That(iChanged, [Is].EqualTo(0))
        Finally
            ' Removed in Finally so that a failed assertion does not leave the counter hooked to
            ' the watcher.
            RemoveHandler Watcher().FileChanged, hChanged
        End Try
    End Sub

    <Test>
    Public Sub RenamedFileRowFollowsTheNewName()
        Dim sOld As String = WriteFile(msFolder, "old.txt", "abc")
        ' The row is added directly with the monitored icon, without any folder being watched.
        frm.AddFileToGrid(sOld, True, frmCheck5.csIcon_MonitoredFile)
        Dim sNew As String = IO.Path.Combine(msFolder, "new.txt")
        IO.File.Move(sOld, sNew)

        ' No folder is watched here, so the watcher's rename event is raised as the watcher raises it.
        Dim oWatch As Object = GetType(frmCheck5).GetProperty("oFSW", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm)
        ' Calls the watcher's private rename handler with a sender of Nothing. RenamedEventArgs
        ' takes the new name before the old one, so this describes old.txt becoming new.txt.
        oWatch.GetType.GetMethod("oFSW_Renamed", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oWatch, _
            New Object() {Nothing, New IO.RenamedEventArgs(IO.WatcherChangeTypes.Renamed, msFolder, "new.txt", "old.txt")})

        Assert.That(Row("old.txt"), [Is].Null)
        ' The renamed row keeps the checksum of its unchanged content, abc.
        Assert.That(Row("new.txt").SubItems(3).Text, [Is].EqualTo("900150983CD24FB0D6963F7D28E17F72"))
    End Sub

    <Test>
    Public Sub WithTheFloatOptionAnEventRowGoesToTheTopAndComesBack()
        WriteFile(msFolder, "a.txt", "1")
        WriteFile(msFolder, "b.txt", "2")
        frm.AddMonitoredFolder(msFolder)
        frm.tsmiMoveLastModFileToTopOfListToolStripMenuItem.Checked = True
        Pump(1500)

        WriteFile(msFolder, "c.txt", "3")
        WaitFor(Function() Row("c.txt") IsNot Nothing, 10)
        ' A new file's row goes to index 0 with the Event_New icon, and later returns to the
        ' monitored-file icon.
        Assert.That(Row("c.txt").Index, [Is].EqualTo(0))
        Assert.That(Row("c.txt").ImageKey, [Is].EqualTo("Event_New.png"))
        WaitFor(Function() Row("c.txt").ImageKey = frmCheck5.csIcon_MonitoredFile, 15)

        ' Deleted rows float too, and leave when their time is up.
        IO.File.Delete(IO.Path.Combine(msFolder, "a.txt"))
        IO.File.Delete(IO.Path.Combine(msFolder, "b.txt"))
        ' Once the rows of the deleted a.txt and b.txt time out, only c.txt is left.
        WaitFor(Function() frm.lv5.Items.Count = 1, 15)
        Assert.That(frm.SS_Grid.Text, [Is].EqualTo("Grid items: 1"))
    End Sub

    <Test>
    Public Sub EveryWatcherRaisesEachEventOnce()
        Dim sOther As String = NewTempFolder()
        Dim lstCreated As New List(Of String)
        Dim oWatch As clsFileSystemWatch = Watcher()
        Dim hCreated As clsFileSystemWatch.FileCreatedEventHandler = Sub(sFile As String)
                                                                         ' SyncLock guards the list, because created events
                                                                         ' for the two folders may arrive concurrently.
                                                                         SyncLock lstCreated
                                                                             lstCreated.Add(sFile)
                                                                         End SyncLock
                                                                     End Sub
        AddHandler oWatch.FileCreated, hCreated
        Try
            frm.AddMonitoredFolder(msFolder)
            frm.AddMonitoredFolder(sOther)
            Dim sFiles() As String = {WriteFile(msFolder, "one.txt", "1"), WriteFile(sOther, "two.txt", "2")}
            WaitFor(Function() Row("one.txt") IsNot Nothing AndAlso Row("two.txt") IsNot Nothing, 10)
            ' The extra wait after both rows exist gives any duplicate event time to arrive before
            ' the list is checked.
            Pump(1000)
            ' EquivalentTo compares as a multiset, so a file reported twice, for instance once per
            ' folder, fails the test.
            Assert.That(lstCreated, [Is].EquivalentTo(sFiles))
        Finally
            RemoveHandler oWatch.FileCreated, hCreated
            ' sOther belongs to this test and is deleted even on failure.
            IO.Directory.Delete(sOther, True)
        End Try
    End Sub

    <Test>
    Public Sub RemovedFolderTakesItsRowsAndStopsWatching()
        Dim sManual As String = WriteFile(msFolder, "manual.txt", "m")
        ' A file added by hand from the same folder, with the plain file icon, must survive the
        ' folder's removal.
        frm.AddFileToGrid(sManual, True, frmCheck5.csIcon_File)
        WriteFile(msFolder, "w.txt", "w")
        frm.AddMonitoredFolder(msFolder)
        SelectFolders(msFolder)
        frm.mnuFolderMon_RemoveFolder.PerformClick()

        Assert.That(frm.lvMonitor.Items.Count, [Is].EqualTo(0))
        ' Only the manual row is left, because the rows that came in through the folder go with
        ' it.
        Assert.That(frm.lv5.Items.Cast(Of ListViewItem).Select(Function(itm) itm.SubItems(2).Text), [Is].EqualTo({"manual.txt"}))
        Assert.That(frm.SS_Grid.Text, [Is].EqualTo("Grid items: 1"))
        ' With no folder left, the remove item is disabled.
        Assert.That(frm.mnuFolderMon_RemoveFolder.Enabled, [Is].False)
        WriteFile(msFolder, "late.txt", "l")
        ' A file written after the removal must get no row, which shows the folder is no longer
        ' watched.
        Pump(2500)
        Assert.That(Row("late.txt"), [Is].Null)
    End Sub

    <Test>
    Public Sub SelectFilesTakesTheRowsOfTheSelectedFoldersOnly()
        Dim sOther As String = NewTempFolder()
        WriteFile(msFolder, "mine.txt", "1")
        WriteFile(sOther, "other.txt", "2")
        frm.AddFileToGrid(WriteFile(msFolder, "manual.txt", "3"), True, frmCheck5.csIcon_File)
        frm.AddMonitoredFolder(msFolder)
        frm.AddMonitoredFolder(sOther)
        SelectFolders(msFolder)
        frm.mnuFolderMon_SelectFileFromFolder.PerformClick()
        ' sOther is deleted right after the click; the assertions that follow read only the grid
        ' selection.
        IO.Directory.Delete(sOther, True)

        ' manual.txt has a row of its own and one through the folder; only the latter is taken.
        Assert.That(frm.lv5.SelectedItems.Cast(Of ListViewItem).Select(Function(itm) itm.SubItems(2).Text), [Is].EquivalentTo({"mine.txt", "manual.txt"}))
        ' Every selected row must be monitored, which excludes the manual row of manual.txt even
        ' though it carries the same name.
        Assert.That(frm.lv5.SelectedItems.Cast(Of ListViewItem).All(Function(itm) frm.ItemIsMonitored(itm.Index)), [Is].True)
    End Sub

    <Test>
    Public Sub DoubleClickOpensTheFolderThroughTheDesktopOpener()
        Dim sRecord As String = RecordOpener()
        frm.AddMonitoredFolder(msFolder)
        SelectFolders(msFolder)
        ' OnDoubleClick is protected on Control, so it is invoked through reflection to raise the
        ' list's DoubleClick.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.lvMonitor, New Object() {EventArgs.Empty})
        WaitFor(Function() IO.File.Exists(sRecord), 10)
        Assert.That(IO.File.ReadAllText(sRecord).Trim, [Is].EqualTo(msFolder))
    End Sub

    <Test>
    Public Sub MonitoredFoldersComeBackAtTheNextStartAndAGoneOneIsDropped()
        Dim sGone As String = NewTempFolder()
        WriteFile(msFolder, "kept.txt", "k")
        frm.AddMonitoredFolder(msFolder)
        ' sGone is saved as monitored and then deleted while the form is closed, so the next start
        ' has to drop it.
        frm.AddMonitoredFolder(sGone)
        ExitMainForm()
        IO.Directory.Delete(sGone, True)

        frm = LoadMainForm()
        ' Folders come back after the load, so the test waits for the list to fill.
        WaitFor(Function() frm.lvMonitor.Items.Count > 0, 10)
        Assert.That(frm.lvMonitor.Items.Cast(Of ListViewItem).Select(Function(li) li.Text), [Is].EqualTo({msFolder}))
        Assert.That(frm.ItemIsMonitored(Row("kept.txt").Index), [Is].True)
        WriteFile(msFolder, "after.txt", "a")
        WaitFor(Function() Row("after.txt") IsNot Nothing, 10)
        ExitMainForm()
        ' After the second exit, the saved setting holds only the surviving folder.
        Assert.That(New clsRegistry("Lorsaren", "Check5").GetUserSetting("MonitoredFolders"), [Is].EqualTo(msFolder))
        ' Reloaded so the test ends with an open form, as it started.
        frm = LoadMainForm()
    End Sub

End Class
