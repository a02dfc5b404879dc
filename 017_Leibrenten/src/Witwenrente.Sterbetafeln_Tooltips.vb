' Builds the mortality-table choices for two combo boxes, shows or hides the birth-year input for
' two of the fixed tables, exports the grid Matrix to PDF with a header and footer built from
' option cells of fgVW, and assigns the help tooltips of the input controls. combo5_aufbauen fills
' combo5 from the fixed entries of fixcombo plus column headers read from the table file at
' StTafel_path, then copies that list into combo5b, whose selection change drives the GebJahr
' visibility. The PDF routines share form-level state such as docname, Kopfzeile, Fußzeile and
' Extra_Headline. The short-result exports call grunddaten before pdf_Kurzergebnis. Tooltip
' wording for Betrag and Betragb depends on the value of allhilfe when tooltip_Texte runs.
Imports System.drawing.printing
Imports C1.C1Pdf
Imports C1.win.C1FlexGrid

Partial Public Class Witwenrente
    Inherits System.Windows.Forms.Form

''' <summary>
''' Rebuilds both table lists from scratch. The outer Try swallows every exception, so a failure at
''' any step ends the method silently and leaves the lists as far as they had been filled.
''' </summary>
Private Sub combo5_aufbauen()
    Try

        ' Clearing first means repeated calls never duplicate entries. The fixed tables always
        ' occupy indices 0 to AnzahlFix_Tafeln - 1, and tables from the file follow after them.
        combo5.Items.Clear()
        ' Copies exactly AnzahlFix_Tafeln items from fixcombo. If fixcombo holds fewer items, the
        ' index access throws and the outer Catch ends the whole rebuild.
        For i = 0 To AnzahlFix_Tafeln - 1
            combo5.Items.Add(fixcombo.Items(i))
        Next

        ' The inner Try keeps a missing or unreadable table file from stopping the method, so the
        ' fixed tables and the combo5b copy are still set up without the file's tables.
        Try
            ' Loads the file as comma-separated text into the helper grid fgSpeich, using the
            ' system default encoding. Each column after column 0 holds one table, with its name
            ' in row 0.
            fgSpeich.LoadGrid(StTafel_path, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            ' Starts at column 1 because column 0 is not a table. The first empty header cell ends
            ' the scan, so a table name after a gap is never listed. For example, headers "A", "",
            ' "B" in columns 1 to 3 add only "A".
            For i = 1 To fgSpeich.Cols.Count - 1
                If Len(fgSpeich(0, i)) <= 0 Then Exit For
                combo5.Items.Add(fgSpeich(0, i))
            Next
        Catch
        End Try

        ' Restores the earlier selection. If merk is outside the new item range, combo5 is
        ' left without a selection and combo5b is still rebuilt below.
        If merk >= -1 AndAlso merk < combo5.Items.Count Then
            combo5.SelectedIndex = merk
        End If

        combo5b.Items.Clear()
        ' combo5b receives the same items in the same order as combo5, so an index selects the
        ' same table in both lists.
        For i = 0 To combo5.Items.Count - 1
            combo5b.Items.Add(combo5.Items(i))
        Next

        ' Always preselects the third entry of combo5b, regardless of merk. Setting the index
        ' raises SelectedIndexChanged when it changes, which updates the GebJahr visibility. If
        ' the list has fewer than three items the assignment throws, and the outer Catch absorbs
        ' it.
        combo5b.SelectedIndex = 2


    Catch
    End Try
End Sub
''' <summary>
''' Shows the birth-year field GebJahr and its label only for the last two fixed tables. For
''' example, with AnzahlFix_Tafeln = 10, indices 8 and 9 show them, while indices 0 to 7 and every
''' table loaded from the file hide them.
''' </summary>
Private Sub combo5b_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo5b.SelectedIndexChanged
    ' Uses the non-short-circuit Or, so both comparisons are always evaluated. The two comparisons
    ' have no side effects, so this does not change the result.
    If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
        GebJahr.Visible = True
        Label39.Visible = True
    Else
        GebJahr.Visible = False
        Label39.Visible = False
    End If
End Sub

Private Sub Label35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label35.Click

End Sub

Private Sub MaxJahre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxJahre.TextChanged

End Sub
''' <summary>
''' The menu entry runs the same two steps as the PDF_Export button. grunddaten is called before
''' pdf_Kurzergebnis each time, so the short-result PDF is built after it.
''' </summary>
Private Sub KurzergebnisToolStripMenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem2.Click
    grunddaten()
    pdf_Kurzergebnis()
End Sub
''' <summary>
''' Same sequence as the Kurzergebnis menu entry: grunddaten first, then pdf_Kurzergebnis.
''' </summary>
Private Sub PDF_Export_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.ButtonClick
    grunddaten()
    pdf_Kurzergebnis()
End Sub
''' <summary>
''' Exports the whole Matrix grid to PDF. The header and footer text is assembled line by line, and
''' a line is included only when the matching option cell in column 1 of fgVW is not empty. Any
''' exception restores the normal cursor and shows its message instead of propagating.
''' </summary>
Private Sub BerechnungstableauToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem2.Click
    Dim myPDF As FlexPdfCreator
    Dim i, j As Integer
    Dim x, y As Integer

    Try
        '============================ Angaben für PDF ========================
        docname = toolname + "     " + Dateiname

        ' Clears the back colour of TTs and collapses the Matrix selection to cell (0,0) before
        ' the grid is handed to FlexPdfCreator.
        TTs.BackColor = System.Drawing.Color.Empty
        Matrix.Select(0, 0, 0, 0)
        Me.Cursor = Cursors.WaitCursor

        ' Footer lines, in this order: fgVW(14,1) adds docname, fgVW(15,1) adds the text of
        ' fgVW(2,1), fgVW(13,1) adds the text of fgVW(11,1), and fgVW(16,1) adds its own text. If
        ' fgVW(14,1) is empty but a later flag is set, the footer starts with a vbCr and so an
        ' empty first line.
        Fußzeile = ""
        If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = docname
        If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
        If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
        If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
        ' Fußtext is appended unconditionally, so the footer is never empty, even when every flag
        ' cell is empty.
        Fußzeile = Fußzeile + vbCr + Fußtext

        ' Reset on every export, so an extra headline typed for an earlier export is not reused
        ' unless the dialog is shown again.
        Extra_Headline = ""
        ' The headline dialog opens modally only when fgVW(22,1) holds exactly the string "1". Any
        ' other value skips it.
        If fgVW(22, 1) = "1" Then
            ÜbSchrift.ShowDialog()
            ' Stores any non-empty dialog text, including text made only of spaces. The header
            ' check below trims it, so such a headline is kept in Extra_Headline but is not
            ' printed.
            If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
        End If

        ' The header follows the same pattern as the footer: the trimmed extra headline, then
        ' fgVW(2,1) if fgVW(17,1) is set, docname if fgVW(3,1) is set, and the own texts of
        ' fgVW(18,1) and fgVW(19,1). Unlike the footer, the header has no fixed closing text and
        ' can end up empty.
        Kopfzeile = ""
        If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
        If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
        If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + docname
        If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
        If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)

        '============================ Angaben initialisieren ========================
        j = 40
        ' y is the total column count, including fixed columns. It is used as the modulus for the
        ' column markers below.
        y = Matrix.Cols.Count
        ' Marks every row whose index is a multiple of j = 40 with "*" and clears the marker on
        ' all other rows. For example, with one fixed row and 100 rows, only rows 40 and 80 are
        ' marked. Row 0 is marked only if the grid has no fixed rows.
        For i = Matrix.Rows.Fixed To Matrix.Rows.Count - 1
            Matrix.Rows(i).UserData = IIf(i Mod j = 0, "*", Nothing)
        Next
        ' x runs from Cols.Fixed to Cols.Count - 1, which is always below y, so x Mod y is 0 only
        ' for x = 0. With one or more fixed columns no column gets "*". For example, with Fixed =
        ' 1 and Count = 12, columns 1 to 11 all get Nothing.
        For x = Matrix.Cols.Fixed To Matrix.Cols.Count - 1
            Matrix.Cols(x).UserData = IIf(x Mod y = 0, "*", Nothing)
        Next
        ' The grid, the assembled header and the assembled footer go to FlexPdfCreator, which
        ' reads the UserData markers set just above, and the result is saved immediately.
        myPDF = New FlexPdfCreator(Matrix, Kopfzeile, Fußzeile, True)
        myPDF.Save(1)
        Me.Cursor = Cursors.Default

    Catch ex As Exception
        ' Restores the cursor in the error path as well, because the wait cursor was set before
        ' anything that can throw.
        Me.Cursor = Cursors.Default
        MsgBox("Fehler: " + ex.Message)
    End Try
End Sub

''' <summary>
''' Assigns the German help text of every input control to ToolTip1. vbCr separates the lines inside
''' each text. Several controls share a text with their partner control, such as a checkbox and its
''' input field, so both show the same help.
''' </summary>
Private Sub tooltip_Texte()
    ' Explains that the option makes the payments depend on the lives of two people, and that it
    ' should not be chosen if one person had already died by the valuation date.
    ToolTip1.SetToolTip(check1, "Die Rentenzahlung hängt vom Leben zweier Personen ab." + vbCr +
                                "Falls eine Person am Bewertungsstichtag bereits verstorben ist," + vbCr +
                                "ist diese Option nicht auszuwählen, da nur die zukünftigen Verhältnisse" + vbCr +
                                "ab dem Bewertungstichtag zu berücksichtigen sind.")

    ' Describes the three ways of adjusting the survivor's pension. The worked example is 1000 €
    ' with +100 € per year: after 5 years the full pension is 1500 €, and 50 % of that gives 750
    ' €.
    ToolTip1.SetToolTip(combo6, "% der vollen Rente:" + vbCr +
                                "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." + vbCr +
                                "Die Rente wird nach dem Tod der Person auf 50% angepasst." + vbCr +
                                "Die Person stirbt nach 5 Jahren." + vbCr +
                                "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" + vbCr +
                                "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," + vbCr +
                                "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." + vbCr +
                                "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," + vbCr +
                                "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." + vbCr + vbCr +
                                "Fixrente (unveränderlich):" + vbCr +
                                "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." + vbCr + vbCr +
                                "Reduzierung der Rente:" + vbCr +
                                "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." + vbCr +
                                "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." + vbCr +
                                "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")


    ' combo6b gets the same text as combo6.
    ToolTip1.SetToolTip(combo6b, "% der vollen Rente:" + vbCr +
                                "z.B.: Die Rente beträgt 1000 € mit jährlicher Dynamisierung um 100 €." + vbCr +
                                "Die Rente wird nach dem Tod der Person auf 50% angepasst." + vbCr +
                                "Die Person stirbt nach 5 Jahren." + vbCr +
                                "Dann beträgt die Rente des Überlebenden 50% des aktuellen Betrages (=50% von 1500 € = 750 €)" + vbCr +
                                "Sofern Dynamisierung der Rentenzahlungen gewählt wurde," + vbCr +
                                "erfolgt auch für die reduzierte Rente eine jährliche Anpassung." + vbCr +
                                "Die reduzierte Rente beträgt immer den entsprechenden Prozentsatz der Rente," + vbCr +
                                "die gezahlt worden wäre, wenn beide Personen zum Zahlungszeitpunkt noch gelebt hätten." + vbCr + vbCr +
                                "Fixrente (unveränderlich):" + vbCr +
                                "Die überlebende Person erhält eine fixe, unveränderliche Rente. Es erfolgt keine weitere Dynamisierung der Rentenzahlungen mehr." + vbCr + vbCr +
                                "Reduzierung der Rente:" + vbCr +
                                "Die Überlebende Person erhält eine Rente. Die Rentenhöhe zum Todeszeitpunkt wird um den Anpassungsbetrag reduziert." + vbCr +
                                "Sofern Dynamisierung der Rentenzahlungen gewählt wird, gilt dies auch für den reduzierten Rentenbetrag." + vbCr +
                                "Neuer Rentenbetrag = Rentenbetrag, der gezahlt worden wäre, wenn beide Personen noch leben würden abzüglich Reduzierungsbetrag.")

    ' Stichtag and Zins share one explanation: the expected payments are discounted to the
    ' valuation date at the entered rate, and their sum is the present value.
    ToolTip1.SetToolTip(Stichtag, "Die Berechnung des Barwertes erfolgt bezogen auf den Stichtag." + vbCr +
                                  "Der Erwartungswert aller Rentenzahlungen wird mit dem eingegebenen Zinssatz" + vbCr +
                                  "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert aller Rentenzahlungen." + vbCr +
                                  "Der Barwert ist der Gegenwert aller am Stichtag noch ausstehenden Rentenzahlungen.")

    ToolTip1.SetToolTip(Zins, "Die Berechnung des Barwertes erfolgt bezogen auf den Stichtag." + vbCr +
                               "Der Erwartungswert aller Rentenzahlungen wird mit dem eingegebenen Zinssatz" + vbCr +
                               "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert aller Rentenzahlungen." + vbCr +
                               "Der Barwert ist der Gegenwert aller am Stichtag noch ausstehenden Rentenzahlungen.")

    ' Lists which published German life table underlies the BewG tables for each valuation year,
    ' and says that matching BewG results needs that table together with 5.5 % interest.
    ToolTip1.SetToolTip(combo5, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." + vbCr + vbCr +
                                   "Für jedes Land gibt es eigene Sterbetafeln." + vbCr +
                                   "Die Lebenserwartung der Bevölkerung steigt zur Zeit." + vbCr +
                                   "So werden die Sterbetafeln öfters angepasst." + vbCr + vbCr +
                                   "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" + vbCr +
                                   "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" + vbCr +
                                   "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" + vbCr +
                                   "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" + vbCr +
                                   "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" + vbCr +
                                   "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" + vbCr +
                                   "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" + vbCr +
                                   "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" + vbCr +
                                   "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." + vbCr +
                                   "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," + vbCr +
                                   "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")

    ToolTip1.SetToolTip(combo5b, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." + vbCr + vbCr +
                                    "Für jedes Land gibt es eigene Sterbetafeln." + vbCr +
                                    "Die Lebenserwartung der Bevölkerung steigt zur Zeit." + vbCr +
                                    "So werden die Sterbetafeln öfters angepasst." + vbCr + vbCr +
                                    "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" + vbCr +
                                    "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" + vbCr +
                                    "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" + vbCr +
                                    "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" + vbCr +
                                    "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" + vbCr +
                                    "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" + vbCr +
                                    "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" + vbCr +
                                    "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" + vbCr +
                                    "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." + vbCr +
                                    "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," + vbCr +
                                    "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")


    ' Explains that deferral is entered through the first payment date. For example, a contract
    ' dated 01.01.2000 with payments starting in 10 years is entered as 01.01.2010.
    ToolTip1.SetToolTip(Datum1, "1. Rentenzahlungsdatum ab dem Stichtag." + vbCr +
                                "Es werden nur zukünftige Rentenzahlungen berücksichtigt, die nicht vor dem Bewertungsstichtag liegen dürfen." + vbCr + vbCr +
                                "Aufschubzeiten:" + vbCr + "Sie werden durch die Eingabe dieses Datums berücksichtigt." + vbCr +
                                "Wird eine Leibrente per 01.01.2000 vertraglich vereinbart mit 1. Rentenzahlungsdatum in 10 Jahren," + vbCr +
                                "so geben Sie als 1. Zahlungsdatum den 01.01.2010 ein.")

    ToolTip1.SetToolTip(combo2, "Zeitlicher Abstand zwischen 2 Rentenzahlungen in Monaten.")

    ' The meaning of Betrag and Betragb depends on allhilfe. Values 2 or 3 describe the first
    ' payment amount, and values 4 or 5 describe the starting capital. Any other value leaves the
    ' tooltips set here unchanged.
    If allhilfe = 2 Or allhilfe = 3 Then
        ToolTip1.SetToolTip(Betrag, "Rentenbetrag, der am 1. Rentenzahlungsdatum gezahlt wird." + vbCr +
                                    "Das 1. Rentenzahlungsdatum ist das erste Zahlungsdatum ab dem Stichtag.")
        ToolTip1.SetToolTip(Betragb, "Rentenbetrag, der am 1. Rentenzahlungsdatum gezahlt wird." + vbCr +
                                    "Das 1. Rentenzahlungsdatum ist das erste Zahlungsdatum ab dem Stichtag.")
    ElseIf allhilfe = 4 Or allhilfe = 5 Then
        ' Betragb receives the same starting-capital text as Betrag.
        ToolTip1.SetToolTip(Betrag, "Das am Berwertungsstichtag vorhandene Anfangskaptital, um daraus die" + vbCr +
                                    "zu berechnenden laufenden Rentenzahlungen begleichen zu können.")
        ToolTip1.SetToolTip(Betragb, "Das am Berwertungsstichtag vorhandene Anfangskaptital, um daraus die" + vbCr +
                                    "zu berechnenden laufenden Rentenzahlungen begleichen zu können.")
    End If

    ' Mindestdatum and check2 share the guaranteed-period text: full payments, including the
    ' dynamic increases, continue to this date even after a death.
    ToolTip1.SetToolTip(Mindestdatum, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." + vbCr +
                                      "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" + vbCr +
                                      "einschließlich der Dynamisierungen weiter gezahlt.")
    ToolTip1.SetToolTip(check2, "Die Rentenzahlungen erfolgen ohne Anpassung (aber mit Dynamisierungen !) mindestens bis zu diesem Datum." + vbCr +
                                      "D.h.: Auch wenn eine Person stirbt (oder bei einer Verbundrente beide Personen) wird die volle Rente" + vbCr +
                                      "einschließlich der Dynamisierungen weiter gezahlt.")

    ' Höchstdatum and check3 share the end-date text: all payments stop at this date even if a
    ' person is still alive.
    ToolTip1.SetToolTip(Höchstdatum, "Alle Rentenzahlungen enden zu diesem Datum, auch wenn die Person(en) noch leben.")
    ToolTip1.SetToolTip(check3, "Alle Rentenzahlungen enden zu diesem Datum, auch wenn die Person(en) noch leben.")
    ToolTip1.SetToolTip(check4, "Die Rentenzahlungen werden in regelmäßigen Zeitabständen angepasst.")
    ' The example links the adjustment interval to the payment rhythm: 12 payments at monthly
    ' rhythm means one adjustment per year.
    ToolTip1.SetToolTip(Anzahl, "Geben Sie z.B. 12 ein und ist der Zahlungsrythmus ´monatlich´, so erfolgt nach jeweils einem Jahr eine Rentenanpassung.")


    ToolTip1.SetToolTip(Delta, "Jeweilige Veränderung des Rentenbetrages in %.")
    ToolTip1.SetToolTip(Delta2, "Jeweilige Veränderung des Rentenbetrages in €.")

    ' DynAnz and check7 share the text on capping the number of adjustments.
    ToolTip1.SetToolTip(DynAnz, "Die Anzahl der Anpassungen kann begrenzt werden." + vbCr +
                                "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")
    ToolTip1.SetToolTip(check7, "Die Anzahl der Anpassungen kann begrenzt werden." + vbCr +
                                "Geben Sie z.B. 3 ein, so erfolgt nur 3 mal eine Anpassung.")


    ToolTip1.SetToolTip(check5, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," + vbCr +
                                 "wird die Mindestrente nicht unterschritten.")
    ToolTip1.SetToolTip(Minsparrate, "Sofern eine negative Dynamisierung vorliegt mit abnehmenden Rentenzahlungen," + vbCr +
                                 "wird die Mindestrente nicht unterschritten.")

    ToolTip1.SetToolTip(check6, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," + vbCr +
                                "wird die Maximalrente nicht überschritten.")
    ToolTip1.SetToolTip(Maxsparrate, "Sofern eine positive Dynamisierung vorliegt mit zunehmenden Rentenzahlungen," + vbCr +
                                "wird die Maximalrente nicht überschritten.")

    ' Contrasts both choices with a start on 28.02. With the option, the following payments fall
    ' on each month's last day (31.03., 30.04.). Without it, they keep the 28th.
    ToolTip1.SetToolTip(check8, "Auswahl:" + vbCr +
                                "Nachfolgende Rentenzahlungen fallen immer auf den letzten Tag eines Monats." + vbCr + vbCr +
                                "Handelt es sich z.B. um den 28.02.2001 und Sie aktivieren die Option," + vbCr +
                                "so erfolgen bei monatlicher Zahlungsweise die nächsten Zahlungen am 31.03./30.04./31.05...." + vbCr +
                                "Ohne Auswahl der Option erfolgen die nächsten Zahlungen immer am 28.03./28.04./28.05....")

    ' Defines the columns of the calculation grid. (++), (+-), (-+) and (--) stand for both alive,
    ' only person 1 alive, only person 2 alive, and neither alive. lx(t)/lx(Stichtag) is the
    ' probability of surviving to the payment date.
    ToolTip1.SetToolTip(Matrix, "Nähere Erläterungen erhalten Sie durch Drücken der F1-Taste." + vbCr + vbCr +
                                "Zahlung (++) : Zahlung wenn beide Personen an dem angegebenen Datum leben." + vbCr +
                                "Zahlung (+-) : Zahlung wenn nur Person 1 am angegebenen Datum lebt." + vbCr +
                                "Zahlung (-+) : Zahlung wenn nur Person 2 am angegebenen Datum lebt." + vbCr +
                                "Zahlung (--) : Zahlung wenn keine Person am angegebenen Datum lebt." + vbCr +
                                "Alter P1: Alter der Person 1" + vbCr +
                                "Alter P2: Alter der Person 2" + vbCr +
                                "lx1(P1) : Anzahl der Überlebenden von Personen mit dem gleichen Geburtsdatum und Geschlecht wie Person 1" + vbCr +
                                "lx2(P2): Anzahl der Überlebenden von Personen mit dem gleichen Geburtsdatum und Geschlecht wie Person 2." + vbCr +
                                "lx1(t)/lx1(Stichtag) : Wahrscheinlichkeit, das die Person 1 am Zahlungsdatum noch lebt." + vbCr +
                                "lx2(t)/lx2(Stichtag) : Wahrscheinlichkeit, das die Person 2 am Zahlungsdatum noch lebt." + vbCr +
                                "P(++): Wahrscheinlichkeit, das beide Personen am Zahlungsdatum noch leben" + vbCr +
                                "P(+ -): Wahrscheinlichkeit, das Person 1 am Zahlungsdatum lebt und Person 2 verstorben ist." + vbCr +
                                "P(- +): Wahrscheinlichkeit, das Person 1 am Zahlungsdatum verstorben ist und Person 2 lebt." + vbCr +
                                "P(- -): Wahrscheinlichkeit, das beide Personen am Zahlungsdatum verstorben sind." + vbCr +
                                "Erwartungswert: Der statistische Zahlungswert am Datum" + vbCr +
                                "Tage: Anzahl der Tage zwischen Zahlungsdatum und Stichtag." + vbCr +
                                "Barwert: Der auf den Bewertungsstichtag mit vorgegebenem Zinssatz abgezinste Erwartungswert." + vbCr +
                                "Kum. Barwerte: Die kumulierten Barwerte am Zahlungsdatum.")

    '------------------------------------------------------------------------------------------------------------------
    ToolTip1.SetToolTip(zinsb, "Die Berechnung des Barwertes erfolgt bezogen auf den Stichtag." + vbCr +
                               "Der Erwartungswert aller Rentenzahlungen wird mit dem eingegebenen Zinssatz" + vbCr +
                               "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert aller Rentenzahlungen." + vbCr +
                               "Der Barwert ist der Gegenwert aller am Stichtag noch ausstehenden Rentenzahlungen.")

    ' Second group of tooltips, for the controls with the b suffix and for the remaining inputs.
    ToolTip1.SetToolTip(combo2b, "Zeitlicher Abstand zwischen 2 Rentenzahlungen in Monaten.")
    ' This second allhilfe check handles the values 0 and 1, which the earlier check does not
    ' cover. In any one call at most one of the two blocks changes Betrag and Betragb.
    If allhilfe = 0 Then
        ToolTip1.SetToolTip(Betrag, "Rentenbetrag, der am 1. Rentenzahlungsdatum gezahlt wird." + vbCr +
                                    "Das 1. Rentenzahlungsdatum ist das erste Zahlungsdatum ab dem Stichtag.")
        ToolTip1.SetToolTip(Betragb, "Rentenbetrag, der am 1. Rentenzahlungsdatum gezahlt wird." + vbCr +
                                    "Das 1. Rentenzahlungsdatum ist das erste Zahlungsdatum ab dem Stichtag.")
    ElseIf allhilfe = 1 Then
        ' With allhilfe = 1, Betrag and Betragb say that the pension is computed so that the
        ' starting capital can fund it.
        ToolTip1.SetToolTip(Betrag, "Die Rente wird so berechnet, daß sie aus dem Anfangskapital finanziert werden kann.")
        ToolTip1.SetToolTip(Betragb, "Die Rente wird so berechnet, daß sie aus dem Anfangskapital finanziert werden kann.")
    End If

    ToolTip1.SetToolTip(check3b, "Alle Rentenzahlungen enden zu diesem Datum, auch wenn die Person(en) noch leben.")
    ToolTip1.SetToolTip(MaxJahre, "Alle Rentenzahlungen enden zu diesem Datum, auch wenn die Person(en) noch leben.")
    ' Explains payment in advance (first of the month) versus payment in arrears (last of the
    ' month), using monthly payment as the example.
    ToolTip1.SetToolTip(comboV, "Vorschüssig: Die Rente wird z.B. bei monatlicher Zahlung immer am 01. eines Monats gezahlt." + vbCr +
                         "Nachschüssig: Die Rente wird z.B. bei monatlicher Zahlung immer am Monatsletzten ausbezahlt.")

    ' The tooltip for Aufschubjahre places the first payment that many years after the valuation
    ' date.
    ToolTip1.SetToolTip(Aufschubjahre, "Die erste Rentenzahlung erfolgt x Jahre nach dem Stichtag.")

End Sub
End Class
