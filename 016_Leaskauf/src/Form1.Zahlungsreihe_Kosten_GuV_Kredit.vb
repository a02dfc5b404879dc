' Builds two result grids for a leasing-versus-purchase comparison. Zahlungsreihe_Kosten expands
' the cost entries in fgKKost into dated payment rows in fgKZ, then sums them per year into
' fgKJahr. GuV_Kredit then builds a yearly profit-and-loss table for credit financing in fgGuV_K.
' It takes interest from fgRAP or fgD, depreciation from fgAfa, and costs from fgKJahr. Because
' GuV_Kredit reads fgKJahr, Zahlungsreihe_Kosten must run first. Both write errors to TTs instead
' of rethrowing.
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Kostentermintabelle erstellen"
    Private Sub Zahlungsreihe_Kosten()
        Dim Datum As String
        Dim Kostenart As String

        Try

            fgKZ.Clear()
            fgKJahr.Clear()
            fgKZ.Cols(1).DataType = GetType(DateTime)

            fgKZ(0, 2) = "Betrag"
            fgKZ(0, 3) = "GuV"
            fgKZ(0, 4) = "Liquidität"
            startzeile = 0
            ' Cost rows are read only when the first entry has a date. Reading stops at the first
            ' row whose amount is empty or whose date is invalid.
            If Len(fgKKost(1, 1)) > 0 Then
                For i = 1 To fgKKost.Rows.Count - 1
                    ' The first entry is written from row 1. Each later entry is appended at the
                    ' grid's current row count.
                    If i = 1 Then
                        startzeile = 1
                    Else
                        startzeile = fgKZ.Rows.Count
                    End If
                    If Len(fgKKost(i, 2)) > 0 And IsDate(fgKKost(i, 1)) = True Then
                        ' Costs dated after Afa_Ende are skipped, but the loop still continues
                        ' with the next row.
                        If CDate(fgKKost(i, 1)) <= Afa_Ende Then
                            Kostenart = Trim(Mid(fgKKost(i, 3), 1, 2))
                            If fgKKost(i, 5) = "Netto" Then
                                ' With check5 set, only the private share carries VAT as an extra
                                ' cash cost. For example, 1000 net with 20% private use and 19%
                                ' VAT gives an expense of 800, extra VAT of 200*0.19=38, and a
                                ' cash outflow of 1038.
                                If check5.Checked = True Then
                                    Datum = fgKKost(i, 2)
                                    Aufwand = (fgKKost(i, 2) * (1 - (Privat_Proz.Value / 100)))

                                    hi2 = ((Datum - Aufwand) * (USt_Satz.Value / 100))
                                    Liquidität = (Datum + hi2)
                                Else
                                    ' Without check5, the gross amount is both the cash outflow
                                    ' and the basis for the expense. For example, 1000 net at 19%
                                    ' gives 1190 cash and an expense of 1190*0.8=952.
                                    Liquidität = (1 + (USt_Satz.Value / 100)) * fgKKost(i, 2)
                                    Aufwand = (1 + (USt_Satz.Value / 100)) * fgKKost(i, 2) * (1 - (Privat_Proz.Value / 100))
                                End If
                            ElseIf fgKKost(i, 5) = "Brutto" Then
                                If check5.Checked = True Then
                                    ' The gross amount is first converted to net, then treated
                                    ' like the Netto case above.
                                    Datum = ((1 / (1 + (USt_Satz.Value / 100))) * fgKKost(i, 2))
                                    Aufwand = (1 / (1 + (USt_Satz.Value / 100))) * fgKKost(i, 2) * (1 - (Privat_Proz.Value / 100))
                                    hi2 = ((Datum - Aufwand) * (USt_Satz.Value / 100))
                                    Liquidität = (Datum + hi2)
                                Else
                                    Liquidität = fgKKost(i, 2)
                                    Aufwand = (fgKKost(i, 2) * (1 - (Privat_Proz.Value / 100)))
                                End If
                            ElseIf fgKKost(i, 5) = "ohne USt" Then
                                Liquidität = fgKKost(i, 2)
                                Aufwand = (fgKKost(i, 2) * (1 - (Privat_Proz.Value / 100)))
                            End If

                            ' Both the cost type "Ei" and an empty type produce a single booking
                            ' with no end date.
                            If Kostenart = "Ei" Or Kostenart = "" Then
                                Kostentermine(fgKZ, fgKKost(i, 1), fgKKost(i, 5), fgKKost(i, 2), Liquidität, Aufwand, 5, 1, 1, 1, "", 1, startzeile)
                            Else

                                ' For recurring costs, the same two leading characters of column 3
                                ' give the interval in months. Payments are repeated up to
                                ' Afa_Ende.
                                abst = Trim(Mid(fgKKost(i, 3), 1, 2)) ' Monate der Abstände zwischen den Zahlungen
                                If fgKKost(i, 4) = "" Or fgKKost(i, 4) = "0" Then '  Wenn kein Prozentsatz eingegeben wird,dann gilt der gesamte Betrag
                                    Kostentermine(fgKZ, fgKKost(i, 1), fgKKost(i, 5), fgKKost(i, 2), Liquidität, Aufwand, 5, 0, abst, 1, Afa_Ende, 1, startzeile)
                                Else
                                    Kostentermine(fgKZ, fgKKost(i, 1), fgKKost(i, 5), fgKKost(i, 2), Liquidität, Aufwand, 5, fgKKost(i, 4), abst, 1, Afa_Ende, 1, startzeile)
                                End If


                            End If
                        End If
                    Else
                        Exit For
                    End If

                Next
                sortiergrid(fgKZ, 1)
            End If


            fgKJahr.Rows.Count = 200

            fgKJahr(0, 1) = "Jahr"
            fgKJahr(0, 2) = "Betrag"

            ' The yearly grouping only merges neighbouring rows, so it relies on fgKZ being
            ' ordered by the date in column 1. Example: rows from 2020, 2020 and 2021 with values
            ' 100, 50 and 30 give 2020=150 and 2021=30.
            If fgKZ.Rows.Count > 1 AndAlso IsDate(fgKZ(1, 1)) = True Then
                fgKJahr(1, 1) = Year(fgKZ(1, 1))
                fgKJahr(1, 2) = fgKZ(1, 3)

            End If
            j = 1

            For i = 2 To fgKZ.Rows.Count - 1

                If Year(fgKZ(i, 1)) = Year(fgKZ(i - 1, 1)) Then
                    fgKJahr(j, 1) = Year(fgKZ(i, 1))
                    fgKJahr(j, 2) = fgKJahr(j, 2) + fgKZ(i, 3)

                Else
                    j = j + 1
                    fgKJahr(j, 1) = Year(fgKZ(i, 1))
                    fgKJahr(j, 2) = fgKZ(i, 3)

                End If

            Next
            ' The 200 preallocated rows are cut back to the years actually filled.
            fgKJahr.Rows.Count = j + 1

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            Exit Try
        End Try
    End Sub
