''' <summary>
''' Shows frmbypass as soon as the splash screen loads, and ignores any error from doing so.
''' </summary>
Public NotInheritable Class SplashScreen1

#Region "Form-Ereignisse"

    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            frmbypass.Show()
        Catch
        End Try
    End Sub

#End Region

End Class
