' When one of the five numeric text boxes loses focus, empty text becomes 0, and a value that
' differs numerically from wertalt sets datenänderung and calls ausblenden; conversion errors
' appear in TTs.
Partial Public Class Leasing_Anschaffungswert
    Inherits System.Windows.Forms.Form

    Private Sub TextBox_Leave_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles restwert.Leave, Ratenzahl.Leave, EffzivorSteu.Leave, Sz.Leave, Leasingrate.Leave
        Try
            tb = DirectCast(sender, TextBox)
            If tb.Text = "" Then tb.Text = 0
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
End Class
