' Builds the short result table for the survival case in MatrixB and shows the total present value
' in labels, using form inputs and fields shared with the rest of the partial class.
' zahlungsreiheB fills a reference row at the key date and a payment row, weighting the payment by
' the survival ratio and discounting it with a 360-day interest factor. Combo10 relabels the W
' labels and rebuilds both payment-type combo lists with the chosen text, and the Excel button
' forwards to Excel_Kurzergebnis.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Imports C1.C1Pdf

Partial Public Class Erlebensfall
    Inherits System.Windows.Forms.Form

#Region " Zahlungsreihe Erlebensfall und Kurzergebnis "

    ''' <summary>
    ''' Needs MatrixB to have at least 20 columns, because cells up to column 19 are written. Row 1
    ''' holds the key date with a zero payment and row 2 holds the annuity payment; the running
    ''' total in column 19 ends in kumbarwert2.
    ''' </summary>
    Public Sub zahlungsreiheB()
        Dim monat As Integer
        Dim monate As Object


        Try
            ' Four rows means the header, the two data rows and one row that stays empty here.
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
            monate = DateAndTime.DateDiff("m", dat3, dat5)
            monat = Int(monate / 12)

            dat22 = Auszdatum.Value
            enddatum = Auszdatum.Value
            dat24 = enddatum

            MatrixB(1, 1) = Stichtag.Value
            MatrixB(1, 2) = 0

            dat20 = Stichtag.Value
            MatrixB(1, 3) = 0
            MatrixB(1, 4) = 0
            MatrixB(1, 5) = 0

            'Sterbewerte für P1 oder P2
            sterbetafelBerechnungen(Stichtag.Value, Gebdatum1.Value, MatrixB(1, 1), MatrixB(1, 6), Al2, lx1, lx2, SuPx, P1)
            MatrixB(1, 6) = Al2
            MatrixB(1, 8) = lx2
            MatrixB(1, 10) = SuPx
            MatrixB(1, 12) = MatrixB(1, 10)
            MatrixB(1, 14) = 0
            ' Column 15 is the complement of the survival ratio. For example, a ratio of 0.97
            ' gives 0.03.
            MatrixB(1, 15) = 1 - MatrixB(1, 10)
            ' The expected value is the payment times the survival ratio, so with the zero payment
            ' in this row it is 0 and so is its present value.
            MatrixB(1, 16) = MatrixB(1, 2) * MatrixB(1, 10)

            ' The rate is entered in percent, so 5 becomes 0.05.
            zi = Zins.Value / 100

            ZinstagePANGV(Stichtag.Value, MatrixB(1, 1), Tage)
            MatrixB(1, 17) = Tage

            ' Whole 360-day years compound, and the leftover days earn simple interest. For
            ' example, Tage = 400 and zi = 0.05 give Jahre = 1 and 40 leftover days, so Fak = 1.05
            ' * (1 + 40*0.05/360) ≈ 1.055833.
            Jahre = Fix(Tage / 360)
            Tage = Tage - Jahre * 360

            Fak = (1 + zi) ^ Jahre * (1 + (Tage * zi / 360))

            MatrixB(1, 18) = MatrixB(1, 16) / Fak
            MatrixB(1, 19) = MatrixB(1, 18)

            kumbarwert2 = MatrixB(1, 19)
            '--------------------------------------------------------
            MatrixB(2, 1) = Höchstdatum.Value
            MatrixB(2, 2) = Leibrentenbetrag
            MatrixB(2, 3) = 0
            MatrixB(2, 4) = 0
            MatrixB(2, 5) = 0

            'Sterbewerte für P1 oder P2
            sterbetafelBerechnungen(Stichtag.Value, Gebdatum1.Value, MatrixB(2, 1), MatrixB(2, 6), Al2, lx1, lx2, SuPx, P1)
            MatrixB(2, 6) = Al2
            MatrixB(2, 8) = lx2
            MatrixB(2, 10) = SuPx
            MatrixB(2, 12) = MatrixB(2, 10)
            MatrixB(2, 16) = MatrixB(2, 2) * MatrixB(2, 10)

            ' The days for the payment row run from the key date to Auszdatum, not to the
            ' Höchstdatum shown in column 1 of this row.
            ZinstagePANGV(Stichtag.Value, Auszdatum.Value, Tage)
            MatrixB(2, 17) = Tage

            Jahre = Fix(Tage / 360)
            Tage = Tage - Jahre * 360

            Fak = (1 + zi) ^ Jahre * (1 + (Tage * zi / 360))

            MatrixB(2, 18) = MatrixB(2, 16) / Fak
            ' Adds this row's present value to the row-1 total, so the cumulative value always
            ' includes the reference row.
            MatrixB(2, 19) = MatrixB(1, 19) + MatrixB(2, 18)

            kumbarwert2 = MatrixB(2, 19)

            '-----------------------------------------------------------------
            If allhilfe = 0 Then
                L_Barwert2.Text = Format(kumbarwert2, "###,#0.00")
                A_Betrag.Text = Format(Betrag3.Value, "###,#0.00")
            ElseIf allhilfe = 1 Then

                L_Barwert2.Text = Format(kumbarwert2, "###,#0.00")
                A_Betrag.Text = Format(Leibrentenbetrag, "###,#0.00")
            End If

            MatrixB.Select(0, 0, 0, 0)
            MatrixB.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            ' A width of 0 hides a column. Here that hides the key column and the split-payment,
            ' second-person and q/P(-) columns, even though some of them hold values.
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

        Catch ex As Exception : TTs.Text = ("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the selected text into every W label, then rebuilds both combo lists so their entries
    ''' carry the new prefix.
    ''' </summary>
    Private Sub Combo10_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo10.SelectedIndexChanged
        Try
            W1.Text = Combo10.Text
            W2.Text = Combo10.Text
            W3.Text = Combo10.Text
            W5.Text = Combo10.Text
            W6.Text = Combo10.Text

            Dim i As Integer

            ' Removing the items resets the selection, so the index is saved here and restored
            ' once the four new entries are added.
            i = combo6.SelectedIndex
            ' Items are removed from index 3 down to 0 so the earlier indices do not shift. With
            ' fewer than four items this throws, and the message box reports it.
            combo6.Items.RemoveAt(3)
            combo6.Items.RemoveAt(2)
            combo6.Items.RemoveAt(1)
            combo6.Items.RemoveAt(0)
            combo6.Items.Add("% der vollen Rente")
            combo6.Items.Add(W1.Text & " Fixrente (unveränderlich)")
            combo6.Items.Add(W1.Text & " Reduzierung der Rente")
            combo6.Items.Add(W1.Text & " Erhöhung der Rente")
            combo6.SelectedIndex = i

            Dim j As Integer
            j = combo6b.SelectedIndex
            combo6b.Items.RemoveAt(3)
            combo6b.Items.RemoveAt(2)
            combo6b.Items.RemoveAt(1)
            combo6b.Items.RemoveAt(0)
            combo6b.Items.Add("% der vollen Rente")
            combo6b.Items.Add(W1.Text & " Fixrente (unveränderlich)")
            combo6b.Items.Add(W1.Text & " Reduzierung der Rente")
            combo6b.Items.Add(W1.Text & " Erhöhung der Rente")
            combo6b.SelectedIndex = j

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only forwards the button click to Excel_Kurzergebnis.
    ''' </summary>
    Private Sub ToolStripExcel_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.ButtonClick
        Excel_Kurzergebnis()
    End Sub
#End Region ' Zahlungsreihe Erlebensfall und Kurzergebnis

End Class
