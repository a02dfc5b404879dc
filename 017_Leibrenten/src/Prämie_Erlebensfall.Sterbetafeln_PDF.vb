' Fills the two table-choice combo boxes and exports the calculation grids to PDF. Fixed tables
' come from fixcombo, and user tables come from the header row of a comma-separated file loaded
' into fgSpeich. The export handlers build a footer and a header from the settings grid fgVW,
' joining lines with Chr(13). They then mark page breaks in each row's and column's UserData and
' pass the grid to FlexPdfCreator. docname, Fußzeile, Kopfzeile and Extra_Headline are form-level
' state that every export rewrites before use. combo9 picks which of Matrix, MatrixB and MatrixC
' sits in the visible spot.
Imports C1.C1Excel
Imports System.Math
Imports System.Convert
Imports C1.Win.C1FlexGrid
Partial Public Class Prämie_Erlebensfall
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region
#Region "Combobox_Tafeln"

    ''' <summary>
    ''' Rebuilds combo5 with the fixed tables and then the user tables, and copies the result into
    ''' combo5b, so both lists keep the same order and indexes.
    ''' </summary>
    Private Sub combo5_aufbauen()

        ' Any failure is swallowed here, for example fixcombo holding fewer than AnzahlFix_Tafeln
        ' items, or combo5b having fewer than three entries. The combos are then left partly
        ' filled.
        Try
            'Füllung Combobox Geben
            combo5.Items.Clear()
            ' Laden der festen Tafeln 
            For i = 0 To AnzahlFix_Tafeln - 1
                ' The fixed tables always take indexes 0 to AnzahlFix_Tafeln - 1, which
                ' combo5b_SelectedIndexChanged relies on.
                combo5.Items.Add(fixcombo.Items(i))
            Next
            'Laden der individuellen Tafeln

            Try
                ' If the file is missing or unreadable, the inner Catch skips it and only the
                ' fixed tables are offered.
                fgSpeich.LoadGrid(StTafel_path, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
                For i = 1 To fgSpeich.Cols.Count - 1
                    ' Row 0 holds the table names from column 1 onward. Len of an empty or Nothing
                    ' cell is 0, so the first blank header ends the scan.
                    If Len(fgSpeich(0, i)) <= 0 Then Exit For
                    combo5.Items.Add(fgSpeich(0, i))
                Next
            Catch
            End Try

            ' Restores the earlier selection. If merk is outside the new item range, combo5 is
            ' left without a selection and combo5b is still rebuilt below.
            If merk >= -1 AndAlso merk < combo5.Items.Count Then
                ' A merk of -1 clears the selection instead of choosing an item.
                combo5.SelectedIndex = merk
            End If

            'Füllung Combobox Ersatzzustimmen
            combo5b.Items.Clear()
            ' Laden der festen Tafeln 
            For i = 0 To combo5.Items.Count - 1
                combo5b.Items.Add(combo5.Items(i))
            Next
            ' combo5b always starts on index 2. This raises its SelectedIndexChanged handler
            ' whenever the index actually changes.
            combo5b.SelectedIndex = 2

            '---
        Catch
        End Try

    End Sub

    Private Sub combo5b_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo5b.SelectedIndexChanged
        ' Only the last two fixed tables show the birth-year field. With AnzahlFix_Tafeln = 5,
        ' indexes 3 and 4 show it, while 0 to 2 and every user table hide it.
        If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
            GebJahr.Visible = True
            Label39.Visible = True
        Else
            GebJahr.Visible = False
            Label39.Visible = False
        End If
    End Sub
#End Region

#Region "exceljahre aufbauen"
    ''' <summary>
    ''' Both checkbox handlers only delegate, to checker and checkerb respectively.
    ''' </summary>
    Private Sub check3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3.CheckedChanged

        checker()

    End Sub

    Private Sub check3b_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3b.CheckedChanged

        checkerb()

    End Sub


#End Region

#Region "Kopfzeilen aufbauen"


    ''' <summary>
    ''' Same two calls as the other short-result handlers: grunddaten runs first, then
    ''' pdf_Kurzergebnis.
    ''' </summary>
    Private Sub PDF_Export_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Neue Grunddaten füllen
        grunddaten()

        'Kurzergebnis in KF aufbauen
        pdf_Kurzergebnis()


    End Sub

    Private Sub KurzergebnisToolStripMenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Neue Grunddaten füllen
        grunddaten()

        'Kurzergebnis in KF aufbauen
        pdf_Kurzergebnis()

    End Sub


    ''' <summary>
    ''' Unlike the other tableau exports, this one counts only rows whose Height is greater than
    ''' zero. p starts at 1 and rises once per such row, so the row that brings p to 40 gets the
    ''' marker. With no hidden rows that is the 39th row after the fixed rows. A hidden row that
    ''' directly follows it also keeps p at 40 and is marked too.
    ''' </summary>
    Private Sub BerechnungstableauToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim p As Integer
        Try
            p = 1
            'Berechnungstableau in PDF ausgeben
            Dim i As Integer
            Dim j As Integer
            Dim myPdf As FlexPdfCreator
            Dim Zeilen_pro_Seite As Integer
            Dim Spalten_pro_Seite As Integer



            ' Füllen Titel1
            ' Docname soll den Dateinamen enthalten: nach dem Speichern texti reinschreiben
            '---
            docname = toolname + "     " & Dateiname

            TTs.BackColor = System.Drawing.Color.Empty
            '---

            Matrix.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor

            Fußzeile = ""
            ' Each footer part is gated by a flag cell in fgVW. If row 14 is empty, Fußzeile
            ' starts with Chr(13), because every later part is prepended with one.
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                ' Here the flag (row 13) and the printed value (row 11) sit in different rows. Row
                ' 15 likewise gates the value from row 2.
                Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)
            End If
            ' Fußtext is appended in every case, so the footer is never empty.
            Fußzeile = Fußzeile + Chr(13) + Fußtext

            'obere Zeile:
            Extra_Headline = ""
            ' Only the value "1" opens the heading dialog modally. Its Plus_Headline text becomes
            ' the extra heading.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            'mittlere Zeile der Kopfzeile:
            Kopfzeile = ""
            ' A heading of only spaces is kept in Extra_Headline but not used in Kopfzeile. The
            ' header then starts with Chr(13) if any later part is added.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(19, 1)
            End If
            '--- aufbauen aller erforderlichen Strings
            Zeilen_pro_Seite = 40
            ' Spalten_pro_Seite equals the column count, and j never reaches that count. A column
            ' is therefore marked only when j = 0, which requires Cols.Fixed = 0. With 10 columns
            ' and one fixed column, j runs 1 to 9 and none is marked.
            Spalten_pro_Seite = Matrix.Cols.Count

            'nach Rows und Columns aufteilen
            For i = Matrix.Rows.Fixed To ((Matrix.Rows.Count) - 1)
                If Matrix.Rows(i).Height > 0 Then
                    p = p + 1
                End If
                ' Rows that do not hit the page size are set to Nothing, so markers from an
                ' earlier export do not linger.
                Matrix.Rows(i).UserData = IIf(p Mod Zeilen_pro_Seite = 0, "*", Nothing)
            Next
            For j = Matrix.Cols.Fixed To (Matrix.Cols.Count - 1)
                Matrix.Cols(j).UserData = IIf(j Mod Spalten_pro_Seite = 0, "*", Nothing)
            Next

            'Schreibt mit ZEILENVARIABLE Kopfzeile ANzahl Spalten eine Datei:
            myPdf = New FlexPdfCreator(Matrix, Kopfzeile, CStr(Fußzeile), True)
            myPdf.Save(1)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset on both paths so a failed export does not leave the wait cursor
            ' showing.
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " + ex.Message)

        End Try


    End Sub

    Private Sub KurzergebnisToolStripMenuItem2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem2.Click

        'Neue Grunddaten füllen
        grunddaten()

        'Kurzergebnis in KF aufbauen
        pdf_Kurzergebnis()


    End Sub

    ''' <summary>
    ''' Same as the previous tableau export except that page breaks follow the raw row index. Hidden
    ''' rows count toward the 40 rows per page.
    ''' </summary>
    Private Sub BerechnungstableauToolStripMenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            'Berechnungstableau in PDF ausgeben
            Dim i As Integer
            Dim j As Integer
            Dim myPdf As FlexPdfCreator
            Dim Zeilen_pro_Seite As Integer
            Dim Spalten_pro_Seite As Integer


            ' Füllen Titel1
            ' Docname soll den Dateinamen enthalten: nach dem Speichern texti reinschreiben
            '---
            docname = toolname + "     " & Dateiname

            TTs.BackColor = System.Drawing.Color.Empty
            '---

            Matrix.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor

            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)
            End If
            Fußzeile = Fußzeile + Chr(13) + Fußtext

            'obere Zeile:
            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            'mittlere Zeile der Kopfzeile:
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(19, 1)
            End If
            '--- aufbauen aller erforderlichen Strings
            Zeilen_pro_Seite = 40
            Spalten_pro_Seite = Matrix.Cols.Count
            'nach Rows und Columns aufteilen
            For i = Matrix.Rows.Fixed To ((Matrix.Rows.Count) - 1)
                ' Rows 40, 80, 120 and so on get "*". A grid with 100 rows and one fixed row is
                ' marked at rows 40 and 80.
                Matrix.Rows(i).UserData = IIf(i Mod Zeilen_pro_Seite = 0, "*", Nothing)
            Next
            For j = Matrix.Cols.Fixed To (Matrix.Cols.Count - 1)
                Matrix.Cols(j).UserData = IIf(j Mod Spalten_pro_Seite = 0, "*", Nothing)
            Next

            'Schreibt mit ZEILENVARIABLE Kopfzeile ANzahl Spalten eine Datei:

            myPdf = New FlexPdfCreator(Matrix, Kopfzeile, CStr(Fußzeile), True)
            myPdf.Save(1)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " + ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Exports MatrixC instead of Matrix, with the same header and footer rules and the index-based
    ''' row marking of the previous variant.
    ''' </summary>
    Private Sub BerechnungstableauPrämieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauPrämieToolStripMenuItem.Click

        Try
            'Berechnungstableau in PDF ausgeben
            Dim i As Integer
            Dim j As Integer
            Dim myPdf As FlexPdfCreator
            Dim Zeilen_pro_Seite As Integer
            Dim Spalten_pro_Seite As Integer


            ' Füllen Titel1
            ' Docname soll den Dateinamen enthalten: nach dem Speichern texti reinschreiben
            '---
            docname = toolname + "     " & Dateiname

            TTs.BackColor = System.Drawing.Color.Empty
            '---

            MatrixC.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor

            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)
            End If
            Fußzeile = Fußzeile + Chr(13) + Fußtext

            'obere Zeile:
            Extra_Headline = ""
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            'mittlere Zeile der Kopfzeile:
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW(19, 1)
            End If
            '--- aufbauen aller erforderlichen Strings
            Zeilen_pro_Seite = 40
            ' Column marking follows the same rule as for Matrix, so a column is marked only when
            ' MatrixC has no fixed columns.
            Spalten_pro_Seite = MatrixC.Cols.Count
            'nach Rows und Columns aufteilen
            For i = MatrixC.Rows.Fixed To ((MatrixC.Rows.Count) - 1)
                MatrixC.Rows(i).UserData = IIf(i Mod Zeilen_pro_Seite = 0, "*", Nothing)
            Next
            For j = MatrixC.Cols.Fixed To (MatrixC.Cols.Count - 1)
                MatrixC.Cols(j).UserData = IIf(j Mod Spalten_pro_Seite = 0, "*", Nothing)
            Next

            'Schreibt mit ZEILENVARIABLE Kopfzeile ANzahl Spalten eine Datei:

            myPdf = New FlexPdfCreator(MatrixC, Kopfzeile, CStr(Fußzeile), True)
            myPdf.Save(1)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " + ex.Message)

        End Try


    End Sub


    ''' <summary>
    ''' Wired to the PDF_Export split button. It rebuilds the base data before producing the
    ''' short-result PDF.
    ''' </summary>
    Private Sub PDF_Export_ButtonClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.ButtonClick

        'Neue Grunddaten füllen
        grunddaten()

        'Kurzergebnis in KF aufbauen
        pdf_Kurzergebnis()


    End Sub
#End Region

    Private Sub combo9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo9.SelectedIndexChanged

        ' The active grid is put at (6, 47) and the others are moved to (10000, 10000), out of the
        ' visible area. Any index other than 0 or 1 leaves the layout as it is.
        Select Case combo9.SelectedIndex

            Case 0

                ' Index 0 shows MatrixB.
                MatrixB.Location = New System.Drawing.Point(6, 47) : Matrix.Location = New System.Drawing.Point(10000, 10000)
                MatrixC.Location = New System.Drawing.Point(10000, 10000)

            Case 1

                ' Index 1 shows MatrixC.
                MatrixC.Location = New System.Drawing.Point(6, 47) : MatrixB.Location = New System.Drawing.Point(10000, 10000)
                Matrix.Location = New System.Drawing.Point(10000, 10000)

        End Select


    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
