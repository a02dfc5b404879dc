Partial Module Rechenmodule1

    ''' <summary>
    ''' Fills row zeile of fg_K from row zeile - 1, so that row must already be complete. Writes
    ''' only fg_K; fg is only passed on to Normal_Afa.
    ''' </summary>
    Private Sub Teil_AbgangBW(ByVal zeile As Integer, ByRef Afa_Datum As Date, ByVal Afa_Art As String, ByVal degr_AfaSatz As Double, ByVal Last_SafaJahr As Integer, ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)

        ' --- zum Abgang von Anlagen, buchhalterischer Abgang
        '     wird der von ihm insgesamt entstandene Buchwerteffekt (Gewinn/Verlust)
        '     in der Periode des Abganges "neutral" gestellt

        ' --- (noch: hier wird die Summe der AfA's  -Planmäßige und Sonderabschr.-  dieser Anlage immer maximal bis zum Zugang zugelassen!!)

        Dim Abgang_Afa_Diff As Double : Dim Summe_Planm_Afa As Double

        Try

            ' ------ umgerechneter Betrag aller bisher gebildeten Abschreibungen bis zur Vorperiode
            ' ------ dieser Betrag ist Summe der gebildeten Gesamt-planmäßigen Abschreibungen bis zur Vorperiode (vor der Abgangsperiode)

            Abgang_Afa_Diff = 0.0
            fg_K.Item(zeile, 5) = fg_K.Item(zeile - 1, 12) ' Anschaff-/Herstellkosten ohne Zugänge dieser Periode (Zugangs-Restbuchwert der Vorperiode)
            fg_K.Item(zeile, 6) = 0                        ' Zugänge dieser Periode bei einer unterjährigen Anlage

            If zeile > 1 Then
                ' A change of calendar year in column 1 marks a period boundary. Per-year values
                ' restart there, and running sums start again from this row's amount.
                If Year(fg_K.Item(zeile, 1)) <> Year(fg_K.Item(zeile - 1, 1)) Then       ' Periodengrenze
                    fg_K.Item(zeile, 7) = 0
                Else
                    fg_K.Item(zeile, 7) = fg_K.Item(zeile - 1, 7)                        ' Buchwert-Abgang dieser Periode
                End If
            Else
                fg_K.Item(zeile, 7) = 0
            End If

            fg_K.Item(zeile, 10) = 0                   ' Zuschreibungen
            If Year(fg_K.Item(zeile, 1)) <> Year(fg_K.Item(zeile - 1, 1)) Then ' Periodengrenze
                fg_K.Item(zeile, 11) = 0
            Else
                fg_K.Item(zeile, 11) = fg_K.Item(zeile - 1, 11)               ' kumulierte Zuschreibungen in der Nutzungsdauer bis zur Vorperiode
            End If

            ' --- bei mehrperiodigem Abgang (Abgang in der Nutzungsdauer):
            '          in den Abgangsperiodenzeilen werden Abschreibung, Zuschr., kumul. Abschreibung und Restbuchwerte nach oben kopiert
            fg_K.Item(zeile, 13) = fg_K.Item(zeile - 1, 35)           ' bis zum letzten Zugang kumulierte plan. Afa
            fg_K.Item(zeile, 14) = fg_K.Item(zeile - 1, 16)           ' Teilbetrag Sonder-Abschreibung gw in der Abgangsperiode (1 oder 2 Monate AfA)
            fg_K.Item(zeile, 15) = fg_K.Item(zeile - 1, 14)           ' Sofortabschreibung wg. GWG

            fg_K.Item(zeile, 16) = 0                                  ' Teilbetrag Normale plan. Abschreibung
            ' After a balance-sheet-date row, the additions in column 29 are taken out of the
            ' carried residual value.
            If fg_K.Item(zeile - 1, 3) = "Bilanzstichtag" Then        ' gegen GLF bei mehrperiodigem Abgang
                fg_K.Item(zeile, 17) = fg_K.Item(zeile - 1, 30) - fg_K.Item(zeile - 1, 29)  ' Abgang am Anfang der Abgangsperiode!
            Else
                fg_K.Item(zeile, 17) = fg_K.Item(zeile - 1, 30)           ' Zugang plan. Restbuchwert zum Zugangsdatum (brutto SATZ mit voller Afa bei abweichendem Geschj)
            End If

            ' Column 26 is not written in this routine and is read only after this call, so keep
            ' those reads below it.
            Normal_Afa(zeile, Afa_Art, degr_AfaSatz, Last_SafaJahr, fg)      ' in die Funktion übergebenen Variablen können hier geändert werden

            If Year(fg_K.Item(zeile, 1)) <> Year(fg_K.Item(zeile - 1, 1)) Then ' Periodengrenze
                fg_K.Item(zeile, 23) = 0
            Else
                fg_K.Item(zeile, 23) = fg_K.Item(zeile - 1, 23)               ' Betrag voller Monats-Afa (wird in AbgParameter veröffentlicht)
            End If

            fg_K.Item(zeile, 24) = fg_K.Item(zeile - 1, 24)                   ' Datum "anteilige" Afa Start
            fg_K.Item(zeile, 25) = fg_K.Item(zeile - 1, 25)                   ' anteilige Monate der Nutzungsdauer

            If Year(fg_K.Item(zeile, 1)) <> Year(fg_K.Item(zeile - 1, 1)) Then ' Periodengrenze
                fg_K.Item(zeile, 27) = fg_K.Item(zeile, 26)         ' Kumulierte Sonder-AfA bis zur Vorperiode
            Else
                fg_K.Item(zeile, 27) = fg_K.Item(zeile - 1, 27) + fg_K.Item(zeile, 26)              ' Kumulierte Sonder-AfA bis zur Vorperiode
            End If

            If Year(fg_K.Item(zeile, 1)) <> Year(fg_K.Item(zeile - 1, 1)) Then ' Periodengrenze
                fg_K.Item(zeile, 29) = 0
            Else
                fg_K.Item(zeile, 29) = fg_K.Item(zeile - 1, 29)                  ' Zugänge der Nutzungsdauer bis zur Vorperiode
            End If

            fg_K.Item(zeile, 30) = fg_K.Item(zeile, 17) + fg_K.Item(zeile, 26)   ' Plan. Restbuchwert der vorh. Anlage dieser Periode am Bilanzstichtag
            fg_K.Item(zeile, 31) = 0                                             ' Teilwertabschr. (hier nicht)

            If Year(fg_K.Item(zeile, 1)) <> Year(fg_K.Item(zeile - 1, 1)) Then ' Periodengrenze
                fg_K.Item(zeile, 32) = 0
            Else
                fg_K.Item(zeile, 32) = fg_K.Item(zeile - 1, 32)         ' Zugangs-Teilwertabschreibung SU-Salden der Nutzungsd.
            End If

            fg_K.Item(zeile, 33) = fg_K.Item(zeile, 4)                  ' Teil des Abgangs, der auf den Zugänge dieser Periode entfällt

            If Year(fg_K.Item(zeile, 1)) <> Year(fg_K.Item(zeile - 1, 1)) Then ' Periodengrenze
                fg_K.Item(zeile, 34) = fg_K.Item(zeile, 4)
            Else
                fg_K.Item(zeile, 34) = fg_K.Item(zeile - 1, 34) + fg_K.Item(zeile, 4)                 ' bis zum Abgang dieser Periode kumul. Zugangs-Abgang
            End If

            fg_K.Item(zeile, 35) = fg_K.Item(zeile, 13) - fg_K.Item(zeile, 18) - fg_K.Item(zeile, 19) - fg_K.Item(zeile, 20) - fg_K.Item(zeile, 21) - fg_K.Item(zeile, 22) - fg_K.Item(zeile, 4)
            runden(fg_K.Item(zeile, 35), 2)

            ' Same difference as column 35 but without subtracting column 4, so it is the base
            ' before this disposal.
            Summe_Planm_Afa = (fg_K.Item(zeile, 13) - fg_K.Item(zeile, 18) - fg_K.Item(zeile, 19) - fg_K.Item(zeile, 20) - fg_K.Item(zeile, 21) - fg_K.Item(zeile, 22))

            ' Share of the prior residual value that goes with the disposal: disposal amount over
            ' the pre-disposal base, times last row's column 12. Example: 500 / 2000 * 1200 = 300.
            ' A zero base yields Infinity or NaN here, not an exception.
            fg_K.Item(zeile, 8) = (fg_K.Item(zeile, 4) / Summe_Planm_Afa) * fg_K.Item(zeile - 1, 12)                   ' Afa-abzug auf Abgang
            runden(fg_K.Item(zeile, 8), 2)

            Abgang_Afa_Diff = fg_K.Item(zeile, 8) - fg_K.Item(zeile, 4)

            ' Column 36 is read from this row, not carried from the previous one. A negative
            ' difference raises it: 300 - 500 = -200 adds 200.
            fg_K.Item(zeile, 36) = fg_K.Item(zeile, 36) - Abgang_Afa_Diff    ' Dieser Betrag der Abgangs-AfA, reduziert den Vorjahresbetrag der Anfangs-Zuschreibung! (nur im Jahr des Zugangs)

            If Year(fg_K.Item(zeile, 1)) <> Year(fg_K.Item(zeile - 1, 1)) Then ' Periodengrenze
                fg_K.Item(zeile, 9) = fg_K.Item(zeile, 8)
            Else
                fg_K.Item(zeile, 9) = fg_K.Item(zeile - 1, 9) + fg_K.Item(zeile, 8)     ' kumulierte AfA
            End If

            ' Example: 1200 - 300 = 900.
            fg_K.Item(zeile, 12) = fg_K.Item(zeile - 1, 12) - fg_K.Item(zeile, 8)       ' Rest-Buchwert
            ' Column 33 equals column 4, so this equals Abgang_Afa_Diff: 300 - 500 = -200 in the
            ' example.
            fg_K.Item(zeile, 37) = fg_K.Item(zeile, 8) - fg_K.Item(zeile, 33)           ' umgerechnete Abschreibung, die auf den Zugangsanteil dieses Jahres entfällt
            ' Must follow the assignment of column 30 above, which this reduces.
            fg_K.Item(zeile, 30) = fg_K.Item(zeile, 30) - fg_K.Item(zeile, 37)          ' AfA-Anteil vom Zugang dieser Periode berechnen und Restbuchwert davon kürzen

            If Year(fg_K.Item(zeile, 1)) <> Year(fg_K.Item(zeile - 1, 1)) Then ' Periodengrenze
                ' At a boundary this starts from last row's column 35, otherwise it is carried
                ' unchanged.
                fg_K.Item(zeile, 38) = fg_K.Item(zeile - 1, 35)
            Else
                fg_K.Item(zeile, 38) = fg_K.Item(zeile - 1, 38)
            End If

            fg_K.Item(zeile, 39) = fg_K.Item(zeile - 1, 39) - fg_K.Item(zeile, 8)       ' afaP Restbuchwert terminiert nach buchhalt. Regeln (durch Zuschreibungen reduziert)

        Catch ex As Exception
            ' Columns written before the failure stay in the grid, and the row is left partly
            ' filled.
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

End Module
