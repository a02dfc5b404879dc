' Handles the main form's menu commands and enables or locks input fields according to combo1's
' year and Combo2's choice. It also tracks whether any input changed, and drives printing, PDF
' export and Excel export of the result grid fg. Inputs record their old value on focus and
' compare it on leave; a change sets datenänderung and hides fg. Print and export read the global
' docname, Kopfzeile and Fußzeile, so Druckformatierung must fill them before drucken,
' FlexPdfCreator or Excel_Export run. Before a print or export, Eingaben_Anzeigen(True) expands
' the collapsed input rows, and Eingaben_Anzeigen(False) collapses them again afterwards.
Option Strict Off
Imports System.Drawing.Printing
Partial Public Class Form1


    Inherits System.Windows.Forms.Form

#Region "Menü, Thermo u.a."

    '-----------------------------------------kopieren----------------------------
    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        'Alles markieren*
        SendKeys.Send("{home}")
        ' Home followed by Shift+End selects from the start to the end of the current line in the
        ' focused control, so the Ctrl+C that follows copies that whole line rather than an
        ' earlier partial selection.
        SendKeys.Send("+({end})")
        'Text kopieren
        SendKeys.Send("^(C)")
    End Sub


    '--------------------------------------Einfügen---------------------------------------
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        'Alles markieren*
        SendKeys.Send("{home}")
        ' Because the line is selected first, Ctrl+V replaces the whole line of the field with the
        ' clipboard text instead of inserting it at the caret.
        SendKeys.Send("+({end})")
        'Text einfügen
        SendKeys.Send("^(V)")
    End Sub

    '------------------------------------------ausschneiden-----------------------------
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        'Alles markieren*
        SendKeys.Send("{home}")
        ' Same whole-line selection as for copying, so the following Ctrl+X cuts the entire line.
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    '--------------------------------------------------------------rückgängig-----------
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    '-----------------------------------Beenden des Programms--------------------------------------------
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Änderungscheck()
        ' Änderungscheck runs first, and the form closes afterwards in every case, because no
        ' result from it is checked.
        Me.Close()
    End Sub
    '-----------------------------------Hilfemenü----------------------------------------------
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

