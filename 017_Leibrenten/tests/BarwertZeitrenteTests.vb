Imports C1.Win.C1FlexGrid
Imports Leibrenten

' Trial mode: 10 % and 1.000 € per payment. Yearly payments on 01.01.2021/22/23, valued on
' 01.01.2020 (30/360, whole years compounded): 1000/1,1 + 1000/1,1^2 + 1000/1,1^3 = 2.486,85 €.
Public Class BarwertZeitrenteTests

    ''' <summary>
    ''' Builds the case the file's header prices. New clears the form before the dates and combo1
    ''' are set. Betrag 5000 and Zins 3 are replaced by the trial mode, so the asserted 10 % and
    ''' 1.000 € come from the program.
    ''' </summary>
    Private Shared Function Start() As Barwert_Zeitrente
        Dim f = Open(Of Barwert_Zeitrente)("Barwert einer Zeitrente")
        f.NeuToolStripMenuItem.PerformClick()
        f.Anfdatum.Value = #1/1/2020#
        f.ratdatum1.Value = #1/1/2021#
        f.Ende_Datum.Value = #1/1/2023#
        f.combo1.SelectedIndex = 11
        f.Betrag.Value = 5000
        f.Zins.Value = 3
        ' Ui.Reset drops what the setup recorded, so each test's Ui.Messages.Single() sees only
        ' the messages of its own clicks.
        Ui.Reset()
        Return f
    End Function

    <Fact>
    Public Sub Present_value_of_three_yearly_payments_in_trial_mode()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Berechnen.PerformButtonClick()
                   ' Single() demands exactly one message, the trial notice; an added input error
                   ' would make the test fail here.
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   ' Start entered 3, so reading 10 back shows the trial overwrite took place
                   ' before the result was computed.
                   Assert.Equal(10.0, CDbl(f.Zins.Value))
                   ' 909,09 + 826,45 + 751,31 = 2.486,85, compared to two decimals.
                   Assert.Equal(2486.85, CDbl(f.Barwert.Value), 2)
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
    Public Sub End_date_before_the_valuation_date_is_refused_by_name()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Ende_Datum.Value = #6/30/2019#
                   f.Berechnen.PerformButtonClick()
                   ' The end date 30.06.2019 lies before the valuation date 01.01.2020. The
                   ' refusal names that end date as the latest valuation date allowed and shows it
                   ' in the status bar TTs.
                   Assert.Equal("Der für die Berechnung zulässige Bewertungsstichtag kann maximal der 30.06.2019 sein.", f.TTs.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Present_value_table_steps_yearly()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' the payments fall on the table's dates: the dialog asks; "Nein" leaves a payment due
                   ' on the date out of that date's value
                   Abfrage_Antwort = DialogResult.No
                   f.BarwerttabelleToolStripMenuItem.PerformClick()
                   ' Open set the counter to 0, and Common's timer adds one for each Abfrage it
                   ' answers, so the table asks its question once and not once per date.
                   Assert.Equal(1, Abfragen)
                   ' 2020: 2.486,85; 2021 after the payment of 01.01.2021: 1000/1,1 + 1000/1,21 = 1.735,54
                   Assert.Equal(#1/1/2020#, CDate(f.fgT(1, 1)))
                   Assert.Equal(2486.85, CDbl(f.fgT(1, 2)), 2)
                   Assert.Equal(1735.54, CDbl(f.fgT(2, 2)), 2)
                   ' Column 4 holds the payment due on the row's date, here 1.000 € on 01.01.2021.
                   Assert.Equal(1000.0, CDbl(f.fgT(2, 4)))
                   ' "Ja": the payment of the date belongs to it: 1.000 + 1.735,54
                   Abfrage_Antwort = DialogResult.Yes
                   f.BarwerttabelleToolStripMenuItem.PerformClick()
                   ' The second click asks again, so Abfragen becomes 2, which is not checked.
                   ' With Yes, the 2021 row gains the 1.000 € payment.
                   Assert.Equal(2735.54, CDbl(f.fgT(2, 2)), 2)
               End Sub)
    End Sub
End Class

Public Class BarwertZeitrenteFileTests

    ''' <summary>
    ''' Unlike the other Start, this one leaves Betrag and Zins to the trial mode and runs Berechnen
    ''' itself. That gives a result to print, export and save; Reset then removes its trial message.
    ''' </summary>
    Private Shared Function Start() As Barwert_Zeitrente
        Dim f = Open(Of Barwert_Zeitrente)("Barwert einer Zeitrente")
        f.NeuToolStripMenuItem.PerformClick()
        f.Anfdatum.Value = #1/1/2020#
        f.ratdatum1.Value = #1/1/2021#
        f.Ende_Datum.Value = #1/1/2023#
        f.combo1.SelectedIndex = 11
        f.Berechnen.PerformButtonClick()
        Ui.Reset()
        Return f
    End Function

    <Fact>
    Public Sub Print_Excel_and_Pdf_of_the_result()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.p.PerformButtonClick()
                   Assert.True(Ui.PreviewPages.Single() >= 1)
                   Dim xls = Exporte(f.ToolStripExcel, f.PDF_Export)
                   ' Three headline prompts: the print, the Excel export and the Pdf export each
                   ' bring up ÜbSchrift once, and Common's timer answers each.
                   Assert.Equal(3, Überschriften)
                   Dim back = Ui.ReadExcel(xls)
                   Assert.Equal("Bewertungsstichtag", CStr(back(1, 0)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_and_open_restore_the_inputs()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' A comma inside the note must come back whole from the saved file.
                   f.Notiz.Value = "Notiz, mit Komma"
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "fall.BZR")
                   f.NeuToolStripMenuItem.PerformClick()
                   ' New sets the valuation date to today, so the asserts after Open can only pass
                   ' if the file was really read.
                   Assert.Equal(Today, CDate(f.Anfdatum.Value))
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   Assert.Equal(#1/1/2020#, CDate(f.Anfdatum.Value))
                   Assert.Equal(#1/1/2023#, CDate(f.Ende_Datum.Value))
                   Assert.Equal(11, f.combo1.SelectedIndex)
                   ' The saved Zins is the 10 the trial calculation left in the box, since this
                   ' Start sets none.
                   Assert.Equal(10.0, CDbl(f.Zins.Value))
                   Assert.Equal("Notiz, mit Komma", f.Notiz.Text)
                   ' No message at all: neither New after the save nor Open after New asks to save
                   ' first.
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
End Class
