Imports Leibrenten

' Leibrente in trial mode: 10 % interest, table 1986/1988 BRD (men l70 = 65.508, l71 = 62.966), an
' annuity of 1.000 € or a capital of 100.000 €. A man born 01.01.1946 is 70 on the valuation date
' 01.01.2016; yearly payments from that day, none after 01.01.2017: two payments, the second one
' only if he is alive, so the present value is 1.000 + 1.000 x 62.966 / 65.508 / 1,1 = 1.873,81.
Public Class LeibrenteTests

    ''' <summary>
    ''' Opens the form and clears it with New, then selects the Profi tab and fills the case from
    ''' the class comment. The payment date equals the valuation date, so the first payment is due
    ''' at once. Index 11 of combo2 gives one payment a year, and check3 with Höchstdatum 01.01.2017
    ''' stops payments after the second one. Ui.Reset comes last, so the assertions in each test see
    ''' only what happens after this setup.
    ''' </summary>
    Private Shared Function Start(titel As String) As Leibrente
        Dim f = Open(Of Leibrente)(titel)
        f.NeuToolStripMenuItem.PerformClick()
        f.TabC.SelectedIndex = 1   ' Profi-Version
        f.Gebdatum1.Value = #1/1/1946#
        f.Stichtag.Value = #1/1/2016#
        f.Datum1.Value = #1/1/2016#
        f.combo1.SelectedIndex = 0
        f.combo2.SelectedIndex = 11   ' every 12 months
        f.check3.Checked = True
        f.Höchstdatum.Value = #1/1/2017#
        Ui.Reset()
        Return f
    End Function

    ''' <summary>
    ''' Builds both modes from the same inputs. In trial mode the annuity is taken as 1.000 €, which
    ''' gives 1.873,81. The capital mode then divides 100.000 by that factor per euro of payment.
    ''' </summary>
    <Fact>
    Public Sub Present_value_of_a_life_annuity_and_the_annuity_a_capital_buys()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Leibrente (Versicherungsmathematisch)")
                   f.Berechnen.PerformButtonClick()
                   ' Abfragen must be 1 here because the first payment date is the valuation date
                   ' itself, and that payment is included.
                   Assert.Equal(1, Abfragen)   ' first payment on the valuation date: included
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   Assert.Equal(1000.0, CDbl(f.Betrag.Value))
                   Assert.Equal("1.873,81", f.L_Barwert.Text)
                   ' the tableau: survival 62.966 / 65.508 a year later, discounted by 1,1
                   Assert.Equal(#1/1/2017#, CDate(f.Matrix(2, 1)))
                   ' Row 2 is the second payment, on 01.01.2017. Column 10 holds the survival
                   ' ratio 62.966 / 65.508 = 0,9611956, checked to six decimals.
                   Assert.Equal(0.961195579, CDbl(f.Matrix(2, 10)), 6)
                   ' Column 18 holds the discounted expected payment: 1.000 x 0,9611956 / 1,1 =
                   ' 873,81. Adding the 1.000 paid on the valuation date gives the 1.873,81 above.
                   Assert.Equal(873.81, CDbl(f.Matrix(2, 18)), 2)
                   ' Row 3 falls after Höchstdatum 01.01.2017, so its amount is zero even though
                   ' the tableau still has the row.
                   Assert.Equal(0.0, CDbl(f.Matrix(3, 2)))   ' after the maximum term
                   Assert.True(f.Ergbox1.Visible And f.p.Enabled)

                   ' Same inputs in the capital mode. Start builds a new case with New, so nothing
                   ' carries over from the first computation.
                   f = Start("Leibrente aus vorhandenem Kapital (Versicherungsmathematisch)")
                   f.Berechnen.PerformButtonClick()
                   ' 100.000 / 1,87381 a payment
                   Assert.Equal("53.367,09", f.L_Barwert.Text)
                   ' The caption holds the program name plus the mode title. Once the name is
                   ' stripped, only the title passed to Start should remain.
                   Assert.Equal("Leibrente aus vorhandenem Kapital (Versicherungsmathematisch)", f.Text.Replace(Programmname, "").Trim())
               End Sub)
    End Sub

    <Fact>
    Public Sub A_number_typed_into_an_empty_box_counts_as_a_change()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Leibrente (Versicherungsmathematisch)")
                   Leeres_Zahlenfeld_geändert(f.Zins, f.NeuToolStripMenuItem)
               End Sub)
    End Sub

    ''' <summary>
    ''' Each table row values the remaining payments from a later anniversary, with that anniversary
    ''' as the valuation date.
    ''' </summary>
    <Fact>
    Public Sub Present_value_table_gives_the_value_on_each_later_valuation_date()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Leibrente (Versicherungsmathematisch)")
                   f.BarwerttabelleToolStripMenuItem.PerformClick()
                   Assert.Equal(#1/1/2016#, CDate(f.fgT(1, 1)))
                   Assert.Equal(1873.81, CDbl(f.fgT(1, 2)), 2)
                   ' a year later only the last payment is left, due that day
                   Assert.Equal(#1/1/2017#, CDate(f.fgT(2, 1)))
                   ' On 01.01.2017 only the payment due that day is left. It is neither discounted
                   ' nor weighted by survival, so the value is exactly 1.000.
                   Assert.Equal(1000.0, CDbl(f.fgT(2, 2)), 2)
                   Assert.Equal(New System.Drawing.Point(6, 19), f.fgT.Location)
                   Assert.False(f.Ergbox2.Visible)

                   ' a single payment two years on, on the anniversary: it counts once, in the
                   ' year from 01.01.2018 to 01.01.2019
                   f = Start("Barwert einer Leibrente (Versicherungsmathematisch)")
                   f.Datum1.Value = #1/1/2018#
                   f.Höchstdatum.Value = #1/1/2018#
                   f.BarwerttabelleToolStripMenuItem.PerformClick()
                   ' The only payment is on 01.01.2018. It must show in row 4 and not in row 3, so
                   ' a payment that falls on an anniversary is counted in one year only and not
                   ' twice.
                   Assert.Equal({0.0, 1000.0}, {CDbl(f.fgT(3, 4)), CDbl(f.fgT(4, 4))})
                   ' one row for each anniversary up to the last date in the tableau
                   Assert.Equal(CDate(f.Matrix(f.Matrix.Rows.Count - 1, 1)), CDate(f.fgT(f.fgT.Rows.Count - 1, 1)))
               End Sub)
    End Sub

    ''' <summary>
    ''' With pm = 0,9611956 and pf = 79.869 / 81.459 = 0,9804810, the two-life sum is 942,43 + 9,38
    ''' + 22,83 = 974,64. Divided by 1,1 that is 886,04, plus the 1.000 paid at once.
    ''' </summary>
    <Fact>
    Public Sub Two_lives_dynamics_and_minimum_term()
        Ui.Run(Sub()
                   ' wife of the same age (women l70 = 81.459, l71 = 79.869): 1.000 while both
                   ' live, 50 % when only he lives, 60 % when only she lives
                   Dim f = Start("Barwert einer Leibrente (Versicherungsmathematisch)")
                   f.check1.Checked = True
                   f.Gebdatum2.Value = #1/1/1946#
                   f.combo3.SelectedIndex = 1
                   f.Anpassung.Value = 50
                   f.Anpassung2.Value = 60
                   f.Berechnen.PerformButtonClick()
                   ' 1.000 + (1.000 pm pf + 500 pm (1 - pf) + 600 (1 - pm) pf) / 1,1
                   Assert.Equal("1.886,04", f.L_Barwert.Text)

                   ' one life, raised by 10 % after each payment: 1.000 + 1.100 x pm / 1,1
                   f = Start("Barwert einer Leibrente (Versicherungsmathematisch)")
                   ' Dynamics: one raise of 10 %, so the second payment is 1.100. Then 1.100 x
                   ' 0,9611956 / 1,1 = 961,20, giving 1.961,20.
                   f.check4.Checked = True
                   f.Anzahl.Value = 1
                   f.Delta.Value = 10
                   f.Berechnen.PerformButtonClick()
                   Assert.Equal("1.961,20", f.L_Barwert.Text)

                   ' within the minimum term every payment is made: 1.000 + 1.000 / 1,1
                   f = Start("Barwert einer Leibrente (Versicherungsmathematisch)")
                   ' A minimum term up to 01.01.2017 makes the second payment certain, with no
                   ' survival factor: 1.000 / 1,1 = 909,09.
                   f.check2.Checked = True
                   f.Mindestdatum.Value = #1/1/2017#
                   f.Berechnen.PerformButtonClick()
                   Assert.Equal("1.909,09", f.L_Barwert.Text)

                   ' a minimum term past the tables' end is refused; once unticked, it no longer counts
                   f.check3.Checked = False
                   f.Mindestdatum.Value = #1/1/2140#
                   f.Berechnen.PerformButtonClick()
                   Assert.StartsWith("Die Mindestlaufzeit ist grösser als 114 Jahre.", Ui.Messages.Last())
                   f.check2.Checked = False
                   f.check3.Checked = True
                   ' With the minimum term unticked and the maximum term ticked again, the result
                   ' returns to the plain one-life value, 1.873,81.
                   f.Berechnen.PerformButtonClick()
                   Assert.Equal("1.873,81", f.L_Barwert.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Simple_version_asks_first_and_takes_the_age()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Leibrente (Versicherungsmathematisch)")
                   f.TabC.SelectedIndex = 0
                   f.combo1b.SelectedIndex = 0
                   f.ALa.Value = 70
                   f.combo2b.SelectedIndex = 11
                   f.check3b.Checked = True
                   f.MaxJahre.Value = 1
                   ' Answers are used in queue order: OK closes the trial message, then Cancel
                   ' declines copying the Einfach inputs into the Profi fields.
                   Ui.Answers.Enqueue(DialogResult.OK)       ' trial message
                   Ui.Answers.Enqueue(DialogResult.Cancel)   ' the Profi inputs would be overwritten
                   f.Berechnen.PerformButtonClick()
                   ' Messages(0) is the trial notice, so the question about overwriting the Profi
                   ' inputs is the second message.
                   Assert.StartsWith("Sie nutzen die 'Einfach-Version'", Ui.Messages(1))
                   Assert.False(f.Ergbox1.Visible)
                   ' After Cancel nothing has been copied: the valuation date is still the one
                   ' Start set, and no result is shown.
                   Assert.Equal(#1/1/2016#, CDate(f.Stichtag.Value))

                   ' OK: 70 on 1 January of this year, yearly in advance, a maximum of one year
                   f.Berechnen.PerformButtonClick()
                   Assert.Equal(New Date(Today.Year, 1, 1), CDate(f.Stichtag.Value))
                   Assert.Equal(New Date(Today.Year - 70, 1, 1), CDate(f.Gebdatum1.Value))
                   Assert.Equal("1.873,81", f.L_Barwert.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' The inputs are changed one at a time. Each step first repairs the field that failed before,
    ''' because only the first bad field reaches TTs.
    ''' </summary>
    <Fact>
    Public Sub Input_check_stops_at_the_first_bad_field()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Leibrente (Versicherungsmathematisch)")
                   f.Gebdatum1.Value = #1/2/2016#
                   f.Berechnen.PerformButtonClick()
                   Assert.Equal("Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen.", f.TTs.Text)
                   ' A failing field is marked with this background colour, and no result box is
                   ' opened.
                   Assert.Equal(System.Drawing.Color.FromArgb(255, 160, 122), f.Gebdatum1.BackColor)
                   Assert.False(f.Ergbox1.Visible)

                   f.Gebdatum1.Value = #1/1/1946#
                   f.check2.Checked = True
                   f.Mindestdatum.Value = #1/1/2018#
                   f.Berechnen.PerformButtonClick()
                   Assert.Equal("Das Mindestdatum darf nicht größer sein als das Höchstdatum", f.TTs.Text)

                   f.check2.Checked = False
                   ' A first payment date before the valuation date is refused. 01.12.2015 is one
                   ' month before 01.01.2016.
                   f.Datum1.Value = #12/1/2015#
                   f.Berechnen.PerformButtonClick()
                   Assert.StartsWith("Gefragt ist das erste Zahlungsdatum nach/ab dem Bewertungsstichtag.", f.TTs.Text)

                   f.Datum1.Value = #1/1/2016#
                   f.Stichtag.Value = Nothing
                   f.Berechnen.PerformButtonClick()
                   Assert.StartsWith("Bitte das Bewertungsdatum eingeben.", f.TTs.Text)

                   ' a limit of 0 dynamisation steps, without a minimum term
                   f.Stichtag.Value = #1/1/2016#
                   f.check4.Checked = True
                   f.Anzahl.Value = 1
                   f.check7.Checked = True
                   ' Dynamics is chosen with a limit on the number of steps, but the limit is 0,
                   ' and check2 is off from the earlier step.
                   f.DynAnz.Value = 0
                   f.Berechnen.PerformButtonClick()
                   Assert.StartsWith("Sie haben Dynamisierung gewählt. Die Anzahl der Dynamisierungsstufen", f.TTs.Text)

               End Sub)
    End Sub

    <Fact>
    Public Sub Print_Excel_and_Pdf_of_the_result()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Leibrente (Versicherungsmathematisch)")
                   ' The result is computed first, and Ui.Reset then clears its messages, so the
                   ' preview and export assertions below count only printing.
                   f.Berechnen.PerformButtonClick()
                   Ui.Reset()
                   f.p.PerformButtonClick()
                   Assert.Equal("Barwert einer Leibrente", CStr(f.fgG(0, 1)))
                   Assert.Equal("Rentenbarwert", CStr(f.fgG(f.fgG.Rows.Count - 1, 1)))
                   ' The last row of fgG carries the present value with the euro sign, formatted
                   ' as in L_Barwert.
                   Assert.Equal("1.873,81 €", CStr(f.fgG(f.fgG.Rows.Count - 1, 2)))
                   f.BerechnungstableauToolStripMenuItem1.PerformClick()
                   Assert.Equal(2, Ui.PreviewPages.Count)
                   Dim xls = Exporte(f.ToolStripExcel, f.PDF_Export, f.BerechnungstableauToolStripMenuItem2)
                   Assert.Equal("Barwert einer Leibrente", CStr(Ui.ReadExcel(xls)(0, 0)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_open_and_new()
        Ui.Run(Sub()
                   Dim f = Start("Leibrente aus vorhandenem Kapital (Versicherungsmathematisch)")
                   f.Namen.Value = "Max Muster"
                   f.Betrag.Value = 250000
                   ' The case is saved before computing, so reopening it must restore the inputs
                   ' but not the result.
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "fall.L2R")
                   f.Berechnen.PerformButtonClick()
                   Assert.True(f.Ergbox1.Visible)

                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal("", CStr(f.Namen.Value))
                   Assert.Equal(0.0, CDbl(f.Betrag.Value))
                   ' New clears the inputs, hides the result and disables the export buttons
                   ' together.
                   Assert.False(f.Ergbox1.Visible Or f.p.Enabled Or f.PDF_Export.Enabled)

                   ' combo11 is set to 0 before opening, so the later value 1 can only have come
                   ' from the file.
                   f.combo11.SelectedIndex = 0
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   Assert.Equal("Max Muster", CStr(f.Namen.Value))
                   Assert.Equal(250000.0, CDbl(f.Betrag.Value))
                   Assert.Equal(#1/1/2017#, CDate(f.Höchstdatum.Value))
                   Assert.True(f.check3.Checked)
                   Assert.Equal(11, f.combo2.SelectedIndex)
                   ' the mode is part of the case
                   Assert.Equal(1, f.combo11.SelectedIndex)
                   Assert.Equal(1, f.allhilfe)
                   Assert.Contains(file, f.Text)

                   ' The same dialog is given a file name with another extension, as the helper
                   ' expects this form to refuse it.
                   Fremdtyp_abgelehnt(f.ÖffnenToolStripMenuItem, f.TTs, file, "fall.L1R")
               End Sub)
    End Sub

    <Fact>
    Public Sub Deleting_the_chosen_user_table_leaves_both_table_lists_alike()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Leibrente (Versicherungsmathematisch)")
                   ' Run on the Leibrente form, whose two table lists are combo5 and combo5b.
                   Gewählte_Tafel_löschen(f.AnzeigenUndErstellenToolStripMenuItem, f.combo5, f.combo5b)
               End Sub)
    End Sub
End Class
