' Sets up the asset entry form for the chosen depreciation option, writes the entry into one row
' of the main grid fg, and saves fg and three per-asset grids to text files. rbB first hides the
' option-specific controls and re-enables the shared ones. It then lets the checked radio button
' show, fill and lock its own fields before EinAusblenden runs. Speich runs DatenGesamtcheck,
' stops if datok is False, and otherwise picks speichernNeu or SpeichernBearbeiten by Speicherart.
' Both save routines map the same controls onto the same fg columns and report failure through
' speichernFehlgeschlagen, which Speich reads to decide whether datenänderung is cleared.
Imports C1.Win.C1Input
Imports C1.Win.C1Pdf
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Radiobuttons Gebäude"

    ''' <summary>
    ''' Visibility and enabled state are reset at the start of each call, so the previous option's
    ''' layout does not carry over. Field values that an earlier option set are not reset here.
    ''' </summary>
    Private Sub rbB()
        degr_AfaSatz.Visible = False
        Label5.Visible = False
        Check1.Visible = False
        Combo5.Visible = False
        Button3.Visible = False

        CheckBox2.Enabled = True
        ND.Enabled = True
        AB_Datum.Enabled = True
        Restwert.Enabled = True
        CheckBox2.Enabled = True
        Erinnerungswert.Enabled = True

        If rb2.Checked = True Then
            degr_AfaSatz.Visible = True
            Label5.Visible = True
            Check1.Visible = True
            Dim maxs As Double
            ' maxs is a ceiling on the rate, chosen by the year of AD_Datum. Years before 2001,
            ' 2006 and 2007 give 30; 2009 and 2010 give 25; every other year, for example 2005 or
            ' 2008, gives 20.
            If Year(AD_Datum.Value) < 2001 Or Year(AD_Datum.Value) = 2006 Or Year(AD_Datum.Value) = 2007 Then
                maxs = 30
            ElseIf Year(AD_Datum.Value) > 2008 And Year(AD_Datum.Value) <= 2010 Then
                maxs = 25
            Else
                maxs = 20
            End If
            ' An empty or zero rate is replaced by the year's ceiling and Check1 is ticked. A
            ' typed rate above the ceiling is cut down to it, so 28 with a 2009 date becomes 25,
            ' while a lower rate is kept.
            If degr_AfaSatz.Text = "" Or degr_AfaSatz.Text = "0" Then
                If Year(AD_Datum.Value) < 2001 Or Year(AD_Datum.Value) = 2006 Or Year(AD_Datum.Value) = 2007 Then
                    degr_AfaSatz.Value = 30
                ElseIf Year(AD_Datum.Value) > 2008 And Year(AD_Datum.Value) <= 2010 Then
                    degr_AfaSatz.Value = 25
                Else
                    degr_AfaSatz.Value = 20
                End If
                Check1.Checked = True

            ElseIf degr_AfaSatz.Value > maxs Then
                degr_AfaSatz.Value = maxs
            End If
        ElseIf rb5.Checked = True Then '"Gebäude im Einstellungswert
            Combo5.Visible = True
            Button3.Visible = True
            Restwert.Value = 0
            Restwert.Enabled = False
            ' ND and the start-date rule come from row Combo5.SelectedIndex + 1 of fg_GebAfa, with
            ' column 40 giving ND and column 6 acting as a flag. With no selection (index -1), row
            ' 0 is read.
            ND.Value = fg_GebAfa(Combo5.SelectedIndex + 1, 40)
            ND.Enabled = False
            If fg_GebAfa(Combo5.SelectedIndex + 1, 6) = 1 Then
                If Combo3.SelectedIndex = 1 Then
                    ' The string is built in day.month.year form, so with Combo3 on index 1
                    ' AB_Datum becomes the first of January of the acquisition year.
                    AB_Datum.Value = "01.01." & Year(AD_Datum.Value)
                End If
                AB_Datum.Enabled = True
                CheckBox2.Checked = False
                CheckBox2.Enabled = False
                Combo3.Enabled = True
            End If
        ElseIf rb4.Checked = True Then
            ' Fixed ND of 12 starting on the first of January of the acquisition year. CheckBox2,
            ' Restwert and Erinnerungswert are cleared and locked.
            ND.Value = 12
            AB_Datum.Value = "01.01." & Year(AD_Datum.Value)
            CheckBox2.Checked = False
            CheckBox2.Enabled = False
            ND.Enabled = False
            AB_Datum.Enabled = False
            Restwert.Value = 0
            Restwert.Enabled = False
            Erinnerungswert.Value = 0
            Erinnerungswert.Enabled = False
        ElseIf rb6.Checked = True Then
            ' Same pattern with ND 60, but unlike rb4, Erinnerungswert stays editable and keeps
            ' its value.
            ND.Value = 60
            AB_Datum.Value = "01.01." & Year(AD_Datum.Value)
            CheckBox2.Checked = False
            CheckBox2.Enabled = False
            ND.Enabled = False
            AB_Datum.Enabled = False
            Restwert.Value = 0
            Restwert.Enabled = False
        ElseIf rb7.Checked = True Then
            ' ND 2400 and AB_Datum equal to AD_Datum, both locked. CheckBox2 stays available,
            ' Combo3 is forced to index 0, and Restwert is zeroed but left enabled.
            ND.Value = 2400
            AB_Datum.Value = AD_Datum.Value

            CheckBox2.Enabled = True
            ND.Enabled = False
            AB_Datum.Enabled = False
            Combo3.SelectedIndex = 0
            Restwert.Value = 0
        End If
        ' Runs for every option, including when none of the listed buttons is checked.
        EinAusblenden()

    End Sub

