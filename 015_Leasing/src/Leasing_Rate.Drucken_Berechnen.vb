' Finds the leasing rate whose payment series reaches the target effective interest rate, then
' shows the results and prints them. Berechnen_Click_1 reads and checks the inputs, then calls
' iteration again and again. Each call rebuilds grid fg from the acquisition value, special
' payment, rates and residual value, and sets effektivzins. A secant search adjusts Leasingrate
' until the results settle. With taxes chosen, fgSteu and fgnSt are filled and Combo5 gains three
' entries. drucken uses the Combo5 index to pick the grid to print, so those indices must match
' the entries added and removed here.
Imports C1.C1Pdf
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Partial Public Class Leasing_Rate
    Inherits System.Windows.Forms.Form

    Private Sub drucken()
        Try
            Dim myPrintDocument As PrintDocument
            Dim pv As Form
            ' docname joins the fixed title, Programmname and Dateiname, and is reused in both
            ' header and footer.
            docname = "Leasing - Rate" & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' Each footer part is added only when its switch cell in column 1 of fgVW is
            ' non-empty, and each starts on its own line.
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + ControlChars.Lf + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + ControlChars.Lf + fgVW(16, 1)
            ' In PrintGrid header and footer strings, tabs split the left, centre and right
            ' sections, and {0} and {1} receive the page number and page count. Here the date
            ' stands left, the centre stays empty and the page count goes right.
            Fußzeile = Fußzeile + ControlChars.Lf + Fußtext + ControlChars.Lf + Format(DateTime.Now, "d") + ControlChars.Tab + ControlChars.Tab _
                + "Seite {0} / {1}"
            Extra_Headline = ""
            ' The headline dialog opens only when cell (22,1) is exactly "1". An empty answer
            ' leaves Extra_Headline blank, so the header starts with the next enabled part.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW(2, 1)
            If (Convert.ToString(fgVW(3, 1))) <> "" Then Kopfzeile += ControlChars.Lf + docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW(19, 1)
            ' The final line feed adds a blank line between header and grid.
            Kopfzeile += ControlChars.Lf
            ' Index mapping: 0 prints fg, 1 and 5 print fgEffzins, 2 prints fgG, 3 prints fgSteu
            ' and 4 prints fgnSt. Indices 3 to 5 exist only after a calculation with taxes.
            Select Case Combo5.SelectedIndex
                Case 0
                    pv = fg.PrintParameters.PrintPreviewDialog
                    pv.Text = "Leasing - Rate " & Programmname & "     " & Dateiname
                    pv.StartPosition = FormStartPosition.Manual
                    pv.WindowState = FormWindowState.Maximized
                    myPrintDocument = fg.PrintParameters.PrintDocument
                    With myPrintDocument.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        ' SelectedIndex is 0 inside this case, so the test is true and the page is
                        ' landscape.
                        If Combo5.SelectedIndex <> 1 Then .Landscape = True Else .Landscape = False
                    End With
                    ' The selection shrinks to cell (0,0), so no earlier range stays selected when
                    ' the grid is printed.
                    fg.Select(0, 0, 0, 0)
                    fg.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fg.PrintGrid("Leasing - Rate " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, _
                    Kopfzeile, Fußzeile)
                Case 1, 5
                    pv = fgEffzins.PrintParameters.PrintPreviewDialog
                    pv.Text = "Leasing - Rate " & Programmname & "     " & Dateiname
                    pv.StartPosition = FormStartPosition.Manual
                    pv.WindowState = FormWindowState.Maximized
                    myPrintDocument = fgEffzins.PrintParameters.PrintDocument
                    With myPrintDocument.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        ' The effective-rate derivation is always printed in portrait.
                        .Landscape = False
                    End With
                    fgEffzins.Select(0, 0, 0, 0)
                    fgEffzins.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fgEffzins.PrintGrid("Leasing - Rate " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, _
                    Kopfzeile, Fußzeile)
                Case 2
                    pv = fgG.PrintParameters.PrintPreviewDialog
                    pv.Text = "Leasing - Rate " & Programmname & "     " & Dateiname
                    pv.StartPosition = FormStartPosition.Manual
                    pv.WindowState = FormWindowState.Maximized
                    myPrintDocument = fgG.PrintParameters.PrintDocument
                    With myPrintDocument.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fgG.Select(0, 0, 0, 0)
                    fgG.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fgG.PrintGrid("Leasing - Rate " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, _
                    Kopfzeile, Fußzeile)
                Case 3
                    pv = fgSteu.PrintParameters.PrintPreviewDialog
                    pv.Text = "Leasing - Rate " & Programmname & "     " & Dateiname
                    pv.StartPosition = FormStartPosition.Manual
                    pv.WindowState = FormWindowState.Maximized
                    myPrintDocument = fgSteu.PrintParameters.PrintDocument
                    With myPrintDocument.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        ' Within case 3 the index is never 1, so this page is landscape.
                        If Combo5.SelectedIndex <> 1 Then .Landscape = True Else .Landscape = False
                    End With
                    fgSteu.Select(0, 0, 0, 0)
                    fgSteu.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fgSteu.PrintGrid("Leasing - Rate " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, _
                    Kopfzeile, Fußzeile)
                Case 4
                    pv = fgnSt.PrintParameters.PrintPreviewDialog
                    pv.Text = "Leasing - Rate " & Programmname & "     " & Dateiname
                    pv.StartPosition = FormStartPosition.Manual
                    pv.WindowState = FormWindowState.Maximized
                    myPrintDocument = fgnSt.PrintParameters.PrintDocument
                    With myPrintDocument.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        ' Within case 4 the index is never 1, so this page is landscape.
                        If Combo5.SelectedIndex <> 1 Then .Landscape = True Else .Landscape = False
                    End With
                    fgnSt.Select(0, 0, 0, 0)
                    fgnSt.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fgnSt.PrintGrid("Leasing - Rate " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, _
                    Kopfzeile, Fußzeile)
            End Select
        Catch ex As Exception
            ' Any failure while building the texts or opening the preview ends here, and nothing
            ' is printed.
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonNeu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        ' Änderungscheck sets datenänderung. When it is True, the form keeps its data and is not
        ' cleared.
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Änderungscheck()
        ' Same guard as the toolbar button: clear only when Änderungscheck leaves datenänderung
        ' False.
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    Private Sub ToolStripButtonSpeichern_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' Focus moves to TabA before speichern runs, so the control being edited loses focus
        ' first.
        TabA.Focus()
        speichern()
    End Sub

    Private Sub Berechnen_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Dim z As Integer
        Dim ultimo As Byte
        Try
            TabA.Focus()
            TabA.SelectedIndex = 0
            Kopfzeile = "Ratensparen - Endkapital" & Programmname & "     " & Dateiname
            Eingabedaten()
            datencheck()
            ' The cursor is reset here because this early exit skips the rest of the method.
            If datok = False Then Cursor = Cursors.Default : Exit Sub
            fg.Clear()
            fgnSt.Clear()
            fgSteu.Clear()
            fgEff.Clear()
            fgEffnSt.Clear()
            fgnSt.Cols(1).DataType = GetType(Date)
            fg.Cols(1).DataType = GetType(Date)
            fgSteu.Cols(1).DataType = GetType(Date)
            z = 1
            If check1.Checked = True Then
                ultimo = 1
            Else
                ultimo = 0
            End If
            ' First guess spreads the amount to be financed evenly over the rates. For example,
            ' (30000 − 5000 − 10000) / 36 = 416.67.
            Leasingrate = (AK.Value - Sz.Value - restwert.Value) / Ratenzahl.Value
            'Iteration
            iteration()
            ' Kow is the gap between the computed effective rate and the target EffzivorSteu, and
            ' the search drives it towards zero.
            Kow1 = effektivzins - EffzivorSteu.Value
            BW1 = Leasingrate
            ' A second guess 5% lower gives the secant method its second point.
            Leasingrate = 0.95 * Leasingrate
            iteration()
            Kow2 = effektivzins - EffzivorSteu.Value
            BW2 = Leasingrate
            Do
                ' Secant step. For example, BW1 = 416.67 with Kow1 = 0.6 and BW2 = 395.84 with
                ' Kow2 = −0.4 give 416.67 − 0.6 × (−20.83) / (−1.0) = 404.17. The loop stops once
                ' two successive gaps differ by less than 0.0001.
                iterawert = BW1 - Kow1 * (BW2 - BW1) / (Kow2 - Kow1)
                runden(iterawert, 2)
                Leasingrate = iterawert
                iteration()
                ' When iteration finds no effective rate, the calculation stops and the result
                ' fields keep their earlier values.
                If existiert = False Then
                    MsgBox("Eine Lösung existiert nicht ! Prüfen Sie ggf. Ihre Eingabedaten.", , "Lösung")
                    Exit Sub
                End If
                BW1 = BW2
                Kow1 = Kow2
                BW2 = Leasingrate
                Kow2 = effektivzins - EffzivorSteu.Value
            Loop Until Math.Abs(Kow2 - Kow1) < 0.0001

            runden(Leasingrate, 2) 'Leasingrate
            ' One more run with the rounded rate, so fg and effektivzins match the rate that is
            ' displayed.
            iteration()
            Leas_Rate.Value = Leasingrate
            If existiert = True Then
                ' The rate is shown with five decimals and a percent sign, or "--" when no rate
                ' exists.
                effzins.Value = Format(effektivzins, "##,##0.00000") & " %"
            Else
                effzins.Value = "--"
            End If
            Leasingraten.Value = Ratenzahl.Value * Leasingrate
            Sonderzahlung.Value = Sz.Value
            RW.Value = restwert.Value

            'Auswirkungen der Steuern auf den Leasingfall ermitteln; Steuerersparnisse ermitteln 
            If Check2.Checked = True Then
                ' Steu_Leasing fills fgSteu with the tax effects and returns the total refund in
                ' Steuererstattung. When fehler is set, the results are hidden.
                Steuern_Leasing.Steu_Leasing(EG, fg, fgGewSt, fgEst, fgKöst, rb5.Checked, fgSteu, Steuererstattung, fehler)
                If fehler = True Then ausblenden() : Exit Sub
                'Zahlungsreihe nach Steuern aufstellen
                ZahlungsreihenachSteuern_Modul.Zahlungsreihe_nachSteuern(fg, fgSteu, fgnSt)
                'Gesamtzahlungen nach Steuern ermitteln
                GesZnSt.Value = Leasingraten.Value + Sonderzahlung.Value + RW.Value - Steuererstattung
                ' The after-tax effective rate comes from fgnSt, and it overwrites existiert.
                Call Barwertmodul1.effzinsglobal(fgnSt, Combo1.SelectedIndex, fgEffnSt, effektivzins_nSt, existiert)
                If existiert = True Then
                    EZinSt.Value = Format(effektivzins_nSt, "##,##0.00000") & " %"
                Else : EZinSt.Value = "--"
                End If
                Steuerersparnis.Value = Format(Steuererstattung, "##,##0.00")
                ' The hint appears whenever the after-tax rate is below zero.
                If effektivzins_nSt < 0 Then
                    Hinweis.Visible = True
                    Hinweis.Value = "Der Effektivzinssatz ist negativ. Das ist z.B. dann der Fall, wenn der Betrag aller Leasingzahlungen abzüglich der " _
                        + "Steuerersparnisse kleiner ist als der Anschaffungswert." & _
                        " Je kleiner der Effektivzinssatz ist, desto vorteilhafter ist die Leasingvariante."
                Else : Hinweis.Visible = False
                End If
                Label30.Text = "Gesamtzahlungen nach Steuern"
                ' The three tax entries are added only when exactly three exist, so repeated
                ' calculations never add them twice.
                If Combo5.Items.Count = 3 Then
                    Combo5.Items.Add("Seuerliche Auswirkungen (Steuerersparnis)")
                    Combo5.Items.Add("Zahlungsreihe (nach Steuern)")
                    Combo5.Items.Add("Effektivzinssatzherleitung (nach Steuern)")
                End If
            Else
                Label30.Text = "Gesamtzahlungen vor Steuern"
                Steuerersparnis.Value = "--"
                Hinweis.Visible = False
                EZinSt.Value = "--"
                GesZnSt.Value = Leasingraten.Value + Sonderzahlung.Value + RW.Value
                ' Entries are removed from the highest index down, so each RemoveAt still points
                ' at an existing entry.
                If Combo5.Items.Count = 6 Then
                    Combo5.Items.RemoveAt(5)
                    Combo5.Items.RemoveAt(4)
                    Combo5.Items.RemoveAt(3)
                End If

            End If
            fg(0, 3) = "Betrag"
            ' The index is reset to 0 so it stays valid after entries are removed.
            Combo5.SelectedIndex = 0
            ergebnisdarstellung()
            einblenden()
            ' The current row moves to the last row of the series.
            fg.Row = fg.Rows.Count - 1
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds fg for the current Leasingrate and sets effektivzins and existiert. Every call
    ''' clears fg first, so the grid always reflects the most recent rate only.
    ''' </summary>
    Private Sub iteration()
        'Iteration
        fg.Clear()
        fg.Cols(1).DataType = GetType(Date)
        startzeile = 1
        ' The acquisition value enters with a negative sign, while the special payment, rates and
        ' residual value are positive. This gives the series the sign change an effective-rate
        ' calculation needs.
        Zahlungsreihe(fg, AK_Datum.Value, -AK.Value, "Anschaffungswert", 1, 1, 1, 1, 0, 0, _
        0, 0, AK_Datum.Value, ultimo, False, startzeile, 5, 1, 0)
        ' Each block is appended after the rows already present, so startzeile is taken from the
        ' current row count.
        startzeile = fg.Rows.Count
        Zahlungsreihe(fg, Sz_Datum.Value, Sz.Value, "Sonderzahlung", 1, 1, 1, 1, 0, 0, _
         0, 0, Sz_Datum.Value, ultimo, False, startzeile, 6, 1, 0)
        startzeile = fg.Rows.Count
        ' Ratenzahl rates are generated, with the spacing taken from combo2's index plus 1.
        Zahlungsreihe(fg, Leasing_Datum.Value, Leasingrate, "Rate", Ratenzahl.Value, combo2.SelectedIndex + 1, 1, 1, 0, 0, _
          maxsparrate_R, minsparrate_R, 0, ultimo, False, startzeile, 1, 1, 0)
        startzeile = fg.Rows.Count
        Zahlungsreihe(fg, RW_Datum.Value, restwert.Value, "Restwert", 1, 1, 1, 1, 0, 0, _
        0, 0, RW_Datum.Value, ultimo, False, startzeile, 7, 1, 0)
        ' Sorting is on columns 1 to 5, with dates in column 1 ascending first and column 5
        ' ascending as well. This puts the payments of all four blocks in date order.
        fg.Cols(1).Sort = SortFlags.Ascending
        fg.Cols(5).Sort = SortFlags.Ascending
        fg.Sort(C1.Win.C1FlexGrid.SortFlags.UseColSort, 1, 5)
        ' The effective rate is derived from the sorted series. Combo1's index is passed through,
        ' and fgEff receives the derivation.
        effzinsglobal(fg, Combo1.SelectedIndex, fgEff, effektivzins, existiert)
    End Sub

    Private Sub p_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        ' The print button only delegates to drucken, which chooses the grid from Combo5.
        drucken()
    End Sub
End Class
