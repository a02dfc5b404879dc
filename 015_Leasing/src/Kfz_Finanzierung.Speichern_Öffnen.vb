' Saves, opens and resets the inputs of the financing-versus-cash-purchase form. Eingabedaten
' copies the numeric inputs and combo boxes of two scenarios, plus Rabatt and Notiz, into column 2
' of grid EG. EG is written as the main .KvB file in Excel format, and the grids fgH and fgB go to
' two comma-text side files in the same folder. öffnen reads all three files back and maps the EG
' rows onto the controls by the same row layout, so the row numbers in Eingabedaten and öffnen
' must stay paired. speichern reuses the path in Dateiname or falls back to speichernunter, and
' leeren blanks everything and forgets the path.
Partial Public Class Kfz_Finanzierung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills a fixed row layout in column 2 of EG: rows 1 to 13 for the first scenario, rows 21 to
    ''' 33 for the _B scenario, row 40 for Rabatt and row 41 for Notiz. Combo boxes are stored by
    ''' SelectedIndex, not by their text. Rows in between are left untouched. An error only sets the
    ''' status text, so the caller still saves whatever EG holds at that point.
    ''' </summary>
    Private Sub Eingabedaten()
        Try

            EG(1, 2) = AK.Value
            EG(2, 2) = Anzahlung.Value
            EG(3, 2) = Kreditbedarf.Value
            EG(4, 2) = Combo1.SelectedIndex
            EG(5, 2) = Ratenzahl.Value
            EG(6, 2) = Combo2.SelectedIndex
            EG(7, 2) = combo3.SelectedIndex
            EG(8, 2) = zins.Value
            EG(9, 2) = BebGeb.Value
            EG(10, 2) = Combo4.SelectedIndex
            EG(11, 2) = Combo6.SelectedIndex
            EG(12, 2) = Combo7.SelectedIndex
            EG(13, 2) = Combo8.SelectedIndex


            EG(21, 2) = AK_B.Value
            EG(22, 2) = Anzahlung_B.Value
            EG(23, 2) = Kreditbedarf_B.Value
            EG(24, 2) = Combo1B.SelectedIndex
            EG(25, 2) = Ratenzahl_B.Value
            EG(26, 2) = Combo2B.SelectedIndex
            EG(27, 2) = Combo3b.SelectedIndex
            EG(28, 2) = zins_B.Value
            EG(29, 2) = BebGeb_B.Value
            EG(30, 2) = Combo4b.SelectedIndex
            EG(31, 2) = Combo6b.SelectedIndex
            EG(32, 2) = Combo7b.SelectedIndex
            EG(33, 2) = Combo8b.SelectedIndex

            EG(40, 2) = Rabatt.Value

            EG(41, 2) = Notiz.Value
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub speichernunter()
        Try
            TabA.Focus()
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.KvB)|*.KvB"
            'Es wird konntrolliert ob der SpeicherungsDialog geöffnet werden konnte
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' EG is saved first. If that throws, the side files are not written and Dateiname
                ' keeps its previous value.
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                Dateiname = SaveFileDialog1.FileName
                Dim kfz_h, kfz_b, ordner, datei As String

                ' Side-file names are built from the chosen path and have no extension:
                ' D:\Angebote\Angebot1.KvB gives D:\Angebote\Kredit_H_Angebot1 and
                ' D:\Angebote\Kredit_B_Angebot1. speichern and öffnen build the same names, so all
                ' three places must change together.
                ordner = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                datei = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                kfz_h = ordner & "\Kredit_H_" & datei
                kfz_b = ordner & "\Kredit_B_" & datei
                ' Both grids are written with the same format, flags and encoding that öffnen
                ' later passes to LoadGrid.
                fgH.SaveGrid(kfz_h, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgB.SaveGrid(kfz_b, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

                Me.Text = "Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                datenänderung = False
                ' Callers read abbruch to learn whether the save went through. A cancelled dialog
                ' sets it to True, and so does an exception.
                abbruch = False
            Else
                abbruch = True
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            abbruch = True
        End Try
    End Sub
    Private Sub speichern()
        Try
            'Es wird konntrolliert ob Datei bereits abgespeichert und Pfad bekannt ist 
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)


                Dim kfz_h, kfz_b, ordner, datei As String
                ordner = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                datei = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                kfz_h = ordner & "\Kredit_H_" & datei
                kfz_b = ordner & "\Kredit_B_" & datei

                fgH.SaveGrid(kfz_h, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgB.SaveGrid(kfz_b, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

                datenänderung = False
            Else
                ' Clearing FileName makes the dialog open with an empty name field. speichernunter
                ' then handles a cancel or an error itself and reports it through abbruch.
                SaveFileDialog1.FileName = ""
                speichernunter()

            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub öffnen()
        Try
            KeyPreview = True
            OpenFileDialog1.Filter = "(*.KvB)|*.KvB"

            'Es wird konntrolliert ob der OpenDialog geöffnet werden konnte
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim Erweiterung
                'Überpruefung ob zugelasener Datentyp
                Erweiterung = OpenFileDialog1.FileName
                ' Takes the last four characters of the full path. For a path of length n ending
                ' in Angebot1.KvB, Mid from n-3 for 4 characters returns .KvB, and LCase turns
                ' that into .kvb. For a rejected file the status bar is tinted and nothing is
                ' loaded.
                Erweiterung = Mid(Erweiterung, Len(Erweiterung) - 3, 4)
                If LCase(Erweiterung) <> ".kvb" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .KvB sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Exit Sub
                Else
                    TTs.BackColor = Drawing.Color.Empty
                End If

                ' Dateiname and the title are updated right after EG loads and before the controls
                ' are filled. If a later step fails, the new path is still in place for speichern.
                EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Excel, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                Dateiname = OpenFileDialog1.FileName
                Me.Text = "Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname
                TTs.Text = Dateiname

                TabA.SelectedIndex = 0

                AK.Value = EG(1, 2)
                Anzahlung.Value = EG(2, 2)
                Kreditbedarf.Value = EG(3, 2)
                ' CByte accepts only 0 to 255. A stored index outside that range throws, and the
                ' catch stops filling the remaining controls.
                Combo1.SelectedIndex = CByte(EG(4, 2))
                Ratenzahl.Value = EG(5, 2)
                Combo2.SelectedIndex = CByte(EG(6, 2))

                combo3.SelectedIndex = CByte(EG(7, 2))

                zins.Value = EG(8, 2)
                BebGeb.Value = EG(9, 2)
                Combo4.SelectedIndex = CByte(EG(10, 2))
                Combo6.SelectedIndex = CByte(EG(11, 2))
                Combo7.SelectedIndex = CByte(EG(12, 2))
                Combo8.SelectedIndex = CByte(EG(13, 2))
                AK_B.Value = EG(21, 2)
                Anzahlung_B.Value = EG(22, 2)
                Kreditbedarf_B.Value = EG(23, 2)
                Combo1B.SelectedIndex = CByte(EG(24, 2))
                Ratenzahl_B.Value = EG(25, 2)
                Combo2B.SelectedIndex = CByte(EG(26, 2))

                Combo3b.SelectedIndex = CByte(EG(27, 2))

                zins_B.Value = EG(28, 2)
                BebGeb_B.Value = EG(29, 2)
                Combo4b.SelectedIndex = CByte(EG(30, 2))
                Combo6b.SelectedIndex = CByte(EG(31, 2))
                Combo7b.SelectedIndex = CByte(EG(32, 2))
                Combo8b.SelectedIndex = CByte(EG(33, 2))


                Rabatt.Value = EG(40, 2)

                Notiz.Value = EG(41, 2)

                ' Cleared only after every control has been set from EG.
                datenänderung = False
                Dim kfz_h, kfz_b, ordner, datei As String

                ordner = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
                datei = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                kfz_h = ordner & "\Kredit_H_" & datei
                kfz_b = ordner & "\Kredit_B_" & datei
                ' The loops start at 1, so row 0 and column 0 are kept. Blanking first means that
                ' if a side file is missing and LoadGrid throws, the grids show empty cells
                ' instead of the previous document's values.
                For i = 1 To fgH.Rows.Count - 1
                    For j = 1 To fgH.Cols.Count - 1
                        fgH(i, j) = ""
                    Next
                Next
                For i = 1 To fgB.Rows.Count - 1
                    For j = 1 To fgB.Cols.Count - 1
                        fgB(i, j) = ""
                    Next
                Next
                fgH.LoadGrid(kfz_h, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                fgB.LoadGrid(kfz_b, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
                ' Tab page 1 shows image 0 as a marker when a note is present, and no image
                ' otherwise.
                If Notiz.Text <> "" Then TabA.TabPages.Item(1).ImageIndex = 0 Else TabA.TabPages.Item(1).ImageIndex = -1
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        ' Runs whether the dialog was confirmed, cancelled or ended in an error.
        KeyPreview = True
    End Sub
    ''' <summary>
    ''' Sets every input to 0 or index 0, empties Notiz and both result grids, and clears Dateiname,
    ''' so the next speichern goes through speichernunter. EG's cells are not cleared; the next save
    ''' overwrites the rows Eingabedaten fills. Errors here appear in a message box rather than in
    ''' the status text.
    ''' </summary>
    Private Sub leeren()
        Try
            EG.Focus()
            TabA.SelectedIndex = 0
            ausblenden()
            Me.Text = "Kfz - Finanzierung versus Barkauf " & Programmname
            datenänderung = False
            Dateiname = ""
            AK.Value = 0
            Anzahlung.Value = 0
            Kreditbedarf.Value = 0
            Combo1.SelectedIndex = 0

            Ratenzahl.Value = 0
            Combo2.SelectedIndex = 0
            combo3.SelectedIndex = 0

            zins.Value = 0
            BebGeb.Value = 0
            Combo4.SelectedIndex = 0
            Combo6.SelectedIndex = 0
            Combo7.SelectedIndex = 0
            Combo8.SelectedIndex = 0
            AK_B.Value = 0
            Rabatt.Value = 0
            Anzahlung_B.Value = 0
            Kreditbedarf_B.Value = 0
            Combo1B.SelectedIndex = 0
            Ratenzahl_B.Value = 0
            Combo2B.SelectedIndex = 0

            Combo3b.SelectedIndex = 0

            zins_B.Value = 0
            BebGeb_B.Value = 0
            Combo4b.SelectedIndex = 0
            Combo6b.SelectedIndex = 0
            Combo7b.SelectedIndex = 0
            Combo8b.SelectedIndex = 0
            Notiz.Value = ""

            For i = 1 To fgH.Rows.Count - 1
                For j = 1 To fgH.Cols.Count - 1
                    fgH(i, j) = ""
                Next
            Next
            For i = 1 To fgB.Rows.Count - 1
                For j = 1 To fgB.Cols.Count - 1
                    fgB(i, j) = ""
                Next
            Next

            ' Moves each grid's selection to its top-left cell at row 0, column 0.
            fgH.Select(0, 0, 0, 0)
            fgB.Select(0, 0, 0, 0)
            ' Combo5 is reset here, but it is not among the values Eingabedaten stores or öffnen
            ' restores.
            Combo5.SelectedIndex = 0
            TabA.TabPages.Item(1).ImageIndex = -1
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

End Class
