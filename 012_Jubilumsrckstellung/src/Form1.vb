''' <summary>
''' Computes a jubilee provision from an entry date, a balance-sheet date, a jubilee length in years
''' and a bonus amount, for tax balance (combo index 0) or commercial balance (index 1).
''' Berechnen_Click validates the inputs through datcheck, converts the service period into rounded
''' 360-day years, and reads a factor per 1,000 from the table grid fgT, interpolating between table
''' columns. It then writes a breakdown into the result grid fgR. Focus handlers compare each field
''' against a value captured on GotFocus, set the shared flag datenänderung and hide the results, so
''' printing and export work only after a fresh calculation. Inputs are saved to and loaded from
''' .JRS files through cells of the grid EG, and Änderungscheck asks about unsaved edits before New,
''' Exit and closing.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Set True by the focus handlers when a field differs from its GotFocus snapshot, and cleared
    ''' by a completed save, open, reset or a declined save prompt; FormClosing cancels the close
    ''' while it is still True.
    ''' </summary>
    Private datenänderung As Boolean
    ''' <summary>
    ''' Set True when the Save As dialog is cancelled and False after a successful Save As.
    ''' </summary>
    Private abbruch As Boolean = False
    ''' <summary>
    ''' Result of datcheck, read by Berechnen_Click and Änderungscheck; datcheck sets it to False
    ''' first and back to True only when every check passes.
    ''' </summary>
    Private datok As Boolean = True
    ''' <summary>
    ''' An empty value means the data has no file yet, so speichern falls through to the Save As
    ''' dialog.
    ''' </summary>
    Private Dateiname, inhalt As String
    Private i, j, z As Integer
    Dim loctoParseExact As Date

    Dim zulässig() As String = {"ddMMyyyy", "ddMMyy", "dd.MM.yy", "dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "dd.M.yyyy", _
                               "dd.M.yy", "d.MM.yyyy", "d.MM.yy"}
    ''' <summary>
    ''' Values captured on GotFocus so that Leave/LostFocus can tell whether the user actually
    ''' changed a field; checkindexalt is not used.
    ''' </summary>
    Private wertalt, comboindexalt, checkindexalt As Object
    Private tb As TextBox
    Private tk As ComboBox
    Private tc As CheckBox
    Private Abstand As Integer
    Private fgEff As New C1.Win.C1FlexGrid.C1FlexGrid
    Private effektivzins As Double
    Private hi1, hi2, hi3 As Double
