''' <summary>
''' Drives the Help menu: the update check against a stub update server started as a separate
''' process, the website and release-notes links, the About box, and double-clicking a grid row.
''' Each dialog is answered by a DialogAnswerer made before the action that shows it. Anything the
''' program would open is checked through the record file from RecordOpener.
''' </summary>
<TestFixture>
Public Class HelpTests
    Inherits MainFormTest

    Private Function CheckForUpdates(ByVal sButton As String) As DialogAnswerer
        ' Made before the click, because the dialog it answers is shown during the click.
        Dim oAnswer As New DialogAnswerer(sButton)
        frm.mnuHelp_CheckForUpdates.PerformClick()
        Return oAnswer
    End Function

    Private Sub WriteVersionFile(ByVal sSite As String, ByVal sText As String)
        ' Tests write lines joined with LF, and they are turned into CRLF here.
        IO.File.WriteAllText(IO.Path.Combine(sSite, "Check5", "Builds", "ProgVersion.txt"), sText.Replace(vbLf, vbCrLf))
    End Sub

    <Test>
    Public Sub UpdateCheckOffersTheDownloadPointsToTheSiteOrSaysNoneAndIsQuietWithoutTheSite()
        Dim sRecord As String = RecordOpener()
        Dim oQuiet As DialogAnswerer = CheckForUpdates("OK")
        Pump(500)
        ' With no server running, the check shows no dialog, so the answerer is never used.
        Assert.That(oQuiet.Answered, [Is].False)
        DialogAnswerer.StopAll()

        Dim sSite As String = IO.Path.Combine(msFolder, "site")
        IO.Directory.CreateDirectory(IO.Path.Combine(sSite, "Check5", "Builds"))
        Dim sServer As String = IO.Path.GetFullPath(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "../../../../stubs/UpdateServer/bin/Debug/net48/UpdateServer.exe"))
        ' The stub serves sSite on the port taken from the http_proxy environment variable. New
        ' Uri throws if that variable is unset, so the test then fails here.
        Dim oServer As Process = Process.Start(New ProcessStartInfo("mono", """" & sServer & """ """ & sSite & """ " & New Uri(Environment.GetEnvironmentVariable("http_proxy")).Port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            Pump(1500)
            WriteVersionFile(sSite, "1.0.0")
            ' A version of 1.0.0 counts as no update.
            StringAssert.Contains("No program update is available", CheckForUpdates("OK").AllText)

            WriteVersionFile(sSite, "99.0.0")
            ' A higher version with no download line only asks the user to visit the site.
            StringAssert.Contains("Please visit http://www.Lorsaren.net/Check5.aspx to download", CheckForUpdates("OK").AllText)

            ' "Yes" to the download closes the program, which saves the window where it is.
            WriteVersionFile(sSite, "99.0.0" & vbLf & "http://www.Lorsaren.net/Check5/Builds/Check5Setup.zip" & vbLf & "Faster checksums")
            ' The position is set before the offer so the reload can show it was saved on close.
            frm.Left = 70
            frm.Top = 60
            Dim oOffer As DialogAnswerer = CheckForUpdates("Yes")
            StringAssert.Contains("The latest version is 99.0.0", oOffer.AllText)
            StringAssert.Contains("Faster checksums", oOffer.AllText)
            WaitFor(Function() IO.File.Exists(sRecord), 10)
            Assert.That(IO.File.ReadAllText(sRecord).Trim, [Is].EqualTo("http://www.Lorsaren.net/Check5/Builds/Check5Setup.zip"))
            ' Answering Yes opens the download link and closes the form, so a new form is loaded.
            WaitFor(Function() frm.IsDisposed, 10)
            frm = LoadMainForm()
            Assert.That(frm.Left, [Is].EqualTo(70))
            Assert.That(frm.Top, [Is].EqualTo(60))
        Finally
            ' The server process is killed even when an assertion fails.
            oServer.Kill()
        End Try
    End Sub

    <Test>
    Public Sub WebsiteAndReleaseNotesGoToTheOpener()
        Dim sRecord As String = RecordOpener()
        frm.mnuHelp_Website.PerformClick()
        frm.mnuHelp_ReleaseNotes.PerformClick()
        ' An address without its protocol gets http:// in front; one with it goes as it is.
        LaunchWebBrowser(frm.Handle.ToInt32, "example.com")
        LaunchWebBrowser(frm.Handle.ToInt32, "https://example.com/notes")
        ' Four opener calls are expected, and waiting for four lines avoids reading the record
        ' before the last one is written.
        WaitFor(Function() IO.File.Exists(sRecord) AndAlso IO.File.ReadAllLines(sRecord).Length = 4, 10)
        ' EquivalentTo ignores order, so the calls may be recorded in any order.
        Assert.That(IO.File.ReadAllLines(sRecord), [Is].EquivalentTo({"http://www.Lorsaren.net", "http://www.Lorsaren.net/documentation/Check5_Release_Log.txt", "http://example.com", "https://example.com/notes"}))
    End Sub

    <Test>
    Public Sub AboutShowsProductVersionAndCompany()
        Dim oAnswer As New DialogAnswerer("OK")
        frm.mnuHelp_About.PerformClick()
        ' The version is cut to three parts, for example 1.2.3 from 1.2.3.4.
        StringAssert.Contains("Version " & GetType(frmCheck5).Assembly.GetName.Version.ToString(3), oAnswer.AllText)
        StringAssert.Contains("Lorsaren", oAnswer.AllText)
    End Sub

    <Test>
    Public Sub DoubleClickOpensTheRowsFileOrSaysItIsGone()
        Dim sRecord As String = RecordOpener()
        Dim sFile As String = WriteFile(msFolder, "open me.txt", "x")
        frm.AddFileToGrid(sFile, True, frmCheck5.csIcon_File).Selected = True
        Dim miDoubleClick = GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        miDoubleClick.Invoke(frm.lv5, New Object() {EventArgs.Empty})
        WaitFor(Function() IO.File.Exists(sRecord), 10)
        Assert.That(IO.File.ReadAllText(sRecord).Trim, [Is].EqualTo(sFile))

        IO.File.Delete(sFile)
        Dim oAnswer As New DialogAnswerer("OK")
        miDoubleClick.Invoke(frm.lv5, New Object() {EventArgs.Empty})
        ' Once the file is gone, the same double-click shows a message naming the missing path
        ' instead of opening it.
        StringAssert.Contains("File Not Found: " & sFile, oAnswer.AllText)
    End Sub

End Class
