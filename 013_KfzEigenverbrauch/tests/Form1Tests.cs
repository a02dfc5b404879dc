/*
 * Drives Form1 as a user would, inside Ui.Run: Start deletes the settings file and shows a fresh
 * form, Tippe and Wähle set a control and then move focus away so the form recalculates, and
 * Betrag reads an amount from the result grid fgR by the start of its row label. The tests trace
 * the private-use tableau of the one-percent, logbook and cost-cap methods with their numbers, and
 * check saving, opening, closing with unsaved changes, printing and the Excel and PDF exports.
 * Before each menu click that asks the user something, the tests queue file names in Ui.Files and
 * answers in Ui.Answers, and they read back shown messages from Ui.Messages.
 */
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Kfz_Eigenverbrauch;
using TestSupport;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class Form1Tests
{
    /// <summary>
    /// The tests that save delete this file first, so none of them starts from an earlier test's
    /// document.
    /// </summary>
    private static readonly string Datei = Ui.TestFile("kfz_test.Kfz");

    // Created and shown as Main does, from the default settings.
    private static Form1 Start()
    {
        // The form reads the settings file when it is created (see the end of the save test), so
        // deleting it gives every test the default settings.
        Ui.Reset();
        File.Delete(Module1.dateiVerwaltung);
        var f = new Form1();
        f.Show();
        // Pumping lets the form finish showing before the first input.
        Ui.Pump();
        return f;
    }

    // Types into a box and moves on, as a user does.
    private static void Tippe(Form1 f, TextBox box, string text)
    {
        // The box gets focus first and loses it to TabControl1 afterwards; the amounts checked
        // below are read from fgR only after that change of focus.
        box.Focus();
        Ui.Pump();
        box.Text = text;
        f.TabControl1.Focus();
        Ui.Pump();
    }

    private static void Wähle(Form1 f, ComboBox combo, int index)
    {
        combo.Focus();
        Ui.Pump();
        combo.SelectedIndex = index;
        f.TabControl1.Focus();
        Ui.Pump();
    }

    private static double Betrag(Form1 f, string zeile)
    {
        // Searches the data rows from 1 (row 0 holds the method's name) for the first label in
        // column 1 that starts with zeile, so a short prefix such as "abzüglich" takes the first
        // such row; First throws when no row matches. Column 2 holds the amount as a double.
        int r = Enumerable.Range(1, f.fgR.Rows.Count - 1).First(i => ((string)f.fgR[i, 1]).StartsWith(zeile));
        return (double)f.fgR[r, 2];
    }

    [Fact]
    public void One_percent_method_gives_the_tableau_with_its_VAT()
    {
        Ui.Run(() =>
        {
            var f = Start();
            Tippe(f, f.BLP, "45678");
            Tippe(f, f.Entfernung, "15");
            Tippe(f, f.N_Tage, "200");
            // The header cell of the result grid names the chosen method.
            Assert.Equal("1 %-Regelung", f.fgR[0, 1]);
            Assert.Equal(45600, Betrag(f, "Bruttolistenpreis"));        // rounded down to full 100 €
            Assert.Equal(5472, Betrag(f, "Privatnutzung"));             // 1 % × 45.600 × 12
            Assert.Equal(2462.40, Betrag(f, "Fahrten Wohnung"));        // 0,03 % × 45.600 × 15 km × 12
            Assert.Equal(900, Betrag(f, "abzüglich Entfernungspauschale")); // 200 × 15 km × 0,30
            // 2.462,40 for home trips less the 900 allowance.
            Assert.Equal(1562.40, Betrag(f, "Nicht abziehbare"));
            Assert.Equal(4377.60, Betrag(f, "Bemessungsgrundlage"));     // 80 % of 5.472
            Assert.Equal(831.74, Betrag(f, "Umsatzsteuer 19"));          // 19 % of 4.377,60
            // The private use 5.472 plus its VAT 831,74.
            Assert.Equal(6303.74, Betrag(f, "Entnahme"));
            f.Dispose();
        });
    }

    [Fact]
    public void Logbook_method_gives_the_tableau_with_its_VAT()
    {
        Ui.Run(() =>
        {
            var f = Start();
            // Index 2 is the logbook method, which enables the cost and kilometre groups.
            f.combo4.SelectedIndex = 2;
            Assert.True(f.GroupBox2.Enabled && f.Groupbox3.Enabled);
            Tippe(f, f.Kosten_mVSt, "6000");
            Tippe(f, f.Kosten_oVSt, "1000");
            Tippe(f, f.Afa, "5000");
            Tippe(f, f.Entfernung, "10");
            Tippe(f, f.N_Tage, "250");
            Tippe(f, f.km_Betrieb, "15000");
            Tippe(f, f.km_Privat, "5000");
            Assert.Equal("5000", f.km_Wohnung.Text);                    // 2 × 10 km × 250 days
            Assert.Equal("25000", f.km_Summe.Text);
            // Private share in percent: 5.000 private km of 25.000.
            Assert.Equal("20", f.Proz2.Text);
            // 6.000 + 1.000 + 5.000.
            Assert.Equal(12000, Betrag(f, "Gesamtkosten"));
            Assert.Equal(2400, Betrag(f, "Privatnutzung"));              // 20 % of 12.000
            Assert.Equal(2400, Betrag(f, "Fahrten Wohnung"));            // 20 % of 12.000
            Assert.Equal(750, Betrag(f, "abzüglich Entfernungspauschale")); // 250 × 10 km × 0,30
            // 2.400 for home trips less the 750 allowance.
            Assert.Equal(1650, Betrag(f, "Nicht abziehbare"));
            Assert.Equal(1200, Betrag(f, "Bemessungsgrundlage"));        // 20 % of the 6.000 with input tax
            Assert.Equal(228, Betrag(f, "Umsatzsteuer"));
            // 2.400 + 228.
            Assert.Equal(2628, Betrag(f, "Entnahme"));
            f.Dispose();
        });
    }

    [Fact]
    public void Save_new_and_open_restore_the_inputs_and_the_settings()
    {
        Ui.Run(() =>
        {
            File.Delete(Datei);
            var f = Start();
            f.TabControl1.SelectedIndex = 1;
            // The VAT rate lives on the second tab and is kept in the settings file, not in the
            // document.
            Tippe(f, f.Umsatzsteuersatz, "16");
            f.TabControl1.SelectedIndex = 0;
            f.combo4.SelectedIndex = 2;
            Tippe(f, f.Kosten_mVSt, "8000");
            Tippe(f, f.km_Betrieb, "9000");
            Tippe(f, f.km_Privat, "1000");
            // The queued name answers the file dialog that "Speichern unter" opens.
            Ui.Files.Enqueue(Datei);
            f.SpeichernUnterToolStripMenuItem1.PerformClick();
            Assert.True(File.Exists(Datei));
            // After saving, the caption ends with the document's path.
            Assert.EndsWith(Datei, f.Text);

            f.NeuToolStripMenuItem.PerformClick();
            Assert.Empty(Ui.Messages);                                   // saved: no prompt
            // New resets the method and the kilometres to their defaults.
            Assert.Equal(0, f.combo4.SelectedIndex);
            Assert.Equal("0", f.km_Privat.Text);

            Ui.Files.Enqueue(Datei);
            f.ÖffnenToolStripMenuItem.PerformClick();
            Assert.Equal(2, f.combo4.SelectedIndex);
            // 9.000 + 1.000 km, with no home trips entered.
            Assert.Equal("10000", f.km_Summe.Text);
            Assert.Equal(800, Betrag(f, "Privatnutzung"));               // 10 % of 8.000
            // 16 % of the 800, with the rate that was saved in the settings.
            Assert.Equal(128, Betrag(f, "Umsatzsteuer 16"));
            f.Dispose();

            // Start is not called here, so the settings file written above is still there for the
            // new form to read.
            var g = new Form1();                                         // the settings file is read at start
            Assert.Equal("16", g.Umsatzsteuersatz.Text);
            g.Dispose();
        });
    }

    [Fact]
    public void Closing_with_changes_asks_to_save()
    {
        Ui.Run(() =>
        {
            File.Delete(Datei);
            var f = Start();
            Tippe(f, f.BLP, "20000");
            // Cancel on the unsaved-data question keeps the form open.
            Ui.Answers.Enqueue(DialogResult.Cancel);
            f.BeendenToolStripMenuItem.PerformClick();
            Assert.True(f.Visible);
            Assert.StartsWith("Nicht gespeicherte Daten gehen beim Beenden", Ui.Messages.Single());

            Ui.Answers.Enqueue(DialogResult.Yes);                       // Yes, then the save dialog cancelled
            f.BeendenToolStripMenuItem.PerformClick();
            Assert.True(f.Visible);
            Assert.False(File.Exists(Datei));

            Ui.Answers.Enqueue(DialogResult.Yes);
            Ui.Files.Enqueue(Datei);
            f.BeendenToolStripMenuItem.PerformClick();
            // Yes with a file name queued saves the document and only then closes the form.
            Assert.True(File.Exists(Datei));
            Assert.False(f.Visible);
        });
    }

    [Fact]
    public void Print_previews_input_data_and_result_tableau()
    {
        Ui.Run(() =>
        {
            var f = Start();
            Tippe(f, f.BLP, "30000");
            f.EingabedatenToolStripMenuItem.PerformClick();
            // The menu item previews the input data and the button the result tableau, in the
            // order of the recorded dialog titles.
            f.p.PerformButtonClick();
            Assert.Equal(new[] { "Eingabedaten", "Ergebnistableau" }, Ui.Dialogs.ToArray());
            // Each preview had a single page.
            Assert.All(Ui.PreviewPages, n => Assert.Equal(1, n));
            Assert.Equal("1 %-Regelung", f.fgG[0, 1]);
            // The input grid fgG shows the list price with its currency sign in row 2, column 2.
            Assert.Equal("30000 €", f.fgG[2, 2]);
            f.Dispose();
        });
    }

    [Fact]
    public void Excel_export_writes_input_data_and_result_tableau()
    {
        Ui.Run(() =>
        {
            var f = Start();
            Tippe(f, f.BLP, "30000");
            string ergebnis = Path.Combine(Module1.appdatapath, "Kfz_Ergebnistableau.xls"), eingabe = Path.Combine(Module1.appdatapath, "Kfz_Eingabedaten.xls");
            File.Delete(ergebnis);
            File.Delete(eingabe);
            // The button writes the result tableau to appdatapath and then tries to open it, which
            // fails here and is reported in the status text.
            f.ToolStripExcel.PerformButtonClick();
            // Mono hands no document to the desktop's opener (README): the program's own message
            Assert.StartsWith("Fehler: ", f.TTs.Text);
            var back = Ui.ReadExcel(ergebnis);
            // Row 1 is the first data row, the private use of 3.600.
            Assert.Equal(3600.0, back[1, 2]);                            // 1 % × 30.000 × 12 (the fixed header row is not written)
            f.EingabedatenToolStripMenuItem1.PerformClick();
            // The same grid is reused to read the input data file written by the menu item.
            back.LoadExcel(eingabe);
            Assert.Equal("30000 €", back[2, 2]);
            f.Dispose();
        });
    }

    [Fact]
    public void Pdf_export_writes_input_data_and_result_tableau()
    {
        Ui.Run(() =>
        {
            var f = Start();
            string ergebnis = Path.Combine(Module1.appdatapath, "Kfz_Ergebnistableau.pdf"), eingabe = Path.Combine(Module1.appdatapath, "Kfz_Eingabedaten.pdf");
            File.Delete(ergebnis);
            File.Delete(eingabe);
            f.PDF_Export.PerformButtonClick();
            f.EingabedatenToolStripMenuItem2.PerformClick();
            // Only the first four characters are checked: each export is a PDF file.
            Assert.StartsWith("%PDF", File.ReadAllText(ergebnis).Substring(0, 4));
            Assert.StartsWith("%PDF", File.ReadAllText(eingabe).Substring(0, 4));
            f.Dispose();
        });
    }

    [Fact]
    public void Distance_allowance_rates_family_trips_and_no_negative_amount()
    {
        Ui.Run(() =>
        {
            var f = Start();
            Tippe(f, f.BLP, "30000");
            Tippe(f, f.Entfernung, "30");
            Tippe(f, f.N_Tage, "220");
            Assert.Equal(3240, Betrag(f, "Fahrten Wohnung"));            // 0,03 % × 30.000 × 30 km × 12
            Assert.Equal(2156, Betrag(f, "abzüglich"));                  // 220 × (20 × 0,30 + 10 × 0,38)
            // 3.240 less the 2.156 allowance, whose first 20 km count at 0,30 and the rest at
            // 0,38.
            Assert.Equal(1084, Betrag(f, "Nicht abziehbare"));
            // Index 1 switches home trips to family trips home, counted per trip (N_Tage is then
            // the number of trips) at 0,002 % per km.
            Wähle(f, f.combo2, 1);
            Tippe(f, f.Entfernung, "300");
            Tippe(f, f.N_Tage, "40");
            Assert.Equal(7200, Betrag(f, "Familienheimfahrten"));        // 0,002 % × 30.000 × 300 km × 40
            Assert.Equal(4496, Betrag(f, "abzüglich"));                  // 40 × (20 × 0,30 + 280 × 0,38)
            // 7.200 less the 4.496 allowance.
            Assert.Equal(2704, Betrag(f, "Nicht abziehbare"));
            Wähle(f, f.combo2, 0);
            Tippe(f, f.BLP, "5000");
            Tippe(f, f.Entfernung, "2");
            Tippe(f, f.N_Tage, "400");
            Assert.Equal(36, Betrag(f, "Fahrten Wohnung"));              // 0,03 % × 5.000 × 2 km × 12
            Assert.Equal(240, Betrag(f, "abzüglich"));                   // 400 × 2 km × 0,30
            Assert.Equal(0, Betrag(f, "Nicht abziehbare"));              // 36 − 240: no negative amount
            f.Dispose();
        });
    }

    [Fact]
    public void List_price_rounding_and_the_cost_cap()
    {
        Ui.Run(() =>
        {
            var f = Start();
            Tippe(f, f.BLP, "45678");
            f.TabControl1.SelectedIndex = 1;
            // Index 1 on the settings tab stops rounding the list price down to full 100 €.
            Wähle(f, f.combo5, 1);
            Assert.Equal(5481.36, Betrag(f, "Privatnutzung"));           // not rounded: 1 % × 45.678 × 12
            // Back to rounding and to the input tab for the rest of the test.
            Wähle(f, f.combo5, 0);
            f.TabControl1.SelectedIndex = 0;

            // Index 1 is the cost-cap method, where private use may not exceed the total costs.
            f.combo4.SelectedIndex = 1;
            Tippe(f, f.BLP, "60000");
            Tippe(f, f.Entfernung, "20");
            Tippe(f, f.Kosten_mVSt, "5000");
            Tippe(f, f.Kosten_oVSt, "1000");
            Tippe(f, f.Afa, "2000");
            // 1 % × 60.000 × 12.
            Assert.Equal(7200, Betrag(f, "Privatnutzung"));
            // Total costs are 5.000 + 1.000 + 2.000 = 8.000; home trips would be 0,03 % × 60.000 ×
            // 20 km × 12 = 4.320.
            Assert.Equal(800, Betrag(f, "Nicht abziehbare"));            // 4.320 capped at 8.000 − 7.200
            Tippe(f, f.Kosten_mVSt, "3000");
            // With 3.000 the costs total 6.000, below the 7.200, so the row becomes "Privatnutzung
            // höchstens" with the capped 6.000 and nothing is left for home trips.
            Assert.Equal(6000, Betrag(f, "Privatnutzung höchstens"));
            Assert.Equal(0, Betrag(f, "Nicht abziehbare"));
            Assert.Equal(4800, Betrag(f, "Bemessungsgrundlage"));        // 80 % of 6.000
            // 19 % of 4.800.
            Assert.Equal(912, Betrag(f, "Umsatzsteuer"));
            f.Dispose();
        });
    }

    [Fact]
    public void Logbook_nets_gross_costs_and_spreads_the_purchase_price()
    {
        Ui.Run(() =>
        {
            var f = Start();
            f.combo4.SelectedIndex = 2;
            // The check box makes depreciation come from the purchase data: its group opens and
            // Afa becomes read-only.
            f.CheckBox1.Checked = true;
            Assert.True(f.GroupBox5.Enabled && f.Afa.ReadOnly);
            // Index 1 means the costs are entered gross.
            Wähle(f, f.combo3, 1);
            Tippe(f, f.Kosten_mVSt, "11900");                           // gross at 19 %: 10.000 net
            // The purchase date is 1 April of the year chosen in combo6.
            Tippe(f, f.AK_Datum, "01.04." + f.combo6.Text);
            Tippe(f, f.AK, "36000");
            Assert.Equal("6.840,00", f.Vorst_AK.Text);                   // 19 % of 36.000 proposed
            Tippe(f, f.km_Betrieb, "16000");
            Tippe(f, f.km_Privat, "4000");
            Assert.Equal("4.500,00", f.Afa.Text);                        // 36.000 / 72 months × 9 months (April on)
            // 10.000 net costs plus 4.500 depreciation.
            Assert.Equal(14500, Betrag(f, "Gesamtkosten"));
            // 4.000 private km of 20.000 are 20 % of 14.500.
            Assert.Equal(2900, Betrag(f, "Privatnutzung"));
            // The VAT base spreads the purchase price over 60 months, unlike the 72 months of the
            // depreciation.
            Assert.Equal(3080, Betrag(f, "Bemessungsgrundlage"));        // (10.000 + 36.000 / 60 × 9) × 20 %
            // 19 % of 3.080.
            Assert.Equal(585.20, Betrag(f, "Umsatzsteuer"));
            // 2.900 + 585,20.
            Assert.Equal(3485.20, Betrag(f, "Entnahme"));
            f.Dispose();
        });
    }

    [Fact]
    public void Open_takes_only_Kfz_files()
    {
        Ui.Run(() =>
        {
            string fremd = Ui.TestFile("kfz_test.txt");
            File.WriteAllText(fremd, "x");
            var f = Start();
            Ui.Files.Enqueue(fremd);
            f.ÖffnenToolStripMenuItem.PerformClick();
            // The refusal shows in the status text TTs.
            Assert.Equal("Kein zulässiger Dateityp. Nur Dateien mit der Endung .Kfz sind zulässig.", f.TTs.Text);
            f.Dispose();
        });
    }
}
