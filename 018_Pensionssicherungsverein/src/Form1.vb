''' <summary>
''' Computes, for a yearly contribution, the discounted value of a payment series on each
''' balance-sheet date twice: at the user's interest rate and at a fixed 5.5 percent. It then lists
''' the difference between the two and how that difference changes from year to year. Datcheck
''' checks the inputs first, then Berechnen_Click fills the result grid row by row through
''' Einzelbarwertberechnen and endrundung, which share the fields i, hidat, datum, anzahl and
''' barwert. The inputs are kept in the grid EG, which Eingabedaten fills before every save and
''' öffnen reads back cell by cell. Editing the rate or the interest hides the results until the
''' next calculation.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Path of the current file. Empty means nothing has been opened or saved yet, which makes
    ''' speichern ask for a name and lets the closing code notice a cancelled save dialog.
    ''' </summary>
    Private Dateiname As String
    Private intervz As Integer
    Private intervt As Integer
    Private zahlart As Integer
    Private tage, grenze As Integer
    ''' <summary>
    ''' i is the result row that Einzelbarwertberechnen writes into, so it must be set before each
    ''' call; the loop in Berechnen_Click also uses it as its counter.
    ''' </summary>
    Private z, i, j As Integer
    Private x
    Private RLZ As Integer
    ''' <summary>
    ''' barwert holds the value read back after each KlassikBarwert call and is rounded in place by
    ''' endrundung before it is stored.
    ''' </summary>
    Private abzins, barwert As Single
    Private startdatum As String
    Private rech As Byte = 1
    Private datum As Date
    Private anzahl As Integer = 15
    Private Abstand As Integer = 12
    Private Einheit As Integer = 1
    Private Betrag As Single
    Private Beschreibung As String = "Zahlung"
    Private Stufen As Integer = 1
    ''' <summary>
    ''' Balance-sheet date of the row being computed; it moves forward one year per row.
    ''' </summary>
    Private hidat As Date
    ''' <summary>
    ''' Set once per calculation by monatsletzter from the start date; it then decides whether each
    ''' later yearly date is passed through ultimodatum.
    ''' </summary>
    Private mletzter As Boolean

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Beiträge zu Pensionssicherungsvereinen * beispielsoftware.example"
        ' KeyPreview lets Form1_Keydown see Enter before the focused control does.
        Me.KeyPreview = True
        Me.Location = New Point(0, 0)
        HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\" & "PSVaG.chm"
        Me.Location = New Point(0, 0)
        fg.AllowEditing = False
        GroupBox1.ForeColor = System.Drawing.Color.FromArgb(29, 96, 123)
        ToolTip1.SetToolTip(Rate, "Jährlicher Umlage-Betrag zur Deckung der zu sichernden Anwartschaften aufgrund eingetretener Insolvenzen ")
        ToolTip1.SetToolTip(Bilstichtag, "Bilanzstichtag der Firma : Tag/Monat")
        ToolTip1.SetToolTip(zins, "Zinssatz zur Abdiskontierung der jährlichen Zahlungen in der Handelsbilanz")

        ToolTip1.SetToolTip(fg, "Abdiskontierte Zahlungsreihen auf den Bilanzstichtag für Handelsbilanz und Steuerbilanz. Der Gewinnunterschied ist der Korrekturbetrag, um den der Jahresüberschuss der Handelsbilanz für die Ermittlung des zu versteuernden Einkommens korrigiert werden muss")
        ToolTip1.SetToolTip(combo1, "Genauigkeit bei der Berechnung des Barwertes zum jeweiligen Bilanzstichtag")
        combo1.SelectedIndex = 0
        Call neu()
        ' Vollversionscheck sets Vollversion and Reg, which both the status bar here and
        ' Berechnen_Click read.
        Call Vollversionscheck()
        If Vollversion = False Then
            ToolStripStatusLabel1.Text = "Testversion"
        Else
            ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
        End If
    End Sub

    Private Sub Form1_formclosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' No ends the program at once with End; Yes saves and then lets the closing continue,
        ' unless the save dialog was cancelled.
        x = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." + Chr(13) + Chr(13) + "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
        If x = MsgBoxResult.Cancel Then
            e.Cancel = True
        ElseIf x = MsgBoxResult.No Then
            End
        ElseIf x = MsgBoxResult.Yes Then
            Call speichern()
            ' An empty Dateiname after speichern means the save dialog was cancelled, so the
            ' window stays open.
            If Dateiname = "" Then e.Cancel = True
        End If
    End Sub

    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Enter moves focus to the next control as Tab would, and is then marked handled.
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Call öffnen()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        Call speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        Call speichernunter()
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        EG.Focus()
        Call speichern()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Call neu()
    End Sub

    Private Sub öffnen()
        OpenFileDialog1.Filter = "(*.PSV)|*.PSV"
        Dim result As DialogResult = OpenFileDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
            Dateiname = OpenFileDialog1.FileName
            ' Reads back the positions Eingabedaten writes: rate, date and interest in rows 1 to 3
            ' and the rounding choice in row 5, all in column 2; empty cells leave the current
            ' field value unchanged.
            If EG(1, 2) <> "" Then Rate.Value = EG(1, 2)
            If EG(2, 2) <> "" Then Bilstichtag.Text = EG(2, 2)
            If EG(3, 2) <> "" Then zins.Value = CDbl(EG(3, 2))
            combo1.SelectedIndex = CByte(EG(5, 2))
            ' Results from earlier inputs are hidden so they never appear next to the loaded
            ' values.
            fg.Visible = False
        End If
    End Sub

    Private Sub speichernunter()
        ' Eingabedaten runs first so the grid holds the current field values when it is written.
        Call Eingabedaten()
        SaveFileDialog1.Filter = "(*.PSV)|*.PSV"
        Dim result As DialogResult = SaveFileDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
            Dateiname = SaveFileDialog1.FileName
        End If
    End Sub

    Private Sub speichern()   'Dateiname soll bei "Speichern" dem geöffneten Dokument entsprechen 
        ' With a known file name the file is overwritten without a dialog; otherwise
        ' speichernunter asks for a name.
        If Dateiname <> "" Then
            Call Eingabedaten()
            SaveFileDialog1.FileName = Dateiname
            EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
        Else
            SaveFileDialog1.FileName = ""
            speichernunter()
        End If
    End Sub

    Private Sub neu()
        GroupBox1.Focus()
        Try
            Dateiname = ""
            Rate.Text = ""
            Bilstichtag.Text = "31.12."
            zins.Text = "4"
            combo1.SelectedIndex = 0
            TTs.Text = ""
            fg.Visible = False
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Fixed layout with labels in column 1 and values in column 2 on rows 1, 2, 3 and 5; öffnen
    ''' depends on these exact positions.
    ''' </summary>
    Private Sub Eingabedaten()
        EG(1, 1) = "Jährliche Rate"
        EG(1, 2) = Rate.Value
        EG(2, 1) = "Stichtag"
        EG(2, 2) = Bilstichtag.Text
        EG(3, 1) = "Zinssatz"
        EG(3, 2) = zins.Text
        EG(5, 1) = "Ergebnis runden"
        EG(5, 2) = combo1.SelectedIndex
    End Sub

    Private Sub Rate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rate.TextChanged
        fg.Visible = False
    End Sub

    Private Sub zins_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zins.TextChanged
        fg.Visible = False
    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Call neu()
    End Sub

    Private Sub P_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        Call Druck()
    End Sub

    Private Sub Druck()
        Dim frm As New Druckvorschau
        Cursor = Cursors.WaitCursor
        ' The result grid is handed to the preview before the modal dialog opens, and the form is
        ' disposed only after the dialog closes.
        frm.anzeigen(fg)
        frm.ShowDialog()
        frm.Dispose()
        Cursor = Cursors.Default
    End Sub

    Private Sub Bilstichtag_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bilstichtag.GotFocus
        Bilstichtag.SelectAll()
    End Sub

    Private Sub Bilstichtag_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles Bilstichtag.MaskInputRejected
        Dim datumstext As String
        fg.Visible = False
        ' Only day and month are typed, so the fixed year 2006 is appended to let IsDate judge the
        ' date; for example 29.02. is rejected because 2006 has no 29 February.
        datumstext = Bilstichtag.Text & "2006"
        If IsDate(datumstext) = False Then
            TTs.Text = "Ungültiges Datum"
            Bilstichtag.Text = ""
            Bilstichtag.Focus()
        Else : If TTs.Text = "Ungültiges Datum" Then TTs.Text = ""
        End If
    End Sub

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        GroupBox1.Focus()
        Try
            Datcheck()
            ' Datcheck sets mistake; the calculation stops here if any input failed.
            If mistake = True Then Exit Sub
            If Vollversion = False Then
                ' In the test version the interest field is forced to 10 before any value is
                ' computed.
                zins.Value = 10
                prompt = "In der Testversion werden einige Eingabefelder überschrieben:" + Chr(13) + "Zins = 10%"
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
            End If
            fg.Clear()
            fg2.Clear()
            fg3.Clear()
            With fg
                ' Seventeen rows give a header plus up to 16 dates, which matches the highest
                ' value grenze can take.
                .Rows.Count = 17
                .Cols.Count = 6
                .Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fg(0, 1) = "Bilanzstichtag"
                fg(0, 2) = "Ansatz HB " + zins.Text + "%"
                fg(0, 3) = "Ansatz StB 5,5%"
                fg(0, 4) = "Differenz"
                fg(0, 5) = "Gewinnkorrektur HB"
                fg.Width = 540
                ' A width of 0 hides column 0, so the table starts with the date column.
                .Cols(0).Width = 0
                .Cols(1).Width = 80
                .Cols(2).Width = 110
                .Cols(3).Width = 110
                .Cols(4).Width = 110
                .Cols(5).Width = 110
                .Cols(2).Format = "##,##0.00"
                .Cols(3).Format = "##,##0.00"
                .Cols(4).Format = "##,##0.00"
                .Cols(5).Format = "##,##0.00"
            End With

            ' The first row uses the entered day and month in the fixed year 2006.
            startdatum = Bilstichtag.Text + "2006"
            hidat = CDate(startdatum)
            Call monatsletzter(hidat, mletzter)
            abzins = CSng(zins.Text)
            ' datum and anzahl are reset on every run because the loop below changes both of them.
            datum = CDate("31.03.2007")
            anzahl = 15
            Abstand = 12
            Einheit = 1
            Betrag = CSng(Rate.Text)
            Stufen = 1
            ' Row 1 is computed for the start date before the yearly loop begins.
            i = 1
            Call Einzelbarwertberechnen()
            i = 1
            fg(i, 1) = startdatum
            fg(i, 4) = fg(i, 2) - fg(i, 3)
            ' In the first row the correction equals the whole difference. From row 2 onward it is
            ' the change against the row above; for example, differences of 100 and 130 give a
            ' correction of 30.
            fg(i, 5) = fg(i, 2) - fg(i, 3)
            ' A rate of 50 or less produces only the first row.
            If Rate.Value <= 50 Then
                fg.Select(0, 0, 0, 0)
                fg.Visible = True
                Exit Sub
            Else
                grenze = 15
                Call ZinstagePANGV(hidat, datum, tage)
                ' One extra row, up to 16, is added when ZinstagePANGV reports more than 360 days
                ' between the start date and datum.
                If tage > 360 Then grenze = 16
                For i = 2 To grenze
                    hidat = DateAdd(DateInterval.Year, 1, hidat)
                    If mletzter = True Then
                        Call ultimodatum(hidat)
                    End If
                    Call ZinstagePANGV(hidat, datum, tage)
                    ' When the day count is zero or less, or above 360, the series starts one year
                    ' later with anzahl one lower. Each later row therefore values one payment
                    ' fewer.
                    If tage > 360 Or tage <= 0 Then
                        datum = DateAdd(DateInterval.Year, 1, datum)
                        anzahl = anzahl - 1
                    End If
                    Call Einzelbarwertberechnen()
                    fg(i, 1) = hidat
                    fg(i, 4) = fg(i, 2) - fg(i, 3)
                    fg(i, 5) = fg(i, 4) - fg(i - 1, 4)
                Next i
                TTs.Text = ""
            End If
            fg.Visible = True
            fg.Select(0, 0, 0, 0)
        Catch
            ' Any failure during the calculation only shows fehlertext in the status text.
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' Builds the payment series in fg2 from the shared fields, then values it on hidat twice: once
    ''' at abzins for column 2 and once at "5,5" with 360 for column 3. Each result is rounded by
    ''' endrundung and written to row i.
    ''' </summary>
    Private Sub Einzelbarwertberechnen()
        Call Zahlungsreihe(fg2, datum, Betrag, Beschreibung, anzahl, Abstand, Einheit, Stufen, 0, 0, 0, 0, CStr(0), 1, 1)
        Call KlassikBarwert(fg2, abzins, 0, hidat, rech, barwert, fg3)
        Call endrundung()
        fg(i, 2) = barwert
        Call KlassikBarwert(fg2, "5,5", 360, hidat, rech, barwert, fg3)
        Call endrundung()
        fg(i, 3) = barwert
    End Sub

    Private Sub endrundung()
        ' Index 0 keeps barwert unrounded. Indexes 2 to 4 scale down by 10, 100 or 1000 before
        ' runden and back up afterwards; for example, with index 3, 1234.56 becomes 12.3456 and,
        ' if runden returns 12, the result is 1200.
        If combo1.SelectedIndex = 1 Then
            Call runden(barwert, 0)
        ElseIf combo1.SelectedIndex = 2 Then
            barwert = barwert / 10
            Call runden(barwert, 0)
            barwert = barwert * 10
        ElseIf combo1.SelectedIndex = 3 Then
            barwert = barwert / 100
            Call runden(barwert, 0)
            barwert = barwert * 100
        ElseIf combo1.SelectedIndex = 4 Then
            barwert = barwert / 1000
            Call runden(barwert, 0)
            barwert = barwert * 1000
        End If
    End Sub

    ''' <summary>
    ''' All three inputs are checked rather than stopping at the first error. Each failing field is
    ''' tinted and focused, so the last failing one keeps focus, and mistake tells Berechnen_Click
    ''' to stop.
    ''' </summary>
    Private Sub Datcheck()
        mistake = False
        If Rate.Text = "" Then
            Rate.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            mistake = True
            Rate.Focus()
        Else
            Rate.BackColor = Color.Empty
        End If

        If zins.Text = "" Then
            zins.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            mistake = True
            zins.Focus()
        Else
            zins.BackColor = Color.Empty
        End If

        If IsDate(Bilstichtag.Text + "2006") = False Then
            Bilstichtag.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
            ' An invalid date is replaced with the default 31.12. so the next attempt has a usable
            ' value.
            Bilstichtag.Text = "31.12."
            mistake = True
            Bilstichtag.Focus()
        Else
            Bilstichtag.BackColor = Color.Empty
        End If

        If mistake = True Then TTs.Text = "Fehlerhafte Dateneingaben" Else TTs.Text = ""
    End Sub

    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        ' Home and then Shift+End select the whole text of the focused field before Ctrl+C; the
        ' keystrokes go to whichever control has focus.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        ' Replaces the whole text of the focused field with the clipboard content.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' Cuts the whole text of the focused field.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        Call Druck()
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        ' Works like the closing prompt, but ends the program with End after a successful save; a
        ' cancelled save dialog leaves it running.
        x = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." + Chr(13) + Chr(13) + "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
        If x = MsgBoxResult.Cancel Then
            Exit Sub
        ElseIf x = MsgBoxResult.No Then
            End
        ElseIf x = MsgBoxResult.Yes Then
            Call speichern()
            If Dateiname = "" Then Exit Sub
        End If
        End
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sending F1 lets HelpProvider1 open the help file set in Form1_Load.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

End Class
