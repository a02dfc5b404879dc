' Tracks edits on the Erlebensfall form through paired focus handlers, and offers menu and button
' entry points for the mortality-table dialog, short-result PDFs and the calculation tableau. On
' focus-gain a control's current value is stored (comboindexalt, checkindexalt). On leave a
' differing value sets datenänderung and calls Ausblenden; date fields compare against the stored
' wertalt. combo5_aufbauen rebuilds the table lists combo5 and combo5b from fixed entries plus
' column headers of a saved grid file. The tableau handlers build header and footer text from
' switch cells in fgVW and export MatrixB to PDF through FlexPdfCreator or to Excel through
' ExcelExport1.
Imports System.Windows, System.Windows.Forms, System.ComponentModel
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing
Imports C1.C1Excel
Imports C1.Win.C1Input
Imports iTextSharp
Imports C1.C1Pdf
Imports System.Drawing.Drawing2D.Matrix
Imports System.Drawing.Drawing2D
Imports C1.Win.C1FlexGrid

Partial Class Erlebensfall
    Inherits System.Windows.Forms.Form

    ' ## Ab hier Code aus P6 ###############################################################################################################################################

    '##### Ab hier eingemoggelt aus Rückkauf ####################################################

    Private Sub TextBox_Leave_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stichtag.Leave, Gebdatum1.Leave, Gebdatum2.Leave, Datum1.Leave, Mindestdatum.Leave, Höchstdatum.Leave, Auszdatum.Leave

        ' Leave and LostFocus both run this same comparison, so a changed date usually passes
        ' through it twice when focus moves. Setting datenänderung again has no further effect.
        Try

            ' tb is a form-level field shared by the date handlers. A failed cast or comparison is
            ' reported in the status text TTs and is not raised.
            tb = CType(sender, System.Windows.Forms.TextBox)

            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            ' Errors only change the status text, so focus keeps moving normally.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub ' ### ENDE Sub ### TextBox ################################################################################

    Private Sub TextBox_lostfocus_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stichtag.LostFocus, Gebdatum1.LostFocus, Gebdatum2.LostFocus, Datum1.LostFocus, Mindestdatum.LostFocus, Höchstdatum.LostFocus, Auszdatum.LostFocus

        Try

            tb = CType(sender, System.Windows.Forms.TextBox)

            If wertalt <> tb.Text Then
                datenänderung = True
                Ausblenden()
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub ' ### ENDE Sub ### TextBox ################################################################################

    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.GotFocus, combo3.GotFocus, combo5.GotFocus, combo6.GotFocus, combo6b.GotFocus, combo2.GotFocus, Combo10.GotFocus, combo1b.GotFocus, combo3b.GotFocus, combo5b.GotFocus, combo6neu.GotFocus, combo6bneu.GotFocus, comboV.GotFocus, combo2b.GotFocus

        ' Stores the index at focus time so combo_leave can tell whether the user actually picked
        ' a different entry.
        tk = CType(sender, System.Windows.Forms.ComboBox)
        comboindexalt = tk.SelectedIndex

    End Sub ' ### ENDE Sub ### TextBox ################################################################################

    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.Leave, combo3.Leave, combo5.Leave, combo6.Leave, combo6b.Leave, combo2.Leave, Combo10.Leave, combo1b.Leave, combo3b.Leave, combo5b.Leave, combo6neu.Leave, combo6bneu.Leave, comboV.Leave, combo2b.Leave

        Try


            tk = CType(sender, System.Windows.Forms.ComboBox)

            ' Only the index is compared, so choosing another entry and then returning to the
            ' original one counts as no change.
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                Ausblenden()
            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub ' ### ENDE Sub ### TextBox ################################################################################

    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.GotFocus, check2.GotFocus, check3.GotFocus, check4.GotFocus, check5.GotFocus, check6.GotFocus, check7.GotFocus, check8.GotFocus, check1b.GotFocus, check2b.GotFocus, check3b.GotFocus


        tc = CType(sender, System.Windows.Forms.CheckBox)
        ' checkindexalt holds the Boolean checked state, not an index.
        checkindexalt = tc.Checked

    End Sub ' ### ENDE Sub ### TextBox ################################################################################

    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.Leave, check2.Leave, check3.Leave, check4.Leave, check5.Leave, check6.Leave, check7.Leave, check8.Leave, check1b.Leave, check2b.Leave, check3b.Leave

        tc = CType(sender, System.Windows.Forms.CheckBox)

        ' Toggling twice before leaving restores the stored state and leaves datenänderung
        ' untouched.
        If tc.Checked <> checkindexalt Then
            datenänderung = True
            Ausblenden()
        End If

    End Sub ' ### ENDE Sub ### TextBox ################################################################################
    '## AB HIER EINGEMOGGELT ###### RENTENVERLAUF ###################################################################################################################
    Private Sub AnzeigenUndErstellenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnzeigenUndErstellenToolStripMenuItem.Click

        ' The wait cursor is reset on both the normal and the error path, so a failure does not
        ' leave it stuck.
        Try

            ' Bildschirmhinweis anzeigen

            Me.Cursor = Cursors.WaitCursor

            '## Anlegen neue Sterbetafeln (Anzeigen/Erstellen) ###############################################
            Dim fm1 As New Sterbetafel_Anlegen
            '## Erweiterung die zuletzt aktuelle Einstellunge anzuzeigen ##################################
            merk = combo5.SelectedIndex ' Merken des aktuellen Auswahlindex
            '###############################################################################################
            fm1.laden(fixcombo, combo5.SelectedIndex, Gebdatum1.Value)

            ' ShowDialog blocks until the table dialog closes. The form is then disposed, and
            ' combo5 is rebuilt so its list matches the current table file.
            fm1.ShowDialog()
            fm1.Dispose()

            combo5_aufbauen()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
            Return
        End Try

    End Sub '## Anlegen neue Sterbetafeln (Anzeigen/Erstellen) Sub ##############################################

    ''' <summary>
    ''' The list is built from the first AnzahlFix_Tafeln entries of fixcombo, followed by each
    ''' non-empty row-0 header from column 1 onward of the grid file. For example, with 4 fixed
    ''' tables and headers in columns 1 and 2, the list has 6 entries.
    ''' </summary>
    Private Sub combo5_aufbauen()
        Try

            combo5.Items.Clear()

            For i = 0 To AnzahlFix_Tafeln - 1
                combo5.Items.Add(fixcombo.Items(i))
            Next

            ' A missing or unreadable StTafel_path is swallowed here, so the list then contains
            ' only the fixed tables.
            Try


                fgSpeich.LoadGrid(StTafel_path, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed, System.Text.Encoding.Default)

                For i = 1 To fgSpeich.Cols.Count - 1
                    ' The first empty header ends the scan, so any headers after a gap are
                    ' ignored.
                    If Len(fgSpeich(0, i)) <= 0 Then
                        Exit For
                    End If
                    Me.combo5.Items.Add(fgSpeich(0, i))

                Next

            Catch

            End Try

            ' Erweiterung durch Einlesen der Werte aus dem Heute ##################################################################
            ' zuletzt aktuelle und ausgewählte Methode im Menü anzeigen
            If merk >= -1 AndAlso merk < combo5.Items.Count Then
                combo5.SelectedIndex = merk 'Wieder holen des Auswahlindex
            End If

            combo5b.Items.Clear()
            For i = 0 To combo5.Items.Count - 1
                combo5b.Items.Add(combo5.Items(i))
            Next
            ' combo5b copies combo5 and always starts on index 2. With fewer than three entries
            ' this assignment throws, and the outer Catch ends the method silently. The assignment
            ' also raises combo5b_SelectedIndexChanged.
            combo5b.SelectedIndex = 2

        Catch

        End Try
    End Sub
    Private Sub combo5b_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo5b.SelectedIndexChanged
        'GebJahr
        If combo5b.SelectedIndex = AnzahlFix_Tafeln - 1 Or combo5b.SelectedIndex = AnzahlFix_Tafeln - 2 Then
            GebJahr.Visible = True

            Label39.Visible = True
        Else
            GebJahr.Visible = False

            Label39.Visible = False
        End If
    End Sub

    Private Sub check3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3.CheckedChanged
        checker()
    End Sub
    Private Sub check3b_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check3b.CheckedChanged
        checkerb()

    End Sub
    Private Sub PDF_Export_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grunddaten()
        pdf_Kurzergebnis()

    End Sub

    Private Sub KurzergebnisToolStripMenuItem2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)

        grunddaten()
        pdf_Kurzergebnis()

    End Sub

    ''' <summary>
    ''' In every wired short-result entry point, grunddaten runs before pdf_Kurzergebnis.
    ''' </summary>
    Private Sub KurzergebnisToolStripMenuItem2_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KurzergebnisToolStripMenuItem2.Click
        grunddaten()
        pdf_Kurzergebnis()


    End Sub
    Private Sub PDF_Export_ButtonClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.ButtonClick
        grunddaten()
        pdf_Kurzergebnis()
    End Sub
    Private Sub BerechnungstableauERlebensfallversicherungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauERlebensfallversicherungToolStripMenuItem.Click
        Try
            ' ###### Initialisierung PDF Export MatrixB ##########################################

            docname = toolname & "     " & Dateiname
            TTs.BackColor = Color.Empty
            ' Collapses the grid selection to the top-left cell before exporting.
            MatrixB.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor

            ' Cells in column 1 of fgVW rows 13 to 16 act as switches. Row 14 adds docname, row 15
            ' adds the row 2 text, row 13 adds the row 11 text, and row 16 adds its own text.
            ' Pieces are joined with Chr(13), and Fußtext is always appended last.
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)

            Fußzeile = Fußzeile + Chr(13) + Fußtext

            Extra_Headline = ""

            ' Only when fgVW row 22 holds "1" is the user asked for an extra headline. An empty
            ' entry leaves Extra_Headline empty.
            If fgVW(22, 1) = "1" Then

                ÜbSchrift.ShowDialog()

                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If

            End If

            ' The header is built the same way, from switches in rows 17, 3, 18 and 19. If earlier
            ' pieces are off, the text starts with a bare Chr(13).
            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW(19, 1)

            ' ============================================================================================================================================================================

            Dim r As Integer, c As Integer

            ' ###### Hier einfügen PDF-Export ############

            Dim int_t1, int_t2 As Integer


            ' Every scrollable row whose index is a multiple of 40 gets "*" as UserData, for
            ' example rows 40 and 80; all other rows are cleared. The grid is then passed to
            ' FlexPdfCreator.
            int_t1 = 40
            ' The column modulus is the column count, and c stays below it, so only column 0 can
            ' get "*". For example, with 12 columns and one fixed column, no column is marked.
            int_t2 = MatrixB.Cols.Count

            For r = MatrixB.Rows.Fixed To MatrixB.Rows.Count - 1
                MatrixB.Rows(r).UserData = IIf(r Mod int_t1 = 0, "*", Nothing)
            Next

            For c = MatrixB.Cols.Fixed To MatrixB.Cols.Count - 1
                MatrixB.Cols(c).UserData = IIf(c Mod int_t2 = 0, "*", Nothing)
            Next

            ' FlexPdfCreator receives the prepared grid, header and footer. The document is then
            ' written with Save(1).
            Dim doc As New FlexPdfCreator(MatrixB, Kopfzeile, Fußzeile, True)

            doc.Save(1)

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
            Exit Sub
        End Try
    End Sub
    Private Sub BerechnungstableauERlebensfallversicherungToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungstableauERlebensfallversicherungToolStripMenuItem1.Click
        Try
            ' Unlike the PDF variant, docname here also includes Programmname.
            docname = toolname & Programmname & "     " & Dateiname

            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then Fußzeile = "&L" & docname
            If Convert.ToString(fgVW(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(2, 1)
            If Convert.ToString(fgVW(13, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(11, 1)
            If Convert.ToString(fgVW(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW(16, 1)

            Fußzeile = Fußzeile + Chr(13) + Fußtext

            ' &L, &R, &D, &P and &N are Excel header and footer codes. They stand for the left
            ' section, the right section, the date, the page number and the page count, so the
            ' last footer line reads "Seite: page/total" on the right.
            Fußzeile = Fußzeile + Chr(13) + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Extra_Headline = ""

            If fgVW(22, 1) = "1" Then

                ÜbSchrift.ShowDialog()

                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If

            End If

            Kopfzeile = ""
            If Trim(Extra_Headline) <> "" Then Kopfzeile = "&L" & Extra_Headline
            If Convert.ToString(fgVW(17, 1)) <> "" Then Kopfzeile = "&L" + Kopfzeile + Chr(13) + fgVW(2, 1)
            If Convert.ToString(fgVW(3, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) & docname
            If Convert.ToString(fgVW(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW(18, 1)
            If Convert.ToString(fgVW(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW(19, 1)

            ' ==================================================================================================================================================================
            MatrixB.Cols(1).DataType = GetType(System.DateTime)

            ' Exports MatrixB to Excel_Speicherort. Afterwards the selection is reset to the
            ' top-left cell, as in the PDF path.
            ExcelExport1.Excel_Export(MatrixB, Excel_Speicherort, True)

            MatrixB.Select(0, 0, 0, 0)

        Catch ex As Exception

            MsgBox("Fehler: " & ex.Message)
            Exit Sub

        End Try
    End Sub
End Class
