Imports System.IO
Imports Leasing

''' <summary>RAP_Leasing and Mindestrabatt, opened as the launcher's default instances.</summary>
Public Class RapMindestrabattTests

    ''' <summary>
    ''' This follows the same start, New and Reset order as the other form helpers, so each test
    ''' begins with an empty form and no recorded messages.
    ''' </summary>
    Private Shared Function Rap() As RAP_Leasing
        Form1Tests.Start()
        Dim f = Ui.Show(Of RAP_Leasing)()
        f.NeuToolStripMenuItem.PerformClick()
        Ui.Reset()
        Return f
    End Function

    ''' <summary>3.000 € special payment from January 2024, monthly, sum-of-digits release (trial: 24 rates).</summary>
    Friend Shared Sub RapInput(f As RAP_Leasing)
        f.Combo1.SelectedIndex = 0
        f.Combo2.SelectedIndex = 0
        f.Sz.Value = 3000
        ' 36 rates are asked for on purpose, so that the trial's reduction to 24 can be seen.
        f.Ratenzahl.Value = 36
        ' The balance-sheet month is typed as month.year text.
        f.Bilstichtag.Text = "01.2024"
        f.Berechnen.PerformClick()
    End Sub

    <Fact>
    Public Sub Rap_releases_by_sum_of_digits_over_the_trial_24_rates()
        Ui.Run(Sub()
                   Dim f = Rap()
                   RapInput(f)
                   ' The trial notice names the reduced count, and it is the only message.
                   Assert.Equal({Form1Tests.Trial & vbCr & "Ratenzahl = 24"}, Ui.Messages.ToArray())
                   Assert.Equal(24, CInt(f.Ratenzahl.Value))
                   ' unit 3000 / (24·25/2) = 10: first 24 units, last 1; 2024 takes 24+…+13 = 222 units
                   Assert.Equal(#1/31/2024#, CDate(f.fg(1, 2)))
                   Assert.Equal(240.0, CDbl(f.fg(1, 3)))
                   ' Column 4 sums per year: 222 units × 10 = 2.220 by December 2024.
                   Assert.Equal(2220.0, CDbl(f.fg(12, 4)))
                   ' The 2025 rows take units 12 + … + 1 = 78, that is 780, which makes 2.220 +
                   ' 780 = 3.000.
                   Assert.Equal(780.0, CDbl(f.fg(24, 4)))
                   Assert.Equal(10.0, CDbl(f.fg(24, 3)))
                   ' Column 5, the amount still deferred, reaches zero with the last rate.
                   Assert.Equal(0.0, CDbl(f.fg(24, 5)))
                   Assert.True(f.p.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Rap_equal_parts_and_missing_amount()
        Ui.Run(Sub()
                   Dim f = Rap()
                   f.Combo1.SelectedIndex = 2
                   ' The label follows the chosen kind, so index 2 reads "Disagio".
                   Assert.Equal("Disagio", f.Label4.Text)
                   f.Combo2.SelectedIndex = 1
                   f.Sz.Value = 1000
                   f.Bilstichtag.Text = "11.2024"
                   f.Berechnen.PerformClick()
                   ' 1000 / 24 = 41,67 each, quarterly from November: 2024 closes at once
                   Assert.Equal(41.67, CDbl(f.fg(1, 3)))
                   Assert.Equal(41.67, CDbl(f.fg(1, 4)))
                   Assert.Equal(#2/28/2025#, CDate(f.fg(2, 2)))
                   ' The last part takes up the rounding: 1.000 − 23 × 41,67 = 41,59.
                   Assert.Equal(41.67 - 0.08, CDbl(f.fg(24, 3)), 2)
                   Assert.Equal(0.0, CDbl(f.fg(24, 5)), 2)
                   ' A zero amount is refused. The message goes to TTs, not to a message box.
                   f.Sz.Value = 0
                   f.Berechnen.PerformClick()
                   Assert.Equal("Geben Sie bitte die Höhe der Leasingsonderzahlung bzw. des Disagios ein.", f.TTs.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Rap_saves_and_opens_an_RLS_file_and_refuses_others()
        Ui.Run(Sub()
                   Dim f = Rap()
                   Dim file = Ui.TestFile("rap.RLS")
                   f.Combo1.SelectedIndex = 1
                   ' Non-default choices in both combos show that their indices, not only the
                   ' amount, go through the file.
                   f.Combo2.SelectedIndex = 3
                   f.Sz.Value = 1234.5
                   f.Bilstichtag.Text = "05.2023"
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Assert.True(IO.File.Exists(file))
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal(0.0, CDbl(f.Sz.Value))
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal(1234.5, CDbl(f.Sz.Value))
                   Assert.Equal(1, f.Combo1.SelectedIndex)
                   Assert.Equal(3, f.Combo2.SelectedIndex)
                   Assert.Equal("05.2023", f.Bilstichtag.Text)
                   Dim other = Ui.TestFile("alt.txt")
                   ' The file is empty. The refusal comes from the .RLS extension alone.
                   IO.File.WriteAllText(other, "")
                   Ui.Files.Enqueue(other)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal("Kein zulässiger Dateityp. Nur Dateien mit der Endung .RLS sind zulässig.", f.TTs.Text)
                   IO.File.Delete(file) : IO.File.Delete(other)
               End Sub)
    End Sub

    <Fact>
    Public Sub Rap_prints_and_exports_to_Excel_and_pdf()
        Ui.Run(Sub()
                   Dim f = Rap()
                   RapInput(f)
                   Ui.Reset()
                   f.p.PerformClick()
                   Assert.Single(Ui.Dialogs)
                   ' Ui.PreviewPages(0) counts the pages of the one preview shown. At least one
                   ' page means the grid was rendered.
                   Assert.True(Ui.PreviewPages(0) >= 1)
                   Assert.Empty(Ui.Messages)
                   Dim xls = Excel_Speicherort & ".xls", pdf = Excel_Speicherort & ".pdf"
                   ' Excel_Speicherort is a fixed base path. Old exports are removed first, so the
                   ' checks below see only this run's files.
                   If IO.File.Exists(xls) Then IO.File.Delete(xls)
                   If IO.File.Exists(pdf) Then IO.File.Delete(pdf)
                   f.ToolStripExcel.PerformClick()
                   f.PDF_Export.PerformClick()
                   ' Mono hands no document to the desktop's opener (README): the exports' own messages
                   Assert.Equal({"Fehler: Access denied", "Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
                   ' The first data row of the sheet matches fg(1, 3): the 240 € first release
                   ' under the header "Auflösung".
                   Dim back = Ui.ReadExcel(xls)
                   Assert.Equal("Auflösung", back(0, 2))
                   Assert.Equal(240.0, CDbl(back(1, 2)))
                   Assert.StartsWith("%PDF", IO.File.ReadAllText(pdf).Substring(0, 4))
               End Sub)
    End Sub

    <Fact>
    Public Sub Rap_new_after_saving_keeps_the_form_and_a_cancelled_save_keeps_it_open()
        Ui.Run(Sub()
                   Dim f = Rap()
                   Dim file = Ui.TestFile("neu.RLS")
                   ' Focus moves off Sz after the change, so the change is registered before New
                   ' runs.
                   f.Sz.Focus() : f.Sz.Value = 1000 : f.Ratenzahl.Focus()
                   ' Yes and a queued file make New save first, then clear. The form stays visible
                   ' afterwards.
                   Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Files.Enqueue(file)
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.True(IO.File.Exists(file))
                   Assert.True(f.Visible)
                   Assert.Equal(0.0, CDbl(f.Sz.Value))
                   f.Sz.Focus() : f.Sz.Value = 2000 : f.Ratenzahl.Focus()
                   ' A queued Nothing answers the Save As dialog with no file. The save is
                   ' cancelled, so Close stops and keeps the 2.000.
                   Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Files.Enqueue(Nothing)
                   f.Close()
                   Assert.True(f.Visible)
                   Assert.Equal(2000.0, CDbl(f.Sz.Value))
                   ' No discards the change, so the shared instance starts empty for later tests.
                   Ui.Answers.Enqueue(DialogResult.No) : f.NeuToolStripMenuItem.PerformClick()
                   IO.File.Delete(file)
               End Sub)
    End Sub

    ''' <summary>
    ''' This is Friend because KfzTests reuses it for the given-rates comparison.
    ''' </summary>
    Friend Shared Function Mr() As Mindestrabatt
        Form1Tests.Start()
        Dim f = Ui.Show(Of Mindestrabatt)()
        f.NeuToolStripMenuItem.PerformClick()
        Ui.Reset()
        Return f
    End Function

    ''' <summary>10.000 € at 0 % from the dealer, 12 monthly rates in arrears; the bank lends at 6 % effective.</summary>
    Private Shared Sub MrInput(f As Mindestrabatt)
        ' Index 1 computes the dealer's rates from the price. Index 0, used in the incomplete-row
        ' test, takes them from the fgH table.
        f.Combo1.SelectedIndex = 1
        f.AK.Value = 10000
        f.Anzahlung.Value = 0
        f.Ratenzahl.Value = 12
        f.combo3.SelectedIndex = 0
        f.zins.Value = 0
        f.BebGeb.Value = 0
        f.Combo4.SelectedIndex = 0
        f.Combo7.SelectedIndex = 0
        f.Combo8.SelectedIndex = 0
        f.EziB.Value = 6
        f.Berechnen.PerformClick()
    End Sub

    <Fact>
    Public Sub Mindestrabatt_is_the_cash_value_gap_at_the_bank_rate()
        Ui.Run(Sub()
                   Dim f = Mr()
                   MrInput(f)
                   Assert.Empty(Ui.Messages)
                   ' 11 × 833,33 + 833,37 discounted monthly at 1,06^(k/12): 9.690,67; 10.000 − 9.690,67
                   Assert.Equal(309.33, CDbl(f.Erg_Rabatt.Value), 1)
                   Assert.StartsWith("Sie benötigen mindestens einen Rabatt von", CStr(f.Hinweis.Value))
                   ' B_Effzins echoes the bank's 6 % input. H_effzins is 0,00 % for the
                   ' interest-free dealer loan.
                   Assert.Equal(6.0, CDbl(Replace(CStr(f.B_Effzins.Value), " %", "")), 3)
                   Assert.StartsWith("0,00", CStr(f.H_effzins.Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub Mindestrabatt_rounding_up_keeps_a_whole_euro_rate()
        Ui.Run(Sub()
                   Dim f = Mr()
                   f.Combo1.SelectedIndex = 1
                   f.AK.Value = 10000 : f.Anzahlung.Value = 0
                   f.Ratenzahl.Value = 10 : f.combo3.SelectedIndex = 0
                   f.zins.Value = 0 : f.BebGeb.Value = 0
                   ' Index 1 of Combo4 is the rounding-up choice that the method name refers to.
                   f.Combo4.SelectedIndex = 1
                   f.Combo7.SelectedIndex = 0 : f.Combo8.SelectedIndex = 0
                   f.EziB.Value = 6
                   f.Berechnen.PerformClick()
                   ' 10.000 / 10 = 1.000 is whole already: the first rate needs no reduction
                   Assert.Equal(1000.0, CDbl(f.fg_H(3, 4)))
                   Assert.Equal(1000.0, CDbl(f.fg_H(4, 4)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Mindestrabatt_trial_price_and_down_payment_rule()
        Ui.Run(Sub()
                   Dim f = Mr()
                   f.AK.Focus()
                   ' 25.000 is above the trial's price limit. Leaving the field, and pumping,
                   ' resets it to 10.000 with a single notice.
                   f.AK.Value = 25000
                   f.Anzahlung.Focus()
                   Ui.Pump()
                   Assert.Equal(10000.0, CDbl(f.AK.Value))
                   Assert.Equal({Form1Tests.Trial & vbCr & "Kaufpreis Autohändler = 10.000 €"}, Ui.Messages.ToArray())
                   ' A down payment equal to the price is refused: it must be strictly smaller. p
                   ' stays disabled.
                   f.Anzahlung.Value = 10000
                   f.Berechnen.PerformClick()
                   Assert.Equal("Die Anzahlung muss kleiner sein als die Anschaffungskosten.", f.TTs.Text)
                   Assert.False(f.p.Enabled)
               End Sub)
    End Sub

    ''' <summary>The dealer's rate table: a complete first row and a second row without its rate.</summary>
    <Fact>
    Public Sub Mindestrabatt_marks_a_later_rate_row_left_incomplete()
        Ui.Run(Sub()
                   Dim f = Mr()
                   f.Combo1.SelectedIndex = 0
                   f.AK.Value = 10000 : f.Anzahlung.Value = 0
                   f.Combo7.SelectedIndex = 0 : f.Combo8.SelectedIndex = 0
                   f.EziB.Value = 6
                   ' The cells are set directly, not typed as in KfzTests. Row 2 has from and to
                   ' but no rate in column 3.
                   f.fgH(1, 1) = "1" : f.fgH(1, 2) = "12" : f.fgH(1, 3) = "850"
                   f.fgH(2, 1) = "13" : f.fgH(2, 2) = "24"
                   f.Berechnen.PerformClick()
                   Assert.Equal("Die Zeile enthält unvollständige Eingaben", f.TTs.Text)
                   Assert.False(f.p.Enabled)
                   ' No discards the incomplete table before the next test.
                   Ui.Answers.Enqueue(DialogResult.No)
                   f.NeuToolStripMenuItem.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub Mindestrabatt_saves_opens_prints_and_exports()
        Ui.Run(Sub()
                   Dim f = Mr()
                   MrInput(f)
                   Dim file = Ui.TestFile("mr.AMB")
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   ' The save also writes a companion file, Kredit_HMRBmr, beside the .AMB. It is
                   ' removed at the end together with the .AMB.
                   Assert.True(IO.File.Exists(Path.Combine(Path.GetDirectoryName(file), "Kredit_HMRBmr")))
                   f.NeuToolStripMenuItem.PerformClick()
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal(1, f.Combo1.SelectedIndex)
                   Assert.Equal(12.0, CDbl(f.Ratenzahl.Value))
                   Assert.Equal(6.0, CDbl(f.EziB.Value))
                   ' The result is computed again after opening, so the exports run on a fresh
                   ' result.
                   MrInput(f)
                   f.Combo5.SelectedIndex = 2
                   Dim xls = Form1Tests.DruckenExportieren(f.p, f.ToolStripExcel, f.PDF_Export)
                   ' The exported sheet has exactly as many rows as fg_B, which ties view index 2
                   ' to that grid.
                   Assert.Equal(f.fg_B.Rows.Count, Ui.ReadExcel(xls).Rows.Count)
                   IO.File.Delete(file) : IO.File.Delete(Path.Combine(Path.GetDirectoryName(file), "Kredit_HMRBmr"))
               End Sub)
    End Sub

    ''' <summary>Beenden with a changed input, Yes to saving and the Save As dialog cancelled: the form stays open with the input.</summary>
    <Fact>
    Public Sub Mindestrabatt_stays_open_when_the_save_on_Beenden_is_cancelled()
        Ui.Run(Sub()
                   Dim f = Mr()
                   ' The change is registered by focus and a pump. A queued Nothing cancels the
                   ' Save As dialog, so Beenden does not close the form.
                   f.Anzahlung.Focus() : f.Anzahlung.Value = 1000 : f.Ratenzahl.Focus() : Ui.Pump()
                   Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Files.Enqueue(Nothing)
                   f.BeendenToolStripMenuItem.PerformClick()
                   Assert.True(f.Visible)
                   Assert.Equal(1000.0, CDbl(f.Anzahlung.Value))
                   ' No clears the changed input, so the shared instance is left empty.
                   Ui.Answers.Enqueue(DialogResult.No) : f.NeuToolStripMenuItem.PerformClick()
               End Sub)
    End Sub
End Class
