''' <summary>
''' Drives the file-list grid of the frmCheck5 instance frm (from MainFormTest) through its menu
''' items, public methods and, via reflection, non-public members and ListView's protected event
''' handlers. Files are written into msFolder, added to lv5 with AddFiles, and checked by reading
''' subitem columns, where 2 is the name, 3 the checksum, 4 the size, 5 the created date and 6 the
''' modified date. Each test that raises a dialog creates a DialogAnswerer before the triggering
''' call and reads its AllText or Answered afterwards.
''' </summary>
<TestFixture>
Public Class FileListTests
    Inherits MainFormTest

    ''' <summary>
    ''' Writes each text to f&lt;i&gt;.txt, so the row names and sizes follow the argument order.
    ''' For example, AddFiles("a", "bb") gives f0.txt with size 1 and f1.txt with size 2. The paths
    ''' are returned so tests can check or change the files on disk.
    ''' </summary>
    Private Function AddFiles(ParamArray sTexts() As String) As String()
        Dim sFiles As New List(Of String)
        For i As Integer = 0 To sTexts.Length - 1
            sFiles.Add(WriteFile(msFolder, "f" & i & ".txt", sTexts(i)))
        Next
        frm.AddFileListToGrid(sFiles.ToArray, frmCheck5.csIcon_File)
        Return sFiles.ToArray
    End Function

    ''' <summary>
    ''' Each row is selected exactly when its index is listed, so a call with no arguments clears
    ''' the selection; clicking the FileList menu item afterwards lets its items update for the new
    ''' selection.
    ''' </summary>
    Private Sub SelectRows(ParamArray iRows() As Integer)
        For Each itm As ListViewItem In frm.lv5.Items
            itm.Selected = iRows.Contains(itm.Index)
        Next
        frm.FileListToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Reads one subitem per row in the current display order, so after a column sort the values
    ''' come back in sorted order.
    ''' </summary>
    Private Function Column(ByVal iCol As Integer) As String()
        Return frm.lv5.Items.Cast(Of ListViewItem).Select(Function(itm) itm.SubItems(iCol).Text).ToArray
    End Function

    <Test>
    Public Sub AddFilesGivesOneRowEachAndTheCount()
        AddFiles("a", "bb")
        Assert.That(Column(2), [Is].EqualTo({"f0.txt", "f1.txt"}))
        ' The size column holds byte counts as text: "a" is 1 byte and "bb" is 2.
        Assert.That(Column(4), [Is].EqualTo({"1", "2"}))
        Assert.That(frm.SS_Grid.Text, [Is].EqualTo("Grid items: 2"))
        Assert.That(frm.ProgressBar.Visible, [Is].False)
    End Sub

    <Test>
    Public Sub AddFolderTakesEveryFileBelowIt()
        WriteFile(msFolder, "top.txt", "1")
        IO.Directory.CreateDirectory(IO.Path.Combine(msFolder, "sub"))
        WriteFile(IO.Path.Combine(msFolder, "sub"), "deep.txt", "2")
        ' AddFolderToGrid is non-public, so it is invoked through reflection; deep.txt in the
        ' subfolder shows that it recurses, and EquivalentTo lets the rows come in any order.
        GetType(frmCheck5).GetMethod("AddFolderToGrid", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, New Object() {msFolder, frmCheck5.csIcon_File})
        Assert.That(Column(2), [Is].EquivalentTo({"top.txt", "deep.txt"}))
    End Sub

    <Test>
    Public Sub DropOnTheGridIsRefusedWhileAnAdditionRuns()
        Dim sFiles() As String = AddFiles("a")
        Dim fiInProg = GetType(frmCheck5).GetField("mbFunctionInProg", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        fiInProg.SetValue(frm, True)
        Dim oAnswer As New DialogAnswerer("OK")
        Dim oData As New DataObject("FileDrop", sFiles)
        ' OnDragDrop is protected, so it is called by reflection to raise DragDrop with a FileDrop
        ' of the same file; the count staying at 1 shows that the drop added nothing.
        GetType(ListView).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.lv5, New Object() {New DragEventArgs(oData, 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
        fiInProg.SetValue(frm, False)
        StringAssert.Contains("already a file addition in progress", oAnswer.AllText)
        Assert.That(frm.lv5.Items.Count, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub MenuFollowsTheSelection()
        AddFiles("a")
        SelectRows()
        Assert.That(frm.mnuFileList_Recalculate.Enabled, [Is].False)
        SelectRows(0)
        Assert.That(frm.mnuFileList_Recalculate.Enabled, [Is].True)
        Assert.That(frm.mnuFileList_AddFiles.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub ShortcutsFollowASelectionMadeWithoutOpeningAMenu()
        AddFiles("a")
        frm.AddMonitoredFolder(msFolder)
        ' The selection is changed directly, without the menu click that SelectRows makes, so
        ' these asserts show the menu state following the selection change by itself.
        frm.lv5.Items(0).Selected = True
        Assert.That(frm.mnuFileList_Recalculate.Enabled, [Is].True)
        frm.lv5.Items(0).Selected = False
        Assert.That(frm.mnuFileList_Remove.Enabled, [Is].False)
        frm.lvMonitor.Items(0).Selected = True
        Assert.That(frm.mnuFolderMon_RemoveFolder.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub RecalculateRefreshesTheSelectedRowsOnly()
        Dim sFiles() As String = AddFiles("a", "b")
        ' Both files now hold "abc", but only row 0 is selected, so its size goes to 3 while row 1
        ' keeps its old size of 1.
        IO.File.WriteAllText(sFiles(0), "abc")
        IO.File.WriteAllText(sFiles(1), "abc")
        SelectRows(0)
        frm.mnuFileList_Recalculate.PerformClick()
        Assert.That(Column(3)(0), [Is].EqualTo("900150983CD24FB0D6963F7D28E17F72"))
        Assert.That(Column(4), [Is].EqualTo({"3", "1"}))
        Assert.That(frm.SS_CancelOperation.Visible, [Is].False)
    End Sub

    <Test>
    Public Sub SelectAllThenNone()
        AddFiles("a", "b")
        SelectRows(0)
        frm.mnuFileList_SelectAll.PerformClick()
        Assert.That(frm.lv5.SelectedItems.Count, [Is].EqualTo(2))
        frm.mnuFileList_SelectNone.PerformClick()
        Assert.That(frm.lv5.SelectedItems.Count, [Is].EqualTo(0))
        ' SelectNone turns itself off once nothing is selected.
        Assert.That(frm.mnuFileList_SelectNone.Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub RemoveLineAsksAndLeavesTheFile()
        Dim sFiles() As String = AddFiles("a", "b")
        SelectRows(1)
        ' With "No" as the answer both rows remain; the second click, answered "Yes", removes only
        ' the grid row and leaves the file on disk.
        Dim oNo As New DialogAnswerer("No")
        frm.mnuFileList_Remove.PerformClick()
        Assert.That(frm.lv5.Items.Count, [Is].EqualTo(2))

        Dim oYes As New DialogAnswerer("Yes")
        frm.mnuFileList_Remove.PerformClick()
        Assert.That(Column(2), [Is].EqualTo({"f0.txt"}))
        Assert.That(frm.SS_Grid.Text, [Is].EqualTo("Grid items: 1"))
        Assert.That(IO.File.Exists(sFiles(1)), [Is].True)
    End Sub

    <Test>
    Public Sub DeleteRemovesAHandAddedRowAtOnceAndLeavesAMonitoredRowToTheWatcher()
        Dim sFiles() As String = AddFiles("a")
        Dim sMonitored As String = WriteFile(msFolder, "m.txt", "m")
        frm.AddFileToGrid(sMonitored, True, frmCheck5.csIcon_MonitoredFile)
        ' Row 0 was added by hand and row 1 as a monitored file; both files are deleted, but only
        ' the hand-added row leaves the grid at once.
        SelectRows(0, 1)
        Dim oYes As New DialogAnswerer("Yes")
        frm.mnuFileList_Delete.PerformClick()
        Assert.That(IO.File.Exists(sFiles(0)), [Is].False)
        Assert.That(IO.File.Exists(sMonitored), [Is].False)
        Assert.That(Column(2), [Is].EqualTo({"m.txt"}))
    End Sub

    <Test>
    Public Sub CopyChecksumsAndLinesOfTheSelectedRows()
        AddFiles("abc", "a")
        SelectRows(0)
        frm.mnuFileList_CopyChecksum.PerformClick()
        Assert.That(Clipboard.GetText, [Is].EqualTo("900150983CD24FB0D6963F7D28E17F72"))
        frm.mnuFileList_CopyLineData.PerformClick()
        ' The line data is tab-separated: the folder, then the name, the checksum and the size 3
        ' of "abc".
        Assert.That(Clipboard.GetText, [Does].StartWith(msFolder).And.Contains(vbTab & "f0.txt" & vbTab & "900150983CD24FB0D6963F7D28E17F72" & vbTab & "3" & vbTab))
    End Sub

    <Test>
    Public Sub SortSizeAsNumbersAndDatesAsDates()
        ' Sizes of 10, 9 and 100 sort as 9, 10, 100 by number but as "10", "100", "9" by text, and
        ' the dates run from f0 as the newest to f2 as the oldest.
        Dim sFiles() As String = AddFiles(New String("x"c, 10), New String("x"c, 9), New String("x"c, 100))
        IO.File.SetLastWriteTime(sFiles(0), #1/2/2001#)
        IO.File.SetLastWriteTime(sFiles(1), #12/1/2000#)
        IO.File.SetLastWriteTime(sFiles(2), #3/1/1999#)
        SelectRows(0, 1, 2)
        ' Recalculate reloads the rows, so the new modified dates appear in column 6 before
        ' sorting.
        frm.mnuFileList_Recalculate.PerformClick()
        Dim miClick = GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

        miClick.Invoke(frm.lv5, New Object() {New ColumnClickEventArgs(4)})
        Assert.That(Column(4), [Is].EqualTo({"9", "10", "100"}))
        miClick.Invoke(frm.lv5, New Object() {New ColumnClickEventArgs(6)})
        ' Sorting on the modified date puts the 2001 file first and the 1999 file last.
        Assert.That(Column(2), [Is].EqualTo({"f0.txt", "f1.txt", "f2.txt"}))
    End Sub

    <Test>
    Public Sub FilesAddedAfterASortBySizeOrDateGetOneFullRowEach()
        Dim miClick = GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim oError As New DialogAnswerer("OK")
        ' A sort is active before any rows exist, and a different one before the third file is
        ' added, so every addition happens under a sort.
        miClick.Invoke(frm.lv5, New Object() {New ColumnClickEventArgs(4)})
        AddFiles("aaa", "b")
        miClick.Invoke(frm.lv5, New Object() {New ColumnClickEventArgs(6)})
        frm.AddFileToGrid(WriteFile(msFolder, "c.txt", "cc"), True, frmCheck5.csIcon_File)

        ' An unanswered oError shows that no error dialog came up; its text is the failure message
        ' if one did.
        Assert.That(oError.Answered, [Is].False, oError.AllText)
        Assert.That(Column(4), [Is].EquivalentTo({"3", "1", "2"}))
        Assert.That(frm.SS_Grid.Text, [Is].EqualTo("Grid items: 3"))
    End Sub

    <Test>
    Public Sub ChangeModifiedDateAsksForTheDateAndRefusesText()
        Dim sFiles() As String = AddFiles("a")
        Dim dDate As New Date(2011, 5, 6, 7, 8, 9)
        SelectRows(0)
        ' dDate.ToString uses the current culture, the same one CDate uses in the assert, so the
        ' date survives the round trip through text.
        Dim oDate As New DialogAnswerer("OK", dDate.ToString)
        frm.mnuFileList_ChangeModified.PerformClick()
        Assert.That(IO.File.GetLastWriteTime(sFiles(0)), [Is].EqualTo(dDate))
        Assert.That(CDate(Column(6)(0)), [Is].EqualTo(dDate))

        Dim oText As New DialogAnswerer("OK", "not a date")
        ' The first answer supplies the non-date text and the second dismisses the refusal; the
        ' file's time stays at dDate.
        Dim oRefusal As New DialogAnswerer("OK")
        frm.mnuFileList_ChangeModified.PerformClick()
        StringAssert.Contains("is not a date", oRefusal.AllText)
        Assert.That(IO.File.GetLastWriteTime(sFiles(0)), [Is].EqualTo(dDate))
    End Sub

    <Test>
    Public Sub CopyModifiedDateToCreatedRefreshesTheRow()
        Dim sFiles() As String = AddFiles("a")
        Dim dDate As New Date(2012, 1, 2, 3, 4, 5)
        IO.File.SetLastWriteTime(sFiles(0), dDate)
        SelectRows(0)
        ' After the copy, the row is refreshed, so column 5 shows the modified date.
        frm.mnuFileList_CopyModToCreated.PerformClick()
        ' Mono on Linux reports the modification time as the creation time.
        Assert.That(CDate(Column(5)(0)), [Is].EqualTo(dDate))
        Assert.That(CDate(Column(6)(0)), [Is].EqualTo(dDate))
    End Sub

    <Test>
    Public Sub ExportWritesOneLineARow()
        AddFiles("abc", "a")
        Dim sExport As String = IO.Path.Combine(msFolder, "export.txt")
        frm.ExportGrid(sExport)
        Dim sLines() As String = IO.File.ReadAllLines(sExport)
        Assert.That(sLines.Length, [Is].EqualTo(2))
        ' Export fields match the copied line data: the folder written with a trailing separator,
        ' the name, the checksum and the size.
        Assert.That(sLines(0).Split(ControlChars.Tab).Take(4), [Is].EqualTo({msFolder & IO.Path.DirectorySeparatorChar, "f0.txt", "900150983CD24FB0D6963F7D28E17F72", "3"}))
    End Sub

    <Test>
    Public Sub QuickChecksumShowsTheSumWithoutAddingARow()
        Dim sFile As String = WriteFile(msFolder, "q.txt", "abc")
        Dim oAnswer As New DialogAnswerer("OK")
        frm.ShowQuickChecksum(sFile)
        StringAssert.Contains("900150983CD24FB0D6963F7D28E17F72", oAnswer.AllText)
        ' The checksum is shown in a dialog only; the grid stays empty.
        Assert.That(frm.lv5.Items.Count, [Is].EqualTo(0))
    End Sub

End Class
