Option Strict Off
Option Explicit On

Partial Module Rechenmodule1
	
	''' <summary>
	''' Fills row zeile of fg_K from row zeile-1, so zeile must be at least 1. The branch is picked
	''' by Afa_Art and by whether Afa_Jahr lies after Last_SAfaJahr. Every branch except the
	''' building ones leaves with Exit Sub.
	''' </summary>
	Private Sub Normal_Afa(ByVal zeile As Integer, ByVal Afa_Art As String, ByVal degr_AfaSatz As Double, ByVal Last_SAfaJahr As Integer, ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
		Dim AfaBetrag As Double
		Dim Afa_WB As Boolean
		Dim Monate As Integer
		Dim i As Integer
		Dim Restnutzung, lin_Afa As Double
		Dim lin_Satz As Single
		Dim degr_Satz As Single
		Dim SAfa_Jahr As Integer
		Dim degr_nat, LSAfa As Double
		Dim SSatz As Integer
		Dim LAfa, gesFaktor As Double
		Dim Laufzeit As Double
		Dim dGebSatz As Double

		Dim Rest As Double
		Dim LinSatz As Double
		Dim Lin_WB As Boolean
		Dim xi As Object
		Dim Buchwert As Object
		
		
		Try
			Afa_WB = True
            Lin_WB = False
            hidat1 = fg_K.Item(zeile, 1)
            hidat2 = fg_K.Item(zeile - 1, 1)
			
			Afa_Jahr = Year(fg_K.Item(zeile, 1))
            ZinstagePANGV(hidat2, hidat1, Tage)
			' Days are turned into months of 30 days, rounded up: 45 days give 2 months and 60
			' days give exactly 2.
			If (Tage / 30) <> Fix(Tage / 30) Then
				Monate = Fix(Tage / 30) + 1
			Else
                Monate = Fix(Tage / 30)
			End If
			
			' Buildings ("4") are not limited to the remaining months in column 14. All other
			' methods are.
			If Afa_Art <> "4" Then
                If Monate > fg_K.Item(zeile, 14) Then
                    Monate = fg_K.Item(zeile, 14)
                End If
			End If
			
			If (((Afa_Art = "" Or Afa_Art = "2" Or Afa_Art = "3" Or Afa_Art = "5" Or Afa_Art = "6" Or Afa_Art = "7")) And Afa_Jahr > Last_SAfaJahr) Then 
				
                If Monate > 0 And Afa_Art <> "6" Then
                    ' This is the straight-line share of the remaining months. Example: 12 months,
                    ' column 13 = 10000, Restwert 0, column 14 = 60 gives 2000.
                    AfaBetrag = (Monate * (fg_K.Item(zeile, 13) - Restwert)) / fg_K.Item(zeile, 14)
                Else
                    AfaBetrag = 0
                End If
				
                'für die Leistungsabschreibung muss geprüft werden, ob mindestens 10% des AK für Bilanzposten verbraucht ist, dann darf der Wert ganz abgeschrieben werden
                If Afa_Art = "2" Then
                    ' Rows of fg_LAfa are matched by year in column 3. When the running total in
                    ' column 2 passes Gesleistung, only this year's usage up to that total counts.
                    ' Example: Gesleistung 1000, column 2 = 1100, column 1 = 200 gives (200 - 100)
                    ' / 1000 = 0.1. Without a matching row, LAfa stays 0 and the linear amount is
                    ' kept.
                    For i = 1 To fg_LAfa.Rows.Count - 1
                        SAfa_Jahr = fg_LAfa.Item(i, 3)
                        If SAfa_Jahr = Afa_Jahr Then
                            If fg_LAfa.Item(i, 1) = Nothing Then fg_LAfa.Item(i, 1) = 0
                            If CDbl(fg_LAfa.Item(i, 2)) > Gesleistung Then
                                Restnutzung = (CDbl(fg_LAfa.Item(i, 1)) + (Gesleistung - CDbl(fg_LAfa.Item(i, 2)))) / Gesleistung
                            Else
                                Restnutzung = fg_LAfa.Item(i, 1) / Gesleistung
                            End If
                            LAfa = Restnutzung * (fg_K.Item(zeile, 12) - Restwert)
                            Exit For
                        End If
                    Next
                    If LAfa > AfaBetrag Then AfaBetrag = LAfa
                End If
				
                ' A manual amount replaces the computed one for its year when column 3 is True. It
                ' is booked only on a row marked "Bilanzstichtag", and any other row of that year
                ' gets 0. The table is read in year order, stopping at the first empty year or at
                ' a later year. If several rows share the year, the last one wins.
                If MAFA_Anwendung = True Then
                    For i = 1 To fg_MAfa.Rows.Count - 1
                        If fg_MAfa.Item(i, 2) = "" Or fg_MAfa.Item(i, 2) = Nothing Then Exit For 'tabellen ende
                        If fg_MAfa.Item(i, 2) = Afa_Jahr Then
                            If fg_MAfa.Item(i, 3) = True Then
                                If fg_MAfa.Item(i, 1) = Nothing Then fg_MAfa.Item(i, 1) = 0
                                If fg_K.Item(zeile, 3) = "Bilanzstichtag" Then AfaBetrag = fg_MAfa.Item(i, 1) Else AfaBetrag = 0
                            End If
                        ElseIf fg_MAfa.Item(i, 2) > Afa_Jahr Then
                            Exit For
                        End If
                    Next
                End If
				
                'Übertragung auf die Anlagendatei
                If AfaBetrag > (fg_K.Item(zeile, 13) - maxRestWert) Then AfaBetrag = fg_K.Item(zeile, 13) - maxRestWert
                If AfaBetrag < 0 Then AfaBetrag = 0

                runden(AfaBetrag, 2)
                fg_K.Item(zeile, 18) = AfaBetrag
                fg_K.Item(zeile, 19) = 0

                'bei linearer AfA kann es aus technischen Gründen zu Veränderungen des Buchwertes durch Abgänge kommen. Dies wird zum Jahresende neu bewertet
                fg_K.Item(zeile, 14) = fg_K.Item(zeile - 1, 16)
                fg_K.Item(zeile, 15) = Monate
                fg_K.Item(zeile, 16) = fg_K.Item(zeile, 14) - Monate
                'Berechnung des Buchwertes am Abschlussstichtag (der nächste Abschlussstichtag ist dann Afa_Jahr +1 )
                fg_K.Item(zeile, 26) = fg_K.Item(zeile, 18) + fg_K.Item(zeile, 19) + fg_K.Item(zeile, 20) + fg_K.Item(zeile, 21) + fg_K.Item(zeile, 22)

                ' The running total adds this row's five amount columns to the previous total and
                ' subtracts column 28.
                fg_K.Item(zeile, 36) = fg_K.Item(zeile - 1, 36) + fg_K.Item(zeile, 18) + fg_K.Item(zeile, 19) + fg_K.Item(zeile, 20) + fg_K.Item(zeile, 21) + fg_K.Item(zeile, 22) - fg_K.Item(zeile, 28)
                runden(fg_K.Item(zeile, 36), 2)
                Exit Sub
				
                'wegen Laufzeitverkürzungen bei verspäteter Inbetriebnahme wird für die Berechnung der Absetzungen der Monatswert ermittelt. Aber aufgepasst bei der letzten Absetzung
            ElseIf (((Afa_Art = "" Or Afa_Art = "2" Or Afa_Art = "3" Or Afa_Art = "5" Or Afa_Art = "6" Or Afa_Art = "7")) And Afa_Jahr <= Last_SAfaJahr) Then
                If Monate > 0 And Afa_Art <> "6" Then
                    ' Up to the last special-depreciation year, the base adds back the special
                    ' depreciation accumulated so far (previous column 24). Example: 12 months,
                    ' column 13 = 8000, column 24 = 2000, column 14 = 48 gives 2500.
                    AfaBetrag = (Monate * (fg_K.Item(zeile, 13) + (fg_K.Item(zeile - 1, 24)) - Restwert)) / fg_K.Item(zeile, 14)
                Else
                    AfaBetrag = 0
                End If

                'für die Leistungsabschreibung muss geprüft werden, ob mindestens 10% des AK für Bilanzposten verbraucht ist, dann darf der Wert ganz abgeschrieben werden
                If Afa_Art = "2" Then
                    For i = 1 To fg_LAfa.Rows.Count - 1
                        SAfa_Jahr = fg_LAfa.Item(i, 3)

                        If SAfa_Jahr = Afa_Jahr Then
                            If fg_LAfa.Item(i, 1) = Nothing Then fg_LAfa.Item(i, 1) = 0
                            If CDbl(fg_LAfa.Item(i, 2)) > Gesleistung Then
                                Restnutzung = (CDbl(fg_LAfa.Item(i, 1)) + (Gesleistung - CDbl(fg_LAfa.Item(i, 2)))) / Gesleistung
                            Else
                                Restnutzung = fg_LAfa.Item(i, 1) / Gesleistung
                            End If

                            LAfa = Restnutzung * (fg_K.Item(zeile, 12) - Restwert)
                            Exit For
                        End If
                    Next
                    If LAfa > AfaBetrag Then AfaBetrag = LAfa
                End If

                If MAFA_Anwendung = True Then
                    For i = 1 To fg_MAfa.Rows.Count - 1
                        If fg_MAfa.Item(i, 2) = "" Or fg_MAfa.Item(i, 2) = Nothing Then Exit For 'tabellen ende
                        If fg_MAfa.Item(i, 2) = Afa_Jahr Then
                            If fg_MAfa.Item(i, 3) = True Then
                                If fg_MAfa.Item(i, 1) = Nothing Then fg_MAfa.Item(i, 1) = 0
                                If fg_K.Item(zeile, 3) = "Bilanzstichtag" Then
                                    AfaBetrag = fg_MAfa.Item(i, 1)
                                Else
                                    AfaBetrag = 0
                                End If
                            End If
                        ElseIf fg_MAfa.Item(i, 2) > Afa_Jahr Then
                            Exit For
                        End If
                    Next
                End If

                'Übertragung auf die Anlagendatei
                runden(AfaBetrag, 2)

                Rest = 0
                ' Special depreciation comes from row akt_WG of fg, which holds ten entries of
                ' three columns each, starting at column 28: a year at 28+i and a rate at 29+i.
                ' Only the first entry whose year equals Afa_Jahr is used. Rest is capped so that
                ' the accumulated total (column 24) does not exceed Info_MaxSatz percent of the
                ' previous row's column 12. Example: column 12 = 100000, rate 20, accumulated
                ' 35000, Info_MaxSatz 50 gives Rest 20000 and a total of 55000, so Rest becomes
                ' 15000.
                If fg_K.Item(zeile, 3) = "Bilanzstichtag" And Vollabgang = False Then
                    For i = 0 To 27 Step 3
                        xi = CInt(fg.Item(akt_WG, 28 + i))
                        If xi = Afa_Jahr Then
                            LinSatz = fg.Item(akt_WG, 29 + i) 'SAfa_Satz
                            Rest = (fg_K.Item(zeile - 1, 12) * LinSatz) / 100
                            gesFaktor = fg_K.Item(zeile - 1, 24) + Rest
                            Laufzeit = (fg_K.Item(zeile - 1, 12) * Info_MaxSatz) / 100
                            If gesFaktor > ((fg_K.Item(zeile - 1, 12) * Info_MaxSatz) / 100) Then
                                Rest = Rest - (gesFaktor - Laufzeit)
                            Else
                                Exit For
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' The normal amount and Rest together must not exceed column 13 minus maxRestWert.
                ' The normal amount is cut first, and Rest shrinks only by whatever the normal
                ' amount cannot absorb below zero. In this branch the normal amount is left uncut
                ' when Vollabgang is set.
                If AfaBetrag + Rest > (fg_K.Item(zeile, 13) - maxRestWert) Then
                    If Vollabgang = False Then
                        AfaBetrag = fg_K.Item(zeile, 13) - Rest - maxRestWert
                    End If
                    If AfaBetrag < 0 Then 'bei sehr hohen vorjahresabschrebungen
                        Rest = Rest + AfaBetrag
                        AfaBetrag = 0
                    End If
                End If

                'bei linearer Absetzung muss der Rest unabhängig von der Prüfung als ein Betrag berechnet werden
                fg_K.Item(zeile, 15) = Monate
                fg_K.Item(zeile, 16) = fg_K.Item(zeile, 14) - Monate
                fg_K.Item(zeile, 18) = AfaBetrag
                fg_K.Item(zeile, 19) = 0
                fg_K.Item(zeile, 20) = 0
                fg_K.Item(zeile, 21) = 0
                fg_K.Item(zeile, 22) = Rest
                fg_K.Item(zeile, 24) = Rest + fg_K.Item(zeile - 1, 24)
                ' Column 25 is the accumulated special depreciation as a percentage of column 12.
                fg_K.Item(zeile, 25) = (fg_K.Item(zeile, 24) / fg_K.Item(zeile, 12)) * 100
                'Berechnung des Buchwertes am Abschlussstichtag (der nächste Abschlussstichtag ist dann Afa_Jahr +1 )
                fg_K.Item(zeile, 26) = fg_K.Item(zeile, 18) + fg_K.Item(zeile, 19) + fg_K.Item(zeile, 20) + fg_K.Item(zeile, 21) + fg_K.Item(zeile, 22)

                fg_K.Item(zeile, 36) = fg_K.Item(zeile - 1, 36) + fg_K.Item(zeile, 18) + fg_K.Item(zeile, 19) + fg_K.Item(zeile, 20) + fg_K.Item(zeile, 21) + fg_K.Item(zeile, 22) - fg_K.Item(zeile, 28)
                runden(fg_K.Item(zeile, 24), 2)
                runden(fg_K.Item(zeile, 25), 2)
                runden(fg_K.Item(zeile, 36), 2)
                runden(fg_K.Item(zeile, 22), 2)
                Exit Sub
				
            ElseIf (Afa_Art = "1" And Afa_Jahr > Last_SAfaJahr) Then
                ' The rates are chosen by the year of row 1, not by the year of this row.
                If Year(fg_K.Item(1, 1)) < 2001 Or Year(fg_K.Item(1, 1)) = 2006 Or Year(fg_K.Item(1, 1)) = 2007 Then
                    lin_Satz = 0.3
                    degr_Satz = 3
                ElseIf Year(fg_K.Item(1, 1)) >= 2001 And Year(fg_K.Item(1, 1)) <= 2005 Then
                    lin_Satz = 0.2
                    degr_Satz = 2
                ElseIf Year(fg_K.Item(1, 1)) > 2008 And Year(fg_K.Item(1, 1)) <= 2010 Then
                    lin_Satz = 0.25
                    degr_Satz = 2.5
                End If 'JStG 2007
                ' When the remaining months run out exactly with this row, everything down to
                ' maxRestWert is written off at once instead of using the pro-rata formulas.
                If fg_K.Item(zeile - 1, 16) - Monate = 0 Then
                    AfaBetrag = fg_K.Item(zeile, 13) - maxRestWert
                    If AfaBetrag < 0 Then AfaBetrag = 0
                Else
                    ' The degressive amount is degr_Satz times the straight-line share of the
                    ' remaining months, and it is limited by degr_AfaSatz percent per year.
                    ' Example: base 10000, degr_Satz 2, 12 months, column 14 = 60 gives 4000. With
                    ' a rate of 25 the limit is 2500, so 2500 is used.
                    degr_nat = ((fg_K.Item(zeile, 13) - Restwert) * degr_Satz) * (Monate / 12) / (fg_K.Item(zeile, 14) / 12)
                    lin_Afa = ((fg_K.Item(zeile, 13) - Restwert) * (degr_AfaSatz / 100) * Monate) / 12
                    If degr_nat < lin_Afa Then
                        AfaBetrag = degr_nat
                    Else
                        AfaBetrag = lin_Afa 'gda Linear
                    End If
                End If
                runden(AfaBetrag, 2)

                ' wegen der seltsamen Regelung im ESt muss geprüft werden, welche Afa genommen werden muss
                ' immer dann wenn die degressive Afa möglich gewesen wäre, kann man zu linear wechseln, wenn die linear im Vergleich zum degr. Satz höher ausfällt
                ' andererseits ist ein Wechsel zu degressiven AfA während der majorität der Laufzeit unzulässig.
                ' demm prüfe ich, ob ich noch volles Abschreibungsjahr am AF/HK habe
                SSatz = 0
                Afa_WB = True
                ' This walks back over earlier rows of the same calendar year as this row. If any
                ' of them booked a degressive amount (column 19), switching to the linear amount
                ' is blocked for this row. The walk stops at a year change or at row 1.
                Do
                    SSatz = SSatz + 1
                    'bei kurzem Rumpfwirtschaftsjahr kann es zu negativem Monatszeitraum kommen
                    If Year(fg_K.Item(zeile - SSatz, 1)) <> Year(fg_K.Item(zeile, 1)) Then Exit Do  'die Abschreibunsdauer ist kleiner als drei Jahr
                    If fg_K.Item(zeile - SSatz, 19) > 0 Then
                        Afa_WB = False
                        Exit Do
                    End If
                Loop While (zeile - SSatz) > 1

                If Monate > 0 And Afa_Wechsel = True And Afa_WB = True Then
                    LSAfa = (Monate * (fg_K.Item(zeile, 13) - Restwert)) / fg_K.Item(zeile, 14)
                Else
                    LSAfa = 0
                End If

                runden(LSAfa, 2)
                fg_K.Item(zeile, 14) = fg_K.Item(zeile - 1, 16)
                fg_K.Item(zeile, 15) = Monate
                fg_K.Item(zeile, 16) = fg_K.Item(zeile, 14) - Monate

                If MAFA_Anwendung = True Then
                    For i = 1 To fg_MAfa.Rows.Count - 1
                        If fg_MAfa.Item(i, 2) = "" Or fg_MAfa.Item(i, 2) = Nothing Then Exit For 'tabellen ende
                        If fg_MAfa.Item(i, 2) = Afa_Jahr Then
                            If fg_MAfa.Item(i, 3) = True Then
                                If fg_MAfa.Item(i, 1) = Nothing Then fg_MAfa.Item(i, 1) = 0
                                ' LSAfa is cleared so that the manual amount cannot be replaced by
                                ' the linear switch amount below.
                                If fg_K.Item(zeile, 3) = "Bilanzstichtag" Then
                                    AfaBetrag = fg_MAfa.Item(i, 1)
                                    LSAfa = 0
                                Else
                                    AfaBetrag = 0
                                End If
                            End If
                        ElseIf fg_MAfa.Item(i, 2) > Afa_Jahr Then
                            Exit For
                        End If
                    Next
                End If
                ' The switch amount wins ties and is then written to column 18. Otherwise the
                ' degressive amount goes to column 19, so the two columns never both hold a value
                ' for this row.
                If LSAfa >= AfaBetrag Then
                    AfaBetrag = LSAfa
                    If AfaBetrag > (fg_K.Item(zeile, 13) - maxRestWert) Then AfaBetrag = fg_K.Item(zeile, 13) - maxRestWert
                    'wenn die absetzung kleiner sind als bei leistungsabschreibung, dann wird die lin. Abschreibung in lineare Funktionsspalte gesetzt
                    fg_K.Item(zeile, 18) = AfaBetrag
                    fg_K.Item(zeile, 19) = 0
                Else
                    If AfaBetrag > (fg_K.Item(zeile, 13) - maxRestWert) Then AfaBetrag = fg_K.Item(zeile, 13) - maxRestWert
                    fg_K.Item(zeile, 18) = 0
                    fg_K.Item(zeile, 19) = AfaBetrag
                End If
                fg_K.Item(zeile, 20) = 0
                fg_K.Item(zeile, 21) = 0
                fg_K.Item(zeile, 22) = 0
                ' This branch books no special depreciation, so both totals are carried over
                ' unchanged.
                fg_K.Item(zeile, 24) = fg_K.Item(zeile - 1, 24)
                fg_K.Item(zeile, 25) = fg_K.Item(zeile - 1, 25)

                'Berechnung des Buchwertes am Abschlussstichtag (der nächste Abschlussstichtag ist dann Afa_Jahr +1 )
                fg_K.Item(zeile, 26) = fg_K.Item(zeile, 18) + fg_K.Item(zeile, 19) + fg_K.Item(zeile, 20) + fg_K.Item(zeile, 21) + fg_K.Item(zeile, 22)

                fg_K.Item(zeile, 36) = fg_K.Item(zeile - 1, 36) + fg_K.Item(zeile, 18) + fg_K.Item(zeile, 19) + fg_K.Item(zeile, 20) + fg_K.Item(zeile, 21) + fg_K.Item(zeile, 22) - fg_K.Item(zeile, 28)
                runden(fg_K.Item(zeile, 36), 2)

                Exit Sub
            ElseIf (Afa_Art = "1" And Afa_Jahr <= Last_SAfaJahr) Then
                If Year(fg_K.Item(1, 1)) < 2001 Or Year(fg_K.Item(1, 1)) = 2006 Or Year(fg_K.Item(1, 1)) = 2007 Then
                    lin_Satz = 0.3
                    degr_Satz = 3
                ElseIf Year(fg_K.Item(1, 1)) >= 2001 And Year(fg_K.Item(1, 1)) <= 2005 Then
                    lin_Satz = 0.2
                    degr_Satz = 2
                ElseIf Year(fg_K.Item(1, 1)) > 2008 And Year(fg_K.Item(1, 1)) <= 2010 Then
                    lin_Satz = 0.25
                    degr_Satz = 2.5
                End If 'JStG 2007
                If fg_K.Item(zeile - 1, 16) - Monate = 0 Then
                    AfaBetrag = fg_K.Item(zeile, 13) - maxRestWert
                    If AfaBetrag < 0 Then AfaBetrag = 0
                Else
                    degr_nat = ((fg_K.Item(zeile, 13) - Restwert) * degr_Satz) * (Monate / 12) / (fg_K.Item(zeile, 14) / 12)
                    lin_Afa = ((fg_K.Item(zeile, 13) - Restwert) * (degr_AfaSatz / 100) * Monate) / 12
                    If degr_nat < lin_Afa Then
                        AfaBetrag = degr_nat
                    Else
                        AfaBetrag = lin_Afa 'gda Linear
                    End If
                End If
                runden(AfaBetrag, 2)

                ' wegen der seltsamen Regelung im ESt muss geprüft werden, welche Afa genommen werden muss
                ' immer dann wenn die degressive Afa möglich gewesen wäre, kann man zu linear wechseln, wenn die linear im Vergleich zum degr. Satz höher ausfällt
                ' andererseits ist ein Wechsel zu degressiven AfA während der majorität der Laufzeit unzulässig.
                ' demm prüfe ich, ob ich noch volles Abschreibungsjahr am AF/HK habe
                SSatz = 0
                Afa_WB = True
                Do
                    SSatz = SSatz + 1
                    'bei kurzem Rumpfwirtschaftsjahr kann es zu negativem Monatszeitraum kommen
                    If Year(fg_K.Item(zeile - SSatz, 1)) <> Year(fg_K.Item(zeile, 1)) Then Exit Do  'die Abschreibunsdauer ist kleiner als drei Jahr
                    If fg_K.Item(zeile - SSatz, 19) > 0 Then
                        Afa_WB = False
                        Exit Do
                    End If
                Loop While (zeile - SSatz) > 1

                If Monate > 0 And Afa_Wechsel = True And Afa_WB = True Then
                    LSAfa = (Monate * (fg_K.Item(zeile, 13) + (fg_K.Item(zeile - 1, 24)) - Restwert)) / fg_K.Item(zeile, 14)
                Else
                    LSAfa = 0
                End If

                If MAFA_Anwendung = True Then
                    For i = 1 To fg_MAfa.Rows.Count - 1
                        If fg_MAfa.Item(i, 2) = "" Or fg_MAfa.Item(i, 2) = Nothing Then Exit For 'tabellen ende
                        If fg_MAfa.Item(i, 2) = Afa_Jahr Then
                            If fg_MAfa.Item(i, 3) = True Then
                                If fg_MAfa.Item(i, 1) = Nothing Then fg_MAfa.Item(i, 1) = 0
                                If fg_K.Item(zeile, 3) = "Bilanzstichtag" Then
                                    AfaBetrag = fg_MAfa.Item(i, 1)
                                    LSAfa = 0
                                Else
                                    AfaBetrag = 0
                                End If
                            End If
                        ElseIf fg_MAfa.Item(i, 2) > Afa_Jahr Then
                            Exit For
                        End If
                    Next
                End If

                'Übertragung auf die Anlagendatei
                runden(LSAfa, 2)

                Rest = 0
                If fg_K.Item(zeile, 3) = "Bilanzstichtag" And Vollabgang = False Then
                    For i = 0 To 27 Step 3
                        xi = CInt(fg.Item(akt_WG, 28 + i))
                        If xi = Afa_Jahr Then
                            LinSatz = fg.Item(akt_WG, 29 + i) 'SAfa_Satz
                            Rest = (fg_K.Item(zeile - 1, 12) * LinSatz) / 100
                            gesFaktor = fg_K.Item(zeile - 1, 24) + Rest
                            Laufzeit = (fg_K.Item(zeile - 1, 12) * Info_MaxSatz) / 100
                            If gesFaktor > ((fg_K.Item(zeile - 1, 12) * Info_MaxSatz) / 100) Then
                                Rest = Rest - (gesFaktor - Laufzeit)
                            Else
                                Exit For
                            End If
                            Exit For
                        End If
                    Next
                End If
                fg_K.Item(zeile, 14) = fg_K.Item(zeile - 1, 16)
                fg_K.Item(zeile, 15) = Monate
                fg_K.Item(zeile, 16) = fg_K.Item(zeile, 14) - Monate

                ' The choice between linear and degressive is made before the cap, so the cap
                ' applies to the chosen amount. Lin_WB remembers which column receives it.
                If LSAfa >= AfaBetrag Then
                    AfaBetrag = LSAfa
                    Lin_WB = True
                Else
                    Lin_WB = False
                End If

                If AfaBetrag + Rest > (fg_K.Item(zeile, 13) - maxRestWert) Then
                    AfaBetrag = fg_K.Item(zeile, 13) - Rest - maxRestWert
                    If AfaBetrag < 0 Then
                        Rest = Rest + AfaBetrag
                        AfaBetrag = 0
                    End If
                End If

                If Lin_WB Then
                    fg_K.Item(zeile, 18) = AfaBetrag
                    fg_K.Item(zeile, 19) = 0
                Else
                    fg_K.Item(zeile, 18) = 0
                    fg_K.Item(zeile, 19) = AfaBetrag
                End If

                fg_K.Item(zeile, 20) = 0
                fg_K.Item(zeile, 21) = 0
                'bei linearer Absetzung muss der Rest unabhängig von der Prüfung als ein Betrag berechnet werden
                fg_K.Item(zeile, 22) = Rest
                fg_K.Item(zeile, 24) = Rest + fg_K.Item(zeile - 1, 24)
                ' Column 25 adds this year's special rate rather than recomputing the ratio.
                ' LinSatz stays 0 when no entry matched.
                fg_K.Item(zeile, 25) = fg_K.Item(zeile - 1, 25) + LinSatz
                'Berechnung des Buchwertes am Abschlussstichtag (der nächste Abschlussstichtag ist dann Afa_Jahr +1 )
                fg_K.Item(zeile, 26) = fg_K.Item(zeile, 18) + fg_K.Item(zeile, 19) + fg_K.Item(zeile, 20) + fg_K.Item(zeile, 21) + fg_K.Item(zeile, 22)

                fg_K.Item(zeile, 36) = fg_K.Item(zeile - 1, 36) + fg_K.Item(zeile, 18) + fg_K.Item(zeile, 19) + fg_K.Item(zeile, 20) + fg_K.Item(zeile, 21) + fg_K.Item(zeile, 22) - fg_K.Item(zeile, 28)
                runden(fg_K.Item(zeile, 24), 2)
                runden(fg_K.Item(zeile, 25), 2)
                runden(fg_K.Item(zeile, 36), 2)
                runden(fg_K.Item(zeile, 22), 2)
                Exit Sub
            ElseIf Afa_Art = "4" And GebAfaArt = 0 Then
                ' Without special depreciation, the first building case always applies.
                ' Last_SAfaJahr is ByVal, so the caller's value is unchanged.
                If SAFA_aktiviert = False Then
                    Last_SAfaJahr = 9999
                End If
                If Afa_Jahr <= Last_SAfaJahr Then
                    If Monate > 0 Then
                        ' The building amount is prorated by months on the previous row's column
                        ' 39. Example: 6 months, 200000, rate 2 gives 2000.
                        AfaBetrag = ((Monate / 12) * (fg_K.Item(zeile - 1, 39) - Restwert) * linGebAfaSatz) / 100
                    Else
                        AfaBetrag = 0
                    End If
                Else
                    If Monate > 0 Then
                        ' After the special-depreciation years, the building rate applies to
                        ' AFA_RBGL plus column 12 minus HAK_R, and it is not prorated. Monate only
                        ' decides whether anything is booked.
                        AfaBetrag = (((AFA_RBGL + fg_K.Item(zeile, 12)) - HAK_R) * Afa_RSatz) / 100
                    Else
                        AfaBetrag = 0
                    End If
                End If
                If MAFA_Anwendung = True Then
                    For i = 1 To fg_MAfa.Rows.Count - 1
                        If fg_MAfa.Item(i, 2) = "" Or fg_MAfa.Item(i, 2) = Nothing Then Exit For 'tabellen ende
                        If fg_MAfa.Item(i, 2) = Afa_Jahr Then
                            If fg_MAfa.Item(i, 3) = True Then
                                If fg_MAfa.Item(i, 1) = Nothing Then fg_MAfa.Item(i, 1) = 0
                                If fg_K.Item(zeile, 3) = "Bilanzstichtag" Then
                                    AfaBetrag = fg_MAfa.Item(i, 1)
                                Else
                                    AfaBetrag = 0
                                End If
                            End If
                        ElseIf fg_MAfa.Item(i, 2) > Afa_Jahr Then
                            Exit For
                        End If
                    Next
                End If
                runden(AfaBetrag, 2)

                Rest = 0
                If fg_K.Item(zeile, 3) = "Bilanzstichtag" And SAFA_aktiviert = True And Vollabgang = False Then
                    For i = 0 To 27 Step 3
                        xi = CInt(fg.Item(akt_WG, 28 + i))
                        If xi = Afa_Jahr Then
                            LinSatz = fg.Item(akt_WG, 29 + i) 'SAfa_Satz
                            Rest = (fg_K.Item(zeile - 1, 12) * LinSatz) / 100
                            gesFaktor = fg_K.Item(zeile - 1, 24) + Rest
                            Laufzeit = (fg_K.Item(zeile - 1, 12) * Info_MaxSatz) / 100
                            If gesFaktor > ((fg_K.Item(zeile - 1, 12) * Info_MaxSatz) / 100) Then
                                Rest = Rest - (gesFaktor - Laufzeit)
                            Else
                                Exit For
                            End If
                            Exit For
                        End If
                    Next
                End If

                If AfaBetrag + Rest > (fg_K.Item(zeile, 13) - maxRestWert) Then
                    AfaBetrag = fg_K.Item(zeile, 13) - Rest - maxRestWert
                    If AfaBetrag < 0 Then
                        Rest = Rest + AfaBetrag
                        AfaBetrag = 0
                    End If
                End If

                'bei linearer Absetzung muss der Rest unabhängig von der Prüfung als ein Betrag berechnet werden
                fg_K.Item(zeile, 15) = Monate
                fg_K.Item(zeile, 16) = fg_K.Item(zeile, 14) - Monate
                fg_K.Item(zeile, 18) = AfaBetrag
                fg_K.Item(zeile, 19) = 0
                fg_K.Item(zeile, 20) = 0
                fg_K.Item(zeile, 21) = 0
                fg_K.Item(zeile, 22) = Rest
                fg_K.Item(zeile, 24) = Rest + fg_K.Item(zeile - 1, 24)
                fg_K.Item(zeile, 25) = fg_K.Item(zeile - 1, 25) + LinSatz
                'Berechnung des Buchwertes am Abschlussstichtag (der nächste Abschlussstichtag ist dann Afa_Jahr +1 )
                fg_K.Item(zeile, 26) = fg_K.Item(zeile, 18) + fg_K.Item(zeile, 19) + fg_K.Item(zeile, 20) + fg_K.Item(zeile, 21) + fg_K.Item(zeile, 22)

                fg_K.Item(zeile, 36) = fg_K.Item(zeile - 1, 36) + fg_K.Item(zeile, 18) + fg_K.Item(zeile, 19) + fg_K.Item(zeile, 20) + fg_K.Item(zeile, 21) + fg_K.Item(zeile, 22) - fg_K.Item(zeile, 28)
                Buchwert = fg_K.Item(zeile, 36)
                runden(fg_K.Item(zeile, 36), 2)
                runden(fg_K.Item(zeile, 22), 2)

            ElseIf Afa_Art = "4" And GebAfaArt = 1 Then 'degr. Abs bei gebäuden
                ' The year table GebDegAfa is searched over rows 1 to 100. An empty year ends the
                ' table. Both an ended table and a matching year with an empty or zero rate fall
                ' back to linGebAfaSatz.
                For i = 1 To 100
                    If GebDegAfa(i, 1) = Nothing Then
                        dGebSatz = linGebAfaSatz
                        Exit For
                    End If
                    If Year(fg_K.Item(zeile, 1)) = GebDegAfa(i, 1) Then '    aktuelles Jahr = Jahr in Tabelle
                        If GebDegAfa(i, 2) = "" Or GebDegAfa(i, 2) = 0 Then
                            dGebSatz = linGebAfaSatz
                            Exit For
                        Else
                            dGebSatz = GebDegAfa(i, 2)
                            Exit For
                        End If
                    End If
                Next
                If Monate > 0 Then
                    AfaBetrag = ((Monate / 12) * (fg_K.Item(zeile - 1, 39) - Restwert) * dGebSatz) / 100
                Else
                    AfaBetrag = 0
                End If
                If MAFA_Anwendung = True Then
                    For i = 1 To fg_MAfa.Rows.Count - 1
                        If fg_MAfa.Item(i, 2) = "" Or fg_MAfa.Item(i, 2) = Nothing Then Exit For 'tabellen ende
                        If fg_MAfa.Item(i, 2) = Afa_Jahr Then
                            If fg_MAfa.Item(i, 3) = True Then
                                If fg_MAfa.Item(i, 1) = Nothing Then fg_MAfa.Item(i, 1) = 0
                                If fg_K.Item(zeile, 3) = "Bilanzstichtag" Then
                                    AfaBetrag = fg_MAfa.Item(i, 1)
                                Else
                                    AfaBetrag = 0
                                End If
                            End If
                        ElseIf fg_MAfa.Item(i, 2) > Afa_Jahr Then
                            Exit For
                        End If
                    Next
                End If
                runden(AfaBetrag, 2)
                ' keine Sofortabschreibung bei Gebäuden / Leistungsabschreibung
                Rest = 0

                If AfaBetrag + Rest > (fg_K.Item(zeile, 13) - maxRestWert) Then
                    AfaBetrag = fg_K.Item(zeile, 13) - Rest - maxRestWert
                    If AfaBetrag < 0 Then
                        Rest = Rest + AfaBetrag
                        AfaBetrag = 0
                    End If
                End If

                fg_K.Item(zeile, 15) = Monate
                fg_K.Item(zeile, 16) = fg_K.Item(zeile, 14) - Monate

                fg_K.Item(zeile, 18) = AfaBetrag
                fg_K.Item(zeile, 19) = 0
                fg_K.Item(zeile, 20) = 0
                fg_K.Item(zeile, 21) = 0
                fg_K.Item(zeile, 22) = Rest
                fg_K.Item(zeile, 24) = Rest + fg_K.Item(zeile - 1, 24)
                fg_K.Item(zeile, 25) = fg_K.Item(zeile - 1, 25) + LinSatz
                'Berechnung des Buchwertes am Abschlussstichtag (der nächste Abschlussstichtag ist dann Afa_Jahr +1 )
                fg_K.Item(zeile, 26) = fg_K.Item(zeile, 18) + fg_K.Item(zeile, 19) + fg_K.Item(zeile, 20) + fg_K.Item(zeile, 21) + fg_K.Item(zeile, 22)

                fg_K.Item(zeile, 36) = fg_K.Item(zeile - 1, 36) + fg_K.Item(zeile, 18) + fg_K.Item(zeile, 19) + fg_K.Item(zeile, 20) + fg_K.Item(zeile, 21) + fg_K.Item(zeile, 22) - fg_K.Item(zeile, 28)
                runden(fg_K.Item(zeile, 36), 2)
                runden(fg_K.Item(zeile, 22), 2)
            End If

        Catch ex As Exception
            ' Any error only shows a message, so the row may be left partly written.
            MsgBox("Fehler: " + ex.Message)
        End Try
	End Sub
End Module
