' Validates the lease and credit inputs of the form in a fixed order, and sets datok to True only
' when every applicable check passes. The single method datencheck first turns empty numeric
' fields into 0 and non-date date fields into today's date. It then checks the first tab, then the
' lease inputs and finally the tax settings, and it stops at the first failure. Each failure works
' the same way: it switches TabA, colours TTs and the offending field or grid cell, writes a
' message into TTs, focuses the field where there is one, and leaves the method. Passing checks
' reset those colours, so a corrected field loses its highlight on the next run.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel


Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    
    
    
#Region "Plausibilitätsprüfung"

    ''' <summary>
    ''' Callers read datok afterwards. It is set to False near the start and to True only as the
    ''' very last step, so every early Exit Sub and every caught exception leaves it False. Only the
    ''' first failing check is reported. For example, with AK and Vergleichs_ND both at 0, only the
    ''' AK message appears, and the second message shows only after AK is filled and the method runs
    ''' again.
    ''' </summary>
    Private Sub datencheck()

        ' Any runtime error inside, such as CDate on a value that is not a date, jumps to the
        ' Catch block with datok still False.
        Try
            'Definieren der Zellen-Farben
            Dim style2 As C1.Win.C1FlexGrid.CellStyle = fgKKost.Styles.Add("red")
            style2.BackColor = Color.OrangeRed
            Dim style3 As C1.Win.C1FlexGrid.CellStyle = fgKKost.Styles.Add("white")
            style3.BackColor = Color.White
            Dim style5 As C1.Win.C1FlexGrid.CellStyle = fgKKost.Styles.Add("yellow")
            style5.BackColor = Color.Yellow

            ' Startwerte festlegen
            Dim r0 As CellRange
            ' Puts the currently selected row of fgGewSt, from column 1 to the last column, back
            ' to the white style before any check can mark cells again.
            r0 = fgGewSt.GetCellRange(fgGewSt.Row, 1, fgGewSt.Row, fgGewSt.Cols.Count - 1)
            r0.Style = fgGewSt.Styles("white")

            'Leerer Afa_Satz auf 0 setzen
            If Afa_Satz.Text = "" Then Afa_Satz.Value = 0
            ' Leerer AK-Wert auf 0 setzen
            If AK.Text = "" Then AK.Value = 0
            ' Each empty numeric field gets the value 0, so comparisons below such as
            ' Vergleichs_ND.Value > ND.Value work on numbers. An empty field therefore fails the
            ' same way as a field holding 0.
            If Darlehensbetrag.Text = "" Then Darlehensbetrag.Value = 0
            If Disagio.Text = "" Then Disagio.Value = 0
            If Disagio_L.Text = "" Then Disagio_L.Value = 0
            If Eigenkapital.Text = "" Then Eigenkapital.Value = 0
            If Einmalkaution.Text = "" Then Einmalkaution.Value = 0
            If GrErSt.Text = "" Then GrErSt.Value = 0
            If GrErSt_L.Text = "" Then GrErSt_L.Value = 0
            If InvZulage.Text = "" Then InvZulage.Value = 0
            If InvZuschuss.Text = "" Then InvZuschuss.Value = 0
            If Kalk_Zins.Text = "" Then Kalk_Zins.Value = 0
            If keineBGL.Text = "" Then keineBGL.Value = 0
            If Kredit_L_Zi.Text = "" Then Kredit_L_Zi.Value = 0
            If Kreditbedarf.Text = "" Then Kreditbedarf.Value = 0
            If Laufzeit_LKredit.Text = "" Then Laufzeit_LKredit.Value = 0
            If LLaufzeit.Text = "" Then LLaufzeit.Value = 0
            If Marktwert.Text = "" Then Marktwert.Value = 0
            If Miete.Text = "" Then Miete.Value = 0
            If ND.Text = "" Then ND.Value = 0
            If Nettpreis.Text = "" Then Nettpreis.Value = 0
            If Privat_Proz.Text = "" Then Privat_Proz.Value = 0
            If Rate.Text = "" Then Rate.Value = 0
            If restwert.Text = "" Then restwert.Value = 0
            If RSchuld.Text = "" Then RSchuld.Value = 0
            If Sparkaution.Text = "" Then Sparkaution.Value = 0
            If Sz.Text = "" Then Sz.Value = 0
            If Tilg_Restkredit.Text = "" Then Tilg_Restkredit.Value = 0
            If Tzins.Text = "" Then Tzins.Value = 0
            If USt_Satz.Text = "" Then USt_Satz.Value = 0
            If Vergleichs_ND.Text = "" Then Vergleichs_ND.Value = 0
            If zins.Text = "" Then zins.Value = 0
            If Zinsbindung.Text = "" Then Zinsbindung.Value = 0

            ' Variable Datenüberprüfung zurücksetzen
            datok = False
            'Festlegen des Beginndatums der Scoping Regelungen
            Dim Beginn_Pauschalierung As Date = "01.01.2008"
            ' TTs carries the message of whichever check fails. It starts empty here and is filled
            ' only by a failing check.
            TTs.Text = ""
            'Leerer AK-Wert auf 0 setzen
            If AK.Text = "" Then AK.Value = 0
            'Leerer Sz-Wert auf 0 setzen
            If Sz.Text = "" Then Sz.Value = 0
            ' Leerer Restwert auf 0 setzen
            If restwert.Text = "" Then restwert.Value = 0

            '*******************************************************************************************************************************
            ' Prüfung der eingabe im 1.Tab 
            '*****************************************************************************************************************************
            'Wenn Buchdatum Anschaffung leer, Wert einsetzen
            If Not IsDate(AK_Datum.Text) Then AK_Datum.Value = Today
            ' AK_Datum and Sz_Datum fall back to today's date when their text is not a date, which
            ' keeps the later CDate(AK_Datum.Value) calls from raising. Other date fields such as
            ' Zahlungsdatum get no such default.
            If Not IsDate(Sz_Datum.Text) Then Sz_Datum.Value = Today

            'Prüfen ob AK-Wert = 0
            If AK.Value = 0 Then
                ' A zero AK stops validation here. The colour RGB(255,160,122) marks both TTs and
                ' the input, TabA is switched to index 1 before Focus is called, and the same
                ' steps repeat in every later check.
                TabA.SelectedIndex = 1
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die Anschaffungskosten ein."
                AK.BackColor = Color.FromArgb(255, 160, 122)
                AK.Focus()
                Exit Sub
            Else
                ' On success the field and TTs return to Color.Empty, so a highlight left by a
                ' previous run disappears once the value is corrected.
                AK.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            'Prüfen ob der Vergleichszeitraum gefüllt ist
            If Vergleichs_ND.Value = 0 Then
                ' A Vergleichs_ND of 0 is rejected; this check switches TabA to index 0, unlike
                ' the AK check.
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte den Vergleichszeitraum ein."
                Vergleichs_ND.BackColor = Color.FromArgb(255, 160, 122)
                Vergleichs_ND.Focus()
                Exit Sub
            Else
                Vergleichs_ND.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If
            '**********************************************************************************************************************

            If Co1.SelectedIndex <> 3 Then
                ' Outside index 3, Zinsbindung must be non-zero and not above Vergleichs_ND. For
                ' example, with Vergleichs_ND 60, a Zinsbindung of 72 or 0 fails and 60 passes.
                If Zinsbindung.Value = 0 Or Zinsbindung.Value > Vergleichs_ND.Value Then
                    TabA.SelectedIndex = 1
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die vertragliche Kreditlaufzeit darf nicht größer sein als der Vergleichszeitraum."
                    Zinsbindung.BackColor = Color.FromArgb(255, 160, 122)
                    Zinsbindung.Focus()
                    Exit Sub
                Else
                    Zinsbindung.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty
                End If
            Else
                'Prüfen ob der Verlgeichsnutzungszeitraum nicht nach dem Laufzeiten endet
                'Ende Vergleichszeitraum berechnen
                Ende_Vergleichszeitraum()
                ' Ende_Vergleichszeitraum is called just before this loop, and the loop then
                ' compares each date in column 5 with Afa_Ende. Rows are walked from the last one
                ' up to row 1, and rows whose column 5 holds no date are skipped.
                For i = fgRKredit.Rows.Count - 1 To 1 Step -1
                    If IsDate(fgRKredit(i, 5)) Then
                        Dim d2 As Date = CDate(fgRKredit(i, 5))
                        ' The first date found from the bottom that lies after Afa_Ende is painted
                        ' red and ends validation. So with such dates in rows 3 and 5, only row 5
                        ' is marked.
                        If d2 > Afa_Ende Then
                            Dim rx As C1.Win.C1FlexGrid.CellRange
                            rx = Me.fgRKredit.GetCellRange(i, 5, i, 5)
                            rx.Style = Me.fgKKost.Styles("red")

                            TabA.SelectedIndex = 1
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            ' The dates are joined into the text with &, so they appear in the
                            ' current culture's date format.
                            TTs.Text = "Die vertragliche Kreditlaufzeit (hier:" & d2 & ") darf nicht größer sein als das Ende des Vergleichszeitraumes (" & Afa_Ende & ")"
                            Exit Sub
                        End If

                        ' Each date that passes restyles columns 1 to 5 of every data row white,
                        ' which clears a red cell from an earlier run before the next row is
                        ' examined.
                        Dim r10 As C1.Win.C1FlexGrid.CellRange
                        r10 = Me.fgRKredit.GetCellRange(1, 1, fgRKredit.Rows.Count - 1, 5)
                        r10.Style = Me.fgKKost.Styles("white")
                        TTs.BackColor = Color.Empty

                    End If
                Next

            End If
           
            '********************************************************************************************************************************
            'Prüfen ob der Vergleichsnutzungszeitraum nicht größer als ND ist
            If Vergleichs_ND.Value > ND.Value Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Der Vergleichszeitraum darf nicht größer sein, als der Abschreibungszeitraum (= " & ND.Text & " Monate)"
                Vergleichs_ND.BackColor = Color.FromArgb(255, 160, 122)
                ND.BackColor = Color.FromArgb(255, 160, 122)
                Vergleichs_ND.Focus()
                Exit Sub
            Else
                Vergleichs_ND.BackColor = Color.Empty
                ND.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If
            ' Prüfen ob der Vergleichszeitraum nicht kleiner als die Leasinglaufzeit ist
            If Vergleichs_ND.Value < LLaufzeit.Value Then
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Der Vergleichszeitraum darf nicht kleiner sein, als die Leasinglaufzeit (= " & LLaufzeit.Text & " Monate)"
                Vergleichs_ND.BackColor = Color.FromArgb(255, 160, 122)

                Vergleichs_ND.Focus()
                Exit Sub
            Else
                Vergleichs_ND.BackColor = Color.Empty

                TTs.BackColor = Color.Empty

            End If

            ' Prüfen ob das Zahlungsdatum größer als das AK-Datum

            Dim z As Short

            ' Outside Co1 index 3, the first payment date and the first repayment date may not lie
            ' before AK_Datum. The same day as AK_Datum passes.
            If Co1.SelectedIndex <> 3 Then

                ' Zahlungsdatum was given no default above, so CDate on a non-date value here
                ' raises and ends in the Catch block.
                If CDate(Zahlungsdatum.Value) < CDate(AK_Datum.Value) Then
                    TabA.SelectedIndex = 1
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das 1. Zahlungsdatum darf nicht vor dem Anschaffungsdatum " & AK_Datum.Text & " liegen."
                    Zahlungsdatum.BackColor = Color.FromArgb(255, 160, 122)
                    Zahlungsdatum.Focus()
                    Exit Sub
                Else
                    Zahlungsdatum.BackColor = Color.Empty

                End If


                ' Tilgungsdatum follows the same rule as Zahlungsdatum, with its own message and
                ' highlight.
                If CDate(Tilgungsdatum.Value) < CDate(AK_Datum.Value) Then
                    TabA.SelectedIndex = 1
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das 1. Tilgungsdatum darf nicht vor dem Anschaffungsdatum " & AK_Datum.Text & " liegen."

                    Tilgungsdatum.BackColor = Color.FromArgb(255, 160, 122)
                    Tilgungsdatum.Focus()
                    Exit Sub
                Else

                    Tilgungsdatum.BackColor = Color.Empty


                End If
            Else
                ' Prüfen, dass alle Zeilen der Kreditraten Alle Werte oder keinen Wert enthalten
                z = 0

                ' z counts empty cells in columns 1 to 4 and is set to 0 only once, before the
                ' loop. The loop continues only while z is still 0, so each row is in effect
                ' counted from 0.
                For i = 1 To fgRKredit.Rows.Count - 1

                    If fgRKredit(i, 1) = "" Then z = z + 1
                    If fgRKredit(i, 2) = "" Then z = z + 1
                    If fgRKredit(i, 3) = "" Then z = z + 1
                    If fgRKredit(i, 4) = "" Then z = z + 1

                    ' z = 4 means a wholly empty row. Columns 1 to 4 of all rows are then whitened
                    ' and the scan stops, so rows below the first empty row are never checked. A
                    ' count of 1 to 3 means a partly filled row: for example, only columns 1 and 3
                    ' filled gives z = 2, and validation stops.
                    If z = 4 Then
                        Dim r2 As C1.Win.C1FlexGrid.CellRange
                        r2 = fgRKredit.GetCellRange(1, 1, fgRKredit.Rows.Count - 1, 4)
                        r2.Style = fgRKredit.Styles("White")
                        Exit For
                    ElseIf z < 4 And z > 0 Then
                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                        Exit Sub
                    End If

                Next
                'Prüfen, dass das 1. Kreditzahlungsdatum
                If Not IsDate(fgRKredit(1, 1)) Then
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Bitte geben Sie das 1. Kreditzahlungsdatum ein."
                    fgRKredit.Row = 1
                    fgRKredit.Col = 1
                    Exit Sub
                End If

                ' Only the date in row 1 is compared with AK_Datum; later rows are not.
                If CDate(fgRKredit(1, 1)) < CDate(AK_Datum.Value) Then

                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die 1. Kreditrate darf nicht vor dem Anschaffungsdatum " & AK_Datum.Text & " liegen."
                    fgRKredit.Row = 1
                    fgRKredit.Col = 1
                    Exit Sub


                End If


            End If
            ' Only for Co1 index 2 must Zinsdatum be on or after Zahlungsdatum. For example,
            ' Zahlungsdatum 01.02.2011 with Zinsdatum 31.01.2011 fails.
            If Co1.SelectedIndex = 2 Then
                If CDate(Zinsdatum.Value) < CDate(Zahlungsdatum.Value) Then
                    TabA.SelectedIndex = 1
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das 1. Zinsverrechnungsdatum darf nicht vor dem 1. Zahlungsdatum liegen."
                    Zinsdatum.BackColor = Color.FromArgb(255, 160, 122)
                    Zinsdatum.Focus()
                    Exit Sub
                Else
                    Zinsdatum.BackColor = Color.Empty

                End If
            End If



            ' Prüfen, dass entweder alle Zellen in  allen Spalten in eine Zeile oder in keine Zeile gefüllt sind
            z = 0
            ' sortiergrid runs on fgKKost with argument 1 before the scan, so the rows checked
            ' below, and the row later read as the first cost rate, are in the order it leaves.
            ' The count covers columns 1, 2, 3 and 5; column 4 is not part of the completeness
            ' rule.
            sortiergrid(fgKKost, 1)
            For i = 1 To fgKKost.Rows.Count - 1
                ' Prüfen, dass die erste Kostenrate lückenlos eingeben wurde
                If fgKKost(i, 1) = "" Then z = z + 1
                If fgKKost(i, 2) = "" Then z = z + 1
                If fgKKost(i, 3) = "" Then z = z + 1
                If fgKKost(i, 5) = "" Then z = z + 1

                ' As with fgRKredit, a wholly empty row ends the scan. A partly filled row stops
                ' validation, and that row is painted yellow so the incomplete one stands out.
                If z = 4 Then

                    Dim r2 As C1.Win.C1FlexGrid.CellRange
                    r2 = fgKKost.GetCellRange(1, 1, fgKKost.Rows.Count - 1, 5)
                    ' Columns 1 to 5 are whitened, including column 4, which the count ignores;
                    ' this clears yellow rows left from an earlier run.
                    r2.Style = fgKKost.Styles("White")

                    Exit For

                ElseIf z < 4 And z > 0 Then
                    TabA.SelectedIndex = 1
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                    Dim rx9 As C1.Win.C1FlexGrid.CellRange
                    rx9 = fgKKost.GetCellRange(i, 1, i, 5)
                    rx9.Style = fgKKost.Styles("yellow")
                    Exit Sub

                End If

            Next
            'Prüfen, dass die erste Kostenrate zwischen dem AK-Datum und dem ende des Nutzungszeitraums liegt (nür wenn werte eingetragen sind)
            If IsDate(fgKKost(1, 1)) Then
                ' This applies only when row 1 holds a date. The allowed window runs from AK_Datum
                ' to AK_Datum plus Vergleichs_ND months, both ends included. For example, AK_Datum
                ' 15.03.2010 and Vergleichs_ND 48 give 15.03.2014 as the latest date.
                Dim da9 As Date = CDate(fgKKost(1, 1))
                Dim ad As Date = DateAdd(DateInterval.Month, Vergleichs_ND.Value, CDate(AK_Datum.Value))
                Dim rx2 As C1.Win.C1FlexGrid.CellRange
                rx2 = fgKKost.GetCellRange(1, 1, 1, 1)
                If da9 < AK_Datum.Value Or da9 > ad Then
                    TabA.SelectedIndex = 1
                    rx2.Style = fgGewSt.Styles("red")
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die erste Kostenrate muss zwischen dem " & AK_Datum.Text & " und dem " & ad & " liegen."
                    Exit Sub

                Else
                    rx2.Style = fgGewSt.Styles("white")
                    TTs.BackColor = Color.Empty
                    TTs.Text = ""

                End If
            End If
            '*******************************************************************************************************************************
            '*******************************************************************************************************************************
            ' Prüfung der eingabe im 2.Tab 
            ' Prüfen ob die vertragliche Leasinglaufzeit gefüllt ist
            If LLaufzeit.Value = 0 Then
                ' This is where a LLaufzeit of 0, including one set from an empty field at the
                ' start, is rejected.
                TabA.SelectedIndex = 1
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die vertragliche Leasinglaufzeit ein."
                LLaufzeit.BackColor = Color.FromArgb(255, 160, 122)
                LLaufzeit.Focus()
                Exit Sub
            Else
                LLaufzeit.BackColor = Color.Empty
                TTs.BackColor = Color.Empty

            End If
            'Prüfen, dass die 1. Leasingraten zwischen dem Anschaffungsdatum und dem ende des Nutzungszeitraums liegt
            Dim rx3 As C1.Win.C1FlexGrid.CellRange
            rx3 = fgLRate.GetCellRange(1, 2, 1, 2)
            ' The first lease rate needs an amount in column 2 that is neither empty nor the text
            ' "0", and a date in column 1. If any of these is missing, the amount message is shown
            ' and the amount cell is marked red.
            If fgLRate(1, 2) = "" Or fgLRate(1, 2) = "0" Or Not IsDate(fgLRate(1, 1)) Then

                TabA.SelectedIndex = 1

                rx3.Style = fgGewSt.Styles("red")
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie die Höhe der Leasingraten ein."
                Exit Sub
            Else
                ' On success the amount cell returns to white and TTs is emptied, so a message
                ' from an earlier run disappears.
                rx3.Style = fgGewSt.Styles("white")
                TTs.BackColor = Color.Empty
                TTs.Text = ""
            End If

            If IsDate(fgLRate(1, 1)) Then
                Dim da As Date = CDate(fgLRate(1, 1))
                ' The window for the first lease rate ends combo2.SelectedIndex + 1 months after
                ' AK_Datum. For example, SelectedIndex 2 with AK_Datum 15.03.2010 allows dates
                ' from 15.03.2010 up to 15.06.2010. The check above already required a date in
                ' column 1, so this block always runs once reached.
                Dim ad As Date = DateAdd(DateInterval.Month, combo2.SelectedIndex + 1, CDate(AK_Datum.Value))
                Dim rx4 As C1.Win.C1FlexGrid.CellRange
                rx4 = fgLRate.GetCellRange(1, 1, 1, 1)
                If da < AK_Datum.Value Or da > ad Then
                    TabA.SelectedIndex = 1

                    rx4.Style = fgGewSt.Styles("red")
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die erste Leasingrate muss zwischen dem " & AK_Datum.Text & " und dem " & ad & " liegen."
                    Exit Sub
                Else
                    rx4.Style = fgGewSt.Styles("white")
                    TTs.BackColor = Color.Empty
                    TTs.Text = ""
                End If

            End If
            ' Prüfen, dass das Sonderzahlungsdatum in der richtigen Zeilie eingegeben ist

            If Sz.Value > 0 Then
                ' Only a positive Sz is checked. Leasing_Ende is called first and Kaufdatum_L is
                ' read after it. Sz_Datum must lie from AK_Datum up to the day before Kaufdatum_L;
                ' for example, Kaufdatum_L 01.04.2013 gives a latest date of 31.03.2013.
                Leasing_Ende()
                Dim da2 As Date = DateAdd(DateInterval.Day, -1, Kaufdatum_L)
                Dim da As Date = Sz_Datum.Value
                If da < AK_Datum.Value Or da > da2 Then
                    TabA.SelectedIndex = 1
                    Sz_Datum.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die Leasingsonderzahlung muss zwischen dem " & AK_Datum.Text & " und dem " & da2 & " liegen."
                    Sz_Datum.Focus()
                    Exit Sub

                End If

                Sz_Datum.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
                TTs.Text = ""
            End If

            ' Prüfen, dass das Datum der Kautionszahlung in der richtigen Zeilie eingegeben ist

            If Einmalkaution.Value > 0 Then
                ' Einmalkaution uses the same window, with Kautionsdate as the date checked.
                ' Leasing_Ende is called here too, because the Sz block above runs only when Sz is
                ' positive.
                Leasing_Ende()
                Dim da2 As Date = DateAdd(DateInterval.Day, -1, Kaufdatum_L)
                Dim da As Date = Kautionsdate.Value
                If da < AK_Datum.Value Or da > da2 Then
                    TabA.SelectedIndex = 1
                    Kautionsdate.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die Zahlung der Einmalkaution muss zwischen dem " & AK_Datum.Text & " und dem " & da2 & " liegen."
                    Kautionsdate.Focus()
                    Exit Sub

                End If

                Kautionsdate.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
                TTs.Text = ""
            End If

            ' Prüfen, ob Laufzeit des Leasingkredites gefüllt ist
            If Combo7.SelectedIndex = 0 Then
                ' These checks apply only when Combo7 is at index 0. Laufzeit_LKredit must be
                ' non-zero, and together with LLaufzeit it may not exceed Vergleichs_ND: 24 + 36 =
                ' 60 passes a Vergleichs_ND of 60, while 24 + 48 fails. A failed sum highlights
                ' Vergleichs_ND, not the loan term.
                If Laufzeit_LKredit.Value = 0 Then
                    TabA.SelectedIndex = 1
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Geben Sie bitte die Laufzeit für den Kredit ein."
                    Laufzeit_LKredit.BackColor = Color.FromArgb(255, 160, 122)
                    Laufzeit_LKredit.Focus()
                    Exit Sub
                Else
                    Laufzeit_LKredit.BackColor = Color.Empty
                    TTs.BackColor = Color.Empty


                End If
                ' Prüfen, dass die Summe der Laufzeit des Anschlusskredites und der Leasinglaufzeit nicht größer als die Vergleichszeitraum ist
                If Laufzeit_LKredit.Value + LLaufzeit.Value > Vergleichs_ND.Value Then
                    TabA.SelectedIndex = 0
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die Summe aus Leasinglaufzeit und Laufzeit des Anschlusskredites darf nicht größer als der Vergleichszeitraum sein."
                    Vergleichs_ND.BackColor = Color.FromArgb(255, 160, 122)

                    Vergleichs_ND.Focus()
                    Exit Sub
                Else
                    Vergleichs_ND.BackColor = Color.Empty

                    TTs.BackColor = Color.Empty

                End If
            End If
            ' Prüfen, dass alle Zeilen der Leasingkosten Alle Werte oder keinen Wert enthalten
            z = 0
            ' This is the same sort and scan as for the credit cost table, with the same columns 1,
            ' 2, 3 and 5.
            sortiergrid(fgLKost, 1)
            For i = 1 To fgLKost.Rows.Count - 1

                If fgLKost(i, 1) = "" Then z = z + 1
                If fgLKost(i, 2) = "" Then z = z + 1
                If fgLKost(i, 3) = "" Then z = z + 1
                If fgLKost(i, 5) = "" Then z = z + 1

                ' A wholly empty row whitens columns 1 to 5 of fgLKost and ends the scan. An
                ' incomplete row is painted yellow and stops validation.
                If z = 4 Then
                    Dim r2 As C1.Win.C1FlexGrid.CellRange
                    r2 = fgLKost.GetCellRange(1, 1, fgLKost.Rows.Count - 1, 5)
                    r2.Style = fgLKost.Styles("White")

                    Exit For
                ElseIf z < 4 And z > 0 Then
                    TabA.SelectedIndex = 1
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                    Dim rx9 As C1.Win.C1FlexGrid.CellRange
                    rx9 = fgLKost.GetCellRange(i, 1, i, 5)
                    rx9.Style = fgLKost.Styles("yellow")

                    Exit Sub

                End If

            Next
            'Prüfen, dass die erste Kostenrate zwischen dem AK-Datum und dem Ende des Nutzungszeitraums liegt (nür wenn werte eingetragen sind)
            If IsDate(fgLKost(1, 1)) Then
                ' The first lease cost date uses the same window as the first credit cost date:
                ' AK_Datum up to AK_Datum plus Vergleichs_ND months, ends included. It is checked
                ' only when row 1 holds a date.
                Dim da9 As Date = CDate(fgLKost(1, 1))
                Dim ad As Date = DateAdd(DateInterval.Month, Vergleichs_ND.Value, CDate(AK_Datum.Value))
                Dim rx10 As C1.Win.C1FlexGrid.CellRange
                rx10 = fgLKost.GetCellRange(1, 1, 1, 1)
                If da9 < AK_Datum.Value Or da9 > ad Then
                    TabA.SelectedIndex = 1
                    ' The cell belongs to fgLKost, but its red and white styles come from
                    ' fgGewSt's collection.
                    rx10.Style = fgGewSt.Styles("red")
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Die erste Kostenrate muss zwischen dem " & AK_Datum.Text & " und dem " & ad & " liegen."
                    Exit Sub

                Else
                    rx10.Style = fgGewSt.Styles("white")
                    TTs.BackColor = Color.Empty
                    TTs.Text = ""

                End If

            End If
            '***********************************************************************************************************************

            '*******************************************************************************************************************************
            '*******************************************************************************************************************************
            ' Prüfung der eingabe der Auswahlpanels 
            'Prüfen, dass der Abschreibungszeitraum ausgefüllt ist

            If ND.Value = 0 Then
                ' ND must be non-zero. This check switches TabA to index 1, while the earlier ND
                ' comparison switches to index 0.
                TabA.SelectedIndex = 1
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte den Abschreibungszeitraum für das Wirtschaftsgut bei Kauf ein."
                ND.BackColor = Color.FromArgb(255, 160, 122)
                ND.Focus()
                Exit Sub
            Else
                ND.BackColor = Color.Empty
                TTs.BackColor = Color.Empty

            End If
            'Prüfen, dass der der pauschale Steuersatz nur einstellbar ist, wenn das Anschaffungsdatum grösser oder gleich dem 01.01.2008 ist

            If CDate(AK_Datum.Value) < CDate("01.01.2008") And Combo10.SelectedIndex = 1 Then
                ' Combo10 index 1 is refused when AK_Datum lies before 01.01.2008: an AK_Datum of
                ' 31.12.2007 fails and 01.01.2008 passes. The date string is parsed by CDate under
                ' the current culture's settings.
                TabA.SelectedIndex = 0
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Bei Anschaffungen vor dem 01.01.2008 sind nur Berechnungen mit pauschalen Steuersätzen möglich. " & _
                           "Ändern Sie die Auswahl."
                Combo10.BackColor = Color.FromArgb(255, 160, 122)
                Combo10.Focus()
                Exit Sub
            Else
                Combo10.BackColor = Color.Empty

            End If
            'Prüfen ob der Steuersatz für das richtige Jahr eingegeben ist

            If Combo10.SelectedIndex = 0 Then
                ' With Combo10 at index 0, fgSteuSatz row 1 must hold a year in column 1 and a
                ' rate in column 2. Len checks only the length, so 2010 passes and 10 fails.
                Dim rx1 As C1.Win.C1FlexGrid.CellRange
                rx1 = fgSteuSatz.GetCellRange(1, 1, 1, 1)

                If Len(fgSteuSatz(1, 1)) <> 4 Then
                    TabA.SelectedIndex = 0
                    rx1.Style = fgGewSt.Styles("red")
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Geben Sie ein Jahr ein. Format: (yyyy)"

                    Exit Sub
                Else
                    rx1.Style = fgGewSt.Styles("white")
                    TTs.BackColor = Color.Empty
                    TTs.Text = ""
                End If
                ' rx1 is reused for the rate cell in column 2, so the red or white style now lands
                ' on that cell.
                rx1 = fgSteuSatz.GetCellRange(1, 2, 1, 2)

                If fgSteuSatz(1, 2) = "" Then
                    TabA.SelectedIndex = 0

                    rx1.Style = fgGewSt.Styles("red")
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Geben Sie einen Steuersatz ein."

                    Exit Sub
                Else
                    rx1.Style = fgGewSt.Styles("white")
                    TTs.BackColor = Color.Empty
                    TTs.Text = ""

                End If
            End If
            ' The year in fgSteuSatz(1, 1) is compared with the year of AK_Datum. A first year of
            ' 2012 with AK_Datum in 2010 fails, and 2010 or earlier passes. The Else branch
            ' whitens that cell even when Combo10 is not at index 0.
            If Combo10.SelectedIndex = 0 And fgSteuSatz(1, 1) > Year(CDate(AK_Datum.Value)) Then
                Dim rx5 As C1.Win.C1FlexGrid.CellRange
                rx5 = fgSteuSatz.GetCellRange(1, 1, 1, 1)
                rx5.Style = fgGewSt.Styles("red")
                TabA.SelectedIndex = 0

                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Es müssen Steuersätze für das Jahr " & Year(CDate(AK_Datum.Value)) & " vorhanden sein."


                Exit Sub
            Else
                Dim rx5 As C1.Win.C1FlexGrid.CellRange
                rx5 = fgSteuSatz.GetCellRange(1, 1, 1, 1)
                rx5.Style = fgGewSt.Styles("White")
                TTs.BackColor = Color.Empty
                TTs.Text = ""
            End If

            'Prüfung der gewinnsteuersätze 

            'Wenn Combo 10 die Einstellung "Check-Box" vorgegeben hat und rb1 (= Steuersätze) angeklickt ist, 
            'dann kontrollieren, ob die gewinn-Steuer Sätze vollständig insgesamt vorhanden sind und das Anschaffungsdatum
            '  größer als das Jahr des 1. eingetragenen werts ist
            If (rb1.Checked Or rb2.Checked) And Combo10.SelectedIndex = 1 Then
                ' Unlike the cost-grid scans, z here counts filled cells, is reset for every row,
                ' and the loop visits every row instead of stopping at an empty one. A row passes
                ' when all five columns are filled or, from row 2 on, when all are empty. Row 1
                ' must be complete, so an empty fgGewSt fails, and a row with three filled cells
                ' gives z = 3 and is painted red.
                For i = 1 To fgGewSt.Rows.Count - 1

                    'Prüfen, dass jede Zeile entweder komplett ausgefüllt oder leer ist

                    z = 0
                    If fgGewSt(i, 1) <> "" Then z = z + 1
                    If fgGewSt(i, 2) <> "" Then z = z + 1
                    If fgGewSt(i, 3) <> "" Then z = z + 1
                    If fgGewSt(i, 4) <> "" Then z = z + 1
                    If fgGewSt(i, 5) <> "" Then z = z + 1

                    If z = 5 Or (z = 0 And (i > 1)) Then
                        Dim rx5 As C1.Win.C1FlexGrid.CellRange
                        rx5 = fgGewSt.GetCellRange(i, 1, i, fgGewSt.Cols.Count - 1)
                        rx5.Style = fgGewSt.Styles("White")

                    Else
                        Dim rx5 As C1.Win.C1FlexGrid.CellRange
                        rx5 = fgGewSt.GetCellRange(i, 1, i, fgGewSt.Cols.Count - 1)
                        rx5.Style = fgGewSt.Styles("red")
                        TabA.SelectedIndex = 0

                        TTs.BackColor = Color.FromArgb(255, 160, 122)
                        TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"


                        Exit Sub

                    End If

                Next

                'Prüfen, dass das 1. Jahr der Steuersätze hinter Jahr der Anschaffung liegt (Nur wenn Zahlenwert )
                If (fgGewSt(1, 1)) > Year(CDate(AK_Datum.Value)) Then
                    ' Row 1 is complete at this point, and its year may not be later than the year
                    ' of AK_Datum. For example, 2009 with AK_Datum in 2010 passes, and 2011 fails.
                    TabA.SelectedIndex = 0

                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Es müssen Steuerangaben ab dem Jahr " & Year(CDate(AK_Datum.Value)) & " vorhanden sein."
                    Dim rx8 As C1.Win.C1FlexGrid.CellRange
                    rx8 = fgGewSt.GetCellRange(1, 1, 1, 1)
                    rx8.Style = fgGewSt.Styles("red")
                    Exit Sub
                Else
                    Dim rx8 As C1.Win.C1FlexGrid.CellRange
                    rx8 = fgGewSt.GetCellRange(1, 1, 1, 1)
                    rx8.Style = fgGewSt.Styles("White")
                    TTs.BackColor = Color.Empty

                End If
            End If

            ' Wenn Combo 10 die Einstellung "Check-Box" vorgegeben hat und rb1 (=tatsächlicher Steuersatz) angeklickt ist, 
            'dann kontrollieren, ob die Kredit- und Kostenzinsen vollständig für alle Jahre vorhanden sind
            If rb1.Checked And Combo10.SelectedIndex = 1 Then
                ' Only with rb1 checked and Combo10 at index 1 does fgKöst get the same
                ' all-or-nothing row test over its three columns, with row 1 required. The same
                ' first-year check against AK_Datum follows.
                For i = 1 To fgKöst.Rows.Count - 1
                    'Prüfen, dass jede Zeile entweder komplett ausgefüllt oder leer ist
                    z = 0
                    If fgKöst(i, 1) <> "" Then z = z + 1
                    If fgKöst(i, 2) <> "" Then z = z + 1
                    If fgKöst(i, 3) <> "" Then z = z + 1

                    If z = 3 Or (z = 0 And (i > 1)) Then

                        Dim rx5 As C1.Win.C1FlexGrid.CellRange
                        rx5 = fgKöst.GetCellRange(i, 1, i, fgKöst.Cols.Count - 1)
                        rx5.Style = fgKöst.Styles("White")
                    Else

                        Dim rx5 As C1.Win.C1FlexGrid.CellRange
                        rx5 = fgKöst.GetCellRange(i, 1, i, fgKöst.Cols.Count - 1)
                        rx5.Style = fgGewSt.Styles("red")
                        TabA.SelectedIndex = 0
                        TTs.BackColor = Color.FromArgb(255, 160, 122)

                        TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                        Exit Sub

                    End If

                Next
                'Prüfen, dass das 1. Jahr der Steuersätze hinter Jahr der Anschaffung liegt (Nur wenn Zahlenwert )
                If (fgKöst(1, 1)) > Year(CDate(AK_Datum.Value)) Then
                    TabA.SelectedIndex = 0

                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Es müssen Steuerangaben ab dem Jahr " & Year(CDate(AK_Datum.Value)) & " vorhanden sein."
                    Dim rx6 As C1.Win.C1FlexGrid.CellRange
                    rx6 = fgKöst.GetCellRange(1, 1, 1, 1)
                    rx6.Style = fgGewSt.Styles("red")
                    Exit Sub
                Else
                    Dim rx6 As C1.Win.C1FlexGrid.CellRange
                    rx6 = fgKöst.GetCellRange(1, 1, 1, 1)
                    rx6.Style = fgGewSt.Styles("White")
                    TTs.BackColor = Color.Empty

                End If
            End If
            ' Wenn Combo 10 die Einstellung "Check-Box" vorgegeben hat und rb2 (=pauschaler Steuersatz) angeklickt ist, 
            If Not rb1.Checked And Combo10.SelectedIndex = 1 Then
                ' This block runs whenever rb1 is not checked and Combo10 is at index 1. That
                ' includes the case with neither radio button checked, in which the fgGewSt block
                ' above was skipped. fgEst gets the five-column row test and the first-year check.
                For i = 1 To fgEst.Rows.Count - 1
                    'Prüfen, dass jede Zeile entweder komplett ausgefüllt oder leer ist
                    z = 0
                    If fgEst(i, 1) <> "" Then z = z + 1
                    If fgEst(i, 2) <> "" Then z = z + 1
                    If fgEst(i, 3) <> "" Then z = z + 1
                    If fgEst(i, 4) <> "" Then z = z + 1
                    If fgEst(i, 5) <> "" Then z = z + 1
                    If z = 5 Or (z = 0 And (i > 1)) Then
                        Dim rx5 As C1.Win.C1FlexGrid.CellRange
                        rx5 = fgEst.GetCellRange(i, 1, i, fgEst.Cols.Count - 1)
                        rx5.Style = fgEst.Styles("White")

                    Else
                        Dim rx5 As C1.Win.C1FlexGrid.CellRange
                        rx5 = fgEst.GetCellRange(i, 1, i, fgEst.Cols.Count - 1)
                        rx5.Style = fgGewSt.Styles("red")
                        TabA.SelectedIndex = 0

                        TTs.BackColor = Color.FromArgb(255, 160, 122)

                        TTs.Text = "Mindestens eine Zeile enthält unvollständige Eingaben"
                        Exit Sub

                    End If

                Next
                'Prüfen, dass das 1. Jahr der Steuersätze hinter Jahr der Anschaffung liegt (Nur wenn Zahlenwert )
                If (fgEst(1, 1)) > Year(CDate(AK_Datum.Value)) Then
                    TabA.SelectedIndex = 0

                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Es müssen Steuerangaben ab dem Jahr " & Year(CDate(AK_Datum.Value)) & " vorhanden sein."
                    Dim rx7 As C1.Win.C1FlexGrid.CellRange
                    rx7 = fgEst.GetCellRange(1, 1, 1, 1)
                    rx7.Style = fgGewSt.Styles("red")
                    Exit Sub
                Else
                    Dim rx7 As C1.Win.C1FlexGrid.CellRange
                    rx7 = fgEst.GetCellRange(1, 1, 1, 1)
                    rx7.Style = fgGewSt.Styles("White")
                    TTs.BackColor = Color.Empty

                End If
            End If

            ' This line is reached only when no check has left the method, so True means every
            ' applicable test passed.
            datok = True
        Catch ex As Exception
            ' Only the error text is shown. Highlights and TTs text set by the checks that ran
            ' before the error stay as they are.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

#End Region

End Class
