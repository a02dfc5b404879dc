' Computes the residual value a lease needs so that its effective interest rate matches the target
' rate entered in EffzivorSteu, and prints the result grids. Berechnen_Click repeatedly sets
' Restwert and calls iteration, which rebuilds the payment series in fg and lets effzinsglobal set
' effektivzins and existiert. These form-level fields, along with Kopfzeile and Fußzeile, are
' shared between the calculation and printing. When Check2 is ticked, the result is also converted
' to after-tax figures in fgSteu and fgnSt. The entries of Combo5 are adjusted to match, and
' drucken later uses them to pick which grid goes to print preview.
Imports C1.C1Pdf
Imports C1.C1Excel

Partial Public Class Leasing_Restwert
    Inherits System.Windows.Forms.Form

#Region "Class-Variablen"


#End Region

#Region "Daten drucken"

    ''' <summary>
    ''' Builds the footer and header text from the print settings in column 1 of fgVW, then previews
    ''' whichever grid Combo5 selects. A cell counts as switched on when its text is not empty. For
    ''' example, if only row 14 is filled, the footer is Lf + docname + Lf + Fußtext + Lf + date,
    ''' tabs and page counter.
    ''' </summary>
    Private Sub drucken()

        ' Any exception from building the text or from printing is caught at the end and shown as
        ' a message.
        Try
            docname = "Leasing - Restwert" + Programmname + "     " + Dateiname 'wird in der Fußzeile von jeder Druckseite ausgegeben
            Fußzeile = ""

            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + docname
            End If

            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW(2, 1)
            End If

            ' This part is appended without a line feed, so fgVW(11,1) shares a line with whatever
            ' was added before it.
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If

            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW(16, 1)
            End If

            ' The footer always ends with Fußtext, the short date and the page counter. The {0}
            ' and {1} placeholders stay as literal text for PrintGrid to fill in.
            Fußzeile = Fußzeile + ControlChars.Lf + Fußtext + ControlChars.Lf + Format(DateTime.Now, "d") + ControlChars.Tab + ControlChars.Tab + "Seite {0} / {1}"

            Extra_Headline = ""

            ' The extra-headline dialog only opens when the setting in row 22 is exactly "1". An
            ' empty entry in the dialog leaves Extra_Headline empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""

            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If

            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW(2, 1)
            End If


            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Lf + docname
            End If

            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW(18, 1)
            End If

            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW(19, 1)
            End If

            ' The trailing line feed keeps an empty line between the header block and the grid.
            Kopfzeile = Kopfzeile + ControlChars.Lf

            ' Cases 1 and 5 both print fgEffzins. Cases 0, 3 and 4 print in landscape and cases 1,
            ' 2 and 5 in portrait. No case handles an index of -1, so nothing is printed when
            ' Combo5 has no selection.
            Select Case Combo5.SelectedIndex
                Case 0
                    Dim pp As Form = fg.PrintParameters.PrintPreviewDialog
                    pp.Text = "Leasing - Restwert " + Programmname + "     " + Dateiname

                    pp.StartPosition = FormStartPosition.Manual
                    pp.WindowState = FormWindowState.Maximized

                    Dim doc As System.Drawing.Printing.PrintDocument
                    doc = fg.PrintParameters.PrintDocument

                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        ' Inside Case 0 the index is always 0, so this test always chooses
                        ' landscape.
                        If Combo5.SelectedIndex <> 1 Then
                            .Landscape = True
                        Else
                            .Landscape = False
                        End If
                    End With

                    ' Selecting the single cell 0,0 clears any larger cell selection before the
                    ' grid is printed.
                    fg.Select(0, 0, 0, 0)
                    fg.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fg.PrintGrid("Leasing - Restwert " + Programmname + "     " + Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

                Case 1, 5
                    Dim pp As Form = fgEffzins.PrintParameters.PrintPreviewDialog
                    pp.Text = "Leasing - Restwert " + Programmname + "     " + Dateiname

                    pp.StartPosition = FormStartPosition.Manual
                    pp.WindowState = FormWindowState.Maximized

                    Dim doc As System.Drawing.Printing.PrintDocument
                    doc = fgEffzins.PrintParameters.PrintDocument


                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With

                    fgEffzins.Select(0, 0, 0, 0)
                    fgEffzins.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fgEffzins.PrintGrid("Leasing - Restwert " + Programmname + "     " + Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                Case 2
                    Dim pp As Form = fgG.PrintParameters.PrintPreviewDialog
                    pp.Text = "Leasing - Restwert " + Programmname + "     " + Dateiname

                    pp.StartPosition = FormStartPosition.Manual
                    pp.WindowState = FormWindowState.Maximized

                    Dim doc As System.Drawing.Printing.PrintDocument
                    doc = fgG.PrintParameters.PrintDocument

                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With

                    fgG.Select(0, 0, 0, 0)
                    fgG.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fgG.PrintGrid("Leasing - Restwert " + Programmname + "     " + Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                Case 3
                    Dim pp As Form = fgSteu.PrintParameters.PrintPreviewDialog
                    pp.Text = "Leasing - Restwert " + Programmname + "     " + Dateiname

                    pp.StartPosition = FormStartPosition.Manual
                    pp.WindowState = FormWindowState.Maximized

                    Dim doc As System.Drawing.Printing.PrintDocument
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
                    fgSteu.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fgSteu.PrintGrid("Leasing - Restwert " + Programmname + "     " + Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
                Case 4
                    Dim pp As Form = fgnSt.PrintParameters.PrintPreviewDialog
                    pp.Text = "Leasing - Restwert " + Programmname + "     " + Dateiname

                    pp.StartPosition = FormStartPosition.Manual
                    pp.WindowState = FormWindowState.Maximized

                    Dim doc As System.Drawing.Printing.PrintDocument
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
                    fgnSt.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fgnSt.PrintGrid("Leasing - Restwert " + Programmname + "     " + Dateiname, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)
            End Select
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
#End Region

#Region "Tool-Leiste"

    ''' <summary>
    ''' Änderungscheck sets datenänderung. When it is True the click ends here and the form is not
    ''' cleared.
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
        ' Moving focus to TabA first lets the input control being edited run its leave and
        ' validation handling before speichern runs.
        TabA.Focus()
        speichern()
    End Sub
#End Region

#Region "Berechnungsblock"

    ''' <summary>
    ''' Searches for the residual value using the secant method, treating the gap between the
    ''' computed effective rate and the target rate as a function of Restwert. It stops when two
    ''' successive gaps differ by less than 0.0001.
    ''' </summary>
    Private Sub Berechnen_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Dim periodeR As Integer 'Variable zur Ermittlung der Anzahl der Perioden
        Dim ultimo As Byte

        Try
            TabA.Focus()
            TabA.SelectedIndex = 0

            Kopfzeile = "Ratensparen - Endkapital" + Programmname + "     " + Dateiname 'wird bei Druckausgabe angezeigt


            'Einlesen der Werte aus den Steuerelementen
            Eingabedaten()

            'Daten werden auf Vollständigkeit hin kontrolliert
            datencheck()
            ' The cursor is reset before leaving, because the calculation never runs on incomplete
            ' data.
            If datok = False Then
                'Mauszeiger freigeben
                Cursor = Cursors.Default
                Exit Sub
            End If

            'Vorbereitung des Flexgrids
            fg.Clear()
            fgnSt.Clear()
            fgSteu.Clear()
            fgEff.Clear()
            fgEffnSt.Clear()

            fgnSt.Cols(1).DataType = GetType(DateTime)
            fg.Cols(1).DataType = GetType(DateTime)
            fgSteu.Cols(1).DataType = GetType(DateTime)

            periodeR = 1

            If check1.Checked = True Then
                ultimo = 1
            Else
                ultimo = 0
            End If


            ' The first guess is whatever is left of the acquisition value after the special
            ' payment and all rates. For example, 30000 - 3000 - 36*600 = 5400.
            Restwert = AK.Value - Sz.Value - Ratenzahl.Value * Leasingrate.Value
            iteration()
            Kow1 = effektivzins - EffzivorSteu.Value
            BW1 = Restwert

            ' The second guess must differ from the first or the secant step would divide by zero.
            ' Here 5400 becomes 5670, and a first guess of 0 is replaced by 10 % of AK.
            If Restwert <> 0 Then
                Restwert = 1.05 * Restwert
            Else
                Restwert = 0.1 * AK.Value
            End If

            iteration()
            Kow2 = effektivzins - EffzivorSteu.Value
            BW2 = Restwert

            Do
                ' This is the secant step, which takes the root of the line through the two last
                ' points. For example, with BW1 = 1000, Kow1 = 0.5, BW2 = 1050 and Kow2 = -0.5,
                ' the step gives 1000 - 0.5*50/(-1) = 1025.
                iterawert = BW1 - ((Kow1 * (BW2 - BW1)) / (Kow2 - Kow1))
                runden(iterawert, 2)
                Restwert = iterawert
                iteration()

                ' When effzinsglobal finds no rate for the current series, the search stops
                ' without showing any result.
                If existiert = False Then
                    MsgBox("Eine Lösung existiert nicht ! Prüfen Sie ggf. Ihre Eingabedaten.", Title:="Lösung")

                    Exit Sub
                End If

                ' The older point is dropped, so each step uses the two latest guesses.
                BW1 = BW2
                Kow1 = Kow2


                BW2 = Restwert
                Kow2 = effektivzins - EffzivorSteu.Value
            Loop Until Math.Abs(Kow2 - Kow1) < 0.0001

            'Runden der Restwertzahlung
            runden(Restwert, 2)
            ' After rounding, the series is rebuilt once more, so fg, effektivzins and existiert
            ' all belong to the final Restwert that is shown.
            iteration()

            Leas_Restwert.Value = Restwert

            If existiert = True Then
                effzins.Value = Format(effektivzins, "##,##0.00000") + " %"
            Else
                effzins.Value = "--"
            End If

            Leasingraten.Value = Ratenzahl.Value * Leasingrate.Value

            Sonderzahlung.Value = Sz.Value

            'Ausgabe errechneter Restwert
            RW.Value = Restwert


            If Check2.Checked = True Then
                ' Steu_Leasing fills fgSteu from fg and the tax grids and returns the total refund
                ' in Steuererstattung. If fehler is set, the results are hidden and the after-tax
                ' part is skipped.
                Steu_Leasing(EG, fg, fgGewSt, fgEst, fgKöst, rb5.Checked, fgSteu, Steuererstattung, fehler)


                If fehler = True Then
                    ausblenden()
                    Exit Sub
                End If

                'Ermittlung der Zahlungsreihe nach Steuern
                Zahlungsreihe_nachSteuern(fg, fgSteu, fgnSt)

                ' The after-tax total is the gross payments minus the tax refund.
                GesZnSt.Value = Leasingraten.Value + Sonderzahlung.Value + RW.Value - Steuererstattung


                effzinsglobal(fgnSt, CByte(Combo1.SelectedIndex), fgEffnSt, effektivzins_nSt, existiert)

                If existiert = True Then
                    EZinSt.Value = Format(effektivzins_nSt, "##,##0.00000") + " %"
                Else
                    EZinSt.Value = "--"
                End If

                Steuerersparnis.Value = Format(Steuererstattung, "##,##0.00")

                If effektivzins_nSt < 0 Then
                    Hinweis.Visible = True
                    Hinweis.Value = "Der Effektivzinssatz ist negativ. Das ist z.B. dann der Fall, wenn der Betrag aller Leasingzahlungen abzüglich der Steuerersparnisse kleiner ist als der Anschaffungswert. Je kleiner der Effektivzinssatz ist, desto vorteilhafter ist die Leasingvariante."
                Else
                    Hinweis.Visible = False
                End If

                Label30.Text = "Gesamtzahlungen nach Steuern"

                ' The three after-tax views are only added when the list holds just the three base
                ' entries. This keeps repeated calculations from adding duplicates.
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

                ' The entries are removed from the highest index down, so each removal leaves the
                ' lower indices unchanged.
                If Combo5.Items.Count = 6 Then
                    Combo5.Items.RemoveAt(5)
                    Combo5.Items.RemoveAt(4)
                    Combo5.Items.RemoveAt(3)
                End If
            End If

            fg(0, 3) = "Betrag"

            ' Index 0 is reset so the display and drucken start with the payment series grid fg.
            Combo5.SelectedIndex = 0

            ergebnisdarstellung()

            einblenden()

            fg.Row = fg.Rows.Count - 1
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

#Region ""
    ''' <summary>
    ''' Rebuilds the whole payment series in fg for the current Restwert and computes its effective
    ''' rate. The secant loop calls this for every new guess.
    ''' </summary>
    Private Sub iteration()
        'Barwertverfahren (Kapitalwertmethode)

        fg.Clear()
        fg.Cols(1).DataType = GetType(DateTime)
        ' Row 0 holds the column headers, so the payments start at row 1.
        startzeile = 1

        'Eigeneigenumssituation
        Zahlungsreihe(fg, AK_Datum.Value, -AK.Value, "Anschaffungswert", 1, 1, 1, 1, 0, 0, 0, 0, AK_Datum.Value, ultimo, False, startzeile, 5, 1, 0)
        ' Each block is appended after the rows already present, because startzeile is taken from
        ' the current row count.
        startzeile = fg.Rows.Count

        Zahlungsreihe(fg, Sz_Datum.Value, Sz.Value, "Sonderzahlung", 1, 1, 1, 1, 0, 0, 0, 0, Sz_Datum.Value, ultimo, False, startzeile, 6, 1, 0)

        startzeile = fg.Rows.Count
        ' The rates are the only block with more than one entry. Ratenzahl gives their count, and
        ' combo2's index plus one is passed in the interval position.
        Zahlungsreihe(fg, Leasing_Datum.Value, Leasingrate.Value, "Rate", Ratenzahl.Value, combo2.SelectedIndex + 1, 1, 1, 0, 0, maxsparrate_R, minsparrate_R, 0, ultimo, False, startzeile, 1, 1, 0)

        startzeile = fg.Rows.Count

        Zahlungsreihe(fg, RW_Datum.Value, Restwert, "Restwert", 1, 1, 1, 1, 0, 0, 0, 0, RW_Datum.Value, ultimo, False, startzeile, 7, 1, 0)

        'Zahlungsreihe zeitlich sortieren
        fg.Cols(1).Sort = C1.Win.C1FlexGrid.SortFlags.Ascending
        ' Columns 1 and 5 are marked ascending, and the sort uses each column's own Sort setting
        ' across columns 1 to 5. This puts the payments in date order before the rate is computed.
        fg.Cols(5).Sort = C1.Win.C1FlexGrid.SortFlags.Ascending
        fg.Sort(C1.Win.C1FlexGrid.SortFlags.UseColSort, 1, 5)

        'Ermittlung des Barwerts im Ausgangszustand für die Übergabe der Cashflows vor Steuern
        effzinsglobal(fg, CByte(Combo1.SelectedIndex), fgEff, effektivzins, existiert)
    End Sub

#End Region

#End Region

#Region "Drucken"

    ''' <summary>
    ''' The print button only calls drucken, which reads the current Combo5 selection.
    ''' </summary>
    Private Sub p_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        drucken()
    End Sub

#End Region

End Class
