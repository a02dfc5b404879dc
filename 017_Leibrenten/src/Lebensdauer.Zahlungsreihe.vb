' Builds a month-by-month survival table in MatrixB and uses its summed survival probabilities to
' set the expected remaining lifetime in months (Mon) and years (JA) and an estimated date
' (Todesdatum). zahlungsreiheC calls sterbetafelBerechnungen once per month and keeps a running
' sum in kumBarwert; Mon, JA and Todesdatum are set only after the loop ends. The other handlers
' store combo choices in form fields (abst, Kuda), relabel two option lists with the chosen unit
' text, and export fgG to Excel after building header and footer text from flags in fgVW.
Imports System.Data.OleDb
Imports C1.C1Excel
Imports C1.Win.C1Excel
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid


Partial Public Class Lebensdauer
    Inherits System.Windows.Forms.Form

#Region " Variablen Definition"

#End Region

    Private Sub zahlungsreiheC()
        MatrixB.Clear()
        ' Enough rows for 116 years of months (12 * 116 - 1 = 1391), with row 0 as the header row.
        ' Rows.Count is cut back to the filled rows after the loop.
        MatrixB.Rows.Count = 12 * (115 + 1) - 1
        MatrixB.Cols.Count = 20
        Dim x As Integer
        Dim a1, a2, a3
        Dim datum

        Try
            MatrixB(0, 1) = "Datum"
            MatrixB(0, 6) = "Alter"
            MatrixB(0, 8) = "Überlebende von 100.000"
            MatrixB(0, 10) = "Überlebenswahrscheinlichkeit"
            MatrixB(0, 11) = "kum. Wahrscheinlichkeit"
            Dim nxtdat As Date
            dat3 = Gebdatum1.Value
            dat5 = Stichtag.Value
            nxtdat = DateAdd("m", 1, Stichtag.Value)
            datum = DateDiff("m", dat3, dat5)
            x = Int(datum / 12)
            ' Birth date plus 115 years is the last date the table may reach.
            enddatum = DateAdd("m", 12 * 115, dat3)
            dat24 = enddatum
            Leibrentenbetrag = 1
            MatrixB(1, 1) = nxtdat
            dat20 = nxtdat
            ' The first row is the month after Stichtag. sterbetafelBerechnungen returns age,
            ' survivors and survival probability through Al2, lx2 and SuPx, and the running sum
            ' starts from that first probability.
            sterbetafelBerechnungen(Stichtag.Value, Gebdatum1.Value, MatrixB(1, 1), MatrixB(1, 6), Al2, lx1, lx2, SuPx, P1)
            MatrixB(1, 6) = Al2
            MatrixB(1, 8) = lx2
            MatrixB(1, 10) = SuPx : kumBarwert = MatrixB(1, 10)
            MatrixB(1, 11) = kumBarwert
            Hidat1 = nxtdat
            datensatz = 1
            Tagwert = Trim(Hidat1)
            ' Tagwert keeps the first payment day as two-digit text. Later months then return to
            ' that day even after a short month has pulled Hidat1 back to an earlier day.
            If Hidat1.Day >= 10 Then
                Tagwert = Hidat1.Day
            Else
                Tagwert = Trim("0" & Hidat1.Day)
            End If
            anz = 0
            Dynstufen = 0
            Betragneu = Leibrentenbetrag
label286:
            ' datensatz is raised before the row is written, so it is always the row index of the
            ' current month.
            datensatz = datensatz + 1
            anz = anz + 1
            Hidat1 = DateAdd("m", 1, Hidat1)
            ' Joins the kept day with the date text after its first two characters, which is the
            ' ".MM.yyyy" part under a dd.MM.yyyy layout.
            Hilfswert = Tagwert & Mid(Hidat1, 3, 8)
            tt = Tagwert

            ' Lowers the day until the text is a real date. For example, with Tagwert 31,
            ' September becomes "31.09" and then 30.09. October then goes back to 31.10.
            While Not IsDate(Hilfswert)
                tt = tt - 1
                If tt >= 10 Then
                    Hilfswert = tt & Mid(Hidat1, 3, 8)
                Else
                    Hilfswert = Trim("0" & tt & Mid(Hidat1, 3, 8))
                End If
            End While

            Hidat1 = CDate(Hilfswert)
            ' The loop leaves before writing, so the last row written is the last date not after
            ' enddatum.
            If Hidat1 > enddatum Then GoTo label287
            MatrixB(datensatz, 1) = Hidat1
            sterbetafelBerechnungen(Stichtag.Value, Gebdatum1.Value, MatrixB(datensatz, 1), MatrixB(datensatz, 6), Al2, lx1, lx2, SuPx, P1)
            MatrixB(datensatz, 6) = Al2
            MatrixB(datensatz, 8) = lx2
            MatrixB(datensatz, 10) = SuPx
            kumBarwert = kumBarwert + MatrixB(datensatz, 10)
            MatrixB(datensatz, 11) = kumBarwert
            GoTo label286
