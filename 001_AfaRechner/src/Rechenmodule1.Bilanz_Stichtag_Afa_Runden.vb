' Fills one balance-sheet-date row of the depreciation grid fg_K from the row directly above it.
' Most columns roll forward from that row. Some restart at zero when the previous row is itself a
' "Bilanzstichtag" row, and others restart when the calendar year of column 1 changes. Normal_Afa
' runs in the middle, before column 17 onward is filled. Column 35 is then derived from columns 13
' and 18–22, and Afa_Runden may round it. The two routines share module-level values such as hiW
' and Afa_Differenz.
Imports C1.C1Excel

Partial Module Rechenmodule1

    ''' <summary>
    ''' Row zeile - 1 must already be filled, so zeile must be at least 1; fg is only passed on to
    ''' Normal_Afa.
    ''' </summary>
    Private Sub Bilanz_Stichtag(ByVal zeile As Integer, ByRef Afa_Datum As Date, ByVal Afa_Art As String, _
                   ByVal degr_AfaSatz As Double, ByVal Last_SafaJahr As Integer,
                   ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            fg_K(zeile, 4) = 0
            fg_K(zeile, 5) = fg_K(zeile - 1, 12) 'zum A-Typ 
            fg_K(zeile, 6) = 0
            ' A preceding "Bilanzstichtag" row closes a period, so columns 7, 9, 32 and 34 restart
            ' at 0 instead of rolling forward.
            If fg_K(zeile - 1, 3) <> "Bilanzstichtag" Then
                fg_K(zeile, 7) = fg_K(zeile - 1, 7) 'hier roll ich für Bj1-6 die StA Sparten u.ä. weiter
            Else
                fg_K(zeile, 7) = 0
            End If
            fg_K(zeile, 8) = 0
            If fg_K(zeile - 1, 3) <> "Bilanzstichtag" Then
                fg_K(zeile, 9) = fg_K(zeile - 1, 9) 'Zugang / AB Datum 
            Else
                fg_K(zeile, 9) = 0
            End If
            fg_K(zeile, 10) = 0
            ' For example, a previous row dated in 2014 and this row in 2015 sets column 11 to 0;
            ' the same year copies it.
            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 11) = 0 'degressiv fortführen da am NJ-Anschaffungswert 
            Else
                fg_K(zeile, 11) = fg_K(zeile - 1, 11)
            End If
            fg_K(zeile, 12) = fg_K(zeile - 1, 12)
            fg_K(zeile, 13) = fg_K(zeile - 1, 35)
            fg_K(zeile, 14) = fg_K(zeile - 1, 16)
            Normal_Afa(zeile, Afa_Art, degr_AfaSatz, Last_SafaJahr, fg)
            '16.12.2015: SAFA als Spalte: – hier wird der Betrag der SAFA des Berichtsjahres übernommen
            If fg_K(zeile - 1, 3) = "Bilanzstichtag" Then
                fg_K(zeile, 17) = fg_K(zeile - 1, 30) - fg_K(zeile - 1, 29) 'aus Vorjahr übernehmen
            Else
                fg_K(zeile, 17) = fg_K(zeile - 1, 30) 'aus Vorjahr übernehmen
            End If

            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 23) = fg_K(zeile, 22) 'mit Neujahr gleichsetzen, also ohne Afa Rest
            Else
                fg_K(zeile, 23) = fg_K(zeile - 1, 23) + fg_K(zeile, 22)
            End If

            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 27) = fg_K(zeile, 26) 'bei neuem Jahr gleichsetzen (ohne AfA-Rest)
            Else
                fg_K(zeile, 27) = fg_K(zeile - 1, 27) + fg_K(zeile, 26)
            End If

            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 29) = 0 'also beginnend am Neujahr bei 0
            Else
                fg_K(zeile, 29) = fg_K(zeile - 1, 29) ' übernehmen Bjahr
            End If

            ' Afa_Runden later adds the same difference to columns 26 and 30, which keeps this sum
            ' intact.
            fg_K(zeile, 30) = fg_K(zeile, 17) + fg_K(zeile, 26)
            If fg_K(zeile - 1, 3) <> "Bilanzstichtag" Then

                fg_K(zeile, 32) = fg_K(zeile - 1, 32)
                fg_K(zeile, 34) = fg_K(zeile - 1, 34)

            Else

                fg_K(zeile, 32) = 0
                fg_K(zeile, 34) = 0

            End If

            ' Column 13 holds the previous row's column 35, so this is that value less the
            ' reductions in columns 18 to 22 of this row.
            fg_K(zeile, 35) = fg_K(zeile, 13) - fg_K(zeile, 18) - fg_K(zeile, 19) - fg_K(zeile, 20) - fg_K(zeile, 21) - fg_K(zeile, 22)
            runden(fg_K(zeile, 35), 2)

            ' Whole-unit rounding happens only when column 12 of the current company's row in fg_K
            ' is False.
            If fg_Firma(firmenindex, 12) = False Then
                Afa_Runden(zeile, fg_K)
            End If


            If Afa_Jahr = Last_SafaJahr And SAFA_aktiviert Then 'bei Neuberechnung Last Safajahr Satze ändern

                hidat1 = AB_Datum
                hidat2 = fg_K(zeile, 1)
                ZinstagePANGV(hidat1, hidat2, Tage)
                ' This rounds the day count up to whole 30-day blocks; 45 days gives 1.5, so hiW
                ' is 2, while 60 days gives exactly 2.
                If Fix(Tage / 30) <> Tage / 30 Then
                    hiW = Fix(Tage / 30) + 1
                Else
                    hiW = Fix(Tage / 30)
                End If

                AFA_RBGL = fg_K(zeile, 35)
                ' With ND = 60 and hiW = 2 this is 1200 / 58, about 20.69; ND equal to hiW would
                ' divide by zero and land in the Catch.
                Afa_RSatz = 1200 / (ND - hiW) ' 12 (Monate) * 100
                runden(Afa_RSatz, 2)
                HAK_R = fg_K(zeile, 12)  'Start Buchwert bei Rumpfnutzungd. A, zum berechnen

            End If

            If Year(fg_K(zeile, 1)) <> Year(fg_K(zeile - 1, 1)) Then
                fg_K(zeile, 38) = fg_K(zeile - 1, 35) 'bei neuem Jahr den alten Bestandswert Ende Vorjahr uebertragen
            Else
                fg_K(zeile, 38) = fg_K(zeile - 1, 38) 'für Bestand Vorjahresende bei Jahresgleichheit die Werte aus dem Vorjahresdatum übernehmen
            End If

            fg_K(zeile, 39) = fg_K(zeile - 1, 39) 'oberer/unterer Bestand übernehmen

        Catch ex As Exception
            ' An error shows a message and leaves the row only partly filled.
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

    Private Sub Afa_Runden(ByVal zeile As Integer, fg_K As C1.Win.C1FlexGrid.C1FlexGrid)
        Try
            ' hiW keeps the unrounded value so the rounding loss can be measured.
            hiW = fg_K(zeile, 35)
            runden(fg_K(zeile, 35), 0) '2.11.2015 bringt auf 1.390
            ' If runden turns 1390.40 into 1390, Afa_Differenz is 0.40 and is booked below.
            Afa_Differenz = hiW - fg_K(zeile, 35)
            If Afa_Differenz <> 0 Then
                ' The difference goes into column 18 when it holds an amount, otherwise into
                ' column 19.
                If fg_K(zeile, 18) <> 0 Then
                    fg_K(zeile, 18) = fg_K(zeile, 18) + Afa_Differenz
                    runden(fg_K(zeile, 18), 2)
                Else
                    fg_K(zeile, 19) = fg_K(zeile, 19) + Afa_Differenz
                    runden(fg_K(zeile, 19), 2)
                End If
                ' Columns 36, 26, 27 and 30 all get the same difference, so totals built from them
                ' stay consistent with the rounded column 35.
                fg_K(zeile, 36) = fg_K(zeile, 36) + Afa_Differenz
                fg_K(zeile, 26) = fg_K(zeile, 26) + Afa_Differenz
                fg_K(zeile, 27) = fg_K(zeile, 27) + Afa_Differenz
                fg_K(zeile, 30) = fg_K(zeile, 30) + Afa_Differenz
                runden(fg_K(zeile, 36), 2)
                runden(fg_K(zeile, 26), 2)
                runden(fg_K(zeile, 27), 2)
                runden(fg_K(zeile, 30), 2)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

End Module
