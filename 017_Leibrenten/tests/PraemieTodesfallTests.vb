Imports System.IO
Imports Leibrenten

' Term insurance on a man born 31.12.1984, from 31.12.2024 (age 40) to 30.12.2034, table 0
' (Tabelle 1 of sterbetafelDaten, men l40..l50: 95.834 95.624 95.394 95.141 94.863 94.555 94.216
' 93.841 93.428 92.973 92.471), paid at the year end after death; trial mode: 10 %, 100.000 €.
' Present value of the benefit: sum k=1..10 of 100.000 x (l(39+k) - l(40+k)) / l40 / 1,1^k = 1.998,42.
' Ten yearly premiums from 31.12.2024 while alive: annuity factor sum k=0..9 of l(40+k) / l40 / 1,1^k
' = 6,688022. Costs: closing 500 €, 10 € per premium (10 x 6,688022 = 66,88), collection 5 %.
' Net premium (1.998,42 + 66,88 + 500) / 6,688022 = 383,57; gross 383,57 / 0,95 = 403,75.
Public Class PraemieTodesfallTests

    ''' <summary>
    ''' Tests the term-insurance premium form. Start clears it with New and types the ten-year
    ''' header case on the Profi tab. Start is Friend so that PraemieTodesfallFileTests can begin
    ''' from the same inputs. Calculation tests read the labels, the premium grid MatrixC and the
    ''' benefit grid Matrix. Check tests read the text in TTs, the colour of the failing box and
    ''' whether Ergbox2 stays hidden. The file tests print, export to Excel and PDF, and save, clear
    ''' and reopen .L5R cases.
    ''' </summary>
    Friend Shared Function Start() As Prämie_Todesfallversicherung
        Dim f = Open(Of Prämie_Todesfallversicherung)("Prämie einer Todesfall-/Risikoversicherung")
        f.NeuToolStripMenuItem.PerformClick()
        f.TabC.SelectedIndex = 1
        f.combo1.SelectedIndex = 0
        f.Gebdatum1.Value = #12/31/1984#
        f.Stichtag.Value = #12/31/2024#
        f.Datum1.Value = #12/31/2024#
        f.combo5.SelectedIndex = 0
        f.combo2.SelectedIndex = 3
        f.check3.Checked = True
        ' The end 30.12.2034 is one day before the tenth anniversary, so no premium is due on
        ' 31.12.2034.
        f.Höchstdatum.Value = #12/30/2034#
        f.P_Datum1.Value = #12/31/2024#
        f.Combo7.SelectedIndex = 11
        f.A_Kosten.Value = 500
        f.B_Kosten.Value = 10
        ' With only the 5 % collection cost, gross = net / 0,95.
        f.D1_Kosten.Value = 5
        Ui.Reset()
        Return f
    End Function

    <Fact>
    Public Sub Premium_of_a_ten_year_term_insurance_in_trial_mode()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   ' Single() fails on any message besides the trial notice.
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   Assert.Equal("1.998,42", f.L_Barwert.Text)
                   Assert.Equal("66,88", f.B_Barwert.Text)
                   Assert.Equal("500,00", f.A_Ko.Text)
                   ' 1.998,42 + 66,88 + 500,00 = 2.565,30, the total that the premiums must pay
                   ' for.
                   Assert.Equal("2.565,30", f.Summe_Barwerte.Text)
                   ' 2.565,30 / 6,688022 ≈ 383,566, shown as 383,57.
                   Assert.Equal("383,57", f.PZ_Wert.Text)
                   Assert.Equal("403,75", f.P_Wert.Text)
                   Assert.True(f.Ergbox2.Visible)
                   ' premium tableau: ten premiums (the row of 31.12.2034 is past the end), their
                   ' present value is the total to be covered
                   Assert.Equal(1, f.combo9.SelectedIndex)
                   ' The grid has twelve rows: the tenth premium, 31.12.2033, sits in row 10, and
                   ' row 11 follows it with none.
                   Assert.Equal(12, f.MatrixC.Rows.Count)
                   Assert.Equal(#12/31/2033#, CDate(f.MatrixC(10, 1)))
                   Assert.Equal(383.57, CDbl(f.MatrixC(1, 2)), 2)
                   Assert.Equal(0.0, CDbl(f.MatrixC(11, 2)))
                   Assert.Equal(2565.3, CDbl(f.MatrixC(11, 19)), 2)
                   ' benefit tableau: deaths up to the end, paid 31.12.2034 at the latest
                   Dim last = f.Matrix.Rows.Count - 1
                   Assert.Equal(#12/31/2034#, CDate(f.Matrix(last, 1)))
                   ' Column 19 of the benefit grid's last row is the benefit's total present
                   ' value.
                   Assert.Equal(1998.42, CDbl(f.Matrix(last, 19)), 2)
               End Sub)
    End Sub

    ' Einfach-Version: age 40 on 01.01. of this year, 10 years, yearly premiums. The cover ends
    ' 31.12. of the tenth year; deaths are paid 31.12., at age 40 + 359/360 (30/360), so l is
    ' interpolated: L(k) = l(40+k) - 359/360 x (l(40+k) - l(41+k)), and each year discounts by
    ' 1,1^k x (1 + 359/360 x 10 %). Sum k=0..9 of 100.000 x (L(k-1) - L(k)) / l40 (L(-1) = l40)
    ' = 1.997,91; premium 1.997,91 / 6,688022 = 298,73.
    <Fact>
    Public Sub A_number_typed_into_an_empty_box_counts_as_a_change()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' This is the same call as in the endowment and annuity tests, so the three
                   ' forms are held to one rule.
                   Leeres_Zahlenfeld_geändert(f.Zins, f.NeuToolStripMenuItem)
               End Sub)
    End Sub

    <Fact>
    Public Sub The_simple_version_fills_the_detailed_inputs()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabC.SelectedIndex = 0
                   f.combo1b.SelectedIndex = 0
                   f.ALa.Value = 40
                   f.combo5b.SelectedIndex = 0
                   f.check3b.Checked = True
                   ' Ten years with yearly premiums give the same ten premiums as the Profi case,
                   ' so the factor 6,688022 still applies.
                   f.MaxJahre.Value = 10
                   f.Combo7b.SelectedIndex = 11
                   f.Berechnen.PerformClick()
                   Assert.Equal(2, Ui.Messages.Count)
                   ' Of the two messages, the second is the simple-version notice.
                   Assert.StartsWith("Sie nutzen die 'Einfach-Version'", Ui.Messages(1))
                   Dim jahr = Today.Year
                   Assert.Equal(New Date(jahr - 40, 1, 1), CDate(f.Gebdatum1.Value))
                   Assert.Equal(New Date(jahr, 1, 1), CDate(f.P_Datum1.Value))
                   ' The cover ends on 31.12. of the ninth year after this one, ten full years
                   ' from 1 January.
                   Assert.Equal(New Date(jahr + 9, 12, 31), CDate(f.Höchstdatum.Value))
                   ' No Kostenb values are typed, so the copy sets A_Kosten to 0.
                   Assert.Equal(0.0, CDbl(f.A_Kosten.Value))
                   Assert.Equal("1.997,91", f.L_Barwert.Text)
                   Assert.Equal("298,73", f.PZ_Wert.Text)
                   ' Without costs, net and gross are equal: 1.997,91 / 6,688022 = 298,73.
                   Assert.Equal("298,73", f.P_Wert.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Checks_stop_the_calculation()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Gebdatum1.Value = #1/1/2025#
                   f.Berechnen.PerformClick()
                   Assert.Equal("Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen.", f.TTs.Text)
                   ' The failing box is marked with the colour 255,160,122.
                   Assert.Equal(Drawing.Color.FromArgb(255, 160, 122), f.Gebdatum1.BackColor)
                   Assert.False(f.Ergbox2.Visible)

                   ' no premium falls within the cover: no premium can pay for it
                   f = Start()
                   ' 1.1.2035 lies after the end 30.12.2034.
                   f.P_Datum1.Value = #1/1/2035#
                   f.Berechnen.PerformClick()
                   Assert.Equal("Es wurde keine Lösung gefunden. Prüfen Sie die Eingabedaten.", Ui.Messages.Last())
                   Assert.False(f.Ergbox2.Visible)

                   ' the simple version's notice answered "Abbrechen": the detailed inputs stay
                   f = Start()
                   f.TabC.SelectedIndex = 0
                   Ui.Answers.Enqueue(DialogResult.OK)
                   Ui.Answers.Enqueue(DialogResult.Cancel)
                   ' OK goes to the first dialog and Cancel to the simple-version notice; no other
                   ' inputs of the simple tab are set.
                   f.Berechnen.PerformClick()
                   Assert.Equal(2, Ui.Messages.Count)
                   Assert.Equal(#12/31/1984#, CDate(f.Gebdatum1.Value))
                   Assert.False(f.Ergbox2.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Monthly_payments_start_at_the_first_month_end_after_the_valuation_date()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Stichtag.Value = #3/31/2025#
                   f.Datum1.Value = #3/31/2025#
                   f.P_Datum1.Value = #3/31/2025#
                   Monatsenden_nach_Tod(f.combo2, f.Berechnen, f.Matrix, 2025)
               End Sub)
    End Sub
End Class

Public Class PraemieTodesfallFileTests

    <Fact>
    Public Sub Print_Excel_and_Pdf_of_the_result_and_the_premium_tableau()
        Ui.Run(Sub()
                   Dim f = PraemieTodesfallTests.Start()
                   f.Berechnen.PerformClick()
                   Ui.Reset()
                   Überschriften = 0
                   f.p.PerformButtonClick()
                   f.BerechnungstableauPrämieToolStripMenuItem2.PerformClick()
                   ' The two clicks must leave two preview entries, each with at least one page.
                   Assert.Equal(2, Ui.PreviewPages.Count)
                   Assert.True(Ui.PreviewPages.All(Function(n) n >= 1))
                   Dim xls = Exporte(f.ToolStripExcel, f.PDF_Export)
                   Dim back = Ui.ReadExcel(xls)
                   ' The title is compared untrimmed, trailing space included.
                   Assert.Equal("Prämie einer Todesfall-/Risikoversicherung ", CStr(back(0, 0)))
                   Dim letzte = back.Rows.Count - 1
                   Assert.Equal("Prämie incl. Inkassokosten", CStr(back(letzte, 0)))
                   Assert.Equal("403,75 €", CStr(back(letzte, 1)))
                   Assert.Equal(4, Überschriften)
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_new_and_open_restore_the_inputs()
        Ui.Run(Sub()
                   Dim f = PraemieTodesfallTests.Start()
                   ' The comma inside the note must survive the save and the reopen.
                   f.Notiz.Text = "Notiz, mit Komma"
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "fall.L5R")
                   ' The calculation happens after saving, so that New has a visible result to
                   ' hide.
                   f.Berechnen.PerformClick()
                   Assert.True(f.Ergbox2.Visible)
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.False(f.Ergbox2.Visible)
                   Assert.Equal(Today, CDate(f.P_Datum1.Value))
                   ' New sets Combo7 to index 0 and the first premium date to today.
                   Assert.Equal(0, f.Combo7.SelectedIndex)
                   Assert.Equal(0.0, CDbl(f.A_Kosten.Value))
                   Ui.Reset()
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   ' After opening, TTs shows the path of the opened file.
                   Assert.Equal(file, f.TTs.Text)
                   Assert.Equal(#12/31/1984#, CDate(f.Gebdatum1.Value))
                   Assert.Equal(#12/31/2024#, CDate(f.Stichtag.Value))
                   Assert.Equal(#12/30/2034#, CDate(f.Höchstdatum.Value))
                   Assert.True(f.check3.Checked)
                   Assert.Equal(3, f.combo2.SelectedIndex)
                   Assert.Equal(0, f.combo5.SelectedIndex)
                   Assert.Equal(#12/31/2024#, CDate(f.P_Datum1.Value))
                   Assert.Equal(11, f.Combo7.SelectedIndex)
                   Assert.Equal(500.0, CDbl(f.A_Kosten.Value))
                   Assert.Equal(10.0, CDbl(f.B_Kosten.Value))
                   Assert.Equal(5.0, CDbl(f.D1_Kosten.Value))
                   Assert.Equal("Notiz, mit Komma", f.Notiz.Text)
                   Assert.Empty(Ui.Messages)
                   ' the opened case computes as typed
                   f.Berechnen.PerformClick()
                   ' Recomputing the reopened case gives the original gross premium, so every
                   ' input the calculation uses came back.
                   Assert.Equal("403,75", f.P_Wert.Text)
                   ' only .L5R files are read
                   Dim txt = Ui.TestFile("fall.txt")
                   ' An empty .txt file is enough, since the refusal is about the file type.
                   IO.File.WriteAllText(txt, "")
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, txt)
                   Assert.StartsWith("Kein zulässiger Dateityp.", f.TTs.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Opening_a_file_offers_to_save_the_changed_inputs_first()
        Ui.Run(Sub()
                   Dim f = PraemieTodesfallTests.Start()
                   Öffnen_speichert_erst(f.SpeichernUnterToolStripMenuItem1, f.ÖffnenToolStripMenuItem, f.Namen, "fall.L5R")
               End Sub)
    End Sub
End Class
