Imports System.IO
Imports System.Threading
Imports C1.Win.C1FlexGrid
Imports Afa_Rechner

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Partial Public Class Form1Tests

    ''' <summary>
    ''' Shared ReadOnly, so it is computed once from the user's roaming application-data folder and
    ''' is the same for every test.
    ''' </summary>
    Private Shared ReadOnly Daten As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Afa_Rechner")

    ''' <summary>The program's Form1 on its demo company (row 1), with a new empty asset open.</summary>
    Private Shared Function Start() As Form1
        Ui.Reset()
        Dim f = Ui.Show(Of Form1)()
        ' firmenindex outlives a test, so a test that ended on another company, such as one made
        ' by NeueFirma, would leave the next test there; switching only when needed spares a
        ' reload of the demo company.
        If firmenindex <> 1 Then Wechseln(f, 1)
        Return f
    End Function

    ''' <summary>Datei/Öffnen: picks company row r in the company dialog; the company is loaded anew.</summary>
    Private Shared Sub Wechseln(f As Form1, r As Integer)
        ' AmDialog is armed before the click, because the click opens the company dialog modally
        ' and returns only when it closes; meanwhile only the polling timer can act on the dialog.
        AmDialog(Of Firma)(Sub(d) Klick(d.fgFirma, r))
        ' Fertig turns an assertion that failed inside the dialog into an exception here, in the
        ' test.
        f.ÖffnenToolStripMenuItem.PerformClick() : Fertig()
    End Sub

    ''' <summary>Runs act on the modal dialog T once the program has shown it; the dialog is closed after it, a failure is kept for Fertig.</summary>
    Private Shared Sub AmDialog(Of T As Form)(act As Action(Of T))
        ' This timer ticks through the message loop on the UI thread, so the handler runs inside
        ' the dialog's modal loop and may touch its controls directly.
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim d = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                ' Ticks do nothing until a T is visible and modal, so act never
                                ' meets a dialog still being set up or a non-modal form of that
                                ' type.
                                If d Is Nothing OrElse Not d.Visible OrElse Not d.Modal Then Return
                                ' The timer is stopped before act runs, so act runs once even when
                                ' it pumps messages, for example through a message box, that would
                                ' let another tick in.
                                tm.Stop() : tm.Dispose()
                                Try
                                    act(d)
                                Catch ex As Exception
                                    ' Thrown from a Tick handler, the exception would surface in
                                    ' the message loop rather than in the test, so it is parked
                                    ' for Fertig; a later failure before Fertig replaces it.
                                    Fehler = ex
                                End Try
                                ' Closing ends the modal call, so the test's click returns; act
                                ' may have closed the dialog already, hence the Visible check.
                                If d.Visible Then d.Close()
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>
    ''' One slot for all tests; the assembly attribute turns off parallel runs, so two tests never
    ''' write it at once.
    ''' </summary>
    Private Shared Fehler As Exception

    ''' <summary>Throws again what failed inside the last dialog.</summary>
    Private Shared Sub Fertig()
        ' Cleared before the throw, so a failure is reported once and does not resurface in the
        ' next test.
        Dim ex = Fehler : Fehler = Nothing
        If ex IsNot Nothing Then Throw New Exception("im Dialog: " & ex.Message, ex)
    End Sub

    ''' <summary>Selects row r of a grid and clicks it, as a user does.</summary>
    Private Shared Sub Klick(g As C1FlexGrid, r As Integer)
        g.Select(r, 1)
        ' OnClick is protected on Control, so it is reached by reflection; invoking it raises the
        ' grid's Click event as a mouse click would.
        Dim m = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        m.Invoke(g, {EventArgs.Empty})
    End Sub

    ''' <summary>Types an asset on the input tabs: new, name, date, cost (trial: 2.500), useful life in months.</summary>
    Private Shared Sub NeuesAnlagegut(f As Form1, name As String, datum As String, nd As Integer)
        f.ToolStripButtonNeu.PerformClick()
        f.WG_Name.Text = name
        f.AD_Datum.Value = CDate(datum)
        f.AB_Datum.Value = CDate(datum)
        ' AK gets focus before its text is set and gives it up to WG_Name afterwards, so what the
        ' program does on leaving that box runs on the typed 10000, which the trial turns into
        ' 2500.
        f.AK.Focus()
        f.AK.Text = "10000"
        f.WG_Name.Focus()
        Ui.Pump()
        f.rb1.Checked = True
        ' nd is in months, so the 72 passed below stands for six years and 120 for ten.
        f.ND.Text = CStr(nd)
    End Sub

    <Fact>
    Public Sub Start_loads_the_demo_company_its_charts_and_types_in_trial_mode()
        Ui.Run(Sub()
                   Dim f = Start()
                   Assert.EndsWith("Demo-Firma", f.Text)
                   Assert.False(Vollversion)
                   Assert.Equal("Testversion", f.ToolStripStatusLabel1.Text)
                   Assert.Contains(f.combo6.Items.Cast(Of Object).Select(Function(x) CStr(x)), Function(s) s.StartsWith("0320") AndAlso s.EndsWith("Pkw"))
                   Assert.Contains(f.Combo5.Items.Cast(Of Object).Select(Function(x) CStr(x)), Function(s) s.StartsWith("L : ") AndAlso s.Contains("7 Abs. 4 Satz 1 Nr. 1 EStG"))
                   Assert.Contains(f.Combo4.Items.Cast(Of Object).Select(Function(x) CStr(x)), Function(s) s.EndsWith("7g Abs. 5 EStG (ab 2008)"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Asset_is_saved_per_company_with_trial_cost_and_loaded_back()
        Ui.Run(Sub()
                   Dim f = Start()
                   NeuesAnlagegut(f, "Testauto", "15.03.2024", 72)
                   ' 10000 went into AK, so 2500 and the message show the trial limit at work.
                   Assert.Equal(2500.0, CDbl(f.AK.Value))
                   Assert.Contains(Ui.Messages, Function(m) m.Contains("Anschaffungskosten = 2.500 €"))
                   f.ToolStripButtonSpeichern.PerformClick()
                   ' Earlier runs may have left assets of this name in company 1, so the last
                   ' match is taken; rows start at 1 because row 0 is the header.
                   Dim r = Enumerable.Range(1, f.fg.Rows.Count - 1).Last(Function(i) CStr(f.fg(i, 2)) = "Testauto")
                   Assert.Equal("15.03.2024", CStr(f.fg(r, 3)))
                   Dim datei As New C1FlexGrid()
                   ' Reading the file itself checks what reached disk, not what the grid shows; it
                   ' relies on row r of the file matching row r of fg.
                   datei.LoadGrid(WG_Speicherort & "1", FileFormatEnum.TextComma, FileFlags.AsDisplayed)
                   Assert.Equal("Testauto", CStr(datei(r, 2)))
                   Assert.Equal("72", CStr(datei(r, 13)))
                   ' Column 58 of the saved row completes the movement file name after "1T", so
                   ' that file must exist once the asset is saved.
                   Assert.True(File.Exists(Bew_Speicherort & "1T" & CStr(datei(r, 58))))
                   ' a fresh load of the company shows it again in the editor
                   Wechseln(f, 1)
                   ' Clearing the editor first means the values seen next can only come from
                   ' loading row r after the fresh company load.
                   f.ToolStripButtonNeu.PerformClick()
                   Klick(f.fg, r)
                   Assert.Equal("Testauto", f.WG_Name.Text)
                   Assert.Equal(2500.0, CDbl(f.AK.Value))
                   Assert.Equal("72", f.ND.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub New_asset_after_a_delete_gets_a_number_no_asset_holds()
        Ui.Run(Sub()
                   Dim f = Start()
                   For Each name In {"Alpha", "Beta", "Gamma"}
                       NeuesAnlagegut(f, name, "10.01.2024", 60)
                       If name = "Gamma" Then
                           f.TabA.SelectedIndex = 5
                           f.ListBox1.SelectedIndex = 0
                           f.BewDate.Value = CDate("01.06.2024") : f.BewBetrag.Value = 500 : f.BewBeschreibung.Text = "ZugGamma"
                           f.Button2.PerformClick()
                       End If
                       Speichern(f, name)
                   Next
                   Klick(f.fg, Enumerable.Range(1, f.fg.Rows.Count - 1).Last(Function(i) CStr(f.fg(i, 2)) = "Alpha"))
                   Ui.Answer = DialogResult.Yes
                   ' Alpha is deleted after Beta and Gamma were saved, so Delta is made while the
                   ' file has a gap where the first asset was.
                   f.ToolStripButton_Löschen.PerformClick()
                   NeuesAnlagegut(f, "Delta", "10.01.2024", 60)
                   Speichern(f, "Delta")
                   Dim datei As New C1FlexGrid()
                   datei.LoadGrid(WG_Speicherort & "1", FileFormatEnum.TextComma, FileFlags.AsDisplayed)
                   Dim nr = Function(name As String) CStr(datei(Enumerable.Range(1, datei.Rows.Count - 1).Last(Function(i) CStr(datei(i, 2)) = name), 58))
                   ' Three distinct values mean Delta took neither Beta's nor Gamma's number once
                   ' Alpha was gone.
                   Assert.Equal(3, {nr("Beta"), nr("Gamma"), nr("Delta")}.Distinct().Count())
                   ' Gamma's 500 movement must still be in the file named after its number,
                   ' untouched by the new asset.
                   Assert.Contains("ZugGamma", File.ReadAllText(Bew_Speicherort & "1T" & nr("Gamma")))
               End Sub)
    End Sub

    <Fact>
    Public Sub Impossible_purchase_date_keeps_its_box_when_another_is_clicked()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.ToolStripButtonNeu.PerformClick()
                   f.AD_Datum.Focus()
                   f.AD_Datum.SelectAll()
                   Ui.Type(f.AD_Datum, "15.03.202410000")
                   ' a click on the cost box: focus first, then validation, as Mono does it
                   f.AK.Focus()
                   Ui.Pump()
                   Assert.Equal({"15.03.202410000 ist kein gültiges Datum."}, Ui.Messages.ToArray())
                   ' The invalid date keeps focus in its box instead of letting AK take it.
                   Assert.True(f.AD_Datum.Focused)
                   Ui.Type(f.AD_Datum, "15.03.2024")
                   f.AK.Focus()
                   Ui.Pump()
                   Assert.True(f.AK.Focused)
                   Assert.Single(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Degressive_rate_is_capped_by_the_year_of_acquisition()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Each call makes a new asset with the given date, enters 40, then checks rb2;
                   ' the returned text is what the program left after that, e.g. 40 in and 25 out
                   ' for a 2009 asset.
                   Dim satz = Function(datum As String) As String
                                  NeuesAnlagegut(f, "Presse", datum, 120)
                                  f.degr_AfaSatz.Text = "40"
                                  f.rb2.Checked = True
                                  Return f.degr_AfaSatz.Text
                              End Function
                   ' § 7 Abs. 2 EStG caps: 25 % for 2009/2010, 30 % for 2006/2007, 20 % for 2001-2005
                   Assert.Equal(25.0, CDbl(satz("15.03.2009")))
                   Assert.Equal(30.0, CDbl(satz("15.03.2007")))
                   Assert.Equal(20.0, CDbl(satz("15.03.2003")))
               End Sub)
    End Sub

    <Fact>
    Public Sub Asset_checks_refuse_to_save_and_say_why()
        Ui.Run(Sub()
                   Dim f = Start()
                   NeuesAnlagegut(f, "Regal", "10.05.2024", 120)
                   ' a name box that loses focus empty is set to "0" by the program, so clear it while another box has focus
                   f.Restwert.Focus()
                   f.WG_Name.Text = ""
                   f.ToolStripButtonSpeichern.PerformClick()
                   Assert.Equal("Bitte geben Sie die Bezeichnung des Wirtschaftsgutes ein.", f.TTs.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Standorte_are_saved_per_company_and_offered_on_the_asset()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.ToolStripButtonNeu.PerformClick()
                   ' Saved first without a location to see the refusal, then with a name; act
                   ' closes the dialog itself, so AmDialog skips its own close.
                   AmDialog(Of Standort1)(Sub(d)
                                              d.ToolStripButtonNeu.PerformClick()
                                              d.ToolStripButtonSpeichern.PerformClick()
                                              Assert.Equal("Bitte geben Sie den Standort ein.", d.TTs.Text)
                                              d.Standort.Text = "Lager Nord"
                                              d.ToolStripButtonSpeichern.PerformClick()
                                              d.Close()
                                          End Sub)
                   f.Button1.PerformClick() : Fertig()
                   ' The entry reaches company 1's location file, and combo1 already offers it
                   ' after the dialog closes, without a company reload.
                   Assert.Contains("Lager Nord", File.ReadAllText(STO_Speicherort & "1"))
                   Assert.Contains("Lager Nord", f.combo1.Items.Cast(Of Object).Select(Function(x) CStr(x)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Building_afa_stages_must_total_100_percent()
        Ui.Run(Sub()
                   Dim f = Start()
                   AmDialog(Of GebäudeAfa)(Sub(d)
                                               d.ToolStripButtonNeu.PerformClick()
                                               d.Bezeichnung.Text = "Test degressiv"
                                               d.t1_Datum.Text = "01.01.2000"
                                               d.t2_Datum.Text = "31.12.2005"
                                               d.AfaSatz.Text = "5"
                                               d.combo1.SelectedIndex = 1
                                               ' Stages so far: 5 % for 8 years plus 2.5 % for 6
                                               ' years give 40 + 15 = 55 %, the total the refusal
                                               ' names.
                                               d.fgAfaStufen(1, 1) = 5 : d.fgAfaStufen(1, 2) = 8
                                               d.fgAfaStufen(2, 1) = 2.5 : d.fgAfaStufen(2, 2) = 6
                                               d.ToolStripButtonSpeichern.PerformClick()
                                               Assert.Equal("Die Afa-Prozente müssen genau 100% ergeben. Es sind aber nur 55 %", d.TTs.Text)
                                               ' A third stage of 1.25 % for 36 years adds 45 %, so
                                               ' the total is exactly 100 % and the save goes
                                               ' through.
                                               d.fgAfaStufen(3, 1) = 1.25 : d.fgAfaStufen(3, 2) = 36
                                               d.ToolStripButtonSpeichern.PerformClick()
                                               d.Close()
                                           End Sub)
                   f.VerwaltungToolStripMenuItem.PerformClick() : Fertig()
                   Dim zeile = File.ReadAllLines(GebAfa_Speicherort).First(Function(l) l.Contains("Test degressiv"))
                   ' 8 + 6 + 36 years = 600 months
                   Assert.Contains(",600,", zeile)
                   Assert.Contains("D : Test degressiv", f.Combo5.Items.Cast(Of Object).Select(Function(x) CStr(x)))
               End Sub)
    End Sub

    ''' <summary>
    ''' Runs schritt after the Gebäude-Afa dialog was closed while the building-afa file was gone, then
    ''' puts the file back and closes the dialog once more.
    ''' </summary>
    Private Shared Sub Ohne_Gebäudeafadatei(f As Form1, schritt As Action)
        Dim inhalt = File.ReadAllBytes(GebAfa_Speicherort)
        File.Delete(GebAfa_Speicherort)
        Try
            ' The dialog is opened and closed while the file is gone, so schritt sees the form as
            ' that close left it.
            AmDialog(Of GebäudeAfa)(Sub(d) d.Close())
            f.VerwaltungToolStripMenuItem.PerformClick() : Fertig()
            schritt()
        Finally
            ' Finally puts the file back even when schritt throws, so a failed assertion does not
            ' leave later tests without building-afa types.
            File.WriteAllBytes(GebAfa_Speicherort, inhalt)
        End Try
        ' A second close with the file restored lets the form fill Combo5 again, as the first
        ' building-afa test checks.
        AmDialog(Of GebäudeAfa)(Sub(d) d.Close())
        f.VerwaltungToolStripMenuItem.PerformClick() : Fertig()
    End Sub

    <Fact>
    Public Sub Building_afa_dialog_closed_while_its_file_is_missing_leaves_the_list_empty()
        Ui.Run(Sub()
                   Dim f = Start()
                   Ohne_Gebäudeafadatei(f, Sub() Assert.Empty(f.Combo5.Items))
                   Assert.NotEmpty(f.Combo5.Items)
               End Sub)
    End Sub

    <Fact>
    Public Sub Asset_clicked_while_the_building_afa_list_is_empty_is_loaded()
        Ui.Run(Sub()
                   Dim f = Start()
                   NeuesAnlagegut(f, "Kopierer", "10.01.2024", 48)
                   Dim r = Speichern(f, "Kopierer")
                   Ohne_Gebäudeafadatei(f, Sub()
                                               f.ToolStripButtonNeu.PerformClick()
                                               ' The saved row must still load into the editor
                                               ' although Combo5 has no entries.
                                               Klick(f.fg, r)
                                               Assert.Equal("Kopierer", f.WG_Name.Text)
                                           End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub Options_save_the_tooltip_setting()
        Ui.Run(Sub()
                   Dim f = Start()
                   AmDialog(Of Verwaltung1)(Sub(d)
                                                ' Index 2 is expected to turn ToolTip1 off and index
                                                ' 0 back on, which also restores the setting for
                                                ' later tests.
                                                d.ComboV2.SelectedIndex = 2
                                                d.ToolStripButtonSpeichern.PerformClick()
                                            End Sub)
                   f.OptionenToolStripMenuItem1.PerformClick() : Fertig()
                   Assert.False(f.ToolTip1.Active)
                   AmDialog(Of Verwaltung1)(Sub(d)
                                                d.ComboV2.SelectedIndex = 0
                                                d.ToolStripButtonSpeichern.PerformClick()
                                            End Sub)
                   f.OptionenToolStripMenuItem1.PerformClick() : Fertig()
                   Assert.True(f.ToolTip1.Active)
               End Sub)
    End Sub

    <Fact>
    Public Sub Calendar_opens_and_calculator_says_it_is_missing()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim gezeigt As Boolean
                   AmDialog(Of Kalender)(Sub(d)
                                             ' Set only from the timer callback, which runs once a
                                             ' Kalender is visible and modal, so true proves the
                                             ' dialog was shown.
                                             gezeigt = True
                                             d.Close()
                                         End Sub)
                   f.KalenderToolStripMenuItem.PerformClick() : Fertig()
                   Assert.True(gezeigt)
                   f.TaschenrechnerToolStripMenuItem.PerformClick()
                   Assert.Contains("Der Windows-Taschnrechner wurde nicht gefunden", Ui.Messages)
               End Sub)
    End Sub
End Class
