' Builds a month-by-month schedule of input tax corrections under §15a UStG for one asset, and
' decides in which advance return or annual declaration each amount is reported. Ust_Korrekturen
' first normalizes the dates of the caller's usage changes. It then fills one row per month from
' the start of use to the end of the correction period, carrying the usage percentage forward and
' adding up monthly and yearly corrections. After that it pads the table to December, flags return
' months, applies the whole-period or the per-year reporting rule and lists the inputs below the
' table. Formatierung is called first to clear, size and label the module-level grid.
' ergebnis_existiert becomes True only after the last step, and False on the early exit or on any
' exception.
Imports System.Math
Imports C1.Win.C1FlexGrid

Module Module3

    ''' <summary>
    ''' Module-level result grid used by Formatierung and drucken. Inside Ust_Korrekturen the ByRef
    ''' parameter of the same name hides it, so there every fgL means the caller's grid.
    ''' </summary>
    Public fgL As New C1.Win.C1FlexGrid.C1FlexGrid

    ''' <summary>
    ''' In fg, column 1 holds the date of a usage change, column 2 its text and column 3 the usage
    ''' percent; column 0 is overwritten with the normalized month. WG 0 or 1 selects the period
    ''' cap, and UstVA 0, 1 or 2 selects monthly, quarterly or yearly returns.
    ''' </summary>
    Public Sub Ust_Korrekturen(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, _
                               ByVal Anschaff As Date, _
                               ByVal AD As Date, _
                               ByVal Vorst_Gesamt As Double, _
                               ByVal Vorst_abgezogen As Double, _
                               ByVal ND As Integer, _
                               ByVal WG As Byte, _
                               ByVal UstVA As Byte, _
                               ByRef fgL As C1.Win.C1FlexGrid.C1FlexGrid)

        Try

            ' Zu bezahlende Vorsteuer
            Dim aktValue, aktValue1 As Double
            Dim VorstGrossprozent As Double
            ' Schleifenvariablen
            Dim i, j, k, l As Integer

            Dim ND_Monate As Int16
            Dim aktdat, endedat, datum_aktuell, datum_temp As Date
            Dim nr_Zeile As Integer
            Dim akt_zeile_grid As Integer
            Dim start As Boolean
            Dim erster_block As Boolean
            Dim akt_vst_komplett, akt_abz_vst As Double
            Dim pruef_Wert As Double
            Dim akt_abst_kum As Double
            Dim endmonat As Double
            Dim grenze1 As Double
            Dim grenze2 As Double
            Dim grenze3 As Double
            Dim ende_akt As Boolean
            Dim Monate_je_VA As Int16


            akt_zeile_grid = 0

            ' 2012 *************************************************************
            If Anschaff >= "01.01.2012" Then
                grenze1 = 1000
                grenze2 = 1000
                grenze3 = 6000
                ' 2005 bis 2011 *****************************************
            ElseIf Anschaff >= "01.01.2005" And Anschaff < "01.01.2012" Then
                grenze1 = 1000
                grenze2 = 2500
                grenze3 = 6000
                ' bis 2004 ************************************************
            ElseIf Anschaff < "01.01.2005" Then
                grenze1 = 250
                grenze2 = 1000
                grenze3 = 6000
            End If

            'Korrektur der Monate auf Quartale bzw. Halbjahre oder Jahr linken bezogen auf AD
            If UstVA = 0 Then
                Monate_je_VA = 1
            ElseIf UstVA = 1 Then
                Monate_je_VA = 3
            ElseIf UstVA = 2 Then
                Monate_je_VA = 12
            End If

            ' Example: a purchase in 2013 with 800 input tax gives 800 <= 1000, so only the
            ' message is shown and nothing is calculated.
            If Vorst_Gesamt <= grenze1 Then
                Dim message As String
                Dim myValue As Object
                message = "Keine Vorsteuerkorrektur nach §15a UStG, da die Gesamtvorsteuer bei Anschaffung nicht mehr als " & grenze1 & " € beträgt."   ' Set prompt.
                myValue = MsgBox _
                   (message, , "Zahlungsreihe")
                ergebnis_existiert = False

                Exit Sub
            End If


            'neue Implementierung nicht mehr auf Ende Nutzungsdauer stoppen, sondern immer auf Ende Bewertungszeitraum gehen
            If WG = 0 And ND > 60 Then
                ND_Monate = 60
            ElseIf WG = 0 And ND <= 60 Then
                ND_Monate = ND
            ElseIf WG = 1 And ND > 120 Then
                ND_Monate = 120
            ElseIf WG = 1 And ND <= 120 Then
                ND_Monate = ND
            End If


            ' The period starts on the first day of the usage month, moved to the next month when
            ' use begins after the 15th. Example: AD 20.03.2014 gives 01.04.2014, and AD
            ' 10.03.2014 gives 01.03.2014.
            aktdat = Trim("01." & Month(AD) & "." & Year(AD))
            If AD.Day > 15 Then
                aktdat = DateAdd(DateInterval.Month, 1, aktdat)
            End If

            ' endedat is the last day of the period. Example: 01.04.2014 with 60 months gives
            ' 31.03.2019.
            endedat = DateAdd(DateInterval.Month, ND_Monate, aktdat)
            endedat = DateAdd(DateInterval.Day, -1, endedat)



            ' Applies the same mid-month rule to each usage change, so comparisons with the
            ' monthly rows match whole months. Rows without a valid date in column 1 keep their
            ' column 0.
            For i = 1 To fg.Rows.Count - 1

                If IsDate(fg.Item(i, 1)) = True Then
                    datum_temp = CType(fg.Item(i, 1), Date)
                    datum_aktuell = Trim("01." & Month(CType(fg.Item(i, 1), Date)) & "." & Year(CType(fg.Item(i, 1), Date)))
                    If datum_temp.Day > 15 Then
                        datum_aktuell = DateAdd(DateInterval.Month, 1, datum_aktuell)
                    End If
                    fg.Item(i, 0) = datum_aktuell
                End If
            Next

            ' Share of the input tax deducted at acquisition, in percent; every later usage is
            ' measured against it. Example: 9500 of 19000 gives 50.
            VorstGrossprozent = 100 * Vorst_abgezogen / Vorst_Gesamt  ' Prozent Gross ( - abgezogen VSt ) / abgezogen VSt
            ' End of the first month: start plus one month, minus one day.
            datum_aktuell = DateAdd(DateInterval.Month, 1, aktdat)
            datum_aktuell = DateAdd(DateInterval.Day, -1, datum_aktuell)


            Formatierung()


            ' Row 1 covers the first month. It takes its usage from fg row 1 only when that change
            ' falls in the same month, which also moves akt_zeile_grid past it. Otherwise usage
            ' stays at the deducted percentage and no correction arises.
            fgL.Item(1, 1) = aktdat
            fgL.Item(1, 2) = datum_aktuell
            fgL.Item(1, 3) = 30
            If aktdat = CDate(fg.Item(1, 0)) Then
                akt_zeile_grid = 1
                aktValue = fg.Item(1, 3)
            Else
                akt_zeile_grid = 0
                aktValue = VorstGrossprozent
            End If
            fgL.Item(1, 4) = aktValue
            fgL.Item(1, 5) = aktValue
            fgL.Item(1, 6) = 1
            fgL.Item(1, 7) = aktValue
            fgL.Item(1, 8) = aktValue - VorstGrossprozent

            ' Monthly correction: the change in percentage points, applied to the total input tax
            ' and spread over the period. Example: 12000 total, 100 % deducted, 80 % usage and 60
            ' months give 12000 / 100 * -20 / 60 = -40.
            aktValue1 = Vorst_Gesamt / 100 * (aktValue - VorstGrossprozent) / ND_Monate

            runden(aktValue1, 2)

            fgL.Item(1, 9) = aktValue1
            fgL.Item(1, 10) = aktValue1

            ' The first month already closes a year when it is December or the only month of the
            ' period. Its amount in column 11 is kept unless the change stays under 10 points and
            ' the amount is at most grenze1.
            If CDate(fgL.Item(1, 2)) = endedat Or Month(fgL.Item(1, 1)) = 12 Then

                If Abs(CDbl(fgL.Item(1, 8))) < 10 And Abs(CDbl(fgL.Item(1, 10))) <= grenze1 Then
                    fgL.Item(1, 11) = 0
                Else
                    fgL.Item(1, 11) = fgL.Item(1, 10)
                End If
            End If

            ' k is the row being filled; each pass of the loop adds one month.
            k = 1
            ' erste Schleife bis Ende Nutzungsdauer

            Do

                k = k + 1
                datum_aktuell = DateAdd(DateInterval.Month, 1, fgL.Item(k - 1, 1))

                ' The loop stops at the first month starting on or after endedat, and Rows.Count
                ' is cut to k to drop the unused rows.
                If datum_aktuell < endedat Then

                    fgL.Item(k, 1) = datum_aktuell
                    ' Adding a month to a month end can land before the real end, so monatsletzter
                    ' moves it to the last day. Example: 28.02.2014 becomes 28.03.2014, then
                    ' 31.03.2014.
                    fgL.Item(k, 2) = DateAdd(DateInterval.Month, 1, fgL.Item(k - 1, 2))
                    monatsletzter(fgL.Item(k, 2))
                    fgL.Item(k, 3) = 30

                    ' At most one usage change is consumed per month. The next fg row applies once
                    ' its normalized month is reached and it has a usage value; otherwise last
                    ' month's usage carries forward.
                    If IsDate(fg.Item((akt_zeile_grid + 1), 0)) = True And fg.Item((akt_zeile_grid + 1), 3) <> "" Then

                        If CDate(fg.Item((akt_zeile_grid + 1), 0)) <= CDate(fgL.Item(k, 1)) Then
                            akt_zeile_grid = akt_zeile_grid + 1
                            fgL.Item(k, 4) = fg.Item(akt_zeile_grid, 3)

                            'wenn Verkauf innerhalb Nutzungsdauer, dann Neuberechnung nur für den Zeitraum bis Verkauf notwendig
                            If (Mid(Trim(fg.Item(akt_zeile_grid, 2)), 1, 11) = "Veräußerung") Then
                                ' A change whose text begins with the 11 characters "Veräußerung"
                                ' marks this month in column 13 as the sale month that both
                                ' reporting rules look for.
                                fgL.Item(k, 13) = 1

                            End If

                        Else
                            fgL.Item(k, 4) = fgL.Item(k - 1, 4)
                        End If
                    Else
                        fgL.Item(k, 4) = fgL.Item(k - 1, 4)
                    End If


                    'Kumulierte Monate und Summe für Kumulierte Nutzung
                    If Year(fgL.Item(k - 1, 1)) = Year(fgL.Item(k, 1)) Then
                        ' Within a calendar year the sums continue. Column 5 totals usage, column
                        ' 6 counts months, column 7 is the average and column 8 its distance from
                        ' the deducted percentage. Column 10 adds up the monthly corrections of
                        ' column 9.
                        fgL.Item(k, 5) = CDbl(fgL.Item(k - 1, 5)) + CDbl(fgL.Item(k, 4))
                        fgL.Item(k, 6) = fgL.Item(k - 1, 6) + 1
                        fgL.Item(k, 7) = fgL.Item(k, 5) / fgL.Item(k, 6)
                        runden(fgL.Item(k, 7), 2)
                        fgL.Item(k, 8) = fgL.Item(k, 7) - VorstGrossprozent
                        runden(fgL.Item(k, 8), 2)
                        ' Same formula as for the first month, written with shares instead of
                        ' percents. Example: 12000 / 60 * (0.8 - 1) = -40, and twelve such months
                        ' give -480 in column 10 by December.
                        fgL.Item(k, 9) = Vorst_Gesamt / ND_Monate * (fgL.Item(k, 4) / 100 - Vorst_abgezogen / Vorst_Gesamt)
                        runden(fgL.Item(k, 9), 2)
                        fgL.Item(k, 10) = fgL.Item(k - 1, 10) + fgL.Item(k, 9)
                        runden(fgL.Item(k, 10), 2)


                        'relevante Jahreskorrektur bestimmen
                        If Month(fgL.Item(k, 1)) = 12 Or CDate(fgL.Item(k, 2)) = endedat Then
                            ende_akt = True
                        Else
                            ende_akt = False
                        End If

                        ' Only December or the last month of the period carries a yearly amount in
                        ' column 11. It counts when the average change is at least 10 points or
                        ' the yearly total reaches grenze1, otherwise it is 0. Example: -480 with
                        ' a 20-point change counts.
                        If ende_akt = True Then
                            If Abs(fgL.Item(k, 8)) >= 10 Then
                                fgL.Item(k, 11) = fgL.Item(k, 10)
                            ElseIf Abs(fgL.Item(k, 10)) >= grenze1 Then
                                fgL.Item(k, 11) = fgL.Item(k, 10)
                            Else
                                fgL.Item(k, 11) = 0
                            End If
                        Else
                            fgL.Item(k, 11) = 0
                        End If

                    Else
                        ' The first month of a new year restarts all yearly sums with this month
                        ' alone. Such a January row closes a year only when it is the last month
                        ' of the period.
                        fgL.Item(k, 5) = CDbl(fgL.Item(k, 4))
                        fgL.Item(k, 6) = 1
                        fgL.Item(k, 7) = fgL.Item(k, 5) / fgL.Item(k, 6)
                        runden(fgL.Item(k, 7), 2)
                        fgL.Item(k, 8) = fgL.Item(k, 7) - VorstGrossprozent
                        runden(fgL.Item(k, 8), 2)
                        fgL.Item(k, 9) = Vorst_Gesamt / ND_Monate * (fgL.Item(k, 4) / 100 - Vorst_abgezogen / Vorst_Gesamt)
                        runden(fgL.Item(k, 9), 2)
                        fgL.Item(k, 10) = fgL.Item(k, 9)
                        runden(fgL.Item(k, 10), 2)
                        If CDate(fgL.Item(k, 2)) = endedat And (Abs(fgL.Item(k, 8)) >= 10 Or Abs(fgL.Item(k, 10)) >= grenze1) Then
                            fgL.Item(k, 11) = fgL.Item(k, 10)
                        Else
                            fgL.Item(k, 11) = 0
                        End If

                    End If


                Else
                    fgL.Rows.Count = k
                    Exit Do

                End If
            Loop

            'da nur bis Ende Nutzungsdauer aufgesetzt wurde, fehlen bei Ende Bewertungszeitraum < Ende Nutzungszeitraum noch Folgejahre
            If Month(fgL.Item(fgL.Rows.Count - 1, 1)) <> 12 Then

                j = fgL.Rows.Count - 1  ' letzte Zeile im Grid
                fgL.Rows.Count = fgL.Rows.Count + 14  ' 12 Monate eines Jahres zum Grid hinzufügen

                ' Months after the correction period get zeros in columns 3 to 11 and add nothing
                ' to any sum. The table now ends in December, which the yearly look-ahead below
                ' relies on. The 14 extra rows cover the at most 11 missing months, and the row
                ' count is trimmed to j + 1 afterwards.
                Do
                    j = j + 1
                    fgL.Item(j, 1) = DateAdd(DateInterval.Month, 1, fgL.Item(j - 1, 1))
                    fgL.Item(j, 2) = DateAdd(DateInterval.Month, 1, fgL.Item(j - 1, 2))
                    monatsletzter(fgL.Item(j, 2))
                    For l = 3 To 11
                        fgL.Item(j, l) = 0
                    Next

                Loop Until Month(fgL.Item(j, 1)) = 12

                fgL.Rows.Count = j + 1
            End If

            'USt-VA
            For j = 1 To fgL.Rows.Count - 1
                ' Column 12 marks rows that end a return period, judged by their start month:
                ' every month, months 3, 6, 9 and 12, or December only.
                If UstVA = 0 Then
                    fgL.Item(j, 12) = 1

                ElseIf UstVA = 1 Then
                    If Month(fgL.Item(j, 1)) Mod 3 = 0 Then
                        fgL.Item(j, 12) = 1
                    End If

                ElseIf UstVA = 2 Then
                    If Month(fgL.Item(j, 1)) = 12 Then
                        fgL.Item(j, 12) = 1
                    End If

                End If
            Next

            ' AUSFÜHRUNG des alten Dreijahresrhythmus
            If (Vorst_Gesamt > grenze1 And Vorst_Gesamt <= grenze2) Then

                ' Whole-period rule: all yearly amounts in column 11 are added up. akt_abz_vst
                ' ends as the last row flagged as a sale, or 0 when there is none.
                aktValue = 0
                aktValue1 = 0
                akt_abz_vst = 0

                For nr_Zeile = 1 To fgL.Rows.Count - 1

                    aktValue = aktValue + fgL.Item(nr_Zeile, 11)

                    If fgL.Item(nr_Zeile, 13) = 1 Then akt_abz_vst = nr_Zeile

                Next

                ' With a sale, the total goes into the first return period ending at or after the
                ' sale month. Without one, it goes into the annual declaration on the last row. A
                ' zero total produces no entry.
                If akt_abz_vst > 0 Then

                    ' Starting at akt_abz_vst - 1 and incrementing first makes the sale row itself
                    ' the first row tested.
                    j = CInt(akt_abz_vst - 1)
                    Do
                        j = j + 1
                        pruef_Wert = Month(CType(fgL.Item(j, 2), Date))

                        ' True only when the end month is a multiple of the period length. Example
                        ' with Monate_je_VA 3: month 9 gives 3 = 3 and matches, month 8 gives 2
                        ' against 2.67 and does not.
                        If Fix(pruef_Wert / Monate_je_VA) = pruef_Wert / Monate_je_VA And aktValue <> 0 Then  'hier wird überprüft ob Quartalsende etc. und evtl. eine Pflichtanmeldung vorliegt bzw. UstVA-Nachmeldung
                            If UstVA <> 2 Then
                                fgL.Item(j, 14) = "USt-VA " & CStr(fgL.Item(j, 2))
                            Else
                                fgL.Item(j, 14) = "USt-Erklärung " & Year(fgL.Item(j, 2))
                            End If
                            fgL.Item(j, 15) = aktValue
                            Exit Do
                        End If

                    Loop Until j = fgL.Rows.Count - 1
                ElseIf aktValue <> 0 Then
                    fgL.Item(fgL.Rows.Count - 1, 14) = "USt-Erklärung " & Year(fgL.Item(fgL.Rows.Count - 1, 1))
                    fgL.Item(fgL.Rows.Count - 1, 15) = aktValue
                End If
            End If


            ' AUSFÜHRUNG des neuen Dreijahresrhythmus
            If (Vorst_Gesamt > grenze2) Then

                ' Per-year rule for larger amounts. start triggers a look-ahead at each new
                ' calendar year. akt_vst_komplett collects monthly corrections since the last
                ' advance return, and aktValue collects yearly amounts since the last report.
                aktValue = 0
                aktValue1 = 0
                akt_abz_vst = 0
                start = True

                For nr_Zeile = 1 To fgL.Rows.Count - 1

                    'Initialisieren kalendarisch
                    If Month(fgL.Item(nr_Zeile, 2)) = 1 Then
                        start = True
                        akt_vst_komplett = 0
                    End If

                    ' Looks ahead from the current row to the next December. erster_block becomes
                    ' True when that year's column 11 total exceeds grenze3 in absolute value; for
                    ' example, -7200 against 6000 sets it. The table ends in December, so the scan
                    ' always reaches one.
                    If start = True Then
                        i = nr_Zeile - 1
                        aktValue1 = 0
                        Do
                            i = i + 1

                            aktValue1 = aktValue1 + fgL.Item(i, 11)
                            endmonat = Month(CType(fgL.Item(i, 2), Date))
                            If endmonat = 12 Then
                                If Abs(aktValue1) > grenze3 Then

                                    erster_block = True
                                    start = False
                                    Exit Do
                                Else
                                    erster_block = False
                                    start = False
                                    Exit Do
                                End If
                            End If
                        Loop Until i = fgL.Rows.Count - 1
                    End If

                    aktValue = aktValue + fgL.Item(nr_Zeile, 11)
                    akt_vst_komplett = akt_vst_komplett + fgL.Item(nr_Zeile, 9)

                    ' Once a sale row has been passed, akt_abz_vst stays nonzero and the third
                    ' branch below takes over.
                    If fgL.Item(nr_Zeile, 13) = 1 Then akt_abz_vst = nr_Zeile

                    endmonat = Month(CType(fgL.Item(nr_Zeile, 2), Date))  'Enddatum für weitere Entscheidung

                    'Hier wird die Anmeldung geprüft wenn kalendarischer Beginn und noch eine Pflichtanmeldung möglich ist
                    If erster_block = True And akt_abz_vst = 0 Then
                        ' Large year with no sale yet: at each period end with a nonzero balance,
                        ' the collected monthly corrections are reported and both sums restart.
                        ' Example: quarterly returns with -40 a month put -120 on the March row.
                        endmonat = Month(CType(fgL.Item(nr_Zeile, 2), Date))
                        If Fix(endmonat / Monate_je_VA) = endmonat / Monate_je_VA And akt_vst_komplett <> 0 Then  'hier wird überprüft ob Quartalsende etc. und evtl. eine Pflichtanmeldung vorliegt bzw. Nachmeldung
                            If UstVA <> 2 Then
                                fgL.Item(nr_Zeile, 14) = "USt-VA " & CStr(fgL.Item(nr_Zeile, 2))
                            Else
                                fgL.Item(nr_Zeile, 14) = "USt-Erklärung " & Year(fgL.Item(nr_Zeile, 2))
                            End If
                            fgL.Item(nr_Zeile, 15) = akt_vst_komplett
                            akt_vst_komplett = 0
                            aktValue = 0
                        End If
                        'kalendarischer Beginn und keine Pflichtanmeldung mehr möglich und keine BerichtigungsUstVA verlangt
                    ElseIf endmonat = 12 And akt_abz_vst = 0 And erster_block = False Then
                        ' Smaller year with no sale: in December the yearly total, if any, goes
                        ' into the annual declaration, and start is set for the next year's
                        ' look-ahead.
                        endmonat = Month(CType(fgL.Item(nr_Zeile, 2), Date))
                        'Feststellung ob Ende Jahr irgendeine USt angefallen ist. Wenn ja, dann Meldung durch Erklärung weil sonst
                        ' keine Pflichtanmeldung irgendwann folgt
                        If aktValue <> 0 Then
                            fgL.Item(nr_Zeile, 14) = "USt-Erklärung " & Year(fgL.Item(nr_Zeile, 1))
                            fgL.Item(nr_Zeile, 15) = aktValue
                            aktValue = 0
                        End If
                        start = True
                        'Solange noch USt-VA´s abgegeben werden müssen Berechnung durchführen
                    ElseIf akt_abz_vst <> 0 Then
                        ' After a sale, the yearly amounts of all later rows are added to what is
                        ' already collected, so the rest of the period is settled in one report.
                        For j = nr_Zeile + 1 To fgL.Rows.Count - 1      'hier wird die Summe für die zu meldende Berichtigung gebildet
                            aktValue = aktValue + fgL.Item(j, 11)
                        Next

                        ' hier wird die letzte Quartalszeile für die entsprechende USt-VA abgeholt und die Anmeldung vorgenommen
                        j = CInt(akt_abz_vst - 1)
                        ' Searches forward from the sale row for the first period end with a
                        ' nonzero amount, as the whole-period rule does.
                        Do
                            j = j + 1
                            pruef_Wert = Month(CType(fgL.Item(j, 2), Date))

                            If Fix(pruef_Wert / Monate_je_VA) = pruef_Wert / Monate_je_VA And aktValue <> 0 Then
                                If UstVA <> 2 Then
                                    fgL.Item(j, 14) = "USt-VA " & CStr(fgL.Item(j, 2))
                                Else
                                    fgL.Item(j, 14) = "USt-Erklärung " & Year(fgL.Item(j, 2))
                                End If

                                ' Amounts already entered in column 15 for earlier months of the
                                ' same year are subtracted. pruef_Wert is the month number, so at
                                ' most pruef_Wert - 1 rows are read, and Max keeps the loop above
                                ' header row 0. Example: a September row at index 20 sums rows 19
                                ' down to 12.
                                If pruef_Wert > 0 Then
                                    akt_abst_kum = 0

                                    'hier wird der Konsolidierungseffekt des bereits gemeldeten Betrages aufgerechnet
                                    For akt_zeile_grid = j - 1 To Max(1, 1 + j - pruef_Wert) Step -1
                                        akt_abst_kum = akt_abst_kum + fgL.Item(akt_zeile_grid, 15)
                                    Next
                                End If

                                fgL.Item(j, 15) = aktValue - akt_abst_kum


                                ' Exit For leaves the loop over nr_Zeile, so no row after this
                                ' report is processed.
                                Exit For
                            End If
                        Loop Until j = fgL.Rows.Count - 1
                    End If
                Next
            End If

            ' Below the table, after two blank rows, the inputs are listed with labels in column 1
            ' and values in column 8. Seven of the 12 added rows are used.
            Dim new_row As Integer
            new_row = fgL.Rows.Count
            fgL.Rows.Count = fgL.Rows.Count + 12
            fgL.Item(new_row + 2, 1) = "Anschaffungsdatum"
            fgL.Item(new_row + 2, 8) = CStr(Anschaff)
            fgL.Item(new_row + 3, 1) = "Erstmalige Verwendung des Wirtschaftsgutes"
            fgL.Item(new_row + 3, 8) = CStr(AD)
            fgL.Item(new_row + 4, 1) = "Insgesamt angefallene Vorsteuer"
            fgL.Item(new_row + 4, 8) = Vorst_Gesamt
            fgL.Item(new_row + 5, 1) = "davon als Vorsteuer bei Anschaffung geltend gemacht"
            fgL.Item(new_row + 5, 8) = Vorst_abgezogen
            fgL.Item(new_row + 6, 1) = "Art des Wirtschaftsgutes"
            ' Any WG other than 0 is shown as land and buildings.
            If WG = 0 Then
                fgL.Item(new_row + 6, 8) = "Sonstiges Wirtschaftsgut"
            Else
                fgL.Item(new_row + 6, 8) = "Grundstücke und Gebäude"
            End If
            fgL.Item(new_row + 7, 1) = "Betriebsgewöhnliche Nutzungsdauer (Monate)"
            fgL.Item(new_row + 7, 8) = ND
            fgL.Item(new_row + 8, 1) = "Umsatzsteuervoranmeldungszeitraum"
            If UstVA = 0 Then
                fgL.Item(new_row + 8, 8) = "Monatlich"
            ElseIf UstVA = 1 Then
                fgL.Item(new_row + 8, 8) = "Quartal"
            ElseIf UstVA = 2 Then
                fgL.Item(new_row + 8, 8) = "Jahreserklärung"
            End If

            ' Reached only when every step above ran without an exception.
            ergebnis_existiert = True

        Catch ex As Exception

            ' Errors are shown, and ergebnis_existiert is cleared.
            ergebnis_existiert = False
            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Sets Dat1 to the last day of its month, as Module1.ultimo does. Example: 30.04.2014 stays,
    ''' 30.05.2014 becomes 31.05.2014.
    ''' </summary>
    Public Sub monatsletzter(ByRef Dat1 As Date)
        ultimo(Dat1)
    End Sub

    ''' <summary>
    ''' Resets the module-level fgL: clears it and sets 16 columns and 130 rows, room for up to 120
    ''' monthly rows below the header. It then writes headers and number formats. Width 0 hides
    ''' columns 0, 3, 5, 6, 12 and 13, which hold helper values and flags.
    ''' </summary>
    Private Sub Formatierung()

        fgL.Clear()
        fgL.Cols.Count = 16
        fgL.Rows.Count = 130

        fgL.Item(0, 1) = "von Datum"
        fgL.Item(0, 2) = "bis Datum"
        fgL.Item(0, 3) = "Tage"
        fgL.Item(0, 4) = "Nutzung %"
        fgL.Item(0, 5) = "Summe Nutzung (Jahr)"
        fgL.Item(0, 6) = "kum. Monate(Jahr)"
        fgL.Item(0, 7) = "kum. Nutzung %"
        fgL.Item(0, 8) = "kum. Änderung %"
        fgL.Item(0, 9) = "Vorst.-Korrektur"
        fgL.Item(0, 10) = "kum. Vorst.-Korrektur"
        fgL.Item(0, 11) = "relevante Jahreskorrektur"
        fgL.Item(0, 12) = "Kennung USt-VA"
        fgL.Item(0, 13) = "Kennung Verkauf"
        fgL.Item(0, 14) = "USt-Meldung"
        fgL.Item(0, 15) = "Betrag"


        fgL.Cols.Item(4).Format = "##,##0.00"
        fgL.Cols.Item(5).Format = "##,##0.00"
        fgL.Cols.Item(8).Format = "##,##0.00"
        fgL.Cols.Item(9).Format = "##,##0.00"
        fgL.Cols.Item(10).Format = "##,##0.00"
        fgL.Cols.Item(11).Format = "##,##0.00"
        fgL.Cols.Item(14).Format = "##,##0.00"
        fgL.Cols.Item(15).Format = "##,##0.00"

        fgL.Cols.Item(0).Width = 0
        fgL.Cols.Item(1).Width = 70
        fgL.Cols.Item(2).Width = 70
        fgL.Cols.Item(3).Width = 0
        fgL.Cols.Item(4).Width = 70
        fgL.Cols.Item(5).Width = 0
        fgL.Cols.Item(6).Width = 0
        fgL.Cols.Item(7).Width = 100
        fgL.Cols.Item(8).Width = 100
        fgL.Cols.Item(9).Width = 90
        fgL.Cols.Item(10).Width = 120
        fgL.Cols.Item(11).Width = 140
        fgL.Cols.Item(12).Width = 0
        fgL.Cols.Item(13).Width = 0
        fgL.Cols.Item(14).Width = 120
        fgL.Cols.Item(7).Width = 100
        ' Gridbreite
        fgL.Width = 1005

        ' Alignment
        fgL.Rows.Item(0).TextAlign = TextAlignEnum.CenterCenter

    End Sub

    Private Sub drucken()
        Try
            ' The print document and the preview dialog both come from the grid's PrintParameters,
            ' so changes made to them apply to the PrintGrid call below.
            Dim pd As System.Drawing.Printing.PrintDocument = fgL.PrintParameters.PrintDocument
            Dim pdf As System.Windows.Forms.Form = fgL.PrintParameters.PrintPreviewDialog
            ' Enhanced Print Preview Dialog

            pdf.Text = "Einkommensteuerrechner"
            pdf.StartPosition = FormStartPosition.Manual
            pdf.WindowState = FormWindowState.Maximized

            ' Deselect everything
            fgL.Select(0, 0, 0, 0)

            Dim font As New System.Drawing.Font("Tahoma", 12, System.Drawing.FontStyle.Bold)

            fgL.PrintParameters.HeaderFont = font

            ' DefaultPageSettings returns the document's own settings object, so the margin and
            ' landscape changes carry into printing. Setting pg0 to Nothing drops only the local
            ' reference.
            Dim pg0 As System.Drawing.Printing.PageSettings = pd.DefaultPageSettings
            pg0.Margins.Left = 50
            pg0.Margins.Bottom = 180
            pg0.Landscape = True
            pg0 = Nothing

            Kopfzeile = docname
            ' Kopfzeile is passed as both the document name and the page header, with Fußzeile as
            ' the footer. ShowPrintDialog lets the user pick a printer before printing.
            fgL.PrintGrid(Kopfzeile, C1.Win.C1FlexGrid.PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)

        Catch ex As Exception

            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub

End Module
