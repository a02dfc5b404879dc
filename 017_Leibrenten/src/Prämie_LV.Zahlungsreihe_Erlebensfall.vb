' Builds a two-row payment schedule in the grid MatrixB for one payment due only if the person
' survives, and also relabels option lists and starts an Excel export. Row 1 is a zero-payment row
' at the reference date; row 2 holds the payment at the maximum date. Each row gets a survival
' ratio from sterbetafelBerechnungen and a discount factor from days counted by ZinstagePANGV. The
' result is the cumulative present value. kumbarwert2 is written here, while kumBarwert is only
' read, so the total in L_Barwert3 depends on kumBarwert holding a value before zahlungsreiheB
' runs.
Imports C1.Win.C1FlexGrid

Imports C1.C1Pdf

Partial Public Class Prämie_LV
    Inherits System.Windows.Forms.Form

    Dim kumBarwert As Object
    ''' <summary>
    ''' Holds the running cumulative present value of this schedule; after zahlungsreiheB it equals
    ''' MatrixB(2, 19).
    ''' </summary>
    Dim kumbarwert2 As Object

    Sub zahlungsreiheB()
        Try
            Dim n1 As Integer
            Dim Diff2
            ' Row 0 is the header and rows 1 and 2 carry data; row 3 stays empty.
            MatrixB.Rows.Count = 4
            MatrixB(0, 1) = "Datum"
            MatrixB(0, 2) = "Zahlungen (+)"
            MatrixB(0, 3) = "Zahlungen (+ -)"
            MatrixB(0, 4) = "Zahlungen (- +)"
            MatrixB(0, 5) = "Zahlungen (-)"
            MatrixB(0, 6) = "Alter P1"
            MatrixB(0, 7) = "Alter P2"
            MatrixB(0, 8) = "lx (P1)"
            MatrixB(0, 9) = "lx (P2)"
            MatrixB(0, 10) = "lx(t)/lx(Stichtag)"
            MatrixB(0, 11) = "lx(t)/lx(Stichtag)"
            MatrixB(0, 12) = "P(+)"
            MatrixB(0, 13) = "P(+ -)"
            MatrixB(0, 14) = "q(t)"
            MatrixB(0, 15) = "P(-)"
            MatrixB(0, 16) = "Erwartungswert €"
            MatrixB(0, 17) = "Tage"
            MatrixB(0, 18) = "Barwert"
            MatrixB(0, 19) = "kum. Barwert"

            dat3 = Gebdatum1.Value
            dat5 = Stichtag.Value
            ' Age in completed years: months between birth and reference date divided by 12 and
            ' truncated, e.g. 485 months gives 40.42 and so 40.
            Diff2 = DateDiff("m", dat3, dat5)
            n1 = Int(Diff2 / 12)
            dat22 = Auszdatum.Value
            enddatum = Auszdatum.Value
            dat24 = enddatum
            ' The row-1 payment is 0, so its expected value and present value are 0; it only
            ' provides the starting point of the cumulative sum.
            MatrixB(1, 1) = Stichtag.Value
            MatrixB(1, 2) = 0
            dat20 = Stichtag.Value
            MatrixB(1, 3) = 0
            MatrixB(1, 4) = 0
            MatrixB(1, 5) = 0
            ' The results are read back from Al2, lx2 and SuPx after the call, so their order in
            ' the argument list matters.
            sterbetafelBerechnungen(Stichtag.Value, Gebdatum1.Value, MatrixB(1, 1), MatrixB(1, 6), Al2, lx1, lx2, SuPx, P1)
            MatrixB(1, 6) = Al2
            MatrixB(1, 8) = lx2
            'Hier Änderung von lx(t)/lx(t)
            MatrixB(1, 10) = SuPx
            MatrixB(1, 12) = MatrixB(1, 10)
            MatrixB(1, 14) = 0
            ' Column 15 is the complement of the survival ratio, i.e. the probability of not
            ' surviving to this date.
            MatrixB(1, 15) = 1 - MatrixB(1, 10)
            MatrixB(1, 16) = MatrixB(1, 2) * MatrixB(1, 10)
            zi = Zins.Value / 100
            ZinstagePANGV(Stichtag.Value, MatrixB(1, 1), Tage)
            MatrixB(1, 17) = Tage
            ' Whole 360-day years are compounded and the remaining days are added linearly; e.g.
            ' 400 days at 5 % gives Jahre 1, Tage 40, Fak = 1.05 × (1 + 40 × 0.05 / 360) ≈
            ' 1.05583.
            Jahre = Fix(Tage / 360)
            Tage = Tage - (Jahre * 360)
            Fak = (1 + zi) ^ (Jahre) * (1 + ((Tage * zi) / 360))
            MatrixB(1, 18) = MatrixB(1, 16) / Fak
            MatrixB(1, 19) = MatrixB(1, 18)
            kumbarwert2 = MatrixB(1, 19)

            ' The survival ratio of row 2 is taken at Höchstdatum, while its day count for
            ' discounting runs from Stichtag to Auszdatum.
            MatrixB(2, 1) = Höchstdatum.Value
            MatrixB(2, 2) = Betrag3.Value
            MatrixB(2, 3) = 0
            MatrixB(2, 4) = 0
            MatrixB(2, 5) = 0
            sterbetafelBerechnungen(Stichtag.Value, Gebdatum1.Value, MatrixB(2, 1), MatrixB(2, 6), Al2, lx1, lx2, SuPx, P1)
            MatrixB(2, 6) = Al2
            MatrixB(2, 8) = lx2
            'Hier Änderung von lx(t)/lx(t)
            MatrixB(2, 10) = SuPx
            MatrixB(2, 12) = MatrixB(2, 10)
            MatrixB(2, 16) = MatrixB(2, 2) * MatrixB(2, 10)
            ZinstagePANGV(Stichtag.Value, Auszdatum.Value, Tage)
            MatrixB(2, 17) = Tage
            Jahre = Fix(Tage / 360)
            Tage = Tage - (Jahre * 360)
            Fak = (1 + zi) ^ (Jahre) * (1 + ((Tage * zi) / 360))
            MatrixB(2, 18) = MatrixB(2, 16) / Fak
            ' The cumulative value adds this row's present value to the row-1 total.
            MatrixB(2, 19) = MatrixB(1, 19) + MatrixB(2, 18)
            kumbarwert2 = MatrixB(2, 19)
            L_Barwert2.Text = Format(kumbarwert2, "###,#0.00")
            ''Gesamten kumulierten Barwert ausgeben
            L_Barwert3.Text = Format(kumBarwert + kumbarwert2, "###,#0.00")

            MatrixB.Select(0, 0, 0, 0)
            MatrixB.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            ' Width 0 hides the columns for the second person and the mixed-payment variants,
            ' leaving only the first person's figures visible.
            MatrixB.Cols(0).Width = 0
            MatrixB.Cols(1).Width = 70
            MatrixB.Cols(2).Width = 85
            MatrixB.Cols(3).Width = 0
            MatrixB.Cols(4).Width = 0
            MatrixB.Cols(5).Width = 0
            MatrixB.Cols(6).Width = 55
            MatrixB.Cols(7).Width = 0
            MatrixB.Cols(8).Width = 85
            MatrixB.Cols(9).Width = 0
            MatrixB.Cols(10).Width = 85
            MatrixB.Cols(11).Width = 0
            MatrixB.Cols(12).Width = 85
            MatrixB.Cols(13).Width = 0
            MatrixB.Cols(14).Width = 0
            MatrixB.Cols(15).Width = 0
            MatrixB.Cols(16).Width = 100
            MatrixB.Cols(17).Width = 40
            MatrixB.Cols(18).Width = 100
            MatrixB.Cols(19).Width = 100
            MatrixB.Width = 830
            MatrixB.Cols(2).Format = "###,##.00"
            MatrixB.Cols(3).Format = "###,##.00"
            MatrixB.Cols(4).Format = "###,##.00"
            MatrixB.Cols(5).Format = "###,##.00"
            MatrixB.Cols(6).Format = "###,##.0000"
            MatrixB.Cols(7).Format = "###,##.0000"
            MatrixB.Cols(8).Format = "###,##.0000"
            MatrixB.Cols(9).Format = "###,##.0000"
            MatrixB.Cols(10).Format = "###,##.0000000000"
            MatrixB.Cols(11).Format = "###,##.0000000000"
            MatrixB.Cols(12).Format = "###,##.0000000000"
            MatrixB.Cols(13).Format = "###,##.0000000000"
            MatrixB.Cols(14).Format = "###,##.0000000000"
            MatrixB.Cols(15).Format = "###,##.0000000000"
            MatrixB.Cols(16).Format = "###,##.00"
            MatrixB.Cols(18).Format = "###,##.00"
            MatrixB.Cols(19).Format = "###,##.00"
        Catch ex As Exception
            ' Errors are shown in TTs instead of being raised, so the grid may stay partly filled.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Copies the chosen text from Combo10 into thirteen labels and rebuilds both option lists with
    ''' W1.Text as prefix.
    ''' </summary>
    Private Sub Combo10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo10.SelectedIndexChanged
        Try
            Dim i As Integer
            W1.Text = Combo10.Text
            W2.Text = Combo10.Text
            W3.Text = Combo10.Text
            W4.Text = Combo10.Text
            W5.Text = Combo10.Text
            W6.Text = Combo10.Text
            W7.Text = Combo10.Text
            W8.Text = Combo10.Text
            W9.Text = Combo10.Text
            W10.Text = Combo10.Text
            W11.Text = Combo10.Text
            W12.Text = Combo10.Text
            W13.Text = Combo10.Text
            ' The selected position is saved first and restored after the rebuild, so the same
            ' option stays chosen under its new label.
            i = combo6.SelectedIndex
            ' Items are removed from index 3 down to 0 so each remaining index stays valid; fewer
            ' than four items raise an exception, which ends in the message box.
            combo6.Items.RemoveAt(3)
            combo6.Items.RemoveAt(2)
            combo6.Items.RemoveAt(1)
            combo6.Items.RemoveAt(0)
            combo6.Items.Add("% der vollen Rente")
            combo6.Items.Add(W1.Text & " Fixrente (unveränderlich)")
            combo6.Items.Add(W1.Text & " Reduzierung der Rente")
            combo6.Items.Add(W1.Text & " Erhöhung der Rente")
            combo6.SelectedIndex = i
            Dim c As Integer
            c = combo6b.SelectedIndex
            combo6b.Items.RemoveAt(3)
            combo6b.Items.RemoveAt(2)
            combo6b.Items.RemoveAt(1)
            combo6b.Items.RemoveAt(0)
            combo6b.Items.Add("% der vollen Rente")
            combo6b.Items.Add(W1.Text & " Fixrente (unveränderlich)")
            combo6b.Items.Add(W1.Text & " Reduzierung der Rente")
            combo6b.Items.Add(W1.Text & " Erhöhung der Rente")
            combo6b.SelectedIndex = c
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Forwards the toolbar button click to Excel_Kurzergebnis.
    ''' </summary>
    Private Sub ToolStripExcel_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.ButtonClick
        Call Excel_Kurzergebnis()
    End Sub

End Class
