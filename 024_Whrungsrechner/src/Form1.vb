' Converts an amount between two currencies using a rate history that is downloaded as text, held
' in the control RT and searched by plain string scanning. At start Form1_Load lays out the grid
' fg and calls Kurse_laden, which loads the stored rates; checking rb3 then reads the date of the
' first entry into WDAt and LK. Berechnen_Click checks the date with datcheck, gets one rate per
' currency from Tageskurs_finden (single day) or Monatskurs_finden (month average), and fills
' three result rows. The print, PDF and Excel handlers each call Druckformatierung first, because
' it sets docname and Fußzeile, which they use.
Option Explicit On 
Imports System.IO
Imports C1.C1Zip
Imports System.Net
Imports C1.Win.C1FlexGrid

Imports System.Drawing.Printing

Public Class Form1
    ''' <summary>
    ''' Zip reader created once in Form1_Load and reused by csv_Datei_downloaden to open the
    ''' downloaded archive.
    ''' </summary>
    Dim m_Zip As C1ZipFile
    Public Content As String
    Dim CPath As String = appdatapath + "\eurofxref-hist.csv" 'Ladepfad Datei
    Dim Zielpfad As String = appdatapath + "\eurofxref-hist.zip"
    Dim i As Integer
    ''' <summary>
    ''' The file name is appended directly to the EZB app setting, so the setting has to end with
    ''' its own separator.
    ''' </summary>
    Dim Ladepfad As String = System.Configuration.ConfigurationManager.AppSettings("EZB") & "eurofxref-hist.zip"
    ''' <summary>
    ''' Local copy of the rate history: Kurse_Downloaden overwrites it and Kurse_laden reads it at
    ''' start.
    ''' </summary>
    Dim ZielpfadB As String = appdatapath + "\eurofxref-hist.xml"
    Dim LadepfadB As String = System.Configuration.ConfigurationManager.AppSettings("EZB") & "eurofxref-hist.xml"
    ''' <summary>
    ''' Date of the first rate entry in RT, set by Datum_Datenbank_finden.
    ''' </summary>
    Dim Datenbank_Datum As Date
    ''' <summary>
    ''' Rates of the combo1 and combo2 currencies against the currency at index 0, which counts as
    ''' 1. A value of 0 means the lookup failed.
    ''' </summary>
    Dim Kurs_1, Kurs_2 As Double
    ''' <summary>
    ''' Result of the last datcheck. Berechnen_Click stops when it is False.
    ''' </summary>
    Dim datok As Boolean = False
    ''' <summary>
    ''' Title built by Druckformatierung and used as the header for printing, PDF and Excel.
    ''' </summary>
    Dim docname As String

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.ToolTip1.SetToolTip(Me, "Autor :" & vbCr & "Dipl.-Kfm. u. Steuerberater Max Mustermann" & vbCr & "www.beispielsoftware.example")
            Me.ToolTip1.SetToolTip(Me.Button4, "Die aktuellen Kurse werden gedownloaded." & vbCr & "Die EZB aktualisiert die Kurse jeweils zwischen 14.00 h und 15.00 h.")
            Me.ToolTip1.SetToolTip(Me.rb1, "Der Tageskurs bezieht sich auf das Datum, das Sie unter <Datum> eingegeben haben.")
            Me.ToolTip1.SetToolTip(Me.rb2, "Der Monatsmittelkurs ist der errechnete Durchschnittskurs des Monats, den Sie unter <Datum> eingegeben haben.")
            Me.ToolTip1.SetToolTip(Me.rb3, "Der aktuellste Kurs wird aus der Datenbank geladen und das Datum angezeigt." & vbCr & "Ggf. aktualisieren Sie die Kurse durch drücken des Buttons <aktuelle Kurse downloaden>")
            Me.ToolTip1.SetToolTip(Me.WDAt, "Die Berechnungen beziehen sich jeweils auf das hier eingegebene Datum.")
            m_Zip = New C1ZipFile

            Me.HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Währungsrechner.chm"
            Dim ObjDirInfo As DirectoryInfo
            ' Ensures the app data folder exists so the downloads have a target directory.
            If File.Exists(appdatapath) = True Then
            Else
                ObjDirInfo = New DirectoryInfo(appdatapath)
                ObjDirInfo.Create()
            End If
            ' Column 0 is hidden, 1 and 4 hold amounts with five decimals, 2 and 5 hold currency
            ' names, and 3 holds the "=" sign.
            With Me.fg
                .Cols(3).TextAlign = TextAlignEnum.CenterCenter
                .Rows(0).TextAlign = TextAlignEnum.CenterCenter
                .Cols(0).Width = 0
                .Cols(2).Width = 150
                .Cols(5).Width = 150
                .Cols(1).Width = 100
                .Cols(4).Width = 100
                .Cols(3).Width = 20
                .Width = 545
                .Cols(1).Format = "##,##0.00000"
                .Cols(4).Format = "##,##0.00000"
                .Select(0, 0, 0, 0)
            End With
            ' neu resets the inputs and hides the results. Kurse_laden then loads the stored
            ' rates, and through rb3 this sets WDAt and LK.
            neu()
            Kurse_laden()
        Catch Ex As Exception
            MsgBox("Fehler: " & Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the results and disables print, PDF and Excel output. Called by neu and when a rate
    ''' lookup returns 0.
    ''' </summary>
    Private Sub ausblenden()
        ' Den Panel verstecken
        Try
            Me.GroupBox1.Visible = False
            Me.p.Enabled = False
            Me.DruckenToolStripMenuItem1.Enabled = False
            Me.Export.Enabled = False
            Me.ToolStripExcel.Enabled = False
        Catch Ex As Exception
            MsgBox("Fehler: " & Ex.Message)
        End Try
    End Sub
    Private Sub einblenden()
        ' Den Panel einblenden
        Try
            Me.GroupBox1.Visible = True
            Me.p.Enabled = True
            Me.DruckenToolStripMenuItem1.Enabled = True
            Me.Export.Enabled = True
            Me.ToolStripExcel.Enabled = True
        Catch Ex As Exception
            MsgBox("Fehler: " & Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the amount to 1 and the currency pair to the first two entries.
    ''' </summary>
    Private Sub neu()
        Try
            Me.Betrag.Value = 1
            Me.combo1.SelectedIndex = 0 'Euro
            Me.combo2.SelectedIndex = 1 'USD

            ausblenden()
        Catch Ex As Exception
            MsgBox("Fehler: " & Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the zipped CSV history, extracts the CSV entry and hands CPath to the shell. A bad
    ''' archive stops before extraction.
    ''' </summary>
    Private Sub csv_Datei_downloaden()

        Try
            Dim client As New WebClient
            client.DownloadFile(Ladepfad, Zielpfad)
            Try
                m_Zip.Open(Zielpfad)
            Catch
                MessageBox.Show("Invalid ZIP file, please try again.", "C1Zip")
                Exit Sub
            End Try
            m_Zip.Entries.Extract("eurofxref-hist.csv")
            ' Opens the CSV with the program associated with that file type.
            Process.Start(CPath)
        Catch Ex As Exception

            MessageBox.Show(Ex.Message.ToString, "Info")

        End Try

    End Sub


    ''' <summary>
    ''' On start, loads the rate text saved by an earlier Kurse_Downloaden. If the file is missing
    ''' or unreadable, only the warning text is shown.
    ''' </summary>
    Private Sub Kurse_laden()
        Try
            Me.RT.LoadFile(ZielpfadB)
            ' Checking rb3 raises rb3_CheckedChanged, which reads the latest date from RT into
            ' WDAt and LK.
            Me.rb3.Checked = True
            Me.TTs.Text = ""
            Me.TTs.BackColor = Color.Empty
        Catch
            Me.TTs.BackColor = Color.FromArgb(255, 160, 122)
            Me.TTs.Text = "Keine Kurse vorhanden - Drücken Sie den Button 'aktuelle Kurse downloaden'."

        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Switching to rb1 first makes the later rb3.Checked = True a real change, so
        ' rb3_CheckedChanged runs again and picks up the new date.
        Me.rb1.Checked = True

        Kurse_Downloaden()
    End Sub

    Private Sub Kurse_Downloaden()

        ' Content enthält den Inhalt der Datei
        Dim Filename As String
        Dim Url As String
        Dim ZP As String
        Me.Cursor = Cursors.WaitCursor
        Url = Me.LadepfadB
        ZP = Me.ZielpfadB
        ' Success is judged below by whether the target file exists, not by the returned value.
        Filename = Download(Url, ZP)

        ' Wenn der Content entsprechend gefüllt ist
        ' Benutze diesen Inhalt sinnvoll
        Try
            If File.Exists(ZP) = True Then
                Me.Content = OpenFileContent(ZP)
                If Me.Content IsNot String.Empty Then
                    Me.RT.Text = Me.Content
                    ' Rewrites the file in RT's own save format, so the file Kurse_laden loads at
                    ' the next start is one RT itself wrote.
                    Me.RT.SaveFile(ZP)
                    Me.rb3.Checked = True
                End If

            End If
        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString, "Info")
        End Try

        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Only WebException and UriFormatException are caught and shown. Any other exception
    ''' propagates to the caller.
    ''' </summary>
    Private Function Download(ByVal Url As String, ByVal Filename As String) As String
        Try
            Dim objClient As WebClient = New WebClient()
            objClient.DownloadFile(Url, Filename)
        Catch ex1 As System.Net.WebException

            MessageBox.Show(ex1.Message.ToString, "Info")
        Catch ex2 As System.UriFormatException

            MessageBox.Show(ex2.Message.ToString, "Info")

        End Try

        Return String.Empty
    End Function


    ''' <summary>
    ''' Returns the whole file text. After showing an error it returns String.Empty instead.
    ''' </summary>
    Private Function OpenFileContent(ByVal Filename As String) As String

        Try
            Dim sr As StreamReader = New StreamReader(Filename)
            Dim Content As String = sr.ReadToEnd()
            sr.Close()
            Return Content
        Catch ex2 As IOException
            MessageBox.Show(ex2.Message.ToString, "Info")
        Catch ex3 As Exception
            MessageBox.Show(ex3.Message.ToString, "Info")
        End Try

        Return String.Empty
    End Function

    ''' <summary>
    ''' wt is a three-letter code taken from the combo text. The rate is returned through
    ''' Wechselkurs, and any failure sets it to 0.
    ''' </summary>
    Private Sub Tageskurs_finden(ByVal wt As String, ByRef Wechselkurs As Double)
        Try


            Dim sw1, sw2, sw3, sw4 As Integer
            sw1 = -1 : sw2 = -1 : sw3 = -1 : sw4 = -1
            Dim wk As String
            Dim rs, datum As String

            datum = RT.Text

            Dim i As Integer = 0
            Dim dat As Date = CDate(Me.WDAt.Text)
            ' Steps back one day at a time, at most 10 tries, to reach the nearest earlier day
            ' that has rates. If none of the 10 days is found, sw1 stays -1, the IndexOf below
            ' throws, and the caught error sets Wechselkurs to 0.
            Do
                i = i + 1
                ' Builds the key as year-month-day with leading zeros; for example, month 3 and
                ' day 5 give "-03-05".
                wk = Year(dat)
                If Month(dat) < 10 Then
                    wk = wk & "-0" & Month(dat)
                Else
                    wk = wk & "-" & Month(dat)
                End If
                If dat.Day < 10 Then
                    wk = wk & "-0" & dat.Day
                Else
                    wk = wk & "-" & dat.Day
                End If

                sw1 = datum.IndexOf(wk)
                If sw1 <> -1 Then
                    Exit Do
                End If

                dat = DateAdd(DateInterval.Day, -1, dat)
            Loop Until sw1 <> -1 Or i = 10

            ' If the search had to step back, WDAt is moved to the day found and a yellow notice
            ' names that day.
            If dat <> WDAt.Value Then
                WDAt.Value = dat
                Me.TTs.BackColor = Color.Yellow
                Me.TTs.Text = "Für den Tag liegen keine Kurse vor. Daher wurden die Kurse vom " & dat & " herangezogen"

            ElseIf Me.TTs.BackColor <> Color.Yellow Then
                Me.TTs.BackColor = Color.Empty
                Me.TTs.Text = ""


            End If


            sw1 = sw1

            ' Scans forward from the date: first the currency code, then the next "rate=", then
            ' the next "/".
            sw2 = datum.IndexOf(wt, sw1)

            sw3 = datum.IndexOf("rate=", sw2)

            sw3 = sw3

            sw4 = datum.IndexOf("/", sw3)

            sw4 = sw4

            ' The value starts one character after "rate=" and ends one character before "/". For
            ' example, with sw3 = 100 and sw4 = 113, it reads 6 characters starting at 106.
            rs = datum.Substring(sw3 + 6, sw4 - (sw3 + 7))
            ' CDbl parses with the current culture, so the point is swapped for a comma to suit a
            ' comma-decimal culture.
            rs = rs.Replace(".", ",")
            Wechselkurs = CDbl(rs)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
            Wechselkurs = 0

        End Try
    End Sub
    ''' <summary>
    ''' Averages the daily rates of wt over the month of WDAt, from day 1 up to LK. The average goes
    ''' to Wechselkurs, and any failure sets it to 0.
    ''' </summary>
    Private Sub Monatskurs_finden(ByVal wt As String, ByRef Wechselkurs As Double)
        Try
            Dim w1, w2, w3, w4 As Integer
            w1 = -1 : w2 = -1 : w3 = -1 : w4 = -1
            Dim rs, datum, monat_d, monat_n As String

            datum = Me.RT.Text
            Dim Summe As Double = 0
            Dim anzahl As Integer = 0
            Dim i_monat As Integer = 0
            ' The text is built in day.month.year order for the first of the month, and CDate
            ' reads it with the current culture.
            Dim dat As Date = CDate(Trim("01." & Month(CDate(Me.WDAt.Value)) & "." & Year(CDate(Me.WDAt.Value))))
            Wechselkurs = 0

            Do
                i_monat = i_monat + 1
                monat_d = Year(dat)
                monat_n = Month(dat)
                If Month(dat) < 10 Then
                    monat_d = monat_d & "-0" & Month(dat)
                Else
                    monat_d = monat_d & "-" & Month(dat)
                End If
                If dat.Day < 10 Then
                    monat_d = monat_d & "-0" & dat.Day
                Else
                    monat_d = monat_d & "-" & dat.Day
                End If
                w1 = datum.IndexOf(monat_d)
                If w1 <> -1 Then
                Else
                    ' Days without an entry are skipped while the date stays in the same month.
                    dat = DateAdd(DateInterval.Day, 1, dat)
                    If w1 = -1 And Month(dat) = CDbl(monat_n) Then
                        Continue Do
                    End If
                End If

                ' Reached when the skip has stepped into the next month, so no further entries of
                ' this month remain.
                If Month(dat) <> CDbl(monat_n) Then
                    Exit Do
                End If

                w1 = w1

                w2 = datum.IndexOf(wt, w1)

                w3 = datum.IndexOf("rate=", w2)

                w3 = w3

                w4 = datum.IndexOf("/", w3)

                w4 = w4

                rs = datum.Substring(w3 + 6, w4 - (w3 + 7))
                rs = rs.Replace(".", ",")

                Summe = Summe + CDbl(rs)

                anzahl = anzahl + 1
                dat = DateAdd(DateInterval.Day, 1, dat)
                ' Running average after each day: rates 1.10, 1.12 and 1.14 give 3.36 / 3 = 1.12.
                Wechselkurs = Summe / anzahl

                ' Stops at the end of the month, or past LK, the last date held in the data.
                If Month(dat) <> CDbl(monat_n) Or dat > Me.LK.Value Then
                    Exit Do
                End If


            Loop
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
            Wechselkurs = 0

        End Try
    End Sub

    ''' <summary>
    ''' Takes the date of the first "Cube time=" entry in RT. Any failure leaves WDAt and LK
    ''' unchanged without a message.
    ''' </summary>
    Private Sub Datum_Datenbank_finden()
        Try
            Dim sw1, sw2, sw2a, sw3 As Integer
            Dim a, datum As String
            sw1 = -1 : sw2 = -1 : sw3 = -1

            datum = Me.RT.Text

            sw1 = datum.IndexOf("Cube time=")

            ' Skips the 10 characters of "Cube time=" plus one more and keeps the next 10
            ' characters in year-month-day form.
            a = Trim(datum.Substring(sw1 + 11, 10))

            ' Reorders the parts to day.month.year for CDate.
            Datenbank_Datum = CDate(a.Substring(8, 2) & "." & a.Substring(5, 2) & "." & a.Substring(0, 4))

            Me.WDAt.Value = Datenbank_Datum

            ' LK is the upper bound that datcheck and Monatskurs_finden compare against.
            Me.LK.Value = Datenbank_Datum

        Catch
        End Try
    End Sub

    Private Sub rb3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb3.CheckedChanged
        Try

            Datum_Datenbank_finden()
            ' In rb3 mode the date comes from the data, so WDAt is locked.
            Me.WDAt.Enabled = False
            TTs.Text = "" : TTs.BackColor = Color.Empty
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub
    Private Sub rb1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged
        Me.WDAt.Enabled = True
    End Sub

    Private Sub rb2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb2.CheckedChanged
        Me.WDAt.Enabled = True
    End Sub

    ''' <summary>
    ''' The result depends on datcheck running first: it clears the notice, sets datok and clamps
    ''' WDAt to LK.
    ''' </summary>
    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try

            Me.combo1.Focus()
            datcheck()
            If datok = False Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            Me.fg.Select(0, 0, 0, 0)
            ' An empty amount is treated as 1.
            If Me.Betrag.Text = "" Then Me.Betrag.Value = 1
            'Ergebnis
            Dim wkurz As String = combo1.Text.Substring(0, 3)
            ' The entry at index 0 is the base currency and gets rate 1 without a lookup.
            If combo1.SelectedIndex = 0 Then
                Kurs_1 = 1
            ElseIf Me.rb2.Checked = False Then
                Tageskurs_finden(wkurz, Kurs_1)
            Else
                Monatskurs_finden(wkurz, Kurs_1)

            End If

            wkurz = combo2.Text.Substring(0, 3)
            If combo2.SelectedIndex = 0 Then
                Kurs_2 = 1
            ElseIf Me.rb2.Checked = False Then
                Tageskurs_finden(wkurz, Kurs_2)

            Else
                Monatskurs_finden(wkurz, Kurs_2)
            End If
            ' Both finders return 0 on failure. In that case the results are hidden rather than
            ' divided by zero.
            If Kurs_1 = 0 Or Kurs_2 = 0 Then
                ausblenden()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Row 2 shows one unit of combo1, row 1 the entered amount, and row 3 one unit of
            ' combo2 converted back.
            Me.fg(2, 1) = 1
            Me.fg(2, 2) = Me.combo1.Text
            Me.fg(2, 3) = "="
            ' For example, Kurs_1 = 1.1 and Kurs_2 = 0.85 give 1 / 1.1 * 0.85 ≈ 0.77273.
            Me.fg(2, 4) = 1 / Kurs_1 * Kurs_2
            Me.fg(2, 5) = Me.combo2.Text

            Me.fg(1, 1) = Me.Betrag.Value
            Me.fg(1, 2) = Me.combo1.Text
            Me.fg(1, 3) = "="
            ' With the base as combo1 (Kurs_1 = 1) and Kurs_2 = 1.1, an amount of 100 gives 110.
            Me.fg(1, 4) = Betrag.Value * (1 / Kurs_1) * Kurs_2
            Me.fg(1, 5) = Me.combo2.Text
            Me.fg(3, 1) = 1
            Me.fg(3, 2) = Me.combo2.Text
            Me.fg(3, 3) = "="
            Me.fg(3, 4) = 1 / Kurs_2 * Kurs_1
            Me.fg(3, 5) = Me.combo1.Text

            einblenden()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Swaps the two currencies, using the form field i as the temporary holder.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            i = Me.combo1.SelectedIndex
            Me.combo1.SelectedIndex = Me.combo2.SelectedIndex
            Me.combo2.SelectedIndex = i
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Sets datok to True only when rates are loaded and WDAt is not later than LK.
    ''' </summary>
    Private Sub datcheck()
        Try

            datok = False
            ' An empty LK text is taken to mean no rates have been loaded.
            If LK.Text <> "" Then
                If Me.WDAt.Value > Me.LK.Value Then
                    ' A later date is clamped to LK, but the calculation still stops so the user
                    ' sees the notice.
                    Me.WDAt.Value = Me.LK.Value
                    Me.TTs.BackColor = Color.FromArgb(255, 160, 122)
                    Me.TTs.Text = "Das Datum ist größer als das letzte Datenbankdatum. Ggf. aktuelle Kurse downloaden."
                    datok = False
                    Exit Sub
                End If
            Else
                Me.TTs.BackColor = Color.FromArgb(255, 160, 122)
                Me.TTs.Text = "Keine Kurse vorhanden - Drücken Sie den Button 'aktuelle Kurse downloaden'."
                datok = False
                Exit Sub
            End If
            datok = True
            Me.TTs.Text = ""
            Me.TTs.BackColor = Color.Empty
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub


    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        neu()
    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        neu()
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click

        Kurse_Downloaden()
    End Sub


    ''' <summary>
    ''' Writes the grid to PDF through FlexPdfCreator, after marking rows and columns in UserData.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Export.Click
        Try
            Me.TTs.BackColor = Color.Empty
            Me.fg.Select(0, 0, 0, 0)

            Me.Cursor = Cursors.WaitCursor


            Dim c, r, spalten As Integer
            Dim PDF As FlexPdfCreator

            Dim vert As Integer = 40
            spalten = fg.Cols.Count
            ' Rows whose index is a multiple of vert (40) get "*". All other rows get Nothing.
            For r = fg.Rows.Fixed To fg.Rows.Count - 1
                fg.Rows(r).UserData = IIf(r Mod vert = 0, "*", Nothing)

            Next
            ' c stays below spalten, so c Mod spalten is 0 only for column 0.
            For c = fg.Cols.Fixed To fg.Cols.Count - 1
                fg.Cols(c).UserData = IIf(c Mod spalten = 0, "*", Nothing)

            Next

            ' Sets docname before it is passed to the PDF creator.
            Druckformatierung()

            PDF = New FlexPdfCreator(fg, docname)
            PDF.Save(0)
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub


    Private Sub drucken()
        Try


            ' Uses the grid's own print document and preview dialog, opened maximized, with a left
            ' margin of 50 and a bottom margin of 180.
            Dim PD As PrintDocument = fg.PrintParameters.PrintDocument
            Dim frm As Form = fg.PrintParameters.PrintPreviewDialog
            frm.Text = "Währungskurse"
            frm.StartPosition = FormStartPosition.Manual
            frm.WindowState = FormWindowState.Maximized
            fg.Select(0, 0, 0, 0)
            fg.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            With PD.DefaultPageSettings
                .Margins.Left = 50
                .Margins.Bottom = 180
                .Landscape = False

            End With
            ' Kopfzeile and Fußzeile are shared with the Excel export, so each caller sets them
            ' right before use.
            Kopfzeile = docname
            fg.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Builds the title from the selected mode and WDAt, and a footer holding today's date in short
    ''' format.
    ''' </summary>
    Private Sub Druckformatierung()
        Try
            Dim DateString As String
            If rb1.Checked = True Then
                DateString = "Tageskurs per " + WDAt.Value

            ElseIf rb2.Checked = True Then
                DateString = "Monatsmittelkurs : " & Month(WDAt.Value) & "/" & Year(WDAt.Value)

            ElseIf rb3.Checked = True Then
                DateString = "Letzter Tageskurs per " + WDAt.Value
            End If

            docname = "Währungskurs: " & DateString
            ' The footer is a line feed followed by today's short date.
            Fußzeile = vbLf & Format(DateTime.Now, "d")
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub

    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        Druckformatierung()
        drucken()
    End Sub

    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            Druckformatierung()
            Fußzeile = ""
            ' Replaces the print footer with the Excel footer codes before exporting.
            Fußzeile = Fußzeile & vbCr & "&D&RSeite: &P/&N"
            Kopfzeile = docname
            ExcelExport1.Excel_Export(fg, Excel_Speicherort, False)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub

    Private Sub AlleHistorischenWechselkurseDownlaodenUndAlsExcelTabelleAnzeigenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlleHistorischenWechselkurseDownlaodenUndAlsExcelTabelleAnzeigenToolStripMenuItem.Click

        csv_Datei_downloaden()


    End Sub

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' Selects from Home to End in the focused field and then cuts, so the whole line is
        ' affected, not just a selection.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})") 'Shift Markiert von home bis end
        SendKeys.Send("^(X)")
    End Sub

    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})") 'Shift Markiert von home bis end
        SendKeys.Send("^(C)")
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        ' Because the whole line is selected first, pasting replaces the entire content of the
        ' field.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})") 'Shift Markiert von home bis end
        SendKeys.Send("^(V)")
    End Sub


    Private Sub DruckenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem1.Click
        Druckformatierung()
        drucken()
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Sending F1 lets HelpProvider1 open the help file set in Form1_Load.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub

    ''' <summary>
    ''' End stops the program at once, without raising the form's closing events.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        End
    End Sub
End Class
