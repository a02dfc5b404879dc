' Runs the form's PDF export, printing and calculation commands. pdf_Exportieren builds header and
' footer text from flag cells in column 1 of fgVW, marks rows of the chosen grid, and passes fgB
' or fgT to FlexPdfCreator. Barwerttabelle_rechnen is set by the calculation handlers before
' rechnen runs, and it also decides which grid a later export uses. stichtagszahlung and the other
' calculation handlers decide whether the Abfrage dialog appears before rechnen.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win.C1Input
Imports C1.C1Pdf
Imports System.Drawing.Printing
Partial Public Class BewGZeitrente
    Inherits System.Windows.Forms.Form

    Private Sub pdf_Exportieren()

        Try
            Dim z As Integer = 1

            docname = toolname & "     " & Dateiname
            TTs.BackColor = Color.Empty

            fgB.Select(0, 0, 0, 0)
            Cursor = Cursors.WaitCursor

            Dim R, C As Integer
            ' Each footer line is joined with vbCr. A nonempty flag in row 14, 15, 13 or 16 adds
            ' docname, fgVW(2,1), fgVW(11,1) or the row-16 text, and Fußtext is always appended
            ' last.
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            Fußzeile = Fußzeile + vbCr + Fußtext

            Extra_Headline = ""
            ' The headline dialog opens only when this cell is exactly "1". If the dialog text is
            ' left blank, Extra_Headline stays empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            ' With no extra headline, the first appended line still begins with vbCr, so the
            ' header then starts with an empty line.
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
            ' A present-value table run (flag True) exports fgT. Otherwise fgB is exported.
            If Barwerttabelle_rechnen = False Then
                Dim zeilen_zahl, spalten_zahl As Integer
                zeilen_zahl = 40
                spalten_zahl = fgB.Cols.Count
                For R = fgB.Rows.Fixed To fgB.Rows.Count - 1
                    ' Row indexes that are multiples of 40 get "*" and all others get Nothing.
                    ' With Fixed = 1 and 100 rows, rows 40 and 80 are marked.
                    fgB.Rows(R).UserData = IIf(R Mod zeilen_zahl = 0, "*", Nothing)
                Next
                For C = fgB.Cols.Fixed To fgB.Cols.Count - 1
                    ' C never reaches Cols.Count, so C Mod spalten_zahl equals C. Only column 0
                    ' can be marked, and only when there are no fixed columns.
                    fgB.Cols(C).UserData = IIf(C Mod spalten_zahl = 0, "*", Nothing)
                Next

                ' check4 selects both the fourth constructor argument and the Save mode: True with
                ' 1, or False with 0.
                If check4.Checked = False Then
                    'einfachen PDF-Export durchführen (Aufruf der Klasse)
                    Dim pdf As New FlexPdfCreator(fgB, Kopfzeile, CStr(Fußzeile), False)
                    pdf.Save(0)
                Else
                    'einfachen PDF-Export durchführen (Aufruf der Klasse)
                    Dim pdf As New FlexPdfCreator(fgB, Kopfzeile, CStr(Fußzeile), True)
                    pdf.Save(1)
                End If
            Else
                Dim zeilen_zahl, spalten_zahl As Integer
                zeilen_zahl = 40
                spalten_zahl = fgT.Cols.Count
                For R = fgT.Rows.Fixed To fgT.Rows.Count - 1
                    fgT.Rows(R).UserData = IIf(R Mod zeilen_zahl = 0, "*", Nothing)
                Next
                For C = fgT.Cols.Fixed To fgT.Cols.Count - 1
                    fgT.Cols(C).UserData = IIf(C Mod spalten_zahl = 0, "*", Nothing)
                Next

                Dim pdf As New FlexPdfCreator(fgT, Kopfzeile, CStr(Fußzeile), False)
                pdf.Save(0)

            End If
            Cursor = Cursors.Default

        Catch ex As Exception
            ' The cursor is restored here as well, because the error skips the reset in the Try
            ' block.
            Cursor = Cursors.Default
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' ProcessTabKey moves focus on so that a pending cell or input edit is committed before the
    ''' dates are read. A non-date Stichtag ends the check without the dialog.
    ''' </summary>
    Private Sub stichtagszahlung()
        ProcessTabKey(True)
        EG.Focus()
        Einbeziehen = True

        Dim Monatsanfang As Boolean = False
        If Not IsDate(Stichtag.Value) Then Exit Sub
        Dim Datum As Date = Stichtag.Value
        Dim Datum1 As Date = Me.Datum1.Value
        ' Dates on the same day of the month count as aligned. For example, 15 Mar and 15 Jun.
        If Datum.Day = Datum1.Day Then
            Monatsanfang = True
        Else
            ' monatsende is read after each monatsletzter call, and both dates must pass for the
            ' dialog to open. For example, 31 Jan with 30 Apr.
            monatsletzter(Datum, monatsende)
            If monatsende = True Then
                monatsletzter(Datum1, monatsende)
                If monatsende = True Then
                    Monatsanfang = True
                End If
            End If
        End If

        If Monatsanfang = True Then
            Abfrage.ShowDialog()
        End If

    End Sub

    Private Sub BarwerttabelleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BarwerttabelleToolStripMenuItem.Click
        EG.Focus()

        stichtagszahlung()
        ' The flag is set after stichtagszahlung and before rechnen, so both the calculation and a
        ' later pdf_Exportieren use the table grid fgT.
        Barwerttabelle_rechnen = True
        rechnen()
    End Sub

    Private Sub BarwertZumBewertungsstichtagToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BarwertZumBewertungsstichtagToolStripMenuItem.Click
        'Parameter, damit die Nullzeile im FlexGrid nicht aufgeführt wird
        Barwerttabelle_rechnen = False

        ' Here the dialog opens only when both values are exactly equal, which is stricter than
        ' the day-of-month check in stichtagszahlung.
        If IsDate(Stichtag.Value) AndAlso Stichtag.Value = Datum1.Value Then
            Abfrage.ShowDialog()
        End If
        rechnen()
    End Sub

    Private Sub Berechnen_ButtonClick(sender As Object, e As EventArgs) Handles Berechnen.ButtonClick
        'Parameter, damit die Nullzeile im FlexGrid nicht aufgeführt wird
        Barwerttabelle_rechnen = False

        If IsDate(Stichtag.Value) AndAlso Stichtag.Value = Datum1.Value Then
            Abfrage.ShowDialog()
        End If
        rechnen()
    End Sub

    Private Sub BerechnungstableauERlebensfallversicherungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungstableauERlebensfallversicherungToolStripMenuItem.Click
        pdf_Exportieren()
    End Sub


    Private Sub KurzergebnisToolStripMenuItem2_Click_1(sender As Object, e As EventArgs) Handles KurzergebnisToolStripMenuItem2.Click

        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    Private Sub PDF_Export_ButtonClick(sender As Object, e As EventArgs) Handles PDF_Export.ButtonClick

        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    Private Sub KurzergebnisToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles KurzergebnisToolStripMenuItem3.Click
        drucken_Kurzergebnis()
    End Sub

    Private Sub Ergbox2_Enter(sender As Object, e As EventArgs) Handles Ergbox2.Enter

    End Sub

    Private Sub BerechnungstableauToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles BerechnungstableauToolStripMenuItem2.Click
        ' Table_Zoom runs before printing only when Fak_zoom is 1. It always runs once after
        ' drucken_Berechnungsherleitung.
        If Fak_zoom = 1 Then
            Table_Zoom()
        End If
        drucken_Berechnungsherleitung()
        Table_Zoom()
    End Sub

End Class
