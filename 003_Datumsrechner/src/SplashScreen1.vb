''' <summary>
''' When the splash screen loads it shows frmbypass, silently discarding any exception.
''' </summary>
Public NotInheritable Class SplashScreen1

    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            frmbypass.Show()
        Catch

        End Try

    End Sub

End Class
