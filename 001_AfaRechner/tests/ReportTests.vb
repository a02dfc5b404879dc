Imports System.IO
Imports C1.Win.C1FlexGrid
Imports Afa_Rechner

Partial Public Class Form1Tests

    ''' <summary>Saves the asset open in the editor and returns its row in the asset list.</summary>
    Private Shared Function Speichern(f As Form1, name As String) As Integer
        f.ToolStripButtonSpeichern.PerformClick()
        Dim r = Enumerable.Range(1, f.fg.Rows.Count - 1).LastOrDefault(Function(i) CStr(f.fg(i, 2)) = name)
        If r = 0 Then Throw New Exception("nicht gespeichert: " & f.TTs.Text & " / " & String.Join(" / ", Ui.Messages))
        Return r
    End Function

    ''' <summary>The test assets on the demo company, entered once per run through the input tabs:
    ''' a linear one (01/2009, 60 months) fully disposed of on 30.06.2011 and a degressive one
    ''' (03/2009, 120 months, 25 %). Trial: both cost 2.500 €. Returns their rows.</summary>
    Private Shared Function Bestand(f As Form1) As Integer()
        Dim r1 = Enumerable.Range(1, f.fg.Rows.Count - 1).LastOrDefault(Function(i) CStr(f.fg(i, 2)) = "Regal linear")
        If r1 = 0 Then
            NeuesAnlagegut(f, "Regal linear", "10.01.2009", 60)
            f.TabA.SelectedIndex = 5
            f.ListBox1.SelectedIndex = 6
            f.BewDate.Value = CDate("30.06.2011")
            f.BewBetrag.Value = 800
            f.Button2.PerformClick()
            r1 = Speichern(f, "Regal linear")
            NeuesAnlagegut(f, "Maschine degressiv", "15.03.2009", 120)
            f.rb2.Checked = True : f.degr_AfaSatz.Text = "25"
            Speichern(f, "Maschine degressiv")
        End If
        Return {r1, Enumerable.Range(1, f.fg.Rows.Count - 1).Last(Function(i) CStr(f.fg(i, 2)) = "Maschine degressiv")}
    End Function

    ''' <summary>Cell values of the rows of an .xls (as the program wrote it) whose text holds name.</summary>
    Private Shared Function Zeilen(datei As String, name As String) As List(Of String())
        Dim g As New C1FlexGrid()
        g.LoadExcel(datei)
        Dim l As New List(Of String())
        For i = 0 To g.Rows.Count - 1
            Dim z = Enumerable.Range(0, g.Cols.Count).Select(Function(j) CStr(g(i, j))).ToArray()
            If z.Any(Function(x) x IsNot Nothing AndAlso x.Trim() = name) Then l.Add(z)
        Next
        Return l
    End Function

    ''' <summary>Asserts that text is the amount (in €, to the cent or rounded to whole euros as shown).</summary>
    Private Shared Sub Betrag(erwartet As Double, text As String)
        Assert.True(Math.Abs(CDbl(text) - erwartet) < 0.5, "erwartet " & erwartet & ", ist " & text)
    End Sub

    ''' <summary>Deletes the PDF the program writes and runs act; the PDF must be written again.</summary>
    Private Shared Sub Pdf(act As Action)
        Dim datei = Excel_Speicherort & ".pdf"
        File.Delete(datei)
        act()
        Assert.True(New FileInfo(datei).Length > 0)
        ' the desktop opener is missing here: the program says so with its own message
        Assert.Contains("Es ist bereits eine Datei mit gleichem Namen geöffnet !", Ui.Messages)
    End Sub

    <Fact>
    Public Sub Anlagenkartei_of_the_loaded_asset_goes_to_Excel_PDF_and_preview()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim r = Bestand(f)
                   Klick(f.fg, r(0))
                   Dim datei = KarteiExcel(f)
                   ' 2.500 € over 60 months from 01/2009: 500 € a year; disposal on 30.06.2011 after 6 months (250 €) at 1.250 €
                   Dim ab = Zeilen(datei, "Vollabgang").Single()
                   Betrag(1500, ab(4)) : Betrag(1250, ab(6)) : Betrag(250, ab(8)) : Betrag(0, ab(11))
                   Dim st = Zeilen(datei, "Bilanzstichtag")
                   Betrag(500, st(0)(8)) : Betrag(2000, st(0)(11)) : Betrag(1500, st(1)(11))
                   Assert.Contains(Ui.Messages, Function(m) m.StartsWith("Fehler: "))
                   Pdf(Sub() Berechne(Of AnlagenkarteiAbfrage)(f, 1, Sub(d)
                                                                       d.rb2.Checked = True : d.Combo1.SelectedIndex = 0
                                                                       d.OK_Button.PerformClick()
                                                                   End Sub))
                   ' an account range needs both accounts; then every card in it goes to the preview
                   Ui.Reset()
                   Berechne(Of AnlagenkarteiAbfrage)(f, 1, Sub(d)
                                                            d.rA3.Checked = True
                                                            d.OK_Button.PerformClick()
                                                            Assert.Equal("Bitte geben Sie das Sachkonto ein.", d.TTs.Text)
                                                            d.SaKo1.Text = "0027" : d.SaKo2.Text = "0027"
                                                            d.OK_Button.PerformClick()
                                                        End Sub)
                   Dim karten = Enumerable.Range(1, f.fg.Rows.Count - 1).Count(Function(i) CStr(f.fg(i, 2)) <> "")
                   Assert.Equal(karten, Ui.PreviewPages.Count)
                   Assert.All(Ui.PreviewPages, Sub(p) Assert.True(p >= 1))
                   ' OK with an account missing, then the window closed: nothing is calculated
                   Ui.Reset()
                   Berechne(Of AnlagenkarteiAbfrage)(f, 1, Sub(d)
                                                            d.rA3.Checked = True : d.SaKo2.Text = ""
                                                            d.OK_Button.PerformClick()
                                                        End Sub)
                   Assert.Empty(Ui.PreviewPages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Anlagenspiegel_of_a_year_goes_to_Excel_PDF_and_preview()
        Ui.Run(Sub()
                   Dim f = Start()
                   Bestand(f)
                   Dim datei = appdatapath & "\Anlagenspiegel.xls"
                   File.Delete(datei)
                   Berechne(Of AnlagenspiegelAbfrage)(f, 2, Sub(d)
                                                             d.W_Jahr.Text = "11"
                                                             d.OK_Button.PerformClick()
                                                             Assert.Equal("Geben Sie das Wirtschaftsjahr ein - Format (JJJJ).", d.TTs.Text)
                                                             d.W_Jahr.Text = "2011"
                                                             d.rb2.Checked = True : d.combo1.SelectedIndex = 1
                                                             d.OK_Button.PerformClick()
                                                         End Sub)
                   ' columns: book value 1.1., additions, disposals, transfers, write-ups, normal, special, cumulated afa, book value 31.12.
                   Dim lin = Zeilen(datei, "Regal linear")(0)
                   Betrag(1500, lin(4)) : Betrag(1250, lin(6)) : Betrag(250, lin(9)) : Betrag(0, lin(12))
                   ' 25 % degressive: 2009 10/12 of 625 = 520,83; 2010 494,79; 2011 371,09
                   Dim deg = Zeilen(datei, "Maschine degressiv")(0)
                   Betrag(1484.38, deg(4)) : Betrag(371.09, deg(9)) : Betrag(1113.28, deg(12))
                   Assert.Contains(Zeilen(datei, "Gesamtsumme"), Function(z) z.Length > 12)
                   ' the report's end gives the main form back for the next one
                   Assert.True(f.Enabled)
                   Pdf(Sub() Berechne(Of AnlagenspiegelAbfrage)(f, 2, Sub(d)
                                                                        d.W_Jahr.Text = "2011"
                                                                        d.rb2.Checked = True : d.combo1.SelectedIndex = 0
                                                                        d.OK_Button.PerformClick()
                                                                    End Sub))
                   Ui.Reset()
                   Berechne(Of AnlagenspiegelAbfrage)(f, 2, Sub(d)
                                                             d.W_Jahr.Text = "2011"
                                                             d.rA2.Checked = True
                                                             d.OK_Button.PerformClick()
                                                         End Sub)
                   Assert.Equal(1, Ui.PreviewPages.Count)
                   Assert.True(Ui.PreviewPages(0) >= 1)
                   ' layout 2 after earlier runs: the total rows leave date, afa type and months empty
                   File.Delete(datei)
                   Berechne(Of AnlagenspiegelAbfrage)(f, 2, Sub(d)
                                                             d.W_Jahr.Text = "2011" : d.rA2.Checked = True
                                                             d.rb2.Checked = True : d.combo1.SelectedIndex = 1
                                                             d.OK_Button.PerformClick()
                                                         End Sub)
                   Assert.Equal({"", "", ""}, Zeilen(datei, "Gesamtsumme")(0).Skip(4).Take(3).Select(Function(x) x & "").ToArray())
                   ' a year before any asset has none
                   Berechne(Of AnlagenspiegelAbfrage)(f, 2, Sub(d)
                                                             d.W_Jahr.Text = "2000"
                                                             d.OK_Button.PerformClick()
                                                         End Sub)
                   Assert.Contains("Es existiert kein Wirtschaftsgut zum Bilanzstichtag", Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Anlagenverzeichnis_of_a_year_goes_to_Excel_PDF_and_preview()
        Ui.Run(Sub()
                   Dim f = Start()
                   Bestand(f)
                   Dim datei = appdatapath & "\Anlagenverzeichnis.xls"
                   Dim jahr = Sub(j As String, art As Integer)
                                  Berechne(Of AnlagenverzeichnisAbfrage)(f, 3, Sub(d)
                                                                                d.W_Jahr.Text = j
                                                                                If art > 0 Then d.rb2.Checked = True : d.Combo1.SelectedIndex = art - 1
                                                                                d.OK_Button.PerformClick()
                                                                            End Sub)
                              End Sub
                   File.Delete(datei)
                   jahr("2010", 2)
                   ' columns: account, name, inventory no., cost centre, cost, acquired, method, months, book value
                   Dim lin = Zeilen(datei, "Regal linear")(0)
                   Assert.Equal("15.03.2009", Zeilen(datei, "Maschine degressiv")(0)(6))
                   Assert.Equal("degressiv", Zeilen(datei, "Maschine degressiv")(0)(7))
                   Betrag(2500, lin(5)) : Betrag(60, lin(8)) : Betrag(1500, lin(9))
                   Betrag(1484.38, Zeilen(datei, "Maschine degressiv")(0)(9))
                   ' the asset disposed of in 2011 is no longer listed at the end of 2011
                   File.Delete(datei)
                   jahr("2011", 2)
                   Assert.Empty(Zeilen(datei, "Regal linear"))
                   Betrag(1113.28, Zeilen(datei, "Maschine degressiv")(0)(9))
                   Pdf(Sub() jahr("2011", 1))
                   Ui.Reset()
                   jahr("2011", 0)
                   Assert.Equal(1, Ui.PreviewPages.Count)
                   Assert.True(Ui.PreviewPages(0) >= 1)
                   ' OK with a wrong year, then the window closed: nothing is calculated
                   jahr("11", 0)
                   Assert.Equal(1, Ui.PreviewPages.Count)
               End Sub)
    End Sub

    ''' <summary>Clicks cell (r, c) of a grid with the left mouse button, as a user does.</summary>
    Private Shared Sub Maus(g As C1FlexGrid, r As Integer, c As Integer)
        Dim x = Enumerable.Range(0, c).Sum(Function(i) g.Cols(i).WidthDisplay) + g.Cols(c).WidthDisplay \ 2
        Dim y = Enumerable.Range(0, r).Sum(Function(i) g.Rows(i).HeightDisplay) + g.Rows(r).HeightDisplay \ 2
        Ui.Click(g, x, y)
    End Sub

    <Fact>
    Public Sub Manual_afa_ticked_by_a_click_replaces_the_normal_afa_of_its_year()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' 10.01.2024, linear over 48 months; the trial makes the cost 2.500 €
                   NeuesAnlagegut(f, "Server", "10.01.2024", 48)
                   f.TabA.SelectedIndex = 4
                   GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.TabA, {EventArgs.Empty})
                   f.fgMAFA(1, 1) = 300
                   ' the Boolean column's empty cell, ticked by a click
                   Maus(f.fgMAFA, 1, 3)
                   Assert.Equal(True, f.fgMAFA(1, 3))
                   Klick(f.fg, Speichern(f, "Server"))
                   Dim datei = KarteiExcel(f)
                   ' 300 € in 2024 instead of 625 €, then the rest down to the memo value of 1 €
                   Dim st = Zeilen(datei, "Bilanzstichtag")
                   Assert.Equal({300.0, 733.0, 733.0, 733.0}, st.Select(Function(z) CDbl(z(8))).ToArray())
                   Betrag(1, st(3)(11))
               End Sub)
    End Sub

    <Fact>
    Public Sub Partial_disposal_in_percent_after_the_whole_cost_is_gone_leaves_the_book_value_at_0()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' the trial makes the cost 2.500 €: all of it goes on 01.03.2024, then 10 % more on 01.06.2024
                   NeuesAnlagegut(f, "Kran", "10.01.2024", 60)
                   f.TabA.SelectedIndex = 5
                   f.ListBox1.SelectedIndex = 5
                   f.Rab1.Checked = True
                   f.BewDate_B.Value = CDate("01.03.2024") : f.BewBetrag_A.Value = 2500
                   f.Button2.PerformClick()
                   f.Rab3.Checked = True
                   f.BewDate_B.Value = CDate("01.06.2024") : f.BewBetrag_C.Value = 10
                   f.Button2.PerformClick()
                   Klick(f.fg, Speichern(f, "Kran"))
                   Dim datei = KarteiExcel(f)
                   ' a book value of 0 at the disposal and at the year's end, where the card ends
                   Assert.Equal("0", Zeilen(datei, "Teilabgang (in % AHK)").Single()(11))
                   Betrag(0, Zeilen(datei, "Bilanzstichtag").Single()(11))
               End Sub)
    End Sub

    ''' <summary>Berechnen: the Anlagekartei of the active card to Excel; returns the file written.</summary>
    Private Shared Function KarteiExcel(f As Form1) As String
        Dim datei = appdatapath & "\Anlagenkartei.xls"
        File.Delete(datei)
        Berechne(Of AnlagenkarteiAbfrage)(f, 1, Sub(d)
                                                 d.rA1.Checked = True
                                                 d.rb2.Checked = True : d.Combo1.SelectedIndex = 1
                                                 d.OK_Button.PerformClick()
                                             End Sub)
        Return datei
    End Function

    ''' <summary>Berechnen: picks report rb (1 Kartei, 2 Spiegel, 3 Verzeichnis) and runs act on its dialog T.</summary>
    Private Shared Sub Berechne(Of T As Form)(f As Form1, rb As Integer, act As Action(Of T))
        AmDialog(Of BerechnenForm)(Sub(d)
                                       AmDialog(Of T)(act)
                                       Dim b() As RadioButton = {d.rb1, d.rb2, d.rb3} : b(rb - 1).Checked = True
                                       d.OK_Button.PerformClick()
                                   End Sub)
        f.Berechnen.PerformClick() : Fertig()
    End Sub
End Class
