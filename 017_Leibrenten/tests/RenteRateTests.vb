Imports System.IO
Imports Leibrenten

' Trial mode: 100.000 € at 10 %. Capital on 31.12.2024, payments and interest credits yearly on
' 31.12.2025/26/27 (30/360: 360 days each), nothing left on 31.12.2027:
' rate r = 100.000 x 1,1^3 / (1,1^2 + 1,1 + 1) = 40.211,48 €.
Public Class RenteRateTests

    ''' <summary>
    ''' Starting case: capital on 31.12.2024, three yearly payments from 31.12.2025 to 31.12.2027
    ''' and 0 left at the end. The 50.000 typed here is replaced, as the first test shows 100.000
    ''' after computing in trial mode.
    ''' </summary>
    Friend Shared Function Start() As Rente_Rate
        Dim f = Open(Of Rente_Rate)("Rente - Rentenbetrag")
        f.NeuToolStripMenuItem.PerformClick()
        f.Anfvermögen.Value = 50000
        f.Anfdatum.Value = #12/31/2024#
        f.ratdatum1.Value = #12/31/2025#
        f.Enddatum.Value = #12/31/2027#
        f.combo1.SelectedIndex = 11
        f.Combo4.SelectedIndex = 5
        f.combo7.SelectedIndex = 0
        f.Endvermögen.Value = 0
        Ui.Reset()
        Return f
    End Function

    ''' <summary>The rate and the totals in the view "Eingaben + Ergebnis".</summary>
    Private Shared Function Ergebnis(f As Rente_Rate, zeile As String) As String
        ' The summary view is chosen on every call, so a lookup works whatever view was showing.
        ' Row 0 is skipped. When no row carries the label, Nothing is returned, and the comparing
        ' assert then fails instead of throwing.
        f.Combo5.SelectedIndex = 4
        For i = 1 To f.fgG.Rows.Count - 1
            If CStr(f.fgG(i, 1)) = zeile Then Return CStr(f.fgG(i, 2))
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The rate is shown negative because it is paid out. It follows from 100.000 x 1,331 / 3,31 =
    ''' 40.211,48.
    ''' </summary>
    <Fact>
    Public Sub Rate_that_uses_up_the_capital_in_trial_mode()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   Assert.Equal(100000.0, CDbl(f.Anfvermögen.Value))
                   Assert.Equal("-40.211,48", Ergebnis(f, "Höhe der Rente"))
                   ' interest 10.000 + 6.978,85 + 3.655,59 = 20.634,44 (3 x r - 100.000)
                   Assert.Equal("20.634,44", Ergebnis(f, "Zinsen"))
                   Assert.Equal("-120.634,44", Ergebnis(f, "Rentenzahlungen"))   ' 3 x r
                   ' Precision 0 compares after rounding to whole units, so cents left over from
                   ' rounding the rate still pass.
                   Assert.Equal(0.0, CDbl(f.EV.Value), 0)
                   Assert.True(f.p.Enabled)
               End Sub)
    End Sub

    ' From 31.12.2025 5 %: r = 110.000 x 1,05^2 / (1,05^2 + 1,05 + 1) = 38.469,47 €.
    ' With taxes (from 2025: allowance 1.000 €, Grundtarif, none used, 25 %) at 10 %: each credit
    ' leaves 0,75 x interest + 250, so B(k) = 1,075 x B(k-1) + 250 - r, B0 = 100.000, B3 = 0:
    ' r = 100.000 x 1,075^3 / (1,075^2 + 1,075 + 1) + 250 = 38.703,76 €; tax in 2025 2.250 €.
    <Fact>
    Public Sub A_number_typed_into_an_empty_box_counts_as_a_change()
        Ui.Run(Sub()
                   Dim f = Start()
                   Leeres_Zahlenfeld_geändert(f.Zins, f.NeuToolStripMenuItem)
               End Sub)
    End Sub

    ''' <summary>
    ''' The change dated 31.12.2025 still leaves the first credit at 10 %, which is where the
    ''' 110.000 in the formula above comes from. Only the two later credits use 5 %.
    ''' </summary>
    <Fact>
    Public Sub Interest_changes_and_taxes_lower_the_rate()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.fgzins(1, 1) = "31.12.2025"
                   f.fgzins(1, 2) = "5"
                   f.Berechnen.PerformClick()
                   Assert.Equal("-38.469,47", Ergebnis(f, "Höhe der Rente"))

                   ' Start runs New again, and the save test shows that New empties the
                   ' rate-change grid. The tax case therefore runs at 10 % throughout.
                   f = Start()
                   f.fgV(1, 1) = "2025"
                   f.fgV(1, 2) = "1000"
                   f.fgV(1, 3) = "Grundtarif"
                   f.fgV(1, 4) = "0"
                   f.fgV(1, 5) = "25"
                   f.check6.Checked = True
                   f.Berechnen.PerformClick()
                   Assert.Equal("-38.703,76", Ergebnis(f, "Höhe der Rente"))
                   ' In 2025 the interest is 10.000, which lies 9.000 above the 1.000 € allowance.
                   ' 25 % of that is the 2.250 expected in column 23 of the 31.12.2025 interest
                   ' credit row.
                   Assert.Equal(2250.0, CDbl(f.fg(TaxRow(f, #12/31/2025#), 23)))
               End Sub)
    End Sub

    ' Monthly payments 31.01. to 31.12.2025, interest credited at the year end, 30 days a month:
    ' interest 10 %/12 x (100.000 + (100.000 - r) + ... + (100.000 - 11 r)) = 10.000 - 0,55 r,
    ' so 100.000 - 12 r + 10.000 - 0,55 r = 0: r = 110.000 / 12,55 = 8.764,94 €.
    <Fact>
    Public Sub Monthly_payments_run_in_date_order()
        ' Index 0 gives monthly payments from 31.01.2025. The date in row 5 must be the real month
        ' end 28.02.2025, not the 30th, so the day count of 30 per month does not move the dates.
        Ui.Run(Sub()
                   Dim f = Start()
                   f.ratdatum1.Value = #1/31/2025#
                   f.Enddatum.Value = #12/31/2025#
                   f.combo1.SelectedIndex = 0
                   f.Berechnen.PerformClick()
                   Assert.Equal("-8.764,94", Ergebnis(f, "Höhe der Rente"))
                   Assert.Equal(#2/28/2025#, CDate(f.fg(5, 1)))
               End Sub)
    End Sub

    ''' <summary>
    ''' Method 1 must read "AIDB (360)" in the summary, and the effective rate must match the
    ''' effzins box.
    ''' </summary>
    <Fact>
    Public Sub The_summary_view_follows_the_calculation_method()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   f.Combo5.SelectedIndex = 4
                   f.Combo6.SelectedIndex = 1
                   Assert.Equal("AIDB (360)", Ergebnis(f, "Berechnungsmethode"))
                   Assert.Equal(f.effzins.Text, Ergebnis(f, "Effektivzins"))
               End Sub)
    End Sub

    ' Delete on the rate cell of the only rate change empties the row and hides the results,
    ' with no date error. A rate change typed below a later one and left from its rate cell:
    ' sorting keeps both dates.
    <Fact>
    Public Sub Delete_hides_the_results_and_sorting_keeps_the_dates_of_rate_changes()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' A rate change in 2026 is added first. The helper's earlier change therefore
                   ' falls on 30.06.2026.
                   f.fgzins(1, 1) = "31.12.2026"
                   f.fgzins(1, 2) = "5"
                   f.Berechnen.PerformClick()
                   Assert.True(f.p.Enabled)
                   f.fgzins.Select(1, 2)
                   Ui.Press(f.fgzins, Keys.Delete)
                   Assert.Equal("", CStr(f.fgzins(1, 1)))
                   Assert.NotEqual("Das eingegebene Datum war fehlerhaft", f.TTs.Text)
                   Assert.False(f.p.Enabled)
                   Assert.Equal({"30.06.2026", "8", "31.12.2026", "5"}, Frühere_Zinsänderung_eingeben(f, f.fgzins, f.TabA, f.Zins, 2026))
               End Sub)
    End Sub

    ''' <summary>The interest credit row of a date in the schedule.</summary>
    Private Shared Function TaxRow(f As Rente_Rate, datum As Date) As Integer
        For i = 1 To f.fg.Rows.Count - 1
            If IsDate(f.fg(i, 1)) AndAlso CDate(f.fg(i, 1)) = datum AndAlso CStr(f.fg(i, 7)) = "Zinstermin" Then Return i
        Next
        Return -1
    End Function

    <Fact>
    Public Sub Checks_stop_the_calculation()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' The end date 31.12.2025 equals the first payment date. The rule requires a
                   ' strictly later end date, so the calculation stops and the end date box is
                   ' coloured.
                   f.Enddatum.Value = #12/31/2025#
                   f.Berechnen.PerformClick()
                   Assert.Equal("Das Enddatum muss nach dem Datum für die nächste Rentenzahlung liegen.", f.TTs.Text)
                   Assert.Equal(Drawing.Color.FromArgb(255, 160, 122), f.Enddatum.BackColor)
                   Assert.False(f.p.Enabled)
               End Sub)
    End Sub
End Class

Public Class RenteRateFileTests

    <Fact>
    Public Sub Print_Excel_and_Pdf_of_the_schedule()
        ' The shared counter is zeroed here, so the 3 expected afterwards counts only what the
        ' print and Exporte calls add.
        Ui.Run(Sub()
                   Dim f = RenteRateTests.Start()
                   f.Berechnen.PerformClick()
                   Ui.Reset()
                   Überschriften = 0
                   f.p.PerformClick()
                   Assert.True(Ui.PreviewPages.Single() >= 1)
                   Dim xls = Exporte(f.ToolStripExcel, f.PDF_Export)
                   Assert.Equal(3, Überschriften)
                   ' the schedule in the view "Ansicht 2": the three payments of -40.211,48
                   Dim back = Ui.ReadExcel(xls)
                   ' Counts the sheet rows labelled "Rentenzahlung" in column 7. Each must carry
                   ' -40.211,48 in column 3, and there must be exactly three, for 2025, 2026 and
                   ' 2027.
                   Dim raten = 0
                   For i = 1 To back.Rows.Count - 1
                       If CStr(back(i, 7)) = "Rentenzahlung" Then
                           raten += 1
                           Assert.Equal(-40211.48, CDbl(back(i, 3)), 2)
                       End If
                   Next
                   Assert.Equal(3, raten)
               End Sub)
    End Sub

    ''' <summary>
    ''' The case carries a rate change, a tax row and a note with a comma. Saving as rente.ZRB
    ''' writes side files tagged ZinsRR and fgVRR with the base name "rente". The note must come
    ''' back whole.
    ''' </summary>
    <Fact>
    Public Sub Save_new_and_open_with_the_side_files()
        Ui.Run(Sub()
                   Dim f = RenteRateTests.Start()
                   f.fgzins(1, 1) = "31.12.2025"
                   f.fgzins(1, 2) = "5"
                   f.fgV(1, 1) = "2025"
                   f.fgV(1, 2) = "1000"
                   f.fgV(1, 3) = "Grundtarif"
                   f.fgV(1, 4) = "0"
                   f.fgV(1, 5) = "25"
                   f.check6.Checked = True
                   f.Notiz.Value = "Notiz, mit Komma"
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "rente.ZRB")
                   Dim zinsen = Path.Combine(Path.GetDirectoryName(file), "Ratenkredit_ZinsRR_rente")
                   Dim steuern = Path.Combine(Path.GetDirectoryName(file), "Ratenkredit_fgVRR_rente")
                   Assert.True(IO.File.Exists(zinsen))
                   Assert.True(IO.File.Exists(steuern))
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal("", CStr(f.fgzins(1, 1)))
                   Assert.Equal(Today, CDate(f.Anfdatum.Value))
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   ' The window title must end with the full path of the opened file.
                   Assert.Equal(file, f.Text.Substring(f.Text.Length - file.Length))
                   Assert.Equal(#12/31/2024#, CDate(f.Anfdatum.Value))
                   Assert.Equal(#12/31/2025#, CDate(f.ratdatum1.Value))
                   Assert.Equal(#12/31/2027#, CDate(f.Enddatum.Value))
                   Assert.Equal(11, f.combo1.SelectedIndex)
                   Assert.Equal(5, f.Combo4.SelectedIndex)
                   Assert.True(f.check6.Checked)
                   Assert.Equal("Notiz, mit Komma", f.Notiz.Text)
                   Assert.Equal("31.12.2025", CStr(f.fgzins(1, 1)))
                   ' The rate cell reads back as the number 5, not only as the text "5".
                   Assert.Equal(5.0, CDbl(f.fgzins(1, 2)))
                   Assert.Equal("Grundtarif", CStr(f.fgV(1, 3)))
                   Assert.Equal(25.0, CDbl(f.fgV(1, 5)))
                   Assert.Empty(Ui.Messages)
                   ' the opened case: interest change and taxes at 10 % in 2025, 5 % after:
                   ' B1 = 100.000 x 1,075 + 250 - r, then 1,0375 x B + 250 - r (tax on 5 %)
                   f.Berechnen.PerformClick()
                   ' Payments appear negative in the schedule, so the last one is compared with
                   ' the negated hand value.
                   Assert.Equal(-RateMitSteuer(), CDbl(f.fg(LastPayment(f), 3)), 2)
               End Sub)
    End Sub

    ''' <summary>By hand: B3 = ((100.000 x 1,075 + 250 - r) x 1,0375 + 250 - r) x 1,0375 + 250 - r = 0.</summary>
    Private Shared Function RateMitSteuer() As Double
        ' q = 1 + 0,05 x 0,75, since 25 % of the 5 % interest is taxed. The 250 per credit is 0,25
        ' of the 1.000 allowance. 107.750 = 100.000 x 1,075 + 250. Solving B3 = 0 gives r x (q² +
        ' q + 1) = 107.750 q² + 250 (q + 1).
        Dim q = 1.0375
        Return (107750 * q * q + 250 * (q + 1)) / (q * q + q + 1)
    End Function

    ''' <summary>
    ''' Scans from the last row upwards, so the first "Rentenzahlung" found is the latest payment.
    ''' Returns -1 when there is none.
    ''' </summary>
    Private Shared Function LastPayment(f As Rente_Rate) As Integer
        For i = f.fg.Rows.Count - 1 To 1 Step -1
            If CStr(f.fg(i, 7)) = "Rentenzahlung" Then Return i
        Next
        Return -1
    End Function
End Class