#End Region
#Region "Gewinn und Verlust Rechnung"
    ''' <summary>
    ''' Builds one row per year, from the year of AK_Datum through the year of Afa_Ende. The last
    ''' column holds the negated sum of all charges, with credits deducted.
    ''' </summary>
    Private Sub GuV_Kredit()
        Dim i1, x As Integer
        Dim Spalte As Integer
        Try
            fgGuV_K.Clear()
            fgGuV_K.Cols.Count = 30

            fgGuV_K(0, 1) = "Jahr"
            fgGuV_K(0, 2) = "Zinsaufwand"
            fgGuV_K(0, 3) = "Afa"

            fgGuV_K(0, 5) = "Inv-Zuschuss"
            fgGuV_K(0, 6) = "Kosten"
            fgGuV_K(0, 7) = "Buchverlust"
            fgGuV_K(0, 8) = ""
            fgGuV_K(0, 9) = "Ergebnis Inv."

            fgGuV_K.Rows.Count = 200

            ' Columns 0 and 1 keep the default format, so the year column is not shown as
            ' currency.
            For i = 2 To fgGuV_K.Cols.Count - 1
                fgGuV_K.Cols(i).Format = "##,##0.00"
                fgGuV_K.Cols(i).Width = 70
            Next
            fgGuV_K.Cols(0).Width = 70

            i1 = 1
            fgGuV_K(1, 1) = Year(AK_Datum.Value)
            ' The investment subsidy is booked only in the first year.
            If combo6.SelectedIndex = 1 Then
                fgGuV_K(1, 5) = InvZuschuss.Value
            End If
            If Co1.SelectedIndex <> 3 Then
                Spalte = 10
            Else
                Spalte = 5
            End If

            While True

                ' The interest source depends on the settings. It comes from column Spalte of
                ' fgRAP, or from columns 15+7 of fgD. Either way, it is reduced by the private
                ' share. If several rows match a year, the last one wins.
                If Co1.SelectedIndex = 3 Or rb5.Checked = True Then

                    For x = 1 To fgRAP.Rows.Count - 1
                        If Year(fgRAP(x, 1)) = fgGuV_K(i1, 1) Then
                            fgGuV_K(i1, 2) = (fgRAP(x, Spalte) * (1 - (Privat_Proz.Value / 100)))
                        End If
                    Next
                Else

                    For x = 1 To fgD.Rows.Count - 1
                        If fgD(x, 2) = fgGuV_K(i1, 1) Then
                            fgGuV_K(i1, 2) = ((fgD(x, 15) + fgD(x, 7)) * (1 - (Privat_Proz.Value / 100)))
                        End If
                    Next

                End If

                For x = 1 To fgAfa.Rows.Count - 1

                    If Year(fgAfa(x, 1)) = fgGuV_K(i1, 1) Then
                        If combo18.SelectedIndex = 1 Then
                            fgGuV_K(i1, 3) = (fgAfa(x, 3) + fgAfa(x, 4))
                        Else

                            ' Outside combo18 index 1, the private share of the fgSchAfa amount in
                            ' the same row index is deducted from depreciation.
                            fgGuV_K(i1, 3) = ((fgAfa(x, 4) + fgAfa(x, 3)) - (fgSchAfa(x, 3) * (Privat_Proz.Value / 100)))

                        End If
                    End If
                Next
                For x = 1 To fgKJahr.Rows.Count - 1

                    If fgKJahr(x, 1) = fgGuV_K(i1, 1) Then
                        fgGuV_K(i1, 6) = fgKJahr(x, 2)
                    End If

                Next

                ' The book loss is recorded only in the final depreciation year, as book value
                ' minus sale proceeds.
                If fgGuV_K(i1, 1) = Year(Afa_Ende) Then
                    fgGuV_K(i1, 7) = Buchwert - Betr_Veräusserungserlös
                End If
                ' The loop ends only on reaching the year of Afa_Ende. If that year lies before
                ' the start year, the row index runs past the 200 rows and the exception is caught
                ' below.
                If fgGuV_K(i1, 1) = Year(Afa_Ende) Then Exit While
                i1 = i1 + 1
                fgGuV_K(i1, 1) = fgGuV_K(i1 - 1, 1) + 1
            End While


            fgGuV_K.Rows.Count = i1 + 1
            For i = 1 To fgGuV_K.Rows.Count - 1


                ' Column 4 is subtracted but is not filled here. Example: interest 500,
                ' depreciation 2000, costs 300 and no subsidy or loss give -2800.
                fgGuV_K(i, 9) = -(fgGuV_K(i, 2) + fgGuV_K(i, 3) - fgGuV_K(i, 4) - fgGuV_K(i, 5) + fgGuV_K(i, 6) + fgGuV_K(i, 7))

            Next

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
            Exit Try
        End Try
    End Sub

#End Region
End Class
