' Handles input checking, the calculation trigger, the result grid layout, menus, and print, PDF
' and Excel output for an inheritance or gift tax form. Focus handlers record a field's value on
' entry, and leave handlers compare it on exit. Any change sets datenänderung and hides the result
' controls until Berechnen runs again. Berechnen runs Datcheck, may correct the relationship
' choice by date, then calls rechnen2008 or rechnen2007 and shows the total from grid fgE in NR.
' c6b picks which column pair of fgE is visible. The print paths call Druckformatierung first,
' because drucken appends to the footer it resets.
Imports System
Imports System.Data
Imports System.IO.StringWriter
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Zip
Imports C1.C1Pdf
Imports System.Text.Encoding
Imports System.Drawing.Printing


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the 2007-law intermediate values into column 5, rows 37 to 46 of fgE; Berechnen later
    ''' reads row 46 of that column into NR in its 2007 branch; any exception only replaces the
    ''' status text with fehlertext.
    ''' </summary>
    Private Sub Steuerdarstellung2007()
        Try


            fgE.Item(37, 5) = Freibetrag16
            fgE.Item(38, 5) = Freibetrag17
            fgE.Item(39, 5) = anrVersorg
            fgE.Item(40, 5) = Zugewinnausgleich.Value
            fgE.Item(41, 5) = BGL
            fgE.Item(42, 5) = steuerklasse
            ' The percent sign makes row 43 a text cell, so only the numeric rows 44 and 45 feed
            ' the subtraction below.
            fgE.Item(43, 5) = Steuersatz & " %"
            fgE.Item(44, 5) = ErbSteuer
            fgE.Item(45, 5) = Entlastung19a
            ' Net amount is the tax minus the relief read back from the grid, e.g. 10,000 in row
            ' 44 and 2,000 in row 45 give 8,000 in row 46.
            fgE.Item(46, 5) = fgE.Item(44, 5) - fgE.Item(45, 5)

        Catch
            TTs.Text = fehlertext

        End Try

    End Sub
    ''' <summary>
    ''' Both comboboxes rerun the same enabling logic so the dependent controls always reflect the
    ''' current pair of selections.
    ''' </summary>
    Private Sub c5b_change(ByVal sender As Object, ByVal e As System.EventArgs) Handles c5b.SelectedIndexChanged
        VersorgungsbezugEinblenden()
    End Sub

    Private Sub c1b_change(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1b.SelectedIndexChanged
        VersorgungsbezugEinblenden()

    End Sub

    ''' <summary>
    ''' Enables or disables dependent inputs from the c5b and c1b indexes; for example c1b = 0 with
    ''' c5b = 0 enables Versorgungsbezug, Zugewinnausgleich, IV3 and check1 but disables c2b, which
    ''' needs c1b = 1.
    ''' </summary>
    Private Sub VersorgungsbezugEinblenden()
        Try
            ' Versorgungsbezug nur für überlebenden Ehepartner bzw Step-Kid möglich

            If c5b.SelectedIndex = 0 And (c1b.SelectedIndex = 0 Or c1b.SelectedIndex = 1 Or c1b.SelectedIndex = 15) Then
                Versorgungsbezug.Enabled = True
            Else
                Versorgungsbezug.Enabled = False
            End If
            If c1b.SelectedIndex = 1 And c5b.SelectedIndex = 0 Then
                c2b.Enabled = True
            Else
                c2b.Enabled = False
            End If
            ' c5b index 1 is the branch Berechnen labels as gift tax, and it locks both group
            ' boxes.
            If c5b.SelectedIndex = 1 Then
                GroupBox11.Enabled = False
                GroupBox10.Enabled = False

            Else
                GroupBox11.Enabled = True
                GroupBox10.Enabled = True

            End If
            If (c1b.SelectedIndex = 0) Then
                Zugewinnausgleich.Enabled = True
            Else
                ' The value is zeroed before disabling so a leftover amount cannot reach
                ' Steuerdarstellung2007, which reads Zugewinnausgleich.Value directly.
                Zugewinnausgleich.Value = 0
                Zugewinnausgleich.Enabled = False
            End If

            ' This condition matches the one in Datcheck that copies IV3 into IV3w; the two must
            ' stay identical or a disabled field could still feed the calculation.
            If c1b.SelectedIndex = 0 Or c1b.SelectedIndex = 15 Or ((c1b.SelectedIndex = 1 Or c1b.SelectedIndex = 3) And c5b.SelectedIndex = 0) Then
                IV3.Enabled = True
                check1.Enabled = True
            Else
                IV3.Enabled = False
                check1.Enabled = False
            End If

        Catch
            TTs.Text = fehlertext

        End Try
    End Sub
    ''' <summary>
    ''' Validates the share inputs and copies the field values into the w variables used by the
    ''' calculation; on the first error it colours the field, shows a message, switches to tab 0,
    ''' focuses the field and leaves with mistake = True, which Berechnen checks.
    ''' </summary>
    Private Sub Datcheck()


        Try


            mistake = False
            ' A blank field becomes 0, which the range check below then rejects.
            If Proz.Text = "" Then Proz.Text = 0
            ' Accepted range is above 0 up to 100, so 0 and 120 fail and 100 passes.
            If Proz.Value = 0 Or Proz.Value > 100 Then
                Proz.BackColor = Color.FromArgb(255, 160, 122)
                mistake = True
                TTs.Text = "Die Erbquote muss größer 0% und nicht größer 100% sein."
                TabC1.SelectedIndex = 0
                Proz.Focus()
                Exit Sub
            Else
                Proz.BackColor = Color.Empty
            End If
            If BSatz.Text = "" Then BSatz.Text = 0
            ' The 100% upper limit on BSatz is enforced only when Rechtslage_Neu is False.
            If Rechtslage_Neu = False Then
                If BSatz.Value > 100 Then
                    BSatz.BackColor = Color.FromArgb(255, 160, 122)
                    mistake = True
                    TTs.Text = "Der Anteil darf maximal 100% betragen."
                    TabC1.SelectedIndex = 0
                    BSatz.Focus()
                    Exit Sub
                Else
                    BSatz.BackColor = Color.Empty
                End If
            End If
            ' For gift tax every NS value is forced to zero, whatever the NS fields still show.
            If c5b.SelectedIndex = 0 Then   ' Erbschaftsteuer
                NS1w = NS1.Value
                NS1aw = NS1a.Value
                NS2w = NS2.Value
                NS2aw = NS2a.Value
                NS3w = NS3.Value
                NS3aw = NS3a.Value
                NS4w = NS4.Value
                NS4aw = NS4a.Value

            Else                           ' Schenkungsteuer
                NS1w = 0
                NS1aw = 0
                NS2w = 0
                NS2aw = 0
                NS3w = 0
                NS3aw = 0
                NS4w = 0
                NS4aw = 0
            End If


            IV1w = IV1.Value
            ' Same condition as in VersorgungsbezugEinblenden; outside it IV3w is 0 and the
            ' owner-occupation flag is cleared.
            If c1b.SelectedIndex = 0 Or c1b.SelectedIndex = 15 Or ((c1b.SelectedIndex = 1 Or c1b.SelectedIndex = 3) And c5b.SelectedIndex = 0) Then
                IV3w = IV3.Value
                Eigennutzungsfrist_Nichteinhaltung = check1.Checked
            Else
                IV3w = 0
                Eigennutzungsfrist_Nichteinhaltung = False
            End If


        Catch
            TTs.Text = fehlertext

        End Try
    End Sub

    ''' <summary>
    ''' Compares the text with wertalt captured on GotFocus; the comparison is textual, so "5"
    ''' versus "5,00" counts as a change, and a field left blank becomes "0" and counts as changed
    ''' if it was blank on entry.
    ''' </summary>
    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles NS4.Leave, NS3.Leave, NS2.Leave, NS1.Leave, SV3.Leave, SV2.Leave, SV1.Leave, IV2.Leave, IV1.Leave, Proz.Leave, Versorgungsbezug.Leave, BV2.Leave, BV1.Leave, NS4a.Leave, NS3a.Leave, NS1a.Leave, SV3a.Leave, SV2a.Leave, SV1a.Leave, IV1a.Leave, BV2a.Leave, BV1a.Leave, BSatz.Leave, NS2a.Leave
        tb = CType(sender, System.Windows.Forms.TextBox)
        If tb.Text = "" Then tb.Text = 0
        If wertalt <> tb.Text Then
            datenänderung = True
            c6b.Visible = False
            fgE.Visible = False
            Label46.Visible = False
            NR.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Repeats the Leave check inside a Try; both events run on one focus loss, and the second sees
    ''' the already updated state.
    ''' </summary>
    Private Sub TextBox_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NS4.LostFocus, NS3.LostFocus, NS2.LostFocus, NS1.LostFocus, SV3.LostFocus, SV2.LostFocus, SV1.LostFocus, IV2.LostFocus, IV1.LostFocus, Proz.LostFocus, Versorgungsbezug.LostFocus, BV2.LostFocus, BV1.LostFocus, NS4a.LostFocus, NS3a.LostFocus, NS1a.LostFocus, SV3a.LostFocus, SV2a.LostFocus, SV1a.LostFocus, IV1a.LostFocus, BV2a.LostFocus, BV1a.LostFocus, BSatz.LostFocus, NS2a.LostFocus
        Try
            tb = CType(sender, System.Windows.Forms.TextBox)
            If tb.Text = "" Then tb.Text = 0
            If wertalt <> tb.Text Then
                datenänderung = True
                c6b.Visible = False
                fgE.Visible = False
                Label46.Visible = False
                NR.Visible = False
            End If

        Catch
            TTs.Text = fehlertext

        End Try
    End Sub
    ''' <summary>
    ''' wertalt is a single shared field, so only the field most recently entered is tracked.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NS4.GotFocus, NS3.GotFocus, NS2.GotFocus, NS1.GotFocus, SV3.GotFocus, SV2.GotFocus, SV1.GotFocus, IV2.GotFocus, IV1.GotFocus, Proz.GotFocus, Versorgungsbezug.GotFocus, BV2.GotFocus, BV1.GotFocus, NS4a.GotFocus, NS3a.GotFocus, NS1a.GotFocus, SV3a.GotFocus, SV2a.GotFocus, SV1a.GotFocus, IV1a.GotFocus, BV2a.GotFocus, BV1a.GotFocus, BSatz.GotFocus, NS2a.GotFocus
        tb = CType(sender, System.Windows.Forms.TextBox)
        wertalt = tb.Text

    End Sub
    ''' <summary>
    ''' Stores the selection on entry so combo_leave can detect a changed index.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c2b.GotFocus, c1b.GotFocus, c5b.GotFocus
        tk = CType(sender, System.Windows.Forms.ComboBox)
        comboindexalt = tk.SelectedIndex

    End Sub
    ''' <summary>
    ''' A changed combobox selection invalidates the shown result the same way as a changed text
    ''' field.
    ''' </summary>
    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles c2b.Leave, c1b.Leave, c5b.Leave
        tk = CType(sender, System.Windows.Forms.ComboBox)
        If tk.SelectedIndex <> comboindexalt Then
            datenänderung = True
            c6b.Visible = False
            fgE.Visible = False
            Label46.Visible = False
            NR.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Shows one result column pair in fgE: index 0 shows columns 1 and 2, index 1 shows 4 and 5,
    ''' and index 2 shows 7 and 8, with column 0 always 30 wide; rows 12 to 16 are hidden only for
    ''' index 1; each layout is 30 + 210 + 170 = 410 wide inside the 435 grid.
    ''' </summary>
    Private Sub c6b_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c6b.SelectedIndexChanged

        Select Case c6b.SelectedIndex
            Case 0
                fgE.Cols(0).Width = 30
                fgE.Cols(1).Width = 210
                fgE.Cols(2).Width = 170
                fgE.Cols(3).Width = 0
                fgE.Cols(4).Width = 0
                fgE.Cols(5).Width = 0
                fgE.Cols(6).Width = 0
                fgE.Cols(7).Width = 0
                fgE.Cols(8).Width = 0

                fgE.Rows(12).Height = 20
                fgE.Rows(13).Height = 20
                fgE.Rows(14).Height = 20
                fgE.Rows(15).Height = 20
                fgE.Rows(16).Height = 20

            Case 1
                fgE.Cols(0).Width = 30
                fgE.Cols(1).Width = 0
                fgE.Cols(2).Width = 0
                fgE.Cols(3).Width = 0
                fgE.Cols(4).Width = 210
                fgE.Cols(5).Width = 170
                fgE.Cols(6).Width = 0
                fgE.Cols(7).Width = 0
                fgE.Cols(8).Width = 0

                fgE.Rows(12).Height = 0
                fgE.Rows(13).Height = 0
                fgE.Rows(14).Height = 0
                fgE.Rows(15).Height = 0
                fgE.Rows(16).Height = 0

            Case 2
                fgE.Cols(0).Width = 30
                fgE.Cols(1).Width = 0
                fgE.Cols(2).Width = 0
                fgE.Cols(3).Width = 0
                fgE.Cols(4).Width = 0
                fgE.Cols(5).Width = 0
                fgE.Cols(6).Width = 0
                fgE.Cols(7).Width = 210
                fgE.Cols(8).Width = 170

                fgE.Rows(12).Height = 20
                fgE.Rows(13).Height = 20
                fgE.Rows(14).Height = 20
                fgE.Rows(15).Height = 20
                fgE.Rows(16).Height = 20
        End Select
        fgE.Width = 435
    End Sub

    ''' <summary>
    ''' Druckformatierung must run first, because drucken appends Dateiname to the footer it resets.
    ''' </summary>
    Private Sub p_Click(ByVal sender As Object, ByVal e As System.EventArgs)


        Druckformatierung()
        drucken()


    End Sub
    Private Sub ÖffnenToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
    End Sub
    Private Sub NeuToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        neu()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        speichernunter()
    End Sub

    ''' <summary>
    ''' Combo1.Select moves focus first so pending Leave handlers can update datenänderung; End
    ''' stops the process at once, and after saving, a set abbruch keeps the program open.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Combo1.Select()
        Try
            If datenänderung Then
                Dim rueckfrage
                rueckfrage = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." + Chr(13) + Chr(13) + "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
                If rueckfrage = MsgBoxResult.Cancel Then Exit Sub
                If rueckfrage = MsgBoxResult.No Then
                    End
                    Exit Sub
                End If

                If rueckfrage = MsgBoxResult.Yes Then
                    speichern()
                    If abbruch = True Then Exit Sub
                    End
                End If
            Else
                End
            End If

        Catch
            TTs.Text = fehlertext

        End Try
    End Sub
    Private Sub ToolStripButtonNeu_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        neu()
    End Sub
    ''' <summary>
    ''' Moving focus to EG lets the current field's Leave and LostFocus handlers run before saving.
    ''' </summary>
    Private Sub ToolStripButtonSpeichern_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        EG.Focus()
        speichern()
    End Sub
    Private Sub RückgängigToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()

    End Sub
    ''' <summary>
    ''' Home, then Shift+End, selects the focused control's whole line before Ctrl+X, so the action
    ''' ignores any partial selection; copy and paste below follow the same pattern.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click

        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub
    Private Sub EinfügenToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click

        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub
    ''' <summary>
    ''' Full calculation run: commit the focused field, validate, apply trial and date rules to the
    ''' relationship choice, format, calculate under the law for the date, then show the result.
    ''' </summary>
    Private Sub Berechnen_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try

            ' Moving focus triggers Leave on the field being edited, so its value is committed
            ' before Datcheck reads it.
            Combo1.Select()

            Datcheck()

            If mistake = True Then Exit Sub

            ' In the trial build both selections are overwritten with fixed indexes before
            ' calculating.
            If Vollversion = False Then
                c1b.SelectedIndex = 7
                c5b.SelectedIndex = 1
                prompt = "In der Testversion werden einige Eingabefelder überschrieben:" + Chr(13) + "Verhältnis zum Schenker = Nichte" + Chr(13) + "Vorgang = Schenkung"
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
            End If
            ' Index 15 after 13.12.2010 is switched to index 0 with a notice; between 31.07.2001
            ' and 13.12.2010 the user decides, and No also switches to index 0; a date exactly on
            ' 13.12.2010 matches neither branch because both comparisons are strict.
            If (c1b.SelectedIndex = 15) And Erbdatum.Value > "13.12.2010" Then
                reply = MsgBox("Bei Erwerben nach dem 13.12.2010 gilt für eingetragene Lebenspartnerschaften die gleiche Rechtslage wie für Ehegatten.", MsgBoxStyle.OkOnly, "OK")
                c1b.SelectedIndex = 0
            Else
                If (c1b.SelectedIndex = 15) And Erbdatum.Value < "13.12.2010" And Erbdatum.Value > "31.07.2001" Then
                    reply = MsgBox("Lag am 13.12.2010 bereits Bestandskraft des Erbschaft-/Schenkungssteuerbescheides vor ?" + Chr(13) + "Wenn Nein: Es gilt die gleiche Rechtslage wie bei Ehepartnern", MsgBoxStyle.YesNo, "Bestandskraft ?")
                    If reply = MsgBoxResult.No Then
                        c1b.SelectedIndex = 0
                    End If
                End If
            End If

            If c5b.SelectedIndex = 0 Then
                Label46.Text = "Erbschaftsteuer"
            Else
                Label46.Text = "Schenkungssteuer"
            End If
            Formatierungen()

            ' A date on or after 01.01.2009 uses rechnen2008 and takes the total from column 2 of
            ' row 46; earlier dates use rechnen2007 and column 5, e.g. 15.03.2009 reads column 2.
            If CDate(Erbdatum.Text) >= CDate("01.01.2009") Then   ' Rechtslage 2008
                rechnen2008()
                NR.Text = Format(fgE.Item(46, 2), "###,##0.00 €")
            Else                                    ' Rechtslage 2007
                rechnen2007()
                NR.Text = Format(fgE.Item(46, 5), "###,##0.00 €")
            End If


            c6b.Visible = False
            fgE.Visible = True
            Label46.Visible = True
            NR.Visible = True
            NR.BackColor = Color.Yellow

            ' Setting the index fires c6b_SelectedIndexChanged and relays out the grid, even
            ' though c6b itself stays hidden; the final index is 0 under Rechtslage_Neu, otherwise
            ' 1.
            c6b.SelectedIndex = 0
            z = c6b.Items.Count
            fgE.Select(0, 0, 0, 0)

            If Rechtslage_Neu = True Then
                c6b.SelectedIndex = 0
            Else
                c6b.SelectedIndex = 1
            End If


        Catch
            TTs.Text = fehlertext

        End Try
    End Sub
    Private Sub p_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles p.Click
        Druckformatierung()
        drucken()

    End Sub
    ''' <summary>
    ''' Footer and header are set after Druckformatierung for the export; the footer uses page codes
    ''' for left and right parts, the date, and page x of n.
    ''' </summary>
    Private Sub ToolStripExcel_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click

        Try

            Druckformatierung()
            Fußzeile = "&L" & Dateiname & vbCr & Fußtext & vbCr & "&D&RSeite: &P/&N"
            Kopfzeile = docname
            ExcelExport1.Excel_Export(fgE, Excel_Speicherort, False)
            fgE.Select(0, 0, 0, 0)

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Marks page breaks for the PDF by putting "*" in row UserData before the grid is handed to
    ''' FlexPdfCreator; the clearing of the selection and the wait cursor surround the work.
    ''' </summary>
    Private Sub Export_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Export.Click

        Try
            Dim c1 As Integer
            Dim SpaltenProSeite As Integer
            Dim PdfCreator As FlexPdfCreator
            Dim r2 As Integer
            Dim Userinfo = Today() & Chr(13) & Dateiname & Chr(13) & Fußtext
            Dim rowsnr As Integer
            Dim ZeilenProSeite As Integer
            rowsnr = 1
            TTs.BackColor = Color.Empty

            fgE.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor

            ' rowsnr starts at 1 and counts only visible rows, so the visible row that brings it
            ' to 45, 90 and so on is marked, as are any hidden rows directly after it, since they
            ' leave the count unchanged.
            ZeilenProSeite = 45
            ' With SpaltenProSeite equal to the column count, c1 Mod SpaltenProSeite is never 0
            ' for valid column indexes, so no column gets a mark.
            SpaltenProSeite = fgE.Cols.Count

            For r2 = fgE.Rows.Fixed To fgE.Rows.Count - 1 Step 1
                If fgE.Rows(r2).Height > 0 Then rowsnr = rowsnr + 1
                If r2 > 0 Then fgE.Rows(r2).UserData = IIf(rowsnr Mod ZeilenProSeite = 0, "*", Nothing)
            Next
            For c1 = fgE.Cols.Fixed To fgE.Cols.Count - 1 Step 1
                If c1 > 0 Then fgE.Cols(c1).UserData = IIf(c1 Mod SpaltenProSeite = 0, "*", Nothing)
            Next

            Druckformatierung()
            PdfCreator = New FlexPdfCreator(fgE, docname, Userinfo, False)
            PdfCreator.Save(0)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " + ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Resets Fußzeile to Fußtext plus the short current date, which stops the Dateiname that
    ''' drucken appends from piling up over repeated prints.
    ''' </summary>
    Private Sub Druckformatierung()
        Try

            Fußzeile = Fußtext & vbLf & Format(Date.Now(), "d")
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Prints fgE through its own print parameters with a maximized preview dialog; the margins are
    ''' in hundredths of an inch, and Kopfzeile serves as both the document name and the page
    ''' header.
    ''' </summary>
    Private Sub drucken()
        Dim printPreview As System.Windows.Forms.Form
        Dim printDocument As PrintDocument
        Try


            printDocument = fgE.PrintParameters.PrintDocument
            printPreview = fgE.PrintParameters.PrintPreviewDialog
            printPreview.Text = docname
            printPreview.StartPosition = FormStartPosition.Manual
            printPreview.WindowState = FormWindowState.Maximized
            fgE.Select(0, 0, 0, 0)


            fgE.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            With printDocument.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = False
            End With
            Kopfzeile = docname
            Fußzeile = Fußzeile + Chr(10) + Dateiname
            fgE.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)


        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' rb1 and rb2 both set BSatz.Enabled, so the handler that runs last on a switch decides the
    ''' state.
    ''' </summary>
    Private Sub rb2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb2.CheckedChanged
        If rb2.Checked = True Then
            BSatz.Enabled = True
        Else
            BSatz.Enabled = False
        End If

    End Sub

    Private Sub rb1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged
        If rb1.Checked = True Then
            BSatz.Enabled = False
        Else
            BSatz.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Sends F1 to the application and waits for it to be processed, so help opens through the
    ''' form's existing F1 handling.
    ''' </summary>
    Private Sub HilfeToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        My.Computer.Keyboard.SendKeys("{F1}", True)

    End Sub



End Class
