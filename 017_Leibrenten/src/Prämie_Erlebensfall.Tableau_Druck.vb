' Prints either of two result grids, MatrixB or MatrixC, through the C1FlexGrid print preview in
' landscape, with header and footer text built from flags and values in column 1 of the settings
' grid fgVW. The two print routines follow the same steps. First they build the footer. Then they
' optionally ask for an extra headline through the ÜbSchrift dialog, build the header, set the
' page margins and call PrintGrid. The results go into the form fields docname, Fußzeile,
' Kopfzeile and Extra_Headline. Menu items in two menus call the routines, and focus handlers on
' the note boxes switch the form's key preview.
Imports C1.Win.C1FlexGrid

Partial Public Class Prämie_Erlebensfall
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints MatrixB. Any change to the header or footer rules must also be made in
    ''' Tableau_Prämie, which repeats this logic for MatrixC.
    ''' </summary>
    Private Sub Tableau_Erlebensfallversicherung()
        ' drucken von Übersichten

        Try

            Dim p As Printing.PrintDocument
            Dim pps As Form

            ' Texte für Fußzeile abholen
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' Each footer part is switched on by a non-empty cell in fgVW. Convert.ToString turns
            ' Nothing into "", so an empty cell leaves that part out.
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                ' Adds no line feed, so the row-11 text continues the current last line. That line
                ' is the row-2 text if row 15 is set, otherwise the document name or nothing.
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW(16, 1)
            End If
            ' PrintGrid fills {0} and {1} with the page number and page count. The tabs split the
            ' line into sections, so the date sits left and the page counter sits right.
            Fußzeile = Fußzeile + ControlChars.Lf + Fußtext + ControlChars.Lf + Format(Date.Now, "d") + ControlChars.Tab + ControlChars.Tab + "Seite {0} / {1}"

            ' Cleared on every print so a headline typed for an earlier printout is not reused.
            Extra_Headline = "" ' Inhalt löschen

            If fgVW(22, 1) = "1" Then

                ÜbSchrift.ShowDialog() ' Übergabefenster der Überschrift öffnen

                If ÜbSchrift.Plus_Headline.Text <> "" Then ' wenn etwas eingetragen ist, übergeben in den Variablen

                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = "" ' Texte für Kopfzeile abholen
            ' Trim drops a headline of only blanks, even though the check above accepted it.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If

            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile += vbLf & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(19, 1)
            End If
            ' Ends the header with a line break after whichever parts were included.
            Kopfzeile += vbLf

            ' These are the grid's own print document and preview dialog, so the settings made
            ' here take effect in the PrintGrid call below.
            p = MatrixB.PrintParameters.PrintDocument
            pps = MatrixB.PrintParameters.PrintPreviewDialog
            pps.Text = toolname
            pps.StartPosition = FormStartPosition.Manual
            pps.WindowState = FormWindowState.Maximized

            ' Shrinks the selection to the top-left cell so no highlighted range shows in the
            ' preview.
            MatrixB.Select(0, 0, 0, 0)  ' alles deselektieren
            MatrixB.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10) ' Font einstellen für Kopf- und Fußzeile

            ' Margins are in hundredths of an inch. 50 gives a left margin of 0.5 inch, and 180
            ' leaves 1.8 inches at the bottom for the multi-line footer.
            With p.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = True
            End With


            ' If any earlier step throws, execution jumps to the message box and no preview opens.
            MatrixB.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each print routine has a menu item in two separate menus, handled here and again at the end
    ''' of the class.
    ''' </summary>
    Private Sub BerechnungstableauErlebensfallversicherungToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauErlebensfallversicherungToolStripMenuItem2.Click
        Tableau_Erlebensfallversicherung()

    End Sub
    ''' <summary>
    ''' Same steps as Tableau_Erlebensfallversicherung, but it prints MatrixC with that grid's own
    ''' print settings.
    ''' </summary>
    Private Sub Tableau_Prämie()

        ' drucken von Übersichten
        Try

            Dim p As Printing.PrintDocument
            Dim pps As Form

            ' Texte für Fußzeile abholen
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + docname
            End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW(16, 1)
            End If
            Fußzeile = Fußzeile + ControlChars.Lf + Fußtext + ControlChars.Lf + Format(Date.Now, "d") + ControlChars.Tab + ControlChars.Tab + "Seite {0} / {1}"

            Extra_Headline = "" ' Inhalt löschen

            If fgVW(22, 1) = "1" Then

                ÜbSchrift.ShowDialog() ' Übergabefenster der Überschrift öffnen

                If ÜbSchrift.Plus_Headline.Text <> "" Then ' wenn etwas eingetragen ist, übergeben in den Variablen

                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = "" ' Texte für Kopfzeile abholen
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile += vbLf & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbLf + fgVW(19, 1)
            End If
            Kopfzeile += vbLf

            p = MatrixC.PrintParameters.PrintDocument
            pps = MatrixC.PrintParameters.PrintPreviewDialog
            pps.Text = toolname
            pps.StartPosition = FormStartPosition.Manual
            pps.WindowState = FormWindowState.Maximized
            MatrixC.Select(0, 0, 0, 0)  ' alles deselektieren
            MatrixC.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10) ' Font einstellen für Kopf- und Fußzeile

            With p.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = True
            End With

            MatrixC.PrintGrid(docname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub BerechnungstableauPrämieToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauPrämieToolStripMenuItem2.Click
        Tableau_Prämie()
    End Sub

    ''' <summary>
    ''' Turns off key preview while a note box has focus, so the form's key handling does not
    ''' intercept text typed into the note.
    ''' </summary>
    Private Sub Notiz_Gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Notiz.GotFocus, Notizb.GotFocus
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Turns key preview back on when the note box loses focus, so form-level keys work again.
    ''' </summary>
    Private Sub Notiz_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Notiz.LostFocus, Notizb.LostFocus
        Me.KeyPreview = True
    End Sub


    Private Sub KurzergebnisToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem3.Click
        drucken_Kurzergebnis()
    End Sub

    ''' <summary>
    ''' Second menu entry for the same printout as the handler above.
    ''' </summary>
    Private Sub BerechnungstableauErlebensfallversicherungToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauErlebensfallversicherungToolStripMenuItem3.Click
        Tableau_Erlebensfallversicherung()

    End Sub

    ''' <summary>
    ''' Second menu entry for the MatrixC printout.
    ''' </summary>
    Private Sub BerechnungstableauPrämieToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauPrämieToolStripMenuItem3.Click
        Tableau_Prämie()
    End Sub

End Class
