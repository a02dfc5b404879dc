Imports System.IO.Path

Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports Leibrenten.clsStrings
Imports Leibrenten.ClsTexteFestschreiben
Imports Leibrenten.clsExport
Imports Leibrenten.Ausgabe
Imports Leibrenten.ModCopy

Partial Public Class Rente_Rate
    Inherits System.Windows.Forms.Form

    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anfvermögen.Leave, Minsparrate.Leave, Maxsparrate.Leave, DynAnz.Leave, Delta2.Leave, Delta.Leave, Anzahl.Leave, Zins.Leave, Endvermögen.Leave
        ' allgemeine Prozedur für alle Zahl-Textboxen - füllt bei Inhalt "" mit 0 auf
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then
                tb.Text = CStr(0)
            End If

            ' Both values are compared as numbers, so retyping the same amount in another form
            ' (for example "5" and "5,0" where the current culture reads both as 5) is not a
            ' change. An empty old text counts as 0; if the old text is not a number, CDbl throws,
            ' and the flag is not set.
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                ' Datumstabellen ausblenden und leeren
                Ausblenden()
            End If

        Catch ex As Exception

            ' Errors only appear in the status bar, and datenänderung keeps its previous value.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Leave and LostFocus are both wired to these boxes, so the check can run twice on one exit.
    ''' The second run only sets the same flag and calls Ausblenden again.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anfvermögen.LostFocus, Notiz.LostFocus, Minsparrate.LostFocus, Maxsparrate.LostFocus, DynAnz.LostFocus, Delta2.LostFocus, Delta.LostFocus, Anzahl.LostFocus, Zins.LostFocus, Endvermögen.LostFocus
        ' allgemeine Prozedur für Textboxen - füllt bei Inhalt "" mit 0 auf
        ' füllt Notizfeld mit "Notiz:"
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then
                tb.Text = CStr(0)
            End If

            ' This must come after the empty-to-zero step: an emptied note first becomes "0" and
            ' is then replaced by the placeholder.
            If Me.Notiz.Text = "0" Then
                Notiz.Text = "Notiz:"
            End If

            ' wenn sich der Wert der Textbox geändert hat, Datenänderung=true
            If (tb Is Notiz AndAlso wertalt <> tb.Text) OrElse (tb IsNot Notiz AndAlso CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text)) Then

                datenänderung = True
                ' Datumstabellen ausblenden und leeren
                Ausblenden()
            End If

        Catch ex As Exception

            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


    Private Sub TextBox_Leave_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles ratdatum1.Leave, Enddatum.Leave, Anfdatum.Leave
        ' allgemeine Prozedur für alle Datum-Textboxen
        Try
            tb = CType(sender, TextBox)
            If wertalt <> tb.Text Then

                datenänderung = True
                ' Datumstabellen ausblenden und leeren
                Ausblenden()
            End If

        Catch ex As Exception

            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' This also handles the Leave events of the date boxes, so it runs alongside
    ''' TextBox_Leave_Datum.
    ''' </summary>
    Private Sub TextBox_lostfocus_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles ratdatum1.Leave, Enddatum.Leave, Anfdatum.Leave
        ' allgemeine Prozedur für alle Datum-Textboxen
        Try
            tb = CType(sender, TextBox)

            ' Dates are compared as text, not parsed, so any different spelling of the same date
            ' still marks the data as changed.
            If wertalt <> tb.Text Then

                datenänderung = True
                ' Datumstabellen ausblenden und leeren
                Ausblenden()
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Every Leave/LostFocus handler compares against this snapshot. A single shared field is
    ''' enough because only one box has focus at a time.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anfvermögen.GotFocus, Notiz.GotFocus, Minsparrate.GotFocus, Maxsparrate.GotFocus, DynAnz.GotFocus, Delta2.GotFocus, Delta.GotFocus, Anzahl.GotFocus, Zins.GotFocus, Endvermögen.GotFocus, ratdatum1.GotFocus, Enddatum.GotFocus, Anfdatum.GotFocus
        tb = CType(sender, TextBox)
        wertalt = tb.Text
    End Sub

    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.GotFocus, Combo4.GotFocus
        tk = CType(sender, ComboBox)
        ' Only the selected index is remembered, so editing the combo text without changing the
        ' index is not a change.
        comboindexalt = tk.SelectedIndex
    End Sub

    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.Leave, Combo4.Leave
        Try
            tk = CType(sender, ComboBox)

            ' wenn sich der Index der Combobox geändert hat, Datenänderung=true
            If tk.SelectedIndex <> comboindexalt Then

                ' Any index change counts, including one that is later changed back before
                ' leaving.
                datenänderung = True
                ' Datumstabellen ausblenden und leeren
                Ausblenden()
            End If

        Catch ex As Exception

            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.GotFocus, check6.GotFocus, check5.GotFocus, check4.GotFocus, check3.GotFocus, check2.GotFocus
        ' allgemeine Prozedur für Checkboxen - setzt Wert auf alt 
        Try

            tc = CType(sender, CheckBox)
            ' The checked state is saved on focus so a later handler can tell whether the box was
            ' toggled.
            checkindexalt = tc.Checked

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
End Class
