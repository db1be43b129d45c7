''' <summary>
''' Tests startup: the main form's status texts, window position and a menu toggle surviving an exit
''' and reload, defaults for settings never saved, the splash screen's texts, and the upgrade
''' message when the stored last-run version is lower.
''' </summary>
<TestFixture>
Public Class StartTests

    <TearDown>
    Public Sub CloseForms()
        ' Closes the form's default instance after every test, which saves its settings, so the
        ' next test loads it fresh.
        ExitMainForm()
    End Sub

    <Test>
    Public Sub MainFormLoadsReadyAndSettingsComeBackAfterExit()
        Dim frm As frmCheck5 = LoadMainForm()
        Assert.That(frm.SS_Operation.Text, [Is].EqualTo("Ready"))
        Assert.That(frm.SS_Grid.Text, [Is].EqualTo("Grid items: 0"))
        Assert.That(frm.SS_Version.Text, [Is].EqualTo("Version " & GetType(frmCheck5).Assembly.GetName.Version.ToString(3)))

        frm.Left = 40
        frm.Top = 30
        ' The reload below checks that this position and this menu toggle were saved.
        frm.mnuLogEvent_Renamed.PerformClick()
        ExitMainForm()
        Assert.That(oSettings, [Is].Null)

        frm = LoadMainForm()
        Assert.That(frm.Left, [Is].EqualTo(40))
        Assert.That(frm.Top, [Is].EqualTo(30))
        Assert.That(frm.mnuLogEvent_Renamed.Checked, [Is].False)
        Assert.That(oSettings.LogEventRename, [Is].False)
        frm.mnuLogEvent_Renamed.PerformClick()
    End Sub

    <Test>
    Public Sub SettingsNeverSavedComeBackAsTheirDefaults()
        ' A new GUID in the name means nothing was ever saved under it; this local hides the
        ' module's oSettings.
        Dim oSettings As New clsSettings("Lorsaren", "Check5_" & Guid.NewGuid.ToString("N"), "5.2.140", "<path to log file>")
        Assert.That(oSettings.LogFilePath, [Is].EqualTo("<path to log file>"))
    End Sub

    <Test>
    Public Sub SplashScreenShowsVersionCompanyAndCopyright()
        Using frmSplash As New frmSplashScreen
            frmSplash.Show()
            Assert.That(frmSplash.Version.Text, [Is].EqualTo("Version " & GetType(frmCheck5).Assembly.GetName.Version.ToString(3)))
            Assert.That(frmSplash.Company.Text, [Is].EqualTo("Lorsaren"))
            StringAssert.Contains("Lorsaren", frmSplash.Copyright.Text)
        End Using
    End Sub

    <Test>
    Public Sub UpgradeMessageWhenTheLastRunVersionIsLower()
        Dim oReg As New clsRegistry("Lorsaren", "Check5")
        oReg.SaveUserSetting("LastProgramRunVersion", "1.0.0")

        ' Created before loading, so its timer is already running when the modal upgrade box opens
        ' during the load.
        Dim oAnswer As New DialogAnswerer("OK")
        LoadMainForm()
        WaitFor(Function() oAnswer.Answered, 10)
        StringAssert.Contains("The previous version you were using was 1.0.0", oAnswer.AllText)
    End Sub

End Class