label287:
            ' Setting the count to datensatz drops the unwritten row and all unused preallocated
            ' rows.
            MatrixB.Rows.Count = datensatz
            ' a1 keeps the sum in months before kumBarwert is divided by 12 to give years.
            a1 = kumBarwert
            runden(a1, 3)
            Mon.Value = a1
            kumBarwert = kumBarwert / 12
            runden(kumBarwert, 3)
            JA.Value = kumBarwert
            a2 = Fix(a1)
            ' Whole months plus the fraction at 30 days per month. For example, 245.6 gives 245
            ' months and Fix(0.6 * 30) = 18 days after Stichtag.
            a3 = Fix((a1 - a2) * 30)
            Todesdatum.Value = DateAdd("m", a2, Stichtag.Value)
            Todesdatum.Value = DateAdd("d", a3, Todesdatum.Value)
            'Formaterstellung der Matrix B

            MatrixB.Select(0, 0, 0, 0)
            MatrixB.Rows(0).TextAlign() = TextAlignEnum.CenterCenter
            ' A width of zero hides the unused columns, so only columns 1, 6, 8, 10 and 11 are
            ' visible.
            MatrixB.Cols(0).Width() = 0
            MatrixB.Cols(1).Width() = 70
            MatrixB.Cols(2).Width() = 0
            MatrixB.Cols(3).Width() = 0
            MatrixB.Cols(4).Width() = 0
            MatrixB.Cols(5).Width() = 0
            MatrixB.Cols(6).Width() = 55
            MatrixB.Cols(7).Width() = 0
            MatrixB.Cols(8).Width() = 160
            MatrixB.Cols(9).Width() = 0
            MatrixB.Cols(10).Width() = 160
            MatrixB.Cols(11).Width() = 160
            MatrixB.Cols(12).Width() = 0
            MatrixB.Cols(13).Width() = 0
            MatrixB.Cols(14).Width() = 0
            MatrixB.Cols(15).Width() = 0
            MatrixB.Cols(16).Width() = 0
            MatrixB.Cols(17).Width() = 0
            MatrixB.Cols(18).Width() = 0
            MatrixB.Cols(19).Width() = 0
            MatrixB.Width() = 630
            MatrixB.Cols(6).Format() = "###,##.0000"
            MatrixB.Cols(8).Format() = "###,##.0000"
            MatrixB.Cols(10).Format() = "###,##.0000000000"
            MatrixB.Cols(11).Format() = "###,##.0000000000"
        Catch ex1 As Exception
            MsgBox("Fehler: " & ex1.Message)
        End Try
    End Sub

    Private Sub combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo2.SelectedIndexChanged
        ' abst is set to 1, 3, 6 or 12. Indexes 0 and 3 both use "31.12." for Kuda.
        Select Case combo2.SelectedIndex
            Case Is = 0
                abst = 1
                Kuda = "31.12."
            Case Is = 1
                abst = 3
                Kuda = "31.03."
            Case Is = 2
                abst = 6
                Kuda = "30.06."
            Case Is = 3
                abst = 12
                Kuda = "31.12."
        End Select
    End Sub

    Private Sub Combo10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo10.SelectedIndexChanged
        Try
            W1.Text = Combo10.Text
            W2.Text = Combo10.Text
            W3.Text = Combo10.Text
            Dim q1 As Integer = combo6.SelectedIndex
            ' Items are removed from the highest index down, so each index still exists when it is
            ' removed. The list needs at least four items; with fewer, the exception ends in the
            ' message box. The saved index is restored after the new items are added.
            combo6.Items.RemoveAt(3)
            combo6.Items.RemoveAt(2)
            combo6.Items.RemoveAt(1)
            combo6.Items.RemoveAt(0)
            combo6.Items.Add("% der vollen Rente")
            combo6.Items.Add(W1.Text & " Fixrente (unveränderlich)")
            combo6.Items.Add(W1.Text & " Reduzierung der Rente")
            combo6.Items.Add(W1.Text & " Erhöhung der Rente")
            combo6.SelectedIndex = q1
            Dim q2 As Integer = combo6b.SelectedIndex
            combo6b.Items.RemoveAt(3)
            combo6b.Items.RemoveAt(2)
            combo6b.Items.RemoveAt(1)
            combo6b.Items.RemoveAt(0)
            combo6b.Items.Add("% der vollen Rente")
            combo6b.Items.Add(W1.Text & " Fixrente (unveränderlich)")
            combo6b.Items.Add(W1.Text & " Reduzierung der Rente")
            combo6b.Items.Add(W1.Text & " Erhöhung der Rente")
            combo6b.SelectedIndex = q2
        Catch ex8 As Exception
            MsgBox("Fehler: " & ex8.Message)
        End Try
    End Sub

    Private Sub ToolStripExcel_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExcel.ButtonClick
        Excel_Kurzergebnis()
    End Sub

    Private Sub Excel_Kurzergebnis()
        Try
            grunddaten()
            docname = toolname & Programmname & "     " & Dateiname
            'Fußzeile festlegen
            Fußzeile = ""
            ' Non-empty cells in column 1 of fgVW work as switches for each footer or header line.
            ' vbCr starts a new line, and &L and &R select the left and right sections.
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = "&L" & docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext
            ' &D inserts the date, and &P/&N insert the page number and page count.
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"
            'Kopfzeile festlegen
            Extra_Headline = ""
            ' The extra-headline dialog opens only when fgVW(22,1) is "1".
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" & Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile += vbCr + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            ' Fußzeile and Kopfzeile are not passed to Excel_Export. Both are set just before this
            ' call.
            Call ExcelExport1.Excel_Export(fgG, Excel_Speicherort, True)
            fgG.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub KurzergebnisToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem.Click
        Excel_Kurzergebnis()
    End Sub

End Class