#End Region

    '------------------------------überprüfen ob Reichensteuer einzublenden ist und veranlagungsart---
    Private Sub Reichensteuereinblenden()

        ' Any exception ends the checks at that point and shows fehlertext in TTs, so the enable
        ' steps after the failing line are skipped.
        Try
            Dim reichensteuer As Object
            ' The threshold applies to zve divided by Veranlagungsart. For example, zve 600000
            ' with Veranlagungsart 2 gives 300000, which is above 250000, so the extra fields
            ' open; 400000 gives 200000, and they stay locked.
            reichensteuer = 250000              'ab Mindesteinkommen 2007

            'welche Veranlagungsart wird genutzt?

            Veranlagungsart = Combo2.SelectedIndex + 1
            ' Val reads the leading number of the combo text and yields 0 if there is none, which
            ' then counts as earlier than every year threshold below.
            Veranlagungsjahr = Val(combo1.Text)

            ' An empty box gets 0 in both Text and Value, so the Value comparisons below have a
            ' number to work with.
            If Gewmeßbetrag.Text = "" Then
                Gewmeßbetrag.Text = 0.ToString
                Gewmeßbetrag.Value = 0
            End If
            If zve.Text = "" Then
                zve.Text = 0.ToString
                zve.Value = 0
            End If

            'teste ob Euro Eingabe DM oder Euro

            If Veranlagungsjahr < 2002 Then
                ' Before 2002 the user may pick DM or euro. From 2002 on, index 1 is forced, which
                ' ComboW_SelectedIndexChanged shows as € labels, and the combo is locked.
                ComboW.Enabled = True
            Else
                ComboW.SelectedIndex = 1
                ComboW.Enabled = False
            End If

            'Labels für Spalte 3 + 4 + Trennungsstrich ab 2000

            If Veranlagungsjahr >= 2000 Then
                Label11.Enabled = True
                combo4.Enabled = True
            Else
                Label11.Enabled = False
                combo4.Enabled = False
                ' For years before 2000, combo4 is reset to its first entry, so a choice made for
                ' a later year does not carry over.
                combo4.SelectedIndex = 0
            End If

            '--------- ist es nötig die sonstigen Eingaben einzublenden?
            If Veranlagungsjahr >= 2007 And ((zve.Value / Veranlagungsart) > reichensteuer) Then
                ' These fields become editable only when the year is at least 2007 and the
                ' per-person zve exceeds the threshold. Otherwise they are disabled and read-only,
                ' but their values are kept.
                Label8.Enabled = True
                selbstArbeitLuF.Enabled = True
                selbstArbeitLuF.ReadOnly = False
                Label9.Enabled = True
                SonstigeEinkünfte.Enabled = True
                SonstigeEinkünfte.ReadOnly = False
            Else
                Label8.Enabled = False
                selbstArbeitLuF.Enabled = False
                selbstArbeitLuF.ReadOnly = True
                Label9.Enabled = False
                SonstigeEinkünfte.Enabled = False
                SonstigeEinkünfte.ReadOnly = True

            End If
            '---Veranlagungsjahr und Gewerbeertrag!
            If Veranlagungsjahr >= 2001 Then
                '---  Gewerbeertrag*
                Gewmeßbetrag.ReadOnly = False
                Label1.Enabled = True
            Else
                ' Before 2001 Gewmeßbetrag stays visible but read-only.
                Gewmeßbetrag.ReadOnly = True
                Label1.Enabled = False
            End If
            '----------Veranlagungsjahr und Gewerbeertrag!
            If Veranlagungsjahr > 2007 And Gewmeßbetrag.Value > 0 Then
                '---  Gewerbesteuer
                Label2.Enabled = True
                ' Gewerbesteuer opens only for years after 2007, not 2007 itself, and only with a
                ' positive Gewmeßbetrag, so it depends on that field being filled first.
                Gewerbesteuer.Enabled = True
                Gewerbesteuer.ReadOnly = False
            Else
                Label2.Enabled = False
                Gewerbesteuer.Enabled = False
                Gewerbesteuer.ReadOnly = True
            End If

        Catch
            TTs.Text = fehlertext
        End Try

    End Sub

    '*17 ab hier: welche Kästchen anzeigen oder sperren*********************************************************************************************
    Private Sub combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo1.SelectedIndexChanged
        '-------------l
        Call Reichensteuereinblenden()
    End Sub

    Private Sub Combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        '-------------l
        Call Reichensteuereinblenden()
    End Sub

    ''' <summary>
    ''' zve, Gewmeßbetrag and Gewerbesteuer also reach TextBox_lostfocus_Zahl on LostFocus, so one
    ''' focus loss both rechecks the field states and runs the change check.
    ''' </summary>
    Private Sub zve_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zve.LostFocus
        '-------------l
        Call Reichensteuereinblenden()
    End Sub

    Private Sub Gewmeßbetrag_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gewmeßbetrag.LostFocus
        '-------------l
        Call Reichensteuereinblenden()
    End Sub

    Private Sub Gewerbesteuer_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gewerbesteuer.LostFocus
        '-------------l
        Call Reichensteuereinblenden()
    End Sub
    '--------------

    '--------------------------------drucken----------------------------------------------------
    Private Sub P_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click

        ' Rows are expanded before printing and collapsed afterwards, so the printout includes the
        ' input rows that the screen view hides.
        Eingaben_Anzeigen(True)             'alle Zeilen werden angezeigt
        Druckformatierung()
        drucken()
        Eingaben_Anzeigen(False)

    End Sub

    Private Sub drucken()
        '---------------------------------------------------------Drucken---------------------------------------------
        Try
            'C1
            'uses print params help printing from flex
            Dim doc As PrintDocument = fg.PrintParameters.PrintDocument
            ' The preview dialog belongs to the grid's print parameters and is set up here, so any
            ' preview shown through the grid opens maximized with this title.
            Dim ppd As Form = fg.PrintParameters.PrintPreviewDialog
            ppd.Text = "Einkommensteuerrechner"
            ppd.StartPosition = FormStartPosition.Manual
            ppd.WindowState = FormWindowState.Maximized

            ' clear any selection
            ' set some print parameters
            fg.Select(0, 0, 0, 0)
            fg.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            With doc.DefaultPageSettings
                ' PrintDocument margins are in hundredths of an inch. 50 gives half an inch on the
                ' left, and 180 leaves room at the bottom for the two-line footer.
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = False
            End With
            ' docname serves as both the document name and the page header passed to PrintGrid.
            Kopfzeile = docname
            fg.PrintGrid(Kopfzeile, C1.Win.C1FlexGrid.PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)               'Original von Grapecity*

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Druckformatierung()

        Try

            docname = "Einkommensteuerrechner"                                                  'Überschrift Datei und für Druck und Export
            ' The footer has two lines: Fußtext, then a line feed, then today's date in the
            ' current culture's short date pattern.
            Fußzeile = Fußtext + vbLf + Format(Date.Now, "d")

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub
#Region "Sonstige Funktionen"

