' Keeps an invoice of tax adviser fees in the grid fgRe. Rows 1 to 24 hold fee positions, rows 25
' to 28 hold postage, net, VAT and gross, and the zero-width columns 1 to 8 and 15 keep the inputs
' behind each visible line. A double-click, or any key other than Delete or an arrow, opens
' form_Neu prefilled from the chosen row; afterwards rechnungsbetrag recomputes the totals, and
' deleting or moving positions also works on whole rows. speicherkern and öffnen write and read
' the grid as random-access records in one fixed order, while dateiname and abbruch link the save
' paths to the close handlers. Before printing or exporting to Excel or PDF, exportdaten copies
' the grid into the separate grid fgE one row lower and collapses empty lines.
Imports C1.Win.C1FlexGrid
Imports System.IO
Imports System.Drawing.Printing
Public Class form3
    ''' <summary>
    ''' Loop counters shared by all methods here. Each method sets them before use, and none calls
    ''' another method from inside its own loops, so the counters never clash.
    ''' </summary>
    Private i As Integer
    Private j As Integer
    Private z As Integer
    ''' <summary>
    ''' Path of the open file. An empty value means the invoice has not been saved yet, so speichern
    ''' asks for a name through speichernunter. neu clears it.
    ''' </summary>
    Dim dateiname As String
    Dim abbruch As Boolean = False
    ''' <summary>
    ''' Separate grid that exportdaten fills for print, Excel and PDF output. Its styles Fett, Fett2
    ''' and Unterstreichen are added in Load and applied to the total cells in exportdaten.
    ''' </summary>
    Dim fgE As New C1.Win.C1FlexGrid.C1FlexGrid
    Dim Postentgelt_manuell As Boolean = False

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub
    ''' <summary>
    ''' Always shows the dialog, then saves to the chosen path and makes it the current file by
    ''' setting dateiname and the title.
    ''' </summary>
    Private Sub speichernunter()
        Try
            SaveFileDialog1.Filter = "(*.SRe)|*.SRe"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                dateiname = SaveFileDialog1.FileName
                Me.Text = "Steuerberatergebührenrechner" & Programmname & "     " & dateiname
                TTS.Text = dateiname
                Call speicherkern()
                ' abbruch records whether the save was cancelled or failed. FormClosing and the
                ' exit menu read it to stop closing.
                abbruch = False
            Else
                abbruch = True
            End If
        Catch ex As Exception
            FileClose(1)
            abbruch = True
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Saves to dateiname without asking when a file is already open, and otherwise falls back to
    ''' the Save As dialog. The extra FileClose(1) at the end closes channel 1 whatever path was
    ''' taken.
    ''' </summary>
    Private Sub speichern()
        ' Moving the focus to Mandant makes the control that had it lose focus, so its LostFocus
        ' handling runs before the values are written.
        Mandant.Focus()
        Try
            If dateiname <> "" Then
                SaveFileDialog1.FileName = dateiname
                Call speicherkern()
                abbruch = False
            Else
                SaveFileDialog1.FileName = ""
                Call speichernunter()
            End If
        Catch ex As Exception
            FileClose(1)
            abbruch = True
            MsgBox("Fehler: " & ex.Message)
        End Try
        FileClose(1)
    End Sub
    ''' <summary>
    ''' Writes one record per value, in this order: the grid cells row by row (rows 1 to Rows.Count
    ''' - 1, columns 1 to Cols.Count - 1), then client, ordinance index, Check1, B1 text and notes.
    ''' With the 31 x 16 grid set up in Load, that is 30 x 15 = 450 cell records, and the form
    ''' fields are records 451 to 455. öffnen reads the records back by the same numbers, so any
    ''' change to the grid size, to this order or to the record length of 1024 bytes (a text of
    ''' about 1000 characters, such as the notes) must be made in both methods.
    ''' </summary>
    Private Sub speicherkern()
        FileOpen(1, SaveFileDialog1.FileName, OpenMode.Random, , , 1024)
        z = 0
        For i = 1 To fgRe.Rows.Count - 1
            For j = 1 To fgRe.Cols.Count - 1
                z = z + 1
                FilePutObject(1, fgRe(i, j), z)
            Next
        Next
        z = z + 1
        ' An empty client name is replaced by two spaces, both in the text box and in the record.
        If Mandant.Text = "" Then
            Mandant.Text = "  "
        End If
        FilePutObject(1, Mandant.Text, z)
        z = z + 1
        FilePutObject(1, Combo3.SelectedIndex, z)
        z = z + 1
        FilePutObject(1, Check1.Checked, z)
        z = z + 1
        FilePutObject(1, B1.Text, z)
        z = z + 1
        FilePutObject(1, QE.Text, z)
        FileClose(1)
    End Sub
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        neu()
    End Sub
    Private Sub QE_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QE.GotFocus
        Me.KeyPreview = False
    End Sub
    Private Sub QE_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QE.LostFocus
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' Clears every input and display cell, then writes the four total labels again, because the
    ''' clearing loop also wipes column 9 of rows 25 to 28.
    ''' </summary>
    Private Sub neu()

        Me.Focus()
        dateiname = ""
        Me.Text = "Steuerberatergebührenrechner" & Programmname
        Try
            For i = 1 To fgRe.Rows.Count - 1
                For j = 1 To fgRe.Cols.Count - 1
                    fgRe(i, j) = ""
                Next
            Next
            fgRe(25, 9) = "Entgelte für Post u. Telekommunikation § 16"
            fgRe(26, 9) = "Nettorechnungsbetrag"
            fgRe(27, 9) = "Umsatzsteuer 19%"
            fgRe(28, 9) = "Gesamtbetrag"
            i = fgRe.Rows.Count
            B1.Value = 0
            B2.Value = 0
            B3.Value = 0
            B4.Value = 0
            Mandant.Text = ""
            ' Setting the index raises Combo3_SelectedIndexChanged, which resets
            ' Gebührenverordnung_index as well.
            Combo3.SelectedIndex = 0
            Check1.Checked = False
            QE.Text = ""
            TTS.Text = ""
        Catch
            TTS.Text = fehlertext
        End Try
    End Sub
    ''' <summary>
    ''' Reads the records in the same numbering as speicherkern: cells 1 to 450, then client,
    ''' ordinance index, Check1, B1 text and notes. A failure anywhere closes channel 1 and shows
    ''' fehlertext; cells already read stay in the grid.
    ''' </summary>
    Private Sub öffnen()
        Me.Focus()
        Try
            OpenFileDialog1.Filter = "(*.SRe)|*.SRe"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                dateiname = OpenFileDialog1.FileName
                Me.Text = "Steuerberatergebührenrechner" & Programmname & "     " & dateiname
                TTS.Text = dateiname
                ' A file saved with the former 128-byte records is at most 455 x 128 bytes long and
                ' is read with that length.
                FileOpen(1, OpenFileDialog1.FileName, OpenMode.Random, , , IIf(FileLen(OpenFileDialog1.FileName) > 455 * 128, 1024, 128))
                z = 0
                For i = 1 To fgRe.Rows.Count - 1
                    For j = 1 To fgRe.Cols.Count - 1
                        z = z + 1
                        ' A grid cell passed ByRef is written back through the indexer, so each
                        ' record lands directly in fgRe.
                        FileGetObject(1, fgRe(i, j), z)
                    Next
                Next
                z = z + 1
                FileGetObject(1, Mandant.Text, z)
                z = z + 1
                ' Assigning these properties raises the form's own change handlers: Combo3 updates
                ' Gebührenverordnung_index, and Check1 sets B1 to read-only or editable and
                ' recalculates.
                FileGetObject(1, Combo3.SelectedIndex, z)
                z = z + 1
                FileGetObject(1, Check1.Checked, z)
                z = z + 1
                FileGetObject(1, B1.Text, z)
                z = z + 1
                FileGetObject(1, QE.Text, z)

                FileClose(1)
                ' The total rows 25 to 28 come from the file too, but they are computed again here
                ' from the loaded positions, Check1 and B1.
                rechnungsbetrag()
            End If
        Catch
            FileClose(1)
            TTS.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' Yes saves first and cancels the close only when abbruch reports a cancelled or failed save.
    ''' No ends the process at once with End, and Cancel keeps the form open.
    ''' </summary>
    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim MSG As Object
        MSG = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." & vbCr & vbCr & "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
        If MSG = MsgBoxResult.Cancel Then
            e.Cancel = True
        ElseIf MSG = MsgBoxResult.No Then
            End
        ElseIf MSG = MsgBoxResult.Yes Then
            speichern()
            ' The close is cancelled when the save was cancelled or failed.
            If abbruch = True Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hides the splash screen shown in Load; any error while hiding it is ignored.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            SplashScreen1.Hide()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Everything runs inside one Try whose Catch is empty, so an exception at any step skips the
    ''' rest of the setup without a message.
    ''' </summary>
    Private Sub REchnungen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Ge.Cols.Count = 12
            Ge.Rows.Count = 115
            fgRe.Styles.Alternate.WordWrap = True
            Dim stil1, stil2, stil3 As CellStyle
            Dim Fuß As Single

            Try
                For i = 1 To fgRe.Rows.Count - 1
                    fgRe.Rows(i).Height = "35"
                Next
            Catch ex As Exception
                i = i
            End Try

            Modulname = "Steuerberatervergütungsrechner "
            Dim dateinamen() As Object = {Nothing, "14.rtf", "16.rtf", "17.rtf", "18.rtf", "21.rtf", "22.rtf", "23.rtf", "24.rtf", "25.rtf", "26.rtf", "27.rtf", "28.rtf", "29.rtf", "30.rtf", "31.rtf", "32.rtf", "33.rtf", "34.rtf", "35.rtf", "36.rtf", "37.rtf", "38.rtf", "40.rtf", "44.rtf"}
            ' The presence of 14.rtf in appdatapath marks a completed first run. Only when it is
            ' missing is the folder created and the 24 text files and both data files copied from
            ' the program folder.
            If System.IO.File.Exists(appdatapath & "\14.rtf") Then
            Else
                Dim Verzeichnis As New DirectoryInfo(appdatapath)
                Verzeichnis.Create()
                ' Indices 1 to 24 cover every entry after the Nothing at index 0. Each copy has
                ' its own Try, so a missing source or an existing target skips only that file.
                For i = 1 To 24
                    Try
                        Dim appd, appd2 As Object
                        appd = My.Application.Info.DirectoryPath & "\"
                        appd2 = appdatapath & "\"
                        appd = appd + dateinamen(i)
                        appd2 = appd2 + dateinamen(i)
                        My.Computer.FileSystem.CopyFile(appd, appd2)
                    Catch
                    End Try
                Next
                Try
                    ' This local dateiname hides the field of the same name, so the path of the
                    ' open invoice is left unchanged.
                    Dim dateiname, dateiname2 As String
                    dateiname = My.Application.Info.DirectoryPath & "\GebV_Daten_StBGebV"
                    dateiname2 = appdatapath & "\GebV_Daten_StBGebV"
                    My.Computer.FileSystem.CopyFile(dateiname, dateiname2)
                Catch
                End Try
                Try
                    Dim dateiname, dateiname2 As String
                    dateiname = My.Application.Info.DirectoryPath & "\GebV_Daten_StBVV"
                    dateiname2 = appdatapath & "\GebV_Daten_StbVV"
                    My.Computer.FileSystem.CopyFile(dateiname, dateiname2)
                Catch
                End Try

            End If

            ' syvibex picks one of two icon, title and footer sets. In that branch the update menu
            ' is hidden, and when Einzelprogramm is also set, Vers, prog and the title are set
            ' from Einzel_Vers.
            If syvibex Then
                FRK()
                Try
                    Dim dateiname, dateiname2 As String
                    dateiname = My.Application.Info.DirectoryPath & "\Prideno2.ico"
                    dateiname2 = appdatapath & "\Prideno2.ico"
                    My.Computer.FileSystem.CopyFile(dateiname, dateiname2)
                Catch
                End Try
                Programmname = " - dalbera.example"
                Fußzeile = "© " & "www.dalbera.example"
                Fußtext = "© " & "www.dalbera.example"
                Dim syvibex_icon As System.Drawing.Icon = New System.Drawing.Icon(appdatapath & "\prideno2.ico")
                Me.Icon = syvibex_icon
                Verwaltung1.Icon = syvibex_icon
                form_Neu.Icon = syvibex_icon
                If Einzelprogramm Then
                    Vers = Einzel_Vers
                    prog = 2
                    Me.Text = Modulname & Programmname & Einzel_Vers
                End If
                If KZOT = False Then
                    Me.ToolStripStatusLabel1.Text = "Testversion"
                Else
                    Me.ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
                End If
                UpdateToolStripMenuItem.Visible = False
            Else
                Try
                    Dim dateiname, dateiname2 As String
                    dateiname = My.Application.Info.DirectoryPath & "\ALLEVIO.ico"
                    dateiname2 = appdatapath & "\ALLEVIO.ico"
                    My.Computer.FileSystem.CopyFile(dateiname, dateiname2)
                Catch
                End Try

                Dim allevio_icon As System.Drawing.Icon
                ' After the cut-off, No ends the program. Yes opens the update page and leaves
                ' Load at once, so none of the grid setup below runs. If opening the page fails,
                ' the error is shown and the setup goes on.
                If Today > CDate("31.12.2014") Then
                    reply = MsgBox("Die Programmversion ist ungültig. Prüfen Sie, ob ein Update existiert", vbYesNo, "Update prüfen ?")
                    If reply = vbNo Then
                        End
                    ElseIf reply = vbYes Then
                        Try
                            Dim Item As System.Diagnostics.Process

                            Item = System.Diagnostics.Process.Start("http://www.herausgeber.example/update")
                            Exit Sub
                        Catch Ex As Exception
                            MsgBox("Fehler: " & Ex.Message)
                        End Try
                    End If
                End If
                allevio_icon = New System.Drawing.Icon(appdatapath & "\ALLEVIO.ico")
                Me.Icon = allevio_icon
                Verwaltung1.Icon = allevio_icon
                form_Neu.Icon = allevio_icon
                SplashScreen1.ShowDialog()
                Programmname = " - ALLEVIO Version 2.0"
                Me.Text = Modulname & Programmname
                Fußzeile = "© " + "ALLEVIO Verlag GmbH & Co. KG "
                Fußtext = "© " + "ALLEVIO Verlag GmbH & Co. KG "
                UpdateToolStripMenuItem.Visible = True
            End If

            Fuß = 8.5

            stil1 = fgE.Styles.Add("Fett")
            stil1.Font = New Font("Tahoma", 10, FontStyle.Bold)

            stil2 = fgE.Styles.Add("Fett2")
            stil2.Font = New Font("Tahoma", Fuß, FontStyle.Bold)

            stil3 = fgE.Styles.Add("Unterstreichen")
            stil3.Font = New Font("Tahoma", Fuß, FontStyle.Underline)
            Me.KeyPreview = True
            Me.Location = New Point(0, 0)
            Me.HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\StBGebühr.chm"
            Me.ToolTip1.SetToolTip(Me.fgRe, "Doppelklicken Sie auf eine beliebige Stelle innerhalb der Tabelle: Das Eingabeformular für die Gebühreneingabe öffnet sich." & Chr(13) & "Sofern Sie auf eine bereits vorhandene Gebührenposition doppelklicken, können Sie die eingegebenen Daten bearbeiten u. ändern." & Chr(13) & "Löschen: Markieren Sie die Gebührenposition in der Tabelle und drücken Sie die <Entf>-Taste.")
            Me.ToolTip1.SetToolTip(Me, "Doppelklicken Sie auf eine beliebige Stelle innerhalb der Tabelle: Das Eingabeformular für die Gebühreneingabe öffnet sich." & Chr(13) & "Sofern Sie auf eine bereits vorhandene Gebührenposition doppelklicken, können Sie die eingegebenen Daten bearbeiten u. ändern." & Chr(13) & "Löschen: Markieren Sie die Gebührenposition in der Tabelle und drücken Sie die <Entf>-Taste.")
            Me.ToolTip1.SetToolTip(Me.Check1, "Die maximal zulässige Gebühr wird rechnersich ermittelt." & Chr(13) & "Sonst: Gebühr manuell eingeben.")
            Me.ToolTip1.SetToolTip(Me.Combo3, "StBVV : Steuerberatervergütungsverordnung findet Anwendung." & Chr(13) & "StBGebV : Die Steuerberatergebührenverordnung findet Anwendung.")
            ' The grid is read-only for direct typing; positions change only through form_Neu,
            ' deletion and the move buttons.
            fgRe.AllowEditing = False
            ' The 31 rows are the header, 24 positions, four total rows 25 to 28, row 29, and row
            ' 30, which the move buttons use as a swap buffer.
            fgRe.Rows.Count = 31
            fgRe.Cols.Count = 16
            ' Columns 1 to 8 hold the form_Neu inputs in this order: Combo2, Combo3, Combo1,
            ' Gegwert, Heba, Hebb, Combo4 and Ergebnis. Zero width keeps them out of sight while
            ' they are still saved and printed.
            fgRe.Cols(0).Width = 0
            fgRe.Cols(1).Width = 0
            fgRe.Cols(2).Width = 0
            fgRe.Cols(3).Width = 0
            fgRe.Cols(4).Width = 0
            fgRe.Cols(5).Width = 0
            fgRe.Cols(6).Width = 0
            fgRe.Cols(7).Width = 0
            fgRe.Cols(8).Width = 0
            fgRe.Cols(9).Width = 430
            fgRe.Cols(10).Width = 80
            fgRe.Cols(11).Width = 80
            fgRe.Cols(12).Width = 70
            fgRe.Cols(13).Width = 80
            fgRe.Cols(14).Width = 80
            ' Column 15 holds the amount that rechnungsbetrag sums as postage when Check1 is
            ' checked.
            fgRe.Cols(15).Width = 0
            ' Rows 25 to 30 get zero height, so the totals appear only in B1 to B4 on screen;
            ' exportdaten shows them again in print.
            For i = 25 To 30
                fgRe.Rows(i).Height = 0
            Next
            fgRe.Rows(30).Height = 0
            fgRe.Width = 845
            fgRe(0, 9) = "Tätigkeit"
            fgRe(0, 10) = "§"
            fgRe(0, 11) = "Tabelle"
            fgRe(0, 12) = "Satz"
            fgRe(0, 13) = "Wert"
            fgRe(0, 14) = "Gebühr"
            fgRe(25, 9) = "Entgelte für Post u. Telekommunikation § 16"
            fgRe(26, 9) = "Nettorechnungsbetrag"
            fgRe(27, 9) = "Umsatzsteuer 19%"
            fgRe(28, 9) = "Gesamtbetrag"
            fgRe.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            fgRe.Cols(10).TextAlign = TextAlignEnum.CenterCenter
            fgRe.Cols(11).TextAlign = TextAlignEnum.CenterCenter
            fgRe.Cols(12).TextAlign = TextAlignEnum.CenterCenter

            fgRe.Cols(13).Format = "##,##0.00"
            fgRe.Cols(14).Format = "##,##0.00"
            Combo3.SelectedIndex = 0
            Check1.Checked = False
            FRK()
            If KZOT = False Then
                Me.ToolStripStatusLabel1.Text = "Testversion"
            Else
                Me.ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' KeyPreview lets the form see keys first. Enter is turned into a Tab move and marked handled.
    ''' Delete removes the current position only while the grid has focus.
    ''' </summary>
    Private Sub Form3_Keydown(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Delete And fgRe.Focused Then
            poslöschen()
            rechnungsbetrag()
        End If
    End Sub
    Private Sub fgRe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgRe.DoubleClick
        fgRE_starten()
    End Sub
    ''' <summary>
    ''' Any key other than Delete and the four arrows opens the entry dialog, so arrows still move
    ''' through the grid and Delete is left to the form's handler.
    ''' </summary>
    Public Sub fgRE_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgRe.KeyDown
        If e.KeyCode <> Keys.Delete And e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Left And e.KeyCode <> Keys.Right Then
            fgRE_starten()
        End If
    End Sub
    ''' <summary>
    ''' Picks the row to edit, copies its hidden input columns into a new form_Neu with defaults for
    ''' empty cells, runs its calculation, shows it modally and recalculates the totals afterwards.
    ''' </summary>
    Private Sub fgRE_starten()

        Try
            ' A local form_Neu instance is created for each call, separate from the form_Neu whose
            ' icon Load sets.
            Dim form_Neu As New form_Neu
            indi = fgRe.Row
            ' Only rows 1 to 24 can hold positions; selecting a total row shows a message and
            ' opens nothing.
            If indi > 24 Then
                indi = 24
                TTS.Text = "Maximale Anzahl an Rechnungspositionen ist erreicht."
                Exit Sub
            End If
            form_Neu.startwerte()
            Dim neuoderändern As Object
            neuoderändern = fgRe(indi, 3)
            ' An empty column 3 means the clicked row holds no position, so the first row with an
            ' empty column 3 is used instead. Example: with rows 1 to 3 filled, a double-click on
            ' row 10 edits row 4, which keeps the positions contiguous. If no row is free, indi
            ' stays at the clicked row.
            If Len(neuoderändern) = 0 Then
                For i = 1 To 24
                    neuoderändern = fgRe(i, 3)
                    If Len(neuoderändern) = 0 Then
                        indi = i
                        Exit For
                    End If
                Next
            Else
                form_Neu.Combo1.SelectedIndex = fgRe(indi, 3)
            End If

            ' Defaults for a new position are index 0 for Combo2 and Combo3, 0 for Gegwert and
            ' Ergebnis, "10,00" for Heba and Hebb, and index 1 for Combo4.
            If fgRe(indi, 1) = Nothing Then
                form_Neu.Combo2.SelectedIndex = 0
            Else
                form_Neu.Combo2.SelectedIndex = fgRe(indi, 1)
            End If
            If fgRe(indi, 2) = Nothing Then
                form_Neu.Combo3.SelectedIndex = 0
            Else
                form_Neu.Combo3.SelectedIndex = fgRe(indi, 2)
            End If
            If fgRe(indi, 4) = Nothing Then
                form_Neu.Gegwert.Value = 0
            Else
                form_Neu.Gegwert.Value = fgRe(indi, 4)
            End If
            If fgRe(indi, 5) = Nothing Then
                form_Neu.Heba.Value = "10,00"
            Else
                form_Neu.Heba.Value = fgRe(indi, 5)
            End If
            If fgRe(indi, 6) = Nothing Then
                form_Neu.Hebb.Value = "10,00"
            Else
                form_Neu.Hebb.Value = fgRe(indi, 6)
            End If
            If fgRe(indi, 7) = Nothing Then
                form_Neu.Combo4.SelectedIndex = 1
            Else
                form_Neu.Combo4.SelectedIndex = fgRe(indi, 7)
            End If
            If fgRe(indi, 8) = Nothing Then
                form_Neu.Ergebnis.Value = 0
            Else
                form_Neu.Ergebnis.Value = fgRe(indi, 8)
            End If
            form_Neu.rechnen()
            form_Neu.ShowDialog()
            rechnungsbetrag()
            TTS.Text = ""

        Catch ex As Exception
            TTS.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Adds up column 14 of rows 1 to 24 as fees and column 15 as computed postage, skipping empty
    ''' cells. It then writes postage, net, 19% VAT and gross to rows 25 to 28 and to B1 to B4.
    ''' </summary>
    Private Sub rechnungsbetrag()
        Try
            Dim s, st As Double
            s = 0
            st = 0
            For i = 1 To 24
                If Len(fgRe(i, 14)) > 0 Then
                    s = s + fgRe(i, 14)
                    st = st + fgRe(i, 15)
                End If
            Next
            ' Checked uses the summed column 15 as postage; unchecked uses the amount in B1.
            ' Example: fees 100 and 50 with column 15 values 20 and 8 give, when checked, postage
            ' 28, net 178, VAT 33.82 and gross 211.82; unchecked with B1 = 20 give net 170, VAT
            ' 32.30 and gross 202.30.
            If Check1.Checked = True Then
                s = s + st
                fgRe(25, 14) = st
            Else
                s = s + B1.Value
                fgRe(25, 14) = B1.Value
            End If
            fgRe(26, 14) = s
            fgRe(27, 14) = 0.19 * s
            fgRe(28, 14) = s * 1.19
            ' Writing B1 here does not loop back through B1_TextChanged, because that handler
            ' recalculates only while Check1 is unchecked.
            If Check1.Checked = True Then
                B1.Value = st
            End If
            B2.Value = s
            B3.Value = 0.19 * s
            B4.Value = s * 1.19
        Catch
            TTS.Text = fehlertext
        End Try
    End Sub
    ''' <summary>
    ''' Swaps the current position with the one below through buffer row 30, column by column, and
    ''' follows it with the selection.
    ''' </summary>
    Private Sub ToolStripButtonRunter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonRunter.Click
        i = fgRe.Row
        Dim s1, s2 As Object
        s1 = Len(fgRe(i, 1))
        s2 = Len(fgRe(i + 1, 1))
        ' Both rows must hold an entry in column 1. Row 25 has nothing there, so a position cannot
        ' be moved down into the total rows.
        If s1 <> 0 And s2 <> 0 Then
            For j = 1 To fgRe.Cols.Count - 1
                fgRe(30, j) = fgRe(i + 1, j)
                fgRe(i + 1, j) = fgRe(i, j)
                fgRe(i, j) = fgRe(30, j)
            Next
            fgRe.Row = i + 1
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the move-down button: swaps with the row above through row 30, only from row 2 on
    ''' and only when both rows hold an entry in column 1.
    ''' </summary>
    Private Sub ToolStripButtonHoch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHoch.Click
        i = fgRe.Row
        Dim s1, s2 As Object
        s1 = Len(fgRe(i, 1))
        s2 = Len(fgRe(i - 1, 1))
        If i > 1 And _
         s1 <> 0 And s2 <> 0 Then
            For j = 1 To fgRe.Cols.Count - 1
                fgRe(30, j) = fgRe(i - 1, j)
                fgRe(i - 1, j) = fgRe(i, j)
                fgRe(i, j) = fgRe(30, j)
            Next
            fgRe.Row = i - 1
        End If
    End Sub
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Call poslöschen()
        Call rechnungsbetrag()
    End Sub
    ''' <summary>
    ''' Clears the selected row in every column, then closes the gap so that positions stay
    ''' contiguous from row 1.
    ''' </summary>
    Private Sub poslöschen()
        Dim aktuellezeile, nächstezeile As Object
        indi = fgRe.Row
        If indi > 24 Then
            TTS.Text = "Die Zeile kann nicht gelöscht werden."
            Exit Sub
        Else
            ' Callers handle the totals. The delete button recalculates them after this method,
            ' and the Delete key path does the same.
            For i = 1 To fgRe.Cols.Count - 1
                fgRe(indi, i) = ""
            Next
            ' One downward pass moves each entry up into an empty row above it, so a single gap
            ' travels to the end. Example: rows 1 to 5 filled and row 2 deleted; rows 3, 4 and 5
            ' move up one by one, leaving rows 1 to 4. At i = 24 the next row is 25, which has no
            ' column 1 entry and is never pulled up.
            For i = 1 To 24
                aktuellezeile = Len(fgRe(i, 1))
                nächstezeile = Len(fgRe(i + 1, 1))
                If aktuellezeile = 0 And nächstezeile <> 0 Then
                    For j = 1 To fgRe.Cols.Count - 1
                        fgRe(i, j) = fgRe(i + 1, j)
                        fgRe(i + 1, j) = ""
                    Next
                End If
            Next
            TTS.Text = ""
        End If
    End Sub
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        neu()
    End Sub
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
    End Sub
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        speichern()
    End Sub
    ''' <summary>
    ''' Druckformatierung must run first, because drucken reads the docname and Fußzeile it sets.
    ''' </summary>
    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        Call Druckformatierung()
        drucken()
    End Sub
    ''' <summary>
    ''' Copies the grid into fgE, then prints it in landscape with left margin 50 and bottom margin
    ''' 180 through the preview dialog, with docname as the header and Fußzeile as the footer.
    ''' </summary>
    Private Sub drucken()
        Try
            Call exportdaten()
            Dim printDG As PrintDocument = fgE.PrintParameters.PrintDocument
            Dim pView As Form = fgE.PrintParameters.PrintPreviewDialog()
            pView.Text = "Steuerberatergebührenrechner"
            pView.StartPosition = FormStartPosition.Manual
            pView.WindowState = FormWindowState.Maximized
            fgE.Select(0, 0, 0, 0)
            Dim pageStngs As Printing.PageSettings
            fgE.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 12, FontStyle.Bold)
            With printDG
                pageStngs = .DefaultPageSettings
                pageStngs.Margins.Left = 50
                pageStngs.Margins.Bottom = 180
                pageStngs.Landscape = True
            End With

            Kopfzeile = docname
            fgE.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds fgE as a copy of fgRe shifted down one row, with matching widths, alignment and
    ''' number formats. It collapses rows that have nothing in column 14 and styles the header and
    ''' the total cells.
    ''' </summary>
    Private Sub exportdaten()


        ' The extra row is needed because each fgRe row i is copied to fgE row i + 1. The header
        ' therefore sits in row 1, and postage, net, VAT and gross sit in rows 26 to 29.
        fgE.Rows.Count = fgRe.Rows.Count + 1
        fgE.Cols.Count = fgRe.Cols.Count
        fgE.Width = fgRe.Width
        fgE.Styles.Alternate.WordWrap = True
        fgE.Cols(0).Width = fgRe.Cols(0).Width
        fgE.Cols(1).Width = fgRe.Cols(1).Width
        fgE.Cols(2).Width = fgRe.Cols(2).Width
        fgE.Cols(3).Width = fgRe.Cols(3).Width
        fgE.Cols(4).Width = fgRe.Cols(4).Width
        fgE.Cols(5).Width = fgRe.Cols(5).Width
        fgE.Cols(6).Width = fgRe.Cols(6).Width
        fgE.Cols(7).Width = fgRe.Cols(7).Width
        fgE.Cols(8).Width = fgRe.Cols(8).Width
        fgE.Cols(9).Width = fgRe.Cols(9).Width
        fgE.Cols(10).Width = fgRe.Cols(10).Width
        fgE.Cols(11).Width = fgRe.Cols(11).Width
        fgE.Cols(12).Width = fgRe.Cols(12).Width
        fgE.Cols(13).Width = fgRe.Cols(13).Width
        fgE.Cols(14).Width = fgRe.Cols(14).Width
        fgE.Cols(15).Width = fgRe.Cols(15).Width
        fgE.Cols(10).TextAlign = TextAlignEnum.CenterCenter
        fgE.Cols(11).TextAlign = TextAlignEnum.CenterCenter
        fgE.Cols(12).TextAlign = TextAlignEnum.CenterCenter
        fgE.Rows(1).TextAlign = TextAlignEnum.CenterCenter
        fgE.Cols(13).Format = "##,##0.00"
        fgE.Cols(14).Format = "##,##0.00"

        For i = 0 To fgRe.Rows.Count - 1
            For j = 0 To fgRe.Cols.Count - 1
                '************** Wert hineinkopieren *********************
                fgE(i + 1, j) = fgRe(i, j)
            Next
        Next
        ' A row is shown only when column 14 has text. Example: with positions in rows 1 to 3 of
        ' fgRe, rows 2 to 4 of fgE stay visible along with the header and the filled totals, and
        ' rows 5 to 25 collapse.
        For i = 1 To fgE.Rows.Count - 1
            If Len(fgE(i, 14)) > 0 Then
                fgE.Rows(i).Height = 25
            Else
                fgE.Rows(i).Height = 0
            End If
        Next
        ' fgE row 31 is the copy of swap row 30, which can still hold a moved position's amount in
        ' column 14, so it is hidden whatever it contains.
        fgE.Rows(31).Height = 0
        '************** Nun formatieren **********************
        Dim cr2b, cr3b, cr4b, cr5b As C1.Win.C1FlexGrid.CellRange
        ' Example of the row mapping: row 26 is postage and row 28 is VAT, both underlined; row 27
        ' is net and row 29 is gross, both bold.
        cr2b = fgE.GetCellRange(1, 1, 1, 15)
        cr2b.Style = fgE.Styles("Fett")
        cr3b = fgE.GetCellRange(26, 14, 26, 14)
        cr3b.Style = fgE.Styles("Unterstreichen")
        cr4b = fgE.GetCellRange(28, 14, 28, 14)
        cr4b.Style = fgE.Styles("Unterstreichen")
        cr5b = fgE.GetCellRange(27, 14, 27, 14)
        cr5b.Style = fgE.Styles("Fett2")
        Dim cr6b As C1.Win.C1FlexGrid.CellRange = fgE.GetCellRange(29, 14, 29, 14)
        cr6b.Style = fgE.Styles("Fett2")
        '************** Formatieren beendet ********************


    End Sub
    ''' <summary>
    ''' Druckformatierung sets Fußzeile first, and the next line replaces it. Excel receives a
    ''' footer with the file name and text on the left, the date, and "Seite: page/pages" on the
    ''' right, written in Excel header codes.
    ''' </summary>
    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            exportdaten()
            Call Druckformatierung()
            Fußzeile = "&L" & dateiname & Chr(13) & Fußtext & Chr(13) & "&D&RSeite: &P/&N"
            Kopfzeile = docname
            Call Excel_Export(fgE, Excel_Speicherort, False)
            fgE.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub ToolStripButtonNeu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        neu()
    End Sub
    ''' <summary>
    ''' Writes fgE to PDF. Rows are marked in UserData with "*" wherever the running count of
    ''' visible rows, starting at 1, reaches a multiple of 40.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Export.Click
        Try
            Call exportdaten()
            Dim rowi As Integer
            Dim coli As Integer
            Dim zeile, spalte As Integer
            Dim _exp As FlexPdfCreator
            Dim addpbre As Integer
            rowi = 1
            TTS.BackColor = Nothing
            fgE.Select(0, 0, 0, 0)
            Cursor = Cursors.WaitCursor ' den Cursor auf Warte setzen.

            addpbre = 40
            coli = fgE.Cols.Count

            ' Example: the 39th visible row brings rowi to 40 and is marked. A collapsed row does
            ' not raise rowi, so collapsed rows right after it keep the mark as well.
            For zeile = fgE.Rows.Fixed To fgE.Rows.Count - 1
                If fgE.Rows(zeile).Height > 0 Then
                    rowi += 1
                End If
                fgE.Rows(zeile).UserData = IIf(rowi Mod addpbre = 0, "*", Nothing)
            Next

            ' A column is marked only when its index is a multiple of coli, the column count.
            ' Below that count only index 0 qualifies, so a column is marked only when Cols.Fixed
            ' is 0.
            For spalte = fgE.Cols.Fixed To fgE.Cols.Count - 1
                fgE.Cols(spalte).UserData = IIf(spalte Mod coli = 0, "*", Nothing)
            Next
            Druckformatierung()
            _exp = New FlexPdfCreator(fgE, docname, dateiname, False)

            _exp.Save(0)
            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the document title and a footer made of Fußtext plus today's date in short format.
    ''' Print and PDF rely on this, and Excel overwrites the footer afterwards.
    ''' </summary>
    Private Sub Druckformatierung()
        Try
            docname = "Steuerberatergebührenrechner"
            Fußzeile = Fußtext & vbLf & Format(Date.Now, "d")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        Druckformatierung()
        drucken()
    End Sub
    ''' <summary>
    ''' Same question as FormClosing, but it ends the process with End. End does not raise
    ''' FormClosing, so the question is not asked a second time. A cancelled or failed save keeps
    ''' the program running.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Dim MSG As Object
        MSG = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." & vbCr & vbCr & "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
        If MSG = MsgBoxResult.Cancel Then
            Exit Sub
        ElseIf MSG = MsgBoxResult.No Then
            End
        ElseIf MSG = MsgBoxResult.Yes Then
            speichern()
            If abbruch = True Then
                Exit Sub
            End If
            End
        End If

    End Sub

    ''' <summary>
    ''' Sends a real F1 key press so that the help set up through HelpProvider1, whose HelpNamespace
    ''' Load points at the .chm file, responds. The handler below does the same for the menu item.
    ''' </summary>
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub
    ''' <summary>
    ''' Copies the chosen ordinance index into a shared field for use outside this form.
    ''' </summary>
    Private Sub Combo3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        Gebührenverordnung_index = Combo3.SelectedIndex
    End Sub
    ''' <summary>
    ''' While checked, postage is computed from column 15 and B1 only displays it; unchecked, the
    ''' user types it into B1. Either way the totals are recalculated.
    ''' </summary>
    Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged
        If Check1.Checked = True Then
            B1.ReadOnly = True
        Else
            B1.ReadOnly = False
        End If
        rechnungsbetrag()
    End Sub
    Private Sub B1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B1.TextChanged
        If Check1.Checked = False Then
            ' B1's Value follows its text only once the box is left; an emptied box keeps its last value
            If Len(B1.Text) > 0 Then B1.UpdateValueWithCurrentText()
            rechnungsbetrag()
        End If
    End Sub

    ''' <summary>
    ''' Opens the fee tables form from Steuerberatertabellen_2013_dll modally, passing syvibex in
    ''' first.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim form1 As New Steuerberatertabellen_2013_dll.Form1
        form1.Datenübernahme_KreditEinfach(syvibex)
        form1.ShowDialog()

    End Sub

    Private Sub GebührenordnungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GebührenordnungToolStripMenuItem.Click
        Dim formN As New Verwaltung1
        formN.ShowDialog()
    End Sub

    ''' <summary>
    ''' The syvibex flag picks which imprint .chm file to open; any failure to start it is ignored.
    ''' </summary>
    Private Sub ImpressumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpressumToolStripMenuItem.Click

        Try
            Dim Datei As String
            If Not syvibex Then
                Datei = My.Application.Info.DirectoryPath & "\Impressum.chm"
            Else
                Datei = My.Application.Info.DirectoryPath & "\Impressum_dalbera.chm"
            End If
            Dim Item As System.Diagnostics.Process
            Item = System.Diagnostics.Process.Start(Datei)
        Catch
        End Try

    End Sub

    Private Sub NutzungsbestimmungenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NutzungsbestimmungenToolStripMenuItem.Click
        Dim Datei As String
        Try
            If Not syvibex Then
                Datei = My.Application.Info.DirectoryPath & "\Nutzungsbedingungen.chm"
            Else
                Datei = My.Application.Info.DirectoryPath & "\Nutzungsbedingungen_dalbera.chm"
            End If
            Dim Item As System.Diagnostics.Process
            Item = System.Diagnostics.Process.Start(Datei)
        Catch
        End Try
    End Sub

    Private Sub HilfeToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    ''' <summary>
    ''' Opens the update page with the system's default handler and shows the message of any error.
    ''' </summary>
    Private Sub UpdateToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem1.Click

        Try
            Dim Item As System.Diagnostics.Process

            Item = System.Diagnostics.Process.Start("http://www.herausgeber.example/update")
            Exit Sub
        Catch Ex As Exception
            MsgBox("Fehler: " & Ex.Message)
        End Try

    End Sub
End Class
