Imports System.IO
Imports Leibrenten

' Anlage 9a BewG (5,5 %): 9 years 7,143, 10 years 7,745, 1 year 0,974. From 01.01.2020 to
' 31.12.2029 (30/360) run 9 years 11 months 29 days: 7,143 + (11/12 + 29/360) x 0,602 = 7,743.
' Trial mode: 1.000 € (present value) or 100.000 € (capital) quarterly, i.e. 4.000 € a year.
Public Class BewGZeitrenteTests

    ''' <summary>
    ''' Friend, so that BewGZeitrenteFileTests reuses the same case. The first payment falls on the
    ''' valuation date, which brings up the Abfrage that Open's default answers Yes. The trial mode
    ''' replaces Betrag 500.
    ''' </summary>
    Friend Shared Function Start(titel As String) As BewGZeitrente
        Dim f = Open(Of BewGZeitrente)(titel)
        f.NeuToolStripMenuItem.PerformClick()
        f.Stichtag.Value = #1/1/2020#
        f.Datum1.Value = #1/1/2020#
        f.Höchstdatum.Value = #12/31/2029#
        f.Betrag.Value = 500
        Ui.Reset()
        Return f
    End Function

    <Fact>
    Public Sub Present_value_and_annuity_by_Anlage_9a()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Zeitrente (gem. Bewertungsgesetz)")
                   f.Berechnen.PerformButtonClick()
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   ' Start sets no combo2; after the trial calculation it stands at 2.
                   Assert.Equal(2, f.combo2.SelectedIndex)
                   ' One Abfrage, because the first payment falls on the valuation date.
                   Assert.Equal(1, Abfragen)
                   ' The term as years/months/days: 01.01.2020 to 31.12.2029 counted 30/360 gives
                   ' 9/11/29.
                   Assert.Equal("9/11/29", f.fgB(10, 2))
                   ' 7,143 + 0,99722 x 0,602 = 7,74333, kept to three places.
                   Assert.Equal(7.743, CDbl(f.fgB(11, 2)))
                   ' 7,743 x 4.000
                   Assert.Equal("30.972,00", f.L_Barwert.Text)

                   f = Start("Zeitrente aus vorhandenem Kapital (gem. Bewertungsgesetz)")
                   f.Berechnen.PerformButtonClick()
                   ' 100.000 / 7,743 / 4 a quarter
                   Assert.Equal("3.228,72", f.L_Barwert.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_number_typed_into_an_empty_box_counts_as_a_change()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Zeitrente (gem. Bewertungsgesetz)")
                   Leeres_Zahlenfeld_geändert(f.Betrag, f.NeuToolStripMenuItem)
               End Sub)
    End Sub

    <Fact>
    Public Sub Anlage_9a_factor_rounds_a_half_up()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Zeitrente (gem. Bewertungsgesetz)")
                   ' A first payment on 01.04.2024 defers the start by 4 years and 3 months.
                   f.Datum1.Value = #4/1/2024#
                   f.Berechnen.PerformButtonClick()
                   ' deferral 4/3/0: 4 years 3,602, 5 years 4,388, 3,602 + 3/12 x 0,786 = 3,7985
                   Assert.Equal("01.04.2024", f.fgB(4, 2))
                   ' 3,7985 is shown as 3,799: the half is rounded up, where rounding to even
                   ' would give 3,798.
                   Assert.Equal(3.799, CDbl(f.fgB(6, 2)))
               End Sub)
    End Sub

    <Fact>
    Public Sub A_payment_on_the_valuation_date_left_out_defers_the_start()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Zeitrente (gem. Bewertungsgesetz)")
                   ' No leaves out the payment of 01.01.2020, so the first payment becomes the
                   ' next quarterly date.
                   Abfrage_Antwort = DialogResult.No
                   f.Berechnen.PerformButtonClick()
                   ' start 01.04.2020: deferral 0/3/0, 3/12 x 0,974 = 0,244; (7,743 - 0,244) x 4.000
                   Assert.Equal("01.04.2020", f.fgB(4, 2))
                   ' 0,2435 rounds half up to 0,244.
                   Assert.Equal(0.244, CDbl(f.fgB(6, 2)))
                   ' 7,743 - 0,244 = 7,499, and 7,499 x 4.000 = 29.996.
                   Assert.Equal("29.996,00", f.L_Barwert.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Checks_stop_the_calculation()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Zeitrente (gem. Bewertungsgesetz)")
                   f.Stichtag.Value = #1/1/2021#
                   f.Berechnen.PerformButtonClick()
                   ' The valuation date 01.01.2021 now lies after the first payment date
                   ' 01.01.2020.
                   Assert.Equal("Gefragt ist das erste Zahlungsdatum ab/nach dem Bewertungsstichtag. Vorangegangene Zahlungstermine spielen keine Rolle.", f.TTs.Text)
                   ' Datum1 carries the mark because the first payment date is the field at fault.
                   Assert.Equal(Drawing.Color.FromArgb(255, 160, 122), f.Datum1.BackColor)

                   ' an empty valuation date is named by the input check
                   f.Stichtag.Value = Nothing
                   f.Berechnen.PerformButtonClick()
                   Assert.StartsWith("Bitte das Bewertungsdatum eingeben.", f.TTs.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Present_value_table_keeps_the_valuation_dates_value()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Zeitrente (gem. Bewertungsgesetz)")
                   f.BarwerttabelleToolStripMenuItem.PerformClick()
                   ' Row 1 equals what Berechnen gives for the same case.
                   Assert.Equal(30972.0, CDbl(f.fgT(1, 2)), 2)
                   Assert.Equal("30.972,00", f.L_Barwert.Text)
               End Sub)
    End Sub
End Class


Public Class BewGZeitrenteFileTests

    <Fact>
    Public Sub Save_and_open_restore_the_inputs()
        Ui.Run(Sub()
                   Dim f = BewGZeitrenteTests.Start("Barwert einer Zeitrente (gem. Bewertungsgesetz)")
                   ' Sets the note through Text, where the other file's test uses Value; both must
                   ' survive the comma.
                   f.Notiz.Text = "Notiz, mit Komma"
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "fall.Z1R")
                   f.NeuToolStripMenuItem.PerformClick()
                   ' New sets the valuation date to today, so the asserts after Open prove the
                   ' file was read.
                   Assert.Equal(Today, CDate(f.Stichtag.Value))
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   ' the status bar shows the opened file, or the error that stopped the reading
                   Assert.Equal(file, f.TTs.Text)
                   Assert.Equal(#1/1/2020#, CDate(f.Stichtag.Value))
                   Assert.Equal(#1/1/2020#, CDate(f.Datum1.Value))
                   Assert.Equal(#12/31/2029#, CDate(f.Höchstdatum.Value))
                   Assert.Equal(500.0, CDbl(f.Betrag.Value))
                   Assert.Equal("Notiz, mit Komma", f.Notiz.Text)
                   ' No save question appears, because New followed directly on the save.
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
End Class
