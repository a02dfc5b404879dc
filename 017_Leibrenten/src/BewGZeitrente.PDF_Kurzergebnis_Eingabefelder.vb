' Holds the short-result PDF export, the tracking of input changes, the tooltip texts and the
' switching between calculation modes for the BewGZeitrente form. pdf_Kurzergebnis builds header
' and footer text from the switches in row 1 of fgVW, marks rows and columns of fgG through
' UserData and hands both texts and fgG to FlexPdfCreator. Every tracked input stores its old
' value in a shared field (wertalt, comboindexalt or checkindexalt) on GotFocus and compares
' against it on Leave or LostFocus. A difference sets datenänderung and calls Ausblenden, and the
' close menu later reads datenänderung to offer saving. The shared allhilfe value, changed through
' combo11, picks one of four modes, which sets labels, the window title, the Betrag tooltip and
' whether Matrix or fgB is visible.
Partial Public Class BewGZeitrente
    Inherits System.Windows.Forms.Form

    Private Sub pdf_Kurzergebnis()

        Try


            ' n counts visible rows and starts at 1, so the first multiple of Zwischenzeilen is
            ' reached at the 39th visible row rather than the 40th.
            Dim n As Integer
            Dim r As Integer
            n = 1
            ' docname joins the current mode title with the file name and then serves as an
            ' optional part of both the footer and the header.
            docname = toolname & "     " & Dateiname
            TTs.BackColor = System.Drawing.Color.Empty
            ' Collapses the selection of fgG to the single cell 0,0 before the export.
            fgG.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor
            ' Each footer part is added only when its switch cell in row 1 of fgVW is non-empty.
            ' Column 14 adds docname, 15 adds column 2, 13 adds column 11 and 16 adds its own
            ' text, and Fußtext is always appended last. If column 14 is empty the footer begins
            ' with a carriage return.
            Fußzeile = "" : If Convert.ToString(fgVW.Item(14, 1)) <> "" Then Fußzeile = docname
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW.Item(2, 1)
            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW.Item(11, 1)
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW.Item(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext

            '// Holt die Überschrift ///
            Extra_Headline = ""
            ' The extra headline dialog appears only when column 22 of row 1 holds "1". Otherwise
            ' Extra_Headline stays empty, because it was cleared just before.
            If fgVW.Item(22, 1) = "1" Then
                Call ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = ""
            ' The header is built the same way as the footer. Because Trim is used, a headline
            ' made only of spaces is dropped, and any part added after an empty start begins with
            ' a carriage return.
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW.Item(2, 1)
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + docname
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW.Item(18, 1)
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW.Item(19, 1)

            ' Number of visible rows between two "*" marks in the row UserData.
            Dim Zwischenzeilen As Integer = 40
            Dim Col As Integer
            Col = fgG.Cols.Count

            ' Hidden rows (height 0) do not advance n but are still evaluated. A hidden row that
            ' follows a marked row therefore also gets "*", because n is unchanged. Every other
            ' row has its UserData set to Nothing, which clears marks from an earlier export.
            For r = fgG.Rows.Fixed To fgG.Rows.Count - 1
                If fgG.Rows(r).Height > 0 Then
                    n = n + 1
                End If
                fgG.Rows(r).UserData = IIf((n Mod Zwischenzeilen) = 0, "*", Nothing)
            Next r

            ' Col is the total column count and r never exceeds Count - 1, so r Mod Col equals r.
            ' Only column 0 can get "*", and only when there are no fixed columns. Example: with 6
            ' columns and 1 fixed column, r runs from 1 to 5 and no column is marked.
            For r = fgG.Cols.Fixed To fgG.Cols.Count - 1
                fgG.Cols(r).UserData = IIf((r Mod Col) = 0, "*", Nothing)
            Next r

            ' The header, footer and the UserData marks set above must all be ready before this
            ' point, because fgG and both texts are passed here. The final False argument and
            ' Save(0) are used as they stand.
            Dim pdf As FlexPdfCreator = New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
            pdf.Save(0)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Resets the wait cursor on failure as well, then shows the exception message in a
            ' message box instead of letting it propagate.
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub KurzergebnisToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' grunddaten runs first so that it has done its work before the export reads fgG and fgVW.
        Call grunddaten()
        Call pdf_Kurzergebnis()
    End Sub
    Private Sub PDF_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call grunddaten()
        Call pdf_Kurzergebnis()
    End Sub
    Private Sub Datum1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Datum1.LostFocus

        ' Runs on LostFocus of Datum1, so the month-end check follows every edit of the first
        ' payment date.
        Monatsende_Überprüfen()

    End Sub
    Private Sub Monatsende_Überprüfen()

        ' The month-end result is read from the monatsende field right after this call returns.
        monatsletzter(CDate(Datum1.Value), monatsende)
        If monatsende = True Then
            check8.Visible = True
        Else
            ' Unchecking while hiding keeps a hidden month-end option from staying active for a
            ' date that is not the last day of its month.
            check8.Visible = False
            check8.Checked = False
        End If

    End Sub
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Try
            ' The prompt appears only when an input change set datenänderung. With no change the
            ' form closes at once.
            If datenänderung = True Then
                Dim eingabe As Object
                eingabe = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & vbCr & _
                               "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & vbCr & vbCr & _
                               "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                ' Cancel keeps the form open and No closes it without saving. Yes calls speichern
                ' but does not close the form, so the user must choose Beenden again.
                If eingabe = vbCancel Then : Exit Sub
                ElseIf eingabe = vbNo Then : Me.Close()
                ElseIf eingabe = vbYes Then : speichern()
                End If
            Else : Me.Close()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub TextBox_Leave_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zins.Leave, Minsparrate.Leave, Maxsparrate.Leave, _
                 DynAnz.Leave, Delta2.Leave, Delta.Leave, Anzahl.Leave, Betrag.Leave
        Try
            ' tb is assigned the textbox that raised the event, so one handler serves all the
            ' numeric fields listed in Handles.
            tb = CType(sender, System.Windows.Forms.TextBox)
            ' An empty field is written back as 0, so CDbl below receives a number. Any other text
            ' that is not numeric makes CDbl throw, and the message goes to TTs.
            If tb.Text = "" Then : tb.Text = 0 : End If
            ' Comparing as Double means "5" and "5,0" count as unchanged. The Leave and LostFocus
            ' handlers both fire for the same fields, and neither updates wertalt, so a real
            ' change triggers the flag and Ausblenden in each of them.
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                Call Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zins.LostFocus, Minsparrate.LostFocus, Maxsparrate.LostFocus, _
                 DynAnz.LostFocus, Delta2.LostFocus, Delta.LostFocus, Anzahl.LostFocus, Betrag.LostFocus
        Try
            tb = CType(sender, System.Windows.Forms.TextBox)
            If tb.Text = "" Then : tb.Text = 0 : End If
            ' Same check as the Leave handler, run on LostFocus for the same numeric fields.
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                Call Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub TextBox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zins.GotFocus, Minsparrate.GotFocus, Maxsparrate.GotFocus, _
                 DynAnz.GotFocus, Delta2.GotFocus, Delta.GotFocus, Anzahl.GotFocus, Betrag.GotFocus

        tb = CType(sender, System.Windows.Forms.TextBox)
        ' Stores the value on entry so that the Leave and LostFocus handlers can tell whether the
        ' user changed it. Empty text is stored as 0, which matches the 0 those handlers write
        ' into an empty field, so entering and leaving an empty field counts as no change.
        wertalt = tb.Text
        If tb.Text = "" Then : wertalt = 0 : End If
    End Sub
    Private Sub TextBox_Leave_Text(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            tb = CType(sender, System.Windows.Forms.TextBox)
            ' Text fields are compared as plain strings, so any edit, even of whitespace or letter
            ' case, counts as a change.
            If wertalt <> tb.Text Then
                datenänderung = True
                Call Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub TextBox_lostfocus_Text(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            tb = CType(sender, System.Windows.Forms.TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Call Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_Leave_Datum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stichtag.Leave, Datum1.Leave, Höchstdatum.Leave
        Try
            tb = CType(sender, System.Windows.Forms.TextBox)
            ' Dates are compared as strings against wertalt, so reformatting the same date counts
            ' as a change.
            If wertalt <> tb.Text Then
                datenänderung = True
                Call Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub TextBox_lostfocus_Datum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stichtag.LostFocus, Datum1.LostFocus, Höchstdatum.LostFocus
        Try
            tb = CType(sender, System.Windows.Forms.TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Call Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub combo_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo10.GotFocus, combo2.GotFocus
        tk = CType(sender, System.Windows.Forms.ComboBox)
        ' Stores the index on entry, so combo_leave compares the selection instead of the display
        ' text.
        comboindexalt = tk.SelectedIndex
    End Sub
    Private Sub combo_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo10.Leave, combo2.Leave
        Try
            tk = CType(sender, System.Windows.Forms.ComboBox)
            ' Only a different SelectedIndex counts as a change, so typing text that matches the
            ' same entry leaves datenänderung unchanged.
            If tk.SelectedIndex() <> comboindexalt Then
                datenänderung = True
                Call Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub checkbox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check8.GotFocus, check5.GotFocus, check6.GotFocus, check7.GotFocus, check4.GotFocus
        tc = CType(sender, System.Windows.Forms.CheckBox)
        ' Stores the checked state on entry for checkbox_leave to compare against.
        checkindexalt = tc.Checked
    End Sub
    ''' <summary>
    ''' This handler has no Try block, unlike the other leave handlers, so an exception raised in
    ''' Ausblenden is not caught here.
    ''' </summary>
    Private Sub checkbox_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check8.Leave, check5.Leave, check6.Leave, check7.Leave, check4.Leave
        tc = CType(sender, System.Windows.Forms.CheckBox)
        If tc.Checked <> checkindexalt Then
            datenänderung = True
            Call Ausblenden()
        End If
    End Sub
    ''' <summary>
    ''' The tooltip texts depend on allhilfe and check4, so this method must run again after either
    ''' of them changes. combo11_SelectedIndexChanged does this for allhilfe.
    ''' </summary>
    Private Sub tooltip_Texte()
        ToolTip1.SetToolTip(Me.Stichtag, "Die Berechnung des Barwertes erfolgt bezogen auf den Stichtag." & vbCr & _
                                         "Der Erwartungswert aller Rentenzahlungen wird mit dem eingegebenen Zinssatz" & vbCr & _
                                         "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert aller Rentenzahlungen." & vbCr & _
                                         "Der Barwert ist der Gegenwert aller am Stichtag noch ausstehenden Rentenzahlungen.")
        ToolTip1.SetToolTip(Me.Zins, "Die Berechnung des Barwertes erfolgt bezogen auf den Stichtag." & vbCr & _
                                     "Der Erwartungswert aller Rentenzahlungen wird mit dem eingegebenen Zinssatz" & vbCr & _
                                     "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert aller Rentenzahlungen." & vbCr & _
                                     "Der Barwert ist der Gegenwert aller am Stichtag noch ausstehenden Rentenzahlungen.")
        ToolTip1.SetToolTip(Me.Datum1, "1. Rentenzahlungsdatum ab dem Stichtag." & vbCr & _
                                       "Es werden nur zukünftige Rentenzahlungen berücksichtigt, die nicht vor dem Bewertungsstichtag liegen dürfen." & vbCr & _
                                       vbCr & _
                                       "Aufschubzeiten:" & vbCr & _
                                       "Sie werden durch die Eingabe dieses Datums berücksichtigt." & vbCr & _
                                       "Wird eine Rente per 01.01.2000 vertraglich vereinbart mit 1. Rentenzahlungsdatum in 10 Jahren," & vbCr & _
                                       "so geben Sie als 1. Zahlungsdatum den 01.01.2010 ein.")
        ToolTip1.SetToolTip(Me.combo2, "Zeitlicher Abstand zwischen 2 Rentenzahlungen in Monaten.")
        ' Modes 0 and 2 take Betrag as the payment amount, while modes 1 and 3 take it as capital
        ' to be converted into a pension. Any other allhilfe value leaves the previous Betrag
        ' tooltip in place.
        If allhilfe = 0 Or allhilfe = 2 Then
            ToolTip1.SetToolTip(Me.Betrag, "Rentenbetrag, der am 1. Rentenzahlungsdatum gezahlt wird." & vbCr & _
                                                "Das 1. Rentenzahlungsdatum ist das erste Zahlungsdatum ab dem Stichtag.")
        ElseIf allhilfe = 1 Or allhilfe = 3 Then
            ToolTip1.SetToolTip(Me.Betrag, "zu verrentendes Kapital" & vbCr & _
                                           "Die Rente wird so berechnet, daß sie aus dem Anfangskapital finanziert werden kann.")
        End If
        ToolTip1.SetToolTip(Me.Höchstdatum, "Alle Rentenzahlungen enden zu diesem Datum.")
        ToolTip1.SetToolTip(Me.check4, "Die Rentenzahlungen werden in regelmäßigen Zeitabständen angepasst.")
        ToolTip1.SetToolTip(Me.Anzahl, "Geben Sie z.B. 12 ein und ist der Zahlungsrythmus ´monatlich´, so erfolgt nach jeweils einem Jahr eine Rentenanpassung.")
        ToolTip1.SetToolTip(Me.Delta, "Jeweilige Veränderung des Rentenbetrages in %.")
        ToolTip1.SetToolTip(Me.Delta2, "Jeweilige Veränderung des Rentenbetrages in €.")
        ToolTip1.SetToolTip(Me.DynAnz, "Die Anzahl der Anpassungen kann begrenzt werden." & vbCr & _
                                       "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
        ToolTip1.SetToolTip(Me.check7, "Die Anzahl der Anpassungen kann begrenzt werden." & vbCr & _
                                       "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
        ToolTip1.SetToolTip(Me.check5, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & vbCr & _
                                       "wird die Mindestrente nicht unterschritten.")
        ToolTip1.SetToolTip(Me.Minsparrate, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & vbCr & _
                                       "wird die Mindestrente nicht unterschritten.")
        ToolTip1.SetToolTip(Me.check6, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & vbCr & _
                               "wird die Maximalrente nicht überschritten.")
        ToolTip1.SetToolTip(Me.Maxsparrate, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & vbCr & _
                                       "wird die Maximalrente nicht überschritten.")
        ToolTip1.SetToolTip(Me.check8, "Auswahl:" & vbCr & _
                                       "Nachfolgende Rentenzahlungen fallen immer auf den letzten Tag eines Monats." & vbCr & vbCr & _
                                       "Handelt es sich z.B. um den 28.02.2001 und Sie aktivieren die Option," & vbCr & _
                                       "so erfolgen bei monatlicher Zahlungsweise die nächsten Zahlungen am 31.03./30.04./31.05...." & vbCr & _
                                       "Ohne Auswahl der Option erfolgen die nächsten Zahlungen immer am 28.03./28.04./28.05....")
        ToolTip1.SetToolTip(Me.Matrix, "Nähere Erläterungen erhalten Sie durch Drücken der F1-Taste." & vbCr & vbCr & _
                                       "Zahlung (++) : Zahlung wenn beide Personen an dem angegebenen Datum leben." & vbCr & _
                                       "Zahlung (+-) : Zahlung wenn nur Person 1 am angegebenen Datum lebt." & vbCr & _
                                       "Zahlung (-+) : Zahlung wenn nur Person 2 am angegebenen Datum lebt." & vbCr & _
                                       "Zahlung (--) : Zahlung wenn keine Person am angegebenen Datum lebt." & vbCr & _
                                       "Alter P1: Alter der Person 1" & vbCr & _
                                       "Alter P2: Alter der Person 2" & vbCr & _
                                       "lx1(P1) : Anzahl der Überlebenden von Personen mit dem gleichen Geburtsdatum und Geschlecht wie Person 1" & vbCr & _
                                       "lx2(P2): Anzahl der Überlebenden von Personen mit dem gleichen Geburtsdatum und Geschlecht wie Person 2." & vbCr & _
                                       "lx1(t)/lx1(Stichtag) : Wahrscheinlichkeit, das die Person 1 am Zahlungsdatum noch lebt." & vbCr & _
                                       "lx2(t)/lx2(Stichtag) : Wahrscheinlichkeit, das die Person 2 am Zahlungsdatum noch lebt." & vbCr & _
                                       "P(++): Wahrscheinlichkeit, das beide Personen am Zahlungsdatum noch leben" & vbCr & _
                                       "P(+ -): Wahrscheinlichkeit, das Person 1 am Zahlungsdatum lebt und Person 2 verstorben ist." & vbCr & _
                                       "P(- +): Wahrscheinlichkeit, das Person 1 am Zahlungsdatum verstorben ist und Person 2 lebt." & vbCr & _
                                       "P(- -): Wahrscheinlichkeit, das beide Personen am Zahlungsdatum verstorben sind." & vbCr & _
                                       "Erwartungswert: Der statistische Zahlungswert am Datum" & vbCr & _
                                       "Tage: Anzahl der Tage zwischen Zahlungsdatum und Stichtag." & vbCr & _
                                       "Barwert: Der auf den Bewertungsstichtag mit vorgegebenem Zinssatz abgezinste Erwartungswert." & vbCr & _
                                       "Kum. Barwerte: Die kumulierten Barwerte am Zahlungsdatum.")

        ' The fgB explanation applies only while check4 is checked. Otherwise the tooltip is
        ' cleared to an empty string.
        If check4.Checked = True Then
            ToolTip1.SetToolTip(Me.fgB, "Dieses Tableau berechnet den Barwert für die anfängliche Rente und jede einzelne Dynamisierungsstufe." & vbCr & _
                                        "Jede einzelne Dynamisierungsstufe wird in Höhe seiner Änderung wie eine eigenständige Rente berechnet." & vbCr & vbCr & _
                                        "Datum: Erstes Zahlungsdatum der Dynamisierungsstufe." & vbCr & _
                                        "Jahresbetrag: Der Rentenbetrag innerhalb von 12 Monaten." & vbCr & _
                                        "Veränderung: Die Differenz zum vorangegangenen Jahresbetrag. Dieser Betrag wird wie eine neue Rente behandelt." & vbCr & _
                                        "Laufzeitbeginn: Der Wert wird rechnerisch gem. VStR ermittelt." & vbCr & _
                                        "Aufschubfaktor: Es handelt sich um den Faktor gem. Anlage 9a zum BewG vom Stichtag bis zum rechnerischen Laufzeitbeginn." & vbCr & _
                                        "Laufzeitfaktor: Der Faktor gem. Anlage 9a zwischen Bewertungsstichtag und Laufzeitende der Rente." & vbCr & _
                                        "Barwert : Barwert der Rente" & vbCr & _
                                        "kum. Barwert: Die kumulierten Barwerte ergeben das Endergebnis für die Gesamtbewertung.")
        Else
            ToolTip1.SetToolTip(Me.fgB, "")
        End If
    End Sub
    Private Sub combo11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo11.SelectedIndexChanged
        ' The selected index decides amount versus capital, and the current allhilfe decides the
        ' group 0/1 or 2/3, which stays as it is. Example: allhilfe 2 with index 1 becomes 3, and
        ' allhilfe 1 with index 0 becomes 0.
        Select Case combo11.SelectedIndex
            Case 0
                If allhilfe = 0 Then : allhilfe = 0
                ElseIf allhilfe = 1 Then : allhilfe = 0
                ElseIf allhilfe = 2 Then : allhilfe = 2
                ElseIf allhilfe = 3 Then : allhilfe = 2
                End If
            Case 1
                If allhilfe = 0 Then : allhilfe = 1
                ElseIf allhilfe = 1 Then : allhilfe = 1
                ElseIf allhilfe = 2 Then : allhilfe = 3
                ElseIf allhilfe = 3 Then : allhilfe = 3
                End If
        End Select
        ' The tooltips are refreshed after allhilfe changes, because the Betrag text depends on
        ' the new mode.
        Call tooltip_Texte()
        If allhilfe = 0 Then
            toolname = "Barwert einer Zeitrente (Versicherungsmathematisch) "
            Label25.Text = "Rentenbarwert"
            Label10.Text = "Rentenbetrag"
            ' For allhilfe values 0 to 3 this writes back the index that was just selected, so the
            ' selection does not change.
            Me.combo11.SelectedIndex = 0
            ' The inactive grid is moved to 10000,10000, off the visible area, instead of being
            ' hidden. Modes 0 and 1 show Matrix, and modes 2 and 3 show fgB.
            Matrix.Location = New System.Drawing.Point(6, 47)
            fgB.Location = New System.Drawing.Point(10000, 10000)
        ElseIf allhilfe = 1 Then
            toolname = "Zeitrente aus vorhandenem Kapital (Versicherungsmathematisch) "
            Label25.Text = "anfängliche Leibrente"
            Label10.Text = "zu verrentendes Kapital"
            Me.combo11.SelectedIndex = 1
            Matrix.Location = New System.Drawing.Point(6, 47)
            fgB.Location = New System.Drawing.Point(10000, 10000)
        ElseIf allhilfe = 2 Then
            toolname = "Barwert einer Zeitrente (gem. Bewertungsgesetz) "
            Label25.Text = "Rentenbarwert"
            Label10.Text = "Rentenbetrag"
            Me.combo11.SelectedIndex = 0
            Matrix.Location = New System.Drawing.Point(10000, 10000)
            fgB.Location = New System.Drawing.Point(6, 25)
            ' The Barwerttabelle menu item is enabled in mode 2 and disabled in mode 3. Modes 0
            ' and 1 leave its state unchanged.
            BarwerttabelleToolStripMenuItem.Enabled = True
        ElseIf allhilfe = 3 Then
            toolname = "Zeitrente aus vorhandenem Kapital (gem. Bewertungsgesetz) "
            Label25.Text = "anfängliche Leibrente"
            Label10.Text = "zu verrentendes Kapital"
            Me.combo11.SelectedIndex = 1
            Matrix.Location = New System.Drawing.Point(10000, 10000)
            fgB.Location = New System.Drawing.Point(6, 25)
            BarwerttabelleToolStripMenuItem.Enabled = False
        End If
        ' The window title is rebuilt from the mode title, and the same toolname later feeds
        ' docname in the PDF header and footer.
        Me.Text = toolname + Programmname

    End Sub

    Private Sub Notiz_Gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Notiz.GotFocus
        ' While Notiz has focus, the form does not see key presses before the control does, so
        ' typing in the note is not taken by form-level key handling.
        Me.KeyPreview = False
    End Sub
    Private Sub Notiz_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus
        ' Form-level key preview is turned back on once focus leaves Notiz.
        Me.KeyPreview = True
    End Sub

End Class