#Region "Ereignisprozeduren"

    ''' <summary>
    ''' This relies on TextBox_gotfocus having stored wertalt when this box was entered.
    ''' </summary>
    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gewmeßbetrag.Leave, Gewerbesteuer.Leave, zve.Leave, Progeinkommen.Leave, SonstigeEinkünfte.Leave, selbstArbeitLuF.Leave, Gewko.Leave
        Try

            ' Empty boxes become 0 before CDbl. A difference from wertalt sets datenänderung and
            ' hides fg, so an outdated result is not shown. Non-numeric text makes CDbl throw; the
            ' texts are then compared as strings instead.
            tb = sender
            If tb.Text = "" Then
                tb.Text = 0.ToString
            End If
            ' Comparing as numbers means that text with the same value counts as unchanged; for
            ' example, "1000" and "01000" both give 1000, and no flag is set.
            If CDbl(wertalt) <> CDbl(tb.Text) Then      'Prüfung der Datenänderung für MsgBox Änderung speichern
                datenänderung = True
                fg.Visible = False
            End If

        Catch ex As Exception
            If CStr(wertalt) <> tb.Text Then
                datenänderung = True
                fg.Visible = False
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same check as TextBox_Leave, run again on LostFocus; a second run sees the same difference
    ''' and only sets the same flag again.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gewmeßbetrag.LostFocus, Gewerbesteuer.LostFocus, zve.LostFocus, Gewko.LostFocus, Progeinkommen.LostFocus, SonstigeEinkünfte.LostFocus, selbstArbeitLuF.LostFocus
        Try

            tb = sender
            If tb.Text = "" Then
                tb.Text = 0.ToString
            End If
            If CDbl(wertalt) <> CDbl(tb.Text) Then      'Prüfung der Datenänderung für MsgBox Änderung speichern
                datenänderung = True
                fg.Visible = False
            End If

        Catch ex As Exception
            If CStr(wertalt) <> tb.Text Then
                datenänderung = True
                fg.Visible = False
            End If
        End Try
    End Sub

    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gewmeßbetrag.GotFocus, Gewerbesteuer.GotFocus, zve.GotFocus, Gewko.GotFocus, Progeinkommen.GotFocus, SonstigeEinkünfte.GotFocus, selbstArbeitLuF.GotFocus

        tb = sender
        ' The text is stored as entered, even when empty. Leaving an empty box turns it into "0",
        ' CDbl("") throws, and the string comparison "" versus "0" then marks the data as changed.
        wertalt = tb.Text

    End Sub

    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.GotFocus, Combo2.GotFocus, combo3.GotFocus, combo4.GotFocus, combo5.GotFocus, ComboW.GotFocus
        tk = sender
        ' Only the index is kept, so a selection moved away and back again before leaving counts
        ' as unchanged in combo_leave.
        comboindexalt = tk.SelectedIndex

    End Sub

    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.Leave, Combo2.Leave, combo3.Leave, combo4.Leave, combo5.Leave, ComboW.Leave         'Prüfung der Datenänderung für MsgBox Änderung speichern

        tk = sender
        If tk.SelectedIndex <> comboindexalt Then
            datenänderung = True
            fg.Visible = False
        End If

    End Sub

