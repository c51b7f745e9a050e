''' <summary>
''' On load, fills the format placeholders in the Version label with the application's major and
''' minor version numbers.
''' </summary>
Public NotInheritable Class SplashScreen2

    Private Sub SplashScreen2_Load(sender As Object, e As EventArgs) Handles Me.Load
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

    End Sub
End Class
