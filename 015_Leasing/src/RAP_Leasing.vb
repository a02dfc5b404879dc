' Windows form that works out how a one-off amount, either a lease special payment or a loan
' discount, is released over the payment periods, and lists that schedule in a grid with saving,
' loading, printing, PDF and Excel output. The five inputs are Sz, Ratenzahl, Combo2, Bilstichtag
' and Combo1. Eingabedaten copies them into column 2 of EG for EG.SaveGrid, and öffnen reads the
' same cells back after EG.LoadGrid. Focus handlers store each field's value on entry and compare
' it on exit; a change sets datenänderung and calls Ausblenden, so the result box and output
' commands stay off until Berechnen runs datencheck, rechnen and einblenden. The datenänderung
' flag also drives the save prompts for New, Exit and closing the form.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Pdf
Imports System.Drawing.Printing
Public Class RAP_Leasing

    ''' <summary>
    ''' True once an input differs from the value it had when it gained focus. It is cleared after a
    ''' completed save, after opening a file, by leeren, or when the user declines to save. If it is
    ''' still True after speichern returns, the save did not happen, and the prompts test for that.
    ''' </summary>
    Dim datenänderung As Boolean
    ''' <summary>
    ''' Set True by speichernunter when its save dialog is cancelled, and False after a save made
    ''' through the dialog.
    ''' </summary>
    Dim abbruch As Boolean = False
    ''' <summary>
    ''' Result of datencheck; Berechnen_Click stops before calculating when it is False.
    ''' </summary>
    Dim datok As Boolean = True
    ''' <summary>
    ''' Path of the current .RLS file. An empty value makes speichern fall through to the save-as
    ''' dialog.
    ''' </summary>
    Dim Dateiname As String
    Dim inhalt As String
    Dim i As Integer
    Dim j As Integer
    Dim z As Integer
    ''' <summary>
    ''' Field text captured on GotFocus of Sz, Ratenzahl or Bilstichtag and compared on Leave or
    ''' LostFocus to detect an edit.
    ''' </summary>
    Dim wertalt
    ''' <summary>
    ''' Combo index captured on GotFocus and compared in combo_leave.
    ''' </summary>
    Dim comboindexalt
    Dim checkindexalt
    Dim tb As TextBox
    Dim tk As ComboBox
    Dim tc As CheckBox
    Dim Abstand As Integer
    Dim fgEff As New C1.Win.C1FlexGrid.C1FlexGrid
    Dim effektivzins As Double
    Dim effektivzins_nSt As Double
    Dim hi1 As Double
    Dim hi2 As Double
    Dim hi3 As Double
    ''' <summary>
    ''' Prefix of the window title and of the document names built for printing, PDF and Excel.
    ''' </summary>
    Dim toolname As String = "Rechnungsabgrenzung - Leasingsonderzahlung "
    ''' <summary>
    ''' Amount to spread, taken from Sz at the start of rechnen.
    ''' </summary>
    Dim Betrag As Double
    Private Sub RAP_Leasing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.Default
            ' HelpProvider1 shows this help file when F1 is pressed, which
            ' HilfeToolStripMenuItem_Click also triggers.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Leasingrechner.chm"
            Ausblenden()
            ' KeyPreview lets Form1_Keydown see Enter before the focused control does.
            Me.KeyPreview = True
            ' Resets all inputs to their defaults so the form opens in the same state as after
            ' New.
            leeren()
            ToolTip1.SetToolTip(Combo1, "Sie können den Rechnungsabgrenzungsposten und die Auflösung für" & Chr(13) & "reine Leasingsonderzahlung, das Disagio eines Tilgungsdarlehens (nicht Annuitätendarlehen !), das Disagio eines Festdarlehens berechnen." & Chr(13) & Chr(13) & "Für die Berechnung von Abgrenzungsposten (Disagio als auch Zinsabgrenzungen) bei Darlehen aller Arten" & Chr(13) & "sei die Verwendung des Moduls ´Kredite und Vorfälligkeitsentschädigungen´ empfohlen !")
            ToolTip1.SetToolTip(Sz, "Betrag der Leasingsonderzahlung bzw. des Disagios")
            ToolTip1.SetToolTip(Ratenzahl, "Gesamtanzahl der Leasingraten bzw. Kreditraten in der vertraglich vereinbarten Leasing- bzw. Kreditlaufzeit.")
            ToolTip1.SetToolTip(Combo2, "Welcher zeitlicher Abstand liegt zwischen 2 Kreditraten / Leasingraten")
            ToolTip1.SetToolTip(Bilstichtag, "Monat und Jahr der ersten Leasingrate bzw. Kreditrate")

            ' fgVW(12, 1) selects tooltip behaviour. Empty or 0 shows tips after half a second and
            ' keeps them up to 32 seconds. 1 shows quick tips (50 ms) for 5 seconds. 2 switches
            ' tips off. Any other value leaves the ToolTip settings unchanged.
            If fgVW(12, 1) = "" Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 500
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 0 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 500
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 1 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 5000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 2 Then
                ToolTip1.Active = False
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0
            End If
            ' Vollversionscheck sets Vollversion, and the status bar shows either the test-version
            ' text or the registration names from Reg.
            Versionscheck.Vollversionscheck()
            If Vollversion = False Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    Private Sub Form1_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter acts like Tab and moves focus to the next control; Handled keeps the key from
        ' reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Rejected mask input and leaving the field both run the same validation.
    ''' </summary>
    Private Sub Bilstichtag_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles Bilstichtag.MaskInputRejected
        Bilanzstichtag_prüfen()
    End Sub
    Private Sub Bilstichtag_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bilstichtag.LostFocus
        Bilanzstichtag_prüfen()
    End Sub

    Private Sub Bilanzstichtag_prüfen()
        Try
            Dim strdatum As String
            ' Compares with the text stored on GotFocus; a different value marks unsaved data and
            ' hides results that no longer match.
            If Bilstichtag.Text <> Convert.ToString(wertalt) Then
                datenänderung = True
                Ausblenden()
            End If
            ' The field holds only month and year (MM.YYYY), so day 15 is put in front to test it
            ' as a full date. A month of 13, for example, makes the string fail IsDate, and the
            ' field is then cleared and refocused.
            strdatum = Trim("15." & Bilstichtag.Text)

            If Not IsDate(strdatum) Then
                TTs.Text = "Ungültiges Datum"
                Bilstichtag.Text = ""
                Bilstichtag.Focus()
            Else
                ' Clears the status text only when it is this method's own message, so other
                ' messages stay visible.
                If TTs.Text = "Ungültiges Datum" Then
                    TTs.Text = ""
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Eingabedaten()
        Try
            ' Cell layout of EG column 2, read back in the same rows by öffnen: row 1 amount, 2
            ' number of payments, 3 interval index, 4 month/year text, 5 type index.
            EG(1, 2) = Sz.Value
            EG(2, 2) = Ratenzahl.Value
            EG(3, 2) = Combo2.SelectedIndex
            EG(4, 2) = Bilstichtag.Text
            EG(5, 2) = Combo1.SelectedIndex
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub speichern()
        Try
            ' With a known file name the grid is written straight to it. Otherwise save-as runs,
            ' and if that is cancelled datenänderung stays True.
            If Dateiname <> "" Then
                Eingabedaten()
                SaveFileDialog1.FileName = Dateiname
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Binary, FileFlags.AsDisplayed)
                datenänderung = False
            Else
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub


    Private Sub speichernunter()
        Try
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.RLS)|*.RLS"
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                EG.SaveGrid(SaveFileDialog1.FileName, FileFormatEnum.Binary, FileFlags.AsDisplayed)

                Dateiname = SaveFileDialog1.FileName

                ' The window title shows the tool name, the program name and the saved path.
                Me.Text = toolname & Programmname & "     " & Dateiname
                TTs.Text = Dateiname
                datenänderung = False
                abbruch = False
            Else
                ' On cancel datenänderung is left unchanged, which lets Änderungscheck and
                ' FormClosing tell that nothing was saved.
                abbruch = True
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub öffnen()

        EG.Focus()

        Try
            Me.KeyPreview = True
            Dim strdateityp
            OpenFileDialog1.Filter = "(*.RLS)|*.RLS"
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                strdateityp = OpenFileDialog1.FileName
                ' The last four characters of the path must equal ".RLS", in any letter case,
                ' before the grid is loaded.
                strdateityp = Mid(strdateityp, Len(strdateityp) - 3, 4)
                If UCase(strdateityp) <> ".RLS" Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .RLS sind zulässig."
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                Else
                    TTs.BackColor = Color.Empty
                    ' After loading, the cells are pushed back into the controls. Setting
                    ' Combo1.SelectedIndex also raises Combo1_SelectedIndexChanged, which relabels
                    ' the fields for the loaded type.
                    EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Binary, FileFlags.AsDisplayed)
                    Dateiname = OpenFileDialog1.FileName
                    Me.Text = toolname & "     " & Dateiname
                    TTs.Text = Dateiname
                    Sz.Value = EG(1, 2)
                    ' The stored count is converted to Short, the type of Ratenzahl.
                    Ratenzahl.Value = CShort(EG(2, 2))
                    Combo2.SelectedIndex = CByte(EG(3, 2))
                    Bilstichtag.Text = EG(4, 2)
                    Combo1.SelectedIndex = CByte(EG(5, 2))
                    ' Setting control values in code raises no focus events, so the loaded state
                    ' is marked unchanged here.
                    datenänderung = False
                End If
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        Me.KeyPreview = True
    End Sub

    Private Sub leeren()
        Try
            EG.Focus()
            ' Hides any result from an earlier calculation before the inputs are reset.
            Ausblenden()
            Me.Text = toolname & Programmname
            datenänderung = False
            Dateiname = ""
            ' Defaults: type index 0 (lease special payment labels), interval index 0 (one month
            ' in rechnen), amount 0, 36 payments.
            Combo1.SelectedIndex = 0
            Combo2.SelectedIndex = 0
            Sz.Value = 0
            Dim mon As String
            ' Pads the month to two digits, so month 3 becomes "03". Bilstichtag then holds
            ' MM.YYYY, which rechnen reads with Mid at positions 1 and 4.
            If (Month(Today)) > 9 Then
                mon = (Month(Today))
            Else : mon = Trim("0" & Month(Today))
            End If

            Bilstichtag.Text = mon & "." & Year(Today)

            Ratenzahl.Value = 36
            TTs.BackColor = Color.Empty
            TTs.Text = ""
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Bilstichtag_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bilstichtag.GotFocus
        ' Stores the text for the change check, and selects it so that typing replaces it.
        wertalt = Bilstichtag.Text
        Bilstichtag.SelectAll()
    End Sub
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click
        ' Moving focus to EG first fires Leave and LostFocus of the edited input, so a pending
        ' edit is recorded before saving.
        EG.Focus()
        speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click
        ' Always opens the save dialog, even when a file name is already known.
        speichernunter()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        ' Despite its name, this item calls speichern, which uses the known file name when there
        ' is one.
        EG.Focus()
        speichern()
    End Sub

    ''' <summary>
    ''' Hides the result box and disables the print button p, the print menu item, PDF export and
    ''' Excel export, so no output can be made from outdated results.
    ''' </summary>
    Private Sub Ausblenden()
        Try
            Ergbox.Visible = False
            p.Enabled = False
            DruckenToolStripMenuItem.Enabled = False
            PDF_Export.Enabled = False
            ToolStripExcel.Enabled = False
            Ergbox.Visible = False
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reverses Ausblenden. Berechnen_Click is the only caller, right after rechnen.
    ''' </summary>
    Private Sub einblenden()
        Try
            Ergbox.Visible = True
            p.Enabled = True
            DruckenToolStripMenuItem.Enabled = True
            PDF_Export.Enabled = True
            ToolStripExcel.Enabled = True
            Ergbox.Visible = True

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        ' If the user chose to save and the save did not complete, the flag is still True and the
        ' form is not cleared.
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub

    ''' <summary>
    ''' Asks about unsaved data whenever the form closes, including through
    ''' BeendenToolStripMenuItem_Click.
    ''' </summary>
    Private Sub Form1_formclosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim antwort As Object
        Try
            ToolStrip1.Focus()

            If datenänderung = True Then
                antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                ' Cancel keeps the form open.
                If antwort = MsgBoxResult.Cancel Then
                    e.Cancel = True
                ElseIf antwort = MsgBoxResult.No Then
                    ' Clearing the flag before Me.Close means the FormClosing raised by that call
                    ' does not ask again.
                    datenänderung = False
                    Me.Close()
                ElseIf antwort = MsgBoxResult.Yes Then
                    ' A flag still True after speichern means the dialog was cancelled or saving
                    ' failed, so closing is cancelled.
                    speichern()
                    If datenänderung = True Then
                        e.Cancel = True
                        Exit Sub
                    End If

                    datenänderung = False
                    Me.Close()
                End If

            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same question as on closing, but with only Yes and No. Afterwards datenänderung is False
    ''' unless a chosen save did not complete, and callers test for that.
    ''' </summary>
    Private Sub Änderungscheck()
        Dim antwort As Object
        Try
            ToolStrip1.Focus()

            If datenänderung = True Then
                antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If antwort = MsgBoxResult.No Then
                    datenänderung = False
                ElseIf antwort = MsgBoxResult.Yes Then 'Datei speichern
                    speichern()
                    If datenänderung = True Then
                        Exit Sub
                    End If

                    datenänderung = False
                End If

            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub


    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        öffnen()
        ' The grid fg still holds any earlier schedule, not one for the loaded inputs, so the
        ' results are hidden.
        Ausblenden()
    End Sub

    Private Sub PDF_Export_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.Click
        Try
            ' Footer lines are switched on by the fgVW cells in rows 13 to 16, and their text
            ' comes from rows 2, 11 and 16; Fußtext is always appended.
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then
                Fußzeile = docname
            End If

            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            End If
            Fußzeile = Fußzeile + vbCr + Fußtext
            Extra_Headline = ""
            ' When fgVW(22, 1) is "1", the ÜbSchrift dialog asks for an extra headline, and
            ' non-empty text becomes the first header line.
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
                Kopfzeile = Kopfzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If
            ' Sets one fixed header row and moves the selection to cell 0, 0 before the grid is
            ' handed on.
            fg.Rows.Fixed = 1
            fg.Select(0, 0, 0, 0)
            Dim r, c, Spalten As Integer
            Dim Abstand As Integer = 40
            Spalten = fg.Cols.Count
            ' Puts "*" in UserData of every data row whose index is a multiple of 40 (rows 40, 80,
            ' …) and clears it on all others.
            For r = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(r).UserData = IIf(r Mod Abstand = 0, "*", Nothing)
            Next
            ' Because Spalten equals the column count, only column 0 can get the mark, and only
            ' when the grid has no fixed columns.
            For c = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(c).UserData = IIf(c Mod Spalten = 0, "*", Nothing)
            Next
            ' The grid, header and footer go to FlexPdfCreator, and Save(0) writes the PDF.
            Dim pdf As New FlexPdfCreator(fg, Kopfzeile, Fußzeile, False)
            pdf.Save(0)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub



    Private Sub ToolStripExcel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""

            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' The strings use Excel header/footer codes: &L starts the left section, &R the
                ' right section, &D inserts the date, &P the page number and &N the page count.
                Fußzeile = "&L" & docname
            End If

            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(16, 1)
            End If
            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"
            Kopfzeile = ""
            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = "&L" + fgVW(2, 1)
            End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr & docname
            End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(18, 1)
            End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW(19, 1)
            End If


            ' Column 2 holds the month-end dates written by rechnen; it is typed as DateTime
            ' before export.
            fg.Cols(2).DataType = GetType(DateTime)

            ' The grid is exported to Excel_Speicherort.
            ExcelExport1.Excel_Export(fg, Excel_Speicherort, False)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    Private Sub p_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        drucken()
    End Sub

    Private Sub drucken()
        Try
            docname = toolname & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' Lines are joined with Chr(10). PrintGrid replaces {0} and {1} with the page number
            ' and page count, and the tabs move that text into later header/footer sections.
            Fußzeile = Fußzeile + Chr(10) + docname
            If fgVW(2, 1) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1)
            End If

            If fgVW(11, 1) <> "" Then
                Fußzeile = Fußzeile + " - " + fgVW(11, 1)
            End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1)
            End If
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(DateTime.Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"
            Kopfzeile = ""
            ' Unlike the PDF and Excel headers, this header always contains docname; only the fgVW
            ' rows 2, 18 and 19 are optional.
            If fgVW(2, 1) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(2, 1)
            End If
            Kopfzeile = Kopfzeile & Chr(10) & docname
            If fgVW(18, 1) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(18, 1)
            End If
            If fgVW(19, 1) <> "" Then
                Kopfzeile = Kopfzeile + Chr(10) + fgVW(19, 1)
            End If

            Kopfzeile = Kopfzeile & Chr(10)
            Dim pp As Form = fg.PrintParameters.PrintPreviewDialog
            pp.Text = "Leasing - Kurzform " & Programmname & "     " & Dateiname
            pp.StartPosition = FormStartPosition.Manual
            pp.WindowState = FormWindowState.Maximized

            Dim pd As PrintDocument = fg.PrintParameters.PrintDocument
            ' PrintDocument margins are in hundredths of an inch: 0.5 inch on the left and 1.8
            ' inch at the bottom, room for the multi-line footer.
            With pd.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = False
            End With

            fg.Select(0, 0, 0, 0)
            fg.PrintParameters.HeaderFont = New Font("Tahoma", 10)

            ' Opens the maximized preview set up above, with the built header and footer.
            fg.PrintGrid(toolname & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        ' Focusing EG ends editing in the current input, so its Leave handlers run before
        ' validation.
        EG.Focus()

        datencheck()
        If datok = False Then
            Exit Sub
        End If
        ' The test version forces 24 payments and tells the user before calculating.
        If Vollversion = False Then
            Ratenzahl.Value = 24
            prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Ratenzahl = 24"
            reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
        End If
        ' rechnen fills fg, and einblenden then enables the result box and output commands.
        rechnen()
        einblenden()
    End Sub


    Private Sub datencheck()
        Try
            ' datok starts False, so an early exit or an exception leaves the input counted as
            ' invalid.
            datok = False

            ' Empty fields become 0 and then fail the zero checks. The amount is checked before
            ' the count, and only the first problem is shown and focused.
            If Sz.Text = "" Then
                Sz.Value = 0
            End If
            If Ratenzahl.Text = "" Then
                Ratenzahl.Value = 0
            End If

            If Sz.Value = 0 Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die Höhe der Leasingsonderzahlung bzw. des Disagios ein."
                Sz.BackColor = Color.FromArgb(255, 160, 122)
                Sz.Focus()
                Exit Sub
            Else
                Sz.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            If Ratenzahl.Value = 0 Then
                TTs.BackColor = Color.FromArgb(255, 160, 122)
                TTs.Text = "Geben Sie bitte die Anzahl der Raten an."
                Ratenzahl.BackColor = Color.FromArgb(255, 160, 122)
                Ratenzahl.Focus()
                Exit Sub
            Else
                Ratenzahl.BackColor = Color.Empty
                TTs.BackColor = Color.Empty
            End If

            datok = True
            TTs.Text = ""
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the release schedule in fg: one row per payment with number, month-end date, amount
    ''' released, year total and remaining balance, all from the current inputs.
    ''' </summary>
    Private Sub rechnen()
        Try
            Dim style1 As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("N2")
            style1.Format = "N2"
            Dim T0 As Date
            Dim halbjährl_Abschreibung As Double
            Dim strdatum As String
            Dim jahr As Integer
            Dim monat As String
            Dim j As String
            Dim Anzahl_Halbjahre As Integer
            Dim Bilmonat As Integer
            Dim Rest As Double
            Dim Jahresauflösung As Double
            Dim BilLaufzeit As Double
            Dim Gesamttilgung As Double
            Dim Tilgung As Double
            Dim hjf As Integer

            ' Clears fg and writes the column headers; column 0 gets width 0 and is hidden.
            fg.Clear()
            fg(0, 1) = "Monat"
            fg(0, 2) = "Datum"
            fg(0, 3) = "Auflösung"
            fg(0, 4) = "Jahres - Auflösung"
            fg(0, 5) = "RAP (Rest)"

            fg.Cols.Count = 6
            ' Rows are the header, one per payment, and one extra row.
            fg.Rows.Count = Ratenzahl.Value + 2

            fg.Cols(0).Width = 0
            fg.Cols(1).Width = 40
            fg.Cols(2).Width = 80
            fg.Cols(3).Width = 100
            fg.Cols(4).Width = 100
            fg.Cols(5).Width = 100

            fg.Cols(3).Format = "#,###.##"
            fg.Cols(4).Format = "#,###.##"
            fg.Cols(5).Format = "#,###.##"

            Dim rng As C1.Win.C1FlexGrid.CellRange = fg.GetCellRange(1, 3, fg.Rows.Count - 1, 5)
            rng.Style = fg.Styles("N2")
            fg.Rows(0).TextAlign = TextAlignEnum.CenterCenter

            fg.Width = 445

            ' Month and year come from the MM.YYYY text, characters 1–2 and 4–7.
            Bilmonat = Mid(Bilstichtag.Text, 1, 2)
            jahr = Mid(Bilstichtag.Text, 4, 4)

            Betrag = Sz.Value

            strdatum = "31." & Trim(Str(Bilmonat)) & "." & Trim(Str(jahr))

            ' Counts the day down from 31 until IsDate accepts the string, which finds the month's
            ' last day. For month 4, "31.4" fails and "30.4" is used.
            Dim d As Integer = 31
            While Not IsDate(strdatum)
                d = d - 1
                strdatum = Trim(Str(d)) & "." & Trim(Str(Bilmonat)) & "." & Trim(Str(jahr))
            End While
            T0 = CDate(strdatum)

            BilLaufzeit = Val(Str(Ratenzahl.Value))

            ' hjf is the number of months between payments: index 0 gives 1, 1 gives 3, 2 gives 6,
            ' 3 gives 12.
            Select Case Combo2.SelectedIndex
                Case 0
                    hjf = 1
                Case 1
                    hjf = 3
                Case 2
                    hjf = 6
                Case 3
                    hjf = 12
            End Select

            ' A fractional payment count gets one more row than its whole part.
            If BilLaufzeit <> Fix(BilLaufzeit) Then
                Anzahl_Halbjahre = BilLaufzeit + 1
            Else
                Anzahl_Halbjahre = BilLaufzeit
            End If

            Gesamttilgung = Val(Str(Betrag))
            Rest = Betrag
            Jahresauflösung = 0

            ' The loop counter i is the class field. Each pass writes the row's date and then
            ' moves T0 hjf months ahead, snapped to that month's end.
            For i = 1 To Anzahl_Halbjahre
                fg(i, 1) = i
                fg(i, 2) = T0
                ' Bilmonat keeps the month of this row's date before T0 moves on; the year-end
                ' test below uses it.
                Bilmonat = Month(T0)
                T0 = DateAdd("m", hjf, T0)
                monat = Month(T0)
                j = Year(T0)
                strdatum = "31." & monat & "." & j
                d = 31
                While Not IsDate(strdatum)
                    d = d - 1
                    strdatum = Trim(Str(d)) & "." & monat & "." & j
                End While
                T0 = CDate(strdatum)

                If Combo1.SelectedIndex <> 2 Then
                    ' Sum-of-digits split: row k gets (n − k + 1) shares of 2·amount / (n·(n +
                    ' 1)). For an amount of 3600 and n = 3, one share is 600, and the rows release
                    ' 1800, 1200 and 600, which add up to 3600.
                    halbjährl_Abschreibung = 2 * Gesamttilgung / (BilLaufzeit * (BilLaufzeit + 1))
                    Tilgung = (BilLaufzeit - i + 1) * halbjährl_Abschreibung
                    ' The last row, or any row whose share exceeds what remains, takes the whole
                    ' remainder, so the rows add up to the amount.
                    If i = Anzahl_Halbjahre Or Tilgung > Rest Then 'wegen Restberechnung
                        Tilgung = Rest
                    End If
                Else
                    ' Type index 2 releases equal parts instead; 3600 over 36 payments gives 100
                    ' per row.
                    Tilgung = Val(Str(Betrag)) / Val(Str(Ratenzahl.Value))
                End If

                Runden(Tilgung, 2)
                Jahresauflösung = Jahresauflösung + Tilgung
                fg(i, 3) = Tilgung

                ' The year total is written on the row whose next payment falls in a new year, or
                ' on row BilLaufzeit. Monthly from month 11: row 1 has 11 + 1 = 12 and writes
                ' nothing, row 2 has 12 + 1 = 13 and writes the sum of both rows.
                If Bilmonat + hjf > 12 Or i = BilLaufzeit Then
                    Runden(Jahresauflösung, 2)
                    fg(i, 4) = Jahresauflösung
                    Jahresauflösung = 0
                Else
                    fg(i, 4) = ""
                End If

                ' Column 5 shows the balance left after this row's release.
                fg(i, 5) = Rest - Tilgung
                Rest = Rest - Tilgung
            Next

            ' Any remainder after the loop is added to the last row's release and year total and
            ' taken off its balance.
            If Rest <> 0 Then
                fg(Anzahl_Halbjahre, 3) = fg(Anzahl_Halbjahre, 3) + Rest
                fg(Anzahl_Halbjahre, 4) = fg(Anzahl_Halbjahre, 4) + Rest
                fg(Anzahl_Halbjahre, 5) = fg(Anzahl_Halbjahre, 5) - Rest
            End If
            fg.Select(0, 0, 0, 0)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        ' Index 0 uses lease wording; indexes 1 and 2 use loan discount wording for the same three
        ' inputs.
        Select Case Combo1.SelectedIndex
            Case 0
                Label4.Text = "Leasingsonderzahlung"
                Label5.Text = "Gesamtzahl Leasingraten"
                Label1.Text = "1. Leasingrate (Monat/Jahr)"
            Case 1, 2
                Label4.Text = "Disagio"
                Label5.Text = "Gesamtzahl Kreditraten"
                Label1.Text = "1. Kreditrate (Monat/Jahr)"
        End Select


    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Änderungscheck()
        Me.Close()
    End Sub

    Private Sub TextBox_Leave_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sz.Leave, Ratenzahl.Leave
        Try
            ' Sz and Ratenzahl share these handlers. Empty text becomes "0" so that CDbl gets a
            ' number, and a value different from the one stored on GotFocus marks a change.
            tb = CType(sender, TextBox)

            If tb.Text = "" Then
                tb.Text = 0
            End If

            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same check as TextBox_Leave_Zahl on LostFocus, so a change is caught by whichever
    ''' event arrives.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sz.LostFocus, Ratenzahl.LostFocus
        Try
            tb = CType(sender, TextBox)
            If tb.Text = "" Then
                tb.Text = 0
            End If
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sz.GotFocus, Ratenzahl.GotFocus
        Try
            tb = CType(sender, TextBox)
            ' Exceptions here are ignored, and wertalt then keeps its previous value.
            wertalt = tb.Text
        Catch ex As Exception
        End Try

    End Sub

    Private Sub combo_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.GotFocus, Combo1.GotFocus
        tk = CType(sender, ComboBox)
        comboindexalt = tk.SelectedIndex
    End Sub

    Private Sub combo_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.Leave, Combo1.Leave
        Try
            tk = CType(sender, ComboBox)
            ' A different index marks unsaved data and hides the results, like a changed text
            ' field.
            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field. Ctrl+Z is not sent, as it is this item's own
        ' shortcut and would only call this handler again.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' Home then Shift+End selects the whole text of the focused field, so cut acts on all of
        ' its content, not just the current selection.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ' Same selection as for cut, so copy takes the whole field.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        ' Same selection as for cut, so paste replaces the whole field.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sending F1 lets HelpProvider1 open the help file given in RAP_Leasing_Load.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        ' Same print preview as the button p.
        drucken()
    End Sub

End Class