#End Region


    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        GebäudeAfaVerwaltung()
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        Speich()
    End Sub


#Region "Speicherfunktion"

    ''' <summary>
    ''' Reset by Speich before each save, set only in the Catch blocks of the two save routines, and
    ''' read only by Speich.
    ''' </summary>
    Private speichernFehlgeschlagen As Boolean

    Private Sub Speich()
        fg.Focus()
        DatenGesamtcheck()
        ' datok comes from DatenGesamtcheck; when the check fails, the grid and files are left
        ' untouched.
        If datok = False Then Exit Sub
        fg.Focus()

        speichernFehlgeschlagen = False
        ' Speicherart 0 means a new entry; any other value overwrites the row in aktiveZeile.
        If Speicherart = 0 Then
            speichernNeu()
        Else
            SpeichernBearbeiten()
        End If
        ' Both save routines catch their own errors and report them through speichernFehlgeschlagen.
        If speichernFehlgeschlagen = False Then datenänderung = False
        ' Called on both outcomes; after a successful save the save routine has already called it
        ' once.
        DEAktiv()
    End Sub


    Private Sub speichernNeu()
        Try
            neuezeile = True
            ' Row 0 is skipped, and the first row with an empty column 2 is reused rather than
            ' appending.
            For j = 1 To (fg.Rows.Count - 1)
                If fg(j, 2) = "" Then
                    zeile = j
                    neuezeile = False
                    Exit For
                End If
            Next

            ' With no free row, one is appended: with 5 rows where rows 1 to 4 are filled, zeile
            ' becomes 5 and the grid grows to 6 rows.
            If neuezeile = True Then
                zeile = fg.Rows.Count
                fg.Rows.Count = fg.Rows.Count + 1
            End If
            ' The asset number is one past the highest in column 58, so no asset holds it. It is
            ' kept in column 58 and becomes part of the side file names.
            WG_Nr = 0
            For j = 1 To (fg.Rows.Count - 1)
                ' Val turns empty cells into 0, so for column values 3, 7 and empty the new number
                ' is 8; on a grid with no numbers it is 1.
                If Val(fg(j, 58) & "") > WG_Nr Then WG_Nr = Val(fg(j, 58) & "")
            Next
            WG_Nr = WG_Nr + 1
            fg(zeile, 58) = WG_Nr
            fg(zeile, 1) = InvNr.Text
            fg(zeile, 2) = WG_Name.Text
            fg(zeile, 3) = AD_Datum.Text
            ' Column 5 keeps its previous content when neither rabo6 nor rabo7 is checked, which
            ' matters for a reused row.
            If rabo6.Checked = True Then
                fg(zeile, 5) = "1"
            ElseIf rabo7.Checked = True Then
                fg(zeile, 5) = ""
            End If
            fg(zeile, 6) = AK.Value
            fg(zeile, 7) = ÜWert.Value
            fg(zeile, 8) = ÜJahr.Value
            fg(zeile, 9) = combo1.SelectedIndex
            If CheckBox2.Checked = True Then
                ' sonderafagrunddaten is run before Last_SAfaJahr is read into column 10.
                sonderafagrunddaten()
                fg(zeile, 10) = Last_SAfaJahr
            Else
                fg(zeile, 10) = 0
            End If
            fg(zeile, 11) = KoStelle.Text
            fg(zeile, 12) = Memo.Text
            fg(zeile, 13) = ND.Value
            fg(zeile, 14) = AB_Datum.Text
            fg(zeile, 15) = Combo3.SelectedIndex
            fg(zeile, 16) = Restwert.Value

            ' Column 17 stores the option as a code: rb1 as empty and rb2 to rb8 as 1 to 7. With
            ' none checked, the cell keeps its previous content.
            If rb1.Checked = True Then
                fg(zeile, 17) = ""
            ElseIf rb2.Checked = True Then
                fg(zeile, 17) = "1"
            ElseIf rb3.Checked = True Then
                fg(zeile, 17) = "2"
            ElseIf rb4.Checked = True Then
                fg(zeile, 17) = "3"
            ElseIf rb5.Checked = True Then
                fg(zeile, 17) = "4"
            ElseIf rb6.Checked = True Then
                fg(zeile, 17) = "5"
            ElseIf rb7.Checked = True Then
                fg(zeile, 17) = "6"
            ElseIf rb8.Checked = True Then
                fg(zeile, 17) = "7"
            End If

            fg(zeile, 18) = degr_AfaSatz.Value
            If Check1.Checked = True Then
                fg(zeile, 19) = "1"
            Else
                fg(zeile, 19) = ""
            End If

            fg(zeile, 20) = Combo5.SelectedIndex

            If CheckBox2.Checked = True Then
                fg(zeile, 21) = "1"
            Else
                fg(zeile, 21) = ""
            End If

            fg(zeile, 22) = Combo4.SelectedIndex
            fg(zeile, 23) = Info_maxSAtz.Value
            fg(zeile, 24) = Info_AK.Value
            fg(zeile, 25) = Info_maxbetrag.Value
            fg(zeile, 26) = Gesleistung.Value
            fg(zeile, 27) = LEinheit.Text
            n = 27
            ' Each fgSAfa column from 1 to Cols.Count - 2 contributes its rows 0 to 2, and the
            ' second loop pads with zeros up to k = 10. Together they fill ten blocks of three,
            ' columns 28 to 57, whenever fgSAfa has at most 12 columns; with 6 columns, 4 blocks
            ' are copied and 6 are zeroed.
            For k = 1 To (fgSAfa.Cols.Count - 2)
                For j = 0 To 2
                    n = n + 1
                    fg(zeile, n) = fgSAfa(j, k) '27
                Next
            Next
            For k = fgSAfa.Cols.Count - 1 To 10
                For j = 0 To 2
                    n = n + 1
                    fg(zeile, n) = 0
                Next

            Next
            fg(zeile, 59) = Erinnerungswert.Value
            fg(zeile, 60) = Info_Jahre.Value


            If MAfa_Anwendung = True Then
                fg(zeile, 61) = "1"
            Else
                fg(zeile, 61) = ""
            End If
            fg(zeile, 62) = combo6.SelectedIndex
            fg(zeile, 63) = combo6.Text
            If check2.Checked = True Then
                fg(zeile, 64) = "1"
            Else
                fg(zeile, 64) = ""
            End If

            fg(zeile, 65) = Umb_Datum.Text

            ' fg is written whole as comma-separated text, in its displayed format and the system
            ' default encoding, to one file per firmenindex. The other three grids go to files
            ' ending in T plus WG_Nr, giving each asset its own side files.
            fg.SaveGrid(WG_Speicherort & firmenindex, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            fgLAfa.SaveGrid(LAFA_Speicherort & firmenindex & "T" & WG_Nr, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            fgMAFA.SaveGrid(MAFA_Speicherort & firmenindex & "T" & WG_Nr, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            fgBew.SaveGrid(Bew_Speicherort & firmenindex & "T" & WG_Nr, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            ' leeren and DEAktiv run only after all four files are written; an exception skips
            ' them and leaves the form filled.
            leeren()
            DEAktiv()

        Catch ex As Exception
            speichernFehlgeschlagen = True
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites row aktiveZeile with the same column layout as speichernNeu, leaving its column
    ''' 58 number unchanged.
    ''' </summary>
    Private Sub SpeichernBearbeiten()
        Try

            ' An out-of-range aktiveZeile leaves without writing and without setting
            ' speichernFehlgeschlagen, so Speich still clears datenänderung.
            If aktiveZeile > fg.Rows.Count - 1 Then Exit Sub
            fg(aktiveZeile, 1) = InvNr.Text
            fg(aktiveZeile, 2) = WG_Name.Text
            fg(aktiveZeile, 3) = AD_Datum.Text
            If rabo6.Checked = True Then
                fg(aktiveZeile, 5) = "1"
            ElseIf rabo7.Checked = True Then
                fg(aktiveZeile, 5) = ""
            End If
            fg(aktiveZeile, 6) = AK.Value
            fg(aktiveZeile, 7) = ÜWert.Value
            fg(aktiveZeile, 8) = ÜJahr.Value
            fg(aktiveZeile, 9) = combo1.SelectedIndex
            If CheckBox2.Checked = True Then
                sonderafagrunddaten()
                fg(aktiveZeile, 10) = Last_SAfaJahr
            Else
                fg(aktiveZeile, 10) = 0
            End If
            fg(aktiveZeile, 11) = KoStelle.Text
            fg(aktiveZeile, 12) = Memo.Text
            fg(aktiveZeile, 13) = ND.Value
            fg(aktiveZeile, 14) = AB_Datum.Text
            fg(aktiveZeile, 15) = Combo3.SelectedIndex
            fg(aktiveZeile, 16) = Restwert.Value
            ' Same option codes as in speichernNeu; the two mappings must be kept identical so
            ' both paths write the same codes.
            If rb1.Checked = True Then
                fg(aktiveZeile, 17) = ""
            ElseIf rb2.Checked = True Then
                fg(aktiveZeile, 17) = "1"
            ElseIf rb3.Checked = True Then
                fg(aktiveZeile, 17) = "2"
            ElseIf rb4.Checked = True Then
                fg(aktiveZeile, 17) = "3"
            ElseIf rb5.Checked = True Then
                fg(aktiveZeile, 17) = "4"
            ElseIf rb6.Checked = True Then
                fg(aktiveZeile, 17) = "5"
            ElseIf rb7.Checked = True Then
                fg(aktiveZeile, 17) = "6"
            ElseIf rb8.Checked = True Then
                fg(aktiveZeile, 17) = "7"
            End If
            fg(aktiveZeile, 18) = degr_AfaSatz.Value
            If Check1.Checked = True Then
                fg(aktiveZeile, 19) = "1"
            Else
                fg(aktiveZeile, 19) = ""
            End If
            fg(aktiveZeile, 20) = Combo5.SelectedIndex

            If CheckBox2.Checked = True Then
                fg(aktiveZeile, 21) = "1"
            Else
                fg(aktiveZeile, 21) = ""
            End If

            fg(aktiveZeile, 22) = Combo4.SelectedIndex
            fg(aktiveZeile, 23) = Info_maxSAtz.Value
            fg(aktiveZeile, 24) = Info_AK.Value
            fg(aktiveZeile, 25) = Info_maxbetrag.Value
            fg(aktiveZeile, 26) = Gesleistung.Value
            fg(aktiveZeile, 27) = LEinheit.Text
            n = 27
            ' Same thirty-cell layout in columns 28 to 57 as in speichernNeu, under the same
            ' column-count condition.
            For k = 1 To (fgSAfa.Cols.Count - 2)
                For j = 0 To 2
                    n = n + 1
                    fg(aktiveZeile, n) = fgSAfa(j, k) '27
                Next
            Next
            For k = fgSAfa.Cols.Count - 1 To 10
                For j = 0 To 2
                    n = n + 1
                    fg(aktiveZeile, n) = 0
                Next
            Next
            fg(aktiveZeile, 59) = Erinnerungswert.Value
            fg(aktiveZeile, 60) = Info_Jahre.Value

            If MAfa_Anwendung = True Then
                fg(aktiveZeile, 61) = "1"
            Else
                fg(aktiveZeile, 61) = ""
            End If

            fg(aktiveZeile, 62) = combo6.SelectedIndex
            fg(aktiveZeile, 63) = combo6.Text
            If check2.Checked = True Then
                fg(aktiveZeile, 64) = "1"
            Else
                fg(aktiveZeile, 64) = ""
            End If

            fg(aktiveZeile, 65) = Umb_Datum.Text

            fg.SaveGrid(WG_Speicherort & firmenindex, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            ' The side files use WG_Nr as the form already holds it, since this method does not
            ' assign it.
            fgLAfa.SaveGrid(LAFA_Speicherort & firmenindex & "T" & WG_Nr, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            fgMAFA.SaveGrid(MAFA_Speicherort & firmenindex & "T" & WG_Nr, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            fgBew.SaveGrid(Bew_Speicherort & firmenindex & "T" & WG_Nr, FileFormatEnum.TextComma, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            leeren()
            DEAktiv()
        Catch Ex As Exception
            speichernFehlgeschlagen = True
            MsgBox("Fehler: " & Ex.Message)
        End Try

    End Sub

#End Region

End Class
