' Runs a short-form income-value company valuation in one form. fg1 holds the tax rates, tax
' corrections and payout share per year. fg2 holds the planned profit and loss rows and receives
' the computed taxes, discount factors and present values. Berechnen_Click checks the inputs with
' Datcheck, then Rech fills fg2 column by column and sums the present values into
' Unternehmenswert. Saving and opening go through EG: Eingabedaten fills it from the controls and
' both grids, and öffnen reads it back with the same row offsets. Most methods share the counters
' i, j and z and the flags datenänderung and abbruch, and the save routines report cancellation
' through abbruch rather than a return value.
Imports System.IO

Public Class Form1
    Dim fgZ As New C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' An empty Dateiname means the case has no file yet, which makes speichern ask for one. inhalt
    ''' records only the keys typed into the current grid cell since it was entered, not text
    ''' already in the cell; it is reset on LeaveCell and LostFocus and drives the comma and minus
    ''' rules of both KeyPressEdit handlers.
    ''' </summary>
    Dim Dateiname, inhalt As String
    Dim Thesbetrag, Nachbetrag As Double
    Dim Index1, index2, index3 As Integer
    ''' <summary>
    ''' Values captured on GotFocus and compared on Leave, to tell whether a text field or combo box
    ''' really changed.
    ''' </summary>
    Dim wertalt, comboindexalt As Object
    ''' <summary>
    ''' Set by any real edit and cleared by saving, opening or neu; while True, closing, quitting
    ''' and neu first offer to save.
    ''' </summary>
    Dim datenänderung As Boolean
    Dim tb As TextBox
    Dim tk As ComboBox
    ''' <summary>
    ''' Loop counters shared by the whole form. A method that loops on one of them must not call
    ''' another method that loops on the same one, or the outer loop would resume at the wrong
    ''' position. öffnen and Eingabedaten also reuse j as a row offset.
    ''' </summary>
    Dim z, i, j As Integer
    ''' <summary>
    ''' True after a save attempt that was cancelled or failed; closing, quitting and neu read it
    ''' right after calling speichern to decide whether to go on.
    ''' </summary>
    Dim abbruch As Boolean = False
    ''' <summary>
    ''' Running sum of the present values of the visible columns, reset at the start of each Rech.
    ''' </summary>
    Dim Unternehmenswert As Double
    ''' <summary>
    ''' Builds the layout, styles and row labels of both grids, then calls neu for the default
    ''' values. Any exception leaves the form open and shows fehlertext in the status bar.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      Try
            Me.Text = "Ertragswertverfahren (Kurzform) - Beispielsoft"
            ' With KeyPreview on, Form1_Keydown sees Enter first and turns it into a Tab step; the
            ' grids switch this off while they have focus, so Enter reaches the cell editor.
            Me.KeyPreview = True
            Me.Location = New Point(0, 0)


            Dim di As DirectoryInfo

            If System.IO.File.Exists(appdatapath) Then

            Else

                ' Makes sure the folder named by appdatapath exists; DirectoryInfo.Create leaves
                ' an existing folder as it is.
                di = New DirectoryInfo(appdatapath)
                di.Create()

            End If

            ToolTip1.SetToolTip(GroupBox1, "Autor:" + Chr(13) + "Dipl.-Kfm. Steuerberater Max Mustermann" + Chr(13) + "www.beispielsoft.example")
            ToolTip1.SetToolTip(Kaufjahr, "Das Jahr, in dem das Unternehmen verkauft wird." + Chr(13) + "Der Unternehmenswert wird bezogen auf das Verkaufsjahr berechnet.")
            ToolTip1.SetToolTip(Combo1, "Die Steuern werden in Abhängigkeit von der Rechtsform berechnet." + Chr(13) + "Bei Kapitalgesellschaften wird als Einkommensteuer des Gesellschafters der eingegebene Abgeltungssteuersatz für die Dividenden verwendet." + Chr(13) + "Bei Personengesellschaften wird der 'Ertragsteuersatz Gesellschafter' herangezogen.")
            ToolTip1.SetToolTip(combo2, "Üblich sind 3 bis 5 Planungsjahre." + Chr(13) + "Für jedes Planungsjahr ist eine Planungs-GuV einzugeben (Im Register 'Planungsdaten')." + Chr(13) + "Zusätzlich ist für alle Jahre, die auf das letzte Planungsjahr folgen (=Rentenphase), eine weitere, unendlich gültige Planungs-GuV einzugeben." + Chr(13) + "Es wird - wie üblich - eine unendliche Lebensdauer des Unternehmens unterstellt." + Chr(13) + "Je weiter die Jahre vom Unternehmesverkaufsjahr entfernt liegen, je geringer ist der Diskontierungsfaktor." + Chr(13) + "Er tendiert gegen 0.")
            ToolTip1.SetToolTip(DiZins, "Der Zinssatz, mit dem die Geldbeträge, die dem Gesellschafter aus dem Unternehmen" + Chr(13) + "nach Abzug der Einkommensteuer zufließen, abgezinst werden." + Chr(13) + "Der Zinssatz gilt nur für die Jahre der Planungsphase.")
            ToolTip1.SetToolTip(DiZins2, "Der Zinssatz in der Rentphase, mit dem die Geldbeträge, die dem Gesellschafter aus dem Unternehmen" + Chr(13) + "nach Abzug der Einkommensteuer zufließen, abgezinst werden. I.d.R. ist der Zinssatz niedriger als in der Planungsphase." + Chr(13) + "Er berücksichtigt einen Wachstumsabschlag." + Chr(13) + "Wird z.B. ein jährliches Wachstum in der Rentenphase von 2% angenommen und" + Chr(13) + "beträgt der Diskontierungsfakor vor Berücksichtigung des Wachstums 10%," + Chr(13) + "so beträgt der Diskontierungsfaktor nach Berücksichtigung des Wachstums" + Chr(13) + "8% (=10%-2%). Dieser Betrag ist hier einzugeben." + Chr(13) + "Je schneller das Unternehmen wächst, je größer ist der Wachstumsabschlag." + Chr(13) + "Je größer ist der Diskontierungsfaktor und damit der Unternehmenswert.")
            ToolTip1.SetToolTip(fg1, "Die Angaben werden benötigt, um die Steuern auf Firmen- und Gesellschafterebene zu berechnen." + Chr(13) + "Die Ausschüttung in % gibt an, wieviel % vom Jahresüberschuss nach Abzug der" + Chr(13) + "Firmensteuern an den Gesellschafter ausgeschüttet wird (= Entnahme bei Personengesellschaft). Zu berücksichtigen ist, daß ggf. keine" + Chr(13) + "Vollausschüttung erfolgen kann, da ggf.Liquidität für Investitionen etc. zurückbehalten werden muss." + Chr(13) + "Die ausschüttbaren Beträge werden auf das Verkaufsjahr abdiskontiert und ergeben den Unternehmenswert.")
            ToolTip1.SetToolTip(fg2, "Geben Sie hier die Daten für die Planungsphase I und die Rentenphase (letzte Spalte) ein." + Chr(13) + "Die grauen Felder sind Berechnungsergebnisse und für Eingaben gesperrt.")
            GroupBox2.Width = GroupBox1.Width

            fg1.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            ' Column 0 carries the row labels and columns 1 to 7 the years;
            ' combo2_SelectedIndexChanged later hides the unused year columns by giving them width
            ' 0.
            fg1.Cols.Count = 8
            fg1.Rows.Count = 19
            For i = 0 To fg1.Rows.Count - 1
                fg1.Rows(i).Height = 20
            Next
            ' Rows 7, 12 and 16 are empty spacers hidden with height 0; rows 1, 8, 13 and 17 stay
            ' visible as section headings and receive no values.
            fg1.Rows(7).Height = 0
            fg1.Rows(12).Height = 0
            fg1.Rows(16).Height = 0
            Dim bold As C1.Win.C1FlexGrid.CellStyle
            bold = fg1.Styles.Add("bold")
            bold.Font = New Font("Tahoma", 8, FontStyle.Bold)

            Dim Währung As C1.Win.C1FlexGrid.CellStyle
            Währung = fg1.Styles.Add("Formatierung")
            Währung.Format = "c" 'Währung 
            Währung.DataType = GetType(Decimal)

            Dim KleineZahl As C1.Win.C1FlexGrid.CellStyle
            KleineZahl = fg1.Styles.Add("FormatC")
            KleineZahl.Format = "N3"
            KleineZahl.DataType = GetType(Decimal)


            Dim rgineZahl As C1.Win.C1FlexGrid.CellRange
            ' Correction amounts in rows 9 to 11 and the trade tax additions and deductions in
            ' rows 14 and 15 are shown as currency; the rates in rows 2 to 6 and the payout share
            ' in row 18 get three decimals.
            rgineZahl = fg1.GetCellRange(9, 1, 11, 6)
            rgineZahl.Style = fg1.Styles("Formatierung")

            Dim rgWährung As C1.Win.C1FlexGrid.CellRange
            rgWährung = fg1.GetCellRange(14, 1, 15, 6)
            rgWährung.Style = fg1.Styles("Formatierung")

            ' B2:B6 mit KleineZahl generieren 
            Dim rgineZahl1 As C1.Win.C1FlexGrid.CellRange
            rgineZahl1 = fg1.GetCellRange(2, 1, 6, 6)
            rgineZahl1.Style = fg1.Styles("FormatC")

            ' B18 mit KleineZahl generieren 
            Dim rgineZahl2 As C1.Win.C1FlexGrid.CellRange
            rgineZahl2 = fg1.GetCellRange(18, 1, 18, 6)
            rgineZahl2.Style = fg1.Styles("FormatC")

            fg1.Height = 385
            fg1.Cols(0).Width = 220
            fg1(0, 0) = "Jahr"
            fg1(1, 0) = "Steuersätze in % :"
            fg1(2, 0) = "Abgeltungssteuersatz auf Dividenden"
            fg1(3, 0) = "Ertragsteuersatz Gesellschafter"
            fg1(4, 0) = "Solidaritätszuschlag auf Körperschaftsteuer"
            fg1(5, 0) = "Körperschaftsteuersatz"
            fg1(6, 0) = "Hebesatz (Gewerbesteuer)"
            fg1(8, 0) = "Ertragsteuern (€) :"
            fg1(9, 0) = "nicht abzugsfähige Betriebsausgaben"
            fg1(10, 0) = "steuerfreie Erträge"
            fg1(11, 0) = "außerbilanzielle Korrekturen"
            fg1(13, 0) = "Gewerbesteuer (€) :"
            fg1(14, 0) = "Hinzurechnungen"
            fg1(15, 0) = "Kürzungen"
            fg1(17, 0) = "Ausschüttungen"
            fg1(18, 0) = "Ausschüttung in % vom Jahresüberschuss"

            fg2.Rows(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            ' fg2 rows 1 to 7, 9 and 10 are inputs; rows 8 and 11 to 23 are results written by
            ' Rech and are painted beige to set them apart from the input cells.
            fg2.Rows.Count = 24
            fg2.Cols.Count = 8

            fg2.Cols(0).Width = 220
            For i = 0 To fg2.Rows.Count - 1
                fg2.Rows(i).Height = 20
            Next

            Dim beige As C1.Win.C1FlexGrid.CellStyle
            beige = fg2.Styles.Add("farbig")
            beige.BackColor = Color.Beige


            Dim KleineZahlBeige As C1.Win.C1FlexGrid.CellStyle
            KleineZahlBeige = fg2.Styles.Add("FormatE")
            KleineZahlBeige.Format = "N5"
            KleineZahlBeige.DataType = GetType(Decimal)
            KleineZahlBeige.BackColor = Color.Beige

            ' B12:H23 mit Beige generieren 
            Dim rg12bis23 As C1.Win.C1FlexGrid.CellRange
            rg12bis23 = fg2.GetCellRange(12, 1, 23, 7)
            rg12bis23.Style = fg2.Styles("farbig")

            ' B8 mit Beige generieren 
            Dim rg8 As C1.Win.C1FlexGrid.CellRange
            rg8 = fg2.GetCellRange(8, 1, 8, 7)
            rg8.Style = fg2.Styles("farbig")

            ' B11 mit Beige generieren 
            Dim rg11 As C1.Win.C1FlexGrid.CellRange
            rg11 = fg2.GetCellRange(11, 1, 11, 7)
            rg11.Style = fg2.Styles("farbig")

            ' The discount factors in row 21 show five decimals, so a factor such as 0.90909 keeps
            ' its precision on screen.
            Dim rg21 As C1.Win.C1FlexGrid.CellRange
            rg21 = fg2.GetCellRange(21, 1, 21, 6)
            rg21.Style = fg2.Styles("FormatE")

            fg2(0, 0) = "Jahr"
            fg2(1, 0) = "Umsatzerlöse"
            fg2(2, 0) = "Bestandsveränderung"
            fg2(3, 0) = "Sonstige betriebliche Erträge"
            fg2(4, 0) = "Materialaufwand"
            fg2(5, 0) = "Personalaufwand"
            fg2(6, 0) = "Abschreibungen"
            fg2(7, 0) = "Sonstige betriebliche Aufwendungen"
            fg2(8, 0) = "Oper. Ergebnis vor Steuern u. Zinsen"
            fg2(9, 0) = "Zinsertrag"
            fg2(10, 0) = "Zinsaufwendungen"
            fg2(11, 0) = "Ergebnis vor Steuern"

            fg2(12, 0) = "Gewerbesteuer"
            fg2(13, 0) = "Körperschaftsteuer"
            fg2(14, 0) = "Soli auf Körperschaftsteuer"
            fg2(15, 0) = "Jahresüberschuss"
            fg2(16, 0) = "davon Ausschüttung"
            fg2(17, 0) = "Bemessungsgrundlage Einkommensteuer"
            fg2(18, 0) = "Einkommensteuer/Abgeltungssteuer"
            fg2(19, 0) = "anr. Gewerbesteuer"
            fg2(20, 0) = "Ergebnis nach Einkommensteuer"
            fg2(21, 0) = "Diskontierungsfaktor"
            fg2(22, 0) = "Barwert"
            fg2(23, 0) = "Unternehmenswert"

            ' F1 on a control opens this help file through HelpProvider1;
            ' HilfeToolStripMenuItem_Click reaches the same file by sending F1.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Ertragswertverfahren.chm"

            Me.Location = New Point(0, 0)
            fg1.Select(0, 0, 0, 0)

            ' The status label reports the result of the version check; in the test version
            ' Berechnen_Click later overwrites some rates before computing.
            Versionscheck.Vollversionscheck()
            If Vollversion = False Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If

            ' datenänderung is still False here, so neu fills the defaults without asking to save.
            neu()


        Catch
            TTs.Text = fehlertext
        End Try

    End Sub

    ''' <summary>
    ''' Cancel keeps the form open. No ends the program at once through End. Yes saves first and
    ''' keeps the form open when speichern sets abbruch, so a cancelled Save As dialog does not lose
    ''' the data.
    ''' </summary>
    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

            If datenänderung = True Then
                Dim eingabe As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." & vbCr & vbCr & "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
                If eingabe = MsgBoxResult.Cancel Then
                    e.Cancel = True
                ElseIf eingabe = MsgBoxResult.No Then
                    End
                ElseIf eingabe = MsgBoxResult.Yes Then
                    speichern()
                    If abbruch = True Then
                        e.Cancel = True

                    End If

                End If
            End If
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub

    ''' <summary>
    ''' Moves to the next control on Enter; e.Handled stops the key from also reaching the focused
    ''' control.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then

            Me.ProcessTabKey(True)
            e.Handled = True
        End If

    End Sub


    ''' <summary>
    ''' Compares the text on leaving with wertalt from TextBox_gotfocus. Only a real change marks
    ''' the case dirty and replaces the shown company value with '--', because the last result no
    ''' longer matches the inputs.
    ''' </summary>
    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kaufjahr.Leave, DiZins.Leave, DiZins2.Leave
        tb = CType(sender, TextBox)
        If wertalt <> tb.Text Then
            datenänderung = True
            UWert.Text = "--"
        End If
    End Sub
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kaufjahr.GotFocus, DiZins.GotFocus, DiZins2.GotFocus
        tb = CType(sender, TextBox)
        wertalt = tb.Text
    End Sub
    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo2.GotFocus, Combo1.GotFocus
        tk = CType(sender, ComboBox)
        comboindexalt = tk.SelectedIndex
    End Sub
    ''' <summary>
    ''' Same change test for the two combo boxes, comparing the selected index instead of text.
    ''' </summary>
    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo2.Leave, Combo1.Leave
        tk = CType(sender, ComboBox)
        If tk.SelectedIndex <> comboindexalt Then
            datenänderung = True
            UWert.Text = "--"
        End If
    End Sub
#Region "Dateioperationen"

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click


        öffnen()

    End Sub

    ''' <summary>
    ''' Moving focus to EG first takes it off the field being edited, so its Leave handler runs
    ''' before speichern copies the inputs.
    ''' </summary>
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click

        EG.Focus()
        speichern()


    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click

        neu()

    End Sub

    ''' <summary>
    ''' This item saves to the known file when there is one and asks for a name only otherwise;
    ''' SpeichernUnterToolStripMenuItem1 always asks.
    ''' </summary>
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click


        speichern()

    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click

        speichernunter()

    End Sub

    ''' <summary>
    ''' Writes the case to a file the user chooses. abbruch tells callers whether the dialog was
    ''' cancelled or the save failed.
    ''' </summary>
    Private Sub speichernunter()
        Try

            ' EG must be refreshed from the controls before SaveGrid, since the file is written
            ' from EG alone.
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.EEV)|*.EEV"
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' The file is comma-separated text of the displayed cell contents; öffnen reads it
                ' back with the same format and flags.
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                Dateiname = SaveFileDialog1.FileName
                Me.Text = "Ertragswertverfahren (Kurzform)" + Programmname + "     " + Dateiname
                TTs.Text = Dateiname
                datenänderung = False
                abbruch = False
            Else
                abbruch = True

            End If
        Catch
            abbruch = True
            TTs.Text = fehlertext
            Beep()

        End Try

    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click

        neu()

    End Sub


    ''' <summary>
    ''' With no file name yet this falls through to speichernunter, which sets abbruch. A save to a
    ''' known file clears abbruch, or sets it if the save fails.
    ''' </summary>
    Private Sub speichern()
        Try

            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                datenänderung = False
                abbruch = False

            Else
                ' Clearing the name opens the dialog without a suggestion for a case that was
                ' never saved.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch

            TTs.Text = fehlertext
            abbruch = True
            Beep()
        End Try
        

    End Sub

    ''' <summary>
    ''' Reads a saved case into EG and spreads it back to the controls and grids with the offsets
    ''' Eingabedaten used, then shows the stored company value. A cancelled dialog changes nothing;
    ''' a read error can leave the form partly filled and shows fehlertext.
    ''' </summary>
    Private Sub öffnen()

        Try
            OpenFileDialog1.Filter = "(*.EEV)|*.EEV"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextComma, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)
                Dateiname = OpenFileDialog1.FileName
                Me.Text = "Ertragswertverfahren (Kurzform)" + Programmname + "     " + Dateiname
                TTs.Text = Dateiname
                TabC.SelectedIndex = 0
                ' Empty cells are skipped, so the current value stays instead of the numeric
                ' assignment failing.
                If EG(1, 2) <> "" Then
                    Kaufjahr.Value = EG(1, 2)
                End If

                ' The combo indices are stored as numbers; a missing or non-numeric entry makes
                ' CByte throw and ends the load in the Catch.
                Combo1.SelectedIndex = CByte(EG(2, 2))
                combo2.SelectedIndex = CByte(EG(3, 2))
                If EG(4, 2) <> "" Then
                    DiZins.Value = EG(4, 2)
                End If
                If EG(5, 2) <> "" Then
                    DiZins2.Value = EG(5, 2)
                End If
                ' fg1 row i sits in EG row i + 5, so fg1 rows 1 to 18 occupy EG rows 6 to 23. Only
                ' columns 1 to 6 are read, and an empty EG cell leaves the grid value as it was.
                j = 5
                For i = 1 To 18
                    For z = 1 To 6
                        If EG(j + i, z) <> "" Then fg1(i, z) = EG(j + i, z)
                    Next
                Next

                ' fg2 row i sits in EG row i + 23, so rows 1 to 22 occupy EG rows 24 to 45, and
                ' the total for fg2(23, 1) comes from EG row 46.
                j = 23
                For i = 1 To 22
                    For z = 1 To 6
                        If EG(j + i, z) <> "" Then fg2(i, z) = EG(j + i, z)
                    Next
                Next
                If EG(j + 23, 1) <> "" Then fg2(23, 1) = EG(j + 23, 1)
                ' The stored total is shown without recomputing; the Unternehmenswert field keeps
                ' its old value until the next Rech.
                UWert.Text = Format(fg2(23, 1), "###,##0.00 €")
                datenänderung = False

            End If
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
        ' Runs after the Try as well, so KeyPreview is on again and the fg1 selection is reset
        ' even when the load failed.
        KeyPreview = True
        fg1.Select(0, 0, 0, 0)

    End Sub


    ''' <summary>
    ''' Starts a new unsaved case. Rows 2-6 and 18 get default rates in every column, the correction
    ''' rows get 0, and label and spacer rows are blanked. Every fg2 cell is set to 0. Unsaved
    ''' changes are offered for saving first; Cancel or a failed save keeps the case.
    ''' </summary>
    Private Sub neu()

        If datenänderung = True Then
            Dim eingabe As Object = MsgBox("Nicht gespeicherte Daten gehen verloren." & vbCr & vbCr & "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Neu")
            If eingabe = MsgBoxResult.Cancel Then Exit Sub
            If eingabe = MsgBoxResult.Yes Then
                speichern()
                If abbruch = True Then Exit Sub
            End If
        End If
        Try
            GroupBox1.Focus()
            Me.Text = "Ertragswertverfahren (Kurzform)" + Programmname
            datenänderung = False
            Dateiname = ""
            Try
                Kaufjahr.Value = 2014
                Combo1.SelectedIndex = 0
                combo2.SelectedIndex = 2
                DiZins.Value = 10
                DiZins2.Value = 8


                For i = 1 To 18
                    For z = 1 To 6
                        If i = 2 Then
                            fg1(i, z) = 26.375
                        ElseIf i = 3 Then
                            fg1(i, z) = 35
                        ElseIf i = 4 Then
                            fg1(i, z) = 5.5
                        ElseIf i = 5 Then
                            fg1(i, z) = 15
                        ElseIf i = 6 Then
                            fg1(i, z) = 400
                        ElseIf i = 18 Then
                            fg1(i, z) = 100
                        ElseIf i = 9 Or i = 10 Or i = 11 Or i = 14 Or i = 15 Then
                            fg1(i, z) = 0
                        Else
                            fg1(i, z) = ""
                        End If

                    Next
                Next
                For i = 1 To 22
                    For z = 1 To 6
                        fg2(i, z) = 0
                    Next
                Next
                ' Row 23 holds only the total, in column 1.
                fg2(23, 1) = 0

                UWert.Text = "--"
                TTs.Text = ""
                TabC.SelectedIndex = 0
            Catch
                TTs.Text = fehlertext
                Beep()
            End Try
            ' Runs even when filling the defaults failed, so the column captions match the current
            ' purchase year and number of planning years.
            Kaufjahrrechnen()
            fg1.Select(0, 0, 0, 0)


        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub


    ''' <summary>
    ''' Copies all inputs and results into EG, the only source SaveGrid writes from. Rows 1 to 5 of
    ''' column 2 hold, in order, the purchase year, the two combo indices and the two discount
    ''' rates; fg1 and fg2 follow at row offsets 5 and 23. Example: fg1(5, 3), a corporate tax rate,
    ''' goes to EG(10, 3), and fg2(12, 2), a trade tax result, goes to EG(35, 2).
    ''' </summary>
    Private Sub Eingabedaten()
        Try
            EG(1, 2) = Kaufjahr.Value
            EG(2, 2) = Combo1.SelectedIndex
            EG(3, 2) = combo2.SelectedIndex
            EG(4, 2) = DiZins.Value
            EG(5, 2) = DiZins2.Value
            j = 5
            fg1.Select(0, 0, 0, 0)
            For i = 1 To 18
                For z = 1 To 6
                    EG(j + i, z) = fg1(i, z)
                Next
            Next
            j = 23
            fg2.Select(0, 0, 0, 0)
            For i = 1 To 22
                For z = 1 To 6
                    EG(j + i, z) = fg2(i, z)
                Next
            Next
            ' The company value sits in column 1 only, so it is stored on its own after the loop;
            ' j is still 23 here.
            EG(j + 23, 1) = fg2(23, 1)
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub

    ''' <summary>
    ''' Druckformatierung must run before drucken, because drucken reads the docname and Fußzeile
    ''' that it sets.
    ''' </summary>
    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click

        Druckformatierung()
        drucken()

    End Sub

    ''' <summary>
    ''' An emptied field has no usable value; setting 0 gives Datcheck a number to compare.
    ''' </summary>
    Private Sub leeren()
        Try
            If Kaufjahr.Text = "" Then Kaufjahr.Value = 0
            If DiZins.Text = "" Then DiZins.Value = 0
            If DiZins2.Text = "" Then DiZins2.Value = 0
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub
    ''' <summary>
    ''' Checks only the visible columns, which are the planning years plus the perpetuity. Every
    ''' failed check sets mistake; a grid value out of range also marks its cell and stops the check.
    ''' </summary>
    Private Sub Datcheck()
        Try
            leeren()
            mistake = False
            TTs.Text = ""
            If Kaufjahr.Text = "" Then Kaufjahr.Value = 0
            ' A blank purchase year has become 0 above and therefore fails this check too.
            If Kaufjahr.Value < 2008 Then
                Kaufjahr.BackColor = Color.LightSalmon
                mistake = True
                TTs.Text = "Das Programm berechnet Unternehmenswerte für Verkäufe ab 2008"
                TabC.SelectedIndex = 0
                Kaufjahr.Focus()
                Beep()
                Exit Sub
            Else
                Kaufjahr.BackColor = Color.Empty
            End If
            ' Rows 2 to 5 are percentage rates; a value of exactly 100 passes, while 100.5 stops
            ' the check at that cell.
            For i = 2 To 5
                For j = 1 To combo2.SelectedIndex + 2
                    If fg1(i, j) > 100 Then
                        TabC.SelectedIndex = 0
                        fg1.Focus()
                        fg1.Select(i, j, i, j)
                        ' The focus style turns red to mark the offending cell; fg1_KeyPressEdit
                        ' sets it back to white on the next typed key, and a passing check resets
                        ' it below.
                        fg1.Styles.Focus.BackColor = Color.OrangeRed

                        mistake = True
                        TTs.Text = "Die Angaben in Prozent müssen kleiner als 100% sein"
                        Beep()
                        Exit Sub
                    End If
                Next
            Next
            fg1.Styles.Focus.BackColor = Color.White
            ' Row 6 is the trade tax multiplier in percent, so 999 still passes and 1000 fails.
            For i = 6 To 6
                For j = 1 To combo2.SelectedIndex + 2
                    If fg1(i, j) >= 1000 Then
                        TabC.SelectedIndex = 0
                        fg1.Focus()
                        fg1.Select(i, j, i, j)
                        fg1.Styles.Focus.BackColor = Color.OrangeRed

                        mistake = True
                        TTs.Text = "Hebesätze bewegen sich i.d.R. zwischen 200 und 500"
                        Beep()
                        Exit Sub
                    End If
                Next
            Next
            fg1.Styles.Focus.BackColor = Color.White
        Catch
            TTs.Text = fehlertext
            Beep()

        End Try

    End Sub
    ''' <summary>
    ''' Validates, applies the test-version overrides where needed, and computes; a failed check
    ''' leaves fg2 and the shown value as they were.
    ''' </summary>
    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click

        Try

            ' Selecting Combo1 takes focus from the grid or field being edited, so its Leave
            ' handling runs before Datcheck reads the values.
            Combo1.Select()
            Datcheck()
            If mistake = True Then Exit Sub
            ' In the test version, columns 1 to 6 get a corporate tax rate of 20 and a trade tax
            ' multiplier of 200, and both discount rates become 4 before Rech runs; these replace
            ' the user's entries in the grid and fields.
            If Vollversion = False Then
                For z = 1 To 6
                    fg1(5, z) = 20
                    fg1(6, z) = 200
                Next
                DiZins.Value = 4
                DiZins2.Value = 4
                Versionscheck.prompt = "In der Testversion werden einige Eingabefelder überschrieben:" + Chr(13) + "Gewerbesteuerhebesätze = 200%" + Chr(13) + "Körperschaftsteuersatz= 20%" + Chr(13) + "Diskontierungszins= 4%"
                Versionscheck.reply = MsgBox(Versionscheck.prompt, MsgBoxStyle.OkOnly, "OK")
            End If

            Rech()

        Catch
            TTs.Text = fehlertext
            Beep()

        End Try

    End Sub
