' Builds and evaluates the depreciation ledger for one fixed asset. It reads the asset's master
' row from the company grid and loads the asset's movement grid and two further per-asset grids.
' It then fills the work grid fg_K with one row per year-end, one acquisition, takeover or
' transfer row, and one row per recorded movement. The rows are sorted by value date and passed
' one by one to handler routines, which fill the value columns. The method shares a large set of
' module-level variables (fg_K, fg_Bew, ND, RND, AB_Datum, Berechnenaktion, Vollabgang and others)
' with those handlers and with A_Spiegel and A_Verzeichnis.
Partial Module Rechenmodule1

    ''' <summary>
    ''' zeile is the asset's row in the company grid, and Bil_Jahr is the balance year used when
    ''' Berechnenaktion is 2 or 3. The result is left in fg_K and in the module variables. For
    ''' action 2 it is also handed to A_Spiegel, and for action 3 to A_Verzeichnis.
    ''' </summary>
    Sub anlagenkartei_berechnen(ByVal zeile As Integer, ByVal Bil_Jahr As Integer)

        Dim AfA_Art As String
        Dim AHK As Double
        Dim akt_afa_satz As Double

        Dim U_Datum As Date
        Dim hidatum As Date
        Dim aAfaGes_Vjahr As Double
        Dim Rest_Wert_t0 As Double
        Dim TmpDat As Date
        Dim TmpA1 As Object
        Dim TmpC1 As Date
        Dim fg_Neu As C1.Win.C1FlexGrid.C1FlexGrid
        Dim Bil_Dat As Date
        Dim sonder As Boolean
        Dim ZugangUndAbgang As Boolean
        Dim Letzter_WJBeginn As Date
        Dim A_Ende As Date
        Dim Gebäude_Bez As Integer
        Dim Zuschr_Jahr As Object
        Dim Zuabrechnung As Integer
        Dim aAfa_anw_Jahr As Double
        Dim ZJ_Zugang As Integer

        Dim i, q As Integer
        Dim linAfa_Vjahr As Integer ' Betrag der linearen AfA VJ

        Dim ZuZugang As Double

        Dim ZuAbgang As Double

        Dim BZW As Date

        Try
            ' The Vollabgang flag is reset here because it is checked in the stop test after each
            ' handler. akt_WG is used later to read the carried-over totals from fg_Neu.
            Vollabgang = False
            akt_WG = zeile

            ' Firmenindex einlesen
            fg_Neu = New C1.Win.C1FlexGrid.C1FlexGrid
            linAfa_Vjahr = 0
            akt_afa_satz = 0
            Zuabrechnung = 0

            ' The grid holds 300 pre-allocated rows and is trimmed to the rows actually filled
            ' after the movement loop. Year-end rows, the start row and the movement rows together
            ' must fit in this space.
            fg_K.Clear()
            fg_K.Rows.Count = 300
            fg_K.Cols.Count = 40
            fg_K.Cols(1).DataType = GetType(Date)
            fg_K.Cols(2).DataType = GetType(Date)
            fg_K.Cols(3).DataType = GetType(String)
            fg_K.Cols(0).Width = 0
            fg_K.Cols(1).Width = 60
            fg_K.Cols(2).Width = 60
            fg_K.Cols(3).Width = 60

            ' Every column from 4 on holds amounts. Columns 1 and 2 hold dates, and column 3 holds
            ' the event kind, which drives the dispatch.
            For i = 4 To fg_K.Cols.Count - 1
                fg_K.Cols(i).DataType = GetType(Double)
                fg_K.Cols(i).Width = 55
            Next

            fg_K.Cols(25).Width = 50

            ' The header row fixes the column meanings shared with the handlers. Column 1 is the
            ' sort key, column 3 the event kind, column 4 the movement amount, column 12 the cost
            ' after the event, and column 35 the book value checked by the stop tests below.
            fg_K(0, 1) = "Wertstellung" : fg_K(0, 2) = "Bewegungsdatum" : fg_K(0, 3) = "Bewegungsart"
            fg_K(0, 4) = "Bewegungsbetrag" : fg_K(0, 5) = "HAK t-1" : fg_K(0, 6) = "Zugang HAK"
            fg_K(0, 7) = "kum. Zugänge HAK (J)" : fg_K(0, 8) = "Abgang HAK" : fg_K(0, 9) = "kum. Abgänge HAK (J)"
            fg_K(0, 10) = "Umbuchungsbetrag" : fg_K(0, 11) = "kum.Umbu (J)" : fg_K(0, 12) = "HAK ndB"
            fg_K(0, 13) = "Rest BW t-1" : fg_K(0, 14) = "RND t-1"

            fg_K(0, 15) = "Delta RND" : fg_K(0, 16) = "RND ndB"
            fg_K(0, 17) = "kum.Afa(a) t-1"
            fg_K(0, 18) = "lin.Afa" : fg_K(0, 19) = "degr.Afa" : fg_K(0, 20) = "Teilwert-Afa" : fg_K(0, 21) = "aAfa"
            fg_K(0, 22) = "S-Afa" : fg_K(0, 23) = "kum.S-Afa (J)" : fg_K(0, 24) = "kum.S-Afa" : fg_K(0, 25) = "kum.S-Afa-Satz"
            fg_K(0, 26) = "kum.Afa(a)(t)" : fg_K(0, 27) = "kum.Afa(a)(J)" : fg_K(0, 28) = "Zuschreibung" : fg_K(0, 29) = "kum.Zuschr(J)"
            fg_K(0, 30) = "kum.Afa(a)ndB" : fg_K(0, 31) = "Zugang BW" : fg_K(0, 32) = "kum Zugänge BW (J)" : fg_K(0, 33) = "Abgang BW"
            fg_K(0, 34) = "kum Abgänge BW (J)" : fg_K(0, 35) = "BW" : fg_K(0, 36) = "kum.Afa./.Zuschr" : fg_K(0, 37) = "Abgang Afa"
            fg_K(0, 39) = "Afa-BGL Gebäude"

            ' Lese die ges. Info aus der Bewegungsliste(k); hier nur die Anlagenkartei

            fg_Neu.LoadGrid(WG_Speicherort & firmenindex, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
            test = fg_Neu(zeile, 58)
            WG_Nr = fg_Neu(zeile, 58)
            ' Each per-asset file name is built from its storage path, firmenindex, "T" and the
            ' asset number read from column 58 of the master row.
            fg_Bew.LoadGrid(Bew_Speicherort & firmenindex & ("T") & WG_Nr, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
            fg_LAfa.LoadGrid(LAFA_Speicherort & firmenindex & ("T") & WG_Nr, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)
            fg_MAfa.LoadGrid(MAFA_Speicherort & firmenindex & ("T") & WG_Nr, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

            ' ND is counted in months, as shown by DateAdd(Month, ND, …) below and by the month
            ' counts subtracted from it to get RND.
            ND = fg_Neu(zeile, 13) : AD_Datum = fg_Neu(zeile, 3) : AB_Datum = fg_Neu(zeile, 14)
            If fg_Neu(zeile, 15) = 1 Then
                sonder = True
            Else
                sonder = False
            End If
            AHK = fg_Neu(zeile, 6) : Restwert = fg_Neu(zeile, 16)
            Erinnerungswert = fg_Neu(zeile, 59)
            ' The stop threshold is the larger of the residual value and the memo value. For
            ' example, Restwert 0 and Erinnerungswert 1 give maxRestWert 1, so the book value must
            ' fall to 1.50 or below.
            If Erinnerungswert > Restwert Then
                maxRestWert = Erinnerungswert
            Else
                maxRestWert = Restwert
            End If

            AfA_Art = fg_Neu(zeile, 17)

            ' An empty or non-numeric cell makes the conversion throw, so each optional master
            ' field falls back to 0 instead of aborting the whole calculation.
            Try
                akt_afa_satz = fg_Neu(zeile, 18)
            Catch
                akt_afa_satz = 0
            End Try


            Try
                Begünstigungsjahre = fg_Neu(zeile, 60)
            Catch

                Begünstigungsjahre = 0
            End Try

            linAfa_Vjahr = fg_Neu(zeile, 10)


            If fg_Neu(zeile, 19) = "1" Then
                Afa_Wechsel = True
            Else
                Afa_Wechsel = False
            End If

            If fg_Neu(zeile, 21) = "1" Then
                SAFA_aktiviert = True
            Else
                SAFA_aktiviert = False
            End If


            Try
                Info_MaxSatz = fg_Neu(zeile, 23)
            Catch

                Info_MaxSatz = 0
            End Try


            ' For buildings, the row of fg_GebAfa is the building index plus one. When GebAfaArt
            ' is 1, the start date moves to 1 January of the acquisition year and the staged rates
            ' are expanded into GebDegAfa with one entry per year.
            If AfA_Art = "4" Then 'Absetzung für Gebäude 
                Gebäude_Bez = fg_Neu(zeile, 20)
                GebAfaArt = fg_GebAfa(Gebäude_Bez + 1, 6)
                If GebAfaArt = 1 Then
                    AB_Datum = "01.01." & Year(AD_Datum)
                    n = 0
                    ' There are up to ten stages, with the rate in column i+7 and the number of
                    ' years in column i+17, and expansion stops at the first stage missing either
                    ' value. For example, acquisition in 2010 with 4 years at rate A and then 3 at
                    ' rate B gives n=1..4 for 2010–2013 with A, and n=5..7 for 2014–2016 with B.
                    For i = 1 To 10
                        If fg_GebAfa(Gebäude_Bez + 1, i + 7) = "" Or fg_GebAfa(Gebäude_Bez + 1, i + 17) = "" Then Exit For
                        anzJ = fg_GebAfa(Gebäude_Bez + 1, i + 17)
                        For q = 1 To anzJ
                            n = n + 1
                            GebDegAfa(n, 1) = Year(AB_Datum) - 1 + n
                            GebDegAfa(n, 2) = fg_GebAfa(Gebäude_Bez + 1, i + 7)
                        Next
                    Next
                End If
                linGebAfaSatz = fg_GebAfa(Gebäude_Bez + 1, 4)
            End If

            ' A "1" in column 5 means the asset was acquired here. Any other value selects the
            ' takeover or transfer path, which starts from carried-over values.
            If fg_Neu(zeile, 5) = "1" Then
                ZugangUndAbgang = False
            Else
                ZugangUndAbgang = True
            End If

            Try
                ZuZugang = fg_Neu(zeile, 7)
            Catch

                ZuZugang = 0
            End Try
            Try
                ZJ_Zugang = fg_Neu(zeile, 8)
            Catch

                ZJ_Zugang = 0
            End Try

            Try
                Gesleistung = fg_Neu(zeile, 26)
            Catch

                Gesleistung = 0
            End Try
            If fg_Neu(zeile, 61) = "1" Then
                MAFA_Anwendung = True

            Else
                MAFA_Anwendung = False
            End If

            'Umbuchung WG-Zugang

            If fg_Neu(zeile, 64) = "1" And fg_Neu(zeile, 5) = "" Then
                UmbZugang = True
                Umb_Bewdatum = fg_Neu(zeile, 65)
                hidat1 = "01." & Month(Umb_Bewdatum) & "." & Year(Umb_Bewdatum)
                Umb_Datum = DateAdd(DateInterval.Month, 1, hidat1)
                Umb_Datum = DateAdd(DateInterval.Day, -1, Umb_Datum)
            Else
                UmbZugang = False
            End If

            'Ermittle letztes Ende Wirtschaftsjahr

            If ZugangUndAbgang = False Then
                Letzter_WJBeginn = "31.12." & Year(AD_Datum)
            Else
                If UmbZugang = False Then
                    Letzter_WJBeginn = "31.12." & ZJ_Zugang
                Else
                    Letzter_WJBeginn = "31.12." & Year(Umb_Bewdatum)
                    ZJ_Zugang = Year(Umb_Bewdatum)
                End If

            End If

            ' For a full run (action 1), the last planned year-end is the end of the year in which
            ' the useful life ends. For example, AB_Datum 01.07.2020 with ND 60 gives 01.07.2025
            ' and therefore 31.12.2025. Any other action value leaves A_Ende at the default date,
            ' so only the first year-end row is written.
            If Berechnenaktion = 1 Then
                A_Ende = DateAdd(DateInterval.Month, ND, AB_Datum)
                A_Ende = "31.12." & Year(A_Ende)
            ElseIf (Berechnenaktion = 2) Or (Berechnenaktion = 3) Then
                A_Ende = "31.12." & Bil_Jahr
            End If

            q = 1
            ' Year-end rows carry a 12-hour offset and movement rows carry 1–9 hours. After
            ' sorting, movements dated on a year-end therefore run before the closing. Column 1 is
            ' clamped so that no row's value date precedes the depreciation start.
            fg_K(q, 1) = DateAdd(DateInterval.Hour, 12, Letzter_WJBeginn)
            If fg_K(q, 1) < AB_Datum Then
                fg_K(q, 1) = DateAdd(DateInterval.Hour, 12, AB_Datum)
            End If
            test = fg_K(q, 1)
            fg_K(q, 2) = DateAdd(DateInterval.Hour, 12, Letzter_WJBeginn)
            fg_K(q, 3) = "Bilanzstichtag"

            U_Datum = Letzter_WJBeginn
            ' q is incremented before the exit test, so after the loop it points at the next free
            ' row, which receives the start row. For example, a first year of 2020 with A_Ende
            ' 31.12.2023 fills rows 2–4 for 2021–2023 and exits with q=5.
            Do
                U_Datum = DateAdd(DateInterval.Year, 1, U_Datum)
                Bil_Dat = DateAdd(DateInterval.Hour, 12, U_Datum)
                q += 1
                If U_Datum > A_Ende Then Exit Do
                fg_K(q, 1) = Bil_Dat
                If fg_K(q, 1) < AB_Datum Then
                    fg_K(q, 1) = DateAdd(DateInterval.Hour, 12, AB_Datum)
                End If
                fg_K(q, 2) = Bil_Dat
                fg_K(q, 3) = "Bilanzstichtag"

            Loop

            If ZugangUndAbgang = False Then
                ' The acquisition row has no hour offset, so it sorts ahead of any row on the same
                ' date.
                fg_K(q, 1) = AB_Datum
                fg_K(q, 2) = AD_Datum
                fg_K(q, 3) = "Anschaffung/Herstellung"
            Else

                If UmbZugang = False Then
                    ' The takeover takes effect on 1 January of the takeover year. If depreciation
                    ' began earlier, the elapsed period is measured to reduce the remaining life.
                    hidatum = "01.01." & ZJ_Zugang

                    If hidatum > AB_Datum Then
                        fg_K(q, 1) = hidatum
                        fg_K(q, 2) = hidatum
                        fg_K(q, 3) = "Übernahme"

                        ZinstagePANGV(AB_Datum, hidatum, aAfa_anw_Jahr)

                        ' The value left in aAfa_anw_Jahr is treated as days in 30-day months, and
                        ' a started month counts as used. 450 days gives 15 months and RND = ND −
                        ' 15, while 455 days gives 15.17 and RND = ND − 16.
                        If Fix(aAfa_anw_Jahr / 30) <> aAfa_anw_Jahr / 30 Then
                            RND = ND - Fix(aAfa_anw_Jahr / 30) - 1
                        Else
                            RND = ND - Fix(aAfa_anw_Jahr / 30)
                        End If

                    Else
                        fg_K(q, 1) = AB_Datum
                        fg_K(q, 2) = hidatum
                        fg_K(q, 3) = "Übernahme"
                        RND = ND
                    End If
                Else
                    ' A transfer at or after the depreciation start is booked at the end of the
                    ' transfer month, and the remaining life is shortened with the same 30-day
                    ' month count. An earlier transfer starts at AB_Datum with the full life.
                    If Umb_Datum >= AB_Datum Then
                        fg_K(q, 1) = Umb_Datum
                        fg_K(q, 2) = Umb_Bewdatum
                        fg_K(q, 3) = "Umbuchung(Zugang)"
                        ' Berechne die Monate bis zum Umbuchungsdatum
                        ZinstagePANGV(AB_Datum, Umb_Datum, aAfa_anw_Jahr)
                        If Fix(aAfa_anw_Jahr / 30) <> aAfa_anw_Jahr / 30 Then
                            RND = ND - Fix(aAfa_anw_Jahr / 30) - 1
                        Else
                            RND = ND - Fix(aAfa_anw_Jahr / 30)
                        End If
                    Else
                        'beim 1.BM berechnen
                        fg_K(q, 1) = AB_Datum
                        fg_K(q, 2) = Umb_Bewdatum
                        fg_K(q, 3) = "Umbuchung(Zugang)"
                        RND = ND
                    End If
                End If


                ' The master row holds up to ten triples of year, amount and accumulated
                ' depreciation in columns 28+i, 29+i and 30+i. These are summed while the year
                ' lies before the entry year, and the first later year ends the scan.
                ZuAbgang = 0 : aAfaGes_Vjahr = 0
                'Hier die kum. Abgänge/Zugänge ermitteln
                For i = 0 To 27 Step 3
                    Zuschr_Jahr = CInt(fg_Neu(akt_WG, 28 + i))
                    If Not (Zuschr_Jahr < ZJ_Zugang) Then Exit For
                    ZuAbgang = ZuAbgang + fg_Neu(akt_WG, 29 + i)
                    aAfaGes_Vjahr = aAfaGes_Vjahr + fg_Neu(akt_WG, 30 + i)
                Next

                ' The opening book value equals the cost minus the carried-over additions amount
                ' minus the accumulated depreciation of earlier years.
                Rest_Wert_t0 = AHK - ZuZugang - aAfaGes_Vjahr

            End If

            i = 0
            ' Rows of fg_Bew are read from 1 until reading column 2 throws, the kind in column 1
            ' is empty, or the date is invalid. q is incremented first, so on exit it is one past
            ' the last filled row, which matches the trimming below.
            Do
                q += 1 : i += 1

                Try
                    TmpDat = fg_Bew(i, 2)
                Catch
                    Exit Do
                End Try

                If IsDate(TmpDat) = True And fg_Bew(i, 1) <> Nothing Then


                    TmpA1 = fg_Bew(i, 1)
                    Select Case TmpA1

                        Case "Zuschreibung"
                            Zuabrechnung = 2

                            ' Additions, write-ups and cost changes take value on 1 January of
                            ' their year, plus their hour offset, which fixes the order among
                            ' same-day events. They are clamped to AB_Datum, and the clamped value
                            ' has no hour offset.
                            TmpC1 = "01.01." & Year(TmpDat)
                            fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)

                            If fg_K(q, 1) < AB_Datum Then fg_K(q, 1) = AB_Datum

                            fg_K(q, 2) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpDat)
                            fg_K(q, 3) = fg_Bew(i, 1)
                            fg_K(q, 4) = fg_Bew(i, 3)

                        Case "Zugang/Teilzugang"

                            Zuabrechnung = 3

                            TmpC1 = "01.01." & Year(TmpDat)
                            fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)


                            If fg_K(q, 1) < AB_Datum Then fg_K(q, 1) = AB_Datum

                            fg_K(q, 2) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpDat)
                            fg_K(q, 3) = fg_Bew(i, 1)
                            fg_K(q, 4) = fg_Bew(i, 3)

                        Case "Nachtr.AHK"

                            Zuabrechnung = 5

                            TmpC1 = "01.01." & Year(TmpDat)
                            fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)


                            If fg_K(q, 1) < AB_Datum Then fg_K(q, 1) = AB_Datum

                            fg_K(q, 2) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpDat)
                            fg_K(q, 3) = fg_Bew(i, 1)
                            fg_K(q, 4) = fg_Bew(i, 3)

                        Case "AHK-Minderung"

                            Zuabrechnung = 7

                            TmpC1 = "01.01." & Year(TmpDat)
                            fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)


                            If fg_K(q, 1) < AB_Datum Then fg_K(q, 1) = AB_Datum

                            fg_K(q, 2) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpDat)
                            fg_K(q, 3) = fg_Bew(i, 1)
                            fg_K(q, 4) = fg_Bew(i, 3)

                        Case "Investitionsabzugsbetrag"

                            Zuabrechnung = 8

                            TmpC1 = "01.01." & Year(TmpDat)
                            fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)


                            If fg_K(q, 1) < AB_Datum Then fg_K(q, 1) = AB_Datum
                            ' The investment deduction repeats the clamp. For a transferred-in
                            ' asset it is also moved to no earlier than Umb_Datum, so it follows
                            ' the transfer row after sorting.
                            If fg_Neu(zeile, 5) = "1" Then
                                fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)
                                If fg_K(q, 1) < AB_Datum Then fg_K(q, 1) = AB_Datum
                            ElseIf (fg_Neu(zeile, 5) = "") And (fg_Neu(zeile, 64) = "") Then
                                fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)
                                If fg_K(q, 1) < AB_Datum Then fg_K(q, 1) = AB_Datum
                            ElseIf (fg_Neu(zeile, 5) = "") And (fg_Neu(zeile, 64) = "1") Then
                                fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)
                                If fg_K(q, 1) < AB_Datum Then fg_K(q, 1) = AB_Datum
                                If fg_K(q, 1) < Umb_Datum Then fg_K(q, 1) = Umb_Datum
                            End If
                            fg_K(q, 2) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpDat)
                            fg_K(q, 3) = fg_Bew(i, 1)
                            fg_K(q, 4) = fg_Bew(i, 3)

                        Case "Zuschuss"

                            Zuabrechnung = 9

                            TmpC1 = "01.01." & Year(TmpDat)
                            fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)


                            If fg_K(q, 1) < AB_Datum Then fg_K(q, 1) = AB_Datum

                            fg_K(q, 2) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpDat)
                            fg_K(q, 3) = fg_Bew(i, 1)
                            fg_K(q, 4) = fg_Bew(i, 3)

                        Case "Teilabgang (zu Buchwert)"

                            Zuabrechnung = 6

                            ' Disposals take value at month end. TT counts down from 31 until the
                            ' string forms a valid date, so a movement in February 2021 tries 31,
                            ' 30 and 29 and lands on 28.02.2021.
                            TT = 31
                            DaS = TT & "." & Month(TmpDat) & "." & Year(TmpDat)
                            While IsDate(DaS) = False
                                TT = TT - 1
                                DaS = TT & "." & Month(TmpDat) & "." & Year(TmpDat)
                            End While
                            TmpC1 = DaS

                            fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)
                            fg_K(q, 2) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpDat)


                            fg_K(q, 3) = fg_Bew(i, 1)
                            fg_K(q, 4) = fg_Bew(i, 3)

                        Case "Teilabgang (zu AHK)"

                            Zuabrechnung = 7

                            TT = 31
                            DaS = TT & "." & Month(TmpDat) & "." & Year(TmpDat)
                            While IsDate(DaS) = False
                                TT = TT - 1
                                DaS = TT & "." & Month(TmpDat) & "." & Year(TmpDat)
                            End While
                            TmpC1 = DaS

                            fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)
                            fg_K(q, 2) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpDat)

                            fg_K(q, 3) = fg_Bew(i, 1)
                            fg_K(q, 4) = fg_Bew(i, 3)

                        Case "Teilabgang (in % AHK)"

                            Zuabrechnung = 7

                            TT = 31
                            DaS = TT & "." & Month(TmpDat) & "." & Year(TmpDat)
                            While IsDate(DaS) = False
                                TT = TT - 1
                                DaS = TT & "." & Month(TmpDat) & "." & Year(TmpDat)
                            End While
                            TmpC1 = DaS

                            fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)
                            fg_K(q, 2) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpDat)

                            fg_K(q, 3) = fg_Bew(i, 1)
                            fg_K(q, 4) = fg_Bew(i, 3)

                        Case "Vollabgang"

                            ' Full disposals and transfers-out copy no amount into column 4. Their
                            ' values come from the handler and the prior rows alone.
                            Zuabrechnung = 8

                            TT = 31
                            DaS = TT & "." & Month(TmpDat) & "." & Year(TmpDat)
                            While IsDate(DaS) = False
                                TT = TT - 1
                                DaS = TT & "." & Month(TmpDat) & "." & Year(TmpDat)
                            End While
                            TmpC1 = DaS

                            fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)
                            fg_K(q, 2) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpDat)

                            fg_K(q, 3) = fg_Bew(i, 1)

                        Case "Umbuchung (Abgang)"

                            Zuabrechnung = 8

                            TT = 31
                            DaS = TT & "." & Month(TmpDat) & "." & Year(TmpDat)
                            While IsDate(DaS) = False
                                TT = TT - 1
                                DaS = TT & "." & Month(TmpDat) & "." & Year(TmpDat)
                            End While
                            TmpC1 = DaS

                            fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)
                            fg_K(q, 2) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpDat)

                            fg_K(q, 3) = fg_Bew(i, 1)


                        Case "Teilwert-Afa"

                            Zuabrechnung = 4

                            TT = 31
                            DaS = TT & "." & Month(TmpDat) & "." & Year(TmpDat)
                            While IsDate(DaS) = False
                                TT = TT - 1
                                DaS = TT & "." & Month(TmpDat) & "." & Year(TmpDat)
                            End While
                            TmpC1 = DaS

                            fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)
                            fg_K(q, 2) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpDat)

                            fg_K(q, 3) = fg_Bew(i, 1)
                            fg_K(q, 4) = fg_Bew(i, 3)


                        Case "aAfa"

                            Zuabrechnung = 3

                            TT = 31
                            DaS = TT & "." & Month(TmpDat) & "." & Year(TmpDat)
                            While IsDate(DaS) = False
                                TT = TT - 1
                                DaS = TT & "." & Month(TmpDat) & "." & Year(TmpDat)
                            End While
                            TmpC1 = DaS

                            fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)
                            fg_K(q, 2) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpDat)

                            fg_K(q, 3) = fg_Bew(i, 1)
                            fg_K(q, 4) = fg_Bew(i, 3)


                        Case "Restnutzungsdauer (Monate)"

                            Zuabrechnung = 1

                            ' A change of remaining life takes value on the last day of the
                            ' previous month. For example, 15.06.2022 gives 01.06.2022 and then
                            ' 31.05.2022, plus one hour.
                            TmpC1 = "01." & Month(TmpDat) & "." & Year(TmpDat)
                            TmpC1 = DateAdd(DateInterval.Day, -1, TmpC1)

                            fg_K(q, 1) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpC1)
                            If fg_K(q, 1) < AB_Datum Then fg_K(q, 1) = AB_Datum
                            fg_K(q, 2) = DateAdd(DateInterval.Hour, Zuabrechnung, TmpDat)
                            fg_K(q, 3) = fg_Bew(i, 1)
                            fg_K(q, 4) = fg_Bew(i, 3)

                    End Select

                Else
                    Exit Do
                End If

            Loop


            ' Trimming removes the unused pre-allocated rows before the sort. Sorting on column 1
            ' alone puts all events in value-date order, so each handler sees earlier rows already
            ' computed.
            fg_K.Rows.Count = q
            fg_K.Sort(C1.Win.C1FlexGrid.SortFlags.Ascending, 1, 1)

            ' BZW is the earliest value date after sorting and is passed to the handlers as the
            ' ledger's starting point.
            BZW = fg_K(1, 1)

            ' und hier die eigentlichen Berechnungen

            For q = 1 To fg_K.Rows.Count - 1

                ' Each event kind is routed to its handler with the row index. Additions and
                ' subsequent costs share Zugang. Cost reductions, grants and investment deductions
                ' share Abgang.
                Select Case fg_K(q, 3)

                    Case "Anschaffung/Herstellung"
                        Anschaffungsvorgang(1, AHK, ND, AB_Datum, AD_Datum)

                    Case "Übernahme"
                        Übernahmevorgang(1, AHK, ZuZugang, ND, RND, ZuAbgang, aAfaGes_Vjahr, Rest_Wert_t0)

                    Case "Umbuchung(Zugang)"
                        Umb_Plus(1, AHK, ZuZugang, ND, RND, ZuAbgang, aAfaGes_Vjahr, Rest_Wert_t0)

                    Case "Zugang/Teilzugang"

                        Zugang(q)

                    Case "Zuschreibung"

                        Zuschreibung(q)

                    Case "Nachtr.AHK"

                        Zugang(q)

                    Case "AHK-Minderung"

                        Abgang(q)

                    Case "Zuschuss"

                        Abgang(q)

                    Case "Investitionsabzugsbetrag"

                        Abgang(q)

                    Case "Teilabgang (zu Buchwert)"

                        Teil_AbgangBW(q, BZW, AfA_Art, akt_afa_satz, linAfa_Vjahr, fg_Neu)

                    Case "Teilabgang (zu AHK)"

                        Teil_AbgangAHK(q, BZW, AfA_Art, akt_afa_satz, linAfa_Vjahr, fg_Neu)

                    Case "Teilabgang (in % AHK)"

                        Teil_AbgangProzAHK(q, BZW, AfA_Art, akt_afa_satz, linAfa_Vjahr, fg_Neu)

                    Case "aAfa"

                        aAfa(q, BZW, AfA_Art, akt_afa_satz, linAfa_Vjahr, fg_Neu)

                    Case "Teilwert-Afa"

                        TW_Afa(q, BZW, AfA_Art, akt_afa_satz, linAfa_Vjahr, fg_Neu)


                    Case "Vollabgang"

                        Voll_Abgang(q, BZW, AfA_Art, akt_afa_satz, linAfa_Vjahr, fg_Neu)

                    Case "Umbuchung (Abgang)"

                        Umbuchung_Abgang(q, BZW, AfA_Art, akt_afa_satz, linAfa_Vjahr, fg_Neu)

                    Case "Restnutzungsdauer (Monate)"

                        Restnutzungsdauer(q, BZW, AfA_Art, akt_afa_satz, linAfa_Vjahr, fg_Neu)

                    Case "Bilanzstichtag"

                        Bilanz_Stichtag(q, BZW, AfA_Art, akt_afa_satz, linAfa_Vjahr, fg_Neu)


                End Select
                ' A full run, or one where a handler has set Vollabgang, ends at the first
                ' year-end whose book value is at or below maxRestWert + 0.5, and later rows are
                ' dropped. With maxRestWert 1, a value of 1.40 stops the run and 1.60 continues.
                If (fg_K(q, 35) <= (maxRestWert + 0.5)) And (fg_K(q, 3) = "Bilanzstichtag") And (Berechnenaktion = 1 Or Vollabgang) Then
                    fg_K.Rows.Count = q + 1 : Exit For
                End If

                ' If the last row still leaves book value above the threshold and column 17 is not
                ' "6", further year-end rows are appended one year apart until it falls. VB
                ' evaluates the For upper bound only once, so the outer loop does not revisit
                ' these appended rows.
                If (q = fg_K.Rows.Count - 1) And (fg_K(q, 35) > (maxRestWert + 0.5)) And (fg_Neu(zeile, 17) <> "6") Then
                    y = q
                    Do
                        fg_K.Rows.Count = fg_K.Rows.Count + 1
                        y += 1
                        test = fg_K(y - 1, 1)
                        fg_K(y, 1) = DateAdd(DateInterval.Year, 1, CDate(fg_K(y - 1, 1)))
                        fg_K(y, 2) = DateAdd(DateInterval.Hour, 1, CDate(fg_K(y, 1)))
                        fg_K(y, 3) = "Bilanzstichtag"
                        Bilanz_Stichtag(y, BZW, AfA_Art, akt_afa_satz, linAfa_Vjahr, fg_Neu)
                    Loop While (fg_K(y, 35) > (maxRestWert + 0.5))
                End If

            Next

            ' For the asset schedule, the search runs from the bottom for the latest year-end
            ' whose movement date lies in Bil_Jahr. The asset register additionally requires
            ' positive cost in column 12.
            If Berechnenaktion = 2 Then
                For q = fg_K.Rows.Count - 1 To 1 Step -1
                    If Year(CDate(fg_K(q, 2))) = Bil_Jahr And fg_K(q, 3) = "Bilanzstichtag" Then
                        A_Spiegel(fg_Neu, zeile, q)
                        Exit For
                    End If
                Next
            ElseIf Berechnenaktion = 3 Then

                For q = fg_K.Rows.Count - 1 To 1 Step -1
                    If Year(CDate(fg_K(q, 2))) = Bil_Jahr And fg_K(q, 3) = "Bilanzstichtag" And fg_K(q, 12) > 0 Then
                        A_Verzeichnis(fg_Neu, zeile, q)
                        Exit For
                    End If
                Next

            End If


        Catch ex As Exception
            ' Any exception, including one from a handler, ends the calculation with a message box
            ' and leaves fg_K partly filled.
            MsgBox("Fehler: " & ex.Message)
            Exit Sub
        End Try

    End Sub

End Module
