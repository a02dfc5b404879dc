' Event handlers for the form's numeric, note and date text boxes as they lose focus. Each
' compares the box's text with wertalt and, if it differs, sets datenänderung and calls
' Ausblenden. They share the form-level tb field and show any exception in TTs.
Option Explicit On
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid

Imports C1.C1Pdf

Partial Public Class Rente_Anfangskapital
    Inherits System.Windows.Forms.Form

#Region "SHARED VARIABLES"

#Region "Datum"
    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Minsparrate.Leave, Maxsparrate.Leave, DynAnz.Leave, Delta2.Leave, Delta.Leave, Anzahl.Leave, Endvermögen.Leave, Zins.Leave, Betrag.Leave
        Try
            tb = CType(sender, TextBox)
            ' An emptied box is written back as 0, and an empty wertalt also counts as 0, so
            ' clearing a box that held 0 is no change.
            If tb.Text = "" Then tb.Text = 0
            ' CDbl throws on non-numeric text such as "abc", and the Catch then shows the message.
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Minsparrate.LostFocus, Maxsparrate.LostFocus, DynAnz.LostFocus, Delta2.LostFocus, Delta.LostFocus, Anzahl.LostFocus, Endvermögen.LostFocus, Zins.LostFocus, Betrag.LostFocus, Notiz.LostFocus
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then tb.Text = 0
            ' An emptied Notiz also became 0 above, so its placeholder text is restored.
            If Notiz.Text = "0" Then Notiz.Text = "Notiz:"
            ' Notiz is compared as text and the others as numbers, so "05" after "5" is no change.
            If (tb Is Notiz AndAlso wertalt <> tb.Text) OrElse (tb IsNot Notiz AndAlso CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text)) Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_Leave_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anfdatum.Leave, Enddatum.Leave, ratdatum1.Leave
      Try
        tb = CType(sender, TextBox)
            ' Dates are compared as plain text without parsing.
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
      Catch ex As Exception
          TTs.Text = "Fehler: " & ex.Message
      End Try
    End Sub
#End Region

#End Region

End Class
