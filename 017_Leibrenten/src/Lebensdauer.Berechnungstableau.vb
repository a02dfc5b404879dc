' Offers three outputs of the MatrixB result grid: a PDF through FlexPdfCreator, an Excel file
' through ExcelExport1, and a print preview through the grid's own PrintGrid. Each path first
' rebuilds the form-level fields docname, Fußzeile and Kopfzeile. Which lines go into them depends
' on whether certain cells in column 1 of fgVW are non-empty. When fgVW(22,1) is "1", the
' ÜbSchrift dialog is shown modally before the header is built, and any text it returns becomes
' the header's first line. Tooltip texts and a KeyPreview toggle for the Notiz control complete
' the file.
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Partial Public Class Lebensdauer
    Inherits System.Windows.Forms.Form

    Private Sub BerechnungstableauERlebensfallversicherungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauERlebensfallversicherungToolStripMenuItem.Click
        Try
            ' Unlike the Excel and print paths, docname here leaves out Programmname.
            docname = toolname & "     " & Dateiname
            TTs.BackColor = Color.Empty
            ' Moves the selection to cell (0,0) before the grid is rendered.
            MatrixB.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor

            ' Each footer line is added only when its flag cell in fgVW is non-empty. Row 14 adds
            ' docname, row 15 adds the text in row 2, row 13 adds the text in row 11, and row 16
            ' adds its own text. Fußtext is always appended last. Lines are joined with vbCr.
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + (fgVW(16, 1))
            End If
            Fußzeile = Fußzeile + vbCr + (Fußtext)

            'Frager nach Extraüberschrift
            Extra_Headline = ""
            ' The dialog is modal, so the header below is built only after the user closes it.
            ' Empty text leaves Extra_Headline as "".
            If fgVW(22, 1) = "1" Then
                'Anzahl der Extraheadlinezeilen festlegen
                ÜbSchrift.ShowDialog()

                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            ' Header lines follow the same flag pattern as the footer. Row 17 adds the text in row
            ' 2, row 3 adds docname, and rows 18 and 19 add their own text. A headline made only
            ' of spaces is ignored because of Trim.
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If

            ' Every row whose index is a multiple of 40 gets "*" in UserData; all other rows get
            ' Nothing. For example, with 100 rows and 1 fixed row, rows 40 and 80 are marked.
            Dim r As Integer = 40
            Dim c As Integer = MatrixB.Cols.Count
            Dim rowindex As Integer
            For rowindex = MatrixB.Rows.Fixed To MatrixB.Rows.Count - 1
                MatrixB.Rows(rowindex).UserData = IIf(rowindex Mod r = 0, "*", Nothing)
            Next

            ' Because c equals Cols.Count and colindex stays below it, colindex Mod c is 0 only
            ' for colindex 0. For example, with 5 columns and 1 fixed column, indexes 1 to 4 are
            ' never marked and every column gets Nothing.
            Dim colindex As Integer
            For colindex = MatrixB.Cols.Fixed To MatrixB.Cols.Count - 1
                MatrixB.Cols(colindex).UserData = IIf(colindex Mod c = 0, "*", Nothing)
            Next

            ' The grid is passed with the "*" markers just set, together with the header and
            ' footer strings built above.
            Dim pdfCreator As New FlexPdfCreator(MatrixB, Kopfzeile, CStr(Fußzeile), True)

            pdfCreator.Save(1)
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' The wait cursor is also reset on failure. The error is shown to the user and not
            ' rethrown.
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub BerechnungstableauERlebensfallversicherungToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauERlebensfallversicherungToolStripMenuItem1.Click

        Try
            docname = toolname & Programmname & "     " & Dateiname
            'Tabelle ausgeben
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' The footer uses Excel header/footer codes, where "&L" starts the left-aligned
                ' section.
                Fußzeile = "&L" & docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            End If
            Fußzeile = Fußzeile + vbCr + (Fußtext)
            ' In Excel code syntax, "&D" is the current date, "&R" switches to the right section,
            ' and "&P"/"&N" are the page number and the total page count.
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            'Frager nach Extraüberschrift
            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                'Anzahl der Extraheadlinezeilen festlegen
                ÜbSchrift.ShowDialog()

                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = "&L" & Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                ' "&L" is put in front of the header again here, so with an extra headline the
                ' string holds it twice.
                Kopfzeile = "&L" + Kopfzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If

            ' Column 1 is typed as Date before the export, so its values are handled as dates
            ' rather than plain text.
            MatrixB.Cols(1).DataType = GetType(Date)
            ExcelExport1.Excel_Export(MatrixB, Excel_Speicherort, True)
            MatrixB.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the header and footer with Chr(10) line breaks, sets up the grid's print document and
    ''' preview window, then shows a landscape print preview of MatrixB through PrintGrid. Both the
    ''' menu item ending in 2 and BerechnungstableauToolStripMenuItem call it.
    ''' </summary>
    Private Sub tableau_Erlebensfallversicherung()
        Try
            'Kopf und Fußzeile festlegen
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' Each footer line starts with Chr(10), so a footer with any flag set begins with
                ' an empty line.
                Fußzeile = Fußzeile + Chr(10) + docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                ' Row 11's text goes on the same line as the previous entry, after " - ", not on a
                ' new line.
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
            End If
            ' In C1FlexGrid print headers and footers, tabs separate the left, center and right
            ' sections, and {0}/{1} become the page number and page count. The date therefore
            ' prints at the left and "Seite x / y" at the right.
            Fußzeile = Fußzeile + Chr(10) + (Fußtext) + Chr(10) + Format(Date.Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"

            'Frager nach Extraüberschrift
            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                'Anzahl der Extraheadlinezeilen festlegen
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
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & Chr(10) & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(19, 1)
            End If
            ' The trailing Chr(10) leaves an empty line between the header and the grid.
            Kopfzeile = Kopfzeile & Chr(10)
            Dim p As PrintDocument = MatrixB.PrintParameters.PrintDocument
            Dim ppd As Form = MatrixB.PrintParameters.PrintPreviewDialog
            ppd.Text = toolname
            ppd.StartPosition = FormStartPosition.Manual
            ppd.WindowState = FormWindowState.Maximized
            MatrixB.Select(0, 0, 0, 0)
            MatrixB.PrintParameters.HeaderFont = New Font("Tahoma", 10)

            ' PrintDocument margins are in hundredths of an inch, so the left margin is 0.5 inch
            ' and the bottom margin 1.8 inch, which leaves room for the multi-line footer.
            With p.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = True
            End With
            ' PrintGrid uses docname as the document name and shows the preview dialog set up
            ' above instead of printing directly.
            MatrixB.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, CStr(Fußzeile))
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub BerechnungstableauErlebensfallversicherungToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauErlebensfallversicherungToolStripMenuItem2.Click

        tableau_Erlebensfallversicherung()

    End Sub

    ''' <summary>
    ''' Fills in the hover texts for the input controls and for the result grid MatrixB.
    ''' </summary>
    Private Sub toolTipp_Texte()
        'ToolTips setzen
        ToolTip1.SetToolTip(Stichtag, "Die Berechnung des Barwertes erfolgt bezogen auf diesen Stichtag." & _
                                      "Der Erwartungswert der Auszahlung wird mit dem eingegebenen Zinssatz" & Chr(13) & _
                                      "auf das Stichtagsdatum abdiskontiert und ergibt den Barwert.")

        ToolTip1.SetToolTip(combo5, "Eine Sterbetafel enthält die Sterbe-/Überlebenswahrscheinlichkeiten von Männern und Frauen." & Chr(13) & Chr(13) & _
                                             "Für jedes Land gibt es eigene Sterbetafeln." & Chr(13) & _
                                             "Die Lebenserwartung der Bevölkerung steigt zur Zeit." & Chr(13) & _
                                             "So werden die Sterbetafeln öfters angepasst." & Chr(13) & Chr(13) & _
                                             "Bei den Modulen ´Berechnungen nach dem Bewertungsgesetz´ gilt:" & Chr(13) & _
                                             "Basis für die Tabellen als Anlage zu § 14 Abs. 1 BewG sind:" & Chr(13) & _
                                             "- für Stichtage bis 2008 die Sterbetafel BRD 1986/1988" & Chr(13) & _
                                             "- für Stichtage vom 01.01.2009 bis 31.12.2009 die Sterbetafel BRD 2005/2007" & Chr(13) & _
                                             "- für Stichtage vom 01.01.2010 bis 31.12.2010 die Sterbetafel BRD 2006/2008" & Chr(13) & _
                                             "- für Stichtage vom 01.01.2011 bis 31.12.2011 die Sterbetafel BRD 2007/2009" & Chr(13) & _
                                             "- für Stichtage vom 01.01.2012 bis 31.12.2012 die Sterbetafel BRD 2008/2010" & Chr(13) & _
                                             "- für Stichtage vom 01.01.2013 bis 31.12.2013 die Sterbetafel BRD 2009/2011" & Chr(13) & _
                                             "Dabei ist jeweils ein Zinssatz von 5,5 % in den Tabellen des BewG berücksichtigt worden." & Chr(13) & _
                                             "Um also Ergebnisse zu erhalten, die Konform zu den Berechnungen des BewG verlaufen," & Chr(13) & _
                                             "müssen Sie die entsprechende Sterbetafel und einen Zinssatz von 5,5% wählen.")
        ToolTip1.SetToolTip(Höchstdatum, "Erlebensdatum:" & Chr(13) & _
                                        "Es wird berechnet, wie groß die Wahrscheinlichkeiten in Prozent sind, daß die Person:" & Chr(13) & _
                                        "a) vom Bewertungsstichtag bis zum Erlebensdatum überlebt." & Chr(13) & _
                                        "b) vom Bewertungsstichtag bis zum Erlebensdatum verstirbt.")
        ' SetToolTip replaces any earlier text for the same control, so this Stichtag text
        ' overrides the one set first.
        ToolTip1.SetToolTip(Stichtag, "Bewertungsstichtag:" & Chr(13) & _
                                        "Es wird berechnet, wie groß die Wahrscheinlichkeiten in Prozent sind, daß die Person:" & Chr(13) & _
                                        "a) vom Bewertungsstichtag bis zum Erlebensdatum überlebt." & Chr(13) & _
                                        "b) vom Bewertungsstichtag bis zum Erlebensdatum verstirbt.")
        ToolTip1.SetToolTip(MatrixB, "Alter: Alter der Person zum angegebenen Datum in Jahren" & Chr(13) & _
                                             "Überlebende von 100.000 : Wieviel Personen gleichen Geschlechts und Alters von ursprünglich 100.000 sind noch am Leben." & Chr(13) & _
                                             "Überlebenswahrscheinlichkeit (=1/100): Wie groß ist die Wahrscheinlichkeit, vom vorangegangenen Monat bis zum laufenden Monat zu überleben." & Chr(13) & _
                                             "kumulierte Wahrscheinlickeit: Die Summe aller Überlebenswahrscheinlichkeiten ergibt die Restlebenserwartung in Monaten.")
    End Sub

    ''' <summary>
    ''' While Notiz has focus, KeyPreview is off, so keys typed into the note go to the control
    ''' without the form seeing them first.
    ''' </summary>
    Private Sub Notiz_Gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.GotFocus
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Turns form-level key handling back on once the note field is left.
    ''' </summary>
    Private Sub Notiz_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus
        Me.KeyPreview = True
    End Sub

    Private Sub KurzergebnisToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem3.Click
        drucken_Kurzergebnis()
    End Sub

    Private Sub BerechnungstableauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem.Click
        tableau_Erlebensfallversicherung()
    End Sub

End Class
