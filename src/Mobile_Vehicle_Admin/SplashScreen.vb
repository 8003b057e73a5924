Namespace Mobile_Vehicle_Admin
''' <summary>
''' Shown by the application framework while frm_Main loads.
''' </summary>
Public NotInheritable Class SplashScreen

    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lb_version.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

End Class
End Namespace
