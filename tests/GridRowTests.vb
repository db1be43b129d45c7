''' <summary>
''' Checks the columns of a row made by AddFileToGrid for one file: the folder with a trailing
''' separator, the name, the checksum, the size, the last write time and the attribute text. It also
''' checks the status bar count and whether the row counts as monitored, which follows the icon
''' passed in. A folder path adds no row.
''' </summary>
<TestFixture>
Public Class GridRowTests
    Inherits MainFormTest

    <Test>
    Public Sub RowHoldsChecksumSizeDatesAndAttributes()
        Dim sFile As String = WriteFile(msFolder, "abc.txt", "abc")
        Dim liItem As ListViewItem = frm.AddFileToGrid(sFile, True, frmCheck5.csIcon_File)

        Assert.That(liItem.SubItems(1).Text, [Is].EqualTo(msFolder & IO.Path.DirectorySeparatorChar))
        Assert.That(liItem.SubItems(2).Text, [Is].EqualTo("abc.txt"))
        Assert.That(liItem.SubItems(3).Text, [Is].EqualTo("900150983CD24FB0D6963F7D28E17F72"))
        Assert.That(liItem.SubItems(4).Text, [Is].EqualTo("3"))
        ' Compared within one second, because the column text is parsed back with CDate.
        Assert.That(CDate(liItem.SubItems(6).Text), [Is].EqualTo(IO.File.GetLastWriteTime(sFile)).Within(1).Seconds)
        Assert.That(liItem.SubItems(8).Text, [Is].EqualTo("Read/Write"))
        Assert.That(frm.SS_Grid.Text, [Is].EqualTo("Grid items: 1"))
        Assert.That(frm.ItemIsMonitored(liItem.Index), [Is].False)
    End Sub

    <Test>
    Public Sub ReadOnlyFileIsNamedSoAndAFolderAddsNoRow()
        Dim sFile As String = WriteFile(msFolder, "ro.txt", "x")
        IO.File.SetAttributes(sFile, IO.FileAttributes.ReadOnly)

        Assert.That(frm.AddFileToGrid(sFile, True, frmCheck5.csIcon_MonitoredFile).SubItems(8).Text, [Is].EqualTo("Read only"))
        Assert.That(frm.ItemIsMonitored(0), [Is].True)
        ' A folder path returns Nothing, so the count below stays at one.
        Assert.That(frm.AddFileToGrid(msFolder, True, frmCheck5.csIcon_File), [Is].Null)
        Assert.That(frm.lv5.Items.Count, [Is].EqualTo(1))
    End Sub

End Class
