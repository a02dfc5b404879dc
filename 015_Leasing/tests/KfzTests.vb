Imports System.IO
Imports C1.Win.C1FlexGrid
Imports Leasing

''' <summary>Kfz_Finanzierung: the dealer's loan against cash with the bank's loan.</summary>
Public Class KfzTests

    Private Shared Function Kfz() As Kfz_Finanzierung
        Form1Tests.Start()
        Dim f = Ui.Show(Of Kfz_Finanzierung)()
        f.NeuToolStripMenuItem.PerformClick()
        Ui.Reset()
        KfzInput(f)
        Return f
    End Function

    ''' <summary>Dealer: 10.000 € at 0 %, 12 monthly rates. Bank: 1.000 € cash discount, 12 rates at 0,5 % p.m. flat.</summary>
    Friend Shared Sub KfzInput(f As Kfz_Finanzierung)
        f.Combo1.SelectedIndex = 1
        f.AK.Value = 10000 : f.Anzahlung.Value = 0
        f.Ratenzahl.Value = 12 : f.combo3.SelectedIndex = 0 : f.zins.Value = 0 : f.BebGeb.Value = 0
        f.Combo4.SelectedIndex = 0 : f.Combo7.SelectedIndex = 0 : f.Combo8.SelectedIndex = 0
        f.Combo1B.SelectedIndex = 1
        f.Rabatt.Value = 1000 : f.Anzahlung_B.Value = 0
        f.Ratenzahl_B.Value = 12 : f.Combo3b.SelectedIndex = 0 : f.zins_B.Value = 0.5 : f.BebGeb_B.Value = 0
        f.Combo4b.SelectedIndex = 0 : f.Combo7b.SelectedIndex = 0 : f.Combo8b.SelectedIndex = 0
    End Sub

    <Fact>
    Public Sub Kfz_compares_dealer_loan_and_cash_with_bank_loan()
        Ui.Run(Sub()
                   Dim f = Kfz()
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   ' bank: 10.000 − 1.000 = 9.000 credit, + 0,5 % × 12 × 9.000 = 540 interest
                   Assert.Equal(9000.0, CDbl(f.Kreditbedarf_B.Value))
                   Assert.Equal(10000.0, CDbl(f.H_Gesamtkosten.Value))
                   Assert.Equal(9540.0, CDbl(f.B_Gesamtkosten.Value))
                   Assert.True(f.p.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Kfz_saves_opens_prints_and_exports()
        Ui.Run(Sub()
                   Dim f = Kfz()
                   f.Berechnen.PerformClick()
                   Dim file = Form1Tests.SpeichernNeuÖffnen(f.SpeichernUnterToolStripMenuItem1, f.NeuToolStripMenuItem, f.ÖffnenToolStripMenuItem, "kfz.KvB")
                   Assert.Equal(1000.0, CDbl(f.Rabatt.Value))
                   Assert.Equal(0.5, CDbl(f.zins_B.Value))
                   f.Berechnen.PerformClick()
                   Form1Tests.DruckenExportieren(f.p, f.ToolStripExcel, f.PDF_Export)
                   IO.File.Delete(file)
               End Sub)
    End Sub

    ''' <summary>The result list shows each view's grid in the result box (6, 40); the summary is exported.</summary>
    <Fact>
    Public Sub Result_list_offers_the_difference_views_and_the_summary()
        Ui.Run(Sub()
                   Dim f = Kfz()
                   f.Berechnen.PerformClick()
                   Dim zeigt = Function(ansicht As String) As C1FlexGrid
                                   f.Combo5.SelectedIndex = f.Combo5.Items.IndexOf(ansicht)
                                   Return {f.fg_H, f.fg_EffH, f.fg_B, f.fg_EFFB, f.fg_D, f.fg_EffD, f.fgG}.Single(Function(g) g.Location = New Drawing.Point(6, 40))
                               End Function
                   Assert.Equal(7, f.Combo5.Items.Count)
                   Assert.Same(f.fg_D, zeigt("Zahlungsreihe Differenz"))
                   Assert.Same(f.fg_EffD, zeigt("Effektivzinssatzherleitung Differenz"))
                   Assert.Same(f.fgG, zeigt("Eingaben und Ergebnis"))
                   Dim xls = Form1Tests.DruckenExportieren(f.p, f.ToolStripExcel, f.PDF_Export)
                   Assert.Equal("Kaufpreis Autohändler", Ui.ReadExcel(xls)(2, 0))
               End Sub)
    End Sub

    ''' <summary>
    ''' Types rate rows (from, to, rate) into a rate grid, each cell key by key through the grid
    ''' and its editor; selecting the next cell commits it.
    ''' </summary>
    Private Shared Sub Raten(g As C1FlexGrid, ParamArray werte As String())
        For c = 1 To werte.Length
            g.Select(1, c)
            Ui.Type(g, werte(c - 1).Substring(0, 1))
            Ui.Type(g.Editor, werte(c - 1).Substring(1))
        Next
        g.Select(2, 1)
    End Sub

    ''' <summary>"Kreditraten sind gegeben": the dealer's twelve rates of 850 € typed into the grid, in both forms.</summary>
    <Fact>
    Public Sub Given_dealer_rates_typed_into_the_grid_are_compared_in_Kfz_and_Mindestrabatt()
        Ui.Run(Sub()
                   Dim f = Kfz()
                   f.Combo1.SelectedIndex = 0
                   Raten(f.fgH, "1", "12", "850")
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   ' 12 × 850 for 10.000 in arrears: 3,73417 % (PAngV); the bank's 9.540 is cheaper
                   Assert.Equal(10200.0, CDbl(f.H_Gesamtkosten.Value))
                   Assert.Equal(3.73417, CDbl(Replace(CStr(f.H_effzins.Value), " %", "")), 5)
                   Assert.Equal("Barzahlung und Restfinanzierung über Hausbank ist vorteilhafter", CStr(f.Hinweis.Value))
                   Dim m = RapMindestrabattTests.Mr()
                   m.Combo1.SelectedIndex = 0
                   m.AK.Value = 10000 : m.Anzahlung.Value = 0
                   m.Combo7.SelectedIndex = 0 : m.Combo8.SelectedIndex = 0
                   m.EziB.Value = 6
                   Raten(m.fgH, "1", "12", "850")
                   m.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   ' 10.000 − the 850 € rates discounted at 6 %: 9.884,48
                   Assert.Equal(3.73417, CDbl(Replace(CStr(m.H_effzins.Value), " %", "")), 5)
                   Assert.Equal(115.52, CDbl(m.Erg_Rabatt.Value), 2)
               End Sub)
    End Sub

    ''' <summary>199 rates of 50,25 € rounded up to 51 €: the first rate would be 10.000 − 198 × 51 = −98 €.</summary>
    <Fact>
    Public Sub Kfz_refuses_a_rounding_that_makes_a_rate_negative()
        Ui.Run(Sub()
                   Dim f = Kfz()
                   f.Ratenzahl.Value = 199 : f.Combo4.SelectedIndex = 1
                   f.Berechnen.PerformClick()
                   Assert.Equal("Keine zulässige Rundung der Raten. Mindestens eine Rate wird dabei negativ.", f.TTs.Text)
                   Assert.False(f.p.Enabled)
               End Sub)
    End Sub

    ''' <summary>Rounding up keeps a rate that is a whole euro already: the dealer's 10.000 / 10 = 1.000 with the first rate balancing, the bank's 9.540 / 12 = 795 with the last.</summary>
    <Fact>
    Public Sub Kfz_rounding_up_keeps_a_whole_euro_rate()
        Ui.Run(Sub()
                   Dim f = Kfz()
                   f.Ratenzahl.Value = 10 : f.Combo4.SelectedIndex = 1 : f.Combo4b.SelectedIndex = 3
                   f.Berechnen.PerformClick()
                   Assert.Equal(1000.0, CDbl(f.fg_H(3, 4)))
                   Assert.Equal(795.0, CDbl(f.fg_B(f.fg_B.Rows.Count - 1, 4)))
               End Sub)
    End Sub

    ''' <summary>The dealer's rate table: a complete first row and a second row without its rate.</summary>
    <Fact>
    Public Sub Kfz_marks_a_later_rate_row_left_incomplete()
        Ui.Run(Sub()
                   Dim f = Kfz()
                   f.Combo1.SelectedIndex = 0
                   Raten(f.fgH, "1", "12", "850")
                   f.fgH(2, 1) = "13" : f.fgH(2, 2) = "24"
                   f.Berechnen.PerformClick()
                   Assert.Empty(Ui.Messages)
                   Assert.Equal("Die Zeile enthält unvollständige Eingaben", f.TTs.Text)
                   Assert.False(f.p.Enabled)
                   Ui.Answers.Enqueue(DialogResult.No)
                   f.NeuToolStripMenuItem.PerformClick()
               End Sub)
    End Sub

    ''' <summary>New with typed input and Yes to saving: a cancelled save keeps the input; a save clears the form, which stays open.</summary>
    <Fact>
    Public Sub Kfz_New_saves_on_Yes_and_keeps_the_form_open()
        Ui.Run(Sub()
                   Dim f = Kfz()
                   f.Combo1.SelectedIndex = 0
                   Raten(f.fgH, "1", "12", "850")
                   f.Berechnen.PerformClick()
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal(10000.0, CDbl(f.AK.Value))
                   Dim file = Ui.TestFile("neu.KvB")
                   Ui.Answers.Enqueue(DialogResult.Yes) : Ui.Files.Enqueue(file)
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.True(IO.File.Exists(file))
                   Assert.True(f.Visible)
                   Assert.Equal(0.0, CDbl(f.AK.Value))
                   IO.File.Delete(file)
               End Sub)
    End Sub

    ''' <summary>Undo (menu item with the shortcut Ctrl+Z) takes back the note typed into the focused field.</summary>
    <Fact>
    Public Sub Kfz_Undo_takes_back_what_was_typed()
        Ui.Run(Sub()
                   Dim f = Kfz()
                   f.TabA.SelectedTab = f.TabPage3
                   Ui.Type(f.Notiz, "ab")
                   f.RückgängigToolStripMenuItem.PerformClick()
                   Ui.Pump()
                   Assert.Equal("", f.Notiz.Text)
               End Sub)
    End Sub
End Class
