' Calculates the fee for a binding-information request from an entered object value. It looks the
' value up in a value-to-fee table shown in the fg grid, and it prints or exports that grid.
' Typing in Wert or changing Combo1 runs rechnen, which adjusts the value into the field x, sets
' obergrenz and then rebuilds the grid with tabelle_2013 (Combo1 index 0) or tabelle (other
' indices). The table builders read x and obergrenz, reuse the fields i and j as row cursors,
' write the formatted fee into Label3 and show GroupBox3 once Wert holds text. Printing, the PDF
' export and the Excel export all call Druckformatierung first so that docname and Fußzeile are
' set.
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Public Class Form1

    ''' <summary>
    ''' Placed in the left section of the Excel footer by ToolStripExcel_Click.
    ''' </summary>
    Dim Dateiname As String
    Dim intervz, intervt, zahlart As Integer
    ''' <summary>
    ''' i and j are shared row cursors: the table builders leave i on the last row written or
    ''' scanned and j on the row whose fee is shown and selected.
    ''' </summary>
    Dim z, i, j As Integer
    ''' <summary>
    ''' Value the table must reach; above 500000 the builders append rows until column 1 reaches it,
    ''' and rechnen sets it to the capped value or back to 500000.
    ''' </summary>
    Dim obergrenz As Single
    ''' <summary>
    ''' Uncapped entered value, kept only to tell whether the input exceeded 30 million after x has
    ''' been capped.
    ''' </summary>
    Dim w As Single
    ''' <summary>
    ''' Effective object value for the lookup after capping and the minimum rules; it stays zero
    ''' until rechnen first runs, and the builders then leave the selection on the header.
    ''' </summary>
    Dim x As Double

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The whole setup runs inside a Try with an empty Catch, so any failure silently skips the
        ' remaining setup steps.
        Try
            'Fehlermeldung bei geschütztem Pfad iW Vista und Windows7
            If System.IO.File.Exists(appdatapath) <> True Then
                ' File.Exists is false for a directory path, so this branch runs on each start;
                ' DirectoryInfo.Create does nothing when the directory already exists.
                Dim objDir As New System.IO.DirectoryInfo(appdatapath)
                objDir.Create()
            End If

            'Defaultwertzuweisung
            w = 0.0F
            ' HilfeToolStripMenuItem1 reaches this help file by sending F1.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\H1.chm"
            'Ergebnisfeld unsichtbar machen
            Label3.Text = ""
            ' Lets Form1_Keydown see Enter before the focused control does.
            KeyPreview = True
            Me.Location = New Point(0, 0)
            fg.AllowEditing = False

            ToolTip1.Active = True
            ToolTip1.AutomaticDelay = 0
            ' An AutoPopDelay of 32000 ms keeps the long tooltip texts visible for about half a
            ' minute.
            ToolTip1.AutoPopDelay = 32000
            ToolTip1.InitialDelay = 100
            ToolTip1.ReshowDelay = 100

            ToolTip1.SetToolTip(fg, "Werte über 500.000 werden rechnerisch hergeleitet. Der Maximalwert beträgt € 30 Mio")
            ToolTip1.SetToolTip(Wert, "Die Gebühren werden nach dem Wert berechnet, den die verbindliche Auskunft für den Antragsteller hat (Gegenstandswert). Der Antragsteller soll den Gegenstandswert und die für seine Bestimmung erheblichen Umstände in seinem Antrag auf Erteilung einer verbindlichen Auskunft darlegen. Die Finanzbehörde soll der Gebührenfestsetzung den vom Antragsteller erklärten Gegenstandswert zugrunde legen, soweit dies nicht zu einem offensichtlich unzutreffenden Ergebnis führt.")
            ToolTip1.SetToolTip(Combo1, "Bei Anträgen auf verbindliche Auskunft, die nach dem 04.11.2011 eingehen, fällt bei Gegenstandswerten von weniger als 10.000 € keine Gebühr an.")

            'Servicetabelle aufrufen
            Combo1.SelectedIndex = 0
            ' The base table ends at 500000, so the tabelle_2013 call below builds it without
            ' extension rows.
            obergrenz = 500000
            ' The result group stays hidden until Wert holds text.
            GroupBox3.Visible = False
            tabelle_2013()

            ' Info ausblenden
            TSL.Text = ""
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' With KeyPreview on, Enter anywhere on the form moves focus to the next control like Tab, and
    ''' it is marked handled so the control does not also process it.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the table used for Combo1 indices other than 0: 47 fixed steps from 300 to 500000
    ''' with fees from 25 to 2956, extended by 50000 and 150 per row above 500000. It then finds the
    ''' row for x and writes its fee to Label3; for example, x = 12000 stops at row 18 (13000) with
    ''' a fee of 219.
    ''' </summary>
    Private Sub tabelle()
        Try
            'Ergebnisfeld unsichtbar machen
            Label3.Text = ""

            'Tabelle ausfüllen
            fg.Rows.Count = 100
            fg.Width = 265
            fg(0, 1) = "Gegenstandswert  €"
            fg(0, 2) = "Gebühr  €"
            fg.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            fg.Select(0, 0, 0, 0)
            fg.Cols(1).Format = "##,##0.00"
            fg.Cols(2).Format = "##,##0.00"
            ' Column 0 is hidden by a zero width, so only value and fee show.
            fg.Cols(0).Width = 0
            fg.Cols(1).Width = 120
            fg.Cols(2).Width = 120

            fg(1, 1) = 300
            fg(2, 1) = 600
            fg(3, 1) = 900
            fg(4, 1) = 1200
            fg(5, 1) = 1500
            fg(6, 1) = 2000
            fg(7, 1) = 2500
            fg(8, 1) = 3000
            fg(9, 1) = 3500
            fg(10, 1) = 4000
            fg(11, 1) = 4500
            fg(12, 1) = 5000
            fg(13, 1) = 6000
            fg(14, 1) = 7000
            fg(15, 1) = 8000
            fg(16, 1) = 9000
            fg(17, 1) = 10000
            fg(18, 1) = 13000
            fg(19, 1) = 16000
            fg(20, 1) = 19000
            fg(21, 1) = 22000
            fg(22, 1) = 25000
            fg(23, 1) = 30000
            fg(24, 1) = 35000
            fg(25, 1) = 40000
            fg(26, 1) = 45000
            fg(27, 1) = 50000
            fg(28, 1) = 65000
            fg(29, 1) = 80000
            fg(30, 1) = 95000
            fg(31, 1) = 110000
            fg(32, 1) = 125000
            fg(33, 1) = 140000
            fg(34, 1) = 155000
            fg(35, 1) = 170000
            fg(36, 1) = 185000
            fg(37, 1) = 200000
            fg(38, 1) = 230000
            fg(39, 1) = 260000
            fg(40, 1) = 290000
            fg(41, 1) = 320000
            fg(42, 1) = 350000
            fg(43, 1) = 380000
            fg(44, 1) = 410000
            fg(45, 1) = 440000
            fg(46, 1) = 470000
            fg(47, 1) = 500000

            fg(1, 2) = 25
            fg(2, 2) = 35
            fg(3, 2) = 45
            fg(4, 2) = 55
            fg(5, 2) = 65
            fg(6, 2) = 73
            fg(7, 2) = 81
            fg(8, 2) = 89
            fg(9, 2) = 97
            fg(10, 2) = 105
            fg(11, 2) = 113
            fg(12, 2) = 121
            fg(13, 2) = 136
            fg(14, 2) = 151
            fg(15, 2) = 166
            fg(16, 2) = 181
            fg(17, 2) = 196
            fg(18, 2) = 219
            fg(19, 2) = 242
            fg(20, 2) = 265
            fg(21, 2) = 288
            fg(22, 2) = 311
            fg(23, 2) = 340
            fg(24, 2) = 369
            fg(25, 2) = 398
            fg(26, 2) = 427
            fg(27, 2) = 456
            fg(28, 2) = 556
            fg(29, 2) = 656
            fg(30, 2) = 756
            fg(31, 2) = 856
            fg(32, 2) = 956
            fg(33, 2) = 1056
            fg(34, 2) = 1156
            fg(35, 2) = 1256
            fg(36, 2) = 1356
            fg(37, 2) = 1456
            fg(38, 2) = 1606
            fg(39, 2) = 1756
            fg(40, 2) = 1906
            fg(41, 2) = 2056
            fg(42, 2) = 2206
            fg(43, 2) = 2356
            fg(44, 2) = 2506
            fg(45, 2) = 2656
            fg(46, 2) = 2806
            fg(47, 2) = 2956

            'Bei übergebenem Wert > 500000 die bestehende Tabelle erweitern.
            'Die Grenzen bleiben gewahrt
            i = 47
            ' Example: obergrenz 620000 appends 550000/3106, 600000/3256 and 650000/3406, then
            ' stops at row 50 because 650000 is not below 620000, giving a fee of 3406.
            If obergrenz > 500000 Then
                Do

                    'Zeilenanpassung
                    If i + 3 >= fg.Rows.Count Then
                        ' Adds 1000 rows whenever the write position comes within three rows of
                        ' the end; for example, at i = 97 the grid grows to 1097 rows. At the
                        ' 30-million cap the loop adds 590 rows and ends with a fee of 91456.
                        fg.Rows.Count = i + 1000
                    End If

                    i += 1
                    fg(i, 1) = fg(i - 1, 1) + 50000
                    fg(i, 2) = fg(i - 1, 2) + 150
                Loop While fg(i, 1) < obergrenz

                ' The matching row is the last one appended, and the grid is then trimmed to one
                ' spare row after it.
                j = i
                If Wert.Text <> "" Then Label3.Text = fg(j, 2)
                fg.Rows.Count = i + 2
            Else
                'Zeilenanpassung
                fg.Rows.Count = i + 2
                ' Linear scan for the first fixed row whose value is not below x, so values round
                ' up to the next table step; on this branch obergrenz is at most 500000.
                i = 1
                Do
                    If fg(i, 1) >= x Then
                        j = i
                        If Wert.Text <> "" Then Label3.Text = fg(j, 2)
                        Exit Do
                    End If
                    i += 1
                Loop Until i > 47
            End If

            ' Replaces the raw fee from the lookup with the currency-formatted text.
            If Wert.Text <> "" Then Label3.Text = Format(fg(j, 2), "###,#0.00 €")

            Dim xw As Single
            If Len(Wert.Text) > 0 Then
                xw = CSng(Wert.Text)
            Else : xw = 0 : End If
            ' Reads the raw input rather than x because rechnen lifts values under 10000 to 5000.
            ' For Combo1 indices other than 2 the fee is then forced to zero; for example, input
            ' 8000 looks up the 5000 row but shows a zero fee.
            If Combo1.SelectedIndex <> 2 And xw < 10000 Then _
            Label3.Text = Format(0, "###,#0.00 €")

            'Cursor in Tabelle positionieren
            If x = 0 Then
                fg.Select(0, 0, 0, 0)
            Else : fg.Select(j, 1, j, 2)
            End If

            If Wert.Text <> "" Then GroupBox3.Visible = True
            ' Cuts the grid back to the header plus the 47 fixed rows; extension rows served only
            ' the lookup, whose fee Label3 already holds.
            fg.Rows.Count = 48

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Same build-and-lookup as tabelle, using the table for Combo1 index 0: 42 steps from 500 to
    ''' 500000 with fees from 35 to 3536, and 180 added per 50000 above that. For example, x = 12000
    ''' stops at row 13 (13000) with a fee of 267.
    ''' </summary>
    Private Sub tabelle_2013()
        Try
            'Ergebnisfeld unsichtbar machen
            Label3.Text = ""

            'Tabelle ausfüllen
            fg.Rows.Count = 100
            fg.Width = 265
            fg(0, 1) = "Gegenstandswert  €"
            fg(0, 2) = "Gebühr  €"
            fg.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            fg.Select(0, 0, 0, 0)
            fg.Cols(1).Format = "##,##0.00"
            fg.Cols(2).Format = "##,##0.00"
            fg.Cols(0).Width = 0
            fg.Cols(1).Width = 120
            fg.Cols(2).Width = 120


            fg(1, 1) = 500
            fg(2, 1) = 1000
            fg(3, 1) = 1500
            fg(4, 1) = 2000
            fg(5, 1) = 3000
            fg(6, 1) = 4000
            fg(7, 1) = 5000
            fg(8, 1) = 6000
            fg(9, 1) = 7000
            fg(10, 1) = 8000
            fg(11, 1) = 9000
            fg(12, 1) = 10000
            fg(13, 1) = 13000
            fg(14, 1) = 16000
            fg(15, 1) = 19000
            fg(16, 1) = 22000
            fg(17, 1) = 25000
            fg(18, 1) = 30000
            fg(19, 1) = 35000
            fg(20, 1) = 40000
            fg(21, 1) = 45000
            fg(22, 1) = 50000
            fg(23, 1) = 65000
            fg(24, 1) = 80000
            fg(25, 1) = 95000
            fg(26, 1) = 110000
            fg(27, 1) = 125000
            fg(28, 1) = 140000
            fg(29, 1) = 155000
            fg(30, 1) = 170000
            fg(31, 1) = 185000
            fg(32, 1) = 200000
            fg(33, 1) = 230000
            fg(34, 1) = 260000
            fg(35, 1) = 290000
            fg(36, 1) = 320000
            fg(37, 1) = 350000
            fg(38, 1) = 380000
            fg(39, 1) = 410000
            fg(40, 1) = 440000
            fg(41, 1) = 470000
            fg(42, 1) = 500000

            fg(1, 2) = 35
            fg(2, 2) = 53
            fg(3, 2) = 71
            fg(4, 2) = 89
            fg(5, 2) = 108
            fg(6, 2) = 127
            fg(7, 2) = 146
            fg(8, 2) = 165
            fg(9, 2) = 184
            fg(10, 2) = 203
            fg(11, 2) = 222
            fg(12, 2) = 241
            fg(13, 2) = 267
            fg(14, 2) = 293
            fg(15, 2) = 319
            fg(16, 2) = 345
            fg(17, 2) = 371
            fg(18, 2) = 406
            fg(19, 2) = 441
            fg(20, 2) = 476
            fg(21, 2) = 511
            fg(22, 2) = 546
            fg(23, 2) = 666
            fg(24, 2) = 786
            fg(25, 2) = 906
            fg(26, 2) = 1026
            fg(27, 2) = 1146
            fg(28, 2) = 1266
            fg(29, 2) = 1386
            fg(30, 2) = 1506
            fg(31, 2) = 1626
            fg(32, 2) = 1746
            fg(33, 2) = 1925
            fg(34, 2) = 2104
            fg(35, 2) = 2283
            fg(36, 2) = 2462
            fg(37, 2) = 2641
            fg(38, 2) = 2820
            fg(39, 2) = 2999
            fg(40, 2) = 3178
            fg(41, 2) = 3357
            fg(42, 2) = 3536

            'Bei übergebenem Wert > 500000 die bestehende Tabelle erweitern.
            'Die Grenzen bleiben gewahrt
            i = 42
            ' Example: obergrenz 620000 appends 550000/3716, 600000/3896 and 650000/4076 at rows
            ' 43 to 45, so j = 45 and the fee is 4076; at the 30-million cap the loop ends on row
            ' 632 with a fee of 109736.
            If obergrenz > 500000 Then
                Do

                    'Zeilenanpassung
                    If i + 3 >= fg.Rows.Count Then
                        fg.Rows.Count = i + 1000
                    End If

                    i = i + 1
                    fg(i, 1) = fg(i - 1, 1) + 50000 'Dieser Tabellenwert muss anfangs angepasst werden
                    fg(i, 2) = fg(i - 1, 2) + 180  'Dieser Tabellenwert muss anfangs angepasst werden
                Loop While fg(i, 1) < obergrenz

                j = i
                If Wert.Text <> "" Then Label3.Text = fg(j, 2)
                fg.Rows.Count = i + 2
            Else
                'Zeilenanpassung
                fg.Rows.Count = i + 2
                ' Same round-up scan as in tabelle, limited to the 42 fixed rows.
                i = 1
                Do
                    If fg(i, 1) >= x Then
                        j = i
                        If Wert.Text <> "" Then Label3.Text = fg(j, 2)
                        Exit Do
                    End If
                    i = i + 1
                Loop Until i > 42
            End If

            If Wert.Text <> "" Then Label3.Text = Format(fg(j, 2), "###,#0.00 €")

            Dim xw As Single
            If Len(Wert.Text) > 0 Then
                xw = CSng(Wert.Text)
            Else : xw = 0 : End If
            ' Zero fee for inputs under 10000 unless the Combo1 index is 2; for example, 8000
            ' looks up the 5000 row (146) but shows zero.
            If Combo1.SelectedIndex <> 2 And xw < 10000 Then Label3.Text = Format(0, "###,#0.00 €")

            'Cursor in Tabelle positionieren
            If x = 0 Then
                fg.Select(0, 0, 0, 0)
            Else : fg.Select(j, 1, j, 2)
            End If
            If Wert.Text <> "" Then GroupBox3.Visible = True
            ' Keeps the header plus the 42 fixed rows visible.
            fg.Rows.Count = 43

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' End stops the application at once instead of closing the form.
    ''' </summary>
    Private Sub EndeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndeToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' Sending F1 lets HelpProvider1 open the help file set in Form1_Load.
    ''' </summary>
    Private Sub HilfeToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem1.Click
        ' Help
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub
    ''' <summary>
    ''' Undo applies only to text boxes; other focused controls ignore the command.
    ''' </summary>
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Rückgängig
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    ''' <summary>
    ''' Home and then Shift+End select the whole current line of the focused control before Ctrl+X,
    ''' so the command acts on that line rather than on any existing selection.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        'Ausschneiden
        System.Windows.Forms.SendKeys.Send("{home}")
        System.Windows.Forms.SendKeys.Send("+({end})")
        System.Windows.Forms.SendKeys.Send("^(X)")
    End Sub
    ''' <summary>
    ''' Same line selection as for cutting, followed by Ctrl+C.
    ''' </summary>
    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripMenuItem.Click
        'Kopieren
        System.Windows.Forms.SendKeys.Send("{home}")
        System.Windows.Forms.SendKeys.Send("+({end})")
        System.Windows.Forms.SendKeys.Send("^(C)")
    End Sub
    ''' <summary>
    ''' Paste replaces the whole current line, selected by Home and Shift+End, with the clipboard
    ''' text.
    ''' </summary>
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        'Einfügen
        System.Windows.Forms.SendKeys.Send("{home}")
        System.Windows.Forms.SendKeys.Send("+({end})")
        System.Windows.Forms.SendKeys.Send("^(V)")
    End Sub

    ''' <summary>
    ''' Each keystroke recalculates and rebuilds the grid.
    ''' </summary>
    Private Sub Wert_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Wert.TextChanged
        rechnen()
    End Sub

    ''' <summary>
    ''' Turns the Wert text into the lookup value x and the table bound obergrenz, sets the status
    ''' text in TSL, and then rebuilds the grid with the table chosen by Combo1. Non-numeric text
    ''' makes CSng throw, and the empty Catch then leaves TSL cleared and GroupBox3 hidden with no
    ''' new result.
    ''' </summary>
    Private Sub rechnen()
        Try
            'Info löschen
            TSL.Text = ""
            GroupBox3.Visible = False
            ' Default when Wert is empty, so the lookup lands on the 5000 row.
            x = 5000
            If Len(Wert.Text) > 0 Then
                x = CSng(Wert.Text)
                w = CSng(Wert.Text)

                '!!! AO §89 Mindestgebühr - Schätzungsgebühr = 5000€
                'Mindestgegenstandswert
                If x > 30000000 Then x = 30000000
                'bei Anträgen vor dem 04.11.2011
                If x < 5000 And Combo1.SelectedIndex = 2 Then
                    ' Index 2 lifts values below 5000 to 5000; for example, 3000 is looked up as
                    ' 5000.
                    x = 5000
                    TSL.Text = "Der Mindest-Gegenstandswert beträgt 5.000 € nach § 89 AO."
                End If

                'bei Anträgen nach dem 04.11.2011
                If x < 10000 And Combo1.SelectedIndex <> 2 Then
                    ' For the other indices any value below 10000 is looked up as 5000, and the
                    ' builders later replace its fee with zero.
                    x = 5000
                    TSL.Text = "Bei einem Gegenstandswert unter 10.000 € bei Antrag ab 05.11.2011 fällt keine Gebühr an"
                End If

                If x > 500000 Then
                    ' Above 500000 the capped value becomes the extension bound, so the builders
                    ' append rows until they reach it.
                    obergrenz = x
                    ' w still holds the uncapped input; for example, 40000000 gives x = 30000000
                    ' and the maximum message.
                    If w <= 30000000 Then
                        TSL.Text = "Werte über 500.000 werden rechnerisch ermittelt."
                    Else
                        TSL.Text = "Der maximale Gegenstandswert beträgt € 30 Mio."
                    End If

                Else
                    ' Resets the bound so that a previous large value no longer extends the table.
                    obergrenz = 500000
                End If
            End If
            ' Index 0 uses the tabelle_2013 fee table, and indices 1 and 2 share tabelle.
            If Combo1.SelectedIndex = 0 Then
                tabelle_2013()
            Else
                tabelle()
            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Druckformatierung must run first so that docname and Fußzeile are set for the preview.
    ''' </summary>
    Private Sub P_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P.Click
        Druckformatierung()
        drucken()
    End Sub
    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        Druckformatierung()
        drucken()
    End Sub

    ''' <summary>
    ''' Configures the grid's print document and preview dialog and opens the preview, with header
    ''' and footer text taken from docname and Fußzeile.
    ''' </summary>
    Private Sub drucken()

        Try

            ' set print document
            Dim doc As Printing.PrintDocument = fg.PrintParameters.PrintDocument
            Dim framePreview As Form = fg.PrintParameters.PrintPreviewDialog
            framePreview.Text = "Gebührenrechnung - Verbindliche Auskunft"
            framePreview.StartPosition = FormStartPosition.Manual
            framePreview.WindowState = FormWindowState.Maximized
            ' remove selection
            ' hide selection from print preview
            fg.Select(0, 0, 0, 0)

            ' set print font in points
            fg.PrintParameters.HeaderFont = New Font("Tahoma", 12, FontStyle.Bold)
            With doc.DefaultPageSettings
                ' PageSettings margins are in hundredths of an inch, so 50 is half an inch and 180
                ' is 1.8 inches at the bottom.
                .Margins.Left = 50
                .Margins.Bottom = 180
                ' portrait
                .Landscape = False
            End With

            Kopfzeile = docname
            ' finally, display print preview
            fg.PrintGrid(Kopfzeile, PrintGridFlags.ShowPreviewDialog, Kopfzeile, Fußzeile)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Druckformatierung()
        Try

            docname = "Gebührenrechnung - Verbindliche Auskunft"
            ' The footer holds Fußtext and, on a new line, today's date in the short date pattern.
            Fußzeile = Fußtext & vbLf & Format(Date.Now, "d")

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the selection, writes marks into the UserData of rows and columns, sets docname and
    ''' Fußzeile, and hands the grid to FlexPdfCreator; the cursor is restored on success and on
    ''' error.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Export.Click
        Try

            Dim sk As Integer
            Dim r As Integer = 1
            fg.Select(0, 0, 0, 0)
            'Cursor
            Me.Cursor = Cursors.WaitCursor

            Dim skr As Integer = 40
            Dim zaehler As Integer = fg.Cols.Count

            'jede 40. Zeile markieren
            For sk = fg.Rows.Fixed To fg.Rows.Count - 1
                ' Marks land on row indices divisible by 40 (40, 80, …), starting from the first
                ' non-fixed row.
                fg.Rows(sk).UserData = IIf(sk Mod skr = 0, "*", Nothing)
            Next sk

            'Spalten markieren
            Dim sp As Integer
            For sp = fg.Cols.Fixed To fg.Cols.Count - 1
                ' zaehler equals the column count and sp stays below it, so sp Mod zaehler is zero
                ' only for sp = 0, and at most that column gets a mark.
                fg.Cols(sp).UserData = IIf(sp Mod zaehler = 0, "*", Nothing)
            Next sp

            Druckformatierung()

            Dim exp As New FlexPdfCreator(fg, docname, Fußzeile, False)
            exp.Save(0)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            Druckformatierung()
            ' Overwrites the footer from Druckformatierung with Excel header/footer codes: &L and
            ' &R pick the left and right sections, &D inserts the date, and &P and &N insert the
            ' page number and page count.
            Fußzeile = "&L" & Dateiname & vbCr & Fußtext & vbCr & "&D&RSeite: &P/&N"
            Kopfzeile = docname
            ExcelExport1.Excel_Export(fg, Excel_Speicherort, False)
            fg.Select(0, 0, 0, 0)
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Switching the table variant recomputes with the current Wert text.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        rechnen()
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

End Class