#Region "Start Programm + Menüfunktionen"
    '--------------------------------------------------------------------------------------------------------------'
    '                                       Start Programm + Menüfunktionen                                        '
    '--------------------------------------------------------------------------------------------------------------'


    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click

        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click

        speichernunter()

    End Sub

    ''' <summary>
    ''' Saves to the current file without a dialog when one is known, and otherwise delegates to
    ''' speichernunter. An exception only shows its message in TTs and leaves datenänderung
    ''' unchanged.
    ''' </summary>
    Private Sub speichern()

        Try
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                ' The grid EG is the file format: Eingabedaten has just copied the form fields
                ' into its cells, and the grid is written in Excel format.
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, _
                                        C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                datenänderung = False        'War schon gespeichert

            Else
                ' Clears the dialog's file name so Save As does not suggest a stale name.
                SaveFileDialog1.FileName = ""
                speichernunter()

            End If
            Exit Sub

        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Copies the inputs into EG and then asks for a .JRS target. On OK it remembers the path in
    ''' Dateiname, shows it in the caption and status text, and clears datenänderung.
    ''' </summary>
    Private Sub speichernunter()
        Try
            Eingabedaten()
            'nunmehr die Datei aus dem Grid sichern
            SaveFileDialog1.Filter = "(*.JRS)|*.JRS"       'Schont die Platte: Nur lesbare Dateien anzeigen!
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                Dateiname = SaveFileDialog1.FileName
                Text = "Jubiläumsrückstellung " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                datenänderung = False        'War schon gespeichert
                abbruch = False

            Else
                ' datenänderung stays True here, so Änderungscheck treats the data as unsaved and
                ' FormClosing keeps the form open.
                abbruch = True

            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message

        End Try

    End Sub

    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Änderungscheck()
        ' Änderungscheck has already asked the user, so the close is cancelled only if unsaved
        ' changes remain, for example after a cancelled or failed save.
        e.Cancel = datenänderung
    End Sub

    ''' <summary>
    ''' Stores the five inputs in column 2, rows 1 to 5 of EG; öffnen reads the same cells back in
    ''' the same order, so both methods must change together.
    ''' </summary>
    Private Sub Eingabedaten()

        Try
            With EG
                ' The combo index is stored rather than its text; öffnen restores it with CByte.
                .Item(1, 2) = combo1.SelectedIndex
                .Item(2, 2) = FirmDat.Text
                .Item(3, 2) = Bildat.Text
                .Item(4, 2) = J_Jahre.Value
                .Item(5, 2) = Betrag.Value
            End With

        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a .JRS file, rejects other extensions, loads the file into EG and then
    ''' pushes the cells filled by Eingabedaten back into the form controls.
    ''' </summary>
    Private Sub öffnen()
        Dim temp As Object

        EG.Focus()
        Try
            Me.KeyPreview = True
            'Zuerst Dateityp checken
            OpenFileDialog1.Filter = "(*.JRS)|*.JRS"       'Schont die Platte: Nur lesbare Dateien anzeigen!
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Dateityp checken
                temp = OpenFileDialog1.FileName
                ' Compares the last four characters of the path with ".JRS", ignoring their letter case.
                temp = UCase(Mid(temp, Len(temp) - 3, 4))
                ' A wrong extension is reported in salmon colour and nothing is loaded.
                If temp <> ".JRS" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .JRS sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                Else
                    TTs.BackColor = Color.Empty
                End If

                ' Loading replaces the whole content of EG, so the cells read below must be those
                ' written by Eingabedaten.
                EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                Dateiname = OpenFileDialog1.FileName
                Text = "Jubiläumsrückstellung " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                combo1.SelectedIndex = CByte(EG.Item(1, 2))
                FirmDat.Text = EG.Item(2, 2)
                Bildat.Text = EG.Item(3, 2)
                J_Jahre.Value = EG.Item(4, 2)
                Betrag.Value = EG.Item(5, 2)
                ' The values just loaded match the file, so the form counts as unchanged.
                datenänderung = False        'War schon gespeichert

            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
            Exit Sub
        End Try

        Me.KeyPreview = True
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click

        EG.Focus()
        speichern()
    End Sub
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
        ' The result area belongs to the previous inputs and is hidden once new data is loaded.
        Ausblenden()
    End Sub
    ''' <summary>
    ''' Resets the form to a new, unnamed calculation with default inputs: the entry date today, the
    ''' balance-sheet date at 31 December of the current year, a 10-year jubilee, amount 0 and tax
    ''' balance. It also hides the result area and clears the status text.
    ''' </summary>
    Private Sub leeren()
        '-----------------------------Entfernt alle Fehlermeldungen, Hintergrundmarkierungen und Editorfelder aus dem Form--'
        Try
            EG.Focus()
            Ausblenden()            'Rufe Ausblendefunktion auf.

            Text = "Jubiläumsrückstellung " & Programmname
            datenänderung = False   'Zunächst wieder initialisieren
            Dateiname = ""          'dito
            FirmDat.Value = Today   'Eingabemaske von Anfang an füllen!
            ' CDate turns this day.month.year text into a date using the current culture, as it
            ' does for the other date literals in this form.
            Bildat.Value = CDate("31.12." & Year(Today))
            J_Jahre.Value = 10
            Betrag.Value = 0
            combo1.SelectedIndex = 0

            TTs.BackColor = Color.Empty
            TTs.Text = ""


        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Initialises the form, prepares the program data folder, loads the jubilee table into fgT and
    ''' sets the tooltips and the help file. Any exception is swallowed by the empty Catch.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim speicher1, speicher2 As String



        Try
            KeyPreview = True   'Für Help!
            'Eingabefelder von Anfang an füllen
            leeren()

            'Überprüfen, ob Programmverzeichnis existiert
            If IO.File.Exists(appdatapath) Then
            Else
                ' IO.File.Exists returns False for a folder, so this branch runs on every start;
                ' DirectoryInfo.Create leaves an existing folder unchanged.
                Dim di = New IO.DirectoryInfo(appdatapath)
                di.Create()
            End If

            'Übertragen der Tafeldatei an den Programm-Speicherort

            speicher1 = My.Application.Info.DirectoryPath & "\J_Tafel.xls"
            speicher2 = appdatapath & "\J_Tafel.xls"
            Try
                ' CopyFile without overwrite throws when the target already exists, and the empty
                ' Catch then keeps the existing copy, which fgT loads next.
                My.Computer.FileSystem.CopyFile(speicher1, speicher2)
            Catch
            End Try
            'Den Grid fgT mit der Tafeldatei füllen!
            fgT.LoadGrid(speicher2, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

            '****************TOOLTIPS*********************'
            ToolTip1.SetToolTip(FirmDat, "Das Datum, das für die Berechnung der Dienstjahre maßgeblich ist.")
            ToolTip1.SetToolTip(Bildat, "Das Datum, für das der Rückstellungsbetrag berechnet wird.")
            ToolTip1.SetToolTip(J_Jahre, "Die Anzahl der erforderliche Jahre an Firmenzugehörigkeit, damit eine Jubiläumszuwendung gezahlt wird." & Chr(13) & _
                                         "Gibt es z.B. eine Zuwendung für 25 und 40 Jahre, so müssen Sie" & Chr(13) & _
                                         "für beide Jahre die Rückstellung berechnen und addieren." & Chr(13) & _
                                         "Für Jubiläen, die erst nach Rentenbeginn oder dem vertraglich vereinbarten" & Chr(13) & _
                                         "Ende des Dienstverhältnisses liegen, dürfen keine Rückstellungen gebildet werden.")
            ToolTip1.SetToolTip(Betrag, "Für die Höhe der Zuwendung (Arbeitgeberbelastung) gelten die Wertverhältnisse am Bilanzstichtag.")
            ToolTip1.SetToolTip(combo1, "Die Berechnung erfolgt nach dem Pauschalwertverfahren gem. BMF-Schreiben vom 08.12.2008." & Chr(13) & _
                                        Chr(13) & _
                                        "Steuerbilanz:" & Chr(13) & _
                                        "Es wird nur der Teil der Anwartschaft berücksichtigt, der auf Dienstzeiten entfällt," & Chr(13) & _
                                        "die nach dem 31.12.1992 liegen." & Chr(13) & _
                                        "Abzinsung und Tod sind in den Tabellenwerten berücksichtigt." & Chr(13) & _
                                        "Der Fluktuation wird dadurch Rechnung getragen, daß erst nach 10 Jahren" & Chr(13) & _
                                        "Betriebszugehörigkeit eine Rückstellung gebildet werden kann." & Chr(13) & _
                                        Chr(13) & _
                                        "Handelsbilanz:" & Chr(13) & _
                                        "Eine Anwendung des Pauschalwertverfahrens ist gem. Literaturmeinung m.E. möglich." & Chr(13) & _
                                        "Es wird empfohlen, der Fluktuation dadurch Rechnung zu tragen, daß nur Betriebsangehörige" & Chr(13) & _
                                        "mit einer mindestens 5 jährigen Betriebszugehörigkeit am Bilanzstichtag in die Berechnung einbezogen werden." & Chr(13) & _
                                        "Der Kürzungsbetrag für Anwartschaften, die vor dem 31.12.1992 entstanden sind, entfällt.")


            '---------------------------------------------------------------------------------------------------------------------------
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Jubiläumsrückstellungen.chm"

        Catch

        End Try
    End Sub
#End Region
#Region "Weitere Funktionen"

    ''' <summary>
    ''' Hides the results and disables print, PDF and Excel export. Every input change calls this,
    ''' so output always matches the last calculation.
    ''' </summary>
    Private Sub Ausblenden()
        'Es gibt keine Berechnung, also verschwinden Ergfeld, Drucken, Excel und Pdf.
        Try
            Ergbox.Visible = False
            p.Enabled = False
            DruckenToolStripMenuItem.Enabled = False
            PDF_Export.Enabled = False
            ToolStripExcel.Enabled = False
            GroupBox2.Visible = False

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of Ausblenden, called only after Berechnen_Click has filled fgR.
    ''' </summary>
    Private Sub einblenden()
        '---------

        Try
            Ergbox.Visible = True
            p.Enabled = True
            DruckenToolStripMenuItem.Enabled = True
            PDF_Export.Enabled = True
            ToolStripExcel.Enabled = True
            GroupBox2.Visible = True


        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Runs only when datenänderung is set. No discards the changes by clearing the flag. Yes saves
    ''' and, if the save succeeded, clears the flag and closes the form; this also happens when it
    ''' is reached from the New commands.
    ''' </summary>
    Private Sub Änderungscheck()
        '--------------------------------------------------------------------------------------------------------------'
        '                                Wenn Änderungen eingetreten, dann nachfragen, sonst: EXIT                     '
        '--------------------------------------------------------------------------------------------------------------'
        Dim antwort As Object
        Try
            ' Moving focus first triggers the Leave/LostFocus handlers of the field being edited,
            ' so datenänderung is up to date before it is tested.
            ToolStrip1.Focus()          'Eventuell ein Grid oder Treeview der Focusspeicher
            If datenänderung = True Then
                antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) &
                                   "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) &
                                   Chr(13) &
                                   "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If antwort = MsgBoxResult.No Then
                    datenänderung = False   'Zurücksetzen, sonst immer Nachfrage beim Beenden des Programmes!
                ElseIf antwort = MsgBoxResult.Yes Then
                    speichern()
                    ' A cancelled Save As or an exception in speichern leaves datenänderung True,
                    ' so the method returns without closing.
                    If datok = False Or datenänderung Then Exit Sub
                    datenänderung = False   'Zurücksetzen, sonst immer Nachfrage beim Beenden des Programmes!
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)

        End Try
    End Sub

#End Region
#Region "Bearbeiten Menü"
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()

    End Sub

    ''' <summary>
    ''' Home followed by Shift+End selects the whole text of the focused field before the cut key is
    ''' sent; copy and paste below work the same way, so paste replaces the entire field.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        'Ausschneiden des Textes
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        'Kopieren
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        'Einfügen
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

