' Laden loads a company's saved files into grids and dropdowns and lays out the headers and column
' widths of the asset and movement grids. It first reads the company list, from which the row at
' firmenindex supplies the preset year, the chart setting and the window title. Each file load
' sits in its own Try, so a missing or unreadable file leaves only that grid or list empty while
' the rest still loads. If the company's account file cannot be loaded, it is created by copying a
' base file picked by the chart setting, and a balance base file is copied too. The two
' movement-grid handlers share AlteZeile: the key-press handler records the row being edited, and
' the row-change handler sorts only once the selection has moved to a different row.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel.XLSheet
Imports System.Text
Imports System.Math
Imports C1.C1Pdf

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Laden()
        Try
            ' On failure no company row can be read, so the delete button is disabled to match.
            fg_Firma.LoadGrid(Firma_Speicherort, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Spjahr = fg_Firma(firmenindex, 13) ' eingestelltes Vorauswahl-Jahr über alle Menüoptionen
            FirmenExistieren = True
            ToolStripButton_Löschen.Enabled = True
        Catch
            FirmenExistieren = False
            ToolStripButton_Löschen.Enabled = False
        End Try

        ' loeschen von fg
        For i = 1 To fg.Rows.Count - 1
            ' Loops start at 1, so row 0 and column 0 keep their contents while every other cell
            ' is cleared.
            For j = 1 To fg.Cols.Count - 1
                fg(i, j) = Nothing
            Next
        Next

        'Spaltenanzahl im fgSAfa = 11
        fgSAfa.Cols.Count = 11
        fg_LAfa.Cols.Count = 201
        fg_MAfa.Cols.Count = 201

        fg_Bew.Cols.Count = 201
        fg_Bew.Rows.Count = 50

        Me.Location = New Point(0, 0) ' oberen linken Ecke auf Bildschirm schieben

        rb1.Checked = True
        rabo6.Checked = True

        ' comboliste1 einlesen:
        Try
            combo1.Items.Clear()
            fgZ.Clear()
            fgZ.LoadGrid(STO_Speicherort & firmenindex, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            For i = 1 To fgZ.Rows.Count - 1
                If fgZ(i, 1) <> "" Then
                    combo1.Items.Add(fgZ(i, 1))
                End If
            Next
            ' If no entries were added, selecting index 0 throws, and the empty Catch below
            ' swallows it; the same holds for the later dropdowns.
            combo1.SelectedIndex = 0
        Catch
        End Try

        ' comboliste3 einlesen:
        Try
            Combo4.Items.Clear()
            fg_SAfa.LoadGrid(SAFA_Speicherort, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            For i = 1 To fg_SAfa.Rows.Count - 1
                If fg_SAfa(i, 1) <> "" Then
                    Combo4.Items.Add(fg_SAfa(i, 1))
                End If
            Next
            Combo4.SelectedIndex = 0
        Catch
        End Try

        ' Dropdown-Liste"Combo5" aktualisieren:
        Try
            Combo5.Items.Clear()
            fg_GebAfa.LoadGrid(GebAfa_Speicherort, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            For i = 1 To fg_GebAfa.Rows.Count - 1
                If fg_GebAfa(i, 1) <> "" Then
                    ' Entries show column 7, then a colon, then column 1, so the text is not the
                    ' raw name as in the other lists.
                    Combo5.Items.Add(fg_GebAfa(i, 7) + ": " + fg_GebAfa(i, 1))
                End If
            Next
            Combo5.SelectedIndex = 0
        Catch
        End Try

        AD_Datum.Value = Today
        Info_AD.Value = Today

        ' Dropdown-Liste"combo6" aktualisieren:
        Try
            combo6.Items.Clear()
            fgSachKo.LoadGrid(Konten_Speicherort & firmenindex, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            For i = 1 To fgSachKo.Rows.Count - 1
                combo6.Items.Add(fgSachKo(i, 2) & "    " & fgSachKo(i, 3))
            Next
            combo6.SelectedIndex = 0
        Catch
            Try
                ' Column 14 of the company row selects the base file: 1 and 2 pick different
                ' files, and any other value keeps the path already held.
                If fg_Firma(firmenindex, 14) = 1 Then
                    KontenBasisdatei_Speicherort = appdatapath & "\Konten_BasisdateiSKR03"
                ElseIf fg_Firma(firmenindex, 14) = 2 Then
                    KontenBasisdatei_Speicherort = appdatapath & "\Konten_BasisdateiSKR04"
                End If
                ' Copied without the system copy dialogs (the runtime here fails on them); a failed
                ' copy lets the load below fail into the empty Catch.
                My.Computer.FileSystem.CopyFile(KontenBasisdatei_Speicherort, Konten_Speicherort & firmenindex)
                fgSachKo.LoadGrid(KontenBasisdatei_Speicherort, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                combo6.Items.Clear()
                fgSachKo.LoadGrid(Konten_Speicherort & firmenindex, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                For i = 1 To fgSachKo.Rows.Count - 1
                    combo6.Items.Add(fgSachKo(i, 2) & "    " & fgSachKo(i, 3))
                Next
                combo6.SelectedIndex = 0

                ' Reached only if every step above succeeded, so the balance file is copied only
                ' after the account list was built from the new copy.
                My.Computer.FileSystem.CopyFile(BilanzBasisdatei_Speicherort, Bilanz_Speicherort & firmenindex)       ' kopiert die Bilanzbasisdatei
            Catch
            End Try
        End Try
        Try
            ' Reloaded whatever happened in the earlier block.
            fg_GebAfa.LoadGrid(GebAfa_Speicherort, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)        ' laden der Afa-Datei für ComboAfa
        Catch
        End Try

        Try
            fgSachKo.LoadGrid(Konten_Speicherort & firmenindex, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)            ' einlesen der Kontendatei der jeweiligen Firma
            ' If the account file load above throws, this line is skipped and the balance grid is
            ' not loaded.
            fgBilanz.LoadGrid(Bilanz_Speicherort & firmenindex, FileFormatEnum.Excel, FileFlags.AsDisplayed, System.Text.Encoding.Default)
        Catch
        End Try

        'fg_BewA - Bewegungen - Allgemein
        With fgBew
            .Rows(0).TextAlign = TextAlignEnum.CenterCenter
            ' Width 0 hides columns 0 and 5 while keeping their values.
            .Cols(0).Width = 0
            .Cols(1).Width = 160
            .Cols(2).Width = 90
            .Cols(3).Width = 90
            .Cols(4).Width = 250
            .Cols(5).Width = 0
            .Width = 615
        End With

        'fg_SAfa - Sonder-Afa
        With fgSAfa
            .Rows(0).TextAlign = TextAlignEnum.CenterCenter
        End With
        fgSAfa(0, 0) = "Jahr"
        ' The labels go into column 0 of rows 1 and 2, so years run across the 11 columns rather
        ' than down.
        fgSAfa(1, 0) = "S-Afa (%)"          'Zelle anklicken!
        fgSAfa(2, 0) = "S-Afa (€)"          'Zelle anklicken!

        'fg_LAfa - Leistungsabschreibung
        With fgLAfa
            .Rows(0).TextAlign = TextAlignEnum.CenterCenter
            .Cols(0).Width = 60
            .Cols(1).Width = 100
            .Cols(2).Width = 100
            .Cols(3).Width = 0
            .Width = 285
        End With

        fgLAfa(0, 0) = "Jahr"          'Zelle anklicken!
        fgLAfa(0, 1) = "Leistungseinheiten"          'Zelle anklicken!
        fgLAfa(0, 2) = "kumuliert"          'Zelle anklicken!

        'fgMAfa - Manuelle Afa
        With fgMAFA
            .Rows(0).TextAlign = TextAlignEnum.CenterCenter
            .Cols(0).Width = 60
            .Cols(1).Width = 100
            .Cols(2).Width = 0
            .Cols(3).Width = 170
            .Width = 355
        End With

        fgMAFA(0, 0) = "Jahr"          'Zelle anklicken!
        fgMAFA(0, 1) = "Afa (€)"          'Zelle anklicken!
        fgMAFA(0, 2) = "manuelle Afa statt Normal-Afa"          'Zelle anklicken!

        Try
            fg.LoadGrid(WG_Speicherort & firmenindex, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
        Catch
            ' Keeps only the header row, so the headers set below still have a row to go into.
            fg.Rows.Count = 1
        End Try

        Me.Text = "Abschreibung und Anlagevermögen * anbieter.example         " & fg_Firma(firmenindex, 1)

        For j = 1 To fg.Cols.Count - 1
            ' Hides every column present after loading; only columns given a width below become
            ' visible again. Columns added when the count is raised to 66 are not touched by this
            ' loop.
            fg.Cols(j).Width = 0
        Next
        'fg weiter aufbauen: Spaltenanzahl, Spalten- und Datenzeilen-Ueberschriften
        With fg
            .Cols.Count = 66
            .Rows(0).TextAlign = TextAlignEnum.CenterCenter
            .Cols(0).Width = 0
            .Cols(1).Width = 50
            .Cols(2).Width = 300
            .Cols(3).Width = 90
            .Cols(13).Width = 50
            ' The visible widths add up to 50 + 300 + 90 + 50 + 410 = 900, inside the grid width
            ' of 925.
            .Cols(63).Width = 410
            .Width = 925
        End With

        fg(0, 1) = "Inv-Nr"          'Zelle anklicken!
        fg(0, 2) = "Bezeichnung"          'Zelle anklicken!
        fg(0, 3) = "AHK-Datum"          'Zelle anklicken!
        fg(0, 13) = "ND"          'Zelle anklicken!

        Call DEAktiv()
    End Sub


    Public Sub fgBewA_KeyPressEditKopie(ByVal sender As Object, ByVal e As KeyPressEditEventArgs)
        Try
            AlteZeile = e.Row
            Dim zahl As Object = Asc(e.KeyChar)

            ' Typing is blocked in columns 1 and 5. An empty column 3 is set to 0 at the same
            ' time.
            If e.Col = 1 Or e.Col = 5 Then
                e.Handled = True
                e.KeyChar = Chr(0)
                If IsNothing(fgBew(e.Row, 3)) OrElse fgBew(e.Row, 3).ToString() = "" Then fgBew(e.Row, 3) = 0 ' da ansonsten der RowChange stoppt
            ElseIf e.Col = 3 Then       ' Einschränkung für Vollabgang:
                ' For a row whose column 1 reads "Vollabgang", the amount in column 3 cannot be
                ' typed.
                If fgBew(e.Row, 1) = "Vollabgang" Then
                    e.Handled = True
                    e.KeyChar = Chr(0)
                End If
            End If
        Catch ex As Exception
            ' Errors are only shown to the user, so the key press continues without the checks
            ' above.
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    ' Bewegungsgrid sortieren
    Private Sub fgBewA_rowchanged(sender As System.Object, e As System.EventArgs)
        ' AlteZeile is the row last typed into, so the grid is sorted by column 2 only when the
        ' selection leaves that row, not while it is still being edited.
        If Not fgBew.Row = AlteZeile Then
            Call sortiergrid(fgBew, 2)
        End If
    End Sub

End Class
