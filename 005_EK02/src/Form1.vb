' Computes yearly balance-sheet values for a tax credit or for a surcharge on an equity figure,
' depending on whether r1 or r2 is checked, and books each year's change. Inputs live in form
' controls: Eingabedaten copies them into EG so they can be saved as comma-separated text, and
' öffnen reads them back after neu has reset the defaults. rechnen builds a payment series in fgZ,
' discounts it to successive balance dates with one of two present-value routines, rounds by
' combo2 and fills fgE with values, deltas and booking text. Focus and change handlers set the
' shared datenänderung flag, and saving or loading clears it. The flag drives the prompt shown on
' closing, and any input change also hides GroupBox2 until the next calculation.
Imports System.IO
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Imports C1.Win.C1Input
Imports C1.C1Excel

Public Class Form1
    ''' <summary>
    ''' Holds the payment series that rechnen builds. The Combo3 handler discounts this same series
    ''' again, so rechnen must run before a Combo3 selection produces anything meaningful.
    ''' </summary>
    Dim fgZ As New C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' Receives the discount routines' output for every date after the first in rechnen's loop.
    ''' This keeps the output written to fg for the first date from being overwritten.
    ''' </summary>
    Dim fgP As New C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' An empty value means the data was never saved or neu has just reset it. In that case
    ''' speichern falls through to the save-as dialog.
    ''' </summary>
    Dim Dateiname As String
    Dim inhalt As String
    Dim Index1, index2, index3 As Int32
    ''' <summary>
    ''' Holds the text or selected index captured when a field gets focus. The Leave and LostFocus
    ''' handlers compare the field's current content against it to decide whether the data changed.
    ''' </summary>
    Dim wertalt, comboindexalt As Object
    ''' <summary>
    ''' Set to True by every input handler and cleared only by a successful save, a load or neu.
    ''' Form1_formclosing reads it to decide whether to ask about saving.
    ''' </summary>
    Dim datenänderung As Boolean
    Private tb As TextBox
    Private tk As ComboBox
    ''' <summary>
    ''' Only hi1 is used, as the scaled intermediate value when rechnen rounds to tens, hundreds or
    ''' thousands.
    ''' </summary>
    Dim hi1, hi2, hi3, hi4, hi5, hi6, hi7, hi8 As Double
    Dim dat1, dat2 As Date
    Dim z, i, j As Int32
    ''' <summary>
    ''' speichernunter sets this to True when the save dialog is dismissed and to False when the
    ''' save succeeds. The closing handler reads it to keep the form open.
    ''' </summary>
    Dim abbruch As Boolean = False
    ''' <summary>
    ''' rechnen sets this, and the Combo3 handler reads it again later. That handler therefore uses
    ''' the day threshold from the last calculation, not the current state of Check1.
    ''' </summary>
    Dim mindesttage, lauftage, laufjahre As Int32
    ''' <summary>
    ''' Betrag is the installment amount per payment. Barwert is passed to the discount routines and
    ''' rounded in place afterwards.
    ''' </summary>
    Dim Betrag, Barwert As Double
    ''' <summary>
    ''' Bildat starts as the first balance date and is advanced by one year per row inside rechnen.
    ''' </summary>
    Dim datum, Bildat As Date
    ''' <summary>
    ''' The number of result rows: 12 when r1 is checked, 11 otherwise.
    ''' </summary>
    Dim anz As Int32

    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' This only fires before the focused control sees the key because Form1_Load and öffnen
        ' set KeyPreview. Marking the event handled stops the Enter key from also reaching that
        ' control.
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)  'Eingabe wird als Tastendruck Tab "belohnt"
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Writes the nine input values into column 2 of rows 1 to 9 of EG, in the fixed order that
    ''' öffnen reads back. If you reorder or add a row here, you must make the same change in
    ''' öffnen, or old files will load into the wrong controls.
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            'Eingabedaten eintragen
            EG(1, 2) = EK02.Value
            EG(2, 2) = Bilstichtag.Text
            EG(3, 2) = zins.Value
            EG(4, 2) = Check1.Checked
            EG(5, 2) = Combo1.SelectedIndex
            EG(6, 2) = combo2.SelectedIndex
            EG(7, 2) = r1.Checked
            EG(8, 2) = r2.Checked
            EG(9, 2) = KöGu.Value
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    ''' <summary>
    ''' Saves silently to the known file. If there is no file name yet, it clears the dialog's name
    ''' and delegates to speichernunter, which is where abbruch gets set.
    ''' </summary>
    Private Sub speichern()
        Try
            If Dateiname <> "" Then
                ' The controls must be copied into EG before SaveGrid runs, or the file would hold
                ' the values from the previous save or load.
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed)
                datenänderung = False
            Else
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    ''' <summary>
    ''' Always shows the dialog, even when a file name is already known. abbruch records whether the
    ''' user cancelled, so the closing handler can react.
    ''' </summary>
    Private Sub speichernunter()
        Try
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.EKB)|*.EKB"
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed)
                Dateiname = SaveFileDialog1.FileName
                ' The title bar and status text show the path only after a successful save. neu
                ' later resets the title without the path.
                Me.Text = "EK-02 - /Körperschaftsteuerguthaben-Bilanzierung " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                datenänderung = False
                abbruch = False
            Else
                abbruch = True
            End If
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    ''' <summary>
    ''' Loads the file into EG first and only then resets the controls with neu. Each control is
    ''' then filled from its row of column 2.
    ''' </summary>
    Private Sub öffnen()
        Try
            OpenFileDialog1.Filter = "(*.EKB)|*.EKB"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.TextComma, FileFlags.AsDisplayed)
                'Eingabedaten einlesen
                neu()
                Dateiname = OpenFileDialog1.FileName
                Me.Text = "EK-02 - /Körperschaftsteuerguthaben-Bilanzierung " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                ' Empty cells are skipped so that the defaults set by neu survive, for example in
                ' files written before a field existed.
                If EG(1, 2) <> "" Then
                    EK02.Value = EG(1, 2)
                End If
                If EG(2, 2) <> "" Then
                    Bilstichtag.Text = EG(2, 2)
                End If
                If EG(3, 2) <> "" Then
                    zins.Value = EG(3, 2)
                End If
                If EG(4, 2) <> "" Then
                    Check1.Checked = EG(4, 2)
                End If
                ' The combo indices are converted without an empty check. A blank cell here raises
                ' an exception, so the catch block runs and the remaining fields keep their
                ' defaults.
                Combo1.SelectedIndex = CByte(EG(5, 2))
                combo2.SelectedIndex = CByte(EG(6, 2))
                If EG(7, 2) <> "" Then
                    r1.Checked = EG(7, 2)
                End If
                If EG(8, 2) <> "" Then
                    r2.Checked = EG(8, 2)
                End If
                If EG(9, 2) <> "" Then
                    KöGu.Value = EG(9, 2)
                End If
                ' Assigning the controls above fires the CheckedChanged handlers, which set the
                ' flag to True. It is cleared again here so that a freshly loaded file does not
                ' count as changed.
                datenänderung = False
            End If
        Catch
            TTs.Text = fehlertext
        End Try
        Me.KeyPreview = True 'sonst funzt Hilfe nicht
    End Sub
    ''' <summary>
    ''' Resets every input to its default and forgets the file name. Assigning r1 and Check1 fires
    ''' their CheckedChanged handlers, which set datenänderung back to True after it was cleared
    ''' above.
    ''' </summary>
    Private Sub neu()
        Try
            Me.GroupBox1.Focus()    'Combo direkt anwählbar zu machen
            Me.Text = "EK-02 - /Körperschaftsteuerguthaben-Bilanzierung " & Programmname
            Me.GroupBox2.Visible = False
            datenänderung = False
            Dateiname = ""
            Try
                Me.Combo1.SelectedIndex = 0
                Me.combo2.SelectedIndex = 0
                Me.EK02.Value = 0
                Me.Bilstichtag.Text = "31.12."
                Me.zins.Value = 5.5
                Me.Check1.Checked = True
                Me.r1.Checked = True
                Me.KöGu.Value = 0
                Me.TTs.Text = ""
            Catch
                TTs.Text = fehlertext
            End Try
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        neu()
    End Sub
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        neu()
    End Sub
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' Moving focus first lets the Leave handler of the field being edited run, so its change
        ' is recorded before saving.
        EG.Focus()  'wg Bilanz-Check
        speichern()
    End Sub
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub
    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Moving focus raises the Leave event of the field still being edited. This sets
        ' datenänderung before the flag is tested below.
        Me.combo2.Focus()    'Übergabe der letzten Eingabe-Änderung vor Check !
        Dim Antwort As Object
        Try
            If datenänderung = True Then
                ' Cancel keeps the form open. No ends the whole program at once without saving.
                ' Yes saves, and keeps the form open only if the save-as dialog was dismissed.
                Antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." & Chr(13) & Chr(13) & "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
                If Antwort = MsgBoxResult.Cancel Then
                    e.Cancel = True
                ElseIf Antwort = MsgBoxResult.No Then
                    End
                ElseIf Antwort = MsgBoxResult.Yes Then
                    speichern()
                    If abbruch = True Then  'Dialog zum Speichern wurde abgebrochen
                        e.Cancel = True
                    End If
                End If
            End If
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' Sends Home and then Shift+End to the focused control, which selects its whole line, and
        ' then Ctrl+X cuts that selection. This acts on the full field, not just the selected
        ' part.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub
    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        ' Uses the same select-the-whole-field sequence as the cut handler, then copies with
        ' Ctrl+C.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        ' Selects the entire field first, so the pasted text replaces the field's whole content.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Simulates F1 so that HelpProvider1 opens the help file that Form1_Load configured.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub
    ''' <summary>
    ''' Shares one handler with LostFocus below. Either one marks the data as changed when the text
    ''' differs from the value captured on GotFocus.
    ''' </summary>
    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles KöGu.Leave, EK02.Leave, zins.Leave
        Try
            tb = CType(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                GroupBox2.Visible = False
            End If
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    Private Sub TextBox_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles KöGu.LostFocus, EK02.LostFocus, zins.LostFocus
        Try
            tb = CType(sender, TextBox)
            ' An emptied numeric field is written back as 0 before the comparison. Clearing a
            ' field that held 0 therefore does not count as a change.
            If tb.Text = "" Then
                tb.Text = 0
            End If
            If wertalt <> tb.Text Then
                datenänderung = True
                GroupBox2.Visible = False
            End If
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    ''' <summary>
    ''' Stores the text as it is on entry. Leave and LostFocus compare against this value.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles KöGu.GotFocus, EK02.GotFocus, zins.GotFocus
        Try
            tb = CType(sender, TextBox)
            wertalt = tb.Text
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    Private Sub Bilstichtag_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bilstichtag.GotFocus
        Bilstichtag.SelectAll()
    End Sub
    Private Sub Bilstichtag_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles Bilstichtag.MaskInputRejected
        Try
            Dim str As String
            ' The field holds only day and month, so a fixed year is appended to check whether the
            ' text forms a real date. An invalid text is cleared and keeps the focus. The error
            ' message is removed only if it is the one set here.
            str = Bilstichtag.Text & "2006"
            If IsDate(str) = False Then
                TTs.Text = "Ungültiges Datum"
                Bilstichtag.Text = ""
                Bilstichtag.Focus()
            Else
                If TTs.Text = "Ungültiges Datum" Then
                    TTs.Text = ""
                End If
            End If
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    ''' <summary>
    ''' Stores the index on entry. combo_leave compares the index on exit against it.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.GotFocus, combo2.GotFocus
        Try
            tk = CType(sender, ComboBox)
            comboindexalt = tk.SelectedIndex
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.Leave, combo2.Leave
        Try
            tk = CType(sender, ComboBox)
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                GroupBox2.Visible = False
            End If
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    ''' <summary>
    ''' Builds the result table fgE. It computes the installment amount, picks the first balance
    ''' date, discounts the series for that date and each following year, rounds each value and then
    ''' derives the per-year payment, the change in value and the booking text.
    ''' </summary>
    Private Sub rechnen()
        Try
            Dim Z As Int32
            Dim Zahlungsbeginn As Date
            Zahlungsbeginn = "30.09.2008"
            ' Visual Basic ignores case, so this assigns the local Z declared above, not the field
            ' z.
            z = 10
            fgZ.Clear()
            fgE.Clear()
            fgE.Rows.Count = 20
            If r1.Checked = True Then
                ' When r1 is checked, the installment is a tenth of the KöGu value. For example,
                ' 12,000 gives 1,200.
                Betrag = KöGu.Value / 10
            End If
            If r2.Checked = True Then
                ' When r2 is checked, the amount is 3 % of EK02 and drops to zero unless it
                ' exceeds 1,000, then a tenth is taken. For example, 50,000 gives 1,500 and then
                ' 150. 30,000 gives 900, which is set to 0.
                Betrag = EK02.Value * 0.03
                If Betrag <= 1000 Then
                    Betrag = 0
                End If
                Betrag = Betrag / 10
            End If
            If r1.Checked = True Then
                anz = 12
                ' The entered day and month are joined with a fixed year and compared against a
                ' fixed cutoff string, which Visual Basic converts to a date under the current
                ' culture. A date after the cutoff moves back one year, so the first row is the
                ' last balance date on or before the cutoff. The r2 branch uses a year later.
                datum = CDate(Bilstichtag.Text & "2007")
                If datum <= "30.09.2007" Then
                    Bildat = datum
                Else
                    Bildat = DateAdd("yyyy", -1, datum)
                End If
            Else
                anz = 11
                datum = CDate(Bilstichtag.Text & "2008")
                If datum <= "30.09.2008" Then
                    Bildat = datum
                Else
                    Bildat = DateAdd("yyyy", -1, datum)
                End If
            End If
            ' Fills fgZ with the payment series, starting at the fixed payment date. Every later
            ' discounting, including the one in the Combo3 handler, reads from this series.
            Zahlungsreihe(fgZ, Zahlungsbeginn, Betrag, "Zahlung", 10, 12, 1, 1, 0, 0, 0, 0, 0, 0, 1)
            ' Index 0 selects KlassikBarwert_Erweitert with a 360-day threshold, and any other
            ' index selects BarwertISMABar with 365 days. When Check1 is cleared, the threshold is
            ' 0 for both. The first date's detailed output goes to fg.
            If Combo1.SelectedIndex = 0 Then
                If Check1.Checked = True Then
                    mindesttage = 360
                Else
                    mindesttage = 0
                End If
                KlassikBarwert_Erweitert(fgZ, zins.Value, mindesttage, Bildat, 1, 1, Barwert, fg)
            Else
                If Check1.Checked = True Then
                    mindesttage = 365
                Else
                    mindesttage = 0
                End If
                BarwertISMABar(fgZ, zins.Value, mindesttage, Bildat, 1, 1, Barwert, fg)
            End If
            ' Index 0 rounds to cents and index 1 to whole units. Indices 2 to 4 scale down by 10,
            ' 100 or 1,000, have runden work on the quotient with no decimals and scale back up.
            ' For example, with index 2, 1,234.56 becomes 123.456, which comes out as 1,230 after
            ' the round trip.
            Select Case combo2.SelectedIndex
                Case Is = 0
                    runden(Barwert, 2)
                Case Is = 1
                    runden(Barwert, 0)
                Case Is = 2
                    hi1 = Barwert / 10
                    runden(hi1, 0)
                    Barwert = 10 * hi1
                Case Is = 3
                    hi1 = Barwert / 100
                    runden(hi1, 0)
                    Barwert = 100 * hi1
                Case Is = 4
                    hi1 = Barwert / 1000
                    runden(hi1, 0)
                    Barwert = 1000 * hi1
            End Select

            fgE(1, 1) = Bildat
            fgE(1, 2) = Barwert
            ' Each later row moves the balance date forward one year and repeats the discounting
            ' and rounding. This block must stay identical to the rounding above, or the first row
            ' would be rounded differently from the rest.
            For i = 2 To anz
                Bildat = DateAdd("yyyy", 1, Bildat)
                If Combo1.SelectedIndex = 0 Then
                    KlassikBarwert_Erweitert(fgZ, zins.Value, mindesttage, Bildat, 1, 1, Barwert, fgP)
                Else
                    BarwertISMABar(fgZ, zins.Value, mindesttage, Bildat, 1, 1, Barwert, fgP)
                End If
                Select Case combo2.SelectedIndex
                    Case Is = 0
                        runden(Barwert, 2)
                    Case Is = 1
                        runden(Barwert, 0)
                    Case Is = 2
                        hi1 = Barwert / 10
                        runden(hi1, 0)
                        Barwert = 10 * hi1
                    Case Is = 3
                        hi1 = Barwert / 100
                        runden(hi1, 0)
                        Barwert = 100 * hi1
                    Case Is = 4
                        hi1 = Barwert / 1000
                        runden(hi1, 0)
                        Barwert = 1000 * hi1
                End Select

                fgE(i, 1) = Bildat
                fgE(i, 2) = Barwert
            Next
            For i = 1 To anz
                Dat1 = fgE(i, 1)
                ' A payment is booked only in rows whose balance date is on or after the fixed
                ' payment start. Earlier rows show 0 in column 3.
                If Dat1 >= "30.09.2008" Then
                    fgE(i, 3) = Betrag
                Else
                    fgE(i, 3) = 0
                End If
                ' Column 4 holds the full value in the first row and the year-on-year change after
                ' that. Column 5 adds the payment. For example, values of 9,000 then 9,400 with a
                ' payment of 1,200 give a change of 400 and an effect of 1,600 in row 2.
                If i = 1 Then
                    fgE(i, 4) = fgE(i, 2)
                Else
                    fgE(i, 4) = fgE(i, 2) - fgE(i - 1, 2)
                End If
                fgE(i, 5) = fgE(i, 3) + fgE(i, 4)
                runden(fgE(i, 5), 2)
                runden(fgE(i, 3), 2)
                ' Booking texts use the first row's full value, then each later row's combined
                ' effect. The second booking is written only when a payment falls in that row.
                If r1.Checked = True Then
                    If i = 1 Then
                        fgE(i, 6) = "So. Ford. an Erträge aus Steuern " & fgE(i, 2)
                    Else
                        fgE(i, 6) = "So. Ford. an Erträge aus Steuern " & fgE(i, 5)
                    End If

                    If fgE(i, 3) <> 0 Then
                        fgE(i, 7) = "Bank an So. Ford. " & fgE(i, 3)
                    End If
                End If
                If r2.Checked = True Then
                    If i = 1 Then
                        fgE(i, 6) = "Steueraufwand an So. Vbdlk. " & fgE(i, 2)
                    Else
                        fgE(i, 6) = "Steueraufwand an So. Vbdlk. " & fgE(i, 5)
                    End If
                    If fgE(i, 3) <> 0 Then
                        fgE(i, 7) = "So. Vbdlk. an Bank " & fgE(i, 3)
                    End If
                End If
            Next i
            ' Clearing the list resets its selection, so setting index 0 raises
            ' SelectedIndexChanged. That fills fg for the first balance date.
            Combo3.Items.Clear()
            For i = 1 To anz
                Combo3.Items.Add(fgE(i, 1))
            Next i
            Combo3.SelectedIndex = 0

            ' Cutting the row count to the header plus anz removes the spare rows created at the
            ' start of the method.
            fgE.Rows.Count = 1 + anz
            fgE.Cols.Count = 8
            fgE(0, 1) = "Bilanzstichtag"
            fgE(0, 2) = "Bilanzsansatz"
            fgE(0, 3) = "Zahlungen im WJ"
            fgE(0, 4) = "Delta Barwert"
            fgE(0, 5) = "Steuereffekt"
            fgE(0, 6) = "Buchungssatz 1"
            fgE(0, 7) = "Buchungssatz 2"

            ' Column 0 is hidden by giving it zero width, and the formats below apply the
            ' thousands separator and two decimals to the amount columns.
            fgE.Cols(0).Width = 0
            fgE.Cols(1).Width = 100
            fgE.Cols(2).Width = 100
            fgE.Cols(3).Width = 100
            fgE.Cols(4).Width = 100
            fgE.Cols(5).Width = 100
            fgE.Cols(6).Width = 250
            fgE.Cols(7).Width = 150


            fgE.Width = 922 'Versionsspezifisch
            fgE.Cols(2).Format = "##,##0.00"
            fgE.Cols(3).Format = "##,##0.00"
            fgE.Cols(4).Format = "##,##0.00"
            fgE.Cols(5).Format = "##,##0.00"
            fgE.Rows(0).TextAlign = TextAlignEnum.CenterCenter 'grid: mitte=4, links=1, rechts=7
            fgE.Select(0, 0, 0, 0)
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        combo2.Focus()    'Übergabe der letzten Eingabe-Änderung vor Check ! Die Grid-Focüssierung funzt nicht.
        ' Without a full license, the rate is overwritten with 10 before rechnen runs, so the
        ' calculation uses that rate.
        If Vollversion = False Then
            zins.Value = 10
            prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Zinssatz = 10%"
            reply = MsgBox(prompt, 0, "OK")
        End If
        rechnen()
        ' The results stay visible only until the next input change, because every change handler
        ' hides GroupBox2 again.
        GroupBox2.Visible = True
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            KeyPreview = True

            Location = New Point(0, 0) 'wg 1280'er Auflösung

            'Anlegen und Prüfen des Datenverzeichnisses
            If System.IO.File.Exists(appdatapath) = True Then
            Else
                Dim di As New IO.DirectoryInfo(appdatapath)
                di.Create()

            End If
            ToolTip1.SetToolTip(GroupBox1, "Autor:" & Chr(13) & "Dipl.-Kfm. Steuerberater Max Mustermann" & Chr(13) & "www.steuerprogramm.example")
            ToolTip1.SetToolTip(KöGu, "Körperschaftsteuerguthaben, das am 31.12.2006 letzmalig festgestellt wurde.")
            ToolTip1.SetToolTip(EK02, "EK02, das am 31.12.2006 letzmalig festgestellt wurde." & Chr(13) & "Die Nachsteuer beträgt 3% - verteilt auf 10 Jahre." & Chr(13) & "Eine Nachsteuer ist nur festzusetzen, wenn der Betrag 1000 € übersteigt." & Chr(13) & Chr(13) & _
            "Der Körperschaftsteuererhöhungsbetrag beträgt 3/100 des EK 02 – Bestandes, der am 31.12.2006 festgestellt wurde. Er ist begrenzt auf den Betrag, der sich ergebne würde," & Chr(13) & "wenn die Körperschaft ihr am 31.12.2006 bestehendes Eigenkapital laut Steuerbilanz für eine Ausschüttung verwenden würde." & Chr(13) & "Ein Körperschaftsteuererhöhungsbetrag ist nur festzusetzen, wenn er 1000 € übersteigt.")
            ToolTip1.SetToolTip(Bilstichtag, "Der Bilanzstichtag des Unternehmens im Fomat Monat/Jahr  : (mm/jj)")
            ToolTip1.SetToolTip(zins, "Der Zinssatz in %, mit dem der Barwert (Bilanzansatz) berechnet werden soll." & Chr(13) & "In der Steuerbilanz beträgt der vorgeschriebene Zinssatz 5,5%")

            ToolTip1.SetToolTip(Check1, "Der Abzinsungsfaktor beträgt 1, wenn die Restlaufzeit nicht größer als 1 Jahr ist.")
            ToolTip1.SetToolTip(Combo1, "Für die Abzinsung stehen die deutsche Methode (360-Tage je Jahr) und die AIDB-ISMA - Methode zur Verfügung. Die Ergebnisse differieren marginal.")


            ToolTip1.SetToolTip(r1, "Es werden die Bilanzansätze für das zu bilanzierende Körperschaftsteuerguthaben berechnet.")
            ToolTip1.SetToolTip(r2, "Es werden die Bilanzansätze für das zu bilanzierende EK 02 berechnet.")

            ' MenuItem für Hilfe auf *.chm unter Anpassung des Pfades mit "App-Pfad" einrichten.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Köhilfe.chm"

            'Automatische Feldbelegungen
            neu()

            Vollversionscheck()
            If Vollversion = False Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else  'Statuszeile
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If

        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    ''' <summary>
    ''' Opens a maximized landscape print preview of fgE. The header and footer come from docname
    ''' and Fußzeile, so Druckformatierung must run first, and the file name is placed above the
    ''' footer text.
    ''' </summary>
    Private Sub drucken()
        Try
            Dim p As Printing.PrintDocument = fgE.PrintParameters.PrintDocument
            Dim pd = fgE.PrintParameters.PrintPreviewDialog
            pd.Text = "EK-02 - /Körperschaftsteuerguthaben-Bilanzierung "
            pd.StartPosition = FormStartPosition.Manual
            pd.WindowState = FormWindowState.Maximized
            fgE.Select(0, 0, 0, 0)
            fgE.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            With p.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = True
            End With
            Kopfzeile = docname
            fgE.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Dateiname + vbLf + Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same preview setup as drucken, but for fg, which holds the output for the balance date last
    ''' chosen in Combo3.
    ''' </summary>
    Private Sub Drucken2()
        Try
            Dim p As Printing.PrintDocument = fg.PrintParameters.PrintDocument
            Dim pd = fg.PrintParameters.PrintPreviewDialog
            pd.Text = "EK-02 - /Körperschaftsteuerguthaben-Bilanzierung "
            pd.StartPosition = FormStartPosition.Manual
            pd.WindowState = FormWindowState.Maximized
            fg.Select(0, 0, 0, 0)

            fg.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            With p.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = True
            End With
            Kopfzeile = docname
            fg.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Dateiname + vbLf + Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click

    End Sub
    ''' <summary>
    ''' r1 and r2 act as an exclusive pair: each handler enables KöGu or EK02 so that only the input
    ''' used by the selected case is editable.
    ''' </summary>
    Private Sub r1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r1.CheckedChanged
        Try
            datenänderung = True
            GroupBox2.Visible = False
            If r1.Checked = True Then
                KöGu.Enabled = True
                EK02.Enabled = False
            Else
                KöGu.Enabled = False
                EK02.Enabled = True
            End If
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    Private Sub r2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r2.CheckedChanged
        Try
            datenänderung = True
            GroupBox2.Visible = False
            If r2.Checked = True Then
                KöGu.Enabled = False
                EK02.Enabled = True
            Else
                KöGu.Enabled = True
                EK02.Enabled = False
            End If
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    ''' <summary>
    ''' Repeats the discounting for the row chosen in Combo3. It uses the series and mindesttage
    ''' from the last rechnen, and the index is shifted by one because fgE's data starts at row 1.
    ''' </summary>
    Private Sub Combo3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        Try
            fg.Clear()
            If Combo1.SelectedIndex = 0 Then
                KlassikBarwert_Erweitert(fgZ, zins.Value, mindesttage, fgE(Combo3.SelectedIndex + 1, 1), 1, 1, Barwert, fg)

            Else
                BarwertISMABar(fgZ, zins.Value, mindesttage, fgE(Combo3.SelectedIndex + 1, 1), 1, 1, Barwert, fg)
            End If
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged
        Try
            datenänderung = True
            GroupBox2.Visible = False
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    Private Sub BilanzansätzeGesamtübersichtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BilanzansätzeGesamtübersichtToolStripMenuItem.Click
        Druckformatierung()
        drucken()

    End Sub
    Private Sub HerleitungBilanzansatzToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HerleitungBilanzansatzToolStripMenuItem.Click
        Druckformatierung()
        Drucken2()
    End Sub
    Private Sub p_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.ButtonClick
        Druckformatierung()
        drucken()
    End Sub
    Private Sub ToolStripExcel_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.ButtonClick
        Try
            Druckformatierung()
            ' Overwrites the footer set by Druckformatierung using Excel header and footer codes.
            ' &L and &R mark the left and right sections, &D inserts the date, and &P/&N insert
            ' the page number and page count. The order therefore matters.
            Fußzeile = "&L" & Dateiname & Chr(13) & Fußtext & Chr(13) & "&D&RSeite: &P/&N"
            Kopfzeile = docname
            Excel_Export(fgE, Excel_Speicherort, False)
            fgE.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub BilanzansätzeGesamtübersichtToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BilanzansätzeGesamtübersichtToolStripMenuItem1.Click
        Try
            Druckformatierung()
            Fußzeile = "&L" & Dateiname & Chr(13) & Fußtext & Chr(13) & "&D&RSeite: &P/&N"
            Kopfzeile = docname
            Excel_Export(fgE, Excel_Speicherort, False)
            fgE.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub HerleitungBilanzansatzToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HerleitungBilanzansatzToolStripMenuItem1.Click
        Try
            Druckformatierung()
            Fußzeile = "&L" & Dateiname & Chr(13) & Fußtext & Chr(13) & "&D&RSeite: &P/&N"
            Kopfzeile = docname
            Excel_Export(fg, Excel_Speicherort, False)
            fg.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Marks a page break after every 40 rows. r starts at 1 and counts only rows with a height
    ''' above 0, so the 39th visible row gets the "*" marker.
    ''' </summary>
    Private Sub BilanzansätzeGesamtübersichtToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BilanzansätzeGesamtübersichtToolStripMenuItem2.Click
        Try
            Dim r, c, j, k As Integer
            r = 1
            TTs.BackColor = System.Drawing.Color.Empty
            fgE.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor
            Dim pagebreak As Integer = 40

            c = fgE.Cols.Count
            For j = fgE.Rows.Fixed To fgE.Rows.Count - 1
                If (fgE.Rows(j).Height > 0) Then r += 1
                fgE.Rows(j).UserData = IIf(r Mod pagebreak = 0, "*", Nothing)
            Next
            ' k never reaches c, so only a column index of 0 could satisfy the test.
            For k = fgE.Cols.Fixed To fgE.Cols.Count - 1
                fgE.Cols(k).UserData = IIf(k Mod c = 0, "*", Nothing)
            Next
            Druckformatierung()
            ' Druckformatierung must run before this call, because the PDF takes its title from
            ' docname and its footer from Dateiname and Fußzeile.
            Dim pm = New FlexPdfCreator(fgE, docname, Dateiname + vbLf + Fußzeile, True)
            pm.Save(1)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the shared title and a footer made of Fußtext plus today's date in short format. Every
    ''' print and export path calls this first, and the Excel paths then replace the footer.
    ''' </summary>
    Private Sub Druckformatierung()
        Try
            docname = "EK-02 - /Körperschaftsteuerguthaben-Bilanzierung "
            Fußzeile = Fußtext & vbLf & Format(Date.Now, "d")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same PDF export of fgE as BilanzansätzeGesamtübersichtToolStripMenuItem2_Click, with the
    ''' same page-break marking.
    ''' </summary>
    Private Sub Export_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Export.ButtonClick
        Try
            Dim r, c, j, k As Integer
            r = 1
            TTs.BackColor = System.Drawing.Color.Empty
            fgE.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor
            Dim pagebreak As Integer = 40

            c = fgE.Cols.Count
            For j = fgE.Rows.Fixed To fgE.Rows.Count - 1
                If (fgE.Rows(j).Height > 0) Then r += 1
                fgE.Rows(j).UserData = IIf(r Mod pagebreak = 0, "*", Nothing)
            Next
            For k = fgE.Cols.Fixed To fgE.Cols.Count - 1
                fgE.Cols(k).UserData = IIf(k Mod c = 0, "*", Nothing)
            Next
            Druckformatierung()
            Dim pm = New FlexPdfCreator(fgE, docname, Dateiname + vbLf + Fußzeile, True)
            pm.Save(1)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same PDF export, applied to fg. This is the output for the balance date last chosen in
    ''' Combo3.
    ''' </summary>
    Private Sub HerleitungBilanzansatzToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HerleitungBilanzansatzToolStripMenuItem2.Click
        Try
            Dim r, c, j, k As Integer
            r = 1
            TTs.BackColor = System.Drawing.Color.Empty
            fg.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor
            Dim pagebreak As Integer = 40

            c = fg.Cols.Count
            For j = fg.Rows.Fixed To fg.Rows.Count - 1
                If (fg.Rows(j).Height > 0) Then r += 1
                fg.Rows(j).UserData = IIf(r Mod pagebreak = 0, "*", Nothing)
            Next
            For k = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(k).UserData = IIf(k Mod c = 0, "*", Nothing)
            Next
            Druckformatierung()
            Dim pm = New FlexPdfCreator(fg, docname, Dateiname + vbLf + Fußzeile, True)
            pm.Save(1)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the overview table fgE after setting the title and footer.
    ''' </summary>
    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        Druckformatierung()
        drucken()
    End Sub
    ''' <summary>
    ''' Prints fg, the output for the balance date last chosen in Combo3.
    ''' </summary>
    Private Sub DruckenHerleitungBilanzansatzToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenHerleitungBilanzansatzToolStripMenuItem.Click
        Druckformatierung()
        Drucken2()
    End Sub
End Class
