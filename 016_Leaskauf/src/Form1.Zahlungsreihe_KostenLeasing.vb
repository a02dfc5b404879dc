' Turns the rows of the leasing-cost grid fgLKost into a dated payment schedule in fgKZL, then
' totals that schedule per calendar year into fgKLJahr. For each cost row it works out a cash
' amount (Liquidität) and an expense amount (Aufwand) from the VAT mode, the VAT rate and the
' private share, and passes them to Kostentermine. Any exception is shown as text in TTs instead
' of being raised.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub Zahlungsreihe_KostenLeasing()
        Dim Zahlungsweise, aa As String
        Try
            fgKZL.Clear()
            fgKLJahr.Clear()
            fgKZL.Cols(1).DataType = GetType(Date)
            fgKZL(0, 2) = "Betrag"
            fgKZL(0, 3) = "GuV"
            fgKZL(0, 4) = "Liquidität"
            startzeile = 0
            If Len(fgLKost(1, 1)) > 0 Then
                For i = 1 To fgLKost.Rows.Count - 1
                    ' The first cost row writes from grid row 1. Later rows start at fgKZL's
                    ' current row count, so their dates follow those already written.
                    If i = 1 Then
                        startzeile = 1
                    Else
                        startzeile = fgKZL.Rows.Count
                    End If
                    ' Reading stops at the first row without an amount or a valid date, so rows
                    ' after it are ignored.
                    If Not (Len(fgLKost(i, 2)) > 0 And IsDate(fgLKost(i, 1))) Then
                        Exit For
                    End If
                    ' Costs dated after Afa_Ende are skipped, but the loop goes on.
                    If CDate(fgLKost(i, 1)) <= Afa_Ende Then
                        Zahlungsweise = Trim(Mid(fgLKost(i, 3), 1, 2))
                        If fgLKost(i, 5) = "Netto" Then
                            ' With check5 set, only the private share gets VAT. Example: net 100,
                            ' 20% private, 19% VAT gives Aufwand 80, hi2 3.8 and Liquidität 103.8.
                            ' Without check5 the result is Liquidität 119 and Aufwand 95.2.
                            If check5.Checked Then
                                aa = fgLKost(i, 2)
                                Aufwand = fgLKost(i, 2) * (1 - Privat_Proz.Value / 100)
                                hi2 = (CDbl(aa) - Aufwand) * (USt_Satz.Value / 100)
                                Liquidität = CDbl(aa) + hi2
                            Else
                                Liquidität = (1 + USt_Satz.Value / 100) * fgLKost(i, 2)
                                Aufwand = (1 + USt_Satz.Value / 100) * fgLKost(i, 2) * (1 - Privat_Proz.Value / 100)
                            End If
                        ElseIf fgLKost(i, 5) = "Brutto" Then
                            If check5.Checked Then
                                ' A gross amount is first reduced to net by dividing by 1 plus the
                                ' rate, then handled as in the net case.
                                aa = 1 / (1 + USt_Satz.Value / 100) * fgLKost(i, 2)
                                Aufwand = 1 / (1 + USt_Satz.Value / 100) * fgLKost(i, 2) * (1 - Privat_Proz.Value / 100)
                                hi2 = (CDbl(aa) - Aufwand) * (USt_Satz.Value / 100)
                                Liquidität = CDbl(aa) + hi2
                            Else
                                Liquidität = fgLKost(i, 2)
                                Aufwand = fgLKost(i, 2) * (1 - Privat_Proz.Value / 100)
                            End If
                        ElseIf fgLKost(i, 5) = "ohne USt" Then
                            Liquidität = fgLKost(i, 2)
                            Aufwand = fgLKost(i, 2) * (1 - Privat_Proz.Value / 100)
                        End If

                        ' "Ei" or an empty interval code gives a single date. Other codes are
                        ' passed as abst with Afa_Ende as the end, and an empty column 4 is sent
                        ' as 0.
                        If Zahlungsweise = "Ei" Or Zahlungsweise = "" Then
                            Kostentermine(fgKZL, fgLKost(i, 1), fgLKost(i, 5), CDbl(fgLKost(i, 2)), Liquidität, Aufwand, 5, 1, 1, 1, "", 1, startzeile)
                        Else
                            abst = Trim(Mid(fgLKost(i, 3), 1, 2))
                            If fgLKost(i, 4) = "" Or fgLKost(i, 4) = "0" Then
                                Kostentermine(fgKZL, fgLKost(i, 1), fgLKost(i, 5), CDbl(fgLKost(i, 2)), Liquidität, Aufwand, 5, 0, abst, 1, Afa_Ende, 1, startzeile)
                            Else
                                Kostentermine(fgKZL, fgLKost(i, 1), fgLKost(i, 5), CDbl(fgLKost(i, 2)), Liquidität, Aufwand, 5, fgLKost(i, 4), abst, 1, Afa_Ende, 1, startzeile)
                            End If
                        End If
                    End If
                Next
                sortiergrid(fgKZL, 1)
            End If

            ' Preallocates 200 rows, which are trimmed to j+1 once the totals are done.
            fgKLJahr.Rows.Count = 200
            fgKLJahr(0, 1) = "Jahr"
            fgKLJahr(0, 2) = "Betrag"
            If fgKZL.Rows.Count > 1 AndAlso IsDate(fgKZL(1, 1)) Then
                fgKLJahr(1, 1) = Year(fgKZL(1, 1))
                fgKLJahr(1, 2) = fgKZL(1, 3)
            End If
            j = 1
            For i = 2 To fgKZL.Rows.Count - 1

                ' Rows are compared with the previous row, so each year is summed only while its
                ' rows are adjacent. The yearly total adds column 3, GuV.
                If (Year(fgKZL(i, 1)) = Year(fgKZL(i - 1, 1))) Then
                    fgKLJahr(j, 1) = Year(fgKZL(i, 1))
                    fgKLJahr(j, 2) = fgKLJahr(j, 2) + fgKZL(i, 3)
                Else
                    j = j + 1
                    fgKLJahr(j, 1) = Year(fgKZL(i, 1))
                    fgKLJahr(j, 2) = fgKZL(i, 3)
                End If
            Next
            fgKLJahr.Rows.Count = j + 1
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

End Class
