' Menu and button handlers of the Leibrente form that start calculations and produce printed or
' PDF output. The calculation handlers set Barwerttabelle_rechnen before calling rechnen, and the
' Berechnungstableau PDF export later reads that flag to choose between grid fgT (flag true) and
' grid fgB (flag false). The export builds header and footer text from cells of fgVW and marks
' grid rows before passing the grid to FlexPdfCreator. stichtagszahlung opens the Abfrage dialog
' when the valuation date and the first payment date fall on matching days.
Partial Public Class BewGLeibrente
    Inherits System.Windows.Forms.Form

    Private Sub BerechnungstableauERlebensfallversicherungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauERlebensfallversicherungToolStripMenuItem.Click
        Try
            Dim s As Integer = 1
            ' docname joins toolname and Dateiname with five spaces and can appear in both the
            ' footer and the header.
            docname = toolname + "     " + Dateiname
            TTs.BackColor = Color.Empty
            ' Collapses the grid selection to the single cell at row 0, column 0 before export.
            fgB.Select(0, 0, 0, 0)
            Cursor = Cursors.WaitCursor

            'Fuß- und Kopfzeilentext auslesen
            Fußzeile = ""
            ' Each footer part is added only when its flag cell in column 1 of fgVW is non-empty,
            ' and the flag cell is not always the text cell: row 15 gates the text in row 2.
            ' Convert.ToString turns an empty cell into "", so an empty cell counts as off.
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then 'Geschäftsstelle
                Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then 'Ort_der_Geschäftsstelle
                Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then 'Datum
                Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            End If
            ' Fußtext is always appended after a vbCr, so the footer starts with a line break
            ' whenever docname is not included.
            Fußzeile = Fußzeile + vbCr + Fußtext

            Extra_Headline = ""
            ' The headline dialog opens only when fgVW(22,1) is exactly "1".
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
                ' Header parts are joined by vbCr, so without an extra headline the header begins
                ' with an empty line.
                Kopfzeile = (Kopfzeile + vbCr) + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then 'Klient
                Kopfzeile = (Kopfzeile + vbCr) + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then 'Gutachtenauftraggeber
                Kopfzeile = (Kopfzeile + vbCr) + fgVW(19, 1)
            End If

            If Not Barwerttabelle_rechnen Then
                Dim zab As Integer = 40 'Anzahl der Zeilen, die dargestellt werden
                Dim zn As Integer = fgB.Cols.Count
                For i = fgB.Rows.Fixed To fgB.Rows.Count - 1
                    ' Only row indexes that are multiples of 40 get "*", for example 40, 80 and
                    ' 120. Every other row gets Nothing, which clears any earlier mark.
                    fgB.Rows(i).UserData = IIf(i Mod zab = 0, "*", Nothing)
                Next
                For j = fgB.Cols.Fixed To fgB.Cols.Count - 1
                    ' j never exceeds Cols.Count - 1, so j Mod zn is 0 only when j = 0. That index
                    ' is reached only when there are no fixed columns; otherwise every column mark
                    ' is cleared.
                    fgB.Cols(j).UserData = IIf(j Mod zn = 0, "*", Nothing)
                Next
                ' With check4 ticked, the constructor gets True and Save is called with 1. The fgT
                ' branch below always uses False and 0.
                If Not check4.Checked Then
                    Dim Flexpdf1 As New FlexPdfCreator(fgB, Kopfzeile, Fußzeile, False)
                    Flexpdf1.Save(0)
                Else
                    Dim Flexpdf1 As New FlexPdfCreator(fgB, Kopfzeile, Fußzeile, True)
                    Flexpdf1.Save(1)
                End If

            Else
                Dim zab As Integer = 40 'Anzahl der Zeilen, die dargestellt werden
                Dim zn As Integer = fgT.Cols.Count
                For i = fgT.Rows.Fixed To fgT.Rows.Count - 1
                    fgT.Rows(i).UserData = IIf(i Mod zab = 0, "*", Nothing)
                Next
                For j = fgT.Cols.Fixed To fgT.Cols.Count - 1
                    fgT.Cols(j).UserData = IIf(j Mod zn = 0, "*", Nothing)
                Next
                Dim Flexpdf1 As New FlexPdfCreator(fgT, Kopfzeile, Fußzeile, False)
                Flexpdf1.Save(0)

            End If
            Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset here as well, and the error is only shown to the user, not
            ' rethrown.
            Cursor = Cursors.Default
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

    Private Sub stichtagszahlung()
        ProcessTabKey(True)
        EG.Focus()
        ' Einbeziehen is set to True before any date check, so it stays True even when Stichtag is
        ' not a date.
        Einbeziehen = True
        Dim check As Boolean = False
        If Not IsDate(Stichtag.Value) Then Exit Sub
        Dim datum As Date = CType(Stichtag.Value, Date)
        Dim ersteZahlung As Date = CType(Datum1.Value, Date)
        ' Matches when the days of the month agree, such as the 15th and the 15th. Otherwise it
        ' matches only if both dates are month-ends, such as 28 Feb and 31 Jan, as tested through
        ' monatsende.
        If datum.Day = ersteZahlung.Day Then
            check = True
        Else
            monatsletzter(datum, monatsende)
            If monatsende Then 'abzuzinsender Stichtag ist ein Monatsletzter 
                monatsletzter(ersteZahlung, monatsende)
                If monatsende Then 'erste Zahlung fällt auch auf ein Monatsletzter
                    check = True
                End If
            End If
        End If
        If check Then
            Abfrage.ShowDialog()
        End If
    End Sub
    Private Sub BarwerttabelleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarwerttabelleToolStripMenuItem.Click
        EG.Focus()
        ' The Abfrage dialog is answered before the flag is set and rechnen runs.
        stichtagszahlung()
        Barwerttabelle_rechnen = True
        rechnen()
    End Sub

    Private Sub BarwertZumBewertungsstichtagToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarwertZumBewertungsstichtagToolStripMenuItem.Click
        Barwerttabelle_rechnen = False
        ' Unlike stichtagszahlung, this asks only when Stichtag equals Datum1 exactly.
        If IsDate(Stichtag.Value) AndAlso Stichtag.Value = Datum1.Value Then
            Abfrage.ShowDialog()
        End If
        rechnen()
    End Sub

    Private Sub Berechnen_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.ButtonClick
        Barwerttabelle_rechnen = False
        If IsDate(Stichtag.Value) AndAlso Stichtag.Value = Datum1.Value Then
            Abfrage.ShowDialog()
        End If
        rechnen()
    End Sub


    Private Sub PDF_Export_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.ButtonClick
        ' grunddaten runs before the short-result PDF is written.
        grunddaten()
        pdf_Kurzergebnis()
    End Sub

    Private Sub KurzergebnisToolStripMenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Barwerttabelle_rechnen = False
        rechnen()
    End Sub


    Private Sub KurzergebnisToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem3.Click
        drucken_Kurzergebnis()
    End Sub


    Private Sub BerechnungstableauToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauToolStripMenuItem2.Click
        ' Table_Zoom runs before printing only when Fak_zoom is 1, and always runs again
        ' afterwards.
        If Fak_zoom = 1 Then
            Table_Zoom()
        End If
        drucken_Berechnungsherleitung()
        Table_Zoom()

    End Sub

End Class
