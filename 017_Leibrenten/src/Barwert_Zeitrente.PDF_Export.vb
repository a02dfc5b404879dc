' Exports one of three result grids to PDF and routes the menu and toolbar items to the PDF,
' Excel, print and calculation routines. pdf_Exportieren builds a header and footer from switch
' cells in row 1 of fgVW and picks fgG, fg or fgT from Tableau_Zeigen and Barwerttabelle_rechnen.
' It then marks rows in UserData and passes the grid and both texts to FlexPdfCreator. Every
' export handler sets Tableau_Zeigen before it calls its routine, and every calculation handler
' sets Barwerttabelle_rechnen before rechnen, so both flags are current when the next export runs.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel

Partial Public Class Barwert_Zeitrente
    Inherits System.Windows.Forms.Form

    Private Sub pdf_Exportieren()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' docname is used twice below, as a footer line and as a header line.
            docname = toolname + Programmname + "     " + Dateiname
            Fußzeile = ""
            ' Row 1 of fgVW holds switches, and a non-empty cell adds one line. Column 14 adds
            ' docname, column 15 adds the text in column 2, column 13 adds the text in column 11,
            ' and column 16 adds its own text. Lines are joined with vbCr.
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = docname
            End If
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(11, 1)
            End If
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW.Item(16, 1)
            End If
            ' Fußtext is always the last line. If column 14 is empty, the footer starts with a
            ' vbCr, and with no switch set it is just vbCr plus Fußtext.
            Fußzeile = Fußzeile + vbCr + (Fußtext)

            Extra_Headline = ""
            ' Only the exact value "1" in column 22 opens the ÜbSchrift dialog. Its text becomes
            ' the first header line, and the Trim check below drops text that is only blanks.
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            ' The header uses other switch columns than the footer: 17 adds column 2, 3 adds
            ' docname, and 18 and 19 add their own text.
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + docname
            End If
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(18, 1)
            End If
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(19, 1)
            End If
            ' Tableau_Zeigen False always exports fgG. True exports fgT after a value-table run
            ' and fg otherwise.
            If Tableau_Zeigen Then
                If Not Barwerttabelle_rechnen Then
                    ' One fixed row is set and the selection is moved to cell 0,0 before the
                    ' export.
                    fg.Rows.Fixed = 1
                    fg.Select(0, 0, 0, 0)
                    Dim wieoftcol As Integer = 0
                    Dim Seitenwiederholung As Integer = 0
                    Dim anz, anz2 As Integer
                    Seitenwiederholung = 40
                    wieoftcol = fg.Cols.Count
                    For anz = fg.Rows.Fixed To fg.Rows.Count - 1
                        ' With Fixed = 1 the loop starts at row 1, so only rows 40, 80, … get "*".
                        ' For example, 95 rows mark rows 40 and 80.
                        fg.Rows(anz).UserData = IIf(anz Mod Seitenwiederholung = 0, "*", Nothing)
                    Next
                    For anz2 = fg.Cols.Fixed To fg.Cols.Count - 1
                        ' wieoftcol equals Cols.Count and anz2 stays below it, so anz2 Mod
                        ' wieoftcol is anz2 itself. Only column 0 can get "*", and only when
                        ' Cols.Fixed is 0.
                        fg.Cols(anz2).UserData = IIf(anz2 Mod wieoftcol = 0, "*", Nothing)
                    Next
                    Dim pdfexportieren As New FlexPdfCreator(fg, Kopfzeile, Fußzeile, False)
                    pdfexportieren.Save(0)
                Else
                    ' The same steps as the fg branch, applied to the value-table grid fgT.
                    fgT.Rows.Fixed = 1
                    fgT.Select(0, 0, 0, 0)
                    Dim wieoftcol As Integer = 0
                    Dim Seitenwiederholung As Integer = 0
                    Dim anz, anz2 As Integer
                    Seitenwiederholung = 40
                    wieoftcol = fgT.Cols.Count
                    For anz = fgT.Rows.Fixed To fgT.Rows.Count - 1
                        fgT.Rows(anz).UserData = IIf(anz Mod Seitenwiederholung = 0, "*", Nothing)
                    Next
                    For anz2 = fgT.Cols.Fixed To fgT.Cols.Count - 1
                        fgT.Cols(anz2).UserData = IIf(anz2 Mod wieoftcol = 0, "*", Nothing)
                    Next
                    Dim pdfexportieren As New FlexPdfCreator(fgT, Kopfzeile, Fußzeile, False)
                    pdfexportieren.Save(0)
                End If
            Else
                fgG.Rows.Fixed = 1
                fgG.Select(0, 0, 0, 0)
                Dim wieoftcol As Integer = 0
                Dim Seitenwiederholung As Integer = 0
                Dim anz, anz2 As Integer
                Seitenwiederholung = 40
                wieoftcol = fgG.Cols.Count
                For anz = fgG.Rows.Fixed To fgG.Rows.Count - 1
                    fgG.Rows(anz).UserData = IIf(anz Mod Seitenwiederholung = 0, "*", Nothing)
                Next
                For anz2 = fgG.Cols.Fixed To fgG.Cols.Count - 1
                    fgG.Cols(anz2).UserData = IIf(anz2 Mod wieoftcol = 0, "*", Nothing)
                Next
                Dim pdfexportieren As New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
                pdfexportieren.Save(0)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset on both paths, and any error is shown in a message box.
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    Private Sub BerechnungstableauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem.Click
        Tableau_Zeigen = True
        pdf_Exportieren()
    End Sub

    Private Sub KurzergebnisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem.Click
        Tableau_Zeigen = False
        pdf_Exportieren()
    End Sub

    ''' <summary>
    ''' The toolbar button itself exports the short result, just like the Kurzergebnis item.
    ''' </summary>
    Private Sub PDF_Export_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PDF_Export.ButtonClick
        Tableau_Zeigen = False
        pdf_Exportieren()

    End Sub

    ''' <summary>
    ''' The Excel handlers set Tableau_Zeigen the same way as the PDF handlers, so Excel_Exportieren
    ''' can read it.
    ''' </summary>
    Private Sub BerechnungstableauToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem1.Click
        Tableau_Zeigen = True
        Excel_Exportieren()

    End Sub

    Private Sub ToolStripExcel_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.ButtonClick
        Tableau_Zeigen = False
        Excel_Exportieren()
    End Sub

    Private Sub KurzergebnisToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem1.Click
        Tableau_Zeigen = False
        Excel_Exportieren()
    End Sub

    ''' <summary>
    ''' The print handlers follow the same pattern for drucken.
    ''' </summary>
    Private Sub p_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.ButtonClick

        Tableau_Zeigen = False
        drucken()
    End Sub

    Private Sub KurzergebnisToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem2.Click
        Tableau_Zeigen = False
        drucken()
    End Sub

    Private Sub BerechnungstableauToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem2.Click
        Tableau_Zeigen = True
        drucken()
    End Sub

    Private Sub stichtagszahlung()
        ' entgelt richtigstellen
        Me.ProcessTabKey(True)
        EG.Focus()
        Einbeziehen = True
        Dim anders_zahlen As Boolean = False
        Dim AD As Date = Anfdatum.Value
        Dim RD As Date = ratdatum1.Value
        ' The Abfrage dialog opens when both dates share the day of month or both fall on a month
        ' end. For example, 31 Jan and 28 Feb differ in day, but both are month ends.
        If AD.Day = RD.Day Then
            anders_zahlen = True
        Else ' prüfen, ob anfangsdatum Monatsletzter ist
            ' monatsletzter is given the field monatsende, whose value is read right after each
            ' call.
            monatsletzter(AD, monatsende)
            If monatsende Then 'dann rentendatum prüfen
                monatsletzter(RD, monatsende)
                If monatsende Then 'dann anderes Zahlen
                    anders_zahlen = True
                End If

            End If

        End If
        If anders_zahlen Then
            Abfrage.ShowDialog()
        End If

    End Sub

    Private Sub BarwerttabelleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarwerttabelleToolStripMenuItem.Click
        EG.Focus()
        ' für Menu Barwerttabelle
        stichtagszahlung()
        Barwerttabelle_rechnen = True
        rechnen()
    End Sub

    Private Sub BarwertZumBewertungsstichtagToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarwertZumBewertungsstichtagToolStripMenuItem.Click
        Barwerttabelle_rechnen = False
        ' Unlike stichtagszahlung, this compares the full dates, so only exactly equal dates open
        ' Abfrage, and Einbeziehen is left unchanged.
        If Anfdatum.Value = ratdatum1.Value Then
            Abfrage.ShowDialog()
        End If
        rechnen()
    End Sub

    Private Sub Berechnen_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.ButtonClick
        Barwerttabelle_rechnen = False
        If Anfdatum.Value = ratdatum1.Value Then
            Abfrage.ShowDialog()
        End If
        rechnen()
    End Sub


End Class
