''' <summary>
''' Shows frmbypass on load and ignores any exception that showing it raises.
''' </summary>
Public NotInheritable Class SplashScreen1
    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            frmbypass.Show()
        Catch
        End Try

    End Sub
End Class
