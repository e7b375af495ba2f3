''' <summary>
''' Start-up splash screen, also shown as the About box with Button1 and btnEnterKey made visible.
''' </summary>
Public NotInheritable Class SplashScreen2

    Private Sub SplashScreen2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ApplicationTitle.Text = Application.ProductName
        Version.Text = "Version " & Application.ProductVersion
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Close()
    End Sub

    Private Sub btnEnterKey_Click(sender As Object, e As EventArgs) Handles btnEnterKey.Click
        helper.EnterDonationKey()
    End Sub
End Class
