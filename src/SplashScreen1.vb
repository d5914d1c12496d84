''' <summary>
''' When the form loads, it shows the assembly title and uses the Version label's own text as a
''' format for major, minor and build, so "{0}.{1}.{2}" with version 1.2.3 becomes "1.2.3".
''' </summary>
Public Class SplashScreen1

    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'show the program's title and version
        ApplicationTitle.Text = My.Application.Info.Title
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)
    End Sub

End Class
