Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms


Module ZahlungsreihenachSteuern_Modul
    Sub Zahlungsreihe_nachSteuern(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgSteu As C1.Win.C1FlexGrid.C1FlexGrid,
                                  ByRef fgnST As C1.Win.C1FlexGrid.C1FlexGrid)
        Dim AnzahlZeilen As Integer, Zeile As Integer, Spalte As Integer
        Try
            'Zeilenanzahl ermitteln
            AnzahlZeilen = (fg.Rows.Count - 1) + (fgSteu.Rows.Count - 1)
            ' Header plus data rows of both grids, e.g. 10 payment rows and 5 tax years give
            ' Rows.Count 16.
            fgnST.Rows.Count = AnzahlZeilen + 1 'fester Header

            'Nach Steuergrid: den Teil der Zahlungsreihe aus fg kopieren
            For Zeile = 1 To fg.Rows.Count - 1
                For Spalte = 1 To 7
                    fgnST(Zeile, Spalte) = fg(Zeile, Spalte)
                Next Spalte
            Next Zeile

            'Teil Zahlungsreihe mit Steuerzahlungen füllen
            For Zeile = 1 To fgSteu.Rows.Count - 1 'ListZeile 1 für Header in fgSteu
                Dim ListZeile As Integer
                ' Tax rows follow the copied payment rows; year row 1 lands at index
                ' fg.Rows.Count.
                ListZeile = Zeile + (fg.Rows.Count - 1) '(neue Gesamtlistezeile(n))
                fgnST(ListZeile, 1) = Trim("31.12." & fgSteu(Zeile, 1)) 'Spalte 1: Namensdatum
                fgnST(ListZeile, 3) = -fgSteu(Zeile, 12) 'Spalte 3: überwiesene Steuer
                fgnST(ListZeile, 5) = fgSteu(Zeile, 1) 'Spalte 5: auf welches Jahr bezogen
                ' Present value equals the paid tax, without discounting.
                fgnST(ListZeile, 4) = -fgSteu(Zeile, 12) 'Spalte 4: Barwert von Spalte 3
                fgnST(ListZeile, 7) = "Steuererstattung" 'Spalte 7: Beschreibung
            Next Zeile

            fgnST.Cols(1).Sort = SortFlags.Ascending
            ' Whole rows move, keyed on column 1 only.
            fgnST.Sort(SortFlags.UseColSort, 1, 1)

        Catch ex As Exception
            ' On failure fgnST may stay partly filled.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
End Module
