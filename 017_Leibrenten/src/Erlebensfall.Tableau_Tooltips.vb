' Builds header and footer text from the switch values in column 1 of grid fgVW and prints the
' calculation grid MatrixB through the FlexGrid print preview. It also switches the form between
' two calculation modes, present value or payout amount, and assigns the matching tooltip texts.
' The mode value allhilfe is set by the combo11 handler and then read by toolTipp_Texte, so it
' must be set before the tooltips are refreshed. The fields toolname and Programmname feed both
' the print document name and the window title.
Imports C1.Win.C1FlexGrid
Imports System.Math

Partial Public Class Erlebensfall
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assembles the footer first and the header second, sets up the page, then opens the preview.
    ''' Any exception along the way, including one from the title dialog, is shown in a message box,
    ''' and nothing is printed.
    ''' </summary>
    Private Sub Tableau_Erlebensfallversicherung()

        Dim printDoc As System.Drawing.Printing.PrintDocument
        Dim printPreview As Form

        Try

            ' docname joins tool name, program name and file name. It is used as an optional
            ' footer line, as an optional header line and as the document name passed to
            ' PrintGrid.
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""

            ' Each fgVW row acts as a switch: a non-empty cell in column 1 adds its line. Lines
            ' are joined with Chr(10), so the footer starts with a line break whenever any option
            ' is set.
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + docname ' linke Fußzeile
            End If

            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)  ' rechte Fußzeile
            End If
            ' Appends " - " and fgVW(11,1) to whatever line is currently last, even when row 15
            ' was empty and fgVW(2,1) was not added.
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
            End If

            ' This closing line is always present: Fußtext, the current date in short date format,
            ' two tabs, and "Seite {0} / {1}". The placeholders receive the page number and the
            ' page count.
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(System.DateTime.Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"
            ' Kopfzeile
            Extra_Headline = ""
            ' The title dialog ÜbSchrift is shown modally only when fgVW(22,1) equals "1". Its
            ' Plus_Headline text becomes the first header line.
            If fgVW(22, 1) = "1" Then ' Aufschrift kommt immer als Kopfzeile
                ÜbSchrift.ShowDialog()

                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""
            ' Thanks to Trim, a title made only of blanks is ignored; any other title is kept
            ' untrimmed.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If

            ' Kopfzeile
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(2, 1)
            End If
            ' Unlike the other header switches, row 3 adds docname rather than the cell's own
            ' value.
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile += Chr(10) & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(18, 1)
            End If

            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(19, 1)
            End If
            ' A trailing line feed always ends the header, even when no other header line was
            ' added.
            Kopfzeile += Chr(10)

            ' Both objects come from MatrixB's own PrintParameters, so the settings changed below
            ' apply to the preview that PrintGrid opens.
            printDoc = MatrixB.PrintParameters.PrintDocument
            printPreview = MatrixB.PrintParameters.PrintPreviewDialog
            printPreview.Text = toolname
            printPreview.StartPosition = FormStartPosition.Manual
            printPreview.WindowState = FormWindowState.Maximized
            ' Moves the selection to the single top-left cell before printing.
            MatrixB.Select(0, 0, 0, 0)


            MatrixB.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10.0!)

            ' PageSettings margins are in hundredths of an inch: the left margin becomes 0.5 inch
            ' and the bottom margin 1.8 inch, which gives room for a footer of several lines on a
            ' landscape page.
            With printDoc.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = True

            End With

            ' With ShowPreviewDialog the grid opens the maximized preview window instead of
            ' sending the job straight to the printer.
            MatrixB.PrintGrid(docname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' This menu item and BerechnungstableauToolStripMenuItem run the same print routine.
    ''' </summary>
    Private Sub BerechnungstableauErlebensfallversicherungToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauErlebensfallversicherungToolStripMenuItem2.Click
        Tableau_Erlebensfallversicherung()
    End Sub

    ''' <summary>
    ''' Index 0 selects present-value mode and index 1 selects payout-amount mode. Any other index,
    ''' such as -1 for no selection, leaves allhilfe unchanged and falls through to the If below.
    ''' </summary>
    Private Sub combo11_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo11.SelectedIndexChanged
        Select Case combo11.SelectedIndex
            Case 0
                allhilfe = 0
            Case 1
                allhilfe = 1
        End Select
        ' toolTipp_Texte reads allhilfe, so the tooltips must be refreshed after the Select Case
        ' and not before it.
        toolTipp_Texte()

        If allhilfe = 0 Then
            toolname = "Barwert einer Erlebensfallversicherung "
            Me.Text = toolname & Programmname
            Label44.Text = "Auszahlungsbetrag im Erlebensfall"
            Label30.Text = "Auszahlungsbetrag im Erlebensfall"
            ' If the index already equals this value, no new change event fires. If the index was
            ' -1 while allhilfe was 0, this assignment re-enters the handler once, now with index
            ' 0, and the second pass ends without another change.
            combo11.SelectedIndex = 0
        Else
            toolname = "Auszahlungsbetrag einer Erlebensfallversicherung "
            Me.Text = toolname & Programmname
            Label44.Text = "Anfangskapital am Bewertungsstichtag"
            Label30.Text = "Anfangskapital am Bewertungsstichtag"
            combo11.SelectedIndex = 1
        End If

        ' Sets the window title once more; this is the same value both branches already set.
        Me.Text = toolname & Programmname
    End Sub

    ''' <summary>
    ''' Assigns help texts to the input controls. Paired controls, such as combo6/combo6b and
    ''' Betrag/Betragb, get identical text. Only Betrag3 and Betrag3b depend on the mode. Each call
    ''' to SetToolTip replaces the text a control had before, so rerunning this method after a mode
    ''' change is enough.
    ''' </summary>
    Private Sub toolTipp_Texte()

        ' Lines inside a tooltip are separated with Chr(13). The mixed & and + operators both
        ' concatenate strings here because every operand is a string.
        ToolTip1.SetToolTip(Me.check1, "Die Rentenzahlung hängt vom Leben zweier Personen ab." & Chr(13) + _
                "Falls eine Person am Bewertungsstichtag bereits verstorben ist," & Chr(13) + _
                "ist diese Option nicht auszuwählen, da nur die zukünftigen Verhältnisse" & Chr(13) + _
                "ab dem Bewertungstichtag zu berücksichtigen sind.")
        ' The worked example in this text: 1000 € plus 100 € a year gives 1500 € after 5 years,
        ' and 50% of that is 750 €.
        ToolTip1.SetToolTip(Me.combo6, "% der vollen Rente:" & Chr(13) + _
        "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & Chr(13) + _
        "Die Rente wird nach dem Tod der Person auf 50% angepasst." & Chr(13) + _
        "Die Person stirbt nach 5 Jahren." & Chr(13) + _
        "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & Chr(13) + _
        "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & Chr(13) + _
        "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & Chr(13) + _
        "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & Chr(13) + _
        "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & Chr(13) + Chr(13) + _
        "Fixrente (unveränderlich):" & Chr(13) + _
        "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & Chr(13) + Chr(13) + _
        "Reduzierung der Rente:" & Chr(13) + _
        "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & Chr(13) + _
        "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & Chr(13) + _
        "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")
        ToolTip1.SetToolTip(Me.combo6b, "% der vollen Rente:" & Chr(13) + _
        "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." & Chr(13) + _
        "Die Rente wird nach dem Tod der Person auf 50% angepasst." & Chr(13) + _
        "Die Person stirbt nach 5 Jahren." & Chr(13) + _
        "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" & Chr(13) + _
        "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," & Chr(13) + _
        "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." & Chr(13) + _
        "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," & Chr(13) + _
        "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." & Chr(13) + Chr(13) + _
        "Fixrente (unveränderlich):" & Chr(13) + _
        "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." & Chr(13) + Chr(13) + _
        "Reduzierung der Rente:" & Chr(13) + _
        "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." & Chr(13) + _
        "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." & Chr(13) + _
        "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")
        ToolTip1.SetToolTip(Me.Stichtag, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." & _
        Chr(13) + "Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & _
        Chr(13) + "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")
        ToolTip1.SetToolTip(Me.Zins, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." & _
        Chr(13) + "Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & _
        Chr(13) + "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")
        ToolTip1.SetToolTip(Me.zinsb, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." & _
        Chr(13) + "Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & _
        Chr(13) + "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")
        ToolTip1.SetToolTip(Me.combo5, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & Chr(13) + Chr(13) + _
       "Für jedes Land gibt es eigene Sterbetafeln." & Chr(13) + _
       "Die Lebenserwartung der Bevölkerung steigt zur Zeit." & Chr(13) + _
       "So werden die Sterbetafeln öfters angepasst." & Chr(13) + Chr(13) + _
       "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & Chr(13) + _
       "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & Chr(13) + _
       "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & Chr(13) + _
       "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & Chr(13) + _
       "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & Chr(13) + _
       "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & Chr(13) + _
       "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & Chr(13) + _
       "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & Chr(13) + _
       "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & Chr(13) + _
       "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & Chr(13) + _
       "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")
        ToolTip1.SetToolTip(Me.combo5b, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & Chr(13) + Chr(13) + _
         "Für jedes Land gibt es eigene Sterbetafeln." & Chr(13) + _
         "Die Lebenserwartung der Bevölkerung steigt zur Zeit." & Chr(13) + _
         "So werden die Sterbetafeln öfters angepasst." & Chr(13) + Chr(13) + _
         "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & Chr(13) + _
         "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & Chr(13) + _
         "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & Chr(13) + _
         "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & Chr(13) + _
         "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & Chr(13) + _
         "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & Chr(13) + _
         "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & Chr(13) + _
         "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & Chr(13) + _
         "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & Chr(13) + _
         "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & Chr(13) + _
         "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")
        ToolTip1.SetToolTip(Me.Datum1, "Bei Tod bis zu diesem Datum gibt es keine Versicherungszahlung.")
        ToolTip1.SetToolTip(Me.Aufschubjahre, "Karenzjahre:" & Chr(13) + _
                        "Tritt der Tod ab dem Stichtag innerhalb der Karenzjahre ein, erfolgt keine Auszahlung einer Versicherungsleistung.")
        ToolTip1.SetToolTip(Me.combo2, "Angabe zu welchem Zeitpunkt nach dem Tod die Auszahlung des Versicherungsbetrages erfolgt.")
        ToolTip1.SetToolTip(Me.Betrag, "Der Betrag, der im Todesfall von der Versicherung ausbezahlt wird.")
        ToolTip1.SetToolTip(Me.Betragb, "Der Betrag, der im Todesfall von der Versicherung ausbezahlt wird.")
        ' In present-value mode (allhilfe 0), the amount fields describe the payout at the end of
        ' the contract. In payout mode, they describe the capital available on the valuation date.
        If allhilfe = 0 Then
            ToolTip1.SetToolTip(Me.Betrag3, "Der Betrag, der im Erlebensfall von der Versicherung nach Vertragsende ausbezahlt wird.")
            ToolTip1.SetToolTip(Me.Betrag3b, "Der Betrag, der im Erlebensfall von der Versicherung nach Vertragsende ausbezahlt wird.")
        Else
            ToolTip1.SetToolTip(Me.Betrag3, "Das am Bewertungsstichtag vorhandene Kapital, um bei Versicherungsende" & Chr(13) + _
            "bei Überleben der versicherten Person die zu berechnende Versicherungssumme auszahlen zu können.")
            ToolTip1.SetToolTip(Me.Betrag3b, "Das am Bewertungsstichtag vorhandene Kapital, um bei Versicherungsende" & Chr(13) + _
            "bei Überleben der versicherten Person die zu berechnende Versicherungssumme auszahlen zu können.")
        End If

        ToolTip1.SetToolTip(Me.Auszdatum, "Das Datum, an dem die Versicherungssumme bei Überleben der versicherten Person ausbezahlt wird.")
        ' Mindestdatum and check2 share one text, as do Höchstdatum/MaxJahre, DynAnz/check7,
        ' check5/Minsparrate and check6/Maxsparrate.
        ToolTip1.SetToolTip(Me.Mindestdatum, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & Chr(13) + _
        "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & Chr(13) + _
        "einschließlich der Dynamisierungen weiter gezahlt.")
        ToolTip1.SetToolTip(Me.check2, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." & Chr(13) + _
        "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" & Chr(13) + _
        "einschließlich der Dynamisierungen weiter gezahlt.")
        ToolTip1.SetToolTip(Me.Höchstdatum, "Nur bei Erleben des Datums erfolgt eine Auszahlung des Versicherungsbetrages.")
        ToolTip1.SetToolTip(Me.MaxJahre, "Nur bei Erleben des Datums erfolgt eine Auszahlung des Versicherungsbetrages.")
        ToolTip1.SetToolTip(Me.check3, "Ende des Versicherungsvertrages. Bei Eintritt des Todesfalls nach diesem Datum, erfolgt keine Auszahlung durch die Versicherung mehr.")
        ToolTip1.SetToolTip(Me.check4, "Die Rentenzahlungen werden in regelmäßigen Zeitabständen angepasst.")
        ToolTip1.SetToolTip(Me.Anzahl, "Geben Sie z.B. 12 ein und ist der Zahlungsrythmus ´monatlich´, so erfolgt nach jeweils einem Jahr eine Rentenanpassung.")
        ToolTip1.SetToolTip(Me.Delta, "Jeweilige Veränderung des Rentenbetrages in %.")
        ToolTip1.SetToolTip(Me.Delta2, "Jeweilige Veränderung des Rentenbetrages in €.")
        ToolTip1.SetToolTip(Me.DynAnz, "Die Anzahl der Anpassungen kann begrenzt werden." & Chr(13) + _
                        "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
        ToolTip1.SetToolTip(Me.check7, "Die Anzahl der Anpassungen kann begrenzt werden." & Chr(13) + _
                                               "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
        ToolTip1.SetToolTip(Me.check5, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & Chr(13) + _
                                    "wird die Mindestrente nicht unterschritten.")
        ToolTip1.SetToolTip(Me.Minsparrate, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," & Chr(13) + _
                                    "wird die Mindestrente nicht unterschritten.")
        ToolTip1.SetToolTip(Me.check6, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & Chr(13) + _
                                       "wird die Maximalrente nicht überschritten.")
        ToolTip1.SetToolTip(Me.Maxsparrate, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," & Chr(13) + _
                                       "wird die Maximalrente nicht überschritten.")

        ' The example contrasts month-end dates (31.03., 30.04., …) with keeping the original day
        ' (28.03., 28.04., …).
        ToolTip1.SetToolTip(Me.check8, "Auswahl:" & Chr(13) + _
        "Nachfolgende Rentenzahlungen fallen immer auf den letzten Tag eines Monats." & Chr(13) + Chr(13) + _
        "Handelt es sich z.B. um den 28.02.2001 und Sie aktivieren die Option," & Chr(13) + _
        "so erfolgen bei monatlicher Zahlungsweise die nächsten Zahlungen am 31.03./30.04./31.05...." & Chr(13) + _
        "Ohne Auswahl der Option erfolgen die nächsten Zahlungen immer am 28.03./28.04./28.05....")
    End Sub

    ''' <summary>
    ''' KeyPreview is turned off while either note box has focus, so keystrokes reach the text box
    ''' without the form's key handlers seeing them first. Notiz_lostfocus turns it back on.
    ''' </summary>
    Private Sub Notiz_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.GotFocus, Notizb.GotFocus
        KeyPreview = False
    End Sub

    Private Sub Notiz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus, Notizb.LostFocus
        KeyPreview = True
    End Sub

    ''' <summary>
    ''' Prints the short result through drucken_Kurzergebnis instead of the grid tableau.
    ''' </summary>
    Private Sub KurzergebnisToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem3.Click
        drucken_Kurzergebnis()

    End Sub

    Private Sub BerechnungstableauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem.Click
        Tableau_Erlebensfallversicherung()
    End Sub

End Class
