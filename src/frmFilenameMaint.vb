' Lets the user plan and commit bulk renames for a list of files held in three ListViews kept
' row-aligned by index: lvPreview and lvFinal show icon, path and name, and lvHidden stores
' per-row revert values for both. ImportFileList fills all three lists. Each Preview button runs
' one of five rename routines on lvPreview, and each Apply button runs the same routine on
' lvFinal; ApplyChanges then saves the row's prior name and icon into lvHidden and flags the row
' red. The undo buttons copy those saved values back. btnRenameFiles moves each file on disk from
' the name in lvHidden's ciRevert_MainForm column to the lvFinal name, optionally mirroring the
' change in frmCheck5.lv5. mbDataChanged, set only by edits to lvFinal, drives the unsaved-changes
' prompts when cancelling or closing.
Option Strict On
Public Class frmFilenameMaint
    ''' <summary>
    ''' Prefixed to the icon key to form the icon column's text; the undo buttons trim it off again
    ''' before using that text as an ImageKey.
    ''' </summary>
    Private Const csIconSpacePad As String = "    " 'remember to keep this same length as the small and large icons for proper alignment

    ''' <summary>
    ''' Column indexes shared by lvPreview and lvFinal; ImportFileList adds blank subitems up to
    ''' each list's column count so these indexes exist.
    ''' </summary>
    Private Const ciCol_Icon As Integer = 0
    Private Const ciCol_FilePath As Integer = 1
    Private Const ciCol_FileName As Integer = 2

    ''' <summary>
    ''' Column indexes in lvHidden: the previous icon and name for preview undo, the same pair for
    ''' final undo, and the name the file currently has on disk, which btnRenameFiles uses as its
    ''' source.
    ''' </summary>
    Private Const ciRevert_PrevIcon As Integer = 0
    Private Const ciRevert_Preview As Integer = 1
    Private Const ciRevert_FinalIcon As Integer = 2
    Private Const ciRevert_Final As Integer = 3
    Private Const ciRevert_MainForm As Integer = 4

    ''' <summary>
    ''' True once an Apply changes a name in lvFinal; cleared by ImportFileList, by a rename pass
    ''' with no errors and by a confirmed discard.
    ''' </summary>
    Private mbDataChanged As Boolean = False
    ''' <summary>
    ''' When True, btnRenameFiles also renames the matching row in frmCheck5.lv5; set from
    ''' ImportFileList's argument.
    ''' </summary>
    Private mbFilesFromLVGrid As Boolean = True

    Private Sub frmFilenameMaint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Any failure restoring the size or borrowing the tooltip is ignored, so the form
            ' still loads.
            oSettings.RegRecallFormDimensions(Me)
            Me.ToolTip = frmCheck5.ToolTip
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Also called directly with Nothing arguments from btnCancel and btnRenameFiles. They clear
    ''' mbDataChanged first, so only a real close reaches the prompt, whose No cancels it.
    ''' </summary>
    Private Sub frmFilenameMaint_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Runs on every close attempt, including the direct calls and the ones the prompt then
            ' cancels.
            oSettings.RegStoreFormDimensions(Me)
            If mbDataChanged Then 'check it they really want to quit all that good work
                If MsgBox("You have altered the Final File Name List without committing your changes." & vbCrLf & "Are you sure you want to exit without saving your changes?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                        "Cancel Changes?") <> MsgBoxResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If
                ' After Yes the flag is cleared and the close goes ahead without hiding first.
                mbDataChanged = False
            Else
                ' Hiding is what makes the direct calls from the buttons close the form; on a real
                ' close with nothing changed, the close simply proceeds.
                Me.Hide()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub numCharsN_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        On Error Resume Next
        ' Any keystroke whose character is not numeric is discarded by replacing it with the null
        ' character.
        If Not IsNumeric(e.KeyChar.ToString) Then
            MsgBox("You must enter a number in this field.", MsgBoxStyle.Exclamation, "Numbers Only")
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub numCharsN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        ' Caps the entry at three characters, so the largest count accepted is 999; a longer entry
        ' is cleared rather than truncated.
        If Len(numCharsN.Text) > 3 Then
            MsgBox("The number of characters to replace is too large.", MsgBoxStyle.Exclamation, "Too Many Characters")
            numCharsN.Text = ""
        End If
    End Sub

    Private Sub txtExtFrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtExtFrom.Validating
        Try 'if user enters dots, strip them out for them
            If txtExtFrom.Text <> "" Then
                ' Removes every dot, not only a leading one, then trims: " .JPG " becomes "JPG"
                ' and "tar.gz" becomes "targz".
                txtExtFrom.Text = Replace$(txtExtFrom.Text, ".", "").Trim
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtExtTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtExtTo.Validating
        Try 'if user enters dots, strip them out for them
            If txtExtTo.Text <> "" Then
                ' Same cleanup as the From box, so the dot that AlterExtToLV inserts itself is not
                ' doubled.
                txtExtTo.Text = Replace$(txtExtTo.Text, ".", "").Trim
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnChrPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChrPreview.Click
        Try
            ' The IsNumeric check keeps CInt below from throwing on an empty or non-numeric box.
            If Not IsNumeric(numCharsN.Text) Then 'make sure they entered a character count
                MsgBox("You must enter the number of characters to replace to continue.", MsgBoxStyle.Exclamation, "No Character Count Entered")
                Exit Sub
            End If
            ' Preview passes False, so ApplyChanges writes only the preview revert columns and
            ' leaves mbDataChanged alone; rbCharsFirst picks the start of the name, otherwise the
            ' end before the last dot.
            Call AlterChrToLV(lvPreview, rbCharsFirst.Checked, CInt(Me.numCharsN.Text), txtCharsToUse.Text, False)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnPatternPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPatternPreview.Click
        Try
            ' Only the find text is required; an empty replacement deletes each match.
            If txtPatternFrom.Text.Trim = "" Then
                MsgBox("You must enter the text patern to look for to continue.", MsgBoxStyle.Exclamation, "No Text Pattern Entered")
                Exit Sub
            End If
            Call AlterPatternToLV(lvPreview, txtPatternFrom.Text, txtPatternTo.Text, False)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnExtPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtPreview.Click
        Try
            If txtExtFrom.Text.Trim = "" Then
                MsgBox("You must enter the target file extension to look for to continue.", MsgBoxStyle.Exclamation, "No Target Extension Entered")
                Exit Sub
            End If
            ' An empty To box is allowed and yields a name ending in a dot.
            Call AlterExtToLV(lvPreview, txtExtFrom.Text, txtExtTo.Text, False)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnEnumPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnumPreview.Click
        Try
            ' NumericUpDown values are Decimal, so they are converted before being passed to the
            ' Integer parameter.
            Call AlterEnumToLV(lvPreview, Convert.ToInt32(numEnumStart.Value), txtEnumPrefix.Text, txtEnumSuffix.Text, chkPreserveFilename.Checked, False)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnRandPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRandPreview.Click
        Try
            ' The length includes the extension; AlterRandomNameToLV subtracts the extension's
            ' length from it.
            Call AlterRandomNameToLV(lvPreview, Convert.ToInt32(numRandomLength.Value), False)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnChrApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChrApply.Click
        Try
            If Not IsNumeric(numCharsN.Text) Then 'make sure they entered a character count
                MsgBox("You must enter the number of characters to replace to continue.", MsgBoxStyle.Exclamation, "No Character Count Entered")
                Exit Sub
            End If
            ' Same checks as the preview, but acting on lvFinal with True, which makes each
            ' changed row set mbDataChanged.
            Call AlterChrToLV(lvFinal, rbCharsFirst.Checked, CInt(numCharsN.Text), txtCharsToUse.Text, True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnPatternApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPatternApply.Click
        Try
            If txtPatternFrom.Text.Trim = "" Then
                MsgBox("You must enter the text patern to look for to continue.", MsgBoxStyle.Exclamation, "No Text Pattern Entered")
                Exit Sub
            End If
            Call AlterPatternToLV(lvFinal, txtPatternFrom.Text, txtPatternTo.Text, True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnExtApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtApply.Click
        Try
            If txtExtFrom.Text.Trim = "" Then
                MsgBox("You must enter the target file extension to look for to continue.", MsgBoxStyle.Exclamation, "No Target Extension Entered")
                Exit Sub
            End If
            Call AlterExtToLV(lvFinal, txtExtFrom.Text, txtExtTo.Text, True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnEnumApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnumApply.Click
        Try
            ' Numbering restarts at numEnumStart on every press and covers every row of lvFinal in
            ' its current order.
            Call AlterEnumToLV(lvFinal, Convert.ToInt32(numEnumStart.Value), txtEnumPrefix.Text, txtEnumSuffix.Text, chkPreserveFilename.Checked, True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnRandApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRandApply.Click
        Try
            Call AlterRandomNameToLV(lvFinal, Convert.ToInt32(numRandomLength.Value), True)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' Mirrors the close prompt; any answer but Yes keeps the form open with its edits.
            If mbDataChanged Then 'check it they really want to quit all that good work
                If MsgBox("You have altered the Final File Name List without committing your changes." & vbCrLf & "Are you sure you want to exit without saving your changes?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                        "Cancel Changes?") <> MsgBoxResult.Yes Then Exit Sub
                mbDataChanged = False
            End If
            ' With the flag now False, the handler takes its hide branch, so the Nothing event
            ' argument is never read.
            Call frmFilenameMaint_FormClosing(Nothing, Nothing)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnRenameFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenameFiles.Click
        Dim vAns As MsgBoxResult
        Dim iCount As Integer = 0

        ' A pass with nothing applied to lvFinal is refused before any prompt.
        If Not mbDataChanged Then
            MsgBox("There are no changed file names to save.", MsgBoxStyle.Information, "No Changes To Save")
            Exit Sub
        End If
        Try
            'Do you really want to change all the file names?
            vAns = MsgBox("Save changed file names to actual files on your drive?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Save New File Names?")
            ' Cancel keeps the form and its edits, No discards the edits and hides the form, and
            ' Yes falls through to the rename loop.
            If vAns = MsgBoxResult.Cancel Then
                Exit Sub
            ElseIf vAns = vbNo Then
                mbDataChanged = False
                Call frmFilenameMaint_FormClosing(Nothing, Nothing)
                Exit Sub
            ElseIf vAns = vbYes Then
                'do the whole thing!
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            ' Rows of lvFinal, lvHidden and lvPreview are matched by index, so this loop relies on
            ' ImportFileList having built them together.
            For Each liEachFinalItem As ListViewItem In lvFinal.Items 'loop through final list view items
                ' The source is the on-disk name from hidden column ciRevert_MainForm. The path text is joined
                ' with no separator, so it must already end with one.
                Dim sFromFile As String = liEachFinalItem.SubItems(ciCol_FilePath).Text & lvHidden.Items.Item(liEachFinalItem.Index).SubItems(ciRevert_MainForm).Text 'store original file name
                Dim sToFile As String = liEachFinalItem.SubItems(ciCol_FilePath).Text & liEachFinalItem.SubItems(ciCol_FileName).Text 'store new file name
                Try
                    ' A file that has vanished is reported and skipped without counting as an
                    ' error; its row and revert columns are left as they were.
                    If System.IO.File.Exists(sFromFile) Then 'if the file is still there go for it, rename it
                        ' Move throws if the target already exists or the new name is invalid or
                        ' empty; the inner Catch counts the failure and the loop goes on to the
                        ' next row.
                        System.IO.File.Move(sFromFile, sToFile)
                        ' Green marks a row whose file was renamed on disk in this pass.
                        liEachFinalItem.ImageKey = "Flag_greenHS.png"
                        liEachFinalItem.SubItems(ciCol_Icon).Text = csIconSpacePad & "Flag_greenHS.png"
                        'rename it in the explorer list too
                        If mbFilesFromLVGrid Then
                            For Each liExpItem As ListViewItem In frmCheck5.lv5.Items 'loop through explorer list view items
                                ' Rows are matched on their full path text, compared
                                ' case-sensitively against the old on-disk name.
                                If liExpItem.SubItems(frmCheck5.ciColPath).Text & liExpItem.SubItems(frmCheck5.ciColName).Text = sFromFile Then
                                    ' A monitored file's row is never renamed here; Exit For
                                    ' leaves the search and reaches the same label as the GoTo.
                                    If liExpItem.ImageKey = frmCheck5.csIcon_MonitoredFile Then 'no no - never rename our storage files
                                        Exit For 'don't take another item
                                    Else
                                        liExpItem.SubItems(frmCheck5.ciColName).Text = liEachFinalItem.SubItems(ciCol_FileName).Text  'rename it here in the explorer
                                        ' Stops scanning explorer rows after the first match.
                                        GoTo NextFinalFile
                                    End If
                                End If
                            Next
                        End If
NextFinalFile:
                        ' All five revert columns take the new state, so undo cannot step back
                        ' past a committed rename, and the next rename reads this name from column
                        ' ciRevert_MainForm as its source.
                        lvHidden.Items.Item(liEachFinalItem.Index).SubItems(ciRevert_PrevIcon).Text = liEachFinalItem.SubItems(ciCol_Icon).Text 'revert preview icon
                        lvHidden.Items.Item(liEachFinalItem.Index).SubItems(ciRevert_Preview).Text = liEachFinalItem.SubItems(ciCol_FileName).Text 'revert preview
                        lvHidden.Items.Item(liEachFinalItem.Index).SubItems(ciRevert_FinalIcon).Text = liEachFinalItem.SubItems(ciCol_Icon).Text 'revert final icon
                        lvHidden.Items.Item(liEachFinalItem.Index).SubItems(ciRevert_Final).Text = liEachFinalItem.SubItems(ciCol_FileName).Text 'revert final
                        lvHidden.Items.Item(liEachFinalItem.Index).SubItems(ciRevert_MainForm).Text = liEachFinalItem.SubItems(ciCol_FileName).Text 'revert mainform
                    Else
                        MsgBox("File '" & sFromFile & "' has been removed since you loaded it into this editor.", MsgBoxStyle.Information, "File No Longer Exists")
                    End If
                Catch eFile As Exception
                    ' Only exceptions are counted; missing files are not.
                    iCount += 1
                End Try
            Next
            ' The preview is reset to the committed names with blue flags, dropping any
            ' preview-only edits.
            Call CopyLVFinalToLVPreview(True)  'reset the preview window
            ' Any failed row leaves mbDataChanged True, so a later close still prompts, and that
            ' row's revert columns still hold its old disk name for another attempt.
            If iCount = 0 Then
                mbDataChanged = False
            Else
                mbDataChanged = True
                MsgBox(CStr(iCount) & " errors occurred while trying to rename the selected files.  Make sure you have not used any invalid filename characters, or accidentally cleared the entire file name.", MsgBoxStyle.Exclamation, CStr(iCount) & " Problems Renaming Files")
            End If
        Catch ex As Exception
            MsgBox("An error occurred while saving your file names:" & vbCrLf & "Description: " & ex.Message, MsgBoxStyle.Critical, "Error Saving File Names")
        End Try
    End Sub

    Private Sub lvPreview_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvPreview.SelectedIndexChanged
    End Sub

    Private Sub lvPreview_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvPreview.ColumnClick
    End Sub

    Private Sub lvFinal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvFinal.SelectedIndexChanged
    End Sub

    Private Sub lvFinal_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvFinal.ColumnClick
    End Sub

    Private Sub btnCopyFinalToPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyFinalToPreview.Click
        On Error Resume Next
        ' Copies icons as well, so red and green flags carry over into the preview.
        Call CopyLVFinalToLVPreview(False)
    End Sub

    Private Sub btnUndoPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndoPreview.Click
        Try
            ' Each row goes back to the state saved by its last preview edit; rows the most recent
            ' edit did not change revert to whatever an earlier edit or the import stored, and a
            ' second undo restores nothing new.
            For Each lvi As ListViewItem In lvHidden.Items
                ' The stored icon text carries the pad prefix, so it is trimmed to recover the
                ' ImageKey: "    Flag_redHS.png" gives "Flag_redHS.png".
                lvPreview.Items.Item(lvi.Index).ImageKey = lvi.SubItems(ciRevert_PrevIcon).Text.Trim
                lvPreview.Items.Item(lvi.Index).SubItems(ciCol_Icon).Text = lvi.SubItems(ciRevert_PrevIcon).Text
                lvPreview.Items.Item(lvi.Index).SubItems(ciCol_FileName).Text = lvi.SubItems(ciRevert_Preview).Text
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnUndoFinal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndoFinal.Click
        Try
            ' Same rule as preview undo, but reads the final revert columns.
            For Each lvi As ListViewItem In lvHidden.Items
                lvFinal.Items.Item(lvi.Index).ImageKey = lvi.SubItems(ciRevert_FinalIcon).Text.Trim
                lvFinal.Items.Item(lvi.Index).SubItems(ciCol_Icon).Text = lvi.SubItems(ciRevert_FinalIcon).Text
                ' Undo leaves mbDataChanged as it is, so the close prompt still appears even after
                ' every Apply has been undone.
                lvFinal.Items.Item(lvi.Index).SubItems(ciCol_FileName).Text = lvi.SubItems(ciRevert_Final).Text
            Next
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub ImportFileList(ByVal asFilePathAndName() As String, ByRef bFilesFromLVGrid As Boolean)
        Try
            Dim liItem As ListViewItem
            Dim sFilePath As String
            Dim sFileName As String
            Dim ii As Integer
            Dim iiSub As Integer
            Dim iiSubF As Integer
            Dim iiSubH As Integer
            ' Saved for btnRenameFiles, which uses it to decide whether to update frmCheck5.lv5.
            mbFilesFromLVGrid = bFilesFromLVGrid
            ' All three lists are cleared and rebuilt together, so row i means the same file in
            ' each.
            lvPreview.Items.Clear()
            lvFinal.Items.Clear()
            lvHidden.Items.Clear()
            ' An empty array gives UBound -1 and adds no rows; a Nothing array throws and is
            ' reported by the Catch.
            For ii = 0 To UBound(asFilePathAndName)
                sFilePath = FilePathFromPathAndName(asFilePathAndName(ii), True)
                sFileName = FileNameFromPathAndName(asFilePathAndName(ii))
                ' Items.Add sets column 0 to the padded icon text and the ImageKey to the bare
                ' key.
                liItem = lvPreview.Items.Add(csIconSpacePad & "Flag_blueHS.png", "Flag_blueHS.png") 'the first word - the ID for the small icon, the second word - the ID for the big icon
                ' Blank subitems up to the column count make the ciCol_ indexes addressable before
                ' they are set.
                For iiSub = 1 To lvPreview.Columns.Count - 1
                    liItem.SubItems.Add("")
                Next
                liItem.SubItems(ciCol_FilePath).Text = sFilePath
                liItem.SubItems(ciCol_FileName).Text = sFileName

                liItem = lvFinal.Items.Add(csIconSpacePad & "Flag_blueHS.png", "Flag_blueHS.png") 'the first word - the ID for the small icon, the second word - the ID for the big icon
                For iiSubF = 1 To lvFinal.Columns.Count - 1
                    liItem.SubItems.Add("")
                Next
                liItem.SubItems(ciCol_FilePath).Text = sFilePath
                liItem.SubItems(ciCol_FileName).Text = sFileName

                liItem = lvHidden.Items.Add("")
                For iiSubH = 1 To lvHidden.Columns.Count - 1
                    liItem.SubItems.Add("")
                Next
                ' Every revert column starts at the imported state, so an undo before any edit
                ' restores the same names, and the first commit reads the imported name as its
                ' disk source.
                liItem.SubItems(ciRevert_PrevIcon).Text = csIconSpacePad & "Flag_blueHS.png"
                liItem.SubItems(ciRevert_Preview).Text = sFileName
                liItem.SubItems(ciRevert_FinalIcon).Text = csIconSpacePad & "Flag_blueHS.png"
                liItem.SubItems(ciRevert_Final).Text = sFileName
                liItem.SubItems(ciRevert_MainForm).Text = sFileName
            Next
        Catch Ex As Exception
            MsgBox("An error occurred while adding files to be renamed: " & vbCrLf & "Description: " & Ex.Message, MsgBoxStyle.Exclamation, "File Import Problem")
        Finally
            ' Runs even after an error, so a partial import never counts as unsaved work.
            mbDataChanged = False
        End Try
    End Sub

    Private Sub CopyLVFinalToLVPreview(ByRef bOverrideWithBlueFlag As Boolean)
        Try
            ' Indexes lvPreview by lvFinal's row index, which holds because both lists come from
            ' the same import.
            For Each lvi As ListViewItem In lvFinal.Items
                ' True after a commit, so the preview starts fresh with blue flags; False copies
                ' the final icons as they are.
                If bOverrideWithBlueFlag Then
                    lvPreview.Items.Item(lvi.Index).ImageKey = "Flag_blueHS.png"
                    lvPreview.Items.Item(lvi.Index).SubItems(ciCol_Icon).Text = csIconSpacePad & "Flag_blueHS.png"
                Else
                    lvPreview.Items.Item(lvi.Index).ImageKey = lvi.ImageKey
                    lvPreview.Items.Item(lvi.Index).SubItems(ciCol_Icon).Text = lvi.SubItems(ciCol_Icon).Text
                End If
                lvPreview.Items.Item(lvi.Index).SubItems(ciCol_FilePath).Text = lvi.SubItems(ciCol_FilePath).Text
                lvPreview.Items.Item(lvi.Index).SubItems(ciCol_FileName).Text = lvi.SubItems(ciCol_FileName).Text
            Next
        Catch ex As Exception
            MsgBox("An error occurred while performing this action:" & vbCrLf & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Performing Action")
        End Try
    End Sub
#Region " Edit File Names "
    Private Sub AlterChrToLV(ByRef lvFiles As ListView, ByRef bFirst As Boolean, ByRef iChars As Integer, ByRef sReplaceWith As String, ByRef bActingOnFinalData As Boolean)
        Try
            Dim iDotPosition As Integer = -1
            Dim sOrig As String
            For Each liEachItem As ListViewItem In lvFiles.Items
                sOrig = liEachItem.SubItems(ciCol_FileName).Text
                ' Names shorter than iChars are skipped, and the length counted includes the
                ' extension.
                If Len(liEachItem.SubItems(ciCol_FileName).Text) >= iChars Then 'we can do this,
                    If bFirst Then 'taking off a few characters from the beginning
                        ' From the start: "abcdef.txt" with 2 and "X" gives "X" & "cdef.txt" =
                        ' "Xcdef.txt"; a count of 0 just prepends the replacement.
                        liEachItem.SubItems(ciCol_FileName).Text = sReplaceWith & Mid(liEachItem.SubItems(ciCol_FileName).Text, iChars + 1)
                    Else 'taking chars off the end but don't mess up the extension
                        iDotPosition = InStrRev(liEachItem.SubItems(ciCol_FileName).Text, ".") 'check for last dot position in file name
                        If iDotPosition = 0 Then 'it has no dots in it
                            ' No dot: "abcdef" with 2 and "X" keeps 4 characters, giving "abcdX".
                            liEachItem.SubItems(ciCol_FileName).Text = Mid(liEachItem.SubItems(ciCol_FileName).Text, 1, Len(liEachItem.SubItems(ciCol_FileName).Text) - iChars) & sReplaceWith
                        Else 'it has at least one dot in it so we'll replace before the last dot
                            ' Keeps dot - 1 - iChars characters: for "abcdef.txt" (length 10, dot
                            ' at 7) with 2 that is 4, giving "abcd" & "X" & ".txt". When the part
                            ' before the dot is shorter than iChars the count is negative, Mid
                            ' throws, and the Catch ends the pass, leaving the rows already done
                            ' changed.
                            liEachItem.SubItems(ciCol_FileName).Text = Mid(liEachItem.SubItems(ciCol_FileName).Text, 1, Len(liEachItem.SubItems(ciCol_FileName).Text) - (Len(liEachItem.SubItems(ciCol_FileName).Text) - iDotPosition + 1) - iChars) & sReplaceWith & _
                                        Mid(liEachItem.SubItems(ciCol_FileName).Text, iDotPosition)
                        End If
                    End If
                    ' Rows whose name came out the same, such as a zero count from the end with an
                    ' empty replacement, keep their flag and revert columns.
                    If sOrig <> liEachItem.SubItems(ciCol_FileName).Text Then Call ApplyChanges(liEachItem, sOrig, bActingOnFinalData)
                End If
            Next
        Catch ex As Exception
            MsgBox("An error occurred while performing this action:" & vbCrLf & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Performing Action")
        End Try
    End Sub

    Private Sub AlterPatternToLV(ByRef lvFiles As ListView, ByRef sFind As String, ByRef sReplace As String, ByRef bActingOnFinalData As Boolean)
        Try
            Dim sOrig As String
            For Each liEachItem As ListViewItem In lvFiles.Items
                sOrig = liEachItem.SubItems(ciCol_FileName).Text
                ' InStr with CompareMethod.Text matches regardless of case, but Replace$ uses its
                ' default binary compare, so a match that differs only in case leaves the name
                ' unchanged and the check below skips the row.
                If InStr(liEachItem.SubItems(ciCol_FileName).Text, sFind, CompareMethod.Text) > 0 Then
                    liEachItem.SubItems(ciCol_FileName).Text = Replace$(liEachItem.SubItems(ciCol_FileName).Text, sFind, sReplace)
                    If sOrig <> liEachItem.SubItems(ciCol_FileName).Text Then Call ApplyChanges(liEachItem, sOrig, bActingOnFinalData)
                End If
            Next
        Catch ex As Exception
            MsgBox("An error occurred while performing this action:" & vbCrLf & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Performing Action")
        End Try
    End Sub

    Private Sub AlterExtToLV(ByRef lvFiles As ListView, ByRef sFind As String, ByRef sReplace As String, ByRef bActingOnFinalData As Boolean)
        Try
            Dim sOrig As String
            For Each liEachItem As ListViewItem In lvFiles.Items
                sOrig = liEachItem.SubItems(ciCol_FileName).Text
                ' Matches when the From text occurs anywhere in the extension, ignoring case, so
                ' "jp" also matches "jpg".
                If InStr(FileExtension(liEachItem.SubItems(ciCol_FileName).Text), sFind, CompareMethod.Text) > 0 Then
                    ' Replace$ of sFind within itself yields sReplace, so the whole extension is
                    ' swapped for the To text, not only the matched part.
                    liEachItem.SubItems(ciCol_FileName).Text = FileWithoutExtension(liEachItem.SubItems(ciCol_FileName).Text) & "." & Replace$(sFind, sFind, sReplace)
                    If sOrig <> liEachItem.SubItems(ciCol_FileName).Text Then Call ApplyChanges(liEachItem, sOrig, bActingOnFinalData)
                End If
            Next
        Catch ex As Exception
            MsgBox("An error occurred while performing this action:" & vbCrLf & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Performing Action")
        End Try
    End Sub

    Private Sub AlterEnumToLV(ByRef lvfiles As ListView, ByRef iStartEnumAt As Integer, ByRef sPrefix As String, ByRef sSuffix As String, ByRef bPreserveOrigFilename As Boolean, ByRef bActingOnFinalData As Boolean)
        Try
            Dim iEnumAt As Integer = iStartEnumAt
            Dim sOrig As String 'string to hold the lvfiles original file name - we'll only change names that need changing
            For Each liEachItem As ListViewItem In lvfiles.Items
                sOrig = liEachItem.SubItems(ciCol_FileName).Text
                ' IIf evaluates both branches, so FileWithoutExtension runs even when not
                ' preserving. With start 1, prefix "img_" and an empty suffix, the rows become
                ' "img_1", "img_2" and so on, each followed by its original extension; numbers are
                ' not padded, so 10 follows 9.
                liEachItem.SubItems(ciCol_FileName).Text = (sPrefix & IIf(bPreserveOrigFilename, FileWithoutExtension(sOrig), "").ToString & iEnumAt.ToString & sSuffix & FileExtension(sOrig))
                If sOrig <> liEachItem.SubItems(ciCol_FileName).Text Then Call ApplyChanges(liEachItem, sOrig, bActingOnFinalData)
                ' The counter advances for every row, including rows whose name was already
                ' correct.
                iEnumAt += 1
            Next
        Catch ex As Exception
            MsgBox("An error occurred while performing this action:" & vbCrLf & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Performing Action")
        End Try
    End Sub

    Private Sub AlterRandomNameToLV(ByRef lvFiles As ListView, ByRef iFileNameLength As Integer, ByRef bActingOnFinalData As Boolean)
        Try
            Dim iFilenamesLengthLessExtension As Integer
            Dim cRandomLetterGenerator As clsRandomStringGenerator
            Dim sExtension As String
            Dim sNewFileName As String
            Dim sOrig As String
            For Each liEachItem As ListViewItem In lvFiles.Items
                sOrig = liEachItem.SubItems(ciCol_FileName).Text
                sExtension = FileExtension(liEachItem.SubItems(ciCol_FileName).Text)
                ' The target length includes the extension, so a length of 12 with a
                ' four-character extension leaves 8 characters for the generator.
                iFilenamesLengthLessExtension = iFileNameLength - sExtension.Length
                ' A new generator is built per row because the base length depends on that row's
                ' extension.
                cRandomLetterGenerator = New clsRandomStringGenerator(iFilenamesLengthLessExtension, "abcdefghijklmnopqrstuvwxyz", "0123456789")
                sNewFileName = ""
                ' The empty start forces at least one draw. Each draw is checked case-sensitively
                ' against every name in the same list, including the row's own, so the result
                ' always differs from sOrig and ApplyChanges needs no comparison.
                Do While sNewFileName = "" Or FileNameIsInList(lvFiles, sNewFileName)
                    sNewFileName = cRandomLetterGenerator.Generate & sExtension
                Loop
                liEachItem.SubItems(ciCol_FileName).Text = sNewFileName
                Call ApplyChanges(liEachItem, sOrig, bActingOnFinalData)
            Next
        Catch ex As Exception
            MsgBox("An error occurred while performing this action:" & vbCrLf & "Description: " & ex.Message, MsgBoxStyle.Exclamation, "Error Performing Action")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the row's name and icon from before the edit into the revert columns of whichever list
    ''' is being edited, then flags the row red. The save must come first, because setting the flag
    ''' overwrites the icon column, the icon text being saved. Preview edits never set mbDataChanged.
    ''' </summary>
    Private Sub ApplyChanges(ByRef liItem As ListViewItem, ByVal sOrig As String, ByRef bActingOnFinalData As Boolean)
        Try
            If bActingOnFinalData Then
                ' The lvHidden row index equals the edited row's index in either list.
                lvHidden.Items.Item(liItem.Index).SubItems(ciRevert_FinalIcon).Text = liItem.SubItems(ciCol_Icon).Text 'duplicate new name (with coincides with original lvFiles item
                lvHidden.Items.Item(liItem.Index).SubItems(ciRevert_Final).Text = sOrig 'but renames to original name
            Else
                lvHidden.Items.Item(liItem.Index).SubItems(ciRevert_PrevIcon).Text = liItem.SubItems(ciCol_Icon).Text 'duplicate new name (with coincides with original lvFiles item
                lvHidden.Items.Item(liItem.Index).SubItems(ciRevert_Preview).Text = sOrig 'but renames to original name
            End If
            liItem.ImageKey = "Flag_redHS.png"
            liItem.SubItems(ciCol_Icon).Text = csIconSpacePad & "Flag_redHS.png"
            If bActingOnFinalData Then mbDataChanged = True 'set data changed yes if they've done anything that matters
        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Exact, case-sensitive match on the name column only; paths are ignored, so two files with
    ''' the same name in different folders count as a clash.
    ''' </summary>
    Private Function FileNameIsInList(ByRef lvFiles As ListView, ByVal sFileName As String) As Boolean
        Dim bResp As Boolean = False
        Try
            ' An empty name is reported as absent; the caller's own empty check is what rejects
            ' it.
            If sFileName <> "" Then
                For Each liEachItem As ListViewItem In lvFiles.Items
                    If liEachItem.SubItems(ciCol_FileName).Text = sFileName Then
                        bResp = True
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            ' A failure during the scan reads as not found.
            bResp = False
        End Try
        Return bResp
    End Function
End Class
