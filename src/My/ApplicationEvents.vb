Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' The licence is checked once, before the main form is made.
            CheckLicense()
        End Sub
    End Class
End Namespace
