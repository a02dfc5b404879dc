' Computes German income tax, solidarity surcharge and church tax for the chosen assessment year
' and fills the FlexGrid fg with an echo of the inputs and the results. Berechnen_Click calls
' Datcheck first, which blanks empty numeric fields to 0 and clears mistake. It then calls
' EstModul (from 2001) or EstModul_vor2001 several times with different incomes. Those runs give
' the tax itself, the tax with child allowances deducted, and the tax on 100 and 1,000 more
' income. Eingabedaten separately copies the inputs into EG, with a label in column 1 and a value
' in column 2.
Option Strict Off
Option Explicit On
Imports C1.C1Excel

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

    Private Sub Eingabedaten()
        'Eingabedaten/Einstellungen notieren
        Try
            ' Rows 1, 2 and 10 to 14 keep only the combo indices and get no label in column 1.
            EG(1, 2) = combo1.SelectedIndex
            EG(2, 2) = Combo2.SelectedIndex
            EG(3, 1) = "zu versteuerndes Einkommen"
            EG(3, 2) = zve.Value
            EG(4, 1) = "~ darin enthaltene Einkünfte aus Gewerbebetrieb"
            EG(4, 2) = Gewko.Value
            EG(5, 1) = "~ darin enthaltene Einkünfte aus selbständiger arbeit u. LuF"
            EG(5, 2) = selbstArbeitLuF.Value
            EG(6, 1) = "~ darin enthaltene übrige Einkünfte"
            EG(6, 2) = SonstigeEinkünfte.Value
            EG(7, 1) = "steuerfreie Einkünfte unter Progressionsvorbehalt"
            EG(7, 2) = Progeinkommen.Value
            EG(8, 1) = "Gewerbesteuermessbeträge"
            EG(8, 2) = Gewmeßbetrag.Value
            EG(9, 1) = "Gewerbesteuer"
            EG(9, 2) = Gewerbesteuer.Value
            EG(10, 2) = combo3.SelectedIndex
            EG(11, 2) = combo4.SelectedIndex
            EG(12, 2) = combo5.SelectedIndex
            EG(13, 2) = combo6.SelectedIndex
            EG(14, 2) = ComboW.SelectedIndex
        Catch
            ' Any failure while copying stops at the first failing field and shows fehlertext in
            ' the status text.
            TTs.Text = fehlertext
        End Try
    End Sub

    Private Sub Rate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Hides the result grid when this input changes, so an earlier result is not shown against
        ' new input.
        fg.Visible = False
    End Sub

    Private Sub zins_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        fg.Visible = False
    End Sub


    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        neu()
    End Sub

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Dim ESt100, zve2, ESt1000, sSteuer1, estKinder As [Double]
        Dim gz As [Double]
        Dim bb, kiste As Object
        Dim soli2 As [Double]
        Dim prozent1, prozent2, p1, p2 As [Double]
        Dim xz As Int32
        Dim Durchschnittssatz As [Double]
        Dim s1 As Int32
        Dim stile1, stile2 As C1.Win.C1FlexGrid.CellStyle
        Dim Gesamtsteuersatz As [Double]
        Try
            fg.Clear()
            Datcheck()
            ' Datcheck sets mistake; when it is True the grid stays cleared and nothing is
            ' calculated.
            If mistake = True Then Exit Sub

            ' Val reads the leading number of the year text. Veranlagungsart turns the zero-based
            ' table index into a 1-based value.
            Veranlagungsjahr = Val(combo1.Text)
            Veranlagungsart = Combo2.SelectedIndex + 1
            combo1.Select()
            If Veranlagungsjahr >= 2001 Then
                ' Einkommsteuer and Solizuschlag are read afterwards as the results of this run
                ' with all trade tax inputs.
                EstModul(fg, ComboW.SelectedIndex, zve.Value, Progeinkommen.Value, Veranlagungsart, Veranlagungsjahr, Einkommsteuer, Solizuschlag, Gewko.Value, Gewmeßbetrag.Value, selbstArbeitLuF.Value, SonstigeEinkünfte.Value, Gewerbesteuer.Value)
                ' Same run with the trade tax measure amounts and trade tax set to 0, into bb.
                ' kiste then holds bb minus Einkommsteuer, which feeds the church tax base.
                EstModul(fg, ComboW.SelectedIndex, zve.Value, Progeinkommen.Value, Veranlagungsart, Veranlagungsjahr, bb, Solizuschlag, Gewko.Value, 0, selbstArbeitLuF.Value, SonstigeEinkünfte.Value, 0)
            Else
                EstModul_vor2001(fg, ComboW.SelectedIndex, zve.Value, Progeinkommen.Value, Veranlagungsart, Veranlagungsjahr, Einkommsteuer, Solizuschlag, Gewko.Value, Gewmeßbetrag.Value)
                ' Before 2001 bb equals Einkommsteuer, so kiste is 0.
                bb = Einkommsteuer
            End If
            kiste = bb - Einkommsteuer
            If Veranlagungsjahr = 1998 Or Veranlagungsjahr = 1999 Then
                ' Each branch multiplies the count in combo3 and the count in combo4 by a yearly
                ' amount and by 2. For 1998 and 1999 combo4 adds nothing, and years before 1998
                ' leave p1 at 0.
                p1 = combo3.Text * 1767.024741 * 2 + combo4.Text * 0 * 2
            ElseIf Veranlagungsjahr = 2000 Or Veranlagungsjahr = 2001 Then
                p1 = combo3.Text * 1767.024741 * 2 + combo4.Text * 773.0733244 * 2
            ElseIf Veranlagungsjahr >= 2002 And Veranlagungsjahr <= 2008 Then
                p1 = combo3.Text * 1824 * 2 + combo4.Text * 1080 * 2
            ElseIf Veranlagungsjahr = 2009 Then
                p1 = combo3.Text * 1932 * 2 + combo4.Text * 1080 * 2
            ElseIf Veranlagungsjahr >= 2010 And Veranlagungsjahr <= 2014 Then
                ' E.g. 1 and 1 here give 2184*2 + 1320*2 = 7,008.
                p1 = combo3.Text * 2184 * 2 + combo4.Text * 1320 * 2
            ElseIf Veranlagungsjahr = 2015 Then
                p1 = combo3.Text * 2256 * 2 + combo4.Text * 1320 * 2
            ElseIf Veranlagungsjahr >= 2016 Then
                p1 = combo3.Text * 2304 * 2 + combo4.Text * 1320 * 2
            End If
            ' The allowances above are in euro (up to 2001 the DM amounts converted); DM input takes
            ' them in DM.
            If ComboW.SelectedIndex = 0 Then p1 = p1 * 1.95583
            ' Income less the allowances, e.g. 40,000 - 7,008 = 32,992. The tax on it (estKinder)
            ' is the church tax base.
            zve2 = zve.Value - p1
            If Veranlagungsjahr >= 2001 Then
                EstModul(fg, ComboW.SelectedIndex, zve2, Progeinkommen.Value, Veranlagungsart, Veranlagungsjahr, estKinder, Solizuschlag, Gewko.Value, Gewmeßbetrag.Value, selbstArbeitLuF.Value, SonstigeEinkünfte.Value, Gewerbesteuer.Value)
            Else
                EstModul_vor2001(fg, ComboW.SelectedIndex, zve2, Progeinkommen.Value, Veranlagungsart, Veranlagungsjahr, estKinder, Solizuschlag, Gewko.Value, Gewmeßbetrag.Value)
            End If
            ' The first two characters of the church tax choice are taken as the percentage
            ' through implicit conversion. E.g. 9 on a base of 10,000 gives 900.
            prozent1 = Mid(combo5.Text, 1, 2)
            sSteuer1 = (estKinder + kiste) * prozent1 / 100
            ' Index 0 means no cap. Otherwise the first three characters give a percentage of zve,
            ' and the lower of the two amounts is kept. E.g. 3 on 50,000 caps 2,000 to 1,500.
            If combo6.SelectedIndex <> 0 Then
                prozent2 = Mid(combo6.Text, 1, 3)
                p2 = zve.Value * prozent2 / 100
                If p2 < sSteuer1 Then
                    sSteuer1 = p2
                End If
            End If
            ' Total of income tax, surcharge and church tax. The surcharge is the one left by the
            ' last run before this line.
            gz = Einkommsteuer + Solizuschlag + sSteuer1
            'Einkommensteuer für die nächsten 100 und 1.000 Euro
            zve2 = zve.Value + 100
            If Veranlagungsjahr >= 2001 Then
                EstModul(fg, ComboW.SelectedIndex, zve2, Progeinkommen.Value, Veranlagungsart, Veranlagungsjahr, ESt100, soli2, Gewko.Value, Gewmeßbetrag.Value, selbstArbeitLuF.Value, SonstigeEinkünfte.Value, Gewerbesteuer.Value)
            Else
                EstModul_vor2001(fg, ComboW.SelectedIndex, zve2, Progeinkommen.Value, Veranlagungsart, Veranlagungsjahr, ESt100, soli2, Gewko.Value, Gewmeßbetrag.Value)
            End If
            ' ESt100 is reused. It becomes the tax at zve + 100 minus the tax at zve. For example,
            ' 25,100 against 25,000.
            ESt100 = ESt100 - Einkommsteuer
            zve2 = zve.Value + 1000
            If Veranlagungsjahr >= 2001 Then
                EstModul(fg, ComboW.SelectedIndex, zve2, Progeinkommen.Value, Veranlagungsart, Veranlagungsjahr, ESt1000, soli2, Gewko.Value, Gewmeßbetrag.Value, selbstArbeitLuF.Value, SonstigeEinkünfte.Value, Gewerbesteuer.Value)
            Else
                EstModul_vor2001(fg, ComboW.SelectedIndex, zve2, Progeinkommen.Value, Veranlagungsart, Veranlagungsjahr, ESt1000, soli2, Gewko.Value, Gewmeßbetrag.Value)
            End If
            ' Same difference for 1,000, e.g. 26,000 against 25,000.
            ESt1000 = ESt1000 - Einkommsteuer
            fg.Visible = True

            stile1 = fg.Styles.Add("Rechts")
            stile1.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
            stile2 = fg.Styles.Add("Zahlenformat")
            stile2.Format = "##,##0.00"
            With fg
                ' Column 0 is later set to width 0, so labels sit in column 1 and values in column
                ' 2.
                .Rows.Count = 25
                .Cols.Count = 3
            End With
            fg(1, 1) = Dateiname
            fg(2, 1) = "Veranlagungsjahr"
            fg(2, 2) = combo1.Text
            fg(3, 1) = "Tabelle"
            fg(3, 2) = Combo2.Text
            fg(4, 1) = "Kinderfreibeträge"
            fg(4, 2) = combo3.Text
            ' Rows 1 to 4 are fixed, so the optional rows start at 5. Each optional block advances
            ' xz only when its control is enabled.
            xz = 4
            xz = xz + 1
            If combo4.Enabled = True Then
                fg(xz, 1) = "Betreuungsfreibeträge"
                fg(xz, 2) = combo4.Text
                xz = xz + 1
            End If

            fg(xz, 1) = "Kirchensteuer"
            fg(xz, 2) = combo5.Text
            xz = xz + 1

            fg(xz, 1) = "steuerfreie Einkünfte unter Progressionsvorbehalt"
            fg(xz, 2) = Progeinkommen.Text & " " & ComboW.Text
            xz = xz + 1
            fg(xz, 1) = "zu versteuerndes Einkommen"
            fg(xz, 2) = zve.Text & " " & ComboW.Text
            xz = xz + 1
            If Gewko.Enabled = True Then
                fg(xz, 1) = "~ darin enthaltene Einkünfte aus Gewerbebetrieb"
                fg(xz, 2) = Gewko.Text & " " & ComboW.Text
                xz = xz + 1
            End If

            If selbstArbeitLuF.Enabled = True Then
                fg(xz, 1) = "~ darin enthaltene Einkünfte aus selbständiger Arbeit u. LuF"
                fg(xz, 2) = selbstArbeitLuF.Text & " " & ComboW.Text
                xz = xz + 1
            End If
            If SonstigeEinkünfte.Enabled = True Then
                fg(xz, 1) = "~ darin enthaltene übrige Einkünfte (Überschusseinkünfte)"
                fg(xz, 2) = SonstigeEinkünfte.Text & " " & ComboW.Text
                xz = xz + 1
            End If
            ' Leaves one empty row, then remembers where the results begin.
            xz = xz + 2
            merk = xz
            For i = 0 To fg.Rows.Count - 1
                ' Every row first gets -1, so rows set to 0 by an earlier click do not stay
                ' hidden.
                fg.Rows(i).Height = -1
            Next
            For i = 0 To merk - 1
                ' Height 0 hides the input echo above merk, so only the result rows remain
                ' visible.
                fg.Rows(i).Height = 0
            Next
            fg(xz, 1) = "Einkommensteuer"
            fg(xz, 2) = Format(Einkommsteuer, "##,##0.00") & " " & ComboW.Text
            xz = xz + 1

            fg(xz, 1) = "Solidaritätszuschlag"
            fg(xz, 2) = Format(Solizuschlag, "##,##0.00") & " " & ComboW.Text
            xz = xz + 1

            fg(xz, 1) = "Kirchensteuer"
            fg(xz, 2) = Format(sSteuer1, "##,##0.00") & " " & ComboW.Text
            xz = xz + 1

            fg(xz, 1) = "Summe Steuern"
            fg(xz, 2) = Format(gz, "##,##0.00") & " " & ComboW.Text
            xz = xz + 2
            ' s1 marks the first of the two rate rows that get the percent style below.
            s1 = xz
            fg(xz, 1) = "Durchschnitts-Einkommenssteuersatz"
            ' Rates are fractions of zve. Zero income reports 0 instead of the quotient.
            Durchschnittssatz = Einkommsteuer / zve.Value
            If zve.Value = 0 Then Durchschnittssatz = 0
            ' The rate goes through runden with 5 before it is put into the cell.
            runden(Durchschnittssatz, 5)
            fg(xz, 2) = Durchschnittssatz
            xz = xz + 1
            fg(xz, 1) = "Durchschnitts-Gesamtsteuersatz"
            Gesamtsteuersatz = gz / zve.Value
            If zve.Value = 0 Then Gesamtsteuersatz = 0
            runden(Gesamtsteuersatz, 5)
            fg(xz, 2) = Gesamtsteuersatz
            xz = xz + 2

            fg(xz, 1) = "Einkommensteuer für die nächsten 100 " & ComboW.Text
            fg(xz, 2) = Format(ESt100, "##,##0.00") & " " & ComboW.Text
            xz = xz + 1
            fg(xz, 1) = "Einkommensteuer für die nächsten 1000 " & ComboW.Text
            fg(xz, 2) = Format(ESt1000, "##,##0.00") & " " & ComboW.Text
            xz = xz + 1

            fg.Width = 365
            fg.Cols(0).Width = 0
            fg.Cols(1).Width = 220
            fg.Cols(2).Width = 120
            Dim stilA As C1.Win.C1FlexGrid.CellStyle = Me.fg.Styles.Add("Vier")
            ' The % in the format multiplies by 100, so 0.23456 is shown as 23.4560 %.
            stilA.Format = "###,##0.0000 %"
            With Me.fg
                ' Covers only rows s1 and s1 + 1 in column 2, the two average rates.
                Dim range As C1.Win.C1FlexGrid.CellRange = Me.fg.GetCellRange(s1, 2, s1 + 1, 2)
                range.Style = Me.fg.Styles("Vier")
            End With
            Me.fg.Cols(2).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter

            ' Moves the selection to the top-left cell before the grid is shown.
            fg.Select(0, 0, 0, 0)
            fg.Visible = True
        Catch
            ' Any exception during the calculation leaves the grid in its partial state and shows
            ' fehlertext.
            TTs.Text = fehlertext
        End Try
    End Sub

    Private Sub Datcheck()
        'Plausibilitätskontrolle der Datenfelder
        Try
            'Fehlermeldung löschen
            mistake = False
            If zve.Text = "" Then zve.Value = 0
            ' As mistake was just cleared, this branch empties the status text unless something in
            ' between changes mistake.
            If mistake = True Then
                TTs.Text = "Fehlerhafte Dateneingaben"
            Else
                TTs.Text = ""
            End If
            If zve.Text = "" Then zve.Value = 0
            ' Empty inputs become 0, so the later arithmetic and the tax runs get numbers rather
            ' than blanks.
            If Gewko.Text = "" Then Gewko.Value = 0
            If selbstArbeitLuF.Text = "" Then selbstArbeitLuF.Value = 0
            If SonstigeEinkünfte.Text = "" Then SonstigeEinkünfte.Value = 0
            If Progeinkommen.Text = "" Then Progeinkommen.Value = 0
            If Gewmeßbetrag.Text = "" Then Gewmeßbetrag.Value = 0
            If Gewerbesteuer.Text = "" Then Gewerbesteuer.Value = 0
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

End Class
