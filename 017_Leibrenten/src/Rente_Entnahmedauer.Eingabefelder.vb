' Tracks whether the user changed any input field on the form. When a text box gets focus, its
' current text is saved in the shared field wertalt. When a combo gets focus, its selected index
' is saved in comboindexalt. On Leave or LostFocus, the handlers compare the box's text with
' wertalt; if it differs, they set datenänderung to True and call Ausblenden. Because wertalt is a
' single shared field, the comparison depends on GotFocus having run last for the same box.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid

Partial Public Class Rente_Entnahmedauer
    Inherits System.Windows.Forms.Form


    '******************** Textboxen, Combos Leave, LostFocus, GotFocus ********************************
    Private Sub TextBox_Leave_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delta.Leave, _
                                                  Zins.Leave, Betrag.Leave, Anzahl.Leave, Delta2.Leave, DynAnz.Leave, Maxsparrate.Leave, _
                                                  Minsparrate.Leave, Anfvermögen.Leave
        Try
            tb = sender
            ' An emptied box is written back as "0" so the Double comparison below always has
            ' something to parse.
            If tb.Text = "" Then tb.Text = 0

            ' An empty saved value counts as 0, so a box that was empty on entry and is left empty
            ' compares 0 with 0 and is not flagged. Non-numeric text makes CDbl throw, and the
            ' Catch then shows the message in TTs instead of flagging a change.
            If CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try


    End Sub

    Private Sub TextBox_lostfocus_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delta.LostFocus, _
                                                  Zins.LostFocus, Betrag.LostFocus, Anzahl.LostFocus, Delta2.LostFocus, DynAnz.LostFocus, Maxsparrate.LostFocus, _
                                                  Minsparrate.LostFocus, Anfvermögen.LostFocus, Notiz.LostFocus, Endvermögen.LostFocus
        Try
            tb = sender

            If tb.Text = "" Then tb.Text = 0

            If Notiz.Text = "0" Then Notiz.Text = "Notiz:"

            ' Notiz holds free text and is compared as a string, while the other boxes are
            ' compared as numbers.
            If If(tb Is Notiz, wertalt <> tb.Text, CDbl(IIf(wertalt = "", 0, wertalt)) <> CDbl(tb.Text)) Then
                datenänderung = True
                Ausblenden()
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try


    End Sub

    Private Sub TextBox_Leave_Datum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ratdatum1.Leave, _
                                                    Endvermögen.Leave, Anfdatum.Leave
        Try
            tb = sender


            ' Date boxes are compared as plain text, so any change to the characters counts as a
            ' change.
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try


    End Sub

    Private Sub TextBox_lostfocus_Datum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ratdatum1.Leave, Anfdatum.Leave
        Try
            tb = sender

            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message

        End Try


    End Sub

    Private Sub TextBox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ratdatum1.GotFocus, _
        Minsparrate.GotFocus, Maxsparrate.GotFocus, Zins.GotFocus, DynAnz.GotFocus, Delta.GotFocus, Delta2.GotFocus, Anzahl.GotFocus, Betrag.GotFocus, _
        Anfdatum.GotFocus, Anfvermögen.GotFocus, Notiz.GotFocus, Endvermögen.GotFocus

        tb = sender
        ' The text on entry is kept so the Leave and LostFocus handlers can detect an edit.
        wertalt = tb.Text

    End Sub

    Private Sub combo_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo4.GotFocus, combo1.GotFocus

        tk = sender
        ' The index on entry is kept in comboindexalt, just as wertalt keeps the text for text
        ' boxes.
        comboindexalt = tk.SelectedIndex
    End Sub


End Class
