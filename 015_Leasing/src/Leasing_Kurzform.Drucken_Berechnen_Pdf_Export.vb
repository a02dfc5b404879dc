' Handles the short-form leasing form's commands: editing shortcuts, new, save, calculation,
' printing and PDF export. Berechnen_Click_1 checks the input through datencheck, passes fg to
' Zahlungsreihe once for each payment series, sorts fg, gets the effective rate from effzinsglobal
' and works out the totals, then calls ergebnisdarstellung and einblenden. drucken and
' PDF_Export_Click_1 share the fields docname, Kopfzeile and Fußzeile, which both build from cells
' in row 1 of fgVW. Both use Combo5.SelectedIndex to choose whether fg, fgEffzins or fgG is
' output, and Berechnen resets that index to 0 after each calculation.
Imports System
Imports System.Math
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports C1.C1Excel
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid
Imports VB = Microsoft.VisualBasic


Partial Public Class Leasing_Kurzform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows both result boxes and enables p and the print, PDF and Excel commands;
    ''' Berechnen_Click_1 calls it as its last step, after the results have been filled in.
    ''' </summary>
    Private Sub einblenden()
        Try
            ErgBox.Visible = True
            ErgBox2.Visible = True

            p.Enabled = True
            DruckenToolStripMenuItem.Enabled = True
            PDF_Export.Enabled = True
            ToolStripExcel.Enabled = True

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Undoes the last edit of the focused field.
    ''' </summary>
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub
    ''' <summary>
    ''' Home followed by Shift+End selects the whole current line of the focused control before
    ''' Ctrl+X, so the entire line is cut, not just the user's selection.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub
    ''' <summary>
    ''' Copies the whole current line of the focused control, using the same Home and Shift+End
    ''' selection as the cut command.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub
    ''' <summary>
    ''' Because the line is selected first, the pasted clipboard text replaces the whole current
    ''' line rather than being inserted at the caret.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' The True argument makes the call wait until the F1 keystroke has been processed.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub
    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        drucken()
    End Sub
    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        drucken()
    End Sub
    ''' <summary>
    ''' Prints one of three grids, chosen by Combo5: fg in landscape, fgEffzins or fgG in portrait.
    ''' Each uses the header and footer strings built at the start.
    ''' </summary>
    Private Sub drucken()
        Try

            docname = "Leasing - Kurzform " & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' Chr(10) starts a new line in the header or footer text; each fgVW cell is added only
            ' when it is not empty.
            Fußzeile = Fußzeile + Chr(10) + docname
            If fgVW(2, 1) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)
            End If
            If fgVW(11, 1) <> "" Then
                ' fgVW(11,1) stays on the same footer line as fgVW(2,1), after a dash; if
                ' fgVW(2,1) is empty, it goes on the docname line instead.
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
            End If
            ' In C1FlexGrid header and footer strings, tabs split the text into left, centre and
            ' right sections, and {0} and {1} are replaced with the page number and page count.
            ' This puts the date at the left and "Seite n / m" at the right of the last line.
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(DateTime.Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"


            Dim doc As PrintDocument
            Dim Vorschau As Form
            Kopfzeile = ""
            If fgVW(2, 1) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(2, 1)
            End If
            Kopfzeile += Chr(10) & docname
            If fgVW(18, 1) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(18, 1)
            End If
            If fgVW(19, 1) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(19, 1)
            End If
            Kopfzeile += Chr(10)

            ' The three cases differ only in the grid used and its page orientation; the preview
            ' title, margins and header font are the same in all three.
            Select Case Combo5.SelectedIndex
                Case 0
                    Vorschau = fg.PrintParameters.PrintPreviewDialog
                    Vorschau.Text = "Leasing - Kurzform " & Programmname & "     " & Dateiname
                    Vorschau.StartPosition = FormStartPosition.Manual
                    Vorschau.WindowState = FormWindowState.Maximized
                    doc = fg.PrintParameters.PrintDocument
                    With doc.DefaultPageSettings
                        ' PrintDocument margins are in hundredths of an inch, so this gives a left
                        ' margin of 0.5 inch and a bottom margin of 1.8 inch, leaving space for
                        ' the multi-line footer.
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        If Combo5.SelectedIndex <> 1 Then
                            .Landscape = True
                        Else
                            .Landscape = False
                        End If
                    End With
                    ' Moves the selection to cell 0,0 before the grid is printed.
                    fg.Select(0, 0, 0, 0)
                    fg.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fg.PrintGrid("Leasing - Kurzform " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                Case 1
                    Vorschau = fgEffzins.PrintParameters.PrintPreviewDialog
                    Vorschau.Text = "Leasing - Kurzform " & Programmname & "     " & Dateiname
                    Vorschau.StartPosition = FormStartPosition.Manual
                    Vorschau.WindowState = FormWindowState.Maximized
                    doc = fgEffzins.PrintParameters.PrintDocument
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fgEffzins.Select(0, 0, 0, 0)
                    fgEffzins.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgEffzins.PrintGrid("Leasing - Kurzform " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                Case 2
                    Vorschau = fgG.PrintParameters.PrintPreviewDialog
                    Vorschau.Text = "Leasing - Kurzform " & Programmname & "     " & Dateiname
                    Vorschau.StartPosition = FormStartPosition.Manual
                    Vorschau.WindowState = FormWindowState.Maximized
                    doc = fgG.PrintParameters.PrintDocument
                    With doc.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fgG.Select(0, 0, 0, 0)
                    fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgG.PrintGrid("Leasing - Kurzform " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)

            End Select
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Änderungscheck runs first, and leeren clears the form only if datenänderung is False
    ''' afterwards.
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
    ''' <summary>
    ''' Focus moves to TabA before speichern, so the field being edited loses focus before the data
    ''' is saved.
    ''' </summary>
    Private Sub ToolStripButtonSpeichern_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        TabA.Focus()
        speichern()
    End Sub
    Private Sub Berechnen_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try
            Dim Tag1 As Date
            Dim erg, erg2 As Double
            Dim AnzahlZ As Integer
            Dim Err As Byte
            TabA.Focus()
            TabA.SelectedIndex = 0
            Kopfzeile = "Ratensparen - Endkapital" & Programmname & "     " & Dateiname
            ' datencheck must set datok; if the input fails, the calculation stops before fg is
            ' cleared, so earlier results stay on screen.
            datencheck()
            If datok = False Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            fg.Clear()
            AnzahlZ = 1
            Err = 0
            'Anschaffungswert
            Zahlungsreihe(fg, "01.01.2000", -AK.Value, "Anschaffungswert", 1, 1, 1, 1, 0.0F, 0.0F, 0.0F, 0.0F, "01.01.2000", Err, False, AnzahlZ, 1, 1, 0)
            AnzahlZ = fg.Rows.Count
            Zahlungsreihe(fg, "01.01.2000", Sz.Value, "Sonderzahlung", 1, 1, 1, 1, 0.0F, 0.0F, 0.0F, 0.0F, "01.01.2000", Err, False, AnzahlZ, 1, 1, 0)
            ' AnzahlZ is read again from fg.Rows.Count before each Zahlungsreihe call, so each
            ' call gets the current row count after the rows added by the previous one.
            AnzahlZ = fg.Rows.Count
            ' Combo2 index 0 starts the rates one month after the base date (01.02.2000); any
            ' other index starts them on the base date itself.
            If Combo2.SelectedIndex = 0 Then
                Tag1 = "01.02.2000"
                Zahlungsreihe(fg, "01.02.2000", Leasingrate.Value, "Rate", Ratenzahl.Value, 1, 1, 1, 0.0F, 0.0F, erg, erg2, 0, Err, False, AnzahlZ, 1, 1, 0)

            Else
                Tag1 = "01.01.2000"
                Zahlungsreihe(fg, "01.01.2000", Leasingrate.Value, "Rate", Ratenzahl.Value, 1, 1, 1, 0.0F, 0.0F, erg, erg2, 0, Err, False, AnzahlZ, 1, 1, 0)
            End If
            'Restwert
            Tag1 = DateAdd(DateInterval.Month, Ratenzahl.Value - 1, Tag1)
            AnzahlZ = fg.Rows.Count
            Zahlungsreihe(fg, Tag1, restwert.Value, "Restwert", 1, 1, 1, 1, 0, 0, 0, 0, Tag1, Err, False, AnzahlZ, 1, 1, 0)
            ' Sorts by date (column 1), then by column 5, so rows with the same date from
            ' different series keep a fixed order before the rate is calculated.
            fg.Cols(1).Sort = SortFlags.Ascending
            fg.Cols(5).Sort = SortFlags.Ascending
            fg.Sort(SortFlags.UseColSort, 1, 5)
            'Effektivzins durch Prozedur ermitteln
            fgEff.Clear()
            effzinsglobal(fg, Combo1.SelectedIndex, fgEff, effektivzins, existiert)
            ' The rate is shown with five decimal places followed by " %".
            effzins.Value = Format(effektivzins, "##,##0.00000") & " %"

            ' Example: special payment 5000, 36 rates of 300 and residual value 10000 give total
            ' payments of 25800; with a cost of 24000, the interest cost is 1800.
            Gesamtzahlungen.Value = Sz.Value + Ratenzahl.Value * Leasingrate.Value + restwert.Value
            Zinskosten.Value = Gesamtzahlungen.Value - AK.Value

            fg(0, 3) = "Betrag"
            ' Resets the output choice to fg, so printing or exporting right after a calculation
            ' uses the payment schedule.
            Combo5.SelectedIndex = 0
            ergebnisdarstellung()
            einblenden()
            fg.Row = fg.Rows.Count - 1
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub

    Private Sub p_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        drucken()
    End Sub
    ''' <summary>
    ''' Exports the grid chosen by Combo5 to PDF through FlexPdfCreator. Header and footer lines are
    ''' separated by Chr(13), and each line is included only when its switch cell in fgVW is not
    ''' empty.
    ''' </summary>
    Private Sub PDF_Export_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.Click
        Try
            Dim x As Integer
            Dim y As Integer
            Dim pdf As FlexPdfCreator
            Dim pdfEffzins As FlexPdfCreator
            Dim pdfGraph As FlexPdfCreator
            docname = "Leasing - Kurzform" & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                ' The switch cell checked here is not the cell whose text is added: fgVW(15,1)
                ' controls fgVW(2,1), and fgVW(13,1) controls fgVW(11,1).
                Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)
            End If
            Fußzeile = Fußzeile + Chr(13) + Fußtext

            Extra_Headline = ""
            ' Only when fgVW(22,1) is "1" does the ÜbSchrift dialog open, and its non-empty
            ' Plus_Headline text becomes the first header line.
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
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile += Chr(13) & docname
            End If

            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(19, 1)
            End If

            If Combo5.SelectedIndex = 0 Then
                fg.Rows.Fixed = 1
                fg.Select(0, 0, 0, 0)
                Dim Zeilenanzahl As Integer
                Zeilenanzahl = 40
                Dim Spaltenanzahl As Integer
                Spaltenanzahl = fg.Cols.Count
                ' Sets UserData to "*" on every row whose index is a multiple of 40 (rows 40, 80,
                ' …) and clears it on all other non-fixed rows before FlexPdfCreator is built.
                For y = fg.Rows.Fixed To fg.Rows.Count - 1
                    fg.Rows(y).UserData = IIf(y Mod Zeilenanzahl = 0, "*", Nothing)
                Next y

                ' x Mod Cols.Count is 0 only when x is 0, so the only column that can be marked is
                ' column 0, and only if Cols.Fixed is 0.
                For x = fg.Cols.Fixed To fg.Cols.Count - 1
                    fg.Cols(x).UserData = IIf(x Mod Spaltenanzahl = 0, "*", Nothing)
                Next x
                pdf = New FlexPdfCreator(fg, Kopfzeile, Fußzeile, 1)

                pdf.Save(1)
            ElseIf Combo5.SelectedIndex = 1 Then

                fgEffzins.Rows.Fixed = 1
                fgEffzins.Select(0, 0, 0, 0)
                Dim Zeilenanzahl As Integer
                Zeilenanzahl = 40
                Dim Spaltenanzahl As Integer
                Spaltenanzahl = fgEffzins.Cols.Count
                For y = fgEffzins.Rows.Fixed To fgEffzins.Rows.Count - 1
                    fgEffzins.Rows(y).UserData = IIf(y Mod Zeilenanzahl = 0, "*", Nothing)
                Next y

                For x = fgEffzins.Cols.Fixed To fgEffzins.Cols.Count - 1
                    fgEffzins.Cols(x).UserData = IIf(x Mod Spaltenanzahl = 0, "*", Nothing)
                Next x
                pdfEffzins = New FlexPdfCreator(fgEffzins, Kopfzeile, Fußzeile, 1)

                pdfEffzins.Save(1)

            ElseIf Combo5.SelectedIndex = 2 Then

                fgG.Rows.Fixed = 1
                fgG.Select(0, 0, 0, 0)
                Dim Zeilenanzahl As Integer
                Zeilenanzahl = 40
                Dim Spaltenanzahl As Integer
                Spaltenanzahl = fgG.Cols.Count
                For y = fgG.Rows.Fixed To fgG.Rows.Count - 1
                    fgG.Rows(y).UserData = IIf(y Mod Zeilenanzahl = 0, "*", Nothing)
                Next y

                For x = fgG.Cols.Fixed To fgG.Cols.Count - 1
                    fgG.Cols(x).UserData = IIf(x Mod Spaltenanzahl = 0, "*", Nothing)
                Next x
                ' The graph grid fgG is created and saved with 0, while the two tables use 1.
                pdfGraph = New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, 0)

                pdfGraph.Save(0)
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub

End Class
