' Impressum dialog, opened modally from the Hilfe menu when geba is True: author and publisher
' as the program names them in its tooltips and footers, closed with OK.
Public Class Impressum
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Dim info As New Label With {.AutoSize = True, .Location = New Point(12, 12),
            .Text = "Richtsatzrechner" & vbCrLf & vbCrLf & "Autor:" & vbCrLf & "Dipl.-Kfm. u. Steuerberater Max Beispiel" & vbCrLf & "www.steuertools.example"}
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(200, 110)}
        Me.Text = "Impressum"
        Me.ClientSize = New Size(290, 145)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.AcceptButton = ok
        Me.Controls.Add(info)
        Me.Controls.Add(ok)
    End Sub
End Class
