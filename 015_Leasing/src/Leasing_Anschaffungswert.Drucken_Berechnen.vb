' Computes the acquisition value at which the leasing payments reach a target effective rate, and
' prints the result grids. Berechnen_Click_1 checks the input and guesses a starting value. It
' then calls iteration again and again in a secant search: each call rebuilds the payment series
' in fg and sets the shared fields effektivzins and existiert. An optional tax branch fills
' further grids and adds matching entries to Combo5. drucken later uses that combo index to choose
' which grid to print, with a header and footer built from the options in row 1 of fgVW.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports System
Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class Leasing_Anschaffungswert
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds Fußzeile and Kopfzeile from scratch on each call, then sends the grid that matches
    ''' Combo5.SelectedIndex to a maximized print preview with the same margins.
    ''' </summary>
    Private Sub drucken()
        Try
            docname = "Leasing - Anschaffungswert" & Programmname & "     " & Dateiname
            Dim dokument As PrintDocument
            Fußzeile = ""
            ' Columns 14, 15 and 16 of fgVW row 1 each add one footer line, separated by Chr(10),
            ' but only when the switch cell is not empty.
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + docname
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW.Item(2, 1)
            ' Unlike the others, this appends column 11 to the current line after " - " instead of
            ' starting a new line.
            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then Fußzeile = Fußzeile + " - " + fgVW.Item(11, 1)
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(10) + fgVW.Item(16, 1)
            ' Every footer ends with Fußtext and today's short date. The two tabs move the page
            ' counter into a later header/footer section, and PrintGrid fills {0} and {1} with the
            ' page number and page count.
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(Date.Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"


            Extra_Headline = ""
            ' A "1" in column 22 asks for an extra headline in the ÜbSchrift dialog. The headline
            ' then becomes the first header line.
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text
            End If

            Kopfzeile = ""
            ' Trim keeps a headline made only of spaces out of the header, even though the dialog
            ' check above lets it through.
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW.Item(2, 1)
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + docname
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW.Item(18, 1)
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(10) + fgVW.Item(19, 1)
            ' The trailing line feed leaves an empty line between the header text and the grid.
            Kopfzeile = Kopfzeile + Chr(10)

            ' Index 0 prints fg and indices 1 and 5 print fgEffzins, while 2 prints fgG, 3 fgSteu
            ' and 4 fgnSt. Indices 3 to 5 exist only after a calculation with taxes has added
            ' those combo entries.
            Select Case Combo5.SelectedIndex
                Case Is = 0
                    With fg.PrintParameters.PrintPreviewDialog
                        .Text = "Leasing - Anschaffungswert " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    dokument = fg.PrintParameters.PrintDocument
                    With dokument.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        ' Inside this branch the index is 0, so the condition holds and the page
                        ' prints in landscape.
                        If Combo5.SelectedIndex <> 1 Then
                            .Landscape = True
                        Else : .Landscape = False
                        End If
                    End With
                    fg.Select(0, 0, 0, 0)
                    fg.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    ' ShowPreviewDialog opens the preview configured above instead of printing at
                    ' once. Kopfzeile and Fußzeile become the page header and footer.
                    fg.PrintGrid("Leasing - Anschaffungswert " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                ' Both entries print the same grid, always in portrait.
                Case Is = 1, 5
                    With fgEffzins.PrintParameters.PrintPreviewDialog
                        .Text = "Leasing - Anschaffungswert " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    dokument = fgEffzins.PrintParameters.PrintDocument
                    With dokument.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fgEffzins.Select(0, 0, 0, 0)
                    fgEffzins.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgEffzins.PrintGrid("Leasing - Anschaffungswert " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                Case Is = 2
                    With fgG.PrintParameters.PrintPreviewDialog
                        .Text = "Leasing - Anschaffungswert " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    dokument = fgG.PrintParameters.PrintDocument
                    With dokument.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fgG.Select(0, 0, 0, 0)
                    fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgG.PrintGrid("Leasing - Anschaffungswert " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                Case Is = 3
                    With fgSteu.PrintParameters.PrintPreviewDialog
                        .Text = "Leasing - Anschaffungswert " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    dokument = fgSteu.PrintParameters.PrintDocument
                    With dokument.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        If Combo5.SelectedIndex <> 1 Then
                            .Landscape = True
                        Else : .Landscape = False
                        End If
                    End With
                    fgSteu.Select(0, 0, 0, 0)
                    fgSteu.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgSteu.PrintGrid("Leasing - Anschaffungswert " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                Case Is = 4
                    With fgnSt.PrintParameters.PrintPreviewDialog
                        .Text = "Leasing - Anschaffungswert " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    dokument = fgnSt.PrintParameters.PrintDocument
                    With dokument.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        If Combo5.SelectedIndex <> 1 Then
                            .Landscape = True
                        Else : .Landscape = False
                        End If
                    End With
                    fgnSt.Select(0, 0, 0, 0)
                    fgnSt.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgnSt.PrintGrid("Leasing - Anschaffungswert " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
            End Select
        Catch ex As Exception

            ' Any failure while the text is built or the preview opens is only shown as a message,
            ' and nothing is printed.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Änderungscheck sets datenänderung. While it is True the form keeps its content, and
    ''' otherwise leeren clears it.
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
        TabA.Focus()
        speichern()
    End Sub

    ''' <summary>
    ''' Finds the acquisition value AK at which the effective rate of the payment series equals
    ''' EffzivorSteu. It then fills the result fields and runs the tax modules if Check2 is checked.
    ''' </summary>
    Private Sub Berechnen_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try
            TabA.Focus()
            TabA.SelectedIndex = 0
            Kopfzeile = "Ratensparen - Endkapital" & Programmname & "     " & Dateiname
            Eingabedaten()
            datencheck()
            ' If datencheck rejects the input, the method stops before any grid is cleared.
            If datok = False Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            fg.Clear()
            fgnSt.Clear()
            fgSteu.Clear()
            fgEff.Clear()
            fgEffnSt.Clear()
            ' Date typing of column 1 makes the sort in iteration run by calendar order rather
            ' than by text.
            fgnSt.Cols(1).DataType = GetType(System.DateTime)
            fg.Cols(1).DataType = GetType(System.DateTime)
            fgSteu.Cols(1).DataType = GetType(System.DateTime)
            Dim st As Integer = 1
            Dim u As Byte

            If check1.Checked = True Then
                u = 1
            Else
                u = 0
            End If
            ' Starting guess: the special payment, 95% of all rates and the residual value. For
            ' example, Sz 1000 with 36 rates of 300 and a residual of 5000 gives 1000 + 10260 +
            ' 5000 = 16260.
            AK = Sz.Value + Ratenzahl.Value * Leasingrate.Value * 0.95 + restwert.Value
            iteration()
            ' Kow is the distance between the computed rate and the target, so the search looks
            ' for the AK at which it becomes zero.
            Kow1 = effektivzins - EffzivorSteu.Value
            BW1 = AK
            ' A second point at 95% of the first guess gives the two points the secant step needs.
            AK = 0.95 * AK
            iteration()

            Kow2 = effektivzins - EffzivorSteu.Value
            BW2 = AK
            Do
                ' Secant step. With BW1 16260, Kow1 2, BW2 15447 and Kow2 -1, the result is 16260
                ' - 2 × (-813) / (-3) = 15718.
                iterawert = BW1 - Kow1 * (BW2 - BW1) / (Kow2 - Kow1)
                runden(iterawert, 2)
                AK = iterawert
                iteration()

                ' existiert comes from effzinsglobal inside iteration. If no rate exists for the
                ' new AK, the search stops and no results are written.
                If existiert = False Then
                    MsgBox("Eine Lösung existiert nicht ! Prüfen Sie ggf. Ihre Eingabedaten.", , "Lösung")
                    Exit Sub
                End If
                ' The older point is dropped, so each step uses the two most recent pairs of (AK,
                ' deviation).
                BW1 = BW2
                Kow1 = Kow2

                BW2 = AK
                Kow2 = effektivzins - EffzivorSteu.Value

            Loop Until Math.Abs(Kow2 - Kow1) < 0.0001
            ' One last iteration leaves fg, fgEff and effektivzins matching the final AK shown
            ' below.
            runden(AK, 2)
            iteration()

            AK_Wert.Value = AK
            If existiert = True Then
                effzins.Value = Format(effektivzins, "##,##0.00000") & " %"
            Else : effzins.Value = "--"
            End If
            Leasingraten.Value = Ratenzahl.Value * Leasingrate.Value

            Sonderzahlung.Value = Sz.Value
            RW.Value = restwert.Value

            If Check2.Checked = True Then
                ' The tax modules read the pre-tax series in fg and write fgSteu and
                ' Steuererstattung. If fehler is set, the result area is hidden and the method
                ' stops.
                Steuern_Leasing.Steu_Leasing(EG, fg, fgGewSt, fgEst, fgKöst, rb5.Checked, fgSteu, Steuererstattung, fehler)
                If fehler = True Then ausblenden() : Exit Sub
                ZahlungsreihenachSteuern_Modul.Zahlungsreihe_nachSteuern(fg, fgSteu, fgnSt)
                ' The tax refund is subtracted from the total of all payments.
                GesZnSt.Value = Leasingraten.Value + Sonderzahlung.Value + RW.Value - Steuererstattung
                ' The same rate routine runs on the after-tax series in fgnSt and sets
                ' effektivzins_nSt.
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
                ' The combo holds 3 entries without taxes and 6 with them. Adding or removing
                ' entries 3 to 5 keeps drucken's case numbers in line with what was calculated.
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
                If Combo5.Items.Count = 6 Then
                    ' Entries are removed from the highest index down, so the remaining indices do
                    ' not shift between removals.
                    Combo5.Items.RemoveAt(5)
                    Combo5.Items.RemoveAt(4)
                    Combo5.Items.RemoveAt(3)
                End If
            End If
            fg.Item(0, 3) = "Betrag"
            ' The view goes back to the first entry, and the last row of fg becomes current.
            Combo5.SelectedIndex = 0
            ergebnisdarstellung()
            einblenden()
            fg.Row = fg.Rows.Count - 1

        Catch ex As Exception

            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds fg as one dated payment series from four Zahlungsreihe calls. Each call appends at
    ''' the current row count. effzinsglobal then derives effektivzins and existiert from fg.
    ''' </summary>
    Private Sub iteration()

        fg.Clear()
        fg.Cols(1).DataType = GetType(System.DateTime)
        startzeile = 1

        ' AK goes in with a negative sign, so it has the opposite sign to the special payment,
        ' rates and residual value.
        Zahlungsreihe(fg, AK_Datum.Value, -AK, "Anschaffungswert", 1, 1, 1, 1, 0, 0, 0, 0, AK_Datum.Value, ultimo, False, startzeile, 5, 1, 0)

        startzeile = fg.Rows.Count

        Zahlungsreihe(fg, Sz_Datum.Value, Sz.Value, "Sonderzahlung", 1, 1, 1, 1, 0, 0, 0, 0, Sz_Datum.Value, ultimo, False, startzeile, 6, 1, 0)

        startzeile = fg.Rows.Count

        Zahlungsreihe(fg, Leasing_Datum.Value, Leasingrate.Value, "Rate", (Ratenzahl.Value), combo2.SelectedIndex + 1, 1, 1, 0, 0, maxsparrate_R, minsparrate_R, 0, ultimo, False, startzeile, 1, 1, 0)

        startzeile = fg.Rows.Count

        Zahlungsreihe(fg, RW_Datum.Value, restwert.Value, "Restwert", 1, 1, 1, 1, 0, 0, 0, 0, RW_Datum.Value, ultimo, False, startzeile, 7, 1, 0)

        ' Rows are sorted by date in column 1 and then by column 5, which orders payments that
        ' fall on the same day.
        fg.Cols(1).Sort = SortFlags.Ascending
        fg.Cols(5).Sort = SortFlags.Ascending
        fg.Sort(SortFlags.UseColSort, 1, 5)

        Barwertmodul1.effzinsglobal(fg, Combo1.SelectedIndex, fgEff, effektivzins, existiert)
    End Sub
    ''' <summary>
    ''' The print button hands over to drucken, which prints whichever grid Combo5 currently
    ''' selects.
    ''' </summary>
    Private Sub p_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        drucken()
    End Sub
End Class