#End Region


#Region "Export"
    ''' <summary>
    ''' Writes fg2 to a PDF through FlexPdfCreator. Before that it stores row and column break marks
    ''' in the UserData of fg2 and sets docname and Fußzeile through Druckformatierung. The cursor
    ''' is reset on both the success path and the error path.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Export.Click
        Dim flx As FlexPdfCreator
        Try
            Dim sp As Object
            Dim AF As Boolean
            Dim myanzahl As Integer = 1

            AF = True
            ' sp is three lines of text handed to FlexPdfCreator: today's date, the file name and
            ' Fußtext.
            sp = Today & vbCr & Dateiname & vbCr & Fußtext
            fg2.Select(0, 0, 0, 0)
            Me.Cursor = Cursors.WaitCursor
            'Spaltenzahl bestimmen
            Dim AnzahlFiledSeite As Integer = 40

            Dim AnzahlC As Integer
            AnzahlC = fg2.Cols.Count
            ' Erstellen einer Zeilenposition, nach der die Zeilenposition in der grid ist nicht korrekt
            For iC As Integer = fg2.Rows.Fixed To fg2.Rows.Count - 1
                ' Sammeln von Zeilen
                If fg2.Rows(iC).Height > 0 Then myanzahl = myanzahl + 1
                ' myanzahl counts visible rows starting from 1, and a row gets '*' when the count
                ' is a multiple of AnzahlFiledSeite, so with 40 the first mark falls on the 39th
                ' visible row. A hidden row leaves the count unchanged and repeats the mark state
                ' of the row before it.
                fg2.Rows(iC).UserData = IIf(myanzahl Mod AnzahlFiledSeite = 0, "*", Nothing)

            Next iC

            ' Erstellen einer Spaltenposition, nach der Spaltenposition in der grid ist nicht korrekt
            For iC As Integer = fg2.Cols.Fixed To fg2.Cols.Count - 1
                ' A column gets '*' when its index is a multiple of the column count AnzahlC.
                fg2.Cols(iC).UserData = IIf(iC Mod AnzahlC = 0, "*", Nothing)

            Next iC

            Druckformatierung()

            ' AF is False only for Combo1 index 0, the case that computes corporate tax; it is
            ' passed to FlexPdfCreator both in the constructor and as Save(0) or Save(1).
            If Combo1.SelectedIndex = 0 Then
                AF = False
            Else
                AF = True
            End If

            flx = New FlexPdfCreator(fg2, docname, sp, AF)
            If AF Then
                flx.Save(1)
            Else
                flx.Save(0)
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)


        End Try


    End Sub

    ''' <summary>
    ''' Shows a landscape print preview of fg2. Kopfzeile becomes both the document name and the
    ''' page header and Fußzeile the footer, so callers run Druckformatierung first.
    ''' </summary>
    Private Sub drucken()
        Dim frm As Form
        Dim doc As System.Drawing.Printing.PrintDocument

        Try
            doc = fg2.PrintParameters.PrintDocument
            frm = fg2.PrintParameters.PrintPreviewDialog
            frm.Text = "Ertragswertverfahren - Beispielsoft"
            frm.StartPosition = FormStartPosition.Manual
            frm.WindowState = FormWindowState.Maximized

            fg2.Select(0, 0, 0, 0)

            fg2.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 12, System.Drawing.FontStyle.Bold)
            ' PrintDocument margins are in hundredths of an inch, so the bottom margin of 180 is
            ' 1.8 inches.
            With doc.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = True
            End With
            Kopfzeile = docname
            fg2.PrintGrid(Kopfzeile, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Exports fg2 through ExcelExport1 to Excel_Speicherort; AF ends up True on every run.
    ''' </summary>
    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click

        Try


            Dim AF As Boolean
            AF = False

            AF = True
            ' Druckformatierung sets docname and a plain footer; the next statement replaces that
            ' footer with one built from spreadsheet page codes: &L starts the left section with
            ' the file name and Fußtext, &D inserts the date, and &R starts the right section with
            ' 'Seite: page/pages' from &P and &N.
            Druckformatierung()
            'Fusszeile und Fußzeile formatieren

            Fußzeile = "&L" & Dateiname & vbCr & Fußtext & vbCr & "&D&RSeite: &P/&N"

            Kopfzeile = docname

            ExcelExport1.Excel_Export(fg2, Excel_Speicherort, AF)
            fg2.Select(0, 0, 0, 0)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the shared docname and Fußzeile that drucken and the exports read. The footer has three
    ''' lines: Fußtext, the file name, and today's date in short date format.
    ''' </summary>
    Private Sub Druckformatierung()
        Try

            docname = "Ertragswertverfahren - Beispielsoft"

            Fußzeile = Fußtext & vbLf & Dateiname & vbLf & Format(Date.Now, "d")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try


    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        Druckformatierung()
        drucken()
    End Sub


#End Region

    ''' <summary>
    ''' Every path that goes on ends the program with End, which stops it at once, so the closing
    ''' prompt in Form1_formclosing is not shown a second time.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        If datenänderung = True Then
            Dim eingabe As Object = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." & vbCr & vbCr & "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")
            If eingabe = MsgBoxResult.Cancel Then
                Exit Sub
            ElseIf eingabe = MsgBoxResult.No Then
                End
            ElseIf eingabe = MsgBoxResult.Yes Then
                speichern()
                If abbruch = True Then Exit Sub
                End
            End If
        Else
            End
        End If

    End Sub

    ''' <summary>
    ''' Sends F1 so HelpProvider1 opens the help file for the focused control.
    ''' </summary>
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        My.Computer.Keyboard.SendKeys("{F1}", True)

    End Sub


    ''' <summary>
    ''' Home followed by Shift+End selects the whole text of the focused field, then Ctrl+C copies
    ''' it; the keys go to whichever control has focus when they are processed.
    ''' </summary>
    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    ''' <summary>
    ''' The same selection comes first, so the pasted text replaces the whole field content.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub

    ''' <summary>
    ''' Cut removes the whole field content after the same selection.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub


    ''' <summary>
    ''' Shows the planning years plus one perpetuity column: SelectedIndex + 2 columns stay 110
    ''' pixels wide and the rest get width 0. Example: index 2 shows columns 1 to 4, hides 5 to 7,
    ''' and makes both grids 4 * 110 + 225 = 665 pixels wide. The captions are renewed so the new
    ''' last column carries ' ff.'.
    ''' </summary>
    Private Sub combo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo2.SelectedIndexChanged

        Try
            z = combo2.SelectedIndex
            For i = 1 To z + 2
                fg1.Cols(i).Width = "110"
                fg2.Cols(i).Width = "110"
            Next
            For i = z + 3 To fg1.Cols.Count - 1
                fg1.Cols(i).Width = 0
                fg2.Cols(i).Width = 0
            Next
            fg1.Width = (z + 2) * 110 + 225
            fg2.Width = (z + 2) * 110 + 225
            Kaufjahrrechnen()

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try


    End Sub
    ''' <summary>
    ''' Labels each year column with purchase year + i - 1 and marks the last visible column with '
    ''' ff.'. Example: purchase year Y with combo2 index 2 gives Y, Y+1, Y+2 and 'Y+3 ff.', while
    ''' the hidden columns are still labelled Y+4 to Y+6. Rech reads these captions back from row 0
    ''' of fg2 as the years it discounts.
    ''' </summary>
    Private Sub Kaufjahrrechnen()
        Try

            If Kaufjahr.Text = "" Then Kaufjahr.Value = 0
            For i = 1 To fg1.Cols.Count - 1
                fg1.Cols(i).Caption = (Kaufjahr.Value + i - 1)
                If i = combo2.SelectedIndex + 2 Then fg1.Cols(i).Caption = Str(Val(Kaufjahr.Text) + i - 1) + " ff."
                fg2.Cols(i).Caption = fg1.Cols(i).Caption
            Next


        Catch
            TTs.Text = fehlertext
            Beep()

        End Try

    End Sub

    Private Sub Kaufjahr_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kaufjahr.LostFocus
        Kaufjahrrechnen()
    End Sub

    ''' <summary>
    ''' Renews the captions on each key press from Val of the field's text as it stands when the key
    ''' arrives, so non-numeric text counts as 0; errors are ignored.
    ''' </summary>
    Private Sub Kaufjahr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Kaufjahr.KeyPress

        Try
            If Kaufjahr.Text = "" Then Kaufjahr.Value = 0
            For i = 1 To fg1.Cols.Count - 1
                fg1.Cols(i).Caption = (Val(Kaufjahr.Text) + i - 1)
                If i = combo2.SelectedIndex + 2 Then fg1.Cols(i).Caption = Str(Val(Kaufjahr.Text) + i - 1) + " ff."
                fg2.Cols(i).Caption = fg1.Cols(i).Caption
            Next
        Catch
        End Try


    End Sub

    ''' <summary>
    ''' Delete resets an fg1 input cell to 0 rather than blank, so Datcheck and Rech find a number;
    ''' heading and spacer rows are left alone.
    ''' </summary>
    Private Sub fg1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg1.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If fg1.Row = 2 Or fg1.Row = 3 Or fg1.Row = 4 Or fg1.Row = 5 Or fg1.Row = 6 Or fg1.Row = 9 Or fg1.Row = 10 Or fg1.Row = 11 Or fg1.Row = 14 Or fg1.Row = 15 Or fg1.Row = 18 Then
                    fg1(fg1.Row, fg1.Col) = 0
                End If
            End If
        Catch
            TTs.Text = fehlertext
            Beep()


        End Try


    End Sub

    ''' <summary>
    ''' Restores the Enter-to-Tab handling of Form1_Keydown and forgets the typed keys of the last
    ''' cell.
    ''' </summary>
    Private Sub fg1_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg1.LostFocus
        Me.KeyPreview = True
        inhalt = ""

    End Sub
    ''' <summary>
    ''' While fg1 has focus, KeyPreview is off so Enter goes to the grid instead of being turned
    ''' into Tab.
    ''' </summary>
    Private Sub fg1_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg1.GotFocus
        Me.KeyPreview = False
    End Sub
    ''' <summary>
    ''' Filters keys while an fg1 cell is edited. Rate and amount rows accept digits, comma, Delete
    ''' and Backspace; row 11, whose corrections may be negative, also takes a leading minus; every
    ''' other row refuses all keys. An accepted key marks the case dirty, is added to inhalt, and
    ''' clears the shown company value.
    ''' </summary>
    Sub fg1_KeyPressEdit(sender As Object, e As _
         C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg1.KeyPressEdit
        Try
            Dim i, j As Integer
            ' Typing again removes the red marking that Datcheck put on a rejected cell.
            fg1.Styles.Focus.BackColor = Color.White

            If e.Row = 2 Or e.Row = 3 Or e.Row = 4 Or e.Row = 5 Or e.Row = 6 Or e.Row = 9 Or e.Row = 10 Or e.Row = 14 Or e.Row = 15 Or e.Row = 18 Then
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                Else
                    If e.KeyChar = "," Then

                        ' A comma is refused as the first typed key and when inhalt already holds
                        ' one. Example: typing 1, 2 and a comma gives '12,', and a second comma is
                        ' then dropped.
                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = ""
                            Exit Sub
                        End If
                        j = Len(inhalt)
                        For i = 0 To (Len(inhalt) - 1)
                            If inhalt.Substring(i, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = ""
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            ElseIf e.Row = 11 Then
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Or e.KeyChar = "-") Then
                    e.Handled = True
                Else
                    If e.KeyChar = "-" Then

                        ' A minus is accepted only as the first typed key, so '-5' can be typed
                        ' and '5-' cannot.
                        If Len(inhalt) <> 0 Then
                            e.Handled = True
                            e.KeyChar = ""
                            Exit Sub
                        End If
                        j = Len(inhalt)
                        For i = 0 To (Len(inhalt) - 1)
                            If inhalt.Substring(i, 1) = "-" Then
                                e.Handled = True
                                e.KeyChar = ""
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            Else
                e.Handled = True
                e.KeyChar = ""
                Exit Sub
            End If
            ' Refused keys stop here, so only accepted ones reach inhalt and mark the case dirty.
            If e.Handled Then Exit Sub
            datenänderung = True

            zahl(inhalt, e.KeyChar)
            UWert.Text = "--"
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub


    ''' <summary>
    ''' Each cell starts with an empty record of typed keys.
    ''' </summary>
    Private Sub fg1_cellleave(sender As Object, e As EventArgs) Handles fg1.LeaveCell
        inhalt = ""

    End Sub


    ''' <summary>
    ''' Delete zeroes only the input rows of fg2, that is rows 1 to 7, 9 and 10; result rows keep
    ''' their values until the next Rech.
    ''' </summary>
    Private Sub fg2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg2.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                If fg2.Row = 1 Or fg2.Row = 2 Or fg2.Row = 3 Or fg2.Row = 4 Or fg2.Row = 5 Or fg2.Row = 6 Or fg2.Row = 7 Or fg2.Row = 9 Or fg2.Row = 10 Then
                    fg2(fg2.Row, fg2.Col) = 0
                End If
            End If
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub

    Private Sub fg2_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fg2.LostFocus
        Me.KeyPreview = True
        inhalt = ""

    End Sub
    ''' <summary>
    ''' While fg2 has focus, KeyPreview is off so Enter goes to the grid.
    ''' </summary>
    Private Sub fg2_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg2.GotFocus
        Me.KeyPreview = False

    End Sub
    ''' <summary>
    ''' Same key filter as fg1_KeyPressEdit, applied to the input rows of fg2. Row 2, the inventory
    ''' change, may be negative and takes a leading minus; row 8 and rows 11 onwards are results and
    ''' refuse every key.
    ''' </summary>
    Sub fg2_KeyPressEdit(sender As Object, e As _
         C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fg2.KeyPressEdit
        Try
            Dim i, j As Integer

            If e.Row = 1 Or e.Row = 3 Or e.Row = 4 Or e.Row = 5 Or e.Row = 6 Or e.Row = 7 Or e.Row = 9 Or e.Row = 10 Then
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                Else
                    If e.KeyChar = "," Then

                        If Len(inhalt) = 0 Then
                            e.Handled = True
                            e.KeyChar = ""
                            Exit Sub
                        End If
                        j = Len(inhalt)
                        For i = 0 To (Len(inhalt) - 1)
                            If inhalt.Substring(i, 1) = "," Then
                                e.Handled = True
                                e.KeyChar = ""
                                Exit Sub
                            End If
                        Next
                    End If
                End If
            ElseIf e.Row = 2 Then
                If Not (e.KeyChar = "," Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Or e.KeyChar = "-") Then
                    e.Handled = True
                Else
                    If e.KeyChar = "-" Then

                        If Len(inhalt) <> 0 Then
                            e.Handled = True
                            e.KeyChar = ""
                            Exit Sub
                        End If
                        j = Len(inhalt)
                        For i = 0 To (Len(inhalt) - 1)
                            If inhalt.Substring(i, 1) = "-" Then
                                e.Handled = True
                                e.KeyChar = ""
                                Exit Sub
                            End If
                        Next
                    End If
                End If

            Else
                e.Handled = True
                e.KeyChar = ""
                Exit Sub
            End If
            If e.Handled Then Exit Sub
            datenänderung = True

            zahl(inhalt, e.KeyChar)
            UWert.Text = "--"
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub


    Private Sub fg2_cellleave(sender As Object, e As EventArgs) Handles fg2.LeaveCell
        inhalt = ""

    End Sub

    ''' <summary>
    ''' Keeps the typed-key record in step with the editor: Backspace removes the last character and
    ''' any other accepted key is appended. Example: '12,' plus Backspace gives '12', and Backspace
    ''' on an empty record does nothing. The parameter hides the field of the same name but is
    ''' ByRef, so the callers, which pass the field, see the change.
    ''' </summary>
    Private Sub zahl(ByRef inhalt As String, ByVal e As String)
        Try


            If Asc(e) = 8 Then
                If Len(inhalt) > 0 Then inhalt = inhalt.Substring(0, Len(inhalt) - 1)
            Else
                inhalt = inhalt + e
            End If
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub
    ''' <summary>
    ''' Opening the results tab resets the fg2 selection to the corner cell.
    ''' </summary>
    Private Sub tabc_click(sender As Object, e As EventArgs) Handles TabC.Click

        Try
            If TabC.SelectedIndex = 1 Then fg2.Select(0, 0, 0, 0)

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub

    ''' <summary>
    ''' Computes each visible year column of fg2 from its inputs and the fg1 rates, then adds up the
    ''' present values. Column z is a planning year while z &lt; combo2 index + 2 and the perpetuity
    ''' column when z equals it. All result rows of the visible columns are overwritten, so
    ''' repeating Rech with the same inputs gives the same figures. A failure inside the loop stops
    ''' it and leaves the earlier columns filled.
    ''' </summary>
    Sub Rech()
        Dim steuerbmgl, GewSteuer As Double
        Dim GewinnNachV As Double
        Dim Hebesatz As Single
        Dim Meßbetrag, SatzjahresgewStbK As Double

        Try
            Dim Gesellschaftsform As Integer
            ' The trade tax routine receives 1 for Combo1 index 0 and 2 for indexes 1 and 2, which
            ' are folded together here.
            Gesellschaftsform = Combo1.SelectedIndex + 1

            If Gesellschaftsform = 3 Then Gesellschaftsform = 2
            ' Captions are renewed first because row 0 of fg2 supplies the years used in the
            ' discount exponents.
            Kaufjahrrechnen()
            Unternehmenswert = 0

            For z = 1 To combo2.SelectedIndex + 2

                ' Operating result = revenue + inventory change + other income - material -
                ' personnel - depreciation - other expenses; result before tax then adds interest
                ' income and subtracts interest expense. Example: 1,000,000 - 400,000 - 300,000 -
                ' 50,000 - 50,000 = 200,000, and with 20,000 interest expense the result before
                ' tax is 180,000.
                fg2(8, z) = fg2(1, z) + fg2(2, z) + fg2(3, z) - fg2(4, z) - fg2(5, z) - fg2(6, z) - fg2(7, z) 'Ebdit
                fg2(11, z) = fg2(8, z) + fg2(9, z) - fg2(10, z) 'ebt
                ' Taxable profit adds the non-deductible expenses, subtracts tax-free income and
                ' adds the off-balance corrections from fg1; the trade tax base then adds row 14
                ' and subtracts row 15.
                GewinnNachV = fg2(11, z) + fg1(9, z) - fg1(10, z) + fg1(11, z) 'Einkommensteuer pflichtiger Jahresüberschuss
                steuerbmgl = GewinnNachV + fg1(14, z) - fg1(15, z)
                Hebesatz = fg1(6, z)


                ' GewSteuer and Meßbetrag are read after this call, which is their only source
                ' apart from the zeroing below.
                Gewsteuer1.Gewsteuer(Kaufjahr.Value, 1, steuerbmgl, Hebesatz, Gesellschaftsform, GewSteuer, 0, Meßbetrag, SatzjahresgewStbK, 0, 0, 0)

                ' Combo1 index 2 pays no trade tax, so no trade tax credit can arise for it
                ' either.
                If Combo1.SelectedIndex = 2 Then GewSteuer = 0 : Meßbetrag = 0 : SatzjahresgewStbK = 0
                fg2(12, z) = GewSteuer

                ' Only index 0 computes corporate tax, at the fg1 row 5 rate and floored at 0 for
                ' a loss, plus the solidarity surcharge on it at the row 4 rate. Example: 180,000
                ' at 15 % gives 27,000, and 5.5 % of that gives 1,485.
                If Combo1.SelectedIndex = 0 Then
                    fg2(13, z) = GewinnNachV * fg1(5, z) / 100 'Körperschaftsteuer
                    If fg2(13, z) < 0 Then fg2(13, z) = 0
                    fg2(14, z) = fg2(13, z) * fg1(4, z) / 100 'solidaritätzuschlagk
                Else
                    fg2(13, z) = 0
                    fg2(14, z) = 0
                End If

                ' Surplus after company taxes. Example: if Gewsteuer yields 25,000, then 180,000 -
                ' 25,000 - 27,000 - 1,485 = 126,515.
                fg2(15, z) = fg2(11, z) - fg2(12, z) - fg2(13, z) - fg2(14, z) 'Jahresüberschuss

                ' Only a positive surplus yields a payout, at the share in fg1 row 18; at 100 %
                ' the example pays out 126,515.
                If fg2(15, z) > 0 Then
                    fg2(16, z) = fg2(15, z) * fg1(18, z) / 100 ' Ausschüttung in % vom JÜ
                Else
                    fg2(16, z) = 0
                End If
                ' Indexes 1 and 2 tax the whole taxable profit at the personal rate in fg1 row 3,
                ' regardless of how much is paid out.
                If Combo1.SelectedIndex <> 0 Then
                    fg2(17, z) = GewinnNachV
                    fg2(18, z) = fg2(17, z) * fg1(3, z) / 100      'Einkommensteuer
                    If Combo1.SelectedIndex = 1 Then
                        ' Creditable trade tax is 3.8 times Meßbetrag from Gewsteuer. It is capped
                        ' first at the income tax and then at the trade tax charged, so it never
                        ' exceeds either. Example: Meßbetrag 2,000 gives 7,600; with income tax 10,000
                        ' and trade tax 7,000 the result is 7,000.
                        fg2(19, z) = Meßbetrag * 3.8
                        If fg2(19, z) > fg2(18, z) Then fg2(19, z) = fg2(18, z)
                        If fg2(19, z) > fg2(12, z) Then fg2(19, z) = fg2(12, z)
                    Else
                        fg2(19, z) = 0
                    End If

                Else
                    ' Index 0 taxes only the payout, at the flat dividend rate in fg1 row 2:
                    ' 126,515 at 26.375 % gives 33,368.33.
                    fg2(17, z) = fg2(16, z) 'Bemessungsgrundlage Einkommensteuer
                    fg2(18, z) = fg2(17, z) * fg1(2, z) / 100       'Abgeltungssteuer auf Kapitalerträge
                    fg2(19, z) = 0
                End If

                ' Net inflow to the owner = payout - personal tax + trade tax credit; the example
                ' gives 126,515 - 33,368.33 = 93,146.67.
                fg2(20, z) = fg2(16, z) - fg2(18, z) + fg2(19, z)
                If z < combo2.SelectedIndex + 2 Then
                    ' Planning-year factor 1 / (1 + DiZins/100)^(1 + year - purchase year), so the
                    ' first column is discounted by one full year. At 10 % the first two factors
                    ' are 1 / 1.1 = 0.90909 and 1 / 1.21 = 0.82645.
                    fg2(21, z) = 1 / (1 + DiZins.Value / 100) ^ (1 + fg2(0, z) - Kaufjahr.Value) 'Diskontierungsfaktor Planungsphase
                    fg2(22, z) = fg2(20, z) * fg2(21, z)
                Else
                    ' The perpetuity caption ends in ' ff.', so the exponent uses the year of the
                    ' column before it. The factor is the perpetuity value 1 / rate, discounted at
                    ' DiZins2 over that many years. Example: 8 % with a last planning year two
                    ' years after the purchase year gives 1 / (0.08 * 1.08^3) = 1 / 0.10077696 =
                    ' 9.9229.
                    fg2(21, z) = 1 / (DiZins2.Value / 100 * (1 + DiZins2.Value / 100) ^ (1 + fg2(0, z - 1) - Kaufjahr.Value))  'Diskontierungsfaktor RentenPhase
                    fg2(22, z) = fg2(20, z) * fg2(21, z)
                End If

                Unternehmenswert = Unternehmenswert + fg2(22, z)

            Next

            ' The total goes into row 23, column 1, which Eingabedaten stores and öffnen shows
            ' again.
            fg2(23, 1) = Unternehmenswert

            UWert.Text = Format(Unternehmenswert, "###,##0.00 €")
            TabC.SelectedIndex = 1

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub

    ''' <summary>
    ''' Index 0 shows the corporate tax rows 13 and 14 of fg2 and the rate rows 4 and 5 of fg1, and
    ''' hides the trade tax credit row 19; the other indexes do the reverse. The grid heights change
    ''' by 20 pixels for each row shown or hidden, for example fg1 goes from 325 to 285 when two
    ''' rows disappear.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Try
            If Combo1.SelectedIndex = 0 Then
                fg2.Rows(19).Height = 0
                fg2.Rows(13).Height = 20
                fg2.Rows(14).Height = 20
                fg2.Height = 465

                fg1.Rows(4).Height = 20
                fg1.Rows(5).Height = 20
                fg1.Height = 325

            Else
                fg2.Rows(19).Height = 20
                fg2.Rows(13).Height = 0
                fg2.Rows(14).Height = 0
                fg2.Height = 445

                fg1.Rows(4).Height = 0
                fg1.Rows(5).Height = 0
                fg1.Height = 285

            End If
        Catch
            TTs.Text = fehlertext
            Beep()
        End Try
    End Sub

End Class
