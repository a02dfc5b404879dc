' Tracks edits in the leasing form's number and date text boxes. On GotFocus a box's text is saved
' in the shared field wertalt; on exit the current text is compared to it, and any difference sets
' datenänderung and calls ausblenden. Because tb and wertalt are shared by every box, GotFocus
' must run for a box before its exit handlers. Errors go to TTs instead of being raised.
Option Strict Off
Option Explicit On
Partial Public Class Leasing_Detail
    Inherits System.Windows.Forms.Form

#Region "Leasing_Detail Auszahlung/Zinsen Textboxen"
    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles AK.Leave, Sz.Leave, Leasingrate.Leave, Ratenzahl.Leave, restwert.Leave
        Try
            tb = DirectCast(sender, System.Windows.Forms.TextBox)
            ' An emptied number field is written back as "0", so it never stays blank after exit.
            If tb.Text = "" Then tb.Text = 0
            ' Compared as numbers, not text, so a reformatted but equal value such as "01000"
            ' against "1000" does not count as a change. A field that was empty on entry counts
            ' as 0. CDbl throws on non-numeric text; the catch then shows the message and leaves
            ' datenänderung unchanged.
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As System.Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the same focus exit as the Leave handler and repeats its check against the same
    ''' wertalt.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles AK.LostFocus, Sz.LostFocus, Leasingrate.LostFocus, Ratenzahl.LostFocus, restwert.LostFocus
        Try
            tb = DirectCast(sender, System.Windows.Forms.TextBox)
            If tb.Text = "" Then tb.Text = 0
            If Notiz.Text = "0" Then Notiz.Text = ""
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As System.Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AK.GotFocus, Sz.GotFocus, Leasingrate.GotFocus, Ratenzahl.GotFocus, restwert.GotFocus
        Try
            tb = DirectCast(sender, System.Windows.Forms.TextBox)
            ' Any error here is ignored silently.
            wertalt = tb.Text
        Catch
        End Try
    End Sub
#End Region

    Private Sub TextBox_Leave_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles AK_Datum.Leave, Leasing_Datum.Leave, RW_Datum.Leave, Sz_Datum.Leave
        Try
            tb = DirectCast(sender, System.Windows.Forms.TextBox)
            ' Dates are compared as plain text, so retyping the same date in another format counts
            ' as a change, and an empty field stays empty.
            If wertalt <> tb.Text Then
                datenänderung = True
                ausblenden()
            End If
        Catch ex As System.Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
End Class
