Imports System.IO
Imports Leibrenten

' A man born 01.01.1966 insured from 01.01.2026 to 01.01.2031, yearly premiums from 01.01.2026.
' Trial mode: 10 % interest, 100.000 € on survival. Table 0 (BRD 1986/88, Tabelle 1 of
' sterbetafelDaten), men: l60 83.767, l61 82.439, l62 81.014, l63 79.486, l64 77.851, l65 76.106.
' Survival benefit: 100.000 x 76.106 / 83.767 / 1,1^5 = 56.413,43.
' Premium of 1 on 01.01.2026 .. 01.01.2031 while alive (the last on the insurance end):
' a = (83.767 + 82.439/1,1 + 81.014/1,1^2 + 79.486/1,1^3 + 77.851/1,1^4 + 76.106/1,1^5) / 83.767
'   = 4,605792.
' Costs A 1.000 €, B 10 € a premium, D1 5 %: B x a = 46,06; 56.413,43 + 46,06 + 1.000 = 57.459,49;
' net premium 57.459,49 / 4,605792 = 12.475,48; gross 12.475,48 / 0,95 = 13.132,09.
Public Class PraemieErlebensfallTests

    ''' <summary>
    ''' Used both to open the form and to check the header of the Excel export.
    ''' </summary>
    Private Const Titel = "Prämie einer Erlebensfallversicherung"

    ''' <summary>
    ''' Zins 3 and Betrag3 5.000 are set on purpose: the trial-mode test shows the computation
    ''' replacing them with 10 % and 100.000 €. The costs are A 1.000, B 10 and D1 5 %.
    ''' </summary>
    Private Shared Function Start() As Prämie_Erlebensfall
        Dim f = Open(Of Prämie_Erlebensfall)(Titel)
        Ui.Answer = DialogResult.No   ' New: do not save the last test's inputs
        f.NeuToolStripMenuItem.PerformClick()
        f.TabC.SelectedIndex = 1   ' Profi-Version
        f.Namen.Value = "Max Muster"
        f.Gebdatum1.Value = #1/1/1966#
        f.combo1.SelectedIndex = 0
        f.combo5.SelectedIndex = 0
        f.Zins.Value = 3
        f.Betrag3.Value = 5000
        f.Stichtag.Value = #1/1/2026#
        f.P_Datum1.Value = #1/1/2026#
        f.Höchstdatum.Value = #1/1/2031#
        f.Auszdatum.Value = #1/1/2031#
        f.Combo7.SelectedIndex = 11   ' 12 months
        f.A_Kosten.Value = 1000
        f.B_Kosten.Value = 10
        f.D1_Kosten.Value = 5
        Ui.Reset()
        Return f
    End Function

    ''' <summary>
    ''' Worked through in the class comment: 56.413,43 + 46,06 + 1.000 = 57.459,49, then 57.459,49 /
    ''' 4,605792 = 12.475,48, then / 0,95 = 13.132,09.
    ''' </summary>
    <Fact>
    Public Sub Premium_by_the_equivalence_principle_in_trial_mode()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   Assert.Equal(10.0, CDbl(f.Zins.Value))
                   Assert.Equal(100000.0, CDbl(f.Betrag3.Value))
                   Assert.Equal("56.413,43", f.L_Barwert2.Text)
                   Assert.Equal("46,06", f.B_Barwert.Text)
                   Assert.Equal("1.000,00", f.A_Ko.Text)
                   Assert.Equal("57.459,49", f.Summe_Barwerte.Text)
                   Assert.Equal("12.475,48", f.PZ_Wert.Text)
                   Assert.Equal("13.132,09", f.P_Wert.Text)
                   Assert.True(f.Ergbox2.Visible)
                   ' tableaux: the survival payment on the insurance end, six net premiums
                   Assert.Equal(100000.0 * 76106 / 83767, CDbl(f.MatrixB(2, 16)), 2)
                   ' Row 6 is the sixth and last premium, paid on the insurance end 01.01.2031.
                   Assert.Equal(#1/1/2031#, CDate(f.MatrixC(6, 1)))
                   Assert.Equal(12475.48, CDbl(f.MatrixC(6, 2)), 2)
                   ' Row 7 carries no premium. Its column 19 holds the total present value that
                   ' the premiums must match.
                   Assert.Equal(0.0, CDbl(f.MatrixC(7, 2)))
                   Assert.Equal(57459.49, CDbl(f.MatrixC(7, 19)), 2)
                   Assert.Equal(1, f.combo9.SelectedIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_number_typed_into_an_empty_box_counts_as_a_change()
        Ui.Run(Sub()
                   Dim f = Start()
                   Leeres_Zahlenfeld_geändert(f.Zins, f.NeuToolStripMenuItem)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_Excel_and_Pdf_of_the_result()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   ' Clears the messages of the computation, so that the exact message list below,
                   ' and the single dialog, come from printing and exporting alone.
                   Ui.Reset()
                   ' the short result goes to the print dialog (answered Cancel), the tableaux to the preview
                   f.p.PerformButtonClick()
                   Assert.Single(Ui.Dialogs)
                   f.BerechnungstableauPrämieToolStripMenuItem2.PerformClick()
                   f.BerechnungstableauErlebensfallversicherungToolStripMenuItem2.PerformClick()
                   Assert.Equal(2, Ui.PreviewPages.Count)
                   ' Each tableau must produce at least one preview page.
                   Assert.All(Ui.PreviewPages, Sub(n) Assert.True(n >= 1))
                   Dim xls = Export(".xls")
                   f.ToolStripExcel.PerformButtonClick()
                   Dim g = Ui.ReadExcel(xls)
                   Assert.Equal(Titel, CStr(g(0, 0)).Trim())
                   ' The row is found by its label rather than a fixed index, so rows added above
                   ' it do not break the check.
                   Dim r = Enumerable.Range(0, g.Rows.Count).First(Function(i) CStr(g(i, 0)) = "Prämie incl. Inkassokosten")
                   Assert.Equal("13.132,09 €", CStr(g(r, 1)))
                   xls = Export(".xls")
                   f.BerechnungstableauPrämieToolStripMenuItem1.PerformClick()
                   ' Cell (6, 1) of the premium tableau export is the sixth net premium, matching
                   ' MatrixC(6, 2).
                   Assert.Equal(12475.48, CDbl(Ui.ReadExcel(xls)(6, 1)), 2)
                   Dim pdf = Export(".pdf")
                   f.PDF_Export.PerformButtonClick()
                   ' The expected message sequence during the PDF export is fixed exactly, yet the
                   ' file must still be written with more than 1000 bytes.
                   Assert.Equal({"Fehler: Access denied", "Fehler: Access denied", "Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
                   Assert.True(New FileInfo(pdf).Length > 1000)
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_New_and_open_restore_the_inputs()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Saved straight after Start, so the file holds the name, the dates and the
                   ' costs set there.
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "fall.L7R")
                   Ui.Answer = DialogResult.No
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal("", CStr(f.Namen.Value))
                   Assert.Equal(0.0, CDbl(f.A_Kosten.Value))
                   ' New resets the birth date to today, not to an empty value.
                   Assert.Equal(Today, CDate(f.Gebdatum1.Value))
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   Assert.Equal("Max Muster", CStr(f.Namen.Value))
                   Assert.Equal(#1/1/1966#, CDate(f.Gebdatum1.Value))
                   Assert.Equal(#1/1/2031#, CDate(f.Höchstdatum.Value))
                   Assert.Equal(5000.0, CDbl(f.Betrag3.Value))
                   Assert.Equal(11, f.Combo7.SelectedIndex)
                   Assert.Equal(1000.0, CDbl(f.A_Kosten.Value))
                   Assert.Equal(5.0, CDbl(f.D1_Kosten.Value))
                   ' Opening a valid file of this type shows no message at all.
                   Assert.Empty(Ui.Messages)
                   Fremdtyp_abgelehnt(f.ÖffnenToolStripMenuItem, f.TTs, file, "fall.L6R")
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_offers_to_save_a_typed_change_first()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "offen.L7R")
                   ' Typing into A_Kosten and then moving the focus to another box is what
                   ' registers the change.
                   f.Activate()
                   f.A_Kosten.Focus()
                   f.A_Kosten.Text = "250"
                   f.B_Kosten.Focus()
                   Ui.Reset()
                   ' Yes saves the typed 250 to the current file, then opens that same file.
                   ' A_Kosten therefore reads 250 rather than the 1.000 it was saved with.
                   Ui.Answer = DialogResult.Yes   ' save the change, then open the plan
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   Assert.StartsWith("Nicht gespeicherte Daten gehen beim Beenden", Ui.Messages.Single())
                   Assert.Equal(250.0, CDbl(f.A_Kosten.Value))
               End Sub)
    End Sub
End Class

' The checks before the computation and the Einfach-Version.
Public Class PraemieErlebensfallRuleTests

    ''' <summary>
    ''' Clears earlier messages, queues the dialog answers in the order they will be asked,
    ''' computes, and returns the tooltip text in which the first failed check is reported.
    ''' </summary>
    Private Shared Function Rechnen(f As Prämie_Erlebensfall, ParamArray antworten As DialogResult()) As String
        Ui.Reset()
        For Each a In antworten
            Ui.Answers.Enqueue(a)
        Next
        f.Berechnen.PerformClick()
        Return f.TTs.Text
    End Function

    <Fact>
    Public Sub Faulty_inputs_stop_the_computation()
        Ui.Run(Sub()
                   ' Uses the leaner setup at the end of this class, without name, interest or
                   ' costs.
                   Dim f = PraemieErlebensfallTestsStart()
                   f.Gebdatum1.Value = #1/1/2027#
                   Assert.Equal("Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen.", Rechnen(f))
                   Assert.Equal(Drawing.Color.FromArgb(255, 160, 122), f.Gebdatum1.BackColor)
                   Assert.False(f.Ergbox2.Visible)

                   f.Gebdatum1.Value = #1/1/1905#
                   ' Selects the table two places before the end of the fixed list. A birth in
                   ' 1905 is outside the years 1910 to 2004 that this table accepts.
                   f.combo5.SelectedIndex = AnzahlFix_Tafeln - 2
                   Assert.Equal("Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2004", Rechnen(f))

                   f.Gebdatum1.Value = #1/1/1966#
                   f.combo5.SelectedIndex = 0
                   f.check2.Checked = True
                   f.Mindestdatum.Value = #1/1/2032#
                   Assert.Equal("Das Mindestdatum darf nicht größer sein als das Höchstdatum", Rechnen(f))
                   Assert.False(f.Ergbox2.Visible)

                   ' no premium falls due before the insurance end
                   f.check2.Checked = False
                   ' A first premium after the insurance end leaves no premium to solve for. The
                   ' trial message is reduced to its prefix, so only the order of the two messages
                   ' is compared.
                   f.P_Datum1.Value = #1/1/2032#
                   Rechnen(f)
                   Assert.Equal({Trial, "Es wurde keine Lösung gefunden. Prüfen Sie die Eingabedaten."}, Ui.Messages.Select(Function(m) If(m.StartsWith(Trial), Trial, m)).ToArray())
                   Assert.False(f.Ergbox2.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_typed_change_hides_the_result_and_New_offers_to_save_it()
        Ui.Run(Sub()
                   Dim f = PraemieErlebensfallTestsStart()
                   Rechnen(f)
                   Assert.True(f.Ergbox2.Visible)
                   f.Activate()
                   f.A_Kosten.Focus()
                   f.A_Kosten.Text = "250"
                   f.B_Kosten.Focus()
                   ' A typed change hides the earlier result and disables the control that depends
                   ' on it.
                   Assert.False(f.Ergbox2.Visible)
                   Assert.False(f.p.Enabled)
                   Ui.Reset()
                   Ui.Answer = DialogResult.No
                   ' No discards the change; the warning is still shown, and A_Kosten returns to
                   ' 0.
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.StartsWith("Nicht gespeicherte Daten gehen beim Beenden", Ui.Messages.Single())
                   Assert.Equal(0.0, CDbl(f.A_Kosten.Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub Einfach_version_asks_then_overwrites_the_Profi_fields()
        Ui.Run(Sub()
                   Dim f = PraemieErlebensfallTestsStart()
                   f.TabC.SelectedIndex = 0
                   f.ALa.Value = 60
                   f.combo1b.SelectedIndex = 0
                   f.combo5b.SelectedIndex = 0
                   f.check3b.Checked = True
                   f.MaxJahre.Value = 5
                   f.Combo7b.SelectedIndex = 11
                   ' This date is set only to prove that Cancel leaves it untouched.
                   f.Stichtag.Value = #7/1/2025#
                   ' Cancel: nothing is copied
                   Rechnen(f, DialogResult.OK, DialogResult.Cancel)
                   Assert.Equal(2, Ui.Messages.Count)
                   Assert.StartsWith("Sie nutzen die 'Einfach-Version'", Ui.Messages(1))
                   Assert.Equal(#7/1/2025#, CDate(f.Stichtag.Value))
                   Assert.Equal(#1/1/1966#, CDate(f.Gebdatum1.Value))
                   Assert.False(f.Ergbox2.Visible)
                   ' OK: ages become birth dates before 1 January of this year, the costs are the Einfach ones (0)
                   Dim start = New Date(Today.Year, 1, 1)
                   ' This run copies the inputs. With no D1 costs in the Einfach version, the
                   ' gross premium equals the net one: 56.413,43 / 4,605792 = 12.248,37.
                   Rechnen(f)
                   Assert.Equal(start, CDate(f.Stichtag.Value))
                   Assert.Equal(start.AddYears(-60), CDate(f.Gebdatum1.Value))
                   Assert.Equal(start.AddYears(5), CDate(f.Auszdatum.Value))
                   Assert.Equal(0.0, CDbl(f.A_Kosten.Value))
                   ' 100.000 x 76.106 / 83.767 / 1,1^5 and 56.413,43 / 4,605792 as above
                   Assert.Equal("56.413,43", f.L_Barwert2.Text)
                   Assert.Equal("12.248,37", f.PZ_Wert.Text)
                   Assert.Equal("12.248,37", f.P_Wert.Text)

                   ' the insurance may not be shorter than the waiting time
                   f.Aufschubjahre.Value = 6
                   Rechnen(f)
                   Assert.Equal("Die Karenzzeit darf nicht größer als die Versicherungsdauer sein.", f.TTs.Text)
                   Assert.Equal(Drawing.Color.FromArgb(255, 160, 122), f.Aufschubjahre.BackColor)
               End Sub)
    End Sub

    ''' <summary>
    ''' Duplicates the setup of the other class without the name, interest and costs, so that the
    ''' Einfach costs of 0 can be checked.
    ''' </summary>
    Private Shared Function PraemieErlebensfallTestsStart() As Prämie_Erlebensfall
        Dim f = Open(Of Prämie_Erlebensfall)("Prämie einer Erlebensfallversicherung")
        Ui.Answer = DialogResult.No   ' New: do not save the last test's inputs
        f.NeuToolStripMenuItem.PerformClick()
        f.TabC.SelectedIndex = 1
        f.Gebdatum1.Value = #1/1/1966#
        f.combo5.SelectedIndex = 0
        f.Stichtag.Value = #1/1/2026#
        f.P_Datum1.Value = #1/1/2026#
        f.Höchstdatum.Value = #1/1/2031#
        f.Auszdatum.Value = #1/1/2031#
        f.Combo7.SelectedIndex = 11
        Ui.Reset()
        Return f
    End Function
End Class
