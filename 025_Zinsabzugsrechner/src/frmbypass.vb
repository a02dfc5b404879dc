''' <summary>
''' Declares a form class with no members; SplashScreen1 shows it while loading.
''' </summary>
Public Class frmbypass

End Class
