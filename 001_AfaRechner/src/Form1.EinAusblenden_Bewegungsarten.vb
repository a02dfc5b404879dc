' Form1 logic that shows, hides and locks input controls according to the acquisition date, the
' depreciation option buttons and the building row picked in Combo5. EinAusblenden is the central
' rule set: from the year of AD_Datum it enables or disables Combo3, rb2, rb6, degr_AfaSatz and
' Check1, and it sets the cap max_DegrSatz. The date handlers keep AB_Datum on the first day of a
' month and not before the acquisition month. The ListBox1 handler places one of three input group
' boxes for the selected movement type and locks booking when the movement date falls in a year up
' to Spjahr. Several handlers read per-row flags from fg_GebAfa, using Combo5.SelectedIndex + 1 as
' the row.
Imports System.Drawing.Font

Imports System.Drawing.Printing

Imports C1.C1Excel

Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub AD_Datum_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AD_Datum.LostFocus
        ' The dependent steering runs only when the date really changed from the value held in
        ' AD_Datum_Alt, so leaving the field without an edit does not reset anything.
        If AD_Datum_Alt <> AD_Datum.Value Then AD_Datum_Steuern()
    End Sub

    Private Sub AB_Datum_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AB_Datum.LostFocus
        ' Builds the first day of the acquisition month as a "01.month.year" string and parses it
        ' with CDate, which assumes a day-first date culture.
        Dim adMonatsanfang As Date = CDate("01." & Month(AD_Datum.Value) & "." & Year(AD_Datum.Value))
        ' The check applies to rb1, rb2, rb3 and rb8, and to rb5 when column 6 of the chosen
        ' fg_GebAfa row is 0; in every other case AB_Datum is left as typed.
        If rb1.Checked Or rb2.Checked Or rb3.Checked Or rb8.Checked Or (rb5.Checked And fg_GebAfa(Combo5.SelectedIndex + 1, 6) = 0) Then
            ' Example: AD_Datum 15.03.2021 and AB_Datum 10.02.2021 gives a start before
            ' 01.03.2021, so a message appears and the start is reset to 01.03.2021.
            If CDate(AB_Datum.Value) < adMonatsanfang Then
                MsgBox("Das Afa-Beginndatum kann nicht vor dem Anschaffungsdatum liegen.")
                AB_Datum.Value = "01." & Month(AD_Datum.Value) & "." & Year(AD_Datum.Value)
            Else
                ' A valid start is still moved to the first of its month; for example, 20.05.2021
                ' becomes 01.05.2021.
                AB_Datum.Value = "01." & Month(AB_Datum.Value) & "." & Year(AB_Datum.Value)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only when Combo3 has index 1 and AD_Datum holds a date. It moves the start to 1 July
    ''' for acquisitions from July onward and to 1 January otherwise; for example, 14.09.2015 gives
    ''' 01.07.2015. It then locks AB_Datum so the computed start cannot be edited.
    ''' </summary>
    Private Sub VRRegel()
        If Not Combo3.SelectedIndex = 1 Then Exit Sub
        If Not IsDate(AD_Datum.Value) Then Exit Sub
        If Month(AD_Datum.Value) >= 7 Then
            AB_Datum.Value = "01.07." & Year(AD_Datum.Value)
        Else
            AB_Datum.Value = "01.01." & Year(AD_Datum.Value)
        End If
        AB_Datum.Enabled = False
    End Sub

    '++++++++++++++++++++++++++++++++++Druckvorschau++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' The preview window comes from the grid's own print parameters; it is opened maximized
        ' with an empty title.
        Dim frm As Form = fg_K.PrintParameters.PrintPreviewDialog
        frm.Text = ""
        frm.StartPosition = FormStartPosition.Manual
        frm.WindowState = FormWindowState.Maximized

        Dim doc As PrintDocument = fg_K.PrintParameters.PrintDocument
        With doc.DefaultPageSettings
            .Landscape = True
        End With
        ' Prints fg_K in landscape with the literal texts "Header" and "Footer" and shows the
        ' preview instead of printing directly.
        fg_K.PrintGrid("", PrintGridFlags.ShowPreviewDialog, "Header", "Footer")

    End Sub

    ''' <summary>
    ''' Info_AD is updated before the date check, so it receives the value even when AD_Datum holds
    ''' no valid date. Any exception inside the outer Try ends the method without a message.
    ''' </summary>
    Private Sub EinAusblenden()
        Try
            ' Das dient dem zwischenspeicher, falls man das Anschaffungsdatum nach einem Spherrjahr ändert.
            Info_AD.Value = AD_Datum.Value

            If Not IsDate(AD_Datum.Value) Then Exit Sub
            ' AfaSatz degr darf nach + 2010 nicht sichtbar und aktiviert sein.
            ' Ganzrahmen
            If rb5.Checked = True And fg_GebAfa(Combo5.SelectedIndex + 1, 6) = 1 Then
                ' With rb5 and column 6 of the chosen fg_GebAfa row equal to 1, Combo3 stays
                ' selectable whatever the year.
                Combo3.Enabled = True
            Else
                ' EA-Rechnung, keine kompletten EA, keine AfaAlternative, keine Sonder Afa
                If Year(AD_Datum.Value) >= 2004 Then
                    Combo3.SelectedIndex = 0
                    Combo3.Enabled = False
                Else
                    If (rb4.Checked = True Or rb6.Checked = True Or rb7.Checked = True Or rb8.Checked = True) Or (rb5.Checked = True And fg_GebAfa(Combo5.SelectedIndex + 1, 6) = 0) Then
                        Combo3.SelectedIndex = 0
                        Combo3.Enabled = False
                    Else
                        Combo3.Enabled = True
                    End If
                End If
            End If

            Try
                ' Normalises an empty rate to 0. If comparing the value throws, the Catch also
                ' writes 0, so the later comparisons with max_DegrSatz always have a number.
                If degr_AfaSatz.Value = Nothing Then degr_AfaSatz.Value = 0
            Catch
                degr_AfaSatz.Value = 0
            End Try

            ' The year of AD_Datum picks one of four branches, checked in order: 2008 or after
            ' 2010 disables rb2 and clears the cap; 2001–2005 gives a cap of 20; 2009–2010 gives
            ' 25; every other year (before 2001, 2006, 2007) gives 30. For example, 2007 falls
            ' through to the Else branch with a cap of 30 and rb6 disabled.
            If Year(AD_Datum.Value) = 2008 Or Year(AD_Datum.Value) > 2010 Then
                ' rb2:degr Afa, nur wenn bis 31.12.2008
                If rb2.Checked Then rb1.Checked = True
                max_DegrSatz = Nothing
                rb2.Enabled = False
                degr_AfaSatz.Enabled = False
                Check1.Enabled = False
                rb6.Enabled = True

            ElseIf Year(AD_Datum.Value) >= 2001 And Year(AD_Datum.Value) <= 2005 Then
                rb2.Enabled = True
                max_DegrSatz = 20
                rb2.Enabled = True
                degr_AfaSatz.Enabled = True
                Check1.Enabled = True
                ' Clamps a rate above the cap; for example, 28 with a 2001–2005 date becomes 20.
                If degr_AfaSatz.Value > max_DegrSatz Then degr_AfaSatz.Value = max_DegrSatz
                rb6.Enabled = False

            ElseIf Year(AD_Datum.Value) >= 2009 And Year(AD_Datum.Value) <= 2010 Then
                rb2.Enabled = True
                max_DegrSatz = 25
                rb2.Enabled = True
                degr_AfaSatz.Enabled = True
                Check1.Enabled = True
                ' Same clamp for 2009–2010; for example, 28 becomes 25.
                If degr_AfaSatz.Value > max_DegrSatz Then degr_AfaSatz.Value = max_DegrSatz
                rb6.Enabled = True
            Else
                rb6.Enabled = False
                rb2.Enabled = True
                max_DegrSatz = 30
                degr_AfaSatz.Enabled = True
                Check1.Enabled = True
                If degr_AfaSatz.Value > max_DegrSatz Then degr_AfaSatz.Value = max_DegrSatz
            End If
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Checking the box selects the first Sonder-Afa type when none is chosen. If that assignment
    ''' throws, as when Combo4 has no entries, the user is told to create a type first and the box
    ''' is unchecked again.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckBox2.Checked Then
            Try
                If Combo4.SelectedIndex = -1 Then
                    Combo4.SelectedIndex = 0
                End If
            Catch
                Dim antwort As Object = MsgBox("Sie müssen zunächst eine Sonder-Afa-Art anlegen." & vbCr & vbCr & "Gehe zu: Verwaltung/Sonder-Afa", MsgBoxStyle.OkOnly, "Sonder-Afa")
                CheckBox2.Checked = False
            End Try
        End If
    End Sub
    '++++++++++++++++++++++++++++++++    Reiter Anschaffungsjahr +++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'Ziel Kontenverwaltung
    Private Sub LEinheit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LEinheit.TextChanged
        ' Mirrors the unit text into the header cell at row 0, column 1 of fgLAfa.
        fgLAfa(0, 1) = LEinheit.Text
    End Sub

    Private Sub Combo5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo5.SelectedIndexChanged
        ' The useful life comes from column 40 of the chosen fg_GebAfa row and is locked, so for
        ' buildings it cannot be typed. rbB then runs with the new row selected.
        ND.Value = fg_GebAfa(Combo5.SelectedIndex + 1, 40)
        ND.Enabled = False
        rbB()
    End Sub
    Private Sub CheckBox2_SonderafaErlaubt(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        'Prüfung ob Sonderafa erlaubt ist. Wenn Einzelpostenbuchung = 1 (dann darf die Sonderafa nicht verteil werden)
        ' also muss, wenn dieses kontrolliert werden.

        Try
            ' Sonder-Afa is refused when column 6 of the chosen row is 1. Setting Checked to False
            ' raises CheckedChanged again, but that pass finds the box unchecked and changes
            ' nothing. Errors, for example from a missing Combo5 selection, are ignored.
            If fg_GebAfa(Combo5.SelectedIndex + 1, 6) = 1 And CheckBox2.Checked = True Then
                CheckBox2.Checked = False
            End If
        Catch
        End Try
    End Sub


    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub SachkontenverwaltungToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SachkontenverwaltungToolStripMenuItem.Click
        ' The menu entry and Button4 open the same account dialog modally.
        Call Kontenverwaltung1.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Call Kontenverwaltung1.ShowDialog()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Cursor = Cursors.WaitCursor
        ' The active row is recalculated with Berechnenaktion set to 1 before printing, so fg_K
        ' holds current figures when the preview opens.
        Berechnenaktion = 1
        Call anlagenkartei_berechnen(aktiveZeile, 0)

        Me.Cursor = Cursors.Default
        Dim doc As PrintDocument = fg_K.PrintParameters.PrintDocument
        With doc.DefaultPageSettings
            .Landscape = True
            ' Margins are in hundredths of an inch, so 15 gives narrow side margins for the wide
            ' landscape grid.
            .Margins.Left = 15
            .Margins.Right = 15
        End With
        fg_K.PrintGrid("", PrintGridFlags.ShowPreviewDialog, "Header", "Footer")

    End Sub


    Private Sub KalenderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KalenderToolStripMenuItem.Click
        Call Kalender.ShowDialog()
    End Sub
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Call beenden()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            ' While Listboxsperren is set, selection changes are ignored completely and Leer is
            ' not called either.
            If Listboxsperren Then Exit Sub
            ' Leer runs before the controls are reconfigured, so the input fields are cleared for
            ' each newly selected movement type.
            Call Leer()
            TabPage1.Text = ListBox1.Text

            GroupBox2.Enabled = True
            GroupBox8.Enabled = True
            Groupbox10.Enabled = True


            ' Only one of GroupBox2, GroupBox8 and Groupbox10 sits at (5, 5); the others are moved
            ' to (5000, 5000) outside the visible area. Cases 3 and 8 use Groupbox10, case 5 uses
            ' GroupBox8, and all others use GroupBox2 with label texts and an amount format set
            ' per case.
            Select Case ListBox1.SelectedIndex
                Case 0 ' Abschreibung
                    GroupBox2.Location = New Point(5, 5)
                    GroupBox8.Location = New Point(5000, 5000)
                    Groupbox10.Location = New Point(5000, 5000)

                    Label34.Text = "Datum"
                    Label35.Text = "Betrag"
                    Label37.Text = "€"
                    Label35.Enabled = True
                    BewBetrag.Enabled = True
                    BewBetrag.EditFormat.FormatType = FormatTypeEnum.Currency
                Case 1 ' nachträgliche Abschreibung
                    GroupBox2.Location = New Point(5, 5)
                    GroupBox8.Location = New Point(5000, 5000)
                    Groupbox10.Location = New Point(5000, 5000)

                    Label34.Text = "Datum"
                    Label35.Text = "Betrag"
                    Label37.Text = "€"
                    Label35.Enabled = True
                    BewBetrag.Enabled = True
                    BewBetrag.EditFormat.FormatType = FormatTypeEnum.Currency
                Case 2 ' Wert gemindert wegen X
                    GroupBox2.Location = New Point(5, 5)
                    GroupBox8.Location = New Point(5000, 5000)
                    Groupbox10.Location = New Point(5000, 5000)

                    Label34.Text = "Datum"
                    Label35.Text = "Betrag"
                    Label37.Text = "€"
                    Label35.Enabled = True
                    BewBetrag.Enabled = True
                    BewBetrag.EditFormat.FormatType = FormatTypeEnum.Currency
                Case 3 ' Restnutzungsdauer  
                    GroupBox2.Location = New Point(5000, 5000)
                    GroupBox8.Location = New Point(5000, 5000)
                    Groupbox10.Location = New Point(5, 5)

                Case 4 ' Zuschreibung wegen X
                    GroupBox2.Location = New Point(5, 5)
                    GroupBox8.Location = New Point(5000, 5000)
                    Groupbox10.Location = New Point(5000, 5000)
                    Label34.Text = "Datum"
                    Label35.Text = "Betrag"
                    Label37.Text = "€"
                    Label35.Enabled = True
                    BewBetrag.Enabled = True
                    BewBetrag.EditFormat.FormatType = FormatTypeEnum.Currency
                Case 5 ' Umbuchung
                    ' Rab1 is checked each time transfer is selected, so the transfer panel always
                    ' opens with that option.
                    Rab1.Checked = True

                    GroupBox8.Location = New Point(5, 5)
                    GroupBox2.Location = New Point(5000, 5000)
                    Groupbox10.Location = New Point(5000, 5000)

                Case 6, 11 ' neue Nutzungsdauer, Bruttoverprobung
                    GroupBox2.Location = New Point(5, 5)
                    GroupBox8.Location = New Point(5000, 5000)
                    Groupbox10.Location = New Point(5000, 5000)
                    Label34.Text = "Datum"
                    ' For new useful life and the gross check no amount is entered, so BewBetrag
                    ' is set to 0 and locked. Its previous label texts and format are left
                    ' unchanged.
                    Label35.Enabled = False
                    BewBetrag.Value = 0
                    BewBetrag.Enabled = False
                Case 7 ' Fortfällen wegen Aufgabe
                    GroupBox2.Location = New Point(5, 5)
                    GroupBox8.Location = New Point(5000, 5000)
                    Groupbox10.Location = New Point(5000, 5000)
                    Label34.Text = "Datum"
                    Label35.Text = "Betrag"
                    Label37.Text = "€"
                    Label35.Enabled = True
                    BewBetrag.Enabled = True
                    BewBetrag.EditFormat.FormatType = FormatTypeEnum.Currency
                Case 8 ' Fortfall Restnutzungsdauer 
                    GroupBox2.Location = New Point(5000, 5000)
                    GroupBox8.Location = New Point(5000, 5000)
                    Groupbox10.Location = New Point(5, 5)

                Case 9 ' Wechsel Abs Methode
                    GroupBox2.Location = New Point(5, 5)
                    GroupBox8.Location = New Point(5000, 5000)
                    Groupbox10.Location = New Point(5000, 5000)
                    Label34.Text = "ab Datum"
                    Label35.Text = "Restnutzungsdauer"
                    Label37.Text = "Monate"
                    Label35.Enabled = True
                    BewBetrag.Enabled = True
                    ' Here BewBetrag holds a remaining life in months, so it switches to an
                    ' integer format; every other amount case switches back to currency.
                    BewBetrag.EditFormat.FormatType = FormatTypeEnum.Integer
                Case 10 ' Ende Sonder Afa
                    GroupBox2.Location = New Point(5, 5)
                    GroupBox8.Location = New Point(5000, 5000)
                    Groupbox10.Location = New Point(5000, 5000)
                    Label34.Text = "Datum"
                    Label35.Text = "Betrag"
                    Label37.Text = "€"
                    Label35.Enabled = True
                    BewBetrag.Enabled = True
                    BewBetrag.EditFormat.FormatType = FormatTypeEnum.Currency
            End Select


            'Nachträgliche Abeschreibung
            'Auflösung passiver SaPo wegen Wertminderung
            'Zuschreibung wegen Wertsteigerung
            Select Case ListBox1.SelectedIndex
                ' The index is compared with string constants, which Visual Basic converts for the
                ' comparison. A movement dated in a year up to Spjahr locks Buchen, Bearbeiten and
                ' the input group. For example, with Spjahr 2022 a date of 15.06.2022 locks them
                ' and 10.01.2023 unlocks them. An empty date is first replaced by today.
                Case "0", "1", "2", "4", "6", "7", "9", "10", "11"
                    If IsDate(BewDate.Value) = False Then BewDate.Value = Today
                    If Year(BewDate.Value) <= Spjahr Then
                        Button2.Enabled = False 'Buchen
                        Button5.Enabled = False 'Bearbeiten
                        GroupBox2.Enabled = False
                    Else
                        Button2.Enabled = True 'Buchen
                        Button5.Enabled = True 'Bearbeiten
                        GroupBox2.Enabled = True
                    End If
                Case "3"
                    ' The remaining-life cases check the year field BewJahr instead of a date, and
                    ' an empty field defaults to the current year.
                    If BewJahr.Text = "" Then BewJahr.Value = Year(Today)
                    If BewJahr.Value <= Spjahr Then
                        Button2.Enabled = False 'Buchen
                        Button5.Enabled = False 'Bearbeiten
                        Groupbox10.Enabled = False

                    Else
                        Button2.Enabled = True 'Buchen
                        Button5.Enabled = True 'Bearbeiten
                        Groupbox10.Enabled = True
                    End If
                Case "5"
                    ' A transfer uses its own date field BewDate_B, with the same year test
                    ' against Spjahr.
                    If IsDate(BewDate_B.Value) = False Then BewDate_B.Value = Today
                    If Year(BewDate_B.Value) <= Spjahr Then
                        Button2.Enabled = False 'Buchen
                        Button5.Enabled = False 'Bearbeiten
                        GroupBox8.Enabled = False
                    Else
                        Button2.Enabled = True 'Buchen
                        Button5.Enabled = True 'Bearbeiten
                        GroupBox8.Enabled = True
                    End If
                Case "8"
                    If BewJahr.Text = "" Then BewJahr.Value = Year(Today)
                    If BewJahr.Value <= Spjahr Then
                        Button2.Enabled = False 'Buchen
                        Button5.Enabled = False 'Bearbeiten
                        Groupbox10.Enabled = False
                    Else
                        Button2.Enabled = True 'Buchen
                        Button5.Enabled = True 'Bearbeiten
                        Groupbox10.Enabled = True
                    End If
            End Select
            ' Collapses the selection in fgBew to cell (0, 0), so no earlier movement row stays
            ' selected for the new type.
            fgBew.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub ListBox1_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        ' A single click or double click on the list leaves edit mode and disables Bearbeiten.
        Bew_Bearbeiten = False
        Button5.Enabled = False
    End Sub

    Private Sub ListBox1_DBclick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        Bew_Bearbeiten = False
        Button5.Enabled = False
    End Sub

End Class
