' Handles input and calculation for a form that compares a dealer instalment credit with paying
' cash, funded by a bank credit, in exchange for a discount. Keystroke handlers restrict the
' rate-plan grid fgH to digits and a single decimal comma, reading the typed text from the shared
' field inhalt, which is cleared whenever a cell or the grid is left. Berechnen_Click builds the
' dealer payment schedule in fg_H and gets its effective rate. It then repeatedly calls iteration,
' which copies fg_H into fg_B with an added discount payment and recomputes that rate, until a
' secant search finds the discount at which the rate equals the value in EziB. Shared fields such
' as Rabatt, eff1, eff2 and existiert carry values between the two methods.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.Math

Partial Public Class Mindestrabatt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns 1 and 2 accept only digits, Delete (127) and Backspace (8), and column 3 also
    ''' accepts a comma. The comma check reads inhalt, the text typed so far in the cell, and
    ''' rejects a comma as the first character or when inhalt already holds one, so "12,5" can be
    ''' typed but not ",5" or "1,2,3".
    ''' </summary>
    Sub fgH_KeyPressEdit(ByVal sender As Object, ByVal e As KeyPressEditEventArgs) Handles fgH.KeyPressEdit
        Try
            Dim a As Object
            Dim zeichen As Integer
            Dim length As Integer
            a = Asc(e.KeyChar)
            If e.Col = 1 Or e.Col = 2 Then
                If Not (e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or _
                    e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" _
                    Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                    e.KeyChar = ""
                End If
            ElseIf e.Col = 3 Then
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or _
                    e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or _
                    e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                ElseIf e.KeyChar = "," Then
                    If Len(inhalt) = 0 Then
                        e.Handled = True
                        e.KeyChar = ""
                        Exit Sub
                    Else
                        length = Len(inhalt)
                        For zeichen = 0 To Len(inhalt) - 1
                            If inhalt.Substring(zeichen, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = ""
                                Exit Sub
                            End If
                        Next zeichen
                    End If
                End If
            End If
            ' Every keystroke that gets this far marks the data as changed. inhalt is passed to
            ' zahl together with the key, and nothing else in this file adds to it, so the comma
            ' checks above depend on zahl keeping it current.
            datenänderung = True
            zahl(inhalt, e.KeyChar)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgH_cellleave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgH.LeaveCell
        ' Clearing the buffer for each cell stops the single-comma check from seeing text typed in
        ' the previously edited cell.
        inhalt = ""
    End Sub

    Private Sub fgH_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgH.LostFocus
        Try
            ' KeyPreview is off while the grid has focus (see gotfocus) so form-level key handling
            ' does not see edit keys, and it is restored here. The grid is then re-sorted via
            ' sortiergrid_Zahl on column 1 and the selection collapses to cell 0,0.
            KeyPreview = True
            inhalt = ""
            sortiergrid_Zahl(fgH, 1)
            fgH.Select(0, 0, 0, 0)
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub fgH_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgH.GotFocus
        KeyPreview = False
    End Sub

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click

        Try
            TabA.Focus()
            TabA.SelectedIndex = 0
            Nebenrechnung_1()
            Nebenrechnung_2()
            Dim extrazeile As Integer
            Dim Rate As Double
            Dim GesamtEZahlung As Double
            Dim r1, r2, r3 As Double
            Dim zi, zb As Double
            Dim lg1 As Double
            Kopfzeile = "Ratensparen - Endkapital" & Programmname & "     " & Dateiname
            Eingabedaten()
            datcheck()
            ' If datcheck marks the inputs invalid, the cursor is reset and ausblenden is called
            ' before any result grid is touched.
            If datok = False Then
                Me.Cursor = Cursors.Default
                ausblenden()
                Exit Sub
            End If
            fg_H.Clear()
            fg_B.Clear()
            fg_D.Clear()
            fg_EffH.Clear()
            fg_EFFB.Clear()
            fg_EffD.Clear()
            fg_H.Cols(1).DataType = GetType(System.DateTime)
            fg_B.Cols(1).DataType = GetType(System.DateTime)
            fg_D.Cols(1).DataType = GetType(System.DateTime)
            fg_EffH.Cols(1).DataType = GetType(System.DateTime)
            fg_EFFB.Cols(1).DataType = GetType(System.DateTime)
            fg_EffD.Cols(1).DataType = GetType(System.DateTime)
            extrazeile = 1
            lg1 = 1
            Dim datum_1 As Date
            Dim ZZbasis As Byte
            ' datum_1 becomes the first day of the next month: today plus one month, rebuilt as a
            ' "01.mm.yyyy" string, which needs the current culture to parse day-first dates. For
            ' example, 17 March gives 1 April.
            datum_1 = DateAdd(DateInterval.Month, 1, Today())
            datum_1 = CDate("01." & Month(datum_1) & "." & Year(datum_1))
            ZZbasis = 1
            If Combo1.SelectedIndex = 0 Then
                ' extrazeile is read from fg_H.Rows.Count before each later Zahlungsreihe call, so
                ' each series is written below the rows already present. The acquisition cost goes
                ' in negated and the down payment positive, both on datum_1.
                Zahlungsreihe(fg_H, datum_1, -AK.Value, "Anschaffungskosten", 1, 1, 1, 1, 0.0, 0.0, 0.0, 0.0, CStr(datum_1), ZZbasis, False, extrazeile, 1, 1, 0)
                extrazeile = fg_H.Rows.Count
                Zahlungsreihe(fg_H, datum_1, Anzahlung.Value, "Anzahlung", 1, 1, 1, 1, 0.0, 0.0, 0.0, 0.0, CStr(datum_1), ZZbasis, False, extrazeile, 2, 1, 0)
                ' With Combo8 at index 1 the first rate falls on the start date itself; otherwise
                ' it comes one interval later. Combo7.SelectedIndex + 1 is the interval in months
                ' throughout, so index 2 means every 3 months.
                If Combo8.SelectedIndex = 1 Then
                    datum_1 = datum_1
                Else
                    datum_1 = DateAdd(DateInterval.Month, Combo7.SelectedIndex + 1, datum_1)
                End If
                ' Each fgH row describes a block of equal rates: columns 1 and 2 are the first and
                ' last rate number, and column 3 is the amount. Rows 4 to 9 give 6 rates, so with
                ' a 1-month interval the next block starts 6 months later. Reading stops at the
                ' first row whose column 1 is empty.
                For i = 1 To fgH.Rows.Count - 1
                    If fgH.Item(i, 1) = "" Then
                        Exit For
                    Else
                        extrazeile = fg_H.Rows.Count
                        Zahlungsreihe(fg_H, datum_1, fgH.Item(i, 3), "Rate", 1 + fgH.Item(i, 2) - fgH.Item(i, 1), Combo7.SelectedIndex + 1, 1, 1, 0.0, 0.0, zi, zb, 0, ZZbasis, False, extrazeile, 3, 1, 0)
                        hi1 = (1 + CInt(fgH.Item(i, 2)) - CInt(fgH.Item(i, 1))) * (Combo7.SelectedIndex + 1)
                        datum_1 = DateAdd(DateInterval.Month, hi1, datum_1)
                    End If
                Next i
            Else
                ' For a flat-rate credit, zins is used as a monthly percentage, and it is divided
                ' by 12 first when combo3 is not at index 0.
                Dim iii As Double
                If combo3.SelectedIndex = 0 Then
                    iii = CDbl(zins.Value)
                Else
                    iii = CDbl(zins.Value / 12)
                End If
                ' Total = Kreditbedarf × (1 + monthly % × Ratenzahl / 100 + BebGeb / 100). For
                ' example, 10000 at 0.5 % with 24 rates and a 2 % fee gives 10000 + 1200 + 200 =
                ' 11400, so Rate = 475.
                GesamtEZahlung = CDbl(Kreditbedarf.Value + (iii / 100 * Ratenzahl.Value * Kreditbedarf.Value) + (Kreditbedarf.Value * BebGeb.Value / 100))
                runden(GesamtEZahlung, 2)
                Rate = CDbl(GesamtEZahlung / Ratenzahl.Value)
                runden(Rate, 2)
                ' Combo4 decides where the rounding difference goes. Index 0 keeps the
                ' cent-rounded rate and lets the last rate take the rest: a total of 1000 over 3
                ' rates gives 333.33, 333.33, 333.34. Indexes 1 and 2 round the rate up or down to
                ' a multiple of lg1 (1) and adjust the first rate; 3 and 4 do the same but adjust
                ' the last rate. Rounding up to 334 makes the first rate 1000 − 668 = 332.
                Select Case (Combo4.SelectedIndex)
                    Case 0
                        r1 = Rate
                        r2 = Rate
                        r3 = GesamtEZahlung - (Ratenzahl.Value - 1) * Rate
                        runden(r3, 2)
                    Case 1
                        hi1 = lg1 * Ceiling(Rate / lg1)
                        r2 = hi1
                        r3 = hi1
                        r1 = GesamtEZahlung - (Ratenzahl.Value - 1) * hi1
                        runden(r1, 2)
                        ' A negative remaining rate rejects the chosen rounding and highlights the
                        ' status text, and the datok check after the Select then aborts the
                        ' calculation.
                        If r1 < 0 Then
                            datok = False
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Keine zulässige Rundung der Raten. Mindestens eine Rate wird dabei negativ."
                        End If
                    Case 2
                        hi1 = lg1 * Fix(Rate / lg1)
                        r2 = hi1
                        r3 = hi1
                        r1 = GesamtEZahlung - (Ratenzahl.Value - 1) * hi1
                        runden(r1, 2)
                        If r1 < 0 Then
                            datok = False
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Keine zulässige Rundung der Raten. Mindestens eine Rate wird dabei negativ."
                        End If
                    Case 3
                        hi1 = lg1 * Ceiling(Rate / lg1)
                        r1 = hi1
                        r2 = hi1
                        r3 = GesamtEZahlung - (Ratenzahl.Value - 1) * hi1
                        runden(r3, 2)
                        If r3 < 0 Then
                            datok = False
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Keine zulässige Rundung der Raten. Mindestens eine Rate wird dabei negativ."
                        End If
                    Case 4
                        hi1 = lg1 * Fix(Rate / lg1)
                        r1 = hi1
                        r2 = hi1
                        r3 = GesamtEZahlung - (Ratenzahl.Value - 1) * hi1
                        runden(r3, 2)
                        If r3 < 0 Then
                            datok = False
                            TTs.BackColor = Color.FromArgb(255, 160, 122)
                            TTs.Text = "Keine zulässige Rundung der Raten. Mindestens eine Rate wird dabei negativ."
                        End If
                End Select
                If datok = False Then
                    Me.Cursor = Cursors.Default
                    ausblenden()
                    Exit Sub
                End If
                Zahlungsreihe(fg_H, datum_1, -AK.Value, "Anschaffungskosten", 1, 1, 1, 1, 0.0, 0.0, 0.0, 0.0, CStr(datum_1), ZZbasis, False, extrazeile, 1, 1, 0)
                extrazeile = fg_H.Rows.Count
                Zahlungsreihe(fg_H, datum_1, Anzahlung.Value, "Anzahlung", 1, 1, 1, 1, 0.0, 0.0, 0.0, 0.0, CStr(datum_1), ZZbasis, False, extrazeile, 2, 1, 0)
                If Combo8.SelectedIndex = 1 Then
                    datum_1 = datum_1
                Else
                    datum_1 = DateAdd(DateInterval.Month, Combo7.SelectedIndex + 1, datum_1)
                End If
                extrazeile = fg_H.Rows.Count
                ' The flat-rate schedule is written in three parts: the first rate r1 on datum_1,
                ' then Ratenzahl − 2 rates of r2 one interval apart, then the final rate r3.
                ' datum_2 is the date of the last middle rate, datum_1 + (Ratenzahl − 3)
                ' intervals, so 24 monthly rates put it 21 months after datum_1, and r3 follows
                ' one interval later.
                Zahlungsreihe(fg_H, datum_1, r1, "Rate", 1, 1, 1, 1, 0.0, 0.0, 0.0, 0.0, CStr(datum_1), ZZbasis, False, extrazeile, 3, 1, 0)
                datum_1 = DateAdd(DateInterval.Month, Combo7.SelectedIndex + 1, datum_1)
                extrazeile = fg_H.Rows.Count
                Dim datum_2 As Date
                datum_2 = DateAdd(DateInterval.Month, (Ratenzahl.Value - 3) * (Combo7.SelectedIndex + 1), datum_1)
                Zahlungsreihe(fg_H, datum_1, r2, "Rate", Ratenzahl.Value - 2, 1, 1, 1, 0.0, 0.0, 0.0, 0.0, CStr(datum_2), ZZbasis, False, extrazeile, 3, 1, 0)

                extrazeile = fg_H.Rows.Count
                datum_1 = DateAdd(DateInterval.Month, Combo7.SelectedIndex + 1, datum_2)
                Zahlungsreihe(fg_H, datum_1, r3, "Rate", 1, 1, 1, 1, 0.0, 0.0, 0.0, 0.0, CStr(datum_1), ZZbasis, False, extrazeile, 3, 1, 0)
            End If
            ' Sorting by date, then by column 5, fixes the order of same-date entries before
            ' effzinsglobal writes the effective rate to eff1. existiert reports whether a rate
            ' was found.
            fg_H.Cols(1).Sort = SortFlags.Ascending
            fg_H.Cols(5).Sort = SortFlags.Ascending
            fg_H.Sort(SortFlags.UseColSort, 1, 5)
            effzinsglobal(fg_H, fgVW(1, 1), fg_EffH, eff1, existiert)
            If existiert = True Then
                H_effzins.Value = Format(eff1, "##,##0.00000") & " %"
            Else
                H_effzins.Value = "--"
            End If
            Verwaltung.ComboV1.SelectedIndex = CInt(fgVW(1, 1))
            Label47.Text = "Effektivzins (" & Verwaltung.ComboV1.Text & ")"
            H_Anzahlung.Value = Anzahlung.Value
            hi1 = 0
            ' Summing column 4 from row 3 on leaves out the first two data rows, which after the
            ' sort are expected to hold the acquisition cost and the down payment, so hi1 is the
            ' total of all rates.
            For i = 3 To fg_H.Rows.Count - 1
                hi1 = hi1 + fg_H.Item(i, 4)
            Next
            H_Gesamtraten.Value = hi1
            H_Gesamtkosten.Value = H_Gesamtraten.Value + H_Anzahlung.Value

            ' The secant search looks for the discount at which the effective rate of the
            ' discounted cash schedule equals EziB. Its starting points are no discount, which
            ' gives the dealer rate eff1, and 5 % of Kreditbedarf, for example 500 for 10000.
            Ko1 = EziB.Value - eff1
            B1 = 0
            Rabatt = Kreditbedarf.Value * 0.05
            iteration()
            Ko2 = EziB.Value - eff2
            B2 = Rabatt

            Do
                ' The next guess is where the line through (B1, Ko1) and (B2, Ko2) crosses zero.
                ' B1 = 0, Ko1 = 2, B2 = 500 and Ko2 = −1 give 0 − 2 × 500 / (−3) = 333.33. The
                ' guess is rounded to cents, and then the older point is dropped.
                iterawert = B1 - Ko1 * (B2 - B1) / (Ko2 - Ko1)
                runden(iterawert, 2)
                Rabatt = iterawert
                iteration()
                If existiert = False Then
                    MsgBox("Eine Lösung existiert nicht ! Prüfen Sie ggf. Ihre Eingabedaten.", MsgBoxStyle.OkOnly, "Lösung")
                    Exit Sub
                Else
                    B1 = B2
                    Ko1 = Ko2
                    B2 = Rabatt
                    Ko2 = EziB.Value - eff2
                End If
            Loop Until Abs(Ko2 - Ko1) < 0.0001
            runden(Rabatt, 2)
            ' The final fg_B is rebuilt without the spare discount row. Instead, the discount is
            ' added to the negative acquisition cost in row 1, columns 3 and 4, so B_AK shows the
            ' cost reduced by it.
            fg_B.Clear()
            fg_B.Rows.Count = fg_H.Rows.Count
            fg_B.Cols.Count = fg_H.Cols.Count
            For i = 1 To fg_H.Rows.Count - 1
                For j = 1 To fg_H.Cols.Count - 1
                    fg_B.Item(i, j) = fg_H.Item(i, j)
                Next
            Next
            fg_B.Item(1, 3) = fg_H.Item(1, 3) + Rabatt
            fg_B.Item(1, 4) = fg_H.Item(1, 4) + Rabatt
            effzinsglobal(fg_B, fgVW(1, 1), fg_EFFB, eff2, existiert)
            Erg_Rabatt.Value = Rabatt
            ' A result of zero or below means the bank route already matches or beats the dealer
            ' rate without any discount.
            If Rabatt > 0 Then
                Hinweis.Value = "Sie benötigen mindestens einen Rabatt von " & Rabatt & " €, damit sich Barzahlung und Kreditfinanzierung über die Haubank lohnt. Sonst ist der Händlerkredit ohne Rabatt vorteilhafter."
                empfehlung = "Bankkredit wenn Rabatt > " & Rabatt & " €"
            Else
                Hinweis.Value = "Der errechnete Rabatt ist negativ. D.h.: Barzahlung und Bankkredit ist immer besser als der Händlerkredit - auch ohne jeden Rabatt!"
                empfehlung = "Bankkredit auch ohne Rabatt"
            End If
            H_AK.Value = AK.Value
            B_AK.Value = -fg_B.Item(1, 3)
            B_Gesamtraten.Value = H_Gesamtraten.Value
            B_Anzahlung.Value = H_Anzahlung.Value
            B_Gesamtkosten.Value = H_Gesamtkosten.Value
            Label55.Text = "Effektivzins (" & Verwaltung.ComboV1.Text & ")"
            B_Effzins.Value = Format(eff2, "##,##0.00000") & " %"
            einblenden()
            ergebnisdarstellung()

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the comparison schedule for the current Rabatt. fg_H is copied into fg_B, which gets
    ''' one spare row so the discount can be added as a single payment on the date of row 1,
    ''' starting at row fg_H.Rows.Count. The date basis passed here is ultimo rather than ZZbasis.
    ''' After the same sort as fg_H, effzinsglobal sets eff2 and existiert, which Berechnen_Click
    ''' reads.
    ''' </summary>
    Private Sub iteration()
        fg_B.Clear()
        fg_B.Rows.Count = fg_H.Rows.Count + 1
        fg_B.Cols.Count = fg_H.Cols.Count
        For i = 1 To fg_H.Rows.Count - 1
            For j = 1 To fg_H.Cols.Count - 1
                fg_B.Item(i, j) = fg_H.Item(i, j)
            Next
        Next
        startzeile = fg_H.Rows.Count
        Zahlungsreihe(fg_B, CDate(fg_H.Item(1, 1)), Rabatt, "Rabatt", 1, 1, 1, 1, 0.0, 0.0, 0.0, 0.0, CStr(fg_H.Item(1, 1)), ultimo, False, startzeile, 1, 1, 0)

        fg_B.Cols(1).Sort = SortFlags.Ascending
        fg_B.Cols(5).Sort = SortFlags.Ascending
        fg_B.Sort(SortFlags.UseColSort, 1, 5)
        effzinsglobal(fg_B, fgVW(1, 1), fg_EFFB, eff2, existiert)
    End Sub

End Class
