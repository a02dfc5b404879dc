' Computes, for one or more unit columns of fg1 and a total column 10, the income, costs,
' expenses, carried losses and the share of debt interest that may be deducted. rechnen_MU first
' clears the total cells it builds with +=, then runs several passes over the odd columns from 11
' to l_zeile. Later passes read per-column and total values that earlier passes wrote, so the
' passes must keep their order. A final block derives the percentage of uncovered debt and the
' deductible interest from the column 10 totals, choosing its formula by Combo2 and
' combo2_Aktuell.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Rechenfunktionen"


    ''' <summary>
    ''' Any exception stops the remaining passes and shows a message box, so cells written before
    ''' the failure keep their new values while later cells keep their old ones.
    ''' </summary>
    Private Sub rechnen_MU()
        Dim l_zeile As Integer
        Dim schuldenzins As Double
        Dim dif As Double
        Try
            ' Unit columns are 11, 13, 15 and so on; SelectedIndex 0 gives l_zeile 11 (one column)
            ' and index 2 gives 15 (three columns). An index of -1 gives 9, and every loop then
            ' runs zero times.
            l_zeile = 9 + (combo1.SelectedIndex + 1) * 2
            ' Only totals built with += are reset; row 51 of column 10 is not cleared and is read
            ' later as an input, while rows 57 to 80 of column 10 are assigned outright.
            fg1(10, 10) = 0
            fg1(11, 10) = 0
            fg1(12, 10) = 0
            fg1(13, 10) = 0

            fg1(15, 10) = 0
            fg1(16, 10) = 0
            fg1(17, 10) = 0
            fg1(18, 10) = 0

            fg1(20, 10) = 0
            fg1(21, 10) = 0

            fg1(24, 10) = 0
            fg1(25, 10) = 0

            fg1(28, 10) = 0
            fg1(29, 10) = 0

            fg1(31, 10) = 0

            For j = 33 To 42
                fg1(j, 10) = 0
            Next
            fg1(46, 10) = 0
            fg1(47, 10) = 0
            fg1(49, 10) = 0
            fg1(50, 10) = 0
            fg1(54, 10) = 0
            fg1(65, 10) = 0
            fg1(66, 10) = 0

            For i = 11 To l_zeile Step 2
                fg1(10, 10) += fg1(10, i)     ' Mieteinnahmen
                fg1(11, 10) += fg1(11, i)     ' Einnahmen aus Fr_Ferienwohn
                fg1(12, 10) += fg1(12, i)     ' Einnahmen aus Ferienwohnung
                fg1(13, i) = fg1(10, i) + fg1(11, i) + fg1(12, i)
                fg1(13, 10) += fg1(13, i)     ' gesamte Einnahmen

                fg1(15, 10) += fg1(15, i)
                fg1(16, 10) += fg1(16, i)     ' Kosten fremdgen. Ferienwohn.
                fg1(17, 10) += fg1(17, i)     ' Kosten eigengen. Ferienwohn.
                fg1(18, i) = fg1(15, i) + fg1(16, i) + fg1(17, i)
                fg1(18, 10) += fg1(18, i)     ' Kosten gesamt

                fg1(20, 10) += fg1(20, i)
                fg1(21, 10) += fg1(21, i)

                fg1(24, 10) += fg1(24, i)
                fg1(25, 10) += fg1(25, i)

                fg1(28, 10) += fg1(28, i)
                fg1(29, 10) += fg1(29, i)

                fg1(22, i) = fg1(20, i) + fg1(21, i)        ' Zzgl.Grundst.Kosten
                fg1(26, i) = fg1(24, i) + fg1(25, i)        ' Zzgl.Grundst.Kosten
                fg1(30, i) = fg1(28, i) + fg1(29, i)        ' Zzgl.Grundst.Kosten
                fg1(31, i) = fg1(22, i) + fg1(26, i) + fg1(30, i)  ' Summe

                ' A negative expense sum becomes a positive amount in row 37 and the sum is
                ' clamped, e.g. -300 gives row 37 = 300 and row 31 = 0.
                If fg1(31, i) < 0 Then
                    fg1(37, i) = -fg1(31, i)  ' Verz. Werbungskosten
                    fg1(31, i) = 0
                Else
                    fg1(37, i) = 0
                End If

                ' These totals must be complete before the fourth pass, which uses them as the
                ' divisor for each column's share.
                fg1(46, 10) += fg1(46, i)
                fg1(47, 10) += fg1(47, i)
                fg1(49, 10) += fg1(49, i)
                fg1(50, 10) += fg1(50, i)
                fg1(65, 10) += fg1(65, i)
                fg1(66, 10) += fg1(66, i)
            Next

            For i = 11 To l_zeile Step 2
                ' Row 31 is totalled only after the first pass has clamped each column's value.
                fg1(31, 10) += fg1(31, i)     ' Summe Werbungskosten
                ' Income minus direct costs minus the clamped expense sum; a negative result is
                ' moved to row 35 in the next pass.
                fg1(33, i) = fg1(13, i) - fg1(18, i) - fg1(31, i)
            Next

            For i = 11 To l_zeile Step 2
                If fg1(33, i) < 0 Then
                    fg1(35, i) = -fg1(33, i)
                    fg1(33, i) = 0
                Else
                    fg1(35, i) = 0
                End If

                ' Row 36 enters dif when the Combo2 index is below 2, and otherwise only when
                ' combo2_Aktuell is nonzero.
                If Combo2.SelectedIndex < 2 Then
                    dif = fg1(35, i) + fg1(36, i) - fg1(37, i) - fg1(38, i)
                Else
                    If combo2_Aktuell = 0 Then
                        dif = fg1(35, i) - fg1(37, i) - fg1(38, i)
                    Else
                        dif = fg1(35, i) + fg1(36, i) - fg1(37, i) - fg1(38, i)
                    End If
                End If

                ' A negative dif goes to row 39 and row 41 takes rows 33 plus 34, floored at zero.
                ' Otherwise dif is subtracted: with 0, 500 and dif 200, row 41 gets 300; with dif
                ' 800 the -300 becomes 300 in row 40.
                If dif < 0 Then
                    fg1(39, i) = -dif
                    fg1(40, i) = 0
                    If fg1(33, i) + fg1(34, i) > 0 Then
                        fg1(41, i) = fg1(33, i) + fg1(34, i)
                    Else
                        fg1(41, i) = 0
                    End If
                Else
                    fg1(39, i) = 0
                    schuldenzins = fg1(33, i) + fg1(34, i) - dif
                    If schuldenzins > 0 Then
                        fg1(41, i) = schuldenzins
                        fg1(40, i) = 0
                    Else
                        fg1(40, i) = -schuldenzins       ' Verlustübertrag
                        fg1(41, i) = 0
                    End If
                End If

            Next

            For i = 11 To l_zeile Step 2

                fg1(42, i) = 0.06 * fg1(41, i)  '6% der Schulden

                ' Each column's percentage of the net total of rows 46+47-49-50; a column net of
                ' 2000 out of 8000 gives 25. A zero or negative total gives 0 and skips the
                ' division.
                nenner = fg1(46, 10) + fg1(47, 10) - fg1(49, 10) - fg1(50, 10)
                If nenner > 0 Then
                    fg1(53, i) = 100 * ((fg1(46, i) + fg1(47, i) - fg1(49, i) - fg1(50, i)) / nenner)
                Else
                    fg1(53, i) = 0
                End If

                ' The column's part of the amount in row 51 of column 10, which this method reads
                ' but never resets.
                fg1(51, i) = fg1(53, i) * fg1(51, 10) / 100

                fg1(52, i) = fg1(46, i) + fg1(47, i) - fg1(49, i) - fg1(50, i) - fg1(51, i)

                ' Geringere Kreditzinsen

                If fg1(42, i) < fg1(52, i) Then
                    ' Row 54 takes the smaller of the 6% figure and the row 52 remainder, never
                    ' below zero; 600 and 450 give 450.
                    nabz_Schuldzinsen = fg1(42, i)
                Else
                    nabz_Schuldzinsen = fg1(52, i)
                End If
                If nabz_Schuldzinsen < 0 Then nabz_Schuldzinsen = 0
                fg1(54, i) = nabz_Schuldzinsen
                fg1(54, 10) += fg1(54, i)   ' Summe

                fg1(57, i) = fg1(22, i)
                fg1(58, i) = fg1(26, i)
                fg1(59, i) = fg1(30, i)
                fg1(60, i) = fg1(54, i)
                fg1(61, i) = fg1(57, i) + fg1(58, i) + fg1(59, i) + fg1(60, i)
            Next
            ' Summary totals are rebuilt from the input totals of rows 20 to 29 rather than from
            ' the per-column rows 22, 26 and 30.
            fg1(57, 10) = fg1(20, 10) + fg1(21, 10)
            fg1(58, 10) = fg1(24, 10) + fg1(25, 10)
            fg1(59, 10) = fg1(28, 10) + fg1(29, 10)
            fg1(60, 10) = fg1(54, 10)
            fg1(61, 10) = fg1(57, 10) + fg1(58, 10) + fg1(59, 10) + fg1(60, 10)

            fg1(69, 10) = fg1(65, 10) + fg1(66, 10)
            fg1(70, 10) = fg1(46, 10) + fg1(47, 10)
            fg1(71, 10) = fg1(49, 10) + fg1(50, 10)
            fg1(68, 10) = fg1(70, 10) - fg1(69, 10)
            fg1(72, 10) = fg1(70, 10) - fg1(71, 10)
            fg1(73, 10) = fg1(54, 10)                  ' Geringe Schuldzinsen
            fg1(74, 10) = fg1(72, 10) - fg1(73, 10)    ' Ungedeckte Schulden
            ' This branch applies the percentage to row 72 and clears row 80. The other branch
            ' applies it to row 69 minus row 71 and puts half of row 79 into row 80.
            If combo2_Aktuell >= 9 Then
                If fg1(72, 10) <> 0 Then
                    ' Row 74 as a percentage of row 72; 72 = 10000 and 74 = 4000 give 40. A zero
                    ' row 72 yields 0 instead of dividing.
                    fg1(75, 10) = 100 * (fg1(74, 10) / fg1(72, 10))  ' Ungedeckte Schulden in %
                Else
                    fg1(75, 10) = 0
                End If
                fg1(77, 10) = fg1(71, 10)
                hi1 = fg1(75, 10)   ' Ungedeckte Schulden in %
                runden(hi1, 2)
                ' The label in column 1 shows hi1 after the call to runden, and row 78's value
                ' uses the same hi1.
                fg1(78, 1) = "+ abziehbare Schuldzinsen (" & hi1 & "%  * " & fg1(72, 10) & " )"
                fg1(78, 10) = hi1 * fg1(72, 10) / 100
                If fg1(78, 10) < 0 Then fg1(78, 10) = 0
                fg1(79, 10) = fg1(77, 10) + fg1(78, 10)
                fg1(80, 10) = 0
            Else
                If fg1(72, 10) <> 0 Then
                    fg1(75, 10) = 100 * (fg1(74, 10) / fg1(72, 10))  ' Ungedeckte Schulden in %
                Else
                    fg1(75, 10) = 0
                End If
                fg1(77, 10) = fg1(71, 10)
                hi1 = fg1(75, 10)   ' Ungedeckte Schulden in %
                runden(hi1, 2)
                ' Subtraction binds more tightly than &, so the label shows the single difference
                ' of rows 69 and 71.
                fg1(78, 1) = "+ abziehbare Schuldzinsen (" & hi1 & "%  * " & fg1(69, 10) - fg1(71, 10) & " )"
                fg1(78, 10) = (fg1(69, 10) - fg1(71, 10)) * (hi1 / 100)
                If fg1(78, 10) < 0 Then fg1(78, 10) = 0
                fg1(79, 10) = fg1(77, 10) + fg1(78, 10)
                fg1(80, 10) = 0.5 * fg1(79, 10)
            End If

            For i = 11 To l_zeile Step 2
                ' Rows 33 to 42 are totalled only now, after the third and fourth passes have
                ' written them for every column.
                fg1(33, 10) += fg1(33, i)
                fg1(34, 10) += fg1(34, i)
                fg1(35, 10) += fg1(35, i)
                fg1(36, 10) += fg1(36, i)
                fg1(37, 10) += fg1(37, i)
                fg1(38, 10) += fg1(38, i)
                fg1(39, 10) += fg1(39, i)
                fg1(40, 10) += fg1(40, i)
                fg1(41, 10) += fg1(41, i)
                fg1(42, 10) += fg1(42, i)
            Next

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

#End Region


End Class
