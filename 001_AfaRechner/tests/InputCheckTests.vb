Imports Afa_Rechner

Partial Public Class Form1Tests

    <Fact>
    Public Sub Click_in_a_locked_year_keeps_the_manual_afa_amount()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Locks company 1 to the given year through the company dialog; "0" unlocks it
                   ' again, which the test does before saving so company 1 is left open for the
                   ' tests after it.
                   Dim sperren = Sub(jahr As String)
                                     AmDialog(Of Firma)(Sub(d)
                                                            Klick(d.fgFirma, 1)
                                                            d.SperrJahr.Text = jahr
                                                            d.ToolStripButtonSpeichern.PerformClick()
                                                        End Sub)
                                     f.SpeichernUnterToolStripMenuItem1.PerformClick() : Fertig()
                                 End Sub
                   NeuesAnlagegut(f, "Drucker", "10.01.2024", 48)
                   f.TabA.SelectedIndex = 4
                   ' Setting SelectedIndex does not raise Click, so OnClick is invoked by
                   ' reflection, as in Klick, to run what the program does on a click of TabA.
                   GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.TabA, {EventArgs.Empty})
                   ' 300 goes in before the year is locked, so the refused click must leave it in
                   ' place.
                   f.fgMAFA(1, 1) = 300
                   sperren("2024")
                   ' the amount cell of the locked year 2024
                   Maus(f.fgMAFA, 1, 1)
                   Assert.Contains(Ui.Messages, Function(m) m.StartsWith("Unzulässige Eingabe. Das Jahr ist wegen 'Jahresabschluss' gesperrt"))
                   Assert.Equal(300.0, CDbl(f.fgMAFA(1, 1)))
                   sperren("0")
                   Speichern(f, "Drucker")
               End Sub)
    End Sub

    <Fact>
    Public Sub Partial_disposal_of_a_negative_percentage_is_refused()
        Ui.Run(Sub()
                   Dim f = Start()
                   NeuesAnlagegut(f, "Stapler", "10.01.2024", 60)
                   f.TabA.SelectedIndex = 5
                   f.ListBox1.SelectedIndex = 5
                   f.Rab3.Checked = True
                   f.BewDate_B.Value = CDate("01.06.2024")
                   ' -10 is refused with the at-most-100 message, and row 1 of fgBew stays empty.
                   f.BewBetrag_C.Value = -10
                   f.Button2.PerformClick()
                   Assert.Equal("Bitte geben Sie einen Betrag <= 100 ein.", f.TTs.Text)
                   ' Appending "" turns a Nothing cell into "", so the check passes whether the
                   ' cell is empty or was never set.
                   Assert.Equal("", f.fgBew(1, 1) & "")
                   f.BewBetrag_C.Value = 10
                   f.Button2.PerformClick()
                   Assert.Equal("Teilabgang (in % AHK)", CStr(f.fgBew(1, 1)))
                   Speichern(f, "Stapler")
               End Sub)
    End Sub

    <Fact>
    Public Sub Investment_deduction_opened_by_its_type_and_changed_keeps_its_date()
        Ui.Run(Sub()
                   Dim f = Start()
                   NeuesAnlagegut(f, "Lagerhalle", "10.05.2024", 60)
                   f.TabA.SelectedIndex = 5
                   f.ListBox1.SelectedIndex = 3
                   f.BewJahr.Text = "2024" : f.BewBetrag_D.Value = 1000
                   f.Button2.PerformClick()
                   ' 01.01.2024 lies before the purchase, so the entry is dated 10.05.2024
                   Assert.Equal(CDate("10.05.2024"), CDate(f.fgBew(1, 2)))
                   ' a click on its type opens the entry; a new amount, then OK
                   Klick(f.fgBew, 1)
                   ' Opened by the click, the entry is changed in place: row 1 keeps the moved
                   ' date and now holds 1200.
                   f.BewBetrag_D.Value = 1200
                   f.Button2.PerformClick()
                   Assert.Equal(CDate("10.05.2024"), CDate(f.fgBew(1, 2)))
                   Assert.Equal(1200.0, CDbl(f.fgBew(1, 3)))
                   Speichern(f, "Lagerhalle")
               End Sub)
    End Sub
End Class
