' Compares a numeric field's value with wertalt when it loses focus, and on a difference sets
' datenänderung and calls ausblenden.
Imports C1.Win.C1FlexGrid

Partial Public Class Leasing_Rate
    Inherits System.Windows.Forms.Form

    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sz.Leave, Ratenzahl.Leave, restwert.Leave, EffzivorSteu.Leave, AK.Leave
        Try
            tb = sender
            If tb.Text = "" Then tb.Text = 0

            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                ausblenden()
            End If


        Catch ex As Exception
            ' Text that CDbl cannot convert throws, and the message is shown in TTs.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

End Class
