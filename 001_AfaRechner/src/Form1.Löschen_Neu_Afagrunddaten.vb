' Handles deleting and creating fixed assets and preparing the per-asset depreciation tabs. The
' grids fg, fg_LAfa, fg_MAfa and fg_Bew keep one asset per row at the same index, so a deletion
' shifts all four in step and saves each to its own file per company. Switching tabs first runs
' Datencheck1 and datencheck2, which set the shared flag datok, and only then builds the special,
' performance-based or manual depreciation grids. Cell edits in those grids keep rate, amount and
' total cells consistent through Safa_Summe and LAfa_Summe.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports System.Text
Imports C1.C1Pdf

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '########################################################################################################################################################

    '########################################################################################################################################################
    Private Sub ToolStripButton_Löschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Löschen.Click
        Dim l, s As Integer
        ' Answering No leaves every grid unchanged; only after Yes is the selected asset loaded
        ' through fgD_Klicken, which decides whether groupbox is enabled.
        Dim anwort = MsgBox("Wollen Sie den gewählten Anlagegenstand wirklich löschen ?", MsgBoxStyle.YesNo, "löschen")
        If anwort = MsgBoxResult.No Then

            Exit Sub
        End If
        fgD_Klicken()
        ' A disabled groupbox marks a locked business year, so nothing is shifted or saved.
        If Not groupbox.Enabled Then
            MsgBox("Löschen ist zur Zeit nicht möglich:" & Chr(13) & _
                 "Das Wirtschaftsjahr ist gesperrt (Jahresabschluss)." & Chr(13) & _
                 "Heben Sie ggf. die Sperrung auf über Firma bearbeiten/Jahresabschluss", , "Löschen")
            Exit Sub
        End If
        Try
            zeile = fg.Row
            ' zeilemerk keeps the selected row, because the same index is used to delete from the
            ' three parallel grids.
            zeilemerk = zeile
            If zeile < 1 Then Exit Sub

            ' Each row below the selection moves up one place, overwriting it. Column 0 is not
            ' copied. With data rows 1 to 4 and row 2 selected, rows 3 and 4 move into 2 and 3.
            For l = zeile To fg.Rows.Count - 2
                For s = 1 To fg.Cols.Count - 1
                    fg.Item(l, s) = fg.Item(l + 1, s)
                Next
            Next
            zeile = fg.Rows.Count - 1
            For s = 1 To fg.Cols.Count - 1
                ' After the loop l holds the last row index (4 in the example, or the selected row
                ' itself when it was the last), so this blanks the now duplicated last row.
                fg.Item(l, s) = ""
            Next s
            If zeilemerk < 1 Then Exit Sub

            ' The same shift is repeated for the performance-based depreciation grid, using the
            ' stored row rather than fg's current row.
            For l = zeilemerk To fg_LAfa.Rows.Count - 2
                For s = 1 To fg_LAfa.Cols.Count - 1
                    fg_LAfa.Item(l, s) = fg_LAfa.Item(l + 1, s)
                Next
            Next
            For s = 1 To fg_LAfa.Cols.Count - 1
                fg_LAfa.Item(l, s) = ""
            Next s
            If zeilemerk < 1 Then Exit Sub

            For l = zeilemerk To fg_MAfa.Rows.Count - 2
                For s = 1 To fg_MAfa.Cols.Count - 1
                    fg_MAfa.Item(l, s) = fg_MAfa.Item(l + 1, s)
                Next
            Next
            For s = 1 To fg_MAfa.Cols.Count - 1
                fg_MAfa.Item(l, s) = ""
            Next s
            If zeilemerk < 1 Then Exit Sub

            For l = zeilemerk To fg_Bew.Rows.Count - 2
                For s = 1 To fg_Bew.Cols.Count - 1
                    fg_Bew.Item(l, s) = fg_Bew.Item(l + 1, s)
                Next
            Next
            For s = 1 To fg_Bew.Cols.Count - 1
                fg_Bew.Item(l, s) = ""
            Next s

            ' Only fg loses its last row; the other grids keep a blank last row.
            fg.Rows.Count = fg.Rows.Count - 1
            ' Each grid is written as comma-separated text to its location plus firmenindex, so
            ' each company has its own set of files.
            fg.SaveGrid(WG_Speicherort & firmenindex, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
            fg_LAfa.SaveGrid(LAFA_Speicherort & firmenindex, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
            fg_MAfa.SaveGrid(MAFA_Speicherort & firmenindex, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
            fg_Bew.SaveGrid(Bew_Speicherort & firmenindex, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
            leeren()
            DEAktiv()
        Catch
        End Try
    End Sub

    '########################################################################################################################################################
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        If Not FirmenExistieren Then
            MsgBox("Es existiert noch keine Firma. Sie müssen zunächst über Datei/Firma neu eine Firma anlegen.")
            Exit Sub
        End If

        Änderungscheck()

        leeren()
        TabA.SelectedIndex = 0
        ' Speicherart 0 is set together with the cleared fields and enabled group boxes for a new
        ' asset.
        Speicherart = 0
        groupbox.Enabled = True
        GroupBox3.Enabled = True
        Aktiv()

    End Sub
    '########################################################################################################################################################################

    Private Sub tabA_deselecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabA.Selecting
        ' The hint colour is reset on every tab change and set again only when the switch is
        ' refused.
        TTs.BackColor = Color.Empty
        ' Cancelling e blocks the switch. Tab 2 needs the special depreciation checkbox, tab 3
        ' needs rb3, and tab 4 is refused when rb4 or rb6 is chosen.
        If TabA.SelectedIndex = 2 And CheckBox2.Checked = False Then
            e.Cancel = True
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Hinweis: Um Angaben zur Sonder-Afa machen zu können, muss im Register 'Afa-Angaben' die Auswahl Sonder-Afa angekreuzt werden. Und: Unter Verwaltung/Sonderafa müssen Daten vorhanden sein."
            Exit Sub
        End If

        If TabA.SelectedIndex = 3 And rb3.Checked = False Then
            e.Cancel = True
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Hinweis: Um Angaben zur Leistungs-Afa machen zu können, muss im Register 'Afa-Angaben' die Abschreibungsart 'Leistung' ausgewählt werden."
            Exit Sub
        End If
        If TabA.SelectedIndex = 4 And (rb4.Checked = True Or rb6.Checked = True) Then
            e.Cancel = True
            TTs.BackColor = Color.FromArgb(255, 160, 122)
            TTs.Text = "Hinweis: Manuelle Afa ist nicht zulässig bei GWG."
            ' Refusing the manual tab also switches manual depreciation off through
            ' MAfa_Anwendung.
            MAfa_Anwendung = False
            Exit Sub
        End If

        TTs.Text = ""

    End Sub
    '########################################################################################################################################################
    Private Sub tabA_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabA.Click


        If TabA.SelectedIndex = 1 Then
            Datencheck1()
            '################# Sonder_Afa######################################################################################################################
        ElseIf TabA.SelectedIndex = 2 Then
            ' Datencheck1 and datencheck2 report through the shared flag datok. A failed first
            ' check ends the handler before TabindexAlt is updated.
            Datencheck1()
            If datok Then
                datencheck2()
            Else
                Exit Sub
            End If
            If datok Then
                sonderafagrunddaten()
            End If
            ' This selection runs even when datencheck2 failed, because only a failed Datencheck1
            ' leaves early here.
            fgSAfa.Select(1, 0, 1, 0)
            '############### Leistungs-Afa #########################################################################################################################
        ElseIf TabA.SelectedIndex = 3 Then
            Datencheck1()
            If datok Then
                datencheck2()
            Else
                Exit Sub
            End If
            If Not datok Then Exit Sub

            If datok Then
                LAfaGrunddaten()


            End If
            fgLAfa.Select(1, 0, 1, 0)
            '################ manuelle Afa ########################################################################################################################
        ElseIf TabA.SelectedIndex = 4 Then
            Datencheck1()
            If datok Then
                datencheck2()
            Else
                Exit Sub
            End If
            If Not datok Then Exit Sub

            If datok Then
                MAfaGrunddaten()
            End If
            fgMAFA.Select(1, 0, 1, 0)

            '################# Bewegungsdaten ####################################################################################################################
        ElseIf TabA.SelectedIndex = 5 Then
            Datencheck1()
            If datok Then
                datencheck2()
            Else
                Exit Sub
            End If
            If Not datok Then Exit Sub
            fgBew.Select(1, 0, 1, 0)
            ListBox1.SelectedIndex = 0
            ' The buttons are enabled only when the year of BewDate lies after Spjahr.
            If Year(BewDate.Value) <= Spjahr Then    'Prima Näherung: Datum kleiner/gleich Spjahr aber auch größergleich Ansk-Datum  Spjahr meint WiJahres-Ende
                Button2.Enabled = False
                Button5.Enabled = False
            Else
                Button2.Enabled = True
                Button5.Enabled = True
            End If
        End If

        ' TabindexAlt is only updated when no check ended the handler early.
        TabindexAlt = TabA.SelectedIndex

    End Sub
    '########################################################################################################################################################

    Private Sub sonderafagrunddaten()
        Try
            ' The grid is only rebuilt while editor_an is True.
            If editor_an = False Then Exit Sub
            Info_AK.Value = AK.Value
            ' The selected combo entry picks the row in fg_SAfa: column 4 holds the maximum rate
            ' in percent and column 5 the number of years. With costs of 10000 and a rate of 20,
            ' the maximum amount is 2000.
            Info_maxSAtz.Value = fg_SAfa.Item(Combo4.SelectedIndex + 1, 4)
            Info_Jahre.Value = fg_SAfa.Item(Combo4.SelectedIndex + 1, 5)
            Info_maxbetrag.Value = (Info_AK.Value * Info_maxSAtz.Value) / 100

            Dim maxsafacol As Integer = CInt(fg_SAfa.Item(Combo4.SelectedIndex + 1, 5))


            ' Column 0 holds labels, columns 1 to n hold one year each, and the extra column holds
            ' the totals. So 3 years give 5 columns.
            fgSAfa.Cols.Count = maxsafacol + 2

            Dim style As CellStyle = fgSAfa.Styles.Add("FormatK")
            style.Format = "N2"
            style.DataType = GetType(Decimal)

            Dim rg As CellRange = fgSAfa.GetCellRange(1, 1, fgSAfa.Rows.Count - 1, fgSAfa.Cols.Count - 1)

            rg.Style = fgSAfa.Styles("FormatK")


            For j = 1 To maxsafacol
                ' Header cells count up from the acquisition year: the first column shows that
                ' year and column n shows it plus n−1.
                fgSAfa.Item(0, j) = Year(AB_Datum.Value) + j - 1
            Next
            Last_SAfaJahr = CInt(fgSAfa.Item(0, maxsafacol))
            fgSAfa.Item(0, fgSAfa.Cols.Count - 1) = "Summe"
            Safa_Summe()
        Catch

        End Try
    End Sub
    '########################################################################################################################################################
    Private Sub LAfaGrunddaten()

        If editor_an = False Then Exit Sub

        ' ND is added in months, and the number of rows is the count of year boundaries crossed.
        ' For a July start and ND 36, the end year is three later, which gives three data rows
        ' under the header.
        Dim EndeDatumJahr As Integer = Year(DateAdd(DateInterval.Month, ND.Value, AB_Datum.Value))
        Dim AnschaffungsDatumJahr = Year(AB_Datum.Value)
        Dim AnzahlJahreIntervall As Integer = EndeDatumJahr - AnschaffungsDatumJahr
        '############################################

        fgLAfa.Rows.Count = AnzahlJahreIntervall + 1

        '###########################################

        Dim style As CellStyle = fgLAfa.Styles.Add("FormatL")
        style.Format = "N2"
        style.DataType = GetType(Decimal)

        Dim rg As CellRange = fgLAfa.GetCellRange(1, 1, fgLAfa.Rows.Count - 1, fgLAfa.Cols.Count - 1)
        ' The style is applied only when at least one data row exists, so the range never starts
        ' below the last row.
        If fgLAfa.Rows.Count > 1 Then
            rg.Style = fgLAfa.Styles("FormatL")
        End If


        For j = 1 To AnzahlJahreIntervall
            ' The year is written both into the fixed column 0 and into column 3.
            fgLAfa.Item(j, 0) = AnschaffungsDatumJahr - 1 + j
            fgLAfa.Item(j, 3) = AnschaffungsDatumJahr - 1 + j



        Next

    End Sub
    '########################################################################################################################################################
    Private Sub MAfaGrunddaten()

        If editor_an = False Then Exit Sub

        Dim EndeDatumJahr As Integer = Year(DateAdd(DateInterval.Month, ND.Value, AB_Datum.Value))
        Dim AnschaffungsDatumJahr = Year(AB_Datum.Value)
        Dim AnzahlJahreIntervall As Integer = EndeDatumJahr - AnschaffungsDatumJahr


        fgMAFA.Rows.Count = AnzahlJahreIntervall + 1

        '########################################################################################################################################################
        Dim style As CellStyle = fgMAFA.Styles.Add("FormatX")
        style.Format = "N2"
        style.DataType = GetType(Decimal)
        ' Unlike the performance-based grid, only column 1 gets the decimal format; the year goes
        ' into columns 0 and 2.
        Dim rg As CellRange = fgMAFA.GetCellRange(1, 1, fgMAFA.Rows.Count - 1, 1)
        If fgMAFA.Rows.Count > 1 Then
            rg.Style = fgMAFA.Styles("FormatX")
        End If
        For j = 1 To AnzahlJahreIntervall
            fgMAFA.Item(j, 0) = AnschaffungsDatumJahr - 1 + j
            fgMAFA.Item(j, 2) = AnschaffungsDatumJahr - 1 + j
        Next j

        '########################################################################################################################################################
    End Sub
    '#################################################################################################################################################################################
    Private Sub Combo4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo4.SelectedIndexChanged
        If editor_an = False Then Exit Sub

        ' Rows 0 to 2 of every data column are zeroed. sonderafagrunddaten then resizes the grid
        ' and writes the years back into row 0 for the newly selected entry.
        For j = 0 To 2
            For k = 1 To fgSAfa.Cols.Count - 1
                fgSAfa.Item(j, k) = 0
            Next
        Next
        sonderafagrunddaten()
    End Sub
    '#################################### sonder-Afa-werte eingegeben, Summen bilden und mit höchstbetrag sowie mit AKosten vergleichen ################################
    Private Sub fgSafa_cellchanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgSAfa.LeaveCell

        Dim rg7 As CellRange

        ' Row 1 holds rates in percent and row 2 holds amounts. Each edit recomputes the other row
        ' from Info_AK.
        If fgSAfa.Row = 1 And fgSAfa.Col > 0 Then
            Try
                ' Each year's rate and the total of all years are compared with the maximum; a rate
                ' that exceeds it is reset to 0 and the cell turned red.
                Safa_Summe()
                ' Safa_Summe runs first so that the total includes the value just entered. With a
                ' maximum of 20 and 15 already entered, a new 10 gives a total of 25, so the cell
                ' is reset to 0.
                If fgSAfa.Item(fgSAfa.Row, fgSAfa.Col) > (Info_maxSAtz.Value) OrElse fgSAfa.Item(1, fgSAfa.Cols.Count - 1) > (Info_maxSAtz.Value) Then
                    fgSAfa.Item(fgSAfa.Row, fgSAfa.Col) = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Der maximale Gesamt-Sonder-Afa-Satz beträgt nur " & Info_maxSAtz.Text & " %"
                    rg7 = fgSAfa.GetCellRange(fgSAfa.Row, fgSAfa.Col, fgSAfa.Row, fgSAfa.Col)

                    rg7.Style = fgSAfa.Styles("red")
                    Safa_Summe()
                    Exit Sub

                End If
                Dim rg As CellRange = fgSAfa.GetCellRange(fgSAfa.Row, fgSAfa.Col, fgSAfa.Row, fgSAfa.Col)
                rg.Style = fgSAfa.Styles("white")
                TTs.Text = ""
                ' With acquisition costs of 10000, a rate of 10 gives an amount of 1000.
                fgSAfa.Item(2, fgSAfa.Col) = ((Info_AK.Value * fgSAfa.Item(1, fgSAfa.Col)) / 100)
                Safa_Summe()
            Catch
            End Try
        ElseIf fgSAfa.Row = 2 And fgSAfa.Col > 0 Then
            ' With zero costs no rate can be derived, so it is set to 0 instead of dividing by
            ' zero.
            If Info_AK.Value > 0 Then
                fgSAfa.Item(1, fgSAfa.Col) = (100 * (fgSAfa.Item(2, fgSAfa.Col) / Info_AK.Value))
                Safa_Summe()
            Else
                fgSAfa.Item(1, fgSAfa.Col) = 0
                Safa_Summe()
            End If

        End If

    End Sub

    Private Sub Safa_Summe()
        Dim y As Decimal = 0
        Dim z As Decimal = 0
        ' Stopping at Cols.Count - 2 keeps the totals column out of its own sum; the sums are kept
        ' as Decimal.
        For j = 1 To fgSAfa.Cols.Count - 2
            y = y + fgSAfa.Item(1, j)
            z = z + fgSAfa.Item(2, j)
        Next
        ' The totals land in the last column of rows 1 and 2, where fgSafa_cellchanged compares
        ' the rate total with the maximum.
        fgSAfa.Item(1, fgSAfa.Cols.Count - 1) = y
        fgSAfa.Item(2, fgSAfa.Cols.Count - 1) = z


    End Sub

    Private Sub fgLAfa_cellchanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgLAfa.LeaveCell
        ' Only leaving column 1, which holds the yearly values, triggers the recalculation.
        If fgLAfa.Row >= 0 And fgLAfa.Col = 1 Then
            Try
                LAfa_Summe()
            Catch
            End Try
        End If

    End Sub

    Private Sub LAfa_Summe()
        Dim y As Single = 0

        ' Column 2 receives the running total of column 1. For example, 100, 150 and 50 give 100,
        ' 250 and 300.
        For j = 1 To fgLAfa.Rows.Count - 1
            y = y + fgLAfa.Item(j, 1)
            fgLAfa.Item(j, 2) = y
        Next

    End Sub

End Class
