' Shows the results of a short-form leasing calculation in one of three grids chosen by Combo5,
' validates the inputs, recomputes the effective rate when Combo1 changes, and builds header and
' footer text for a PDF export of a grid. The grids fg, fgEffzins and fgG share the position (6,
' 40); whichever is not selected is moved to (10000, 10000), off the visible form, rather than
' hidden. fgEffzins is only a copy of fgEff, so it is current only after
' combo1_SelectedIndexChanged has refilled fgEff and redrawn the view. datencheck leaves its
' verdict in the shared field datok, and PDF_Export_Click reads the Kopfzeile and Fußzeile fields
' that ToolStripExcel_Click builds.
Partial Public Class Leasing_Kurzform
    Inherits System.Windows.Forms.Form

    Private Sub ergebnisdarstellung()
        Try

            ' Only indices 0 to 2 rearrange the grids; any other index leaves the current layout
            ' as it is.
            Select Case Combo5.SelectedIndex
                Case 0 ' ###### Leasingschema ######
                    ' All columns are first set to width 0, so only columns 1, 3 and 7 show, at 70
                    ' + 80 + 120 = 270 pixels inside the 295-pixel grid.
                    For i = 0 To fg.Cols.Count - 1
                        fg.Cols(i).Width = 0
                    Next
                    fg.Location = New System.Drawing.Point(6, 40)
                    fgEffzins.Location = New System.Drawing.Point(10000, 10000)
                    fgG.Location = New System.Drawing.Point(10000, 10000)
                    fg.Cols(3).Format = "##,##0.00" 'Format ändern
                    fg.Cols(1).Width = 70
                    fg.Cols(3).Width = 80 'Spalten breite ändern
                    fg.Cols(7).Width = 120
                    fg.Width = 295
                    fg.Item(0, 1) = "Datum"
                    fg.Item(0, 3) = "Betrag" 'Bezeichnungen der Titel ändern
                    fg.Item(0, 7) = "Vorgang"
                    fg.Select(0, 0, 0, 0)
                    ' ###### Formel der Preisangabenverordnung PAngV ######
                Case 1
                    fg.Location = New System.Drawing.Point(10000, 10000)
                    fgEffzins.Location = New System.Drawing.Point(6, 40)
                    fgG.Location = New System.Drawing.Point(10000, 10000)
                    ' The copy takes fg's height so the three views look alike when switched.
                    fgEffzins.Height = fg.Height
                    fgEffzins.Width = 622
                    ' The copy is resized to fgEff's row and column counts before the cell-by-cell
                    ' copy, so it never keeps stale rows; an empty fgEff gives an empty copy.
                    fgEffzins.Rows.Count = fgEff.Rows.Count
                    fgEffzins.Cols.Count = fgEff.Cols.Count
                    For i = 0 To fgEff.Rows.Count - 1
                        For j = 0 To fgEff.Cols.Count - 1
                            fgEffzins.Item(i, j) = fgEff.Item(i, j)
                        Next
                    Next
                    fgEffzins.Cols(0).Width = 0
                    fgEffzins.Cols(1).Width = 70
                    fgEffzins.Cols(2).Width = 80
                    fgEffzins.Cols(3).Width = 120
                    fgEffzins.Cols(6).Width = 105
                    fgEffzins.Cols(7).Width = 90
                    fgEffzins.Cols(8).Width = 95
                    'Liste Breit machen
                    fgEffzins.Width = 675
                    fgEffzins.Cols(2).Format = "##,##0.00" 'Format ändern
                    fgEffzins.Cols(3).Format = "##,##0.00" 'Format ändern
                    ' The format of column 5 depends on Combo1, so this view must be redrawn
                    ' whenever Combo1 changes.
                    If Combo1.SelectedIndex = 3 Then
                        fgEffzins.Cols(5).Format = "##,##0.000" 'Format ändern Prozente
                    Else
                        fgEffzins.Cols(5).Format = "##,##0"      'Format ändern Tage
                    End If
                    ' Zinssatz nur bei monatlich sichtbar, ansonsten nach rechts
                    If Combo1.SelectedIndex = 0 Then
                        ' Column 4 is shown only for Combo1 index 0; for other indices it gets
                        ' width 0 and column 5 takes the freed width (90 instead of 50).
                        fgEffzins.Cols(4).Width = 40
                        fgEffzins.Cols(5).Width = 50
                    Else
                        fgEffzins.Cols(4).Width = 0
                        fgEffzins.Cols(5).Width = 90
                    End If
                    ' Five decimals match the precision used for the effective rate in
                    ' combo1_SelectedIndexChanged.
                    fgEffzins.Cols(6).Format = "##,##0.00000" 'Format ändern
                    fgEffzins.Cols(7).Format = "##,##0.00" 'Format ändern
                    fgEffzins.Cols(8).Format = "##,##0.00" 'Format ändern
                    fgEffzins.Rows(0).TextAlign = C1.Win.[C1FlexGrid].TextAlignEnum.CenterCenter
                    fgEffzins.Select(0, 0, 0, 0)
                Case 2 ' ###### Grunddaten ######
                    ' The grid is first enlarged to 30 rows so rows 1 to 9 can be written, then
                    ' cut back to j + 1 rows at the end.
                    fgG.Rows.Count = 30 ' Anzahl der Zeilen erhöhen
                    fg.Location = New System.Drawing.Point(10000, 10000)
                    fgEffzins.Location = New System.Drawing.Point(10000, 10000)
                    fgG.Location = New System.Drawing.Point(6, 40)
                    fgG.Item(1, 1) = "Anschaffungswert"
                    ' The pattern "##,##.00" has no leading zero, so 0 is shown as ".00" and 0.5
                    ' as ".50".
                    fgG.Item(1, 2) = Format(AK.Value, "##,##.00") ' Anschaffungswert

                    fgG.Item(2, 1) = "Sonderzahlung"
                    fgG.Item(2, 2) = Format(Sz.Value, "##,##.00") ' Sonderzahlung

                    fgG.Item(3, 1) = "Leasingrate je Monat"
                    fgG.Item(3, 2) = Format(Leasingrate.Value, "##,##.00") 'Leasingrate

                    fgG.Item(4, 1) = "Zahlungsweise"
                    fgG.Item(4, 2) = Combo2.Text 'Zahlungsweise

                    fgG.Item(5, 1) = "Anzahl Leasingraten"
                    fgG.Item(5, 2) = Ratenzahl.Value 'Anzahl Leasingraten

                    fgG.Item(6, 1) = "Restwert"
                    fgG.Item(6, 2) = Format(restwert.Value, "##,##.00") 'Restwert

                    fgG.Item(7, 1) = "Gesamtzahlungen"
                    fgG.Item(7, 2) = Format(Gesamtzahlungen.Value, "##,##.00") 'Gesamtzahlungen 

                    fgG.Item(8, 1) = "davon Zinskosten"
                    fgG.Item(8, 2) = Format(Zinskosten.Value, "##,##.00") 'Zinskosten

                    fgG.Item(9, 1) = "Effektivzins " & Combo1.Text
                    ' effzins already holds text with five decimals and a percent sign, so it is
                    ' not formatted again here.
                    fgG.Item(9, 2) = effzins.Value
                    ' j marks the last filled row, so the trimming below leaves 10 rows: the
                    ' hidden row 0 and the nine data rows.
                    j = 9

                    fgG.Cols.Count = 3
                    ' Row 0 and column 0 get size 0, so only the label and value columns show.
                    fgG.Rows(0).Height = 0
                    fgG.Cols(0).Width = 0
                    fgG.Cols(1).Width = 200
                    fgG.Cols(2).Width = 120
                    fgG.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    fgG.Height = fg.Height
                    fgG.Width = 345
                    fgG.Rows.Count = j + 1
            End Select

        Catch ex As Exception
            ' An error stops the layout part-way; the grids stay as far as they were changed.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Combo5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo5.SelectedIndexChanged
        ' Every change of the view selection redraws the result area.
        ergebnisdarstellung()
    End Sub

    Private Sub combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged

        Try
            ' Recalculates only while ErgBox is visible; otherwise a Combo1 change does nothing
            ' here.
            If ErgBox.Visible = True Then
                ' fgEff is emptied before effzinsglobal fills it again from fg using the rate
                ' convention in Combo1.
                fgEff.Clear()
                Barwertmodul1.effzinsglobal(fg, Combo1.SelectedIndex, fgEff, effektivzins, existiert)
                ' The result in effektivzins is stored as text, e.g. 4.5 becomes "4.50000 %".
                effzins.Value = Format(effektivzins, "##,##0.00000") & " %"
                ' Only views 1 and 2 show fgEff data or effzins, so view 0 is not redrawn.
                If Combo5.SelectedIndex = 1 Or Combo5.SelectedIndex = 2 Then ergebnisdarstellung()
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds only the Kopfzeile and Fußzeile fields; "&amp;L", "&amp;R", "&amp;D", "&amp;P" and
    ''' "&amp;N" are page-setup codes for left part, right part, date, page number and page count.
    ''' </summary>
    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try     'Kopf- und Fußzeile erstellen
            docname = "Leasing - Kurzform " & Programmname & "     " & Dateiname
            '### Fußzeile aufbauen ######
            Fußzeile = ""
            ' Each footer part is added only if its switch cell in column 1 of fgVW is non-empty;
            ' row 15 gates the text in row 2 and row 13 gates row 11.
            If CStr(fgVW.Item(14, 1)) <> "" Then Fußzeile = "&L" & docname
            If CStr(fgVW.Item(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW.Item(2, 1)
            If CStr(fgVW.Item(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW.Item(11, 1)
            If CStr(fgVW.Item(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW.Item(16, 1)
            ' Fußtext and the date and page line are always added, so the footer may start with a
            ' line break when no switch is set.
            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            'Kopfzeile aufbauen
            Kopfzeile = ""
            ' The same switch in row 15 also puts the text of row 2 on the left of the header.
            If CStr(fgVW.Item(15, 1)) <> "" Then Kopfzeile = "&L" + fgVW.Item(2, 1)
            If CStr(fgVW.Item(3, 1)) <> "" Then Kopfzeile += vbCr & docname
            If CStr(fgVW.Item(18, 1)) <> "" Then Kopfzeile = Kopfzeile & vbCr + fgVW.Item(18, 1)
            If CStr(fgVW.Item(19, 1)) <> "" Then Kopfzeile = Kopfzeile & vbCr + fgVW.Item(19, 1)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub


    Private Sub PDF_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Chooses the grid by Combo5 index: below 3 exports fg, 3 exports fgEffzins and 4
            ' exports fgG.
            If Combo5.SelectedIndex < 3 Then
                fg.Rows.Fixed = 1 'Wichtig: Fixed Row vergessen, dann funktioniert die DGV_UserPrint nicht richtig!
                fg.Select(0, 0, 0, 0) 'Die Selektion wird im ausgedruckten DGV eine Selektions-Color haben, Werte < 0 entfernen

                Dim Zeilen_Zaehler = 40 'Alle Zeilen drucken, die sich am Seitenanfang befinden, durch 40 teilbar sind
                Dim Spalten_Zaehler = fg.Cols.Count

                ' Rows 40, 80, 120 and so on get "*" in UserData and all others Nothing; counting
                ' starts after the fixed row, so row 0 is never marked.
                For Zeile = fg.Rows.Fixed To fg.Rows.Count - 1
                    fg.Rows(Zeile).UserData = IIf(Zeile Mod Zeilen_Zaehler = 0, "*", Nothing)
                Next
                For Spalte = fg.Cols.Fixed To fg.Cols.Count - 1
                    ' As the divisor equals the column count, Spalte Mod Spalten_Zaehler is 0 only
                    ' for column 0, and column 0 is in range only when the grid has no fixed
                    ' columns.
                    fg.Cols(Spalte).UserData = IIf(Spalte Mod Spalten_Zaehler = 0, "*", Nothing)
                Next

                ' fg and fgEffzins are exported with True and Save(1), fgG with False and Save(0).
                Dim pdf1 As New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)
                pdf1.Save(1)

            ElseIf Combo5.SelectedIndex = 3 Then

                ' The same marking steps as for fg are repeated for the rate grid.
                fgEffzins.Rows.Fixed = 1     'Wichtig: Fixed Row vergessen, dann funktioniert die DGV_UserPrint nicht richtig!
                fgEffzins.Select(0, 0, 0, 0) 'Die Selektion wird im ausgedruckten DGV eine Selektions-Color haben, Werte < 0 entfernen

                Dim Zeilen_Zaehler = 40 'Alle Zeilen drucken, die sich am Seitenanfang befinden, durch 40 teilbar sind
                Dim Spalten_Zaehler = fgEffzins.Cols.Count

                For Zeile_Eff = fgEffzins.Rows.Fixed To fgEffzins.Rows.Count - 1
                    fgEffzins.Rows(Zeile_Eff).UserData = IIf(Zeile_Eff Mod Zeilen_Zaehler = 0, "*", Nothing)
                Next
                For Spalte_Eff = fgEffzins.Cols.Fixed To fgEffzins.Cols.Count - 1
                    fgEffzins.Cols(Spalte_Eff).UserData = IIf(Spalte_Eff Mod Spalten_Zaehler = 0, "*", Nothing)
                Next

                Dim pdf2 As New FlexPdfCreator(fgEffzins, Kopfzeile, Fußzeile, True)
                pdf2.Save(1)
            ElseIf Combo5.SelectedIndex = 4 Then

                ' The same marking steps are repeated for the base-data grid.
                fgG.Rows.Fixed = 1     'Wichtig: Fixed Row vergessen, dann funktioniert die DGV_UserPrint nicht richtig!
                fgG.Select(0, 0, 0, 0) 'Die Selektion wird im ausgedruckten DGV eine Selektions-Color haben, Werte < 0 entfernen

                Dim Zeilen_Zaehler = 40 'Alle Zeilen drucken, die sich am Seitenanfang befinden, durch 40 teilbar sind
                Dim Spalten_Zaehler = fgG.Cols.Count

                For ZeileG = fgG.Rows.Fixed To fgG.Rows.Count - 1
                    fgG.Rows(ZeileG).UserData = IIf(ZeileG Mod Zeilen_Zaehler = 0, "*", Nothing)
                Next
                For SpalteG = fgG.Cols.Fixed To fgG.Cols.Count - 1
                    fgG.Cols(SpalteG).UserData = IIf(SpalteG Mod Spalten_Zaehler = 0, "*", Nothing)
                Next

                Dim pdf3 As New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
                pdf3.Save(0)
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub datencheck()
        Try
            ' datok is cleared first, so every early exit and every caught error leaves it False.
            datok = False
            ' Blank fields are set to 0, so the checks below treat an empty field as missing.
            If AK.Text = "" Then AK.Value = 0
            If Sz.Text = "" Then Sz.Value = 0
            If Ratenzahl.Text = "" Then Ratenzahl.Value = 0
            If Leasingrate.Text = "" Then Leasingrate.Value = 0
            If restwert.Text = "" Then restwert.Value = 0
            ' Checks run in a fixed order; the first failure switches to tab 0, colours the field
            ' and the status text salmon, focuses the field and stops.
            If Ratenzahl.Value = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die Anzahl der Leasingraten an."
                Ratenzahl.BackColor = Color.FromArgb(255, 160, 122)
                Ratenzahl.Focus()
                Exit Sub
            Else
                Ratenzahl.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' A zero rate is rejected here, before it is used as the divisor in the minimum-rate
            ' check.
            If Leasingrate.Value = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die monatliche Leasingrate ein."
                Leasingrate.BackColor = Color.FromArgb(255, 160, 122)
                Leasingrate.Focus()
                Exit Sub
            Else
                Leasingrate.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            If AK.Value = 0 Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte den Anschaffungswert ein."
                AK.BackColor = Color.FromArgb(255, 160, 122)
                AK.Focus()
                Exit Sub
            Else
                AK.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' Minimum count of rates, rounded up: AK 30000, Sz 3000, restwert 12000 and rate 400
            ' give 15000 / 400 = 37.5, which becomes 38.
            Dim vergleich As Double = ((AK.Value - Sz.Value - restwert.Value) / Leasingrate.Value)
            If Fix(vergleich) <> vergleich Then
                vergleich = Fix(vergleich) + 1
            End If
            'Prüfen ob Leasingraten für Anschaffung & Restwert ausreichen
            If Ratenzahl.Value < vergleich Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Die Mindestanzahl an Leasingraten beträgt: " & vergleich
                Ratenzahl.BackColor = Color.FromArgb(255, 160, 122)
                Ratenzahl.Focus()
                Exit Sub
            Else
                Ratenzahl.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            ' datok becomes True only after all four checks have passed.
            datok = True

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
End Class
