Imports System.IO
Imports C1.Win.C1FlexGrid
Imports Afa_Rechner

Partial Public Class Form1Tests

    ''' <summary>Datei/Firma neu: a company with name and chart (1 SKR03, 2 SKR04); it becomes the active one. Returns its row.</summary>
    Private Shared Function NeueFirma(f As Form1, name As String, skr As Integer) As Integer
        ' The dialog is filled and saved from the timer while the Neu menu click holds it open;
        ' saving a new company makes it the active one, so firmenindex is then its row.
        AmDialog(Of Firma)(Sub(d)
                               d.Bezeichnung.Text = name
                               If skr = 1 Then d.rb1.Checked = True Else d.rb2.Checked = True
                               d.ToolStripButtonSpeichern.PerformClick()
                           End Sub)
        f.NeuToolStripMenuItem.PerformClick() : Fertig()
        Return firmenindex
    End Function

    Private Shared Function Firmendatei() As C1FlexGrid
        Dim g As New C1FlexGrid()
        ' Loaded anew on each call, so a check sees the company file as it is on disk at that
        ' moment.
        g.LoadGrid(Firma_Speicherort, FileFormatEnum.Excel, FileFlags.AsDisplayed)
        Return g
    End Function

    <Fact>
    Public Sub New_company_needs_name_and_chart_gets_its_accounts_and_is_switched_to()
        Ui.Run(Sub()
                   Dim f = Start()
                   Bestand(f)
                   AmDialog(Of Firma)(Sub(d)
                                          ' Three saves walk the checks in turn: no name gives the
                                          ' TTs message; a name without a chart moves the dialog
                                          ' to tab 1 and shows the message checked after it
                                          ' closes; rb2 then lets the save through.
                                          d.ToolStripButtonSpeichern.PerformClick()
                                          Assert.Equal("Geben Sie den Firmennamen ein", d.TTs.Text)
                                          d.Bezeichnung.Text = "Neu GmbH"
                                          d.ToolStripButtonSpeichern.PerformClick()
                                          Assert.Equal(1, d.TabControl1.SelectedIndex)
                                          d.rb2.Checked = True
                                          d.ToolStripButtonSpeichern.PerformClick()
                                      End Sub)
                   f.NeuToolStripMenuItem.PerformClick() : Fertig()
                   Assert.Contains("Sie müssen zunächst einen Konterahmen auswählen", Ui.Messages)
                   ' firmenindex now points at the new row of the company file.
                   Dim neu = firmenindex
                   Assert.Equal("Neu GmbH", CStr(Firmendatei()(neu, 1)))
                   Assert.EndsWith("Neu GmbH", f.Text)
                   ' its accounts are a copy of the SKR04 base, and it has no assets yet
                   Dim skr04 As New C1FlexGrid()
                   skr04.LoadGrid(appdatapath & "\Konten_BasisdateiSKR04", FileFormatEnum.Excel, FileFlags.AsDisplayed)
                   Assert.True(File.Exists(Konten_Speicherort & neu))
                   ' Row 0 of the base is the header, so its Rows.Count - 1 data rows must match
                   ' the combo entries one for one.
                   Assert.Equal(skr04.Rows.Count - 1, f.combo6.Items.Count)
                   ' Each entry joins columns 2 and 3 of a base row with four spaces.
                   Assert.Equal(CStr(skr04(1, 2)) & "    " & CStr(skr04(1, 3)), CStr(f.combo6.Items(0)))
                   ' An asset of company 1 must not appear, so the new company starts with none.
                   Assert.DoesNotContain(Enumerable.Range(1, f.fg.Rows.Count - 1), Function(i) CStr(f.fg(i, 2)) = "Regal linear")
                   ' switching back shows the demo company with its assets
                   Wechseln(f, 1)
                   Assert.Equal(1, firmenindex)
                   Assert.EndsWith("Demo-Firma", f.Text)
                   Assert.Contains(Enumerable.Range(1, f.fg.Rows.Count - 1), Function(i) CStr(f.fg(i, 2)) = "Regal linear")
               End Sub)
    End Sub

    <Fact>
    Public Sub Locked_year_refuses_its_dates_until_unlocked()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim r = NeueFirma(f, "Abschluss GmbH", 1)
                   Dim bearbeiten = Sub(act As Action(Of Firma))
                                        AmDialog(Of Firma)(Sub(d)
                                                               ' bearbeiten clicks row r, lets act change the
                                                               ' dialog, saves, and rethrows any failure; the
                                                               ' dialog opens from
                                                               ' SpeichernUnterToolStripMenuItem1.
                                                               Klick(d.fgFirma, r)
                                                               act(d)
                                                               d.ToolStripButtonSpeichern.PerformClick()
                                                           End Sub)
                                        f.SpeichernUnterToolStripMenuItem1.PerformClick() : Fertig()
                                    End Sub
                   bearbeiten(Sub(d) d.SperrJahr.Text = "2023")
                   Assert.Equal(2023, Spjahr)
                   ' The lock year goes both into the shared Spjahr and into column 13 of the
                   ' company row.
                   Assert.Equal("2023", CStr(Firmendatei()(r, 13)))
                   f.ToolStripButtonNeu.PerformClick()
                   f.WG_Name.Text = "Halle"
                   f.AD_Datum.Focus()
                   f.AD_Datum.Value = CDate("15.06.2023")
                   f.Memo.Focus() : Ui.Pump()
                   ' After focus moves to Memo, a date in the locked year is refused in TTs, and a
                   ' date after it leaves TTs empty.
                   Assert.StartsWith("Unzulässiges Datum: Das Wirtschaftjahr ist gesperrt", f.TTs.Text)
                   f.AD_Datum.Value = CDate("02.01.2024")
                   f.Memo.Focus() : Ui.Pump()
                   Assert.Equal("", f.TTs.Text)
                   ' "Sperrung aufheben" sets the year to 0
                   bearbeiten(Sub(d)
                                  d.TabControl1.SelectedIndex = 3
                                  d.Button1.PerformClick()
                                  ' Button1 on tab 3 lifts the lock by setting the year to 0.
                                  Assert.Equal("0", d.SperrJahr.Text)
                              End Sub)
                   Assert.Equal(0, Spjahr)
                   f.AD_Datum.Focus()
                   f.AD_Datum.Value = CDate("15.06.2023")
                   f.Memo.Focus() : Ui.Pump()
                   ' With the lock lifted, the same date passes.
                   Assert.Equal("", f.TTs.Text)
                   Wechseln(f, 1)
               End Sub)
    End Sub

    <Fact>
    Public Sub Deleted_company_is_hidden_and_reactivated()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim r = NeueFirma(f, "Weg GmbH", 1)
                   ' The new company is not the active one when it is deleted.
                   Wechseln(f, 1)
                   Ui.Answer = DialogResult.Yes
                   AmDialog(Of Firma)(Sub(d)
                                          Klick(d.fgFirma, 1)
                                          ' Row 1 is tried first and must be refused; the dialog
                                          ' stays open, so row r is clicked next and its deletion
                                          ' confirmed.
                                          Klick(d.fgFirma, r)
                                      End Sub)
                   f.Firma_LöschenToolStripMenuItem.PerformClick() : Fertig()
                   Assert.Contains("Die erste Firma ist die 'Demo-Firma' und kann nicht gelöscht werden.", Ui.Messages)
                   Assert.Contains("Wollen Sie die ausgewählte Firma wirklich löschen ?", Ui.Messages)
                   ' Deletion hides the row by giving it height 0 while the name stays in the
                   ' file; the undo item gives the row a height again.
                   Assert.Equal(0, Firmendatei().Rows(r).Height)
                   Assert.Equal("Weg GmbH", CStr(Firmendatei()(r, 1)))
                   f.LöschenFirmenRückgängigMachenToolStripMenuItem.PerformClick()
                   Assert.NotEqual(0, Firmendatei().Rows(r).Height)
               End Sub)
    End Sub

    <Fact>
    Public Sub Accounts_are_saved_per_company_and_offered_on_the_asset()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim alt As String = Nothing
                   Dim umbenennen = Sub(name As String)
                                        AmDialog(Of Kontenverwaltung1)(Sub(d)
                                                                           ' The old name of row 1 is captured inside the
                                                                           ' dialog, so the test can rename it back at the end.
                                                                           alt = CStr(d.fgKonten(1, 3))
                                                                           d.fgKonten(1, 3) = name
                                                                           d.ToolStripButtonSpeichern.PerformClick()
                                                                       End Sub)
                                        f.SachkontenverwaltungToolStripMenuItem.PerformClick() : Fertig()
                                    End Sub
                   umbenennen("Testkonto")
                   Dim g As New C1FlexGrid()
                   ' Company 1's accounts file is read as Excel to check the saved name.
                   g.LoadGrid(Konten_Speicherort & "1", FileFormatEnum.Excel, FileFlags.AsDisplayed)
                   Assert.Equal("Testkonto", CStr(g(1, 3)))
                   Wechseln(f, 1)
                   ' After a reload the first combo6 entry ends in the new name, after the
                   ' four-space separator.
                   Assert.EndsWith("    Testkonto", CStr(f.combo6.Items(0)))
                   ' Restores the old name so later tests see the shipped account.
                   umbenennen(alt)
               End Sub)
    End Sub

    <Fact>
    Public Sub Afa_table_filters_searches_and_hands_an_asset_to_the_asset_form()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.ToolStripButtonNeu.PerformClick()
                   AmDialog(Of AfaT)(Sub(d)
                                         ' Clicking row 1 of fg fills fgZ with that table's assets
                                         ' plus a header row.
                                         Klick(d.fg, 1)
                                         ' table AV holds 24 of the assets shipped
                                         Assert.Equal(25, d.fgZ.Rows.Count)
                                         Assert.Equal("Anlagegegenstände (" & CStr(d.fg(1, 3)) & "):", d.Label2.Text)
                                         ' Typing "pers" moves fgZ's current row to the
                                         ' "Personenkraftwagen und Kombiwagen" entry, which the
                                         ' next two lines check.
                                         d.WG_Name.Text = "pers"
                                         ' AfA table AV 4.2.1: 6 years
                                         Assert.Equal("Personenkraftwagen und Kombiwagen", CStr(d.fgZ(d.fgZ.Row, 1)))
                                         Assert.Equal("6", CStr(d.fgZ(d.fgZ.Row, 2)))
                                         ' a click on an asset offers "Datenübernahme" (Mono disables Form1 while the dialog is open)
                                         Klick(d.fgZ, Enumerable.Range(1, d.fgZ.Rows.Count - 1).First(Function(i) CStr(d.fgZ(i, 1)) = "Büromöbel"))
                                         Assert.True(d.Button1.Enabled)
                                         d.Button1.PerformClick()
                                     End Sub)
                   f.Button6.PerformClick() : Fertig()
                   ' AV 6.15: 13 years, the form takes months
                   Assert.Equal("Büromöbel", f.WG_Name.Text)
                   ' 13 years times 12 gives the 156 months placed in ND.
                   Assert.Equal("156", f.ND.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Sonder_afa_types_are_checked_saved_offered_and_deleted_unless_locked()
        Ui.Run(Sub()
                   Dim f = Start()
                   Ui.Answer = DialogResult.Yes
                   AmDialog(Of SonderAFA1)(Sub(d)
                                               d.ToolStripButtonNeu.PerformClick()
                                               d.Bezeichnung.Text = "Test-Sonderabschreibung"
                                               ' MaxSatz, BegJahre and VerbleibJahre are filled so
                                               ' that the only fault left is the end date lying
                                               ' before the start date.
                                               d.MaxSatz.Text = "40"
                                               d.BegJahre.Text = "5" : d.VerbleibJahre.Text = "1"
                                               d.t1_Datum.Text = "01.01.2020" : d.t2_Datum.Text = "01.01.2019"
                                               d.ToolStripButtonSpeichern.PerformClick()
                                               Assert.Equal("Das Datum muss größer sein als das Datum für 'Gültig ab' !", d.TTs.Text)
                                               d.t2_Datum.Text = "31.12.2030"
                                               ' With the end date after the start, the save goes
                                               ' through and the name reaches the Sonder-Afa file.
                                               d.ToolStripButtonSpeichern.PerformClick()
                                               Assert.Contains("Test-Sonderabschreibung", File.ReadAllText(SAFA_Speicherort))
                                               ' the shipped § 7g type is locked
                                               Klick(d.fgSAFA, 1)
                                               ' The delete of the locked row 1 is refused with a
                                               ' message.
                                               d.ToolStripButtonLöschen.PerformClick()
                                               Assert.Contains("Die Afa-Art ist gesperrt und kann daher nicht gelöscht werden.", Ui.Messages)
                                           End Sub)
                   f.SonderAfaToolStripMenuItem.PerformClick() : Fertig()
                   Assert.Contains("Test-Sonderabschreibung", f.Combo4.Items.Cast(Of Object).Select(Function(x) CStr(x)))
                   AmDialog(Of SonderAFA1)(Sub(d)
                                               ' The test type is found by name and deleted in a
                                               ' second dialog session.
                                               Dim r = Enumerable.Range(1, d.fgSAFA.Rows.Count - 1).First(Function(i) CStr(d.fgSAFA(i, 1)) = "Test-Sonderabschreibung")
                                               Klick(d.fgSAFA, r)
                                               d.ToolStripButtonLöschen.PerformClick()
                                           End Sub)
                   f.SonderAfaToolStripMenuItem.PerformClick() : Fertig()
                   ' After that delete the name is gone from both the file and Combo4 once the
                   ' dialog has closed.
                   Assert.DoesNotContain("Test-Sonderabschreibung", File.ReadAllText(SAFA_Speicherort))
                   Assert.DoesNotContain("Test-Sonderabschreibung", f.Combo4.Items.Cast(Of Object).Select(Function(x) CStr(x)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Backup_copies_the_data_folder_and_restore_brings_it_back()
        Ui.Run(Sub()
                   Dim f = Start()
                   Bestand(f)
                   ' With SDatei.txt gone no backup is recorded, so a restore must refuse with a
                   ' message.
                   File.Delete(appdatapath & "\SDatei.txt")
                   f.DatenrücksicherungToolStripMenuItem.PerformClick()
                   Assert.Contains(Ui.Messages, Function(m) m.StartsWith("Eine Datenrücksicherung ist nicht möglich"))
                   Dim ziel = Path.Combine(Path.GetTempPath(), "afa_sicherung")
                   Directory.CreateDirectory(ziel)
                   ' SPfad.txt names the backup target; the backup writes the path of the folder
                   ' it made under that target as the first line of SDatei.txt.
                   File.WriteAllText(appdatapath & "\SPfad.txt", ziel & Environment.NewLine)
                   Ui.PrintAnswer = DialogResult.OK
                   f.DatensicherungToolStripMenuItem.PerformClick()
                   Dim sicherung = File.ReadAllLines(appdatapath & "\SDatei.txt")(0)
                   Assert.StartsWith(ziel, sicherung)
                   ' The backed-up WGDatei1 must match company 1's live asset file text for text.
                   Assert.Equal(File.ReadAllText(WG_Speicherort & "1"), File.ReadAllText(sicherung & "\WGDatei1"))
                   ' The file content is kept before an asset is added, so after the restore the
                   ' live file must equal it again.
                   Dim vorher = File.ReadAllText(WG_Speicherort & "1")
                   NeuesAnlagegut(f, "Nach der Sicherung", "10.01.2024", 60)
                   Speichern(f, "Nach der Sicherung")
                   f.DatenrücksicherungToolStripMenuItem.PerformClick()
                   Assert.Equal(vorher, File.ReadAllText(WG_Speicherort & "1"))
                   ' the list shows the restored assets, and the schedule is built from them
                   Assert.DoesNotContain(Enumerable.Range(1, f.fg.Rows.Count - 1), Function(i) CStr(f.fg(i, 2)) = "Nach der Sicherung")
                   ' The Anlagenspiegel query is run on the restored data, with its dialog filled
                   ' and confirmed from the timer.
                   Pdf(Sub() Berechne(Of AnlagenspiegelAbfrage)(f, 2, Sub(d)
                                                                        d.W_Jahr.Text = "2011"
                                                                        d.rb2.Checked = True : d.combo1.SelectedIndex = 0
                                                                        d.OK_Button.PerformClick()
                                                                    End Sub))
                   ' The temporary backup folder is removed with all its content.
                   Directory.Delete(ziel, True)
               End Sub)
    End Sub

    <Fact>
    Public Sub Movements_are_added_edited_and_deleted()
        Ui.Run(Sub()
                   Dim f = Start()
                   NeuesAnlagegut(f, "Bewegt", "10.01.2024", 60)
                   f.TabA.SelectedIndex = 5
                   Dim buchen = Sub(typ As Integer, datum As String, betrag As Double)
                                    f.ListBox1.SelectedIndex = typ
                                    f.BewDate.Value = CDate(datum)
                                    f.BewBetrag.Value = betrag
                                    f.Button2.PerformClick()
                                End Sub
                   ' A zero amount is refused, and TTs names the missing amount.
                   buchen(0, "01.03.2024", 0)
                   Assert.Equal("Bitte geben Sie einen Betrag ein.", f.TTs.Text)
                   buchen(0, "01.03.2024", 500)
                   buchen(1, "01.02.2024", 300)
                   ' sorted by date
                   Assert.Equal("01.02.2024", CStr(f.fgBew(1, 2)))
                   Assert.Equal("Zugang/Teilzugang", CStr(f.fgBew(2, 1)))
                   Klick(f.fgBew, 2)
                   Assert.Equal(500.0, CDbl(f.BewBetrag.Value))
                   ' With row 2 opened by the click, a new booking of 600 replaces that entry
                   ' instead of adding a third row, as row 2 then shows.
                   buchen(0, "01.03.2024", 600)
                   Assert.Equal(600.0, CDbl(f.fgBew(2, 3)))
                   Klick(f.fgBew, 1)
                   ' Button5 deletes row 1 after confirmation, and the remaining entry moves up to
                   ' row 1.
                   f.Button5.PerformClick()
                   Assert.Contains("Wollen Sie die Bewegung wirklich löschen ?", Ui.Messages)
                   Assert.Equal("01.03.2024", CStr(f.fgBew(1, 2)))
                   Assert.Equal("", f.fgBew(2, 1) & "")
                   Dim r = Speichern(f, "Bewegt")
                   Dim g As New C1FlexGrid()
                   g.LoadGrid(Bew_Speicherort & "1T" & CStr(f.fg(r, 58)), FileFormatEnum.TextComma, FileFlags.AsDisplayed)
                   ' The saved movement file, named from column 58 of row r, holds the same single
                   ' 600 entry.
                   Assert.Equal(600.0, CDbl(g(1, 3)))
                   Assert.Equal("", g(2, 1) & "")
               End Sub)
    End Sub
End Class
