''' <summary>
''' Declares frmbypass as a class with no members in its body.
''' </summary>
Public Class frmbypass

End Class
