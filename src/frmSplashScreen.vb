Public NotInheritable Class frmSplashScreen

    ''' <summary>
    ''' The version shown leaves out the revision number. All texts come from the assembly
    ''' information.
    ''' </summary>
    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set up the dialog text at runtime according to the application's assembly information.  

        Me.Version.Text = System.String.Format("Version {0}.{1}.{2}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)

        Me.Copyright.Text = My.Application.Info.Copyright
        Me.Company.Text = My.Application.Info.CompanyName

    End Sub

End Class
