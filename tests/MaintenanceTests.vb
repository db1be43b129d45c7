''' <summary>
''' Tests the file-name and attribute maintenance dialogs. AddToGrid writes files whose content is
''' their own name, adds them, selects every row and clicks the File list menu, so a dialog opened
''' from the menu works on the grid's selection. ImportFileList with False hands a dialog files
''' directly instead, and then renames or attribute changes reach the disk but not the grid rows.
''' Both default-instance dialogs are hidden after every test.
''' </summary>
<TestFixture>
Public Class MaintenanceTests
    Inherits MainFormTest

    <TearDown>
    Public Sub HideDialogs()
        Check5.My.MyProject.Forms.frmFilenameMaint.Hide()
        Check5.My.MyProject.Forms.frmFileAttribs.Hide()
    End Sub

    Private Function AddToGrid(ParamArray sNames() As String) As String()
        ' Each file's content is its own name, so every file has distinct, non-empty content.
        Dim sFiles() As String = sNames.Select(Function(sName) WriteFile(msFolder, sName, sName)).ToArray
        frm.AddFileListToGrid(sFiles, frmCheck5.csIcon_File)
        For Each itm As ListViewItem In frm.lv5.Items
            itm.Selected = True
        Next
        frm.FileListToolStripMenuItem.PerformClick()
        Return sFiles
    End Function

    Private Function GridNames() As String()
        Return frm.lv5.Items.Cast(Of ListViewItem).Select(Function(itm) itm.SubItems(2).Text).ToArray
    End Function

    Private Function DiskNames() As String()
        ' Sorted, so the assertions do not depend on the order in which the directory lists files.
        Return IO.Directory.GetFiles(msFolder).Select(Function(sFile) IO.Path.GetFileName(sFile)).OrderBy(Function(s) s).ToArray
    End Function

    <Test>
    Public Sub EnumeratedNamesFromTheGridRenameTheFilesAndTheirRows()
        AddToGrid("c.txt", "a.txt", "b.txt")
        frm.mnuFileList_FileNameMaint.PerformClick()
        Dim frmNames As frmFilenameMaint = Check5.My.MyProject.Forms.frmFilenameMaint
        Assert.That(frmNames.Visible, [Is].True)
        frmNames.txtEnumPrefix.Text = "img_"
        frmNames.chkPreserveFilename.Checked = False
        frmNames.numEnumStart.Value = 1
        ClickButton(frmNames.btnEnumPreview)
        ' Numbering starts at numEnumStart and keeps the extension, so the first row becomes
        ' img_1.txt.
        Assert.That(frmNames.lvPreview.Items(0).SubItems(2).Text, [Is].EqualTo("img_1.txt"))
        ClickButton(frmNames.btnEnumApply)
        ' Answers the confirmation that btnRenameFiles shows.
        Dim oYes As New DialogAnswerer("Yes")
        ClickButton(frmNames.btnRenameFiles)
        ClickButton(frmNames.btnCancel)

        Assert.That(frmNames.Visible, [Is].False)
        Assert.That(DiskNames, [Is].EqualTo({"img_1.txt", "img_2.txt", "img_3.txt"}))
        ' The files came from the grid, so their rows are renamed too.
        Assert.That(GridNames, [Is].EqualTo({"img_1.txt", "img_2.txt", "img_3.txt"}))
    End Sub

    <Test>
    Public Sub PatternOnPickedFilesRenamesThemButNotTheGridAndUndoFinalRestores()
        Dim sFiles() As String = AddToGrid("report_old.txt", "notes.txt")
        Dim frmNames As frmFilenameMaint = Check5.My.MyProject.Forms.frmFilenameMaint
        frmNames.ImportFileList(sFiles, False)
                frmNames.txtPatternFrom.Text = "_old"
        frmNames.txtPatternTo.Text = "_new"
        ClickButton(frmNames.btnPatternApply)
        ClickButton(frmNames.btnUndoFinal)
        ' Undo final returns the final list to the names it had before the pattern was applied.
        Assert.That(frmNames.lvFinal.Items(0).SubItems(2).Text, [Is].EqualTo("report_old.txt"))

        ClickButton(frmNames.btnPatternApply)
        ' Only names containing _old change, and notes.txt keeps its name.
        Assert.That(frmNames.lvFinal.Items.Cast(Of ListViewItem).Select(Function(itm) itm.SubItems(2).Text), [Is].EqualTo({"report_new.txt", "notes.txt"}))
        Dim oYes As New DialogAnswerer("Yes")
        ClickButton(frmNames.btnRenameFiles)

        Assert.That(DiskNames, [Is].EqualTo({"notes.txt", "report_new.txt"}))
        ' The files were imported directly, so the grid still shows the old names.
        Assert.That(GridNames, [Is].EqualTo({"report_old.txt", "notes.txt"}))
    End Sub

    <Test>
    Public Sub CancelWithUnrenamedChangesAsksFirst()
        Dim sFiles() As String = AddToGrid("x.txt")
        Dim frmNames As frmFilenameMaint = Check5.My.MyProject.Forms.frmFilenameMaint
        frm.mnuFileList_FileNameMaint.PerformClick()
                frmNames.txtCharsToUse.Text = "y"
        frmNames.numCharsN.Value = 1
        frmNames.rbCharsFirst.Checked = True
        ClickButton(frmNames.btnChrApply)
        ' With y, one character and First, x.txt becomes y.txt in the final list.
        Assert.That(frmNames.lvFinal.Items(0).SubItems(2).Text, [Is].EqualTo("y.txt"))

        Dim oNo As New DialogAnswerer("No")
        ClickButton(frmNames.btnCancel)
        StringAssert.Contains("without saving your changes", oNo.AllText)
        ' The warning on Cancel is answered No, and the file on disk is still x.txt.
        Assert.That(DiskNames, [Is].EqualTo({"x.txt"}))

        Dim oNoClose As New DialogAnswerer("No")
        frmNames.Close()
        StringAssert.Contains("without saving your changes", oNoClose.AllText)
        ' Closing the form also asks, and No keeps it open with its edits.
        Assert.That(frmNames.IsDisposed, [Is].False)
        Assert.That(frmNames.lvFinal.Items(0).SubItems(2).Text, [Is].EqualTo("y.txt"))
        Dim oDiscard As New DialogAnswerer("Yes")
        ClickButton(frmNames.btnCancel)
    End Sub

    <Test>
    Public Sub RandomNamesMadeInQuickSuccessionAllDiffer()
        Dim sNames As New HashSet(Of String)
        For i As Integer = 1 To 1000
            sNames.Add(New clsRandomStringGenerator(10).Generate)
        Next
        ' The HashSet keeps only distinct names, so any repeat among the 1000 lowers the count.
        Assert.That(sNames.Count, [Is].EqualTo(1000))
    End Sub

    <Test>
    Public Sub RandomNameThatIsAlreadyInTheListIsDrawnAgain()
        ' Restarting the random sequence with a fixed seed makes the first name drawn for a.txt the
        ' name of the second file.
        Dim oGenerator As New clsRandomStringGenerator(6)
        ' Rnd(-1) followed by Randomize(7) restarts the random sequence at a repeatable point, so
        ' the same name is drawn again at the apply below.
        Rnd(-1)
        Randomize(7)
        Dim sTaken As String = oGenerator.Generate & ".txt"
        Dim sFiles() As String = AddToGrid("a.txt", sTaken)
        Dim frmNames As frmFilenameMaint = Check5.My.MyProject.Forms.frmFilenameMaint
        frmNames.ImportFileList(sFiles, False)
        frmNames.numRandomLength.Value = 10
        Rnd(-1)
        Randomize(7)
        ' The same restart makes the first name drawn for a.txt equal sTaken, which the dialog has
        ' to draw again.
        ClickButton(frmNames.btnRandApply)
        Dim sNewNames() As String = frmNames.lvFinal.Items.Cast(Of ListViewItem).Select(Function(itm) itm.SubItems(2).Text).ToArray
        Assert.That(sNewNames(0), [Is].Not.EqualTo(sTaken))

        Dim oYes As New DialogAnswerer("Yes")
        ClickButton(frmNames.btnRenameFiles)
        ' The files on disk match the final list, sorted as DiskNames sorts.
        Assert.That(DiskNames, [Is].EqualTo(sNewNames.OrderBy(Function(s) s).ToArray))
    End Sub

    <Test>
    Public Sub ReadOnlyForTwoOfThreeFilesChangesTheFilesAndTheirRowsThenShowsMixed()
        Dim sFiles() As String = AddToGrid("a.txt", "b.txt", "c.txt")
        ' The third row is deselected, so only a.txt and b.txt go to the attribute dialog.
        frm.lv5.Items(2).Selected = False
        frm.mnuFileList_FileAttribMaint.PerformClick()
        Dim frmAttribs As frmFileAttribs = Check5.My.MyProject.Forms.frmFileAttribs
        ' None of the chosen files is read-only, so the box starts unchecked.
        Assert.That(frmAttribs.chkReadOnly.CheckState, [Is].EqualTo(CheckState.Unchecked))
        frmAttribs.chkReadOnly.Checked = True
        Dim oYes As New DialogAnswerer("Yes")
        ClickButton(frmAttribs.btnSaveFileAttribs)
        ClickButton(frmAttribs.btnCancel)

        Assert.That(sFiles.Select(Function(sFile) IO.File.GetAttributes(sFile).HasFlag(IO.FileAttributes.ReadOnly)), [Is].EqualTo({True, True, False}))
        Assert.That(frm.lv5.Items.Cast(Of ListViewItem).Select(Function(itm) itm.SubItems(8).Text), [Is].EqualTo({"Read only", "Read only", "Read/Write"}))

        frmAttribs.ImportFileList(sFiles, True)
        ' Two read-only files and one not give the indeterminate state.
        Assert.That(frmAttribs.chkReadOnly.CheckState, [Is].EqualTo(CheckState.Indeterminate))
    End Sub

    <Test>
    Public Sub AttributesSaveWithoutChangesSaysSoAndPickedFilesLeaveTheGridAlone()
        Dim sFiles() As String = AddToGrid("a.txt")
        Dim frmAttribs As frmFileAttribs = Check5.My.MyProject.Forms.frmFileAttribs
        frmAttribs.ImportFileList(sFiles, False)
                Dim oNothing As New DialogAnswerer("OK")
        ClickButton(frmAttribs.btnSaveFileAttribs)
        ' Saving with nothing changed shows a message instead of asking to confirm.
        StringAssert.Contains("no changed file attributes", oNothing.AllText)

        frmAttribs.chkReadOnly.Checked = True
        Dim oYes As New DialogAnswerer("Yes")
        ClickButton(frmAttribs.btnSaveFileAttribs)
        Assert.That(IO.File.GetAttributes(sFiles(0)).HasFlag(IO.FileAttributes.ReadOnly), [Is].True)
        ' The row keeps Read/Write because the file was not taken from the grid.
        Assert.That(frm.lv5.Items(0).SubItems(8).Text, [Is].EqualTo("Read/Write"))
    End Sub

    <Test>
    Public Sub AttributesThatCannotBeSetAreReportedAndCloseAnsweredNoKeepsTheEdits()
        ' Linux refuses any mode change of a /proc/sys file, even to root.
        Dim frmAttribs As frmFileAttribs = Check5.My.MyProject.Forms.frmFileAttribs
        frmAttribs.ImportFileList({"/proc/sys/kernel/domainname"}, False)
        frmAttribs.Show()
        frmAttribs.chkReadOnly.Checked = True
        Dim oYes As New DialogAnswerer("Yes")
        Dim oReport As New DialogAnswerer("OK")
        ClickButton(frmAttribs.btnSaveFileAttribs)
        ' Yes answers the confirmation, and OK answers the report that the single file failed.
        StringAssert.Contains("1 file(s) could not be changed", oReport.AllText)

        Dim oNo As New DialogAnswerer("No")
        frmAttribs.Close()
        StringAssert.Contains("without saving your changes", oNo.AllText)
        Assert.That(frmAttribs.IsDisposed, [Is].False)
        ' Answering No to the close keeps the form open with the box still checked.
        Assert.That(frmAttribs.chkReadOnly.Checked, [Is].True)
        Dim oDiscard As New DialogAnswerer("Yes")
        ClickButton(frmAttribs.btnCancel)
    End Sub

End Class
