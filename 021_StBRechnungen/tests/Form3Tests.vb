Imports System.IO
Imports System.Reflection
Imports StBRechnungen

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests form3 and its dialogs by driving their controls inside Ui.Run. Parallel runs are disabled
''' because Fehler, the Module1 fields and the recorded Ui messages are shared by every test.
''' </summary>
Public Class Form3Tests

    ' Items of the fee schedules (row - 1): both files hold § 24(1) Nr. 1 (table A, 1/10 to 6/10)
    ' at 19; in the StBVV file § 28 (time fee 30 to 70 €) is 56 and § 35 Nr 1a (table B) is 73.
    Private Const ESt As Integer = 19
    Private Const Zeit As Integer = 56
    Private Const Abschluss As Integer = 73
    ''' <summary>
    ''' Holds an exception thrown inside a dialog callback. Such an exception is raised from a timer
    ''' tick, so it would not reach the test. Geprüft rethrows it once the modal call has returned.
    ''' </summary>
    Private Shared Fehler As Exception
    ''' <summary>
    ''' OnDoubleClick is a protected method, so reflection is the only way to raise the grid's
    ''' double-click. The call runs form3's own handler, as a user's double-click would.
    ''' </summary>
    Private Shared ReadOnly DblClick As MethodInfo = GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic)

    ''' <summary>The program after its start (behind the licence check), cleared through Neu, StBVV chosen.</summary>
    Private Shared Function Start() As form3
        ' The exact-array checks on Ui.Messages depend on Ui starting empty for each test.
        Ui.Reset()
        Dim f = Ui.Show(Of form3)()
        ' Clicking Neu clears the invoice. The Delete_key test checks that the captions of the
        ' total rows survive this.
        f.ToolStripButtonNeu.PerformClick()
        ' Index 0 of Combo3 is the StBVV; index 1 is the StBGebV (until 2012).
        f.Combo3.SelectedIndex = 0
        Return f
    End Function

    ''' <summary>Runs act on the modal dialog T once it shows; closes it if act left it open.</summary>
    Private Shared Sub WhenShown(Of T As Form)(act As Action(Of T))
        ' Cleared first, so a failure left by an earlier dialog is not rethrown for this one.
        Fehler = Nothing
        ' ShowDialog does not return to the caller until the dialog closes. The action must
        ' therefore come from a Forms timer, which ticks in the dialog's own message loop every
        ' 100 ms.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                ' Only a visible modal form of type T counts. Until one exists,
                                ' each tick returns and the polling goes on.
                                Dim d = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal)
                                If d Is Nothing Then Return
                                ' The timer stops before act runs. A tick pumped during act, for
                                ' example while a message box shows, would otherwise run act a
                                ' second time.
                                tm.Stop() : tm.Dispose()
                                Try
                                    act(d)
                                Catch ex As Exception
                                    Fehler = ex
                                End Try
                                ' Closing the dialog ends ShowDialog, so the caller goes on. If
                                ' act leaves the dialog open and nothing closes it, the test
                                ' hangs.
                                If d.Visible Then d.Close()
                            End Sub
        ' The timer starts before the caller opens the dialog, because the opening call blocks.
        tm.Start()
    End Sub

    Private Shared Sub Geprüft()
        ' Wraps the dialog's exception with its message and keeps the original as the inner
        ' exception.
        If Fehler IsNot Nothing Then Throw New Exception("Dialog: " & Fehler.Message, Fehler)
    End Sub

    ''' <summary>Double-clicks an invoice row, so the entry form opens for it, and runs act in it.</summary>
    Private Shared Sub Eintrag(f As form3, row As Integer, act As Action(Of form_Neu))
        ' The order matters: the dialog hook comes first, then the row the handler reads, then the
        ' double-click. The double-click blocks until the entry form closes, and only then is the
        ' result checked.
        WhenShown(act)
        f.fgRe.Row = row
        DblClick.Invoke(f.fgRe, {EventArgs.Empty})
        Geprüft()
    End Sub

    ''' <summary>Takes an item of the schedule at a value typed while another field has focus.</summary>
    Private Shared Sub Position(f As form3, row As Integer, item As Integer, wert As String)
        Eintrag(f, row, Sub(d)
                            ' Focus stays on Combo2, so Gegwert is never entered or left. As the
                            ' trial-mode test shows, leaving Gegwert replaces the typed value with
                            ' 30.000 €.
                            d.Combo2.Focus()
                            d.Combo2.SelectedIndex = item
                            ' The value is typed after the item is chosen. Choosing an item sets
                            ' its minimum value at once (8.000 € for § 24(1) Nr. 1 in the StBVV),
                            ' which would overwrite a value typed earlier.
                            d.Gegwert.Text = wert
                            ' Button2 takes the item into the invoice row; Button3 closes the form
                            ' and leaves the row empty.
                            d.Button2.PerformClick()
                        End Sub)
    End Sub

    ''' <summary>
    ''' Grid cells and number boxes return Object. CDbl fails on an empty cell, so the tests compare
    ''' empty cells with "" instead.
    ''' </summary>
    Private Shared Function N(o As Object) As Double
        Return CDbl(o)
    End Function

    <Fact>
    Public Sub Start_runs_the_licence_check_in_trial_mode_and_installs_the_schedules()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' In trial mode KZOT is False and the status bar reads Testversion.
                   Assert.False(KZOT)
                   Assert.Equal("Testversion", f.ToolStripStatusLabel1.Text)
                   ' Starting writes both schedule files under appdatapath.
                   Assert.True(File.Exists(Ge_StBVV_Speicherort))
                   Assert.True(File.Exists(Ge_StBGebV_Speicherort))
               End Sub)
    End Sub

    <Fact>
    Public Sub Invoice_takes_an_item_and_adds_postage_net_vat_and_gross()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Trial: the value typed is replaced by 30.000 € when the box is left.
                   Eintrag(f, 1, Sub(d)
                                     d.Combo2.SelectedIndex = ESt
                                     ' Here Gegwert gets the focus, unlike in Position. Clicking
                                     ' Button2 then leaves the box, and the trial rule replaces
                                     ' 50.000 by 30.000.
                                     d.Gegwert.Focus()
                                     d.Gegwert.Text = "50000"
                                     d.Button2.PerformClick()
                                 End Sub)
                   Assert.Equal({"In der Testversion werden einige Eingabefelder überschrieben:" & vbCr & "Gegenstandswert = 30.000 €"}, Ui.Messages.ToArray())
                   ' Table A (StBVV) at 30.000 €: 796 €; rate (1 + 6) / 2 = 3,5/10: 278,60 €
                   Assert.Equal(30000, N(f.fgRe(1, 13)))
                   Assert.Equal(278.6, N(f.fgRe(1, 14)), 2)
                   ' Column 13 holds the value, column 14 the fee and column 10 the item's
                   ' paragraph.
                   Assert.Equal("§ 24(1) Nr. 1", f.fgRe(1, 10))
                   ' B2 is the net sum of the fees; with one item it equals that fee.
                   Assert.Equal(278.6, N(f.B2.Value), 2)
                   ' § 16 postage when ticked: 20 % of the fee, at most 20 €
                   f.Check1.Checked = True
                   ' 20 % of 278,60 € is 55,72 €, so the cap of 20 € applies.
                   Assert.Equal(20, N(f.B1.Value), 2)
                   ' 278,60 + 20 = 298,60 € net.
                   Assert.Equal(298.6, N(f.B2.Value), 2)
                   ' The VAT is 19 % of 298,60 € = 56,734 €, shown as 56,73 €.
                   Assert.Equal(56.73, N(f.B3.Value), 2)
                   ' Gross = 298,60 + 56,73 = 355,33 €.
                   Assert.Equal(355.33, N(f.B4.Value), 2)
               End Sub)
    End Sub

    <Fact>
    Public Sub Postage_typed_into_the_emptied_box_gives_the_totals_at_once()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.B1.Focus()
                   ' The existing text is selected and deleted first, so "20" replaces it instead
                   ' of being added to it.
                   f.B1.SelectAll()
                   Ui.Press(f.B1, Keys.Back)
                   Ui.Type(f.B1, "20")
                   ' The postage lands in row 25, column 14, and counts at once: 20 € × 1,19 =
                   ' 23,80 € gross.
                   Assert.Equal(20, N(f.fgRe(25, 14)), 2)
                   Assert.Equal(23.8, N(f.B4.Value), 2)
                   ' An empty status line means the typed postage drew no message.
                   Assert.Equal("", f.TTS.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Items_are_edited_moved_and_deleted_within_24_rows()
        Ui.Run(Sub()
                   Dim f = Start()
                   Position(f, 1, ESt, "10000")   ' A 510 € * 3,5/10 = 178,50 €
                   ' Row 5 is requested but is empty, so the item moves up to row 2, the first
                   ' free row.
                   Position(f, 5, Zeit, "4")      ' an empty row takes the first free one: 4 * 50 € = 200 €
                   Assert.Equal(200, N(f.fgRe(2, 14)), 2)
                   ' edit: the entry form opens with the item's values
                   Eintrag(f, 1, Sub(d)
                                     Assert.Equal(ESt, d.Combo2.SelectedIndex)
                                     Assert.Equal(10000, N(d.Gegwert.Value))
                                     d.Gegwert.Text = "20000"   ' A (up to 22.000) 678 € * 3,5/10 = 237,30 €
                                     d.Button2.PerformClick()
                                 End Sub)
                   Assert.Equal(237.3, N(f.fgRe(1, 14)), 2)
                   ' 237,30 + 200 = 437,30 € net.
                   Assert.Equal(437.3, N(f.B2.Value), 2)
                   f.fgRe.Row = 1
                   ' Runter swaps the selected item with the one below it, and the selection
                   ' follows the item to row 2.
                   f.ToolStripButtonRunter.PerformClick()
                   Assert.Equal(200, N(f.fgRe(1, 14)), 2)
                   Assert.Equal(2, f.fgRe.Row)
                   ' Hoch swaps row 2 back up.
                   f.ToolStripButtonHoch.PerformClick()
                   Assert.Equal(237.3, N(f.fgRe(1, 14)), 2)
                   ' delete moves the rest up and recomputes the totals
                   f.fgRe.Row = 1
                   ' ToolStripButton3 deletes the selected item.
                   f.ToolStripButton3.PerformClick()
                   Assert.Equal(200, N(f.fgRe(1, 14)), 2)
                   ' After the delete the rows below move up, so row 2 is empty.
                   Assert.Equal("", f.fgRe(2, 14))
                   Assert.Equal(200, N(f.B2.Value), 2)
                   ' rows 25 and below hold the totals
                   f.fgRe.Row = 25
                   ' Row 25 and the rows below it hold totals, so a delete there is refused with a
                   ' status message.
                   f.ToolStripButton3.PerformClick()
                   Assert.Equal("Die Zeile kann nicht gelöscht werden.", f.TTS.Text)
                   ' A double-click on row 25 opens no entry form: items are limited to rows 1 to
                   ' 24.
                   DblClick.Invoke(f.fgRe, {EventArgs.Empty})
                   Assert.Equal("Maximale Anzahl an Rechnungspositionen ist erreicht.", f.TTS.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Delete_key_recomputes_the_totals_and_Neu_keeps_their_captions()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Start clears the invoice through Neu: the total rows keep their captions for print and export
                   Assert.Equal("Nettorechnungsbetrag", f.fgRe(26, 9))
                   ' Row 28 holds the gross total and row 26 the net total.
                   Assert.Equal("Gesamtbetrag", f.fgRe(28, 9))
                   Position(f, 1, ESt, "10000")   ' 178,50 €
                   Position(f, 2, Zeit, "4")      ' 200 €
                   Assert.Equal(378.5, N(f.B2.Value), 2)
                   ' The grid needs the focus for the Delete key to reach it.
                   f.fgRe.Focus()
                   f.fgRe.Row = 1
                   ' Delete clears row 1, moves row 2 up and recomputes the totals: 200 € × 1,19 =
                   ' 238 €.
                   Ui.Press(f.fgRe, Keys.Delete)
                   Assert.Equal(200, N(f.fgRe(1, 14)), 2)
                   Assert.Equal(200, N(f.B2.Value), 2)
                   Assert.Equal(238, N(f.B4.Value), 2)
               End Sub)
    End Sub

    <Fact>
    Public Sub Fee_by_old_rules_and_by_StBVV_with_minimum_value()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Combo3.SelectedIndex = 1          ' StBGebV (bis 2012)
                   Position(f, 1, ESt, "30000")       ' old table A 758 € * 3,5/10 = 265,30 €
                   Assert.Equal(265.3, N(f.fgRe(1, 14)), 2)
                   ' The schedule switches back to the StBVV, and the next item uses it.
                   f.Combo3.SelectedIndex = 0
                   Eintrag(f, 2, Sub(d)
                                     d.Combo2.Focus()
                                     d.Combo2.SelectedIndex = ESt
                                     ' the item's minimum value (StBVV 8.000 €) is set at once
                                     Assert.Equal(8000, N(d.Gegwert.Value))
                                     ' Combo1 picks the table; index 0 is table A.
                                     Assert.Equal(0, d.Combo1.SelectedIndex)
                                     ' the law text of the item's paragraph (a placeholder, see README)
                                     Assert.StartsWith("§ 24 StBVV", d.Rt2.Text)
                                     ' table A 433 € * 3,5/10
                                     Assert.Equal(151.55, N(d.Ergebnis.Value), 2)
                                     d.Combo1.SelectedIndex = 1    ' table B at 8.000 €: 97 € * 3,5/10
                                     ' 97 × 0,35 = 33,95 €.
                                     Assert.Equal(33.95, N(d.Ergebnis.Value), 2)
                                     ' Button3 closes the form without taking the item, so row 2
                                     ' stays empty.
                                     d.Button3.PerformClick()
                                 End Sub)
                   Assert.Equal("", f.fgRe(2, 14))
               End Sub)
    End Sub

    <Fact>
    Public Sub Year_end_value_is_taken_into_35_1a()
        Ui.Run(Sub()
                   Dim f = Start()
                   Eintrag(f, 1, Sub(d)
                                     ' The second tab holds the year-end inputs.
                                     d.TabControl1.SelectedIndex = 1
                                     ' output 80.000 € is capped at 5 * balance 10.000 €: (10.000 + 50.000) / 2
                                     d.JL1.Text = "80000"
                                     d.BS1.Text = "10000"
                                     ' Button1 applies the derived value. It switches the item to
                                     ' § 35 Nr 1a (index 73) and sets Gegwert to the 30.000 €
                                     ' worked out above.
                                     d.Button1.PerformClick()
                                     Assert.Equal(Abschluss, d.Combo3.SelectedIndex)
                                     Assert.Equal(30000, N(d.Gegwert.Value))
                                     ' table B (StBVV) at 30.000 €: 181 €; rate (10 + 40) / 2 = 25/10
                                     Assert.Equal(452.5, N(d.Ergebnis.Value), 2)
                                     ' 181 € × 25/10 = 452,50 € goes into row 1.
                                     d.Button2.PerformClick()
                                 End Sub)
                   Assert.Equal(452.5, N(f.fgRe(1, 14)), 2)
               End Sub)
    End Sub

    <Fact>
    Public Sub Firm_rate_is_saved_in_the_schedule_and_reset_to_the_standard()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' The hook is set before the menu click that opens Verwaltung1, because that
                   ' dialog is modal.
                   WhenShown(Of Verwaltung1)(Sub(v)
                                                 ' In fgGG, row index + 1 holds the item whose Combo2
                                                 ' index is index, and column 11 holds the firm rate.
                                                 Assert.Equal("§ 24(1) Nr. 1", v.fgGG(ESt + 1, 1))
                                                 v.fgGG(ESt + 1, 11) = "5/10"
                                                 v.ToolStripButtonSpeichern.PerformClick()
                                                 ' Verwerfen after Speichern closes the dialog. The
                                                 ' saved rate stays in force, as the fee of 398 €
                                                 ' shows.
                                                 v.ToolStripButtonVerwerfen.PerformClick()
                                             End Sub)
                   f.GebührenordnungToolStripMenuItem.PerformClick()
                   Geprüft()
                   Position(f, 1, ESt, "30000")       ' table A 796 € * 5/10
                   Assert.Equal(398, N(f.fgRe(1, 14)), 2)
                   WhenShown(Of Verwaltung1)(Sub(v)
                                                 Assert.Equal("5/10", v.fgGG(ESt + 1, 11))
                                                 ' ToolStripButton1 warns (see the message below) and
                                                 ' overwrites all firm values with the standard ones,
                                                 ' so column 11 is empty again.
                                                 v.ToolStripButton1.PerformClick()
                                                 Assert.Equal("", v.fgGG(ESt + 1, 11))
                                                 v.ToolStripButtonVerwerfen.PerformClick()
                                             End Sub)
                   f.GebührenordnungToolStripMenuItem.PerformClick()
                   Geprüft()
                   Assert.Equal({"Es werden alle Kanzleiwerte unwiderruflich überschrieben mit den Standardwerten und Standardtexten"}, Ui.Messages.ToArray())
                   Position(f, 1, ESt, "30000")
                   ' Back at the standard rate of 3,5/10: 796 € × 0,35 = 278,60 €.
                   Assert.Equal(278.6, N(f.fgRe(1, 14)), 2)
               End Sub)
    End Sub

    <Fact>
    Public Sub Old_schedule_keeps_all_115_matters_through_a_move_and_a_save()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Combo3.SelectedIndex = 1          ' StBGebV (bis 2012)
                   WhenShown(Of Verwaltung1)(Sub(v)
                                                 ' Row 115 holds the last matter of the old schedule.
                                                 Assert.Equal("./. Nachlass", v.fgGG(115, 2))
                                                 v.fgGG.Row = 114
                                                 ' The first Runter swaps rows 114 and 115, so ./.
                                                 ' Nachlass moves to row 114 and the selection
                                                 ' follows to row 115.
                                                 v.ToolStripButtonRunter.PerformClick()
                                                 ' the last matter is not swapped into the hidden row
                                                 v.ToolStripButtonRunter.PerformClick()
                                                 v.ToolStripButtonSpeichern.PerformClick()
                                                 v.ToolStripButtonVerwerfen.PerformClick()
                                             End Sub)
                   f.GebührenordnungToolStripMenuItem.PerformClick()
                   Geprüft()
                   Eintrag(f, 1, Sub(d)
                                     ' Combo2 lists 115 matters: nothing was lost and no hidden
                                     ' row was pulled in. Index 113 is row 114 and index 114 is
                                     ' row 115.
                                     Assert.Equal(115, d.Combo2.Items.Count)
                                     Assert.EndsWith("./. Nachlass", d.Combo2.Items(113))
                                     Assert.EndsWith("erhaltene Anzahlungen (Netto)", d.Combo2.Items(114))
                                     d.Button3.PerformClick()
                                 End Sub)
                   ' Resets the schedule to the standard values, so the moved order is not kept in
                   ' the saved schedule.
                   WhenShown(Of Verwaltung1)(Sub(v) v.ToolStripButton1.PerformClick())
                   f.GebührenordnungToolStripMenuItem.PerformClick()
                   Geprüft()
               End Sub)
    End Sub

    <Fact>
    Public Sub Invoice_is_saved_opened_and_cleared_by_Neu()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim dir = Path.Combine(Path.GetTempPath(), "StBRechnungen.Tests")
                   Directory.CreateDirectory(dir)
                   Dim file = Path.Combine(dir, "Muster.SRe")
                   ' An older file is removed first, so the Exists check proves that this save
                   ' wrote it.
                   If IO.File.Exists(file) Then IO.File.Delete(file)
                   Position(f, 1, ESt, "10000")
                   f.Mandant.Text = "Muster GmbH"
                   f.QE.Text = "Zahlbar sofort"
                   ' Queues the path for the next file dialog to return.
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Assert.True(IO.File.Exists(file))
                   ' Neu clears the items, the client, the totals and the notes.
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal("", f.fgRe(1, 14))
                   Assert.Equal("", f.Mandant.Text)
                   Assert.Equal(0, N(f.B2.Value))
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal(178.5, N(f.fgRe(1, 14)), 2)
                   Assert.Equal("§ 24(1) Nr. 1", f.fgRe(1, 10))
                   Assert.Equal("Muster GmbH", f.Mandant.Text)
                   Assert.Equal("Zahlbar sofort", f.QE.Text)
                   Assert.Equal(178.5, N(f.B2.Value), 2)
                   ' After opening, the status line shows the path of the opened file.
                   Assert.Equal(file, f.TTS.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Invoice_with_notes_longer_than_128_characters_is_saved_and_opened_and_a_128_byte_file_still_opens()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Ui.TestFile("Notizen.SRe")
                   ' 6 × 42 characters + 5 spaces = 257 characters, more than the 128 of one
                   ' record.
                   Dim notiz = String.Join(" ", Enumerable.Repeat("Zahlbar innerhalb von 14 Tagen ohne Abzug.", 6))
                   f.QE.Text = notiz
                   Ui.Files.Enqueue(file)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   ' No message was shown, so the save did not report an error.
                   Assert.Empty(Ui.Messages)
                   f.NeuToolStripMenuItem.PerformClick()
                   Ui.Files.Enqueue(file)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal(notiz, f.QE.Text)
                   ' an invoice written with 128-byte records, 450 cells and then the form fields, opens as before
                   Dim alt = Ui.TestFile("Alt.SRe")
                   ' Writes the older layout itself: file number 9, random access, 128-byte
                   ' records.
                   FileOpen(9, alt, OpenMode.Random, , , 128)
                   For z = 1 To 450
                       FilePutObject(9, "", z)
                   Next
                   ' Record 451 holds Mandant and record 455 holds QE; records 452 to 454 hold a
                   ' number, a Boolean and a string.
                   FilePutObject(9, "Alt GmbH", 451)
                   FilePutObject(9, 0, 452)
                   FilePutObject(9, False, 453)
                   FilePutObject(9, "0", 454)
                   FilePutObject(9, "Zahlbar sofort", 455)
                   FileClose(9)
                   Ui.Files.Enqueue(alt)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal("Alt GmbH", f.Mandant.Text)
                   Assert.Equal("Zahlbar sofort", f.QE.Text)
                   Assert.Equal(alt, f.TTS.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Close_keeps_the_invoice_open_while_the_save_fails_and_ends_once_it_succeeds()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim dir = Path.Combine(Path.GetTempPath(), "StBRechnungen.Weg")
                   Dim file = Path.Combine(dir, "Muster.SRe")
                   Directory.CreateDirectory(dir)
                   Position(f, 1, ESt, "10000")
                   Ui.Files.Enqueue(file)
                   ' Save As makes this file the invoice's path, which closing later saves to
                   ' again.
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   ' the folder is gone when the program saves on closing
                   Directory.Delete(dir, True)
                   ' Yes answers the question whether to save on closing.
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.Close()
                   ' The save into the deleted folder fails, so the form stays open and the
                   ' message starts with "Fehler: ".
                   Assert.True(f.Visible)
                   Assert.StartsWith("Fehler: ", Ui.Messages.Last())
                   Directory.CreateDirectory(dir)
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   ' With the folder restored, the save succeeds and the form closes.
                   f.Close()
                   Assert.False(f.Visible)
                   Assert.True(IO.File.Exists(file))
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_shows_the_preview_of_the_invoice()
        Ui.Run(Sub()
                   Dim f = Start()
                   Position(f, 1, ESt, "10000")
                   ' The button p prints through a preview dialog, whose title Ui.Dialogs records.
                   f.p.PerformClick()
                   Assert.Equal({"Steuerberatergebührenrechner"}, Ui.Dialogs.ToArray())
                   Assert.True(Ui.PreviewPages(0) >= 1)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Excel_export_writes_the_invoice()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' The export writes to Excel_Speicherort with .xls added.
                   Dim file = Excel_Speicherort & ".xls"
                   If IO.File.Exists(file) Then IO.File.Delete(file)
                   Position(f, 1, ESt, "10000")
                   f.ToolStripExcel.PerformClick()
                   ' Mono hands no document to the desktop's opener (README): the program's own message
                   Assert.Equal({"Fehler: Access denied"}, Ui.Messages.ToArray())
                   Dim back = Ui.ReadExcel(file)
                   ' the export grid is the invoice one row down: header in row 1, item in row 2
                   Assert.Equal("Tätigkeit", back(1, 8))
                   ' The item's fee is in row 2, column 13 of the export, one row lower and one
                   ' column to the left of its place in the invoice grid.
                   Assert.Equal(178.5, N(back(2, 13)), 2)
                   ' Row 29 is the gross total, unrounded: 178,50 € × 1,19 = 212,415 €.
                   Assert.Equal(212.415, N(back(29, 13)), 3)
               End Sub)
    End Sub

    <Fact>
    Public Sub Pdf_export_writes_a_pdf()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim file = Excel_Speicherort & ".pdf"
                   If IO.File.Exists(file) Then IO.File.Delete(file)
                   Position(f, 1, ESt, "10000")
                   f.Export.PerformClick()
                   ' In this run the export shows this message; the check below still finds the
                   ' written file.
                   Assert.Equal({"Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
                   ' A PDF file begins with the characters %PDF.
                   Assert.StartsWith("%PDF", IO.File.ReadAllText(file).Substring(0, 4))
               End Sub)
    End Sub

    <Fact>
    Public Sub Tables_viewer_shows_tables_A_to_E_of_both_ordinances()
        Ui.Run(Sub()
                   Dim f = Start()
                   WhenShown(Of Steuerberatertabellen_2013_dll.Form1)(Sub(t)
                                                                          t.Gegwert.Text = "10000"
                                                                          ' The viewer starts on table A of the StBVV: 510 €
                                                                          ' at 10.000 €.
                                                                          Assert.Equal("510,00 €", t.Ergebnis.Text)
                                                                          Assert.Equal(50, t.fg.Rows.Count)
                                                                          ' Combo2 index 1 is the old ordinance (486 €);
                                                                          ' Combo1 index 1 then picks table B (103 €).
                                                                          t.Combo2.SelectedIndex = 1
                                                                          Assert.Equal("486,00 €", t.Ergebnis.Text)
                                                                          t.Combo1.SelectedIndex = 1
                                                                          Assert.Equal("103,00 €", t.Ergebnis.Text)
                                                                          t.Button1.PerformClick()
                                                                      End Sub)
                   f.ToolStripButton1.PerformClick()
                   Geprüft()
               End Sub)
    End Sub
End Class
