' Declares the leasing MDI class with an empty body and imports the Windows Forms namespace.
Imports System.Windows.Forms
Public Class MDIAlrefenLeasing

End Class
