' Loads a chosen asset row from the main grid into the edit form, or resets the form to defaults
' for a new asset. A click on fg calls fgD_Klicken, which copies fixed column positions of the
' selected row into the input controls and into the fgSAfa grid. It then fills three side grids
' from per-asset files whose names are built from firmenindex and WG_Nr. leeren and fgD_Klicken
' both finish by calling EinAusblenden. fgD_Klicken then calls Aktiv, which shows the tab control
' and applies the company's field locks read from the company Excel file.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' editor_an is False while the fields are overwritten and set back to True only at the end.
    ''' Any exception stops the reset partway, leaves editor_an False and shows a message.
    ''' </summary>
    Private Sub leeren()
        Try
            editor_an = False

            InvNr.Value = ""                        ' unter InvNr wurde Neuzugang Schlüssel gespeichert
            WG_Name.Value = ""
            AD_Datum.Value = Today
            ' Builds the first of the current month as text from Month and Year, so the month is
            ' not zero-padded.
            AB_Datum.Value = "01." & Month(Today) & "." & Year(Today)
            Info_AD.Value = Today         'nur Info, wird nicht abgespeichert
            rabo6.Checked = True
            AK.Value = ""
            ÜWert.Value = ""
            ÜJahr.Value = ""             ' nur beim Lager
            check2.Checked = False
            ' Setting SelectedIndex to 0 on an empty combo throws, so it is only set when items
            ' exist.
            If combo1.Items.Count() <> 0 Then combo1.SelectedIndex = 0
            Umb_Datum.Value = Today
            KoStelle.Value = ""
            Memo.Value = ""
            ND.Value = ""
            Combo3.SelectedIndex = 0
            Restwert.Value = 0
            Erinnerungswert.Value = 1
            rb1.Checked = True
            rb2.Checked = False
            rb3.Checked = False
            rb4.Checked = False
            rb5.Checked = False
            rb6.Checked = False
            rb7.Checked = False
            rb8.Checked = False
            degr_AfaSatz.Value = ""
            Check1.Checked = False
            ' An empty Combo5 or Combo4 makes the assignment fail; the empty Catch lets the rest
            ' of the reset continue.
            Try
                Combo5.SelectedIndex = 0
            Catch
            End Try
            CheckBox2.Checked = False
            Try
                Combo4.SelectedIndex = 0
            Catch
            End Try
            Info_maxSAtz.Value = ""
            Info_AK.Value = ""
            Info_maxbetrag.Value = ""
            Info_Jahre.Value = ""
            MAfa_Anwendung = False                  ' Beim Anlegen startet natürlich immer die Normalafa


            Gesleistung.Value = ""
            LEinheit.Value = ""
            Last_SAfaJahr = 0

            ' ------------ Felder löschen
            j = 0
            ' Rows 0 through 2 of fgSAfa are zeroed, including row 0, in every column from 1.
            ' These are the same three rows per column that fgD_Klicken fills.
            Do While j <= 2
                For k = 1 To fgSAfa.Cols.Count - 1
                    fgSAfa.SetData(j, k, 0)
                Next k
                j = j + 1
            Loop
            For j = 1 To fgLAfa.Rows.Count - 1
                For k = 1 To fgLAfa.Cols.Count - 1
                    fgLAfa.SetData(j, k, Nothing)
                Next k
            Next j

            ' Only column 1 of fgMAFA is cleared; other columns keep their content.
            For j = 1 To fgMAFA.Rows.Count - 1
                For k = 1 To 1
                    fgMAFA.SetData(j, k, Nothing)
                Next k
            Next j

            ' Clears columns 1 to 4 from row 1 down, which keeps the header row.
            For j = 1 To fgBew.Rows.Count - 1
                For k = 1 To 4
                    fgBew.SetData(j, k, Nothing)
                Next k
            Next j

            If combo6.Items.Count() <> 0 Then combo6.SelectedIndex = 0

            editor_an = True
            EinAusblenden()

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    Private Sub fg_Click(sender As Object, e As System.EventArgs) Handles fg.Click
        fgD_Klicken()
    End Sub


    ''' <summary>
    ''' Änderungscheck runs before any field is overwritten, so it still sees the previously loaded
    ''' asset.
    ''' </summary>
    Private Sub fgD_Klicken()
        Dim fgaktSpalte As Integer
        Dim fgaktZeile As Integer
        Dim i As Integer

        Änderungscheck()

        aktiveZeile = fg.Row

        ' Row is 0 on the header row and -1 with no selection; in both cases the form is left
        ' unchanged.
        If aktiveZeile <= 0 Then Exit Sub

        test = firmenindex
        ' WG_Nr from column 58 is part of the file names used below for the movement, LAfa and
        ' MAFA grids.
        WG_Nr = fg(aktiveZeile, 58)

        InvNr.Value = fg(aktiveZeile, 1)
        ' nicht vom Anwender änderbar, ist real der Neuzugang
        WG_Name.Value = fg(aktiveZeile, 2)
        AD_Datum.Value = fg(aktiveZeile, 3)        ' AD_Datum
        Info_AD.Value = fg(aktiveZeile, 3)
        ' Only the text "1" selects rabo6; any other value, including empty, selects rabo7.
        If fg(aktiveZeile, 5) = "1" Then
            rabo6.Checked = True
        Else
            rabo7.Checked = True
        End If
        AK.Value = fg(aktiveZeile, 6)
        ÜWert.Value = fg(aktiveZeile, 7)          'NR
        ÜJahr.Value = fg(aktiveZeile, 8)           'NR
        ' When column 9 is empty, combo1 keeps its current selection; the same holds for
        ' Last_SAfaJahr and combo6 below.
        If fg(aktiveZeile, 9) <> Nothing Then combo1.SelectedIndex = fg(aktiveZeile, 9)
        ' Spalte ist numerisch, combo-index wird übergeben. 1 entspricht zugänge, 2 Abgänge, 3 Umbuchungen
        If fg(aktiveZeile, 10) <> Nothing Then Last_SAfaJahr = fg(aktiveZeile, 10)  '  Spalte letztes Jahr Sonderafa
        KoStelle.Value = fg(aktiveZeile, 11)
        Memo.Value = fg(aktiveZeile, 12)

        Try
            ' If the stored index is invalid, the first entry is used; if the combo is also empty,
            ' no entry is selected.
            Combo5.SelectedIndex = fg(aktiveZeile, 20)
        Catch
            Try
                Combo5.SelectedIndex = 0
            Catch
                Combo5.SelectedIndex = -1
            End Try
        End Try

        ' An empty value selects rb1, and "1" to "7" select rb2 to rb8. Any other value leaves the
        ' current radio selection unchanged.
        Select Case fg(aktiveZeile, 17)
            Case ""
                rb1.Checked = True
            Case "1"
                rb2.Checked = True
            Case "2"
                rb3.Checked = True
            Case "3"
                rb4.Checked = True
            Case "4"
                rb5.Checked = True
            Case "5"
                rb6.Checked = True
            Case "6"
                rb7.Checked = True
            Case "7"
                rb8.Checked = True
        End Select

        ND.Value = fg(aktiveZeile, 13)
        AB_Datum.Value = fg(aktiveZeile, 14)
        Combo3.SelectedIndex = fg(aktiveZeile, 15)
        Restwert.Value = fg(aktiveZeile, 16)
        degr_AfaSatz.Value = fg(aktiveZeile, 18)            ' degressiver AfaSatz
        If fg(aktiveZeile, 19) = "1" Then
            Check1.Checked = True
        Else
            Check1.Checked = False
        End If
        If fg(aktiveZeile, 21) = "1" Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If
        Info_maxSAtz.Value = fg(aktiveZeile, 23)        'max. Satz vom FA
        Info_AK.Value = fg(aktiveZeile, 24)               ' maximaler AK
        Info_maxbetrag.Value = fg(aktiveZeile, 25)  ' max. Betrag
        Try
            Combo4.SelectedIndex = fg(aktiveZeile, 22)         ' Kulanzafa    maximale Abschreibungsjahre und
        Catch
            Try
                Combo4.SelectedIndex = 0
            Catch
                Combo4.SelectedIndex = -1
            End Try
        End Try

        Gesleistung.Value = fg(aktiveZeile, 26)
        LEinheit.Value = fg(aktiveZeile, 27)
        '--------------------- Sonderafa
        fgaktZeile = 27
        ' fg columns 28 to 57 hold 30 values, read three per fgSAfa column into rows 0 to 2. For
        ' column s and row i, the source column is 28 + 3*(s-1) + i. For example, fgSAfa(1,3)
        ' comes from fg column 35. Cols.Count is set to 11 so that columns 1 to 10 exist.
        fgSAfa.Cols.Count = 11
        For fgaktSpalte = 1 To 10
            For i = 0 To 2
                fgaktZeile = fgaktZeile + 1
                fgSAfa(i, fgaktSpalte) = fg(aktiveZeile, fgaktZeile)
            Next i
        Next fgaktSpalte

        Erinnerungswert.Value = fg(aktiveZeile, 59)      ' Erinnerungswert
        Info_Jahre.Value = fg(aktiveZeile, 60)   'max. Jahre zur Info,  Zusammenhang NDauer/ Abschr.

        ' The column 61 flag only sets MAfa_Anwendung; leeren resets it to False.
        If fg(aktiveZeile, 61) = "1" Then            '   MAfa angewandt  NICHT LÖSCHEN   !!!!!!!!!!
            MAfa_Anwendung = True
        Else
            MAfa_Anwendung = False
        End If
        If fg(aktiveZeile, 62) <> Nothing Then combo6.SelectedIndex = fg(aktiveZeile, 62)

        If fg(aktiveZeile, 64) = "1" Then       ' Buchumb Haken gezogen
            check2.Checked = True
        Else
            check2.Checked = False
        End If

        Umb_Datum.Value = fg(aktiveZeile, 65)

        ' -------------- bewegungs-liste ----- Laden

        fgBew.Clear(ClearFlags.Content)
        ' Headers are written before LoadGrid, and the selection is moved to row 1 column 0. The
        ' file is named Bew_Speicherort, then firmenindex, then "T", then WG_Nr.
        fgBew(0, 1) = "Vorgang"
        fgBew(0, 2) = "Datum tt.mm.JJJJ"
        fgBew(0, 3) = "Betrag/Wert"
        fgBew(0, 4) = "Beschreibung"
        fgBew.Select(1, 0, 1, 0)
        fgBew.LoadGrid(Bew_Speicherort & firmenindex & "T" & WG_Nr, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
        ' Falls keine Datei vorhanden: Alle Felder löschen und Überschriften
        ' ----------------

        fgLAfa.Clear(ClearFlags.Content)       ' Einheit laden -------------------------------
        ' The column 1 header of fgLAfa is only written when LEinheit has text.
        If LEinheit.Text <> "" Then fgLAfa(0, 1) = LEinheit.Value  ' ganze Zeile
        fgLAfa(0, 2) = "kumuliert"
        fgLAfa.Select(1, 0, 1, 0)
        fgLAfa.LoadGrid(LAFA_Speicherort & firmenindex & "T" & WG_Nr, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
        ' Falls keine Datei vorhanden: Alle Felder löschen und Überschriften
        ' ----------------

        fgMAFA.Clear(ClearFlags.Content)
        fgMAFA(0, 1) = "Afa"                            ' Überschriften
        fgMAFA(0, 3) = "manuelle Afa statt Normal-Afa"
        fgMAFA.Select(1, 0, 1, 0)
        fgMAFA.LoadGrid(MAFA_Speicherort & firmenindex & "T" & WG_Nr, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Encoding.Default)
        ' Wenn im Verzeichnis Dateiname nicht vorhanden, alle Felder löschen und Überschriften
        ' ----------------

        Speicherart = 2

        ' Prüfung der Jahreszahl
        If rabo6.Checked Then           ' WG ist zugänge
            ' hiJahr comes from the acquisition date for rabo6. For rabo7 it comes from ÜJahr, or
            ' from the year of Umb_Datum when check2 is ticked. If neither radio button is
            ' checked, hiJahr keeps its earlier value.
            hiJahr = Year(AD_Datum.Value)
        ElseIf rabo7.Checked And Not check2.Checked Then
            hiJahr = ÜJahr.Value
        ElseIf rabo7.Checked And check2.Checked Then
            hiJahr = Year(Umb_Datum.Value)
        End If
        ' When Spjahr has at least four characters and hiJahr is not later than it, both group
        ' boxes are disabled. If hiJahr equals Spjahr they are disabled; if it is one year later
        ' they are enabled. A shorter Spjahr always enables them.
        If Len(Spjahr) >= 4 Then                    ' jahr ist 4-stellig
            If hiJahr <= Spjahr Then                ' Buchungen im alten Sjahr
                groupbox.Enabled = False
                GroupBox3.Enabled = False
            Else
                groupbox.Enabled = True
                GroupBox3.Enabled = True
            End If
        Else
            groupbox.Enabled = True
            GroupBox3.Enabled = True
        End If

        ' EinAusblenden adjusts the form to the loaded values, and Aktiv then makes the tabs and
        ' save button available.
        EinAusblenden()
        Aktiv()

    End Sub        ' Doppelklick Ende

    ''' <summary>
    ''' Counterpart of Aktiv: returns to the first tab, hides the tab control and disables saving.
    ''' </summary>
    Private Sub DEAktiv()
        TabA.SelectedIndex = 0
        TabA.Visible = False
        ToolStripButtonSpeichern.Enabled = False
    End Sub

    ''' <summary>
    ''' The company table is reloaded from Firma_Speicherort on every call, and firmenindex is used
    ''' directly as its row number. Columns 8 to 11 each lock one input, each together with its
    ''' label.
    ''' </summary>
    Private Sub Aktiv()
        Try
            ' Switches back to the first tab in case another tab was selected before.
            TabA.SelectedIndex = 0       ' wenn vorher in die Tabs Sonderafa oder lineare Afa geklickt
            TabA.Visible = True
            ToolStripButtonSpeichern.Enabled = True

            ' Benutzer-änderbares Feld   ?
            fg_Firma.LoadGrid(Firma_Speicherort, FileFormatEnum.Excel, FileFlags.AsDisplayed, Encoding.Default)

            ' When column 8 is True, the inventory number field is locked. Any other value,
            ' including empty, unlocks it; the same applies to columns 9 to 11 below.
            If fg_Firma(firmenindex, 8) = True Then   ' keine Eingabe möglich    TextSperre
                Label4.Enabled = False
                InvNr.Enabled = False
            Else
                Label4.Enabled = True
                InvNr.Enabled = True
            End If

            If fg_Firma(firmenindex, 9) = True Then   ' keine Eingabe möglich    TextSperre
                Label1.Enabled = False
                ' Column 9 locks combo1 together with Button1.
                Button1.Enabled = False
                combo1.Enabled = False
            Else
                Label1.Enabled = True
                Button1.Enabled = True
                combo1.Enabled = True
            End If

            If fg_Firma(firmenindex, 10) = True Then   ' keine Eingabe möglich    TextSperre
                Label2.Enabled = False
                KoStelle.Enabled = False
            Else
                Label2.Enabled = True
                KoStelle.Enabled = True
            End If

            If fg_Firma(firmenindex, 11) = True Then   ' keine Eingabe möglich    TextSperre
                Label3.Enabled = False
                Memo.Enabled = False
            Else
                Label3.Enabled = True
                Memo.Enabled = True
            End If

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

End Class