#End Region
#Region "Hilfe"
    ''' <summary>
    ''' Sends F1 so that HelpProvider1 opens the help file set in Form1_Load.
    ''' </summary>
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        'Interne Verknüpfung, die aufgerufen wird.
        My.Computer.Keyboard.SendKeys("{F1}", True)

    End Sub
#End Region

    ''' <summary>
    ''' Asks about unsaved changes before leeren discards them.
    ''' </summary>
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        leeren()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Änderungscheck()
        leeren()
    End Sub

    ''' <summary>
    ''' Handles both number fields. An empty text becomes 0 so the CDbl conversion below does not
    ''' throw, and the comparison is numeric, so for example "10" and "10,0" count as equal.
    ''' </summary>
    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles J_Jahre.Leave, Betrag.Leave

        'reagiert auf Leave
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then
                tb.Text = 0 'Damit Leerinhalt verhindert wird, welcher zum Crash führt.

            End If

            ' wertalt is the text captured in TextBox_gotfocus; any difference marks the data
            ' changed and hides the stale results.
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()            'Rufe Ausblendefunktion auf.
            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Same logic as the Leave handler; because the comparison is repeated, whichever of the two
    ''' events runs leaves the same flag state.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles J_Jahre.LostFocus, Betrag.LostFocus

        'reagiert auf LostFocus
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then
                tb.Text = 0 'Damit Leerinhalt verhindert wird, welcher zum Crash führt.

            End If

            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()            'Rufe Ausblendefunktion auf.
            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Dates are compared as text, so a different notation of the same date also counts as a
    ''' change.
    ''' </summary>
    Private Sub TextBox_Leave_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirmDat.Leave, Bildat.Leave

        'reagiert auf Leave
        Try
            tb = CType(sender, TextBox)
            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()            'Rufe Ausblendefunktion auf.
            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Like the Leave variant, but an empty date text is first replaced with 0 before the
    ''' comparison.
    ''' </summary>
    Private Sub TextBox_lostfocus_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirmDat.LostFocus, Bildat.LostFocus

        'reagiert auf LostFocus
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then
                tb.Text = 0 'Damit Leerinhalt verhindert wird, welcher zum Crash führt.

            End If


            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()            'Rufe Ausblendefunktion auf.
            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Captures the field's text on entry as the baseline for the Leave/LostFocus comparisons.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirmDat.GotFocus, Bildat.GotFocus, J_Jahre.GotFocus, Betrag.GotFocus

        tb = CType(sender, TextBox)
        wertalt = tb.Text


    End Sub

    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.GotFocus

        tk = CType(sender, ComboBox)
        comboindexalt = tk.SelectedIndex


    End Sub

    ''' <summary>
    ''' Marks the data changed only if the selected balance type differs from the index captured on
    ''' GotFocus.
    ''' </summary>
    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.Leave

        Try
            tk = DirectCast(sender, ComboBox)
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                Ausblenden()

            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
        End Try


    End Sub
    ''' <summary>
    ''' Main calculation. It sizes fgR, validates the inputs, rounds the service period to whole
    ''' 360-day years, reads the factor per 1,000 from fgT and multiplies it with Betrag. For tax
    ''' balances with an entry date before the 1992 cut-off, it subtracts the share earned up to
    ''' that date.
    ''' </summary>
    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Dim AnzTage, Tagegesamt, AnzJahre, diff, Faktor As Integer
        Dim Resultat, Resultat2, KMBetrag As Double
        Dim RItext As String
        Dim fwert1, anz1, anz2 As Integer

        '---------------------------------------------
        Try


            ' Taking focus away from the input fields runs their LostFocus handlers, including the
            ' clamp to 60 years and the earliest-date clamp, before the values are read.
            combo1.Focus()
            fgR.Clear()
            fgR.Cols.Count = 3
            fgR.Rows.Count = 15
            ' A zero height and width hide the header row and column, so the visible layout uses
            ' rows 1 to 14 and columns 1 and 2.
            fgR.Rows(0).Height = 0
            fgR.Cols(0).Width = 0
            fgR.Cols(1).Width = 180
            fgR.Cols(2).Width = 100
            fgR.Width = 305

            For i = 1 To fgR.Rows.Count - 1
                fgR.Rows(i).Height = 25
            Next
            ' 10 plus 14 rows of 25 pixels gives 360 pixels, enough to show every row without
            ' scrolling.
            fgR.Height = 10 + (fgR.Rows.Count - 1) * 25

            'Prüfen, ob Datum und Betrag ok!
            datcheck()
            ' datcheck has already put the reason in TTs.
            If datok = False Then Exit Sub
            'Angaben für Vergleich
            ZinstagePANGV(FirmDat.Value, Bildat.Value, AnzTage)
            ' Keeps the full day count for the minimum-service checks below, because AnzTage is
            ' reduced to the remainder next.
            Tagegesamt = AnzTage
            'Umrechnen in Jahre und vollständige Monate
            AnzJahre = Fix(AnzTage / 360)
            ' Splits the days into 360-day years plus a remainder; for example 3780 days give 10
            ' years with 180 days left over.
            AnzTage = AnzTage - (AnzJahre * 360)
            ' A remainder of 180 days or more rounds up, so the 3780-day example becomes 11 years
            ' marked "(aufgerundet)", while 3779 days stay at 10 years.
            If AnzTage >= 180 Then RItext = "(aufgerundet)" Else RItext = "(abgerundet)"
            'Bei Aufrundungformel: Wenn mehr als 180 Tage, dann mit 1 addieren.
            If AnzTage >= 180 Then AnzJahre = AnzJahre + 1

            'Abstufung Steuer- und Handelsbilanz für Ergebnisfeld
            If Tagegesamt < 3600 And combo1.SelectedIndex = 0 Then
                ' For tax balances, fewer than 3600 days (ten 360-day years) stops the calculation
                ' before anything is written to fgR.
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Steuerbilanz:" & Chr(13) & "Es darf erst bei einer Betriebszugehörigkeit von mindestens 10 Jahren eine Rückstellung gebildet werden."
                Exit Sub
            Else
                TTs.BackColor = Color.Empty
            End If

            ' For commercial balances, fewer than 1800 days only shows a yellow hint and the
            ' calculation continues.
            If Tagegesamt < 1800 And combo1.SelectedIndex = 1 Then
                TTs.BackColor = Color.Yellow
                TTs.Text = "Handelsbilanz:" & Chr(13) & "Empfehlung: Die Fluktuation berücksichtigen, in dem erst ab 5 Jahren Betriebszugehörigkeit eine Berechnung durchgeführt wird."
            Else
                TTs.BackColor = Color.Empty
            End If

            'Faktor
            'Berechnungsformel:
            'Betrag/1000*Faktor

            'Für FirmDat >= 1992
            'Prüfen ob Jubiläumjahr < Anz1 ist,
            'Wenn ja, dann mit unterer Zahl rechnen

            If AnzJahre > 60 Then AnzJahre = 60     'Verhindert Überlauf, wenn Tabelle nicht ausreicht.

            ' Row 1 of fgT holds jubilee lengths in columns 2 to 11, and row AnzJahre+1 holds the
            ' factor for that many service years; AnzJahre was capped at 60 above so the row index
            ' stays within the table.
            For j = 2 To 11
                'Beispiel: Abgerundete Zahl Dienstjahre = 22
                If J_Jahre.Value = fgT.Item(1, j) Then
                    ' On an exact column match the loop keeps running, but no later column is
                    ' tested as larger unless the headings are out of order.
                    Faktor = fgT.Item(AnzJahre + 1, j)
                    'Beispiel: Abgerundete Zahl Dienstjahre = 35
                    'Tabellenspalte mit 30 Jahren nehmen, Differenz ausrechnen (-5) und zum Wert (30 Jahre)
                    'Als LInterpo addieren
                ElseIf fgT.Item(1, j) > J_Jahre.Value Then
                    ' Interpolates linearly between the first larger column and its left
                    ' neighbour. If the headings were 30 and 40 with factors 100 and 60, a 35-year
                    ' jubilee gives 60 + (100 - 60) * (40 - 35) / (40 - 30) = 80.
                    anz1 = fgT.Item(AnzJahre + 1, j)
                    diff = fgT.Item(1, j)
                    ' When the very first column is already larger there is no left neighbour, so
                    ' the factor is 0.
                    If j > 2 Then
                        anz2 = fgT.Item(AnzJahre + 1, j - 1)
                        fwert1 = fgT.Item(1, j - 1)
                        ' Faktor is an Integer, so the interpolated value is rounded to a whole
                        ' number.
                        Faktor = anz1 + ((anz2 - anz1) * (diff - J_Jahre.Value)) / (diff - fwert1)
                    Else
                        Faktor = 0
                    End If

                    Exit For
                End If
            Next

            ' The table is per 1,000 of bonus, so an amount of 5000 with factor 80 gives a
            ' provision of 400.
            Resultat = Betrag.Value * Faktor / 1000
            RStG_.Value = Resultat
            fgR.Item(1, 1) = "Rückstellung zum " & Bildat.Text
            fgR.Item(2, 1) = "Dienstjahre " & RItext
            fgR.Item(2, 2) = AnzJahre
            fgR.Item(3, 1) = "Wert gem. Tabelle je 1.000 €"
            fgR.Item(3, 2) = Faktor
            fgR.Item(4, 1) = "Höhe der Zuwendung"
            fgR.Item(4, 2) = Betrag.Value
            fgR.Item(5, 1) = "Rückstellung zum " & Bildat.Text
            fgR.Item(5, 2) = Resultat
            ' Only now are printing and export enabled, because fgR holds a complete result.
            einblenden()
            'Selektion rausnehmen
            fgR.Select(0, 0, 0, 0)

            'Bildat Kürzung 1992
            If FirmDat.Value < CDate("31.12.1992") And combo1.SelectedIndex = 0 Then


                ' Tax balance with an entry before the 1992 cut-off: the row-5 value becomes an
                ' intermediate value, and the provision for service up to the cut-off is computed
                ' with the same rounding and table lookup and then subtracted.
                fgR.Item(5, 1) = "Rückstellung (Zwischenwert)"

                ' Here the service period ends at the cut-off date instead of Bildat, so AnzTage
                ' and AnzJahre now describe only the service before the cut-off.
                ZinstagePANGV(FirmDat.Value, "31.12.1992", AnzTage)

                'Umrechnen in Jahre und vollständige Monate
                AnzJahre = Fix(AnzTage / 360)
                AnzTage = AnzTage - (AnzJahre * 360)
                If AnzTage >= 180 Then RItext = "(aufgerundet)" Else RItext = "(abgerundet)"
                'Bei Aufrundungformel: Wenn mehr als 180 Tage, dann mit 1 addieren.
                If AnzTage >= 180 Then AnzJahre = AnzJahre + 1

                If AnzJahre > 60 Then AnzJahre = 60     'Verhindert Überlauf, wenn Tabelle nicht ausreicht.

                For j = 2 To 11
                    'Beispiel: Abgerundete Zahl Dienstjahre = 22
                    If J_Jahre.Value = fgT.Item(1, j) Then
                        Faktor = fgT.Item(AnzJahre + 1, j)
                        'Beispiel: Abgerundete Zahl Dienstjahre = 35
                        'Tabellenspalte mit 30 Jahren nehmen, Differenz ausrechnen (-5) und zum Wert (30 Jahre)
                        'Als LInterpo addieren
                    ElseIf fgT.Item(1, j) > J_Jahre.Value Then
                        anz1 = fgT.Item(AnzJahre + 1, j)
                        diff = fgT.Item(1, j)
                        anz2 = fgT.Item(AnzJahre + 1, j - 1)
                        fwert1 = fgT.Item(1, j - 1)
                        Faktor = anz1 + ((anz2 - anz1) * (diff - J_Jahre.Value)) / (diff - fwert1)
                        Exit For
                    End If
                Next


                Resultat2 = Betrag.Value * Faktor / 1000
                ' The final provision is the full value minus the share for the years up to the
                ' cut-off; it replaces the earlier value in RStG_ and is shown in row 14.
                KMBetrag = Resultat - Resultat2
                fgR.Item(7, 1) = "Kürzung der Rückstellung:"
                fgR.Item(8, 1) = "Rückstellung zum 31.12.1992"
                fgR.Item(9, 1) = "Dienstjahre " & RItext
                fgR.Item(9, 2) = AnzJahre
                fgR.Item(10, 1) = "Wert gem. Tabelle je 1.000 €"
                fgR.Item(10, 2) = Faktor
                fgR.Item(11, 1) = "Höhe der Zuwendung"
                fgR.Item(11, 2) = Betrag.Value
                fgR.Item(12, 1) = "Rückstellung (=Kürzungsbetrag)"
                fgR.Item(12, 2) = Resultat2

                fgR.Item(14, 1) = "Rückstellung zum " & Bildat.Text
                fgR.Item(14, 2) = KMBetrag
                RStG_.Value = KMBetrag
            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message

            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Checks, in order, the earliest allowed balance-sheet date, that the entry is not after
    ''' Bildat, that the jubilee still lies after Bildat, and that commercial balances use at least
    ''' 15 years. The first failure colours the field and TTs and returns with datok still False.
    ''' </summary>
    Private Sub datcheck()

        Dim jubiläum As DateTime

        '-------------------------------------------------------------------'
        '   Prüfung der Datumsangaben                                       '
        '-------------------------------------------------------------------'

        Try

            ' datok starts False so that every early exit, including the Catch, reports a failure.
            datok = False
            ' Empty number fields are set to 0 so the comparisons and DateAdd below do not fail on
            ' them.
            If J_Jahre.Text = "" Then J_Jahre.Value = 0
            If Betrag.Text = "" Then Betrag.Value = 0
            If CDate(Bildat.Value) < CDate("06.07.2005") Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Programm ist zulässig für Bilanzstichtage ab dem 06.07.2005."
                Bildat.BackColor = Color.FromArgb(255, 160, 122)

                Exit Sub
            Else
                Bildat.BackColor = Color.Empty
                TTs.BackColor = Color.Empty

            End If

            If CDate(FirmDat.Value) > CDate(Bildat.Value) Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Firmeneintrittsdatum darf nicht nach dem Bilanzstichtag liegen."
                FirmDat.BackColor = Color.FromArgb(255, 160, 122)

                Exit Sub
            Else
                FirmDat.BackColor = Color.Empty
                TTs.BackColor = Color.Empty

            End If


            ' The jubilee falls J_Jahre years after the entry date. If that day is on or before
            ' Bildat, it has already passed and no provision is computed.
            jubiläum = DateAdd(DateInterval.Year, J_Jahre.Value, CDate(FirmDat.Value))
            If jubiläum <= CDate(Bildat.Value) Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Das Jubiläumsdatum war der " & jubiläum & " und lag bereits vor dem Bilanzstichtag " & Bildat.Value
                Bildat.BackColor = Color.FromArgb(255, 160, 122)

                Exit Sub
            Else
                Bildat.BackColor = Color.Empty
                TTs.BackColor = Color.Empty

            End If

            If combo1.SelectedIndex = 1 And J_Jahre.Value < 15 Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Eine Berechnung mit diesem Programm ist erst bei Dienstjubiläen ab 15 Jahren möglich."
                J_Jahre.BackColor = Color.FromArgb(255, 160, 122)

                Exit Sub
            Else
                J_Jahre.BackColor = Color.Empty
                TTs.BackColor = Color.Empty

            End If


            ' Reached only when every check passed, so stale messages and colours are cleared.
            datok = True
            TTs.Text = ""
            TTs.BackColor = Color.Empty
            Exit Sub
        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
            Exit Sub

        End Try


    End Sub

    Private Sub J_Jahre_lostfocusChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles J_Jahre.LostFocus
        Try
            ' Caps the jubilee length at 60, matching the cap on the service years used as the fgT
            ' row index.
            If J_Jahre.Value > 60 Then J_Jahre.Value = 60
        Catch
        End Try


    End Sub

    Private Sub Bildat_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bildat.LostFocus
        Try
            ' Replaces an earlier balance-sheet date with the earliest date datcheck accepts.
            If Bildat.Value < CDate("06.07.2005") Then Bildat.Value = "06.07.2005"
        Catch
        End Try

    End Sub
