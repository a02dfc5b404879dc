' Computes the present value of a fixed-term annuity on this form and, when a yearly table is
' requested, repeats the valuation one year at a time to split each year's payments into
' redemption and interest. rechnen checks the input and fills fg2 through Module1.Zahlungsreihe.
' It then calls KlassikBarwert_Erweitert once per valuation date and writes the rows of fgT.
' Ergebnis_Kurz lays out a short summary in fgG, filled before the loop and again after the first
' valuation, and Excel_Exportieren builds header and footer strings from flags in fgVW before
' exporting fg, fgT or fgG. Ticking check2 unlocks the dynamic-increase inputs, which rechnen
' reads only while check2 is ticked.
Option Strict Off
Option Explicit On

Imports C1.Win.C1FlexGrid

Imports System.Drawing

Imports C1.C1Excel
Imports Microsoft.VisualBasic.DateAndTime

Partial Public Class Barwert_Zeitrente
    Inherits System.Windows.Forms.Form

    Private Sub rechnen()
        Try
            ' Without the full version, and with geba set, the interest rate and payment amount
            ' are forced to 10 % and 1,000 before anything is computed, so a trial result never
            ' uses the user's own figures.
            If Not Vollversion And geba Then
                Zins.Value = 10
                Betrag.Value = 1000
                prompt = "In der Testversion werden einige Eingabefelder überschrieben:" + Chr(13) + "Zins = 10 %" + Chr(13) + "Rentenbetrag = 1.000 €"
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, Title:="OK")
            End If


            Dim zahler As Integer = 0
            Dim Anfang As Date = Anfdatum.Value
            Dim Ende As Date = Ende_Datum.Value
            Cursor = Windows.Forms.Cursors.WaitCursor
            TabA.Focus()
            TabA.SelectedIndex = 0
            Call Ausblenden()
            Cursor = Cursors.WaitCursor
            Kopfzeile = toolname + Programmname + "     " + Dateiname
            ' datencheck sets datok; when it comes back False the calculation stops here with the
            ' cursor restored.
            Call datencheck()
            If datok = False Then
                Cursor = Windows.Forms.Cursors.Default
                Exit Sub
            End If

            ' Berechnung des Barwerts einer Zeitreihe
            ' Vorbereiten des Grids für das Ausgabetableau
            fgT.Clear()
            ' Column 0 is hidden, and only columns 2 to 5 carry the number format, because column
            ' 1 holds dates.
            fgT.Rows.Count = 200
            fgT.Cols.Count = 6
            fgT(0, 1) = "Stichtag"
            fgT(0, 2) = "Barwert"
            fgT(0, 3) = "Tilgung"
            fgT(0, 4) = "Rentenzahlungen"
            fgT(0, 5) = "Zinsanteil"
            fgT.Cols(0).Width = 0 ' Nummernspalte
            For i = 1 To fgT.Cols.Count - 1
                If i > 1 Then fgT.Cols(i).Format = "###,##.00"
                fgT.Cols(i).Width = 100
            Next
            fgT.Width = 525
            fgT.Rows(0).TextAlign = TextAlignEnum.CenterCenter


            Dim Stichtag As Date = Anfdatum.Value
            Dim Rentenzahlungen As Double
            Dim erster_termin As Date
            Dim Zahlungstermin As Date
            ' Zahlungstermin sets how long the loop below runs. With the yearly table on,
            ' valuation dates continue until one lies more than a year past the end date.
            ' Otherwise it equals the valuation date, so the first one-year step already ends the
            ' loop after a single valuation.
            If Barwerttabelle_rechnen Then
                Zahlungstermin = DateAdd(DateInterval.Year, 1, Ende_Datum.Value)
            Else
                Zahlungstermin = Anfdatum.Value
            End If

            ' A valuation date after the end date is rejected: the date field and the TTs box turn
            ' salmon, datok is cleared and nothing is computed.
            If Ende_Datum.Value < Anfdatum.Value Then
                Anfdatum.BackColor = Color.FromArgb(255, 160, 122)
                Me.TTs.BackColor = Color.FromArgb(255, 160, 122)
                Me.TTs.Text = "Der für die Berechnung zulässige Bewertungsstichtag kann maximal der " & Ende_Datum.Value & " sein."
                Anfdatum.Focus()
                datok = False
                Cursor = Windows.Forms.Cursors.Default
                Exit Sub
            Else
                Anfdatum.BackColor = Color.Empty
            End If

            fg.Clear()

            startzeile = 1

            ' Sonderfall Dynamik
            If check3.Checked = True Then Dynanz_R = DynAnz.Value Else Dynanz_R = 0 ' Anzahl Dynamisierungen

            ' Bei Anpassung an Ultimo, diese berücksichtigen
            If check1.Checked = True Then ultimo = CByte(1) Else ultimo = CByte(0)


            ' With check2 off, every dynamic parameter is neutralised: no step interval, zero
            ' increases, a cap of 99999999999.0 that is large enough not to bind, and a floor of
            ' 0. With check2 on, check4 and check5 switch the cap and the floor individually.
            If check2.Checked = True Then
                ant = Anzahl.Value
                Delta_R = Delta.Value
                Delta2_R = Delta2.Value
                If check3.Checked = True Then Dynanz_R = DynAnz.Value Else Dynanz_R = 0 ' Anzahl Dynamisierungen
                If check4.Checked = True Then maxsparrate_R = Maxsparrate.Value Else maxsparrate_R = 99999999999.0
                If check5.Checked = True Then minsparrate_R = Minsparrate.Value Else minsparrate_R = 0.0

            Else
                ant = 0
                Delta_R = 0.0
                Delta2_R = 0.0
                Dynanz_R = 0

                maxsparrate_R = 99999999999.0
                minsparrate_R = 0.0
            End If

            fg.Clear()
            startzeile = 1
            z = 1
            ' Builds the payment schedule into fg2 from the first payment date, amount, interval
            ' (combo index plus one) and the dynamic settings. The loop later reads column 1 of
            ' fg2 as payment dates and column 4 as amounts.
            Call Module1.Zahlungsreihe(fg2, ratdatum1.Value, Betrag.Value, "Rente", ant, combo1.SelectedIndex + 1, 1, Dynanz_R, Delta2_R, Delta_R, maxsparrate_R, minsparrate_R, Ende_Datum.Value, ultimo, False, startzeile, 1, 1, 0.0)
            ' The summary is laid out once here and refreshed after the first pass (zahler = 0),
            ' so its Barwert line shows the value at the valuation date rather than a later year's
            ' value.
            Call Ergebnis_Kurz()

            Do

                ' Each pass values the whole schedule in fg2 at the current Stichtag, passed as a
                ' string, and the result is then read from Bar_wert.
                KlassikBarwert_Erweitert(fg2, Zins.Value, 0, CStr(Stichtag), CByte(1), Einbeziehen, Bar_wert, fg)
                If zahler = 0 Then Call Ergebnis_Kurz()
                zahler = zahler + 1

                fgT(zahler, 1) = Stichtag
                fgT(zahler, 2) = Bar_wert
                ' From the second row on, the year's redemption is the drop in present value, and
                ' the interest share is that year's payments minus the redemption. For example,
                ' 10,000 falling to 9,200 with 1,200 paid gives Tilgung 800 and Zinsanteil 400.
                If zahler > 1 Then
                    fgT(zahler, 3) = (-fgT(zahler, 2)) + fgT(zahler - 1, 2)
                    fgT(zahler, 4) = Rentenzahlungen
                    fgT(zahler, 5) = fgT(zahler, 4) - fgT(zahler, 3)
                End If

                erster_termin = Stichtag
                Stichtag = DateAdd(DateInterval.Year, 1, Stichtag)
                Rentenzahlungen = 0
                ' Payments are summed over the year between the old and new Stichtag, and the sum
                ' is written in the next row. The window follows Einbeziehen, so a payment on a
                ' valuation date counts in exactly one year: without Einbeziehen the window is
                ' (old, new], with it [old, new).
                If Einbeziehen = False Then
                    For i = 1 To fg2.Rows.Count - 1
                        If CDate(fg2(i, 1)) > erster_termin And CDate(fg2(i, 1)) <= Stichtag Then Rentenzahlungen = Rentenzahlungen + fg2(i, 4)
                    Next
                Else
                    For i = 1 To fg2.Rows.Count - 1
                        If CDate(fg2(i, 1)) >= erster_termin And CDate(fg2(i, 1)) < Stichtag Then Rentenzahlungen = Rentenzahlungen + fg2(i, 4)
                    Next
                End If


            Loop Until Stichtag > Zahlungstermin

            ' Row 0 holds the headers, so zahler data rows need zahler + 1 rows, and the unused
            ' rows of the 200 are dropped.
            fgT.Rows.Count = zahler + 1

            Dim st2 As CellStyle = fg.Styles.Add("yellow")
            st2.BackColor = Color.Yellow
            ' Only the cell in column 8 of the last row of fg is highlighted yellow.
            Dim r1 As CellRange = fg.GetCellRange(fg.Rows.Count - 1, 8, fg.Rows.Count - 1, 8)
            r1.Style = fg.Styles("yellow")

            ' This is the value at the valuation date, kept in the first row of the yearly
            ' table.
            Barwert.Value = fgT(1, 2)
            Call einblenden()
            fg.Row = fg.Rows.Count - 1
            Cursor = Windows.Forms.Cursors.Default

        Catch ex As Exception
            ' Any error, including a non-date value in fg2 failing CDate, ends here with the
            ' cursor reset and the message shown.
            Cursor = Windows.Forms.Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes label and value pairs into columns 1 and 2 of fgG: five fixed rows, then the optional
    ''' dynamic rows, the interest rate and Bar_wert. The grid is moved off-screen to 10000,10000,
    ''' so it exists for export without being seen.
    ''' </summary>
    Private Sub Ergebnis_Kurz()
        ' Ausgabe Zahlen kurz
        fgG.Clear()

        ' Ausgabetableau
        fgG.Rows.Count = 30
        ' Verbergen
        fgG.Location = New Point(10000, 10000)

        ' Standardeingaben

        fgG(1, 1) = "Bewertungsstichtag"
        fgG(1, 2) = Anfdatum.Value

        fgG(2, 1) = "Datum erste Rentenzahlung"
        fgG(2, 2) = ratdatum1.Value

        fgG(3, 1) = "Höhe der Rente"
        fgG(3, 2) = Betrag.Value

        fgG(4, 1) = "Abstand der Zahlungen"
        fgG(4, 2) = combo1.Text + " Monate"

        fgG(5, 1) = "Ende der Rentenzahlung"
        fgG(5, 2) = Ende_Datum.Value


        ' j tracks the last filled row. Rows 1, 2 and 5 are the date rows that Excel_Exportieren
        ' types as Date, so those positions must stay fixed.
        j = 5

        ' Dynamik

        If check2.Checked = True Then
            j += 1
            fgG(j, 1) = "Dynamisierung jeweils nach "
            fgG(j, 2) = Anzahl.Text + " Zahlungen"

            j += 1
            fgG(j, 1) = "Dynamisierung "
            fgG(j, 2) = Delta.Text + " %"

            j += 1
            fgG(j, 1) = "Dynamisierung "
            fgG(j, 2) = Delta2.Text + " €"

            If check3.Checked = True Then
                j += 1
                fgG(j, 1) = "Anzahl Dynamisierungsstufen "
                fgG(j, 2) = DynAnz.Value
            End If

            If check4.Checked = True Then
                j += 1
                fgG(j, 1) = "Maximale Rente "
                fgG(j, 2) = Maxsparrate.Value
            End If

            If check5.Checked = True Then
                j += 1
                fgG(j, 1) = "Minimale Rente "
                fgG(j, 2) = Minsparrate.Value
            End If
        End If

        ' Nominalzins
        j += 1
        fgG(j, 1) = "Nominalzins"
        fgG(j, 2) = Zins.Text + " %"

        j += 1
        fgG(j, 1) = "Barwert"
        ' Bar_wert is stored here as formatted text, not as a number.
        fgG(j, 2) = Format(Bar_wert, "##,##0.00")


        j += 1
        ' Formatierung
        fgG.Cols.Count = 3
        fgG.Rows(0).Height = 0
        fgG.Cols(0).Width = 0

        fgG.Cols(1).Width = 200
        fgG.Cols(2).Width = 120
        fgG.Cols(2).TextAlign = TextAlignEnum.RightCenter
        fgG.Height = fg.Height
        fgG.Width = 345
        ' j was moved once past the Barwert row, so the row count leaves one blank row after it;
        ' header row 0 is hidden by its zero height.
        fgG.Rows.Count = j + 1

    End Sub
    ''' <summary>
    ''' Builds the Excel page header and footer using the codes &amp;L (left section), &amp;R
    ''' (right), &amp;D (date), &amp;P (page) and &amp;N (page count). Each optional part is
    ''' switched on by a non-empty cell in column 1 of fgVW, and then one grid is exported to
    ''' Excel_Speicherort.
    ''' </summary>
    Private Sub Excel_Exportieren()
        Try
            ' Excel-Export

            Me.Cursor = Cursors.WaitCursor

            docname = toolname + Programmname + "     " + Dateiname


            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" + docname ' Dateiname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)

            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"
            Extra_Headline = ""
            ' When fgVW(22,1) is "1", the ÜbSchrift dialog is shown modally, and its text, if any,
            ' opens the header.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If (ÜbSchrift.Plus_Headline.Text <> "") Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" + Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1) ' Name Mandant
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + docname ' Dateiname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)

            ' Tableau_Zeigen chooses a detailed table over the summary, and Barwerttabelle_rechnen
            ' then picks fgT over fg. Column 1, or the summary's date rows, are typed as Date
            ' first so they export as dates rather than text.
            If Tableau_Zeigen = True Then
                If Barwerttabelle_rechnen = False Then
                    fg.Cols(1).DataType = GetType(Date)
                    Call Excel_Export(fg, Excel_Speicherort, False)
                Else
                    fgT.Cols(1).DataType = GetType(Date)
                    Call Excel_Export(fgT, Excel_Speicherort, False)
                End If
            Else
                fgG.Rows(1).DataType = GetType(Date)
                fgG.Rows(2).DataType = GetType(Date)
                fgG.Rows(5).DataType = GetType(Date)

                Call Excel_Export(fgG, Excel_Speicherort, False)
            End If


            Cursor = Windows.Forms.Cursors.Default

        Catch ex As Exception

            Cursor = Windows.Forms.Cursors.Default
            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Handles Click rather than CheckedChanged, so changing check2.Checked in code does not run
    ''' checker2.
    ''' </summary>
    Private Sub check2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles check2.Click
        Call checker2()
    End Sub
    ''' <summary>
    ''' The enabled state of GroupBox2 mirrors check2, matching rechnen, which reads the dynamic
    ''' fields only while check2 is ticked.
    ''' </summary>
    Private Sub checker2()
        Try

            If check2.Checked Then
                Me.GroupBox2.Enabled = True
            Else
                Me.GroupBox2.Enabled = False
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
End Class
