' Finds the value of Sz at which the lease's effective rate matches the target EffzivorSteu,
' displays the results and prints a chosen result grid. Berechnen_Click_1 validates the input,
' then calls iteration again and again; each call rebuilds the cash-flow grid fg from the current
' Sz and sets effektivzins and existiert, and the secant method moves Sz toward the target. When
' Check2 is ticked, the after-tax grids and rates are also filled, and the Combo5 list is resized
' so its indices match the grids drucken can print. drucken builds header and footer text from
' column 1 of fgVW and prints the grid chosen in Combo5 through its preview dialog.
Partial Public Class Leasing_Sonderzahlung
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Prints the grid chosen by Combo5.SelectedIndex with a preview dialog; any exception is shown
    ''' to the user and not rethrown.
    ''' </summary>
    Private Sub drucken()
        Dim doc As System.Drawing.Printing.PrintDocument
        Try
            ' docname is reused as a footer line, a header line and, in the same text, the preview
            ' window caption.
            docname = "Leasing - Sonderzahlung" & Programmname & "     " & Dateiname
            ' The footer is built from empty each time; each flag cell in fgVW column 1 that is
            ' not empty adds one piece.
            Fußzeile = ""
            If System.Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = Fußzeile + vbLf + docname
            End If
            If System.Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbLf + fgVW(2, 1)
            End If
            ' No new line is started here, so fgVW(11, 1) is appended to the previous footer line
            ' after " - ".
            If System.Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If
            If System.Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbLf + fgVW(16, 1)
            End If
            ' The date, two tabs and the {0}/{1} placeholders are always appended, whatever flags
            ' are set, and the page numbers are left for the grid's print routine to fill.
            Fußzeile = Fußzeile + vbLf + Fußtext + vbLf + Format(Date.Now, "d") + vbTab + vbTab + "Seite {0} / {1}"
            Extra_Headline = ""
            ' The headline dialog is shown only when fgVW(22, 1) is exactly "1"; otherwise
            ' Extra_Headline stays empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            ' A headline of only blanks is ignored, so the header then starts with the line break
            ' from the next piece.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If System.Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(2, 1)
            End If
            If System.Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile += vbLf + docname
            End If
            If System.Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(18, 1)
            End If
            If System.Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(19, 1)
            End If
            ' A trailing line break always closes the header, even when no flag was set.
            Kopfzeile += vbLf

            ' Each index maps to one grid: 0 to fg, 1 and 5 to fgEffzins, 2 to fgG, 3 to fgSteu, 4
            ' to fgnSt; any other index, including -1, prints nothing.
            Select Case Combo5.SelectedIndex
                Case 0
                    With fg.PrintParameters.PrintPreviewDialog
                        .Text = "Leasing - Sonderzahlung " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    doc = fg.PrintParameters.PrintDocument
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        ' The index is 0 in this branch, so the page is set to landscape.
                        If Combo5.SelectedIndex <> 1 Then
                            .Landscape = True
                        Else
                            .Landscape = False
                        End If
                    End With
                    ' Moving the selection to cell 0,0 keeps a highlighted range from appearing in
                    ' the printout.
                    fg.Select(0, 0, 0, 0)
                    fg.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fg.PrintGrid("Leasing - Sonderzahlung " & Programmname & "     " & Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                Case 1, 5
                    With fgEffzins.PrintParameters.PrintPreviewDialog
                        .Text = "Leasing - Sonderzahlung " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    doc = fgEffzins.PrintParameters.PrintDocument
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        ' The fgEffzins and fgG printouts are always portrait, while fg, fgSteu
                        ' and fgnSt print in landscape.
                        .Landscape = False
                    End With
                    fgEffzins.Select(0, 0, 0, 0)
                    fgEffzins.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgEffzins.PrintGrid("Leasing - Sonderzahlung " & Programmname & "     " & Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                Case 2
                    With fgG.PrintParameters.PrintPreviewDialog
                        .Text = "Leasing - Sonderzahlung " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    doc = fgG.PrintParameters.PrintDocument
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fgG.Select(0, 0, 0, 0)
                    fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgG.PrintGrid("Leasing - Sonderzahlung " & Programmname & "     " & Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                Case 3
                    With fgSteu.PrintParameters.PrintPreviewDialog
                        .Text = "Leasing - Sonderzahlung " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    doc = fgSteu.PrintParameters.PrintDocument
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        If Combo5.SelectedIndex <> 1 Then
                            .Landscape = True
                        Else
                            .Landscape = False
                        End If
                    End With
                    fgSteu.Select(0, 0, 0, 0)
                    fgSteu.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgSteu.PrintGrid("Leasing - Sonderzahlung " & Programmname & "     " & Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                Case 4
                    With fgnSt.PrintParameters.PrintPreviewDialog
                        .Text = "Leasing - Sonderzahlung " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    doc = fgnSt.PrintParameters.PrintDocument
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        If Combo5.SelectedIndex <> 1 Then
                            .Landscape = True
                        Else
                            .Landscape = False
                        End If
                    End With
                    fgnSt.Select(0, 0, 0, 0)
                    fgnSt.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgnSt.PrintGrid("Leasing - Sonderzahlung " & Programmname & "     " & Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
            End Select
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Änderungscheck sets datenänderung; if it comes back True the form is not cleared, so unsaved
    ''' work is kept.
    ''' </summary>
    Private Sub ToolStripButtonNeu_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    Private Sub ToolStripButtonSpeichern_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' Focus goes to TabA first so it leaves whatever input control was being edited before
        ' speichern runs.
        TabA.Focus()
        speichern()
    End Sub

    ''' <summary>
    ''' Solves for Sz with the secant method, then fills all result fields and, if requested, the
    ''' tax grids.
    ''' </summary>
    Private Sub Berechnen_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try
            TabA.Focus()
            TabA.SelectedIndex = 0
            ' drucken rebuilds Kopfzeile from scratch, so this value does not reach the printout.
            Kopfzeile = "Ratensparen - Endkapital" & Programmname & "     " & Dateiname

            Eingabedaten()
            datencheck()
            ' When datencheck rejects the input, the cursor is reset and nothing is computed or
            ' cleared.
            If datok = False Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            fg.Clear()
            fgnSt.Clear()
            fgSteu.Clear()
            fgEff.Clear()
            fgEffnSt.Clear()

            ' Column 1 holds payment dates; typing it as Date lets iteration's sort order rows by
            ' date and not by text.
            fgnSt.Cols(1).DataType = GetType(Date)
            fg.Cols(1).DataType = GetType(Date)
            fgSteu.Cols(1).DataType = GetType(Date)

            'startwert Sonderzahlung'
            Sz = AK.Value - Restwert.Value - Ratenzahl.Value * Leasingrate.Value

            iteration()
            ' Kow values are the gap between the rate reached and the target rate; the solver
            ' drives this gap toward zero.
            Kow1 = effektivzins - EffzivorSteu.Value
            BW1 = Sz
            ' The second guess is 5% above the first; if the first was 0, 10% of AK is used, so
            ' the two points differ.
            If Sz <> 0 Then
                Sz = 1.05 * Sz
            Else : Sz = 0.1 * AK.Value
            End If
            iteration()
            Kow2 = (effektivzins) - EffzivorSteu.Value
            BW2 = Sz

            Do
                ' Secant step, where the line through the last two points crosses zero. Example:
                ' BW1 = 1000, Kow1 = 0.5, BW2 = 1050, Kow2 = 0.3 gives 1000 - 0.5 * 50 / -0.2 =
                ' 1125.
                iterawert = BW1 - Kow1 * (BW2 - BW1) / (Kow2 - Kow1)
                ' The new Sz is passed through runden with 2 places before it is used.
                runden(iterawert, 2)
                Sz = iterawert
                iteration()
                ' If effzinsglobal finds no rate for the current series, the search stops at once
                ' and no result fields are set.
                If existiert = False Then
                    MsgBox("Eine Lösung existiert nicht ! Prüfen Sie ggf. Ihre Eingabedaten.", MsgBoxStyle.OkOnly, "Lösung")
                    Exit Sub
                End If
                ' The points shift: the older one is dropped and the newest Sz with its gap
                ' becomes the second point.
                BW1 = BW2
                Kow1 = Kow2
                BW2 = Sz
                Kow2 = (effektivzins) - EffzivorSteu.Value
            Loop Until Math.Abs(Kow2 - Kow1) < 0.0001

            runden(Sz, 2)
            ' iteration runs once more so that fg, fgEff and effektivzins match the final rounded
            ' Sz shown to the user.
            iteration()
            Leas_Sonderzahlung.Value = Sz

            If existiert = True Then
                effzins.Value = Format(effektivzins, "##,##0.00000") & " %"
            Else : effzins.Value = "--"
            End If

            Leasingraten.Value = Ratenzahl.Value * Leasingrate.Value
            Sonderzahlung.Value = Sz
            RW.Value = Restwert.Value

            If Check2.Checked = True Then
                ' Steu_Leasing fills fgSteu from fg and returns the refund in Steuererstattung; if
                ' it sets fehler, the results are hidden and the method ends.
                Steuern_Leasing.Steu_Leasing(EG, fg, fgGewSt, fgEst, fgKöst, rb5.Checked, fgSteu, Steuererstattung, fehler)
                If fehler = True Then
                    ausblenden()
                    Exit Sub
                End If
                'Zahlungsreihe nach Steuern
                ZahlungsreihenachSteuern_Modul.Zahlungsreihe_nachSteuern(fg, fgSteu, fgnSt)
                ' Total after tax is all lease payments plus Sz plus residual value, minus the tax
                ' refund.
                GesZnSt.Value = Leasingraten.Value + Sonderzahlung.Value + RW.Value - Steuererstattung
                ' The after-tax rate comes from the series in fgnSt, using the same Combo1 setting
                ' as the pre-tax rate.
                Barwertmodul1.effzinsglobal(fgnSt, Combo1.SelectedIndex, fgEffnSt, effektivzins_nSt, existiert)
                If existiert = True Then
                    EZinSt.Value = Format(effektivzins_nSt, "##,##0.00000") & " %"
                Else : EZinSt.Value = "--"
                End If
                Steuerersparnis.Value = Format(Steuererstattung, "##,##0.00")
                If effektivzins_nSt < 0 Then
                    Hinweis.Visible = True
                    Hinweis.Value = "Der Effektivzinssatz ist negativ. Das ist z.B. dann der Fall, wenn der Betrag aller Leasingzahlungen abzüglich der Steuerersparnisse kleiner ist als der Anschaffungswert. Je kleiner der Effektivzinssatz ist, desto vorteilhafter ist die Leasingvariante."
                Else : Hinweis.Visible = False
                End If
                Label30.Text = "Gesamtzahlungen nach Steuern"

                ' With tax on, the list grows from 3 to 6 entries so indices 3 to 5 reach the tax
                ' grids in drucken; the count check keeps a second run from adding them twice.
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
                ' With tax off, the three tax entries are removed from the highest index down so
                ' that each RemoveAt still finds its entry.
                If Combo5.Items.Count = 6 Then
                    Combo5.Items.RemoveAt(5)
                    Combo5.Items.RemoveAt(4)
                    Combo5.Items.RemoveAt(3)
                End If
            End If
            fg(0, 3) = "Betrag"
            ' Selecting index 0 puts fg back as the shown and printed grid after each calculation.
            Combo5.SelectedIndex = 0
            ergebnisdarstellung()
            einblenden()

            fg.Row = fg.Rows.Count - 1
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds fg as a cash-flow series for the current Sz and sets effektivzins and existiert
    ''' from it; Berechnen_Click_1 depends on both after every call.
    ''' </summary>
    Private Sub iteration()
        fg.Clear()
        fg.Cols(1).DataType = GetType(Date)
        startzeile = 1
        ' The acquisition value goes in with a negative sign, opposite to the payments, so the
        ' series has a rate to solve for.
        Zahlungsreihe(fg, AK_Datum.Value, -AK.Value, "Anschaffungswert", 1, 1, 1, 1, 0, 0, 0, 0, AK_Datum.Value, ultimo, False, startzeile, 5, 1, 0)
        ' Each series is appended after the rows already written by taking the current row count
        ' as its start row.
        startzeile = fg.Rows.Count 'Ausrichtung der Folgezeilen anpassen
        Zahlungsreihe(fg, Sz_Datum.Value, Sz, "Sonderzahlung", 1, 1, 1, 1, 0, 0, 0, 0, Sz_Datum.Value, ultimo, False, startzeile, 6, 1, 0)
        startzeile = fg.Rows.Count 'Ausrichtung der Folgezeilen anpassen
        ' The rate interval comes from combo2 plus one, and Ratenzahl gives the number of rate
        ' rows.
        Zahlungsreihe(fg, Leasing_Datum.Value, Leasingrate.Value, "Rate", Ratenzahl.Value, combo2.SelectedIndex + 1, 1, 1, 0, 0, maxsparrate_R, minsparrate_R, 0, ultimo, False, startzeile, 1, 1, 0)
        startzeile = fg.Rows.Count 'Ausrichtung der Folgezeilen anpassen
        Zahlungsreihe(fg, RW_Datum.Value, Restwert.Value, "Restwert", 1, 1, 1, 1, 0, 0, 0, 0, RW_Datum.Value, ultimo, False, startzeile, 7, 1, 0)
        fg.Cols(1).Sort = C1.Win.C1FlexGrid.SortFlags.Ascending
        fg.Cols(5).Sort = C1.Win.C1FlexGrid.SortFlags.Ascending
        ' Rows are sorted over columns 1 to 5 using each column's Sort setting, so payments are in
        ' date order, with column 5 breaking ties, before the rate is calculated.
        fg.Sort(C1.Win.C1FlexGrid.SortFlags.UseColSort, 1, 5)
        ' effzinsglobal reads the sorted series in fg, writes its working rows to fgEff, and
        ' returns the rate and whether one exists.
        Barwertmodul1.effzinsglobal(fg, Combo1.SelectedIndex, fgEff, effektivzins, existiert)
    End Sub

    ''' <summary>
    ''' The p button prints the grid chosen in Combo5.
    ''' </summary>
    Private Sub p_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        drucken()
    End Sub

End Class