#Region "XL und PDF"
    ''' <summary>
    ''' Exports fgR to Excel with a document title and a footer built from Fußtext.
    ''' </summary>
    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        '----------------------
        Try

            Druckformatierung()
            ' This footer replaces the one just set by Druckformatierung; the & codes are Excel
            ' header/footer fields for the date, right alignment, the page number and the page
            ' count.
            Fußzeile = Fußtext & vbCr & "&D&RSeite: &P/&N"
            Kopfzeile = docname
            ' fgR is only enabled for export after a calculation, because Ausblenden disables this
            ' button.
            Call ExcelExport1.Excel_Export(fgR, Excel_Speicherort, False)
            fgR.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the title from the balance type text and Bildat, and the footer from Fußtext plus
    ''' today's date, for the print, PDF and Excel paths.
    ''' </summary>
    Private Sub Druckformatierung()
        '----------------------------------
        Try

            docname = "Jubiläumsrückstellung gem. " & combo1.Text & " per " & Bildat.Text
            Fußzeile = Fußtext & vbLf & Format(Date.Now, "d")

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub
    Private Sub PDF_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.Click
        '-------------------------------------------------------------------------------
        Try

            TTs.BackColor = Color.Empty
            fgR.Select(0, 0, 0, 0)
            Cursor = Cursors.WaitCursor
            Dim m, n As Integer
            ' Every row whose index is a multiple of 40 gets a "*" in UserData as a marker; with
            ' the 15 rows of fgR, rows 1 to 14 never reach 40, so no row is marked.
            Dim zeile As Integer = 40    'Es wird alle 40 Zeilen einen Seitenumbruch geben.
            Dim spalte As Integer = fgR.Cols.Count
            For n = fgR.Rows.Fixed To fgR.Rows.Count - 1
                fgR.Rows(n).UserData = IIf(n Mod zeile = 0, "*", Nothing)
            Next
            For m = fgR.Cols.Fixed To fgR.Cols.Count - 1
                ' spalte equals the column count, 3, so the scanned columns (up to index 2) never
                ' give a remainder of 0 and none is marked.
                fgR.Cols(m).UserData = IIf(m Mod spalte = 0, "*", Nothing)
            Next

            'Da im FlexPDFCreator eine Variable für Kopfzeile und Fußzeile benutzt wird, müssen diese hier neu gesetzt werden.
            Druckformatierung()
            ' docname was just refreshed by Druckformatierung.
            Dim pdf As New FlexPdfCreator(fgR, docname)

            pdf.Save(0)
            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Fehler: " + ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the title and footer before printing, so they match the current balance type and
    ''' Bildat.
    ''' </summary>
    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        '-----------------------
        Druckformatierung()
        drucken()
    End Sub
#End Region
    ''' <summary>
    ''' Shows fgR in a maximised print preview in portrait format, using docname as both the header
    ''' and the preview title, and Fußzeile as the footer.
    ''' </summary>
    Private Sub drucken()
        Dim pr As Printing.PrintDocument
        Dim pre As Form

        '-----------------------
        Try


            ' The print document and preview dialog belong to fgR's print parameters, so the
            ' settings below apply to the next PrintGrid call.
            pr = fgR.PrintParameters.PrintDocument
            pre = fgR.PrintParameters.PrintPreviewDialog
            pre.Text = "Jubiläumsrückstellung gem. " & combo1.Text & " per " & Bildat.Text
            pre.StartPosition = FormStartPosition.Manual

            ' Maximize print preview window
            pre.WindowState = FormWindowState.Maximized
            fgR.Select(0, 0, 0, 0)
            'Unterstrichen zu tief! Anpassung
            'folgende Zeile entfernen, damit der Unterstrich bei Gitternetz erscheint
            fgR.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)


            'Seitenränder und Hochformat:
            With pr.DefaultPageSettings
                ' PrintDocument margins are in hundredths of an inch, so 50 is half an inch and
                ' 180 is 1.8 inches.
                .Margins.Left = 50  'In 1/100 Zoll
                .Margins.Bottom = 180
                .Landscape = False
            End With
            ' Druckformatierung must have run first, because docname is empty until it is set
            ' there.
            Kopfzeile = docname
            'Fußzeile ist im public module1 deklariert
            fgR.PrintGrid(Kopfzeile, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)


        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)

        End Try

    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        '---------------------------
        Druckformatierung()
        drucken()
    End Sub

    ''' <summary>
    ''' Änderungscheck may already close the form after a successful save; otherwise Close runs
    ''' FormClosing, which calls it again.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Änderungscheck()
        Me.Close()
    End Sub

End Class
