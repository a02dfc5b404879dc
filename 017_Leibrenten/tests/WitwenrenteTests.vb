Imports Leibrenten

' Witwenrente in trial mode: 10 % interest, a pension of 1.000 € or a capital of 100.000 €. Table
' 1986/1988 BRD: men l70 = 65.508, l71 = 62.966 (pm = 0,961196), women l70 = 81.459, l71 = 79.869
' (pf = 0,980481). Husband and wife born 01.01.1946, valued on 01.01.2016, yearly payments from
' that day, none after 01.01.2017: the pension is paid on 01.01.2017 if the one has died and the
' other lives, so the widow's pension is worth 1.000 x (1 - pm) x pf / 1,1 = 34,59.
Public Class WitwenrenteTests

    Private Shared Function Start(titel As String) As Witwenrente
        Dim f = Open(Of Witwenrente)(titel)
        f.NeuToolStripMenuItem.PerformClick()
        f.TabC.SelectedIndex = 1   ' Profi-Version
        f.Gebdatum1.Value = #1/1/1946#
        f.Gebdatum2.Value = #1/1/1946#
        f.Stichtag.Value = #1/1/2016#
        f.Datum1.Value = #1/1/2016#
        f.combo2.SelectedIndex = 11   ' every 12 months
        f.combo5.SelectedIndex = 0
        f.check3.Checked = True
        f.Höchstdatum.Value = #1/1/2017#
        Ui.Reset()
        Return f
    End Function

    <Fact>
    Public Sub Widows_and_widowers_pension()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Witwenrente (Versicherungsmathematisch)")
                   Assert.Equal({0, 1}, {f.combo1.SelectedIndex, f.combo3.SelectedIndex})   ' man, woman
                   f.Berechnen.PerformClick()
                   Assert.StartsWith(Trial, Ui.Messages.Single())
                   Assert.Equal("34,59", f.L_Barwert.Text)
                   Assert.Equal(1000.0, CDbl(f.Matrix(2, 4)))
                   Assert.Equal(0.038047, CDbl(f.Matrix(2, 14)), 6)   ' he has died, she lives
                   Assert.True(f.Ergbox1.Visible And f.p.Enabled)
                   ' a wife of 55 (l55 = 94.156, l56 = 93.723): 1.000 x (1 - pm) x 0,995401 / 1,1
                   f.Gebdatum2.Value = #1/1/1961#
                   f.Berechnen.PerformClick()
                   Assert.Equal("35,11", f.L_Barwert.Text)

                   ' the widower's pension a capital buys: 100.000 / (1 x (1 - pf) x pm / 1,1)
                   f = Start("Höhe einer Witwerrente (Versicherungsmathematisch)")
                   Assert.Equal({1, 0}, {f.combo1.SelectedIndex, f.combo3.SelectedIndex})   ' woman, man
                   Assert.Equal(1, f.combo11.SelectedIndex)
                   f.Berechnen.PerformClick()
                   Assert.Equal(100000.0, CDbl(f.Betrag.Value))
                   Assert.Equal("5.863.040,18", f.L_Barwert.Text)
                   Assert.Equal("anfängliche Witwerrente", f.Label25.Text)

                   ' widow, from a capital: 100.000 / 0,0345882
                   f = Start("Höhe einer Witwenrente (Versicherungsmathematisch)")
                   f.Berechnen.PerformClick()
                   Assert.Equal("2.891.161,20", f.L_Barwert.Text)
                   Assert.Equal("Höhe einer Witwenrente (Versicherungsmathematisch)", f.Text.Replace(Programmname, "").Trim())
               End Sub)
    End Sub

    <Fact>
    Public Sub A_number_typed_into_an_empty_box_counts_as_a_change()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Witwenrente (Versicherungsmathematisch)")
                   Leeres_Zahlenfeld_geändert(f.Zins, f.NeuToolStripMenuItem)
               End Sub)
    End Sub

    <Fact>
    Public Sub Simple_version_takes_the_ages()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Witwenrente (Versicherungsmathematisch)")
                   f.TabC.SelectedIndex = 0
                   f.ALa.Value = 70
                   f.ALb.Value = 70
                   f.combo5b.SelectedIndex = 0
                   f.combo2b.SelectedIndex = 11
                   f.check3b.Checked = True
                   f.MaxJahre.Value = 1
                   f.Berechnen.PerformClick()
                   Assert.StartsWith("Sie nutzen die 'Einfach-Version'", Ui.Messages(1))
                   ' both 70 on 1 January of this year, yearly in advance, a maximum of one year
                   Assert.Equal(New Date(Today.Year - 70, 1, 1), CDate(f.Gebdatum2.Value))
                   Assert.True(f.check1.Checked)
                   Assert.Equal("34,59", f.L_Barwert.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Input_check_of_the_pension()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Witwerrente (Versicherungsmathematisch)")
                   f.Gebdatum2.Value = #6/1/2016#
                   f.Berechnen.PerformClick()
                   Assert.Equal("Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen.", f.TTs.Text)
                   Assert.Equal(System.Drawing.Color.FromArgb(255, 160, 122), f.Gebdatum2.BackColor)
                   Assert.False(f.Ergbox1.Visible)

                   ' a maximum pension must lie above the pension (1.000 in the trial) ...
                   f.Gebdatum2.Value = #1/1/1946#
                   f.check4.Checked = True
                   f.check6.Checked = True
                   f.Maxsparrate.Value = 500
                   f.Berechnen.PerformClick()
                   Assert.Equal("Der maximale Sparbetrag muss größer sein als der Anfangssparbetrag", f.TTs.Text)

                   ' ... where a pension is given, not where a capital is; capped at 500, no
                   ' pension uses up 100.000 within the term
                   f.combo11.SelectedIndex = 1
                   Assert.Equal(5, f.allhilfe)
                   Ui.Reset()
                   f.Berechnen.PerformClick()
                   Assert.Equal("", f.TTs.Text)
                   Assert.Equal("Es wurde keine Lösung gefunden. Prüfen Sie die Eingabedaten.", Ui.Messages.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_Excel_and_Pdf_of_the_result()
        Ui.Run(Sub()
                   Dim f = Start("Barwert einer Witwenrente (Versicherungsmathematisch)")
                   f.Berechnen.PerformClick()
                   Ui.Reset()
                   ' the short result goes to the print dialog (answered Cancel), the tableau to the preview
                   f.p.PerformButtonClick()
                   Assert.Single(Ui.Dialogs)
                   Assert.Equal("Barwert einer Witwenrente", CStr(f.fgG(0, 1)))
                   Assert.Equal("34,59 €", CStr(f.fgG(f.fgG.Rows.Count - 1, 2)))
                   f.BerechnungstableauToolStripMenuItem1.PerformClick()
                   Assert.True(Ui.PreviewPages.Single() >= 1)
                   Dim xls = Exporte(f.ToolStripExcel, f.PDF_Export, f.BerechnungstableauToolStripMenuItem2)
                   Assert.Equal("Barwert einer Witwenrente", CStr(Ui.ReadExcel(xls)(0, 0)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_open_and_new()
        Ui.Run(Sub()
                   Dim f = Start("Höhe einer Witwenrente (Versicherungsmathematisch)")
                   f.Namen.Value = "Hans Muster"
                   f.Namen2.Value = "Eva Muster"
                   Dim file = Speichern_unter(f.SpeichernUnterToolStripMenuItem1, "fall.L3R")

                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal("", CStr(f.Namen2.Value))
                   Assert.True(f.check1.Checked)
                   Assert.Equal({0, 1}, {f.combo1.SelectedIndex, f.combo3.SelectedIndex})   ' still man, woman

                   f.combo11.SelectedIndex = 0
                   Assert.Equal(2, f.allhilfe)
                   Datei_öffnen(f.ÖffnenToolStripMenuItem, file)
                   Assert.Equal("Eva Muster", CStr(f.Namen2.Value))
                   Assert.True(f.check1.Checked)
                   Assert.Equal(#1/1/1946#, CDate(f.Gebdatum2.Value))
                   Assert.Equal(#1/1/2017#, CDate(f.Höchstdatum.Value))
                   Assert.Equal(4, f.allhilfe)
                   Assert.Equal("zu verrentendes Kapital", f.Label10.Text)

                   Fremdtyp_abgelehnt(f.ÖffnenToolStripMenuItem, f.TTs, file, "fall.L2R")
               End Sub)
    End Sub
End Class
