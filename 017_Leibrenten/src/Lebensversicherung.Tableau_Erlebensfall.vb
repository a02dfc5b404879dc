' Prints the grid MatrixB through a landscape print preview, with header and footer lines chosen
' by flag cells in fgVW, and wires the print menu entries and the note boxes' focus events to the
' form. Tableau_Erlebensfallversicherung assembles docname, Fußzeile and Kopfzeile in turn, then
' passes all three to PrintGrid.
Option Strict Off
Option Explicit On

Imports C1.Win.C1FlexGrid
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.FileIO
Imports System.globalization
Imports C1.C1Excel


Partial Public Class Lebensversicherung
    Inherits System.Windows.Forms.Form

    Private Sub Tableau_Erlebensfallversicherung()
        Dim BLatt As Form
        Dim PrintDoc As Drawing.Printing.PrintDocument

        Try

            ' docname feeds both the footer and the header, so it must be set before either is
            ' built.
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' Each optional footer part is added only when its flag cell is non-empty, and each
            ' starts with a line feed, so skipped parts leave no blank lines.
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + docname
            End If
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then
                Fußzeile = Fußzeile + " - " + fgVW.Item(11, 1)
            End If
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW.Item(16, 1)
            End If

            ' These closing footer lines are always added; the two tabs move the counter into a
            ' later footer section, and PrintGrid fills {0} and {1} with the page number and page
            ' count.
            Fußzeile = Fußzeile + ControlChars.Lf + Fußtext + ControlChars.Lf + Format(Date.Now, "d") + ControlChars.Tab + ControlChars.Tab + "Seite {0} / {1}"

            Extra_Headline = ""

            ' The extra headline dialog is shown modally, and only when this cell holds exactly
            ' "1".
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""

            ' Trim makes a headline of only spaces count as empty.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If

            ' The later parts begin with a line feed, so with no extra headline the header starts
            ' on its second line.
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile += ControlChars.Lf & docname
            End If
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW.Item(18, 1)
            End If
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + ControlChars.Lf + fgVW.Item(19, 1)
            End If

            Kopfzeile += vbLf

            PrintDoc = MatrixB.PrintParameters.PrintDocument
            BLatt = MatrixB.PrintParameters.PrintPreviewDialog

            BLatt.Text = toolname

            BLatt.StartPosition = FormStartPosition.Manual
            BLatt.WindowState = FormWindowState.Maximized

            ' Moves the selection to the top-left cell before printing.
            MatrixB.Select(0, 0, 0, 0)

            MatrixB.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
            ' Margins are in hundredths of an inch; the larger bottom margin leaves room for the
            ' multi-line footer.
            With PrintDoc.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = True
            End With

            MatrixB.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, CStr(Fußzeile))

        Catch ex As Exception
            ' Any failure while building or previewing is shown in a message box and not rethrown.
            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub

    Private Sub BerechnungstableauErlebensfallversicherungToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles BerechnungstableauErlebensfallversicherungToolStripMenuItem2.Click
        Tableau_Erlebensfallversicherung()
    End Sub

    ''' <summary>
    ''' Key preview is off while a note box has focus, so form-level key handling does not catch its
    ''' typing; leaving the box turns it back on.
    ''' </summary>
    Private Sub Notiz_Gotfocus(sender As Object, e As EventArgs) Handles Notiz.GotFocus, Notizb.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub Notiz_lostfocus(sender As Object, e As EventArgs) Handles Notiz.LostFocus, Notizb.LostFocus
        Me.KeyPreview = True
    End Sub

    Private Sub KurzergebnisToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles KurzergebnisToolStripMenuItem3.Click
        drucken_Kurzergebnis()
    End Sub

    Private Sub BerechnungstableauToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles BerechnungstableauToolStripMenuItem3.Click
        ' Table_Zoom runs before printing only when Fak_zoom is 1, and it always runs again
        ' afterward.
        If Fak_zoom = 1 Then Table_Zoom()
        drucken_Berechnungsherleitung()
        Table_Zoom()
    End Sub

    Private Sub BerechnungstableauErlebensfallversicherungToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles BerechnungstableauErlebensfallversicherungToolStripMenuItem3.Click
        Tableau_Erlebensfallversicherung()
    End Sub

End Class
