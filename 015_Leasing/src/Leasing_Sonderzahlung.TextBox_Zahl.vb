' When one of the four number boxes loses focus, an empty box becomes 0, and a value different
' from wertalt sets datenänderung and calls ausblenden.
Partial Public Class Leasing_Sonderzahlung
    Inherits System.Windows.Forms.Form

#Region "Spring- und Enter- Events"
    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles EffzivorSteu.Leave, AK.Leave, Ratenzahl.Leave, Restwert.Leave
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then
                ' CDbl on an empty string would throw.
                tb.Text = 0
            End If

            ' A numeric comparison, so "5" and "5,0" count as equal.
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                ausblenden()

            End If

        Catch es As System.Exception
            ' Non-numeric text makes CDbl throw; the message is shown in TTs.
            TTs.Text = "Fehler: " & es.Message
        End Try
    End Sub

#End Region
End Class
