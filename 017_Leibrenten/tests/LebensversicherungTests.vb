Imports System.IO
Imports Leibrenten

' Trial mode: 10 %, 10.000 € on death, 100.000 € on survival. A man of exactly 60 on 31.12.2019
' (table 0, BRD 1986/88 = Tabelle 1 of sterbetafelDaten: l60 = 83.767, l61 = 82.439,
' l62 = 81.014), insured until 31.12.2021, death benefit at the end of the year of death:
'   risk part      10.000 x ((l60 - l61) / l60 / 1,1 + (l61 - l62) / l60 / 1,1^2) =    284,71 €
'   survival part 100.000 x l62 / l60 / 1,1^2                                      = 79.928,51 €
'   together                                                                       = 80.213,23 €
Public Class LebensversicherungTests

    ''' <summary>
    ''' Sets up a man of exactly 60 with death cover from the valuation date to 31.12.2021. The risk
    ''' part therefore covers exactly two years.
    ''' </summary>
    Friend Shared Function Start() As Lebensversicherung
        Dim f = Open(Of Lebensversicherung)("Barwert einer Lebensversicherung (Todes u. Erlebensfall)")
        f.NeuToolStripMenuItem.PerformClick()
        f.TabC.SelectedIndex = 1   ' Profi-Version
        f.Stichtag.Value = #12/31/2019#
        f.Gebdatum1.Value = #12/31/1959#
        f.combo1.SelectedIndex = 0
        f.combo5.SelectedIndex = 0
        ' `Datum1` is the start of the death cover, here the valuation date itself.
        f.Datum1.Value = #12/31/2019#
        ' Index 3 gives yearly periods, as the year-end dates in the tableau show. Index 1, used
        ' later, gives quarters.
        f.combo2.SelectedIndex = 3
        f.check3.Checked = True
        f.Höchstdatum.Value = #12/31/2021#
        f.Auszdatum.Value = #12/31/2021#
        ' The 5000 death benefit is replaced by the trial's 10.000.
        f.Betrag.Value = 5000
        Ui.Reset()
        Return f
    End Function

    <Fact>
    Public Sub Present_value_of_death_and_survival_benefits_in_trial_mode()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformClick()
                   ' The trial message comes first and is the click's only message.
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   Assert.Equal(10000.0, CDbl(f.Betrag.Value))
                   Assert.Equal("284,71", f.L_Barwert.Text)
                   Assert.Equal("79.928,51", f.L_Barwert2.Text)
                   ' The total is taken before the parts are rounded. The shown parts add up to
                   ' 80.213,22, but the total reads 80.213,23.
                   Assert.Equal("80.213,23", f.L_Barwert3.Text)
                   Assert.True(f.Ergbox1.Visible)
                   ' the tableaux: death in 2020 with (l60 - l61) / l60, survival with l62 / l60
                   Assert.Equal(#12/31/2020#, CDate(f.Matrix(4, 1)))
                   ' 1.328 = 83.767 − 82.439, the deaths between 60 and 61, divided by the
                   ' survivors at 60.
                   Assert.Equal(1328 / 83767, CDbl(f.Matrix(4, 15)), 10)
                   ' The survival tableau keeps the same column layout as in the Erlebensfall
                   ' form: column 10 holds l62 / l60.
                   Assert.Equal(81014 / 83767, CDbl(f.MatrixB(2, 10)), 10)
                   ' the view switch shows the survival tableau
                   f.combo7.SelectedIndex = 1
                   ' Choosing the second view moves the survival tableau to the grid position on
                   ' top.
                   Assert.Equal(New Drawing.Point(6, 47), f.MatrixB.Location)

                   ' quarterly: the quarter ends keep the 31st
                   f.combo2.SelectedIndex = 1
                   f.Berechnen.PerformClick()
                   ' With quarterly periods the first date is the end of the first quarter,
                   ' 31.3.2020, not 30.3.
                   Assert.Equal(#3/31/2020#, CDate(f.Matrix(4, 1)))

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
    Public Sub Invalid_inputs_stop_the_computation()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' A birth date one day after the valuation date stops the calculation, and the
                   ' result stays hidden.
                   f.Gebdatum1.Value = #1/1/2020#
                   f.Berechnen.PerformClick()
                   Assert.Equal("Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen.", f.TTs.Text)
                   Assert.False(f.Ergbox1.Visible)
                   ' the generation table 2009 holds birth years 1910 to 2009 only
                   f.Gebdatum1.Value = #1/1/1905#
                   f.combo5.SelectedIndex = AnzahlFix_Tafeln - 1
                   f.Berechnen.PerformClick()
                   Assert.Equal("Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2009", f.TTs.Text)
                   Assert.False(f.Ergbox1.Visible)

                   ' The birth date and table are reset so that only the missing valuation date is
                   ' wrong.
                   f.Gebdatum1.Value = #12/31/1959#
                   f.combo5.SelectedIndex = 0
                   f.Stichtag.Value = Nothing
                   f.Berechnen.PerformClick()
                   Assert.StartsWith("Bitte das Bewertungsdatum eingeben.", f.TTs.Text)

                   ' a limit of 0 dynamisation steps, without a minimum term
                   f.Stichtag.Value = #12/31/2019#
                   ' One step with a step limit of 0 is refused before any result is shown.
                   f.check4.Checked = True
                   f.Anzahl.Value = 1
                   f.check7.Checked = True
                   f.DynAnz.Value = 0
                   f.Berechnen.PerformClick()
                   Assert.StartsWith("Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen", f.TTs.Text)
                   Assert.False(f.Ergbox1.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Einfach_version_warns_before_it_overwrites_the_profi_inputs()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.TabC.SelectedIndex = 0
                   ' Only an age is entered. The Profi dates stay as Start set them until the
                   ' warning is accepted.
                   f.ALa.Value = 60
                   ' The queued answers are used in order: the first goes to the trial message,
                   ' the second to the warning.
                   Ui.Answers.Enqueue(DialogResult.OK)       ' trial message
                   Ui.Answers.Enqueue(DialogResult.Cancel)   ' "Bitte beachten !"
                   f.Berechnen.PerformClick()
                   ' `Messages(0)` is the trial message, so the simple-version notice is the
                   ' second one.
                   Assert.StartsWith("Sie nutzen die 'Einfach-Version'", Ui.Messages(1))
                   ' Cancel leaves the Profi birth date untouched and computes nothing.
                   Assert.Equal(#12/31/1959#, CDate(f.Gebdatum1.Value))
                   Assert.False(f.Ergbox1.Visible)
                   ' OK: a maximum term needs its years
                   Ui.Answers.Enqueue(DialogResult.OK)
                   Ui.Answers.Enqueue(DialogResult.OK)
                   f.Berechnen.PerformClick()
                   ' With the warning accepted, the missing number of years stops the calculation.
                   Assert.StartsWith("Sie haben ´Höchstlaufzeit´ für die Rente gewählt.", f.TTs.Text)
                   Assert.False(f.Ergbox1.Visible)
                   ' the ages become dates on 1 January of this year and the result is shown
                   f.MaxJahre.Value = 2
                   Ui.Answers.Enqueue(DialogResult.OK)
                   Ui.Answers.Enqueue(DialogResult.OK)
                   f.Berechnen.PerformClick()
                   Dim stichtag = New Date(Today.Year, 1, 1)
                   Assert.Equal(stichtag, CDate(f.Stichtag.Value))
                   Assert.Equal(stichtag.AddYears(-60), CDate(f.Gebdatum1.Value))
                   Assert.Equal(stichtag.AddYears(2), CDate(f.Auszdatum.Value))
                   Assert.True(f.Ergbox1.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_user_table_made_in_the_table_dialog_joins_both_table_lists()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim tafel = StTafel_path.Replace("\", "/")
                   ' The dialog's copy must be the only user table, so any earlier file is removed
                   ' first.
                   If File.Exists(tafel) Then File.Delete(tafel)
                   Ui.Answer = DialogResult.OK
                   ' Copying a built-in table in the dialog adds one user table to both of the
                   ' calculator's lists.
                   Assert.True(Ui.Shows(Of Sterbetafel_Anlegen)(Sub() f.AnzeigenUndErstellenToolStripMenuItem.PerformClick(),
                                                                 Sub(d) d.ToolStripButton1_Kopieren.PerformClick(), Sub(d) d.Close()))
                   ' The file is removed right away. The lists keep the entry that was added while
                   ' the file existed.
                   File.Delete(tafel)
                   Assert.Equal(AnzahlFix_Tafeln + 1, f.combo5.Items.Count)
                   Assert.Equal(AnzahlFix_Tafeln + 1, f.combo5b.Items.Count)
                   ' The selection stays on the first table even though the list changed.
                   Assert.Equal(0, f.combo5.SelectedIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub Monthly_payments_start_at_the_first_month_end_after_the_valuation_date()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Stichtag.Value = #3/31/2020#
                   f.Datum1.Value = #3/31/2020#
                   ' The shared helper receives the period list, the button, the tableau and the
                   ' year. It checks the month-end payment dates after the valuation date.
                   Monatsenden_nach_Tod(f.combo2, f.Berechnen, f.Matrix, 2020)
               End Sub)
    End Sub
End Class

Public Class LebensversicherungFileTests

    ''' <summary>
    ''' Returns a calculated case with its messages cleared, so each test here checks only the
    ''' messages of its own clicks.
    ''' </summary>
    Private Shared Function Berechnet() As Lebensversicherung
        Dim f = LebensversicherungTests.Start()
        f.Berechnen.PerformClick()
        Ui.Reset()
        Return f
    End Function

    <Fact>
    Public Sub Print_previews_of_result_and_tableaux()
        Ui.Run(Sub()
                   Dim f = Berechnet()
                   f.p.PerformButtonClick()
                   f.BerechnungstableauToolStripMenuItem1.PerformClick()
                   f.BerechnungstableauErlebensfallversicherungToolStripMenuItem2.PerformClick()
                   f.KurzergebnisToolStripMenuItem3.PerformClick()
                   ' One preview opens for each of the four clicks, and each has at least one
                   ' page.
                   Assert.Equal(4, Ui.PreviewPages.Count)
                   Assert.True(Ui.PreviewPages.All(Function(n) n >= 1))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Excel_exports_of_result_and_tableaux()
        Ui.Run(Sub()
                   Dim f = Berechnet()
                   Dim xls = Export(".xls")
                   f.ToolStripExcel.PerformButtonClick()
                   Dim back = Ui.ReadExcel(xls)
                   ' The title cell is compared with its trailing space, untrimmed.
                   Assert.Equal("Barwert einer Lebensversicherung (Todes u. Erlebensfall) ", CStr(back(0, 0)))
                   xls = Export(".xls")
                   f.BerechnungstableauERlebensfallversicherungToolStripMenuItem1.PerformClick()
                   back = Ui.ReadExcel(xls)
                   ' The survival tableau's sheet holds the trial's 100.000 € in row 2, column B.
                   Assert.Equal(100000.0, CDbl(back(2, 1)))
                   xls = Export(".xls")
                   f.BerechnungstableauToolStripMenuItem.PerformClick()
                   ' The death tableau's sheet holds the 10.000 € death benefit in row 4, column
                   ' E.
                   Assert.Equal(10000.0, CDbl(Ui.ReadExcel(xls)(4, 4)))
                   ' Mono hands no document to the desktop's opener (README): the export's own message
                   Assert.Equal(Enumerable.Repeat("Fehler: Access denied", 3), Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Pdf_exports_of_result_and_tableaux()
        Ui.Run(Sub()
                   Dim f = Berechnet()
                   ' Each of the three PDF exports gets its own fresh path before its click.
                   For Each item In {Sub() f.PDF_Export.PerformButtonClick(), Sub() f.BerechnungstableauToolStripMenuItem2.PerformClick(),
                                     Sub() f.BerechnungstableauERlebensfallversicherungToolStripMenuItem.PerformClick()}
                       Dim pdf = Export(".pdf")
                       item()
                       Assert.True(New FileInfo(pdf).Length > 1000)
                   Next
                   ' Every PDF export ends with this message, so three exports leave three.
                   Assert.Equal(Enumerable.Repeat("Es ist bereits eine Datei mit gleichem Namen geöffnet !", 3), Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub An_edited_field_hides_the_result_and_New_offers_to_save()
        Ui.Run(Sub()
                   Dim f = Berechnet()
                   ' Moving the focus into the box and out again, with pumping in between, lets
                   ' the form react to the edit as it would to a user.
                   f.Activate()
                   f.Zins.Focus()
                   Ui.Pump()
                   f.Zins.Text = "7"
                   f.Betrag.Focus()
                   Ui.Pump()
                   ' After an edit the old result is hidden and printing is disabled until the
                   ' next calculation.
                   Assert.False(f.Ergbox1.Visible)
                   Assert.False(f.p.Enabled)
                   ' No declines saving, so New goes ahead and resets the fields.
                   Ui.Answer = DialogResult.No
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.StartsWith("Nicht gespeicherte Daten gehen beim Beenden", Ui.Messages.Single())
                   ' 5,5 is the interest rate New sets. The typed 7 is gone and the trial's 10 is
                   ' gone too.
                   Assert.Equal(5.5, CDbl(f.Zins.Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_new_and_open_restore_the_inputs()
        Ui.Run(Sub()
                   Dim f = Berechnet()
                   f.Namen.Value = "Max Muster"
                   ' `.L6R` is the ending this calculator saves under.
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "fall.L6R")
                   ' The toolbar's New button clears the fields just as the menu item does.
                   f.ToolStripButtonNeu.PerformClick()
                   Assert.Equal("", CStr(f.Namen.Value))
                   Assert.Equal(Today, CDate(f.Stichtag.Value))
                   Assert.False(f.Ergbox1.Visible)
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   Assert.Equal("Max Muster", CStr(f.Namen.Value))
                   Assert.Equal(#12/31/1959#, CDate(f.Gebdatum1.Value))
                   Assert.Equal(#12/31/2021#, CDate(f.Auszdatum.Value))
                   ' The period choice and `check3` are stored along with the amounts.
                   Assert.Equal(3, f.combo2.SelectedIndex)
                   Assert.Equal(100000.0, CDbl(f.Betrag3.Value))
                   Assert.True(f.check3.Checked)
                   Assert.Empty(Ui.Messages)
                   ' The ending of the Erlebensfall calculator is refused here. This call of the
                   ' helper passes no expected message.
                   Fremdtyp_abgelehnt(f.ÖffnenToolStripMenuItem, f.TTs, file, "fall.L7R")

                   ' the ending is compared in capitals: a lower-case one opens too
                   Dim klein = Ui.TestFile("klein.l6r")
                   ' The copy differs from the saved file only in its lower-case ending.
                   System.IO.File.Copy(file, klein, True)
                   f.ToolStripButtonNeu.PerformClick()
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, klein)
                   Assert.Equal("Max Muster", CStr(f.Namen.Value))
               End Sub)
    End Sub
End Class
