''' <summary>
''' Loads the main form as the program does (its default instance), pumps its messages, and
''' answers the message and input boxes that the handlers raise.
''' </summary>
Module TestHost

    Friend Function LoadMainForm() As frmCheck5
        Dim frm As frmCheck5 = Check5.My.MyProject.Forms.frmCheck5
        frm.Show()
        Pump(100)
        Return frm
    End Function

    ''' <summary>
    ''' Closes the main form as File > Exit does, which saves the settings.
    ''' </summary>
    Friend Sub ExitMainForm()
        Dim frm As frmCheck5 = Check5.My.MyProject.Forms.frmCheck5
        DialogAnswerer.StopAll()
        frm.mnuFile_Exit.PerformClick()
        Pump(100)
    End Sub

    ''' <summary>
    ''' Raises the button's Click as a mouse click does; PerformClick skips a button that Mono
    ''' does not count as selectable.
    ''' </summary>
    Friend Sub ClickButton(ByVal btn As Button)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(btn, New Object() {EventArgs.Empty})
    End Sub

    Friend Sub Pump(ByVal iMilliseconds As Integer)
        Dim dEnd As Date = Now.AddMilliseconds(iMilliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < dEnd
    End Sub

    ''' <summary>
    ''' Pumps messages until bDone is true, or fails after iSeconds.
    ''' </summary>
    Friend Sub WaitFor(ByVal bDone As Func(Of Boolean), ByVal iSeconds As Integer)
        Dim dEnd As Date = Now.AddSeconds(iSeconds)
        Do Until bDone()
            If Now > dEnd Then Assert.Fail("Timed out after " & iSeconds & " s")
            Pump(50)
        Loop
    End Sub

    ''' <summary>
    ''' Points the shell's stand-in (stubs/shell32.c) at a script that writes what it is given to
    ''' the file whose name is returned, instead of the desktop's opener.
    ''' </summary>
    Friend Function RecordOpener() As String
        Dim sFolder As String = NewTempFolder()
        Dim sRecord As String = IO.Path.Combine(sFolder, "opened.txt")
        Dim sOpener As String = WriteFile(sFolder, "opener.sh", "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & sRecord & "'" & vbLf)
        Process.Start("chmod", "+x " & sOpener).WaitForExit()
        Environment.SetEnvironmentVariable("CHECK5_OPENER", sOpener)
        Return sRecord
    End Function

    Friend Function NewTempFolder() As String
        Dim sFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "check5test_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(sFolder)
        Return sFolder
    End Function

    Friend Function WriteFile(ByVal sFolder As String, ByVal sName As String, ByVal sText As String) As String
        Dim sFile As String = IO.Path.Combine(sFolder, sName)
        IO.File.WriteAllText(sFile, sText)
        Return sFile
    End Function

    ''' <summary>
    ''' Answers the next modal box (MsgBox, InputBox) that opens: types sInput into its text box when
    ''' given one, clicks the button captioned sButton, and keeps the texts the box showed.
    ''' </summary>
    Friend Class DialogAnswerer
        Private WithEvents oTimer As New Timer With {.Interval = 50}
        Private ReadOnly msButton As String
        Private ReadOnly msInput As String
        Friend Texts As New List(Of String)

        Private Shared ReadOnly mlstRunning As New List(Of DialogAnswerer)

        Friend Sub New(ByVal sButton As String, Optional ByVal sInput As String = Nothing)
            msButton = sButton
            msInput = sInput
            Start()
        End Sub

        Private Sub Start()
            mlstRunning.Add(Me)
            oTimer.Start()
        End Sub

        ''' <summary>
        ''' Stops the answerers whose box never came, so that they answer no later test's box.
        ''' </summary>
        Friend Shared Sub StopAll()
            For Each oAnswer In mlstRunning
                oAnswer.oTimer.Stop()
            Next
            mlstRunning.Clear()
        End Sub

        Friend ReadOnly Property Answered As Boolean
            Get
                Return Texts.Count > 0
            End Get
        End Property

        Private Sub oTimer_Tick(sender As Object, e As EventArgs) Handles oTimer.Tick
            Dim frm As Form = Nothing
            For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList
                If frmOpen.Modal AndAlso frmOpen.Visible Then frm = frmOpen
            Next
            If frm Is Nothing Then Exit Sub
            oTimer.Stop()

            Dim fiText = frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Texts.Add(frm.Text)
            If fiText IsNot Nothing Then Texts.Add(CStr(fiText.GetValue(frm)))
            For Each ctl As Control In AllControls(frm)
                If TypeOf ctl Is Label Then Texts.Add(ctl.Text)
                If TypeOf ctl Is TextBox AndAlso msInput IsNot Nothing Then ctl.Text = msInput
            Next
            For Each ctl As Control In AllControls(frm)
                If TypeOf ctl Is Button AndAlso ctl.Text.Replace("&", "") = msButton Then CType(ctl, Button).PerformClick() : Exit Sub
            Next
            ' Without the expected button the box is closed, so the test fails on what it read
            ' instead of waiting.
            Texts.Add("(no '" & msButton & "' button)")
            frm.Close()
        End Sub

        Private Shared Function AllControls(ByVal ctlParent As Control) As List(Of Control)
            Dim lst As New List(Of Control)
            For Each ctl As Control In ctlParent.Controls
                lst.Add(ctl)
                lst.AddRange(AllControls(ctl))
            Next
            Return lst
        End Function

        Friend ReadOnly Property AllText As String
            Get
                Return String.Join(" | ", Texts)
            End Get
        End Property
    End Class

End Module

''' <summary>
''' Each test loads the main form as the program does and gets a scratch folder; both go after it.
''' </summary>
Public MustInherit Class MainFormTest
    Protected frm As frmCheck5
    Protected msFolder As String

    <SetUp>
    Public Sub LoadForm()
        frm = LoadMainForm()
        msFolder = NewTempFolder()
    End Sub

    <TearDown>
    Public Sub CloseForm()
        ExitMainForm()
        For Each sFile In IO.Directory.GetFiles(msFolder, "*", IO.SearchOption.AllDirectories)
            IO.File.SetAttributes(sFile, IO.FileAttributes.Normal)
        Next
        IO.Directory.Delete(msFolder, True)
    End Sub
End Class
