' Builds a print preview of the leasing result grids and runs the leasing calculation that fills
' them. Berechnen_Click_1 validates the inputs, writes four payment series into fg, sorts them by
' date and derives the effective rate. When taxes are chosen it also fills fgSteu and fgnSt and
' works out a rate after taxes. The item count of Combo5 tracks this: three entries without taxes,
' six with them. drucken reads the header and footer switches from row 1 of fgVW, builds Kopfzeile
' and Fußzeile, and prints the grid that matches Combo5.SelectedIndex.
Imports System.Drawing.Printing
Imports C1.Win.C1FlexGrid
Partial Public Class Leasing_Detail
    Inherits System.Windows.Forms.Form


#Region "Drucken"

    ''' <summary>
    ''' Any exception in building the texts or printing ends in a message box, and no preview is
    ''' shown.
    ''' </summary>
    Private Sub drucken()
        Try

            docname = "Leasing - Gesamtkosten und Effektivzins" & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' Each non-empty switch cell in row 1 of fgVW adds one line to the footer. Column 14
            ' adds docname, column 15 adds the text in column 2, and column 13 appends the column
            ' 11 text to that same line. Column 16 adds its own cell text.
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = Fußzeile + _
                   Chr(10) + docname
            End If


            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
                Fußzeile = Fußzeile + _
                   Chr(10) + fgVW.Item(2, 1)
            End If

            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then
                Fußzeile = Fußzeile + _
                   " - " + fgVW.Item(11, 1)
            End If


            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile + _
                   Chr(10) + fgVW.Item(16, 1)
            End If

            ' Fußtext, the current short date and the page marker always close the footer. In
            ' C1FlexGrid headers and footers, tabs split the text into left, centre and right
            ' parts, and PrintGrid replaces {0} and {1} with the page number and the page count.
            Fußzeile = Fußzeile + _
                   Chr(10) + Fußtext + _
                   Chr(10) + Format(Date.Now, "d") + _
                   Chr(9) + Chr(9) + _
                   "Seite {0} / {1}"


            Extra_Headline = ""

            ' Only when column 22 holds "1" does the modal ÜbSchrift dialog ask for an extra
            ' headline. An empty entry leaves Extra_Headline empty.
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            ' The header is rebuilt from scratch on every print, which replaces the value set in
            ' Berechnen_Click_1. If there is no extra headline, it starts with a line feed.
            ' Columns 17, 3, 18 and 19 each add one line, and a final line feed ends it.
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW.Item(2, 1)
            End If

            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & Chr(10) & docname
            End If

            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW.Item(18, 1)
            End If

            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW.Item(19, 1)
            End If
            Kopfzeile = Kopfzeile & Chr(10)

            ' The index picks the grid to print: 0 is fg, 1 and 5 are fgEffzins, 2 is fgG, 3 is
            ' fgSteu and 4 is fgnSt. Indexes 3 to 5 exist only after a calculation with taxes.
            Select Case Combo5.SelectedIndex

                Case 0
                    Dim objForm As Form = fg.PrintParameters.PrintPreviewDialog
                    objForm.Text = "Leasing - Gesamtkosten und Effektivzins " & Programmname & "     " & Dateiname
                    objForm.StartPosition = FormStartPosition.Manual

                    objForm.WindowState = FormWindowState.Maximized
                    Dim ps As PrintDocument = fg.PrintParameters.PrintDocument
                    With ps.DefaultPageSettings
                        ' PrintDocument margins are given in hundredths of an inch, so the left
                        ' margin is 0.5 inch and the bottom margin is 1.8 inches.
                        .Margins.Left = 50
                        .Margins.Bottom = 180


                        ' Inside case 0 the index is never 1, so this page always prints in
                        ' landscape.
                        If Combo5.SelectedIndex <> 1 Then
                            .Landscape = True
                        Else
                            .Landscape = False
                        End If
                    End With
                    ' Shrinks the selection to the top-left cell before the grid is printed.
                    fg.Select(0, 0, 0, 0)

                    fg.PrintParameters.HeaderFont = New Font("Tahoma", 10)

                    fg.PrintGrid("Leasing - Gesamtkosten und Effektivzins " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

                Case 1, 5
                    Dim objForm As Form = fgEffzins.PrintParameters.PrintPreviewDialog
                    objForm.Text = "Leasing - Gesamtkosten und Effektivzins " & Programmname & "     " & Dateiname
                    objForm.StartPosition = FormStartPosition.Manual
                    objForm.WindowState = FormWindowState.Maximized

                    Dim ps As PrintDocument = fgEffzins.PrintParameters.PrintDocument

                    With ps.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fgEffzins.Select(0, 0, 0, 0)

                    fgEffzins.PrintParameters.HeaderFont = New Font("Tahoma", 10)

                    fgEffzins.PrintGrid("Leasing - Gesamtkosten und Effektivzins " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                Case 2
                    Dim objForm As Form = fgG.PrintParameters.PrintPreviewDialog
                    objForm.Text = "Leasing - Gesamtkosten und Effektivzins " & Programmname & "     " & Dateiname
                    objForm.StartPosition = FormStartPosition.Manual
                    objForm.WindowState = FormWindowState.Maximized

                    Dim ps As PrintDocument = fgG.PrintParameters.PrintDocument

                    With ps.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fgG.Select(0, 0, 0, 0)

                    fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)

                    fgG.PrintGrid("Leasing - Gesamtkosten und Effektivzins " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                Case 3
                    Dim objForm As Form = fgSteu.PrintParameters.PrintPreviewDialog
                    objForm.Text = "Leasing - Gesamtkosten und Effektivzins " & Programmname & "     " & Dateiname
                    objForm.StartPosition = FormStartPosition.Manual
                    objForm.WindowState = FormWindowState.Maximized

                    Dim ps As PrintDocument = fgSteu.PrintParameters.PrintDocument

                    With ps.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180

                        ' The index here is 3, so the page is landscape.
                        If Combo5.SelectedIndex <> 1 Then
                            .Landscape = True
                        Else
                            .Landscape = False
                        End If
                    End With
                    fgSteu.Select(0, 0, 0, 0)

                    fgSteu.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgSteu.PrintGrid("Leasing - Gesamtkosten und Effektivzins " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                Case 4
                    Dim objForm As Form = fgnSt.PrintParameters.PrintPreviewDialog
                    objForm.Text = "Leasing - Gesamtkosten und Effektivzins " & Programmname & "     " & Dateiname
                    objForm.StartPosition = FormStartPosition.Manual
                    objForm.WindowState = FormWindowState.Maximized

                    Dim ps As PrintDocument = fgnSt.PrintParameters.PrintDocument

                    With ps.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        ' The index here is 4, so the page is landscape.
                        If Combo5.SelectedIndex <> 1 Then
                            .Landscape = True
                        Else
                            .Landscape = False
                        End If
                    End With
                    fgnSt.Select(0, 0, 0, 0)

                    fgnSt.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgnSt.PrintGrid("Leasing - Gesamtkosten und Effektivzins " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

            End Select

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
#End Region

#Region "Toolstrip"
    ''' <summary>
    ''' Änderungscheck sets datenänderung. When that flag comes back True, leeren is skipped and the
    ''' form keeps its contents.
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
        ' Moving focus away from the active input control lets its leave and validation events run
        ' before speichern reads the values.
        TabA.Focus()
        speichern()

    End Sub


#End Region

    Private Sub Berechnen_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Dim Betrag, Zins_P_A As Double
        Dim Zeile_Reihe As Integer
        Dim a_Vz_Ende As Byte
        Try
            TabA.Focus()
            TabA.SelectedIndex = 0

            'DruckVar
            Kopfzeile = "Ratensparen - Endkapital" & Programmname & "     " & Dateiname

            ' Eingabedaten reads the inputs first, and datencheck then sets datok. If datok is
            ' False, the method returns before any grid is cleared, so the earlier results stay on
            ' screen.
            Call Eingabedaten()

            Call datencheck()


            If datok = False Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            fg.Clear()
            fgnSt.Clear()
            fgSteu.Clear()
            fgEff.Clear()
            fgEffnSt.Clear()

            ' Datentypen für Zahlungsreihe festlegen
            fgnSt.Cols(1).DataType = GetType(Date)

            ' With Date as the data type, sorting on column 1 compares the values in date order,
            ' not as text.
            fg.Cols(1).DataType = GetType(Date)

            fgSteu.Cols(1).DataType = GetType(Date)

            'Anschaffungswert ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            Zeile_Reihe = 1

            ' The flag from check1 goes unchanged into all four Zahlungsreihe calls.
            If check1.Checked Then
                a_Vz_Ende = 1
            Else
                a_Vz_Ende = 0
            End If
            ' The acquisition value is passed negated, so it enters the series with the opposite
            ' sign to the special payment, the rates and the residual value. The first series
            ' starts at row 1, under the header row.
            Call Zahlungsreihe(fg, AK_Datum.Value, -AK.Value, "Anschaffungswert",
                          1,
                           1, 1, 1, 0.0F, 0.0F, 0.0F, 0.0F,
                           AK_Datum.Value,
                           a_Vz_Ende, False, Zeile_Reihe, 5, 1, 0.0)


            'Sonderzahlung +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

            Zeile_Reihe = fg.Rows.Count
            ' Each later series starts at fg.Rows.Count, so its rows are appended after the ones
            ' already written.
            Call Zahlungsreihe(fg, Sz_Datum.Value, Sz.Value, "Sonderzahlung",
                          1,
                           1, 1, 1, 0.0F, 0.0F, 0.0F, 0.0F,
                           Sz_Datum.Value,
                           a_Vz_Ende, False, Zeile_Reihe, 6, 1, 0.0)

            'Leasingraten +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

            Zeile_Reihe = fg.Rows.Count
            ' Ratenzahl.Value sets the number of rates, and combo2.SelectedIndex + 1 is passed for
            ' the rate series. Betrag and Zins_P_A have not been assigned yet, so they enter as 0.
            Call Zahlungsreihe(fg, Leasing_Datum.Value, Leasingrate.Value, "Rate",
                          Ratenzahl.Value,
                           combo2.SelectedIndex + 1, 1, 1, 0.0F, 0.0F, Betrag, Zins_P_A, 0,
                           a_Vz_Ende, False, Zeile_Reihe, 1, 1, 0.0)


            'Restwert ++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

            Zeile_Reihe = fg.Rows.Count
            Call Zahlungsreihe(fg, RW_Datum.Value, restwert.Value, "Restwert",
                          1,
                           1, 1, 1, 0.0F, 0.0F, 0.0F, 0.0F,
                           RW_Datum.Value,
                           a_Vz_Ende, False, Zeile_Reihe, 7, 1, 0.0)


            ' The Sort flags on columns 1 and 5 drive the UseColSort sort over columns 1 to 5.
            ' Rows end up in date order, and rows with the same date are ordered by column 5.
            fg.Cols(1).Sort = C1.Win.C1FlexGrid.SortFlags.Ascending
            fg.Cols(5).Sort = C1.Win.C1FlexGrid.SortFlags.Ascending
            fg.Sort(C1.Win.C1FlexGrid.SortFlags.UseColSort, 1, 5)

            ' effzinsglobal fills fgEff and returns the rate in effektivzins, while existiert
            ' reports whether a rate was found. The rate is shown with five decimals, and "--" is
            ' shown when there is none.
            Call effzinsglobal(fg, Combo1.SelectedIndex, fgEff, effektivzins, existiert)
            If existiert Then
                effzins.Value = Format(effektivzins, "##,##0.00000") & " %"
            Else
                effzins.Value = "--"
            End If


            ' The total of the rates is the count times the rate, for example 36 × 250 = 9000.
            Leasingraten.Value = Ratenzahl.Value * Leasingrate.Value
            Sonderzahlung.Value = Sz.Value
            RW.Value = restwert.Value


            ' +++++++++++++++ Steuern +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

            If Check2.Checked Then


                ' Steu_Leasing fills fgSteu and returns the total refund in Steuererstattung. If
                ' it sets fehler, the results are hidden, but the effective rate before taxes has
                ' already been written.
                Call Steu_Leasing(EG, fg, fgGewSt, fgEst, fgKöst, rb5.Checked, fgSteu, Steuererstattung, fehler)

                If fehler Then
                    ausblenden()
                    Exit Sub
                End If

                ' Zahlungsreihe nach Steuern

                Call Zahlungsreihe_nachSteuern(fg, fgSteu, fgnSt)

                ' The total after taxes subtracts the refund. For example, rates of 9000, a
                ' special payment of 2000 and a residual value of 5000 with a 3000 refund give
                ' 13000.
                GesZnSt.Value = Leasingraten.Value + Sonderzahlung.Value + RW.Value - Steuererstattung

                ' The rate after taxes runs through the same routine, applied to fgnSt.
                Call effzinsglobal(fgnSt, Combo1.SelectedIndex, fgEffnSt, effektivzins_nSt, existiert)
                If existiert Then
                    EZinSt.Value = Format(effektivzins_nSt, "##,##0.00000") & " %"
                Else
                    EZinSt.Value = "--"
                End If

                Steuerersparnis.Value = Format(Steuererstattung, "##,##0.00")


                ' The note shows only for a negative rate after taxes.
                If effektivzins_nSt < 0 Then
                    Hinweis.Visible = True
                    Hinweis.Value = "Der Effektivzinssatz ist negativ. Das ist z.B. dann der Fall, wenn der Betrag aller Leasingzahlungen abzüglich der Steuerersparnisse kleiner ist als der Anschaffungswert. Je kleiner der Effektivzinssatz ist, desto vorteilhafter ist die Leasingvariante."

                Else
                    Hinweis.Visible = False

                End If

                Label30.Text = "Gesamtzahlungen nach Steuern"

                ' With three entries, the three tax views are appended as indexes 3 to 5. A repeat
                ' calculation with taxes finds six entries and adds none.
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
                ' The entries are removed from the highest index down, so removing one does not
                ' shift the indexes of the ones still to be removed.
                If Combo5.Items.Count = 6 Then
                    Combo5.Items.RemoveAt(5)
                    Combo5.Items.RemoveAt(4)
                    Combo5.Items.RemoveAt(3)
                End If


            End If


            ' The header of column 3 is set after the series have been written.
            fg(0, 3) = "Betrag"

            ' Resetting to index 0 makes the first view the current one before ergebnisdarstellung
            ' and einblenden run.
            Combo5.SelectedIndex = 0
            Call ergebnisdarstellung()

            Call einblenden()


            ' After the sort, the last row holds the latest payment.
            fg.Row = fg.Rows.Count - 1


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The print button runs drucken for the view selected in Combo5.
    ''' </summary>
    Private Sub p_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        drucken()

    End Sub


End Class