#End Region
    '--------Andere Prozeduren

    Private Sub Eingaben_Anzeigen(ByVal anzeigen As Boolean)

        'Flex Grid Anzeige der Daten
        'merk = Zeilenumfang für Ergebnisse

        If anzeigen = False Then

            ' In the collapsed view column 0 is hidden and columns 1 and 2 take 220 + 120 = 340 of
            ' the 365-wide grid. Rows 0 to merk-1 get height 0, so only rows from merk on stay
            ' visible.
            fg.Width = 365
            fg.Cols(0).Width = 0
            fg.Cols(1).Width = 220
            fg.Cols(2).Width = 120
            For i = 0 To merk - 1
                fg.Rows(i).Height = 0
            Next i

        Else

            ' The expanded view starts at row 2, so rows 0 and 1 keep whatever height they had,
            ' including 0 after a collapse. The grid widens to 445 to fit columns of 300 + 120.
            For i = 2 To merk - 1
                fg.Rows(i).Height = 20
            Next i

            fg.Width = 445
            fg.Cols(0).Width = 0
            fg.Cols(1).Width = 300.0

            fg.Cols(2).Width = 120

        End If
    End Sub

    Private Sub Export_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Export.Click

        Try
            Eingaben_Anzeigen(True)             'sichtbar schalten

            Dim kap As Integer = 1              'Zeile, in der die Kapitelüberschrift im FG steht
            Dim i As Integer                    'Schleifenvariable

            TTs.BackColor = System.Drawing.Color.Empty 'Info-Zeile wird gelöscht

            fg.Select(0, 0, 0, 0)

            Me.Cursor = Cursors.WaitCursor

            'Lesezeichen kreieren
            Dim zahl As Integer = 40            'Anzahl Rows pro Bookmark
            Dim rcount As Integer = fg.Cols.Count       'Anzahl Columns pro Bookmark

            ' FlexPdfCreator ends a page after each row whose UserData is "*". Because kap starts
            ' at 1, the first mark falls on the 39th visible row and then on every further 40th
            ' one (kap 80, 120 and so on).
            For i = fg.Rows.Fixed To fg.Rows.Count - 1
                If fg.Rows(i).Height > 0 Then       'fehlerkorrektur 17.02.2004
                    kap = kap + 1
                End If
                fg.Rows(i).UserData = IIf(kap Mod zahl = 0, "*", Nothing)

            Next
            ' i stays below Cols.Count, so i Mod rcount is 0 only for column 0 when no column is
            ' fixed; otherwise no column is marked, and all columns share one page width.
            For i = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(i).UserData = IIf(i Mod rcount = 0, "*", Nothing)
            Next

            'Kopf und Fußleiste vorbereiten
            Druckformatierung()

            ' The heading is docname and the footer text is Dateiname. Breitformat False puts the
            ' footer rectangle near the bottom of a portrait page, and Save(0) likewise selects
            ' portrait.
            Dim exporty As New FlexPdfCreator(fg, docname, Dateiname, False)
            exporty.Save(0)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        Finally
            ' The cursor reset and the hiding of rows run whether or not the export succeeded.
            Me.Cursor = Cursors.Default
            Eingaben_Anzeigen(False)             'Ausblenden
        End Try
    End Sub

    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click

        Try
            Eingaben_Anzeigen(True)             'sichtbar schalten

            'Kopf und Fußleiste vorbereiten
            Druckformatierung()
            ' The print footer is replaced with Excel header and footer codes. &L opens the left
            ' section with Dateiname, Fußtext and the date (&D); &R opens the right section with
            ' page &P of &N; vbCr breaks the lines.
            Fußzeile = "&L" & Dateiname & vbCr & Fußtext & vbCr & "&D" & "&R" & "Seite: &P/&N"

            Kopfzeile = docname
            ' Excel_Export appends ".xls" to the path, tries numbered names while saving fails,
            ' and then opens the saved file.
            ExcelExport1.Excel_Export(fg, Excel_Speicherort, False)

            fg.Select(0, 0, 0, 0)

            Eingaben_Anzeigen(False)            'Ausblenden    

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        ' This menu entry skips Eingaben_Anzeigen, so it prints the grid as it currently appears
        ' on screen.
        Druckformatierung()
        drucken()
    End Sub

    'Eurokontrolle vom Index abhängig -> Labels

    Private Sub ComboW_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboW.SelectedIndexChanged
        ' Index 1 is the euro entry; any other index, including -1 with nothing selected, shows
        ' DM.
        If ComboW.SelectedIndex = 1 Then
            Label14.Text = "€"
            Label15.Text = "€"
            Label16.Text = "€"
            Label17.Text = "€"
            Label18.Text = "€"
            Label19.Text = "€"

        Else
            Label14.Text = "DM"
            Label15.Text = "DM"
            Label16.Text = "DM"
            Label17.Text = "DM"
            Label18.Text = "DM"
            Label19.Text = "DM"
        End If
    End Sub

    Private Sub ImpressumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpressumToolStripMenuItem.Click
        Try
            ' Opens the file from the application folder with its associated viewer; any failure
            ' is ignored without a message.
            Process.Start(My.Application.Info.DirectoryPath & ChrW(92) & "Impressum.chm")
        Catch

        End Try
    End Sub



    Private Sub NutzungsbestimmungenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NutzungsbestimmungenToolStripMenuItem.Click
        Try
            ' Unlike the Impressum handler, a failure to open this file is reported.
            Process.Start(My.Application.Info.DirectoryPath & ChrW(92) & "Nutzungsbedingungen.chm")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub HilfeToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sends F1 to the application and waits until it is handled, so this menu entry acts like
        ' pressing F1.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    Private Sub UpdateToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem1.Click
        Try
            ' Opens the web address with the shell's default handler, normally the browser.
            Process.Start("http://www.steuerportal.example/start/showdoi/?doi=JAAAB-40644")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

#End Region

End Class
