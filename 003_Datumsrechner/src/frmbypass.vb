''' <summary>
''' Class frmbypass; its body declares no members.
''' </summary>
Public Class frmbypass

End Class
