Imports System.IO
Imports System.Reflection
Imports C1.Win.C1FlexGrid
Imports Investitionsrechner_Allround

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test builds the form with Start, drives it through its controls and PerformClick as a user
''' would, then checks grid cells, labels and files. The expected texts use German number and date
''' formats, such as "140,31" and "01.01.2021".
''' </summary>
Public Class BarwertRechnerTests

    Private Shared ReadOnly AppData As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Investitionsrechner")
    ''' <summary>
    ''' The assertions compare Ui.Messages element by element, so this must be the whole trial
    ''' notice. Its 12 % is the discount rate behind the present values below, such as -10.000 +
    ''' 6.000/1,12 + 6.000/1,12² = 140,31.
    ''' </summary>
    Private Const Trial As String = "In der Testversion werden einige Eingabefelder überschrieben:" & vbCr & "Zins = 12%"

    ''' <summary>
    ''' The program's BarwertRechner after its start (trial) and "Neu". Its first run copies the
    ''' shipped template tables from its own folder, which under the test host is the host's, so
    ''' fresh copies are placed where that copy puts them.
    ''' </summary>
    Private Shared Function Start() As BarwertRechner
        Ui.Seed(AppData, True, "Inv_Typus", "Inv_Typus_DateiAllgemeine Investitionen", "Inv_Typus_DateiVermietung und Verpachtung")
        Ui.Reset()
        Dim f = Ui.Show(Of BarwertRechner)()
        Ui.Answer = DialogResult.No
        ' Neu runs after the form is shown, so each test starts from empty lines and the default
        ' layout. The save test sees rb2 checked right after Neu.
        f.ToolStripButtonNeu.PerformClick()
        Ui.Reset()
        Return f
    End Function

    ''' <summary>Answers the next showing of a program dialog.</summary>
    Private Shared Sub WhenShown(Of T As Form)(act As Action(Of T))
        ' The handler must be armed before the click that opens the dialog, because ShowDialog
        ' blocks the caller. The tick is a Windows Forms timer tick, so it still fires inside the
        ' dialog's modal message loop. It polls every 100 ms until a visible modal form of type T
        ' exists.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim d = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal)
                                If d Is Nothing Then Return
                                ' Stopping before act runs keeps a second tick from handling the
                                ' same dialog again. This matters when act clicks buttons that
                                ' pump messages or open further dialogs.
                                tm.Stop()
                                act(d)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Berechnen with the given choice of Barwert_Abfrage (1 before taxes, 2 taxes, 3 after taxes).</summary>
    Private Shared Sub Calc(f As BarwertRechner, art As Integer)
        WhenShown(Of Barwert_Abfrage)(Sub(d)
                                           ' Each radio button gets the Boolean art = n, so
                                           ' exactly one of the three ends up checked for art 1 to
                                           ' 3.
                                           d.rb1.Checked = art = 1
                                           d.rb2.Checked = art = 2
                                           d.rb3.Checked = art = 3
                                           d.OK.PerformClick()
                                       End Sub)
        ' Berechnen opens Barwert_Abfrage modally, and the handler armed above answers it.
        f.Berechnen.PerformClick()
    End Sub

    Private Shared Sub Headline(text As String)
        ' This only arms the answer. The caller's next click (print, Excel or PDF) opens
        ' ÜbSchrift, and the title is filled in there.
        WhenShown(Of ÜbSchrift)(Sub(d)
                                    d.Plus_Headline.Text = text
                                    d.OK_Button.PerformClick()
                                End Sub)
    End Sub

    ''' <summary>Types a value into a cell as a user does: the cursor goes there first.</summary>
    Private Shared Sub Cell(g As C1FlexGrid, r As Integer, c As Integer, v As Object)
        ' The form's CellChanged handlers read the current Row and Col, not only the event's cell.
        ' For example, fgB_cellchanged parses fgB(fgB.Row, fgB.Col) in the date column. Without
        ' the Select, the rule would run on whatever cell held the cursor. Selecting a date column
        ' of fgB also sorts fgB through fgB_rowcellchange before the value is written.
        g.Select(r, c)
        g(r, c) = v
    End Sub

    ''' <summary>One cash-flow line of fgB: date, Vorgang, amount, interval, count, GuV %.</summary>
    Private Shared Sub Line(f As BarwertRechner, r As Integer, datum As String, vorgang As String, betrag As Double, zeit As String, anzahl As Integer, guv As Integer)
        ' The column order matters. Column 2 is written before 4, 7 and 8, because writing a
        ' Vorgang that matches a template row overwrites those three columns in fgB_cellchanged.
        ' Column 4 comes before 5, because "Einmalig" forces column 5 to "1", and another interval
        ' clears a leftover "1".
        Cell(f.fgB, r, 1, datum)
        Cell(f.fgB, r, 2, vorgang)
        Cell(f.fgB, r, 3, betrag)
        Cell(f.fgB, r, 4, zeit)
        Cell(f.fgB, r, 5, anzahl)
        ' Column 6 is left as it is. For "Einmalig" the column-4 rule has already set it to 0.
        Cell(f.fgB, r, 7, True)
        Cell(f.fgB, r, 8, guv)
    End Sub

    ''' <summary>-10.000 on 01.01.2021, +6.000 on 01.01.2022 and 01.01.2023.</summary>
    Private Shared Sub Investment(f As BarwertRechner)
        ' The dates rise row by row. The sort that runs when the next date cell is selected
        ' therefore leaves the earlier lines in their rows.
        Line(f, 1, "01.01.2021", "Anschaffungskosten", -10000, "Einmalig", 1, 0)
        Line(f, 2, "01.01.2022", "Umsatzerlöse", 6000, "Einmalig", 1, 100)
        Line(f, 3, "01.01.2023", "Umsatzerlöse", 6000, "Einmalig", 1, 100)
    End Sub

    Private Shared Function GuV(f As BarwertRechner, label As String, col As Integer) As Double
        ' Rows 1 to Rows.Count - 1 are searched, skipping the header row 0. First takes the first
        ' row whose column 1 equals the label and throws if there is none, so a missing tax line
        ' fails the test.
        Dim r = Enumerable.Range(1, f.fgGuV.Rows.Count - 1).First(Function(x) CStr(f.fgGuV(x, 1)) = label)
        ' The value is rounded to two places before comparing. In the nine-line test, 126 +
        ' 142,425 = 268,425 becomes 268,42.
        Return Math.Round(CDbl(f.fgGuV(r, col)), 2)
    End Function

    <Fact>
    Public Sub Start_shows_the_trial_and_the_first_template_table()
        Ui.Run(Sub()
                   Dim f = Start()
                   Assert.Equal("Testversion", f.ToolStripStatusLabel1.Text)
                   ' These two names come from the template tables seeded in Start, in this order.
                   Assert.Equal({"Allgemeine Investitionen", "Vermietung und Verpachtung"}, f.combo1.Items.Cast(Of String)().ToArray())
                   Assert.Equal("Allgemeine Investitionen", f.combo1.Text)
                   Assert.StartsWith("|Anschaffungskosten|Abschreibung|", f.fgB.Cols(2).ComboList)
                   Assert.Equal("Datum", f.fgB(0, 1))
                   ' The nine columns are 0 to 8, which are the columns fgB_Keydown resets and the
                   ' sort swaps from 1 on.
                   Assert.Equal(9, f.fgB.Cols.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub Present_value_before_taxes_gives_value_yield_and_payback()
        Ui.Run(Sub()
                   Dim f = Start()
                   Investment(f)
                   Calc(f, 1)
                   ' trial: 12 %; 30/360 days, whole years compounded: -10.000 + 6.000/1,12 + 6.000/1,12²
                   Assert.Equal({Trial}, Ui.Messages.ToArray())
                   Assert.Equal("140,31", f.Erg_.Text)
                   ' yearly flows: v² + v = 10/6 gives v = 0,884437, i.e. 13,06624 %
                   Assert.Equal("13,06624 %", f.ErgEff_.Text)
                   ' cumulative PV -4.642,86 → +140,31 within 360 days: 349 days = 11 months + 19 days
                   Assert.Equal("20.12.2022", f.Amort_Dat.Text)
                   Assert.True(f.ErgBox.Visible)
                   ' The four rows are the header plus one row for each of the three payment
                   ' lines.
                   Assert.Equal(4, f.fgEff.Rows.Count)
                   Assert.Equal("Umsatzerlöse", f.fgEff(2, 2))
                   ' Column 9 holds the running present value after the second line: -10.000 +
                   ' 6.000/1,12 = -4.642,86.
                   Assert.Equal(-4642.86, Math.Round(CDbl(f.fgEff(2, 9)), 2))
                   Assert.True(f.p.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Taxes_per_year_give_trade_tax_and_income_tax_with_the_credit()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' rb2 shows the income tax group, enables Combo2 and widens fgGewSt so its
                   ' column 3 shows at 185 (see anordnen).
                   f.rb2.Checked = True
                   ' Row 1, column 2 of fgEst takes the 40.000 that the splitting comment below
                   ' taxes before the investment.
                   Cell(f.fgEst, 1, 2, 40000)
                   Line(f, 1, "01.01.2016", "Umsatzerlöse", 20000, "Einmalig", 1, 100)
                   Calc(f, 2)
                   ' The header of column 2 in fgGuV is the first year of the table, which is the
                   ' year of the only line.
                   Assert.Equal(2016, CInt(f.fgGuV(0, 2)))
                   Assert.Equal(20000.0, GuV(f, "Ergebnis vor Steuern", 2))
                   ' Freibetrag used up: 3,5 % of 20.000 = 700; × 400 % = 2.800
                   Assert.Equal(700.0, GuV(f, "Messbetrag", 2))
                   Assert.Equal(2800.0, GuV(f, "Gewerbesteuer", 2))
                   ' splitting 2016: 40.000 → 2 × 2.560 = 5.120, Soli 5,5 % = 281,60
                   Assert.Equal(5401.6, GuV(f, "Einkommensteuer + Soli vor Invest.", 2))
                   ' 60.000 → 2 × 5.468 = 10.936 - § 35: 3,8 × 700 = 2.660 → 8.276, Soli 455,18
                   Assert.Equal(8731.18, GuV(f, "Einkommensteuer + Soli nach Invest.", 2))
                   ' The investment's extra taxes are the trade tax plus the rise in income tax:
                   ' 2.800 + (8.731,18 - 5.401,60) = 6.129,58.
                   Assert.Equal(6129.58, GuV(f, "Mehrsteuern Investition", 2))
                   ' GroupBox3 is checked only after taxes (art 3), where it is shown.
                   Assert.False(f.GroupBox3.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Taxes_give_each_Vorgang_one_row_after_a_line_outside_the_GuV()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.rb2.Checked = True
                   Investment(f)
                   Calc(f, 2)
                   ' Both 2022 and 2023 lines are named "Umsatzerlöse", yet fgGuV must hold one
                   ' row for that Vorgang, with the years in columns.
                   Assert.Single(Enumerable.Range(1, f.fgGuV.Rows.Count - 1).Where(Function(x) CStr(f.fgGuV(x, 1)) = "Umsatzerlöse"))
                   ' 2023: 6.000 × 3,5 % × 400 % (the Freibetrag used up)
                   Assert.Equal(6000.0, GuV(f, "Ergebnis vor Steuern", 4))
                   Assert.Equal(840.0, GuV(f, "Gewerbesteuer", 4))
               End Sub)
    End Sub

    <Fact>
    Public Sub Taxes_for_nine_Vorgaenge_of_an_opened_file_give_all_tax_rows()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.TestFile("neun.BWR")
                   ' rb1 selects the corporate tax layout that the expected 15 % KSt below relies
                   ' on.
                   f.rb1.Checked = True
                   Line(f, 1, "01.01.2021", "Posten 1", 100, "Einmalig", 1, 100)
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   ' the trial takes four typed lines; a file, as the full version writes it, holds nine
                   Dim z = IO.File.ReadAllLines(file, Text.Encoding.Default)
                   For r = 2 To 9 : z(r) = z(1).Replace("Posten 1", "Posten " & r) : Next
                   IO.File.WriteAllLines(file, z, Text.Encoding.Default)
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal("Posten 9", f.fgB(9, 2))
                   Calc(f, 2)
                   ' There are nine lines of 100 each, all at 100 % GuV, all in 2021: 9 × 100 =
                   ' 900.
                   Assert.Equal(900.0, GuV(f, "Ergebnis vor Steuern", 2))
                   ' GewSt 900 × 3,5 % × 400 % = 126, KSt 15 % + 5,5 % Soli = 142,425
                   Assert.Equal(268.42, GuV(f, "Mehrsteuern Investition", 2))
               End Sub)
    End Sub

    <Fact>
    Public Sub Present_value_after_taxes_books_the_extra_taxes_on_31_december()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.rb1.Checked = True
                   Line(f, 1, "01.01.2021", "Anschaffungskosten", -10000, "Einmalig", 1, 0)
                   ' "12 Monate" with a count of 2 gives payments on 01.01.2022 and 01.01.2023.
                   Line(f, 2, "01.01.2022", "Umsatzerlöse", 8000, "12 Monate", 2, 100)
                   Calc(f, 3)
                   ' 8.000 a year: GewSt 3,5 % × 400 % = 1.120, KSt 15 % + 5,5 % Soli = 1.266
                   Assert.Equal(2386.0, GuV(f, "Mehrsteuern Investition", 4))
                   Assert.Equal(1266.0, GuV(f, "Körperschaftsteuer + Soli nach Invest.", 3))
                   ' Before taxes: -10.000 + 8.000/1,12 + 8.000/1,12² = -10.000 + 7.142,86 +
                   ' 6.377,55 = 3.520,41.
                   Assert.Equal("3.520,41", f.Erg_.Text)
                   Assert.Equal("12.06.2022", f.Amort_Dat.Text)
                   ' -2.386 on 31.12.2022 (719 days: 1,12 × (1 + 359 × 0,12/360)) and 31.12.2023
                   Assert.Equal("-81,08", f.ErgnSt_.Text)
                   ' yield by the 30,41667-day month rule: 719 days = 1 year 11 months 29 days → (365 + 11 × 30,41667 + 29)/365
                   Assert.Equal("11,17573 %", f.ErgEffnSt_.Text)
                   ' After taxes the running present value ends below zero, so no payback date
                   ' exists.
                   Assert.Equal("Nein", f.Amort_DatnSt.Text)
                   Assert.True(f.GroupBox3.Visible)
                   ' The extra taxes appear as the last line of fgEff.
                   Assert.Equal("Mehr-Steuern", f.fgEff(f.fgEff.Rows.Count - 1, 2))
               End Sub)
    End Sub

    <Fact>
    Public Sub Template_table_created_in_the_editor_serves_the_Vorgang_column()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' The table file is deleted first, so "Leasing" is a new name on every run of
                   ' the suite.
                   File.Delete(Path.Combine(AppData, "Inv_Typus_DateiLeasing"))
                   WhenShown(Of Standort1)(Sub(d)
                                               d.ToolStripButtonNeu.PerformClick()
                                               d.Standort.Text = "Leasing"
                                               d.fgC(1, 1) = "Leasingrate"
                                               d.fgC(1, 2) = "1 Monat"
                                               d.fgC(1, 4) = 100
                                               d.ToolStripButtonSpeichern.PerformClick()
                                               d.Close()
                                           End Sub)
                   ' Button1 waits for Standort1 to close and then refills combo1 through
                   ' combo_Inhalt, so the new table is listed right after the click.
                   f.Button1.PerformClick()
                   Assert.Contains("Leasing", f.combo1.Items.Cast(Of String)())
                   Assert.True(File.Exists(Path.Combine(AppData, "Inv_Typus_DateiLeasing")))
                   f.combo1.SelectedItem = "Leasing"
                   Assert.Equal("|Leasingrate|", f.fgB.Cols(2).ComboList)
                   ' Typing the Vorgang runs the column-2 lookup in fgB_cellchanged. It copies the
                   ' matching template row into columns 4, 7 and 8.
                   Cell(f.fgB, 1, 2, "Leasingrate")
                   Assert.Equal("1 Monat", f.fgB(1, 4))
                   Assert.Equal(100, CInt(f.fgB(1, 8)))
               End Sub)
    End Sub

    <Fact>
    Public Sub New_template_table_under_a_name_in_the_list_is_refused()
        Ui.Run(Sub()
                   Dim f = Start()
                   WhenShown(Of Standort1)(Sub(d)
                                               d.ToolStripButtonNeu.PerformClick()
                                               ' The name already exists in the list, so saving
                                               ' under it must neither add an entry nor replace
                                               ' that table's lines.
                                               d.Standort.Text = "Vermietung und Verpachtung"
                                               d.fgC(1, 1) = "Leasingrate"
                                               d.ToolStripButtonSpeichern.PerformClick()
                                               d.Close()
                                           End Sub)
                   f.Button1.PerformClick()
                   Assert.Equal({"Allgemeine Investitionen", "Vermietung und Verpachtung"}, f.combo1.Items.Cast(Of String)().ToArray())
                   f.combo1.SelectedItem = "Vermietung und Verpachtung"
                   ' The existing table still offers its own Vorgang, which shows it was not
                   ' overwritten by the single "Leasingrate" line.
                   Assert.Contains("|Mieteinnahmen|", f.fgB.Cols(2).ComboList)
               End Sub)
    End Sub

    <Fact>
    Public Sub Vorgang_typed_into_its_cell_fills_the_template_defaults()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' the first key opens the cell's editable list, the others go to it; the next cell commits it
                   f.fgB.Select(1, 2)
                   Ui.Type(f.fgB, "A")
                   Ui.Type(f.fgB.Editor, "nschaffungskosten")
                   f.fgB.Select(1, 3)
                   Assert.Equal("Anschaffungskosten", f.fgB(1, 2))
                   ' the line of "Allgemeine Investitionen": Einmalig, a payment, 0 % GuV
                   Assert.Equal({"Einmalig", "True", "0"}, {CStr(f.fgB(1, 4)), CStr(f.fgB(1, 7)), CStr(f.fgB(1, 8))})
               End Sub)
    End Sub

    <Fact>
    Public Sub Template_editor_edits_a_table_and_deletes_one()
        Ui.Run(Sub()
                   Dim f = Start()
                   WhenShown(Of Standort1)(Sub(d)
                                               ' double-click on "Vermietung und Verpachtung" opens its lines
                                               d.fgStO.Select(2, 1)
                                               ' OnDoubleClick is protected, so it is called
                                               ' through reflection to act as a double-click on the
                                               ' selected row.
                                               GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(d.fgStO, {EventArgs.Empty})
                                               Assert.Equal("Vermietung und Verpachtung", d.Standort.Text)
                                               Assert.Equal("Mieteinnahmen", d.fgC(2, 1))
                                               d.fgC(2, 1) = "Pachteinnahmen"
                                               d.ToolStripButtonSpeichern.PerformClick()
                                               ' delete "Allgemeine Investitionen" from the list
                                               d.fgStO.Select(1, 1)
                                               d.ToolStripButtonLöschen.PerformClick()
                                               d.Close()
                                           End Sub)
                   f.Button1.PerformClick()
                   ' Only the table that was not deleted is left, and it serves the Vorgang list
                   ' with the edited line.
                   Assert.Equal({"Vermietung und Verpachtung"}, f.combo1.Items.Cast(Of String)().ToArray())
                   Assert.Contains("|Pachteinnahmen|", f.fgB.Cols(2).ComboList)
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_as_new_and_open_give_back_lines_taxes_options_and_note()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "suite-tests-010")).FullName
                   Dim file = Path.Combine(dir, "inv.BWR")
                   ' The folder is emptied first, so the side-file checks below see only what this
                   ' save wrote.
                   For Each x In Directory.GetFiles(dir) : IO.File.Delete(x) : Next
                   Investment(f)
                   f.rb1.Checked = True
                   ' This value in fgKöst must come back after reopening, as checked against
                   ' fgKöst(1, 2) further down.
                   Cell(f.fgKöst, 1, 2, 25)
                   f.Notiz.Text = "Halle Nord"
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Assert.Equal(file, f.TTs.Text)
                   For Each side In {"InVR_GewStF_inv", "InvR_EstF_inv", "InvR_KöstF_inv", "InvR_EG_inv", "Investitionsrechner_Notiz_inv"}
                       Assert.True(IO.File.Exists(Path.Combine(dir, side)), side)
                   Next
                   ' Speichern writes to the same file without asking
                   Ui.Reset()
                   ' The third line's amount changes from 6.000 to 7.000 before the plain save.
                   ' Reading 7.000 back proves that Speichern wrote to the same file.
                   Cell(f.fgB, 3, 3, 7000)
                   f.ToolStripButtonSpeichern.PerformClick()
                   Assert.Empty(Ui.Dialogs)
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal("", f.fgB(1, 1))
                   Assert.True(f.rb2.Checked)
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal("01.01.2021", f.fgB(1, 1))
                   Assert.Equal(7000.0, CDbl(f.fgB(3, 3)))
                   Assert.Equal(25.0, CDbl(f.fgKöst(1, 2)))
                   Assert.True(f.rb1.Checked)
                   Assert.Equal("Halle Nord", f.Notiz.Text)
                   ' ImageIndex 0 is what fgGewSt_lostfocus sets when row 1 of fgGewSt holds a
                   ' year. It shows the reopened tax table is not empty.
                   Assert.Equal(0, f.TabA.TabPages(1).ImageIndex)
                   Assert.EndsWith(file, f.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_gives_back_the_Ueberschussrechnung()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.TestFile("ueb.BWR")
                   f.rb2.Checked = True
                   ' Index 1 of Combo2 is the entry checked below as "Überschussrechnung".
                   f.Combo2.SelectedIndex = 1
                   f.Notiz.Text = "EÜR"
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   f.NeuToolStripMenuItem.PerformClick()
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.DoesNotContain("Fehler", f.TTs.Text)
                   Assert.Equal("Überschussrechnung", f.Combo2.Text)
                   Assert.Equal(0, f.TabA.TabPages(1).ImageIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_shows_the_preview_of_the_derivation()
        Ui.Run(Sub()
                   Dim f = Start()
                   Investment(f)
                   Calc(f, 1)
                   Ui.Reset()
                   Headline("Halle Nord")
                   f.p.PerformClick()
                   Assert.Single(Ui.Dialogs)
                   ' At least one preview page must be produced for the derivation.
                   Assert.True(Ui.PreviewPages(0) >= 1)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Excel_export_writes_the_derivation()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Path.Combine(AppData, "Investitionsrechner.xls")
                   ' The old export is deleted first, so the file read back below is the one this
                   ' export wrote.
                   If IO.File.Exists(file) Then IO.File.Delete(file)
                   Investment(f)
                   Calc(f, 1)
                   Ui.Reset()
                   Headline("")
                   f.ToolStripExcel.PerformClick()
                   ' Mono hands no document to the desktop's opener (README): the export's own message
                   Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
                   Assert.Equal(1, f.fgEff.Rows.Fixed)
                   Dim back = Ui.ReadExcel(file)
                   Assert.Equal("kum. Barwert", back(0, 8))
                   ' Row 3 is the last payment line, and its running present value equals Erg_ in
                   ' the before-taxes test.
                   Assert.Equal(140.31, Math.Round(CDbl(back(3, 8)), 2))
               End Sub)
    End Sub

    <Fact>
    Public Sub Pdf_export_writes_the_derivation_and_the_tax_table()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Path.Combine(AppData, "Investitionsrechner.pdf")
                   f.rb1.Checked = True
                   Investment(f)
                   For Each art In {1, 2}
                       ' The file is deleted before each pass, so the "%PDF" check reads the file
                       ' of this art and not the last one.
                       If IO.File.Exists(file) Then IO.File.Delete(file)
                       Calc(f, art)
                       Ui.Reset()
                       Headline("")
                       f.PDF_Export.PerformClick()
                       ' This notice is expected on each pass, so the assertion compares the
                       ' messages in full.
                       Assert.Equal({"Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
                       Assert.StartsWith("%PDF", IO.File.ReadAllText(file).Substring(0, 4))
                   Next
                   Assert.Equal(1, f.fgGuV.Cols.Fixed)
               End Sub)
    End Sub

    <Fact>
    Public Sub Pdf_of_the_tax_table_over_eight_years_shows_each_year_once()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Path.Combine(AppData, "Investitionsrechner.pdf")
                   ' 8.000 every 12 months, eight times, fills the years 2021 to 2028, which are
                   ' columns 2 to 9 of fgGuV.
                   Line(f, 1, "01.01.2021", "Miete", 8000, "12 Monate", 8, 100)
                   Calc(f, 2)
                   Headline("")
                   f.PDF_Export.PerformClick()
                   ' breite sums WidthDisplay over columns von to bis, both included. For example,
                   ' breite(0, 6) covers columns 0 to 6.
                   Dim breite = Function(von As Integer, bis As Integer) Enumerable.Range(von, bis - von + 1).Sum(Function(c) f.fgGuV.Cols(c).WidthDisplay)
                   ' the position column heads both pages: 2021 to 2025 (columns 2 to 6), then 2026 to 2028
                   Assert.Equal({breite(0, 6), breite(0, 1) + breite(7, 9)}, Ui.PdfImageWidths(file))
               End Sub)
    End Sub

    <Fact>
    Public Sub Pdf_of_a_grid_cut_at_a_marked_column_shows_each_column_block_once()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Path.Combine(AppData, "Investitionsrechner.pdf")
                   If IO.File.Exists(file) Then IO.File.Delete(file)
                   f.rb1.Checked = True
                   Investment(f)
                   Calc(f, 1)
                   ' The "*" in UserData marks column 2 as the place where the grid is cut into
                   ' blocks.
                   f.fgEff.Cols(2).UserData = "*"
                   Call New FlexPdfCreator(f.fgEff, "").Save(1)
                   Dim breite = Function(c As Integer) f.fgEff.Cols(c).WidthDisplay
                   ' the fixed column 0 heads both blocks: columns 1 and 2, then columns 3 to the last
                   Assert.Equal({breite(0) + breite(1) + breite(2), breite(0) + Enumerable.Range(3, f.fgEff.Cols.Count - 3).Sum(breite)}, Ui.PdfImageWidths(file))
               End Sub)
    End Sub

    <Fact>
    Public Sub Trial_refuses_keys_from_the_fifth_line()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.fgB.Select(5, 3)
                   ' OnKeyPress is protected and is called through reflection. The key "5" starts
                   ' the editor in row 5, which fgB_KeyPressEdit refuses without Vollversion
                   ' because the row is above 4.
                   GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.fgB, {New KeyPressEventArgs("5"c)})
                   f.fgB.FinishEditing()
                   Assert.Equal({"Testversion:" & vbCr & "In der Testversion können Sie nur 4 Zeilen eingeben !"}, Ui.Messages.ToArray())
                   ' The refused key leaves the cell at the 0 that a reset row holds in column 3.
                   Assert.Equal(0.0, CDbl(f.fgB(5, 3)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Line_input_rules_dates_interval_and_percent()
        Ui.Run(Sub()
                   Dim f = Start()
                   Cell(f.fgB, 1, 1, "010221")
                   ' The six digits are parsed with the formats in zulässig and written back in
                   ' the current culture's date format.
                   Assert.Equal("01.02.2021", f.fgB(1, 1))
                   Cell(f.fgB, 2, 1, "31.02.2021")
                   ' 31 February is not a date, so the parse fails and the Catch clears the cell,
                   ' sets the message and applies the "red" style.
                   Assert.Equal("", f.fgB(2, 1))
                   Assert.Equal("Das eingegebene Datum war fehlerhaft", f.TTs.Text)
                   Assert.Equal(Drawing.Color.OrangeRed, f.fgB.GetCellRange(2, 1).Style.BackColor)
                   Cell(f.fgB, 1, 4, "3 Monate")
                   Cell(f.fgB, 1, 5, 4)
                   Cell(f.fgB, 1, 6, 2)
                   ' Switching to "Einmalig" runs the column-4 rule, which overwrites the 4 and 2
                   ' just typed with "1" and 0.
                   Cell(f.fgB, 1, 4, "Einmalig")
                   Assert.Equal("1", f.fgB(1, 5))
                   Assert.Equal(0, CInt(f.fgB(1, 6)))
                   Cell(f.fgB, 1, 8, 150)
                   ' 150 is above 100, so the column-8 rule resets it to 0.
                   Assert.Equal(0, CInt(f.fgB(1, 8)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Calculation_checks_payments_and_tax_years()
        Ui.Run(Sub()
                   Dim f = Start()
                   Line(f, 1, "01.01.2021", "Abschreibung", -1000, "Einmalig", 1, 100)
                   ' With column 7 False, the only line is not a payment, so there is nothing to
                   ' discount.
                   Cell(f.fgB, 1, 7, False)
                   Calc(f, 1)
                   Assert.Equal("Es gibt keine Zahlungsvorgänge. Es kann daher kein Barwert berechnet werden !", f.TTs.Text)
                   Assert.False(f.ErgBox.Visible)
                   ' the tax table starts in 2008, the investment in 2005
                   Cell(f.fgB, 1, 1, "01.01.2005")
                   ' Column 7 is set True again, so the tax check, not the payment check, stops
                   ' this calculation.
                   Cell(f.fgB, 1, 7, True)
                   Calc(f, 2)
                   Assert.Equal("Es liegen keine gültigen Steuerdaten für das Investitionsjahr vor.", f.TTs.Text)
                   ' The calculation moves to tab 1, where the tax tables are.
                   Assert.Equal(1, f.TabA.SelectedIndex)
                   Assert.False(f.ErgBox.Visible)
                   ' only inflows: no yield
                   Cell(f.fgB, 1, 3, 1000)
                   Calc(f, 1)
                   Assert.Equal("1.000,00", f.Erg_.Text)
                   Assert.Equal("Existiert nicht", f.ErgEff_.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Tax_tables_take_four_digit_years_from_2002()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' "203" has three characters, so the length rule in the CellChanged handler
                   ' clears it at once.
                   Cell(f.fgGewSt, 2, 1, "203")
                   Assert.Equal("", f.fgGewSt(2, 1))
                   Assert.Equal("Format Jahr : YYYY", f.TTs.Text)
                   ' "2001" passes the four-character rule. The year itself is refused only when
                   ' the cell is left, which the next Select does.
                   Cell(f.fgKöst, 2, 1, "2001")
                   f.fgKöst.Select(2, 2)
                   Assert.Equal("", f.fgKöst(2, 1))
                   Assert.Equal("Steuern: Das Programm kann Steuern ab 2002 berechnen !", f.TTs.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_takes_only_BWR_files()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "suite-tests-010")).FullName
                   Dim file = Path.Combine(dir, "alt.txt")
                   IO.File.WriteAllText(file, "")
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal("Kein zulässiger Dateityp. Nur Dateien mit der Endung .BWR sind zulässig.", f.TTs.Text)
                   ' The same folder is shared with the save test, so the file is removed after
                   ' use.
                   IO.File.Delete(file)
                   ' the extension's letter case does not matter
                   file = Path.Combine(dir, "klein.bwr")
                   Investment(f)
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   f.NeuToolStripMenuItem.PerformClick()
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal("01.01.2021", f.fgB(1, 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub Closing_after_a_failed_save_keeps_the_form_open()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Row 1 is within the trial's four rows, so the key is taken and the data
                   ' counts as changed, which makes closing ask to save.
                   f.fgB.Select(1, 3)
                   GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.fgB, {New KeyPressEventArgs("5"c)})
                   f.fgB.FinishEditing()
                   ' Yes to the save prompt; the chosen folder does not exist
                   Ui.Files.Enqueue(Path.Combine(Path.GetTempPath(), "suite-tests-010-none", "x.BWR"))
                   f.Close()
                   Assert.StartsWith("Fehler", f.TTs.Text)
                   ' The failed save must stop the close: the form stays undisposed and visible.
                   Assert.False(f.IsDisposed)
                   Assert.True(f.Visible)
               End Sub)
    End Sub
End Class
