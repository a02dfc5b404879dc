' Lets the user pick one fee item from the fee table grid Ge and derive its fee from a value
' table, a flat amount or time units, then writes the result into the invoice grid of form3.
' Picking an item in Combo2 or Combo3 runs voranzeige, which reads that item's row in Ge to set
' the minimum value, the rate fraction and the fee table. Changing the table in Combo1 runs
' Tabellen and rechnen, and any edit of value or rate reruns rechnen. A second tab sums year and
' balance figures into a value for annual accounts, which Button1 carries over. Button2 copies the
' results into row indi of form3.fgRe and closes; Button3 closes without writing.
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Data
Imports C1.C1Excel
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input

Public Class form_Neu
    Dim Dateiname As String
    Dim intervz, intervt, zahlart, z, i, j As Integer
    Dim hi1, hi2, hi3, hi4, hi5 As Double
    Dim obergrenz, w As Single
    ''' <summary>
    ''' Gebühr is passed to the table routines and then holds the full (10/10) table fee that
    ''' rechnen scales by Heba/Hebb.
    ''' </summary>
    Dim x, Gebühr As Double
    Dim Ta(100, 3) As Double
    Dim BGL As Double
    ''' <summary>
    ''' Zwert keeps the first table value at or above the entered value; Satz keeps the rate text
    ''' that Button2 writes to column 12 of the invoice row.
    ''' </summary>
    Dim Zwert, Satz As Object
    ''' <summary>
    ''' Stays False until Form1_Load finishes; while False, voranzeige only chooses a table when
    ''' Combo1 has none, afterwards every item change chooses it again.
    ''' </summary>
    Dim ladenende As Boolean = False
    ''' <summary>
    ''' Zero-based combo index of the row whose paragraph is "§ 35 Nr 1a", set by startwerte and
    ''' used by Button1; it remains 0 if no such row exists.
    ''' </summary>
    Dim Abschlussarbeiten_index As Byte
    Dim HText(30) As String


    ''' <summary>
    ''' Sets up icon, title, help file and tooltips, puts 10/10 as the default rate and 0 into empty
    ''' numeric fields, then shows the legal text for the current paragraph.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim MyIcon As System.Drawing.Icon
        Dim MyIcon_geba As System.Drawing.Icon

        Try
            If geba = True Then
                MyIcon_geba = New System.Drawing.Icon(appdatapath & "\prideno2.ico")
                Icon = MyIcon_geba : Me.Text = Modulname & Programmname
            Else
                MyIcon = New System.Drawing.Icon(appdatapath & "\allevio.ico")
                Icon = MyIcon : Me.Text = Modulname & Programmname
            End If
            w = 0
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath + "\StBGebühr.chm"
            Me.KeyPreview = True

            Location = New Point(0, 0)
            Combo3.Visible = False
            Combo4.Visible = True
            Label27.Visible = True
            fg.AllowEditing = False

            ToolTip1.SetToolTip(Combo1, "Die Tabelle, die bei der Berechnung des Gegenstandswertes heranzuziehen ist." & Chr(13) & _
            "Alternativ: 'Pauschal' sofern keine Tabelle und keine Zeitgebühr zu Grunde gelegt wird.")
            ToolTip1.SetToolTip(Combo2, "Gebührentatbestand")
            ToolTip1.SetToolTip(Combo3, "Der Paragraph des Gebührentatbestands gem. SteuerberatergebührenVO.")
            ToolTip1.SetToolTip(Gegwert, "Anhand des Gegenstandswertes wird berechnet, wie hoch der Gebührenwert aus der gewählten Tabelle ist." & Chr(13) & _
             "Sofern der Wert größer ist, als der maximale Tabellenwert, wird der Wert berechnet." & Chr(13) & _
             "Bei einer Pauschalgebühr tragen Sie den Nettorechnungsbetrag direkt ein.")
            ToolTip1.SetToolTip(Heba, "Der Hebesatz, der der Berechnung zugrunde gelegt wird. Er ergibt sich aus der Steuerberatergebührenverordnung" & Chr(13) & _
            "und ist abhängig von der erbrachten Dienstleistung (Gebührentatbestand)." & Chr(13) & _
            "Der Hebesatz ist ein Bruch bestehend aus 'Zähler' und 'Nenner'.")
            ToolTip1.SetToolTip(Hebb, "Der Hebesatz, der der Berechnung zugrunde gelegt wird. Er ergibt sich aus der Steuerberatergebührenverordnung" & Chr(13) & _
            "und ist abhängig von der erbrachten Dienstleistung (Gebührentatbestand)." & Chr(13) & _
            "Der Hebesatz ist ein Bruch bestehend aus 'Zähler' und 'Nenner'.")
            ToolTip1.SetToolTip(GroupBox3, "Die errechnete Gebühr unter Zugrundelegung von Tabelle, Gegenstandswert und Hebesatz.")
            ToolTip1.SetToolTip(Button1, "Der Gegenstandswert wird übertragen in das Register 'Gebühren'.")
            ToolTip1.SetToolTip(Button2, "Die Daten werden in die Rechnung übernommen. Es erfolgt ein Rücksprung in das Hauptmenü.")
            ToolTip1.SetToolTip(Button3, "Die Daten werden nicht in die Rechnung übernommen. Es erfolgt ein Rücksprung in das Hauptmenü.")
            ToolTip1.SetToolTip(Combo4, "Ja: Für diesen Gebührentatbestand wird die zulässige Gebühr nach § 16 " & Chr(13) & "für Porto und Telekommunikation automatisch errechnet und in die Gesamtrechnung übernommen.")
            ToolTip1.SetToolTip(Bemessung, "Enthält entweder die Definition für den Gegenstandswert oder weitergehende Erläuterungen.")

            ' A default of 10/10 leaves the table fee unchanged until voranzeige sets the item's
            ' rate; rechnen returns 0 while either part is zero.
            If Heba.Text = "" Then : Heba.Value = 10 : End If
            If Hebb.Text = "" Then : Hebb.Value = 10 : End If
            If Ergebnis.Text = "" Then : Ergebnis.Value = 0 : End If
            If BS1.Text = "" Then : BS1.Value = 0 : End If
            If BS2.Text = "" Then : BS2.Value = 0 : End If
            If BS3.Text = "" Then : BS3.Value = 0 : End If
            If BS4.Text = "" Then : BS4.Value = 0 : End If
            If BS5.Text = "" Then : BS5.Value = 0 : End If
            If BS6.Text = "" Then : BS6.Value = 0 : End If
            If BS7.Text = "" Then : BS7.Value = 0 : End If
            If JL1.Text = "" Then : JL1.Value = 0 : End If
            If JL2.Text = "" Then : JL2.Value = 0 : End If
            If JL3.Text = "" Then : JL3.Value = 0 : End If
            If JL4.Text = "" Then : JL4.Value = 0 : End If
            If JL5.Text = "" Then : JL5.Value = 0 : End If
            If JL6.Text = "" Then : JL6.Value = 0 : End If
            If JL7.Text = "" Then : JL7.Value = 0 : End If
            If JL8.Text = "" Then : JL8.Value = 0 : End If
            If JL9.Text = "" Then : JL9.Value = 0 : End If
            If JL10.Text = "" Then : JL10.Value = 0 : End If

            TTs.Text = ""
            GroupBox2.Text = "Gesetzestext StBVV"
            GroupBox11.Text = "Gegenstandswert gem. StBVV"
            ' The legal text file is named by column 10 of the item's Ge row; grid row = combo
            ' index + 1 because row 0 is the header.
            Rt2.LoadFile(My.Application.Info.DirectoryPath + "\" & Ge.Item(Combo3.SelectedIndex + 1, 10) & ".rtf")
            Rt2.SelectionStart = 0
            Rt2.ScrollToCaret()

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        ' These lines are outside the Try, so combo defaults, voranzeige and the ladenende switch
        ' happen even if the text file failed to load. Setting Combo2 fires its handler, which
        ' also moves Combo3 and runs voranzeige.
        If Combo2.SelectedIndex = -1 Then : Combo2.SelectedIndex = 0 : End If
        If Combo3.SelectedIndex = -1 Then : Combo3.SelectedIndex = 0 : End If
        voranzeige()
        ladenende = True
    End Sub

    ''' <summary>
    ''' Loads the fee table file for the selected regulation into Ge and fills both item combos row
    ''' by row, stopping at the first row with an empty description in column 2. Combo2 shows the
    ''' paragraph padded to 14 characters plus the description, Combo3 only the paragraph, so both
    ''' lists keep the same index for each row.
    ''' </summary>
    Sub startwerte()

        Try
            If Gebührenverordnung_index = 0 Then : Ge.LoadGrid(Ge_StBVV_Speicherort, FileFormatEnum.Binary, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            Else : Ge.LoadGrid(Ge_StBGebV_Speicherort, FileFormatEnum.Binary, FileFlags.AsDisplayed, System.Text.Encoding.Default)
            End If
            Combo2.Items.Clear()
            Combo3.Items.Clear()
            z = 0
            Do
                z = z + 1
                If Ge.Item(z, 2) = "" Then : Exit Do
                Else
                    Combo2.Items.Add(Ge.Item(z, 1).PadRight(14) & " " & Ge.Item(z, 2))
                    Combo3.Items.Add(Ge.Item(z, 1))
                    ' z starts at grid row 1, so z - 1 is the matching combo index.
                    If Ge.Item(z, 1) = "§ 35 Nr 1a" Then Abschlussarbeiten_index = z - 1
                End If
            Loop
            GroupBox3.Visible = False
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' With KeyPreview on (set in Form1_Load) Enter reaches the form first and moves focus to the
    ''' next control like Tab; Handled keeps it from acting inside the field.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' End terminates the whole application at once, not just this form.
    ''' </summary>
    Private Sub EndeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        End
    End Sub
    ''' <summary>
    ''' Sending F1 lets HelpProvider1 open the help file set in Form1_Load.
    ''' </summary>
    Private Sub HilfeToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub
    ''' <summary>
    ''' Moves to the end of the focused field and deletes one character.
    ''' </summary>
    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeys.Send("{end}")
        SendKeys.Send("{Backspace}")
    End Sub
    ''' <summary>
    ''' Selects the focused field's whole line (Home, then Shift+End) before sending Ctrl+X, so the
    ''' command acts on the full entry; copy and paste below do the same with Ctrl+C and Ctrl+V.
    ''' </summary>
    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")
    End Sub
    Private Sub KopierenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub
    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub


    ''' <summary>
    ''' Rebuilds the reference grid fg for the table chosen in Combo1: 100 scratch rows, a header,
    ''' the table routine for the active regulation (the older routines when
    ''' Gebührenverordnung_index is 1, the _Neu ones otherwise), then trims the grid to the table's
    ''' row count.
    ''' </summary>
    Private Sub Tabellen()
        Dim rowA As Integer
        Try
            Combo1.Visible = True
            fg.Clear()
            fg.Rows.Count = 100

            fg.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            fg.Item(0, 1) = "Gegenstandswert €"
            fg.Item(0, 2) = "Gebühr € (10/10)"

            Select Case Combo1.SelectedIndex
                ' rowA is the number of data rows the table keeps; rechnen holds identical counts
                ' per index, so a change here must be made there too.
                Case 0 : rowA = 49
                    If Gebührenverordnung_index = 1 Then : StGebVTabA1(10, Gebühr, fg)
                    Else : StGebVTabA1_Neu(10, Gebühr, fg)
                    End If
                Case 1 : rowA = 61
                    If Gebührenverordnung_index = 1 Then : StGebVTabB1(10, Gebühr, fg)
                    Else : StGebVTabB1_Neu(10, Gebühr, fg)
                    End If
                Case 2 : rowA = 23
                    If Gebührenverordnung_index = 1 Then : StGebVTabC1(10, Gebühr, fg)
                    Else : StGebVTabC1_Neu(10, Gebühr, fg)
                    End If
                Case 3 : rowA = 59
                    If Gebührenverordnung_index = 1 Then : StGebVTabDa1(10, Gebühr, fg)
                    Else : StGebVTabDa1_Neu(10, Gebühr, fg)
                    End If
                Case 4 : rowA = 85
                    If Gebührenverordnung_index = 1 Then : StGebVTabDb1(10, Gebühr, fg)
                    Else : StGebVTabDb1_Neu(10, Gebühr, fg)
                    End If
                Case 5 : rowA = 47
                    If Gebührenverordnung_index = 1 Then : StGebVTabE1(10, Gebühr, fg)
                    Else : StGebVTabE1_Neu(10, Gebühr, fg)
                    End If
                ' Flat (6) and time-unit (7) fees have no table; rowA stays 0 and only the header
                ' row remains.
                Case 6
                Case 7
            End Select

            ausblenden()
            fg.Cols(0).Width = 0
            fg.Cols(1).Width = 120
            fg.Cols(2).Width = 120
            fg.Width = 265
            fg.Cols(1).Format = "###,##0.00"
            fg.Cols(2).Format = "###,##0.00"
            ' Header plus rowA rows, e.g. table index 0 keeps 50 rows.
            fg.Rows.Count = rowA + 1
            fg.Select(0, 0, 0, 0)

        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' Computes Ergebnis from Gegwert and the rate fields according to the fee kind in Combo1,
    ''' builds the rate text Satz, and highlights the table row the value falls into.
    ''' </summary>
    Sub rechnen()
        Dim dHebb, dHeba, Gegw As Double
        Dim rowA As Integer
        Try
            If Gegwert.Text = "" Then : Gegw = 0
            Else : Gegw = Val(Str(Gegwert.Text))
            End If

            If Heba.Text = "" Then : dHeba = 0
            Else : dHeba = Val(Str(Heba.Text))
            End If
            If Hebb.Text = "" Then : dHebb = 0
            Else : dHebb = Val(Str(Hebb.Text))
            End If

            ' Even for flat and time fees, Heba and Hebb must both be nonzero, otherwise the
            ' result is set to 0.
            If Gegw <> 0 And dHeba <> 0 And dHebb <> 0 Then
                ' Gebühr must come back holding the 10/10 fee for Gegw, as the next step scales
                ' it.
                Select Case Combo1.SelectedIndex
                    Case 0 : rowA = 49
                        If Gebührenverordnung_index = 1 Then : StGebVTabA1(Gegw, Gebühr, fg)
                        Else : StGebVTabA1_Neu(Gegw, Gebühr, fg)
                        End If
                    Case 1 : rowA = 61
                        If Gebührenverordnung_index = 1 Then : StGebVTabB1(Gegw, Gebühr, fg)
                        Else : StGebVTabB1_Neu(Gegw, Gebühr, fg)
                        End If
                    Case 2 : rowA = 23
                        If Gebührenverordnung_index = 1 Then : StGebVTabC1(Gegw, Gebühr, fg)
                        Else : StGebVTabC1_Neu(Gegw, Gebühr, fg)
                        End If
                    Case 3 : rowA = 59
                        If Gebührenverordnung_index = 1 Then : StGebVTabDa1(Gegw, Gebühr, fg)
                        Else : StGebVTabDa1_Neu(Gegw, Gebühr, fg)
                        End If
                    Case 4 : rowA = 85
                        If Gebührenverordnung_index = 1 Then : StGebVTabDb1(Gegw, Gebühr, fg)
                        Else : StGebVTabDb1_Neu(Gegw, Gebühr, fg)
                        End If
                    Case 5 : rowA = 47
                        If Gebührenverordnung_index = 1 Then : StGebVTabE1(Gegw, Gebühr, fg)
                        Else : StGebVTabE1_Neu(Gegw, Gebühr, fg)
                        End If
                    Case 6
                    Case 7
                End Select

                Select Case Combo1.SelectedIndex
                    Case 0, 1, 2, 3, 4, 5
                        ' Example: table fee 500 with rate 6/10 gives 500 * 6 / 10 = 300.
                        Ergebnis.Value = Gebühr * dHeba / dHebb
                    Case 6 : Ergebnis.Value = Gegwert.Value
                    ' Time fee is units times fee per unit, e.g. 4 * 50 = 200.
                    Case 7 : Ergebnis.Value = Gegwert.Value * Heba.Value
                End Select

                Select Case Combo1.SelectedIndex
                    Case 0, 1, 2, 3, 4, 5
                        ' Satz is written into the invoice row by Button2, e.g. "6/10".
                        Satz = Heba.Text & "/" & Hebb.Text
                    Case 6 : Satz = ""
                    Case 7 : Satz = Heba.Text
                End Select

                ' Selects the first row whose value is at least Gegw, e.g. rows 500 and 1000 with
                ' Gegw 800 select the 1000 row; while no row qualifies the last row stays
                ' selected, so values above the table end highlight it. With rowA 0 the loop does
                ' not run.
                For i = 1 To rowA
                    If Gegw <= Val(fg.Item(i, 1)) Then
                        Zwert = Val(fg.Item(i, 1))
                        fg.Select(i, 0, i, 2)
                        Exit For
                    Else
                        fg.Select(rowA, 0, rowA, 2)
                    End If
                Next
            Else
                Ergebnis.Value = 0
            End If
            GroupBox3.Visible = True

        Catch
            TTs.Text = fehlertext
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the field loses focus and raises a value below the item's minimum up to that
    ''' minimum.
    ''' </summary>
    Private Sub Gegwert_valueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gegwert.LostFocus
        If Mindestwert.Value > Gegwert.Value Then : Gegwert.Value = Mindestwert.Value : End If
    End Sub

    ''' <summary>
    ''' Any edit of value or rate recomputes the fee at once.
    ''' </summary>
    Private Sub textbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Heba.TextChanged, Gegwert.TextChanged, Hebb.TextChanged
        rechnen()
    End Sub
    Private Sub te_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gegwert.LostFocus
        ' With KZOT False and geba True the value is replaced by 30000 and the message tells the
        ' user so.
        If KZOT = False And geba = True Then
            Gegwert.Value = 30000
            prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Gegenstandswert = 30.000 €"
            reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
        End If
    End Sub
    ''' <summary>
    ''' JL9 and BS7 hold the sums and are not in this list; every other input field on the second
    ''' tab recomputes sums and the annual-accounts value when left.
    ''' </summary>
    Private Sub textboxJL_lostfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JL1.LostFocus, JL2.LostFocus, JL3.LostFocus, JL4.LostFocus, JL5.LostFocus, JL6.LostFocus, JL7.LostFocus, JL8.LostFocus, JL10.LostFocus, BS1.LostFocus, BS2.LostFocus, BS3.LostFocus, BS4.LostFocus, BS5.LostFocus, BS6.LostFocus
        LeerenJL()
        re1()
        GegwertAbschlussarbeiten()
    End Sub

    Private Sub re1()
        ' JL9 is the sum of JL1 to JL8. BS7 adds BS1 to BS4, subtracts BS5 and BS6 and keeps the
        ' absolute value, e.g. 2000 + 1000 + 500 + 0 - 300 - 0 = 3200; a result of -3200 also
        ' gives 3200.
        JL9.Value = JL1.Value + JL2.Value + JL3.Value + JL4.Value + JL5.Value + JL6.Value + JL7.Value + JL8.Value
        BS7.Value = BS1.Value + BS2.Value + BS3.Value + BS4.Value - BS5.Value - BS6.Value
        If BS7.Value < 0 Then : BS7.Value = -1 * BS7.Value : End If

    End Sub

    ''' <summary>
    ''' Derives GWAbschluss from the balance figure BS7 and hi1, the larger of JL9 and JL10, with
    ''' 3000 as threshold for both.
    ''' </summary>
    Private Sub GegwertAbschlussarbeiten()
        LeerenJL()
        If JL10.Value < JL9.Value Then
            hi1 = JL9.Value
        Else
            hi1 = JL10.Value
        End If
        ' If only one of the two reaches 3000, that one is used; if neither does, the larger one.
        If hi1 < 3000 And BS7.Value >= 3000 Then : GWAbschluss.Value = BS7.Value
        ElseIf BS7.Value < 3000 And hi1 >= 3000 Then : GWAbschluss.Value = hi1
        ElseIf BS7.Value < 3000 And hi1 < 3000 Then
            If BS7.Value > hi1 Then
                GWAbschluss.Value = BS7.Value
            Else
                GWAbschluss.Value = hi1
            End If
        Else ' BS7 >= 3000 und hi1 >= 3000
            ' Both at least 3000: hi1 is capped at five times BS7 and the result is the mean, e.g.
            ' BS7 10000 and hi1 80000 give (10000 + 50000) / 2 = 30000, while hi1 20000 gives
            ' 15000.
            If hi1 < 5 * BS7.Value Then
                hi2 = hi1
            Else
                hi2 = (5 * BS7.Value)
            End If
            GWAbschluss.Value = (BS7.Value + hi2) / 2

        End If
    End Sub

    ''' <summary>
    ''' Puts 0 into any empty field of the second tab so the sums and comparisons always work on
    ''' numbers.
    ''' </summary>
    Private Sub LeerenJL()
        If JL1.Text = "" Then : JL1.Value = 0 : End If
        If JL2.Text = "" Then : JL2.Value = 0 : End If
        If JL3.Text = "" Then : JL3.Value = 0 : End If
        If JL4.Text = "" Then : JL4.Value = 0 : End If
        If JL5.Text = "" Then : JL5.Value = 0 : End If
        If JL6.Text = "" Then : JL6.Value = 0 : End If
        If JL7.Text = "" Then : JL7.Value = 0 : End If
        If JL8.Text = "" Then : JL8.Value = 0 : End If
        If JL9.Text = "" Then : JL9.Value = 0 : End If
        If JL10.Text = "" Then : JL10.Value = 0 : End If
        If BS1.Text = "" Then : BS1.Value = 0 : End If
        If BS2.Text = "" Then : BS2.Value = 0 : End If
        If BS3.Text = "" Then : BS3.Value = 0 : End If
        If BS4.Text = "" Then : BS4.Value = 0 : End If
        If BS5.Text = "" Then : BS5.Value = 0 : End If
        If BS6.Text = "" Then : BS6.Value = 0 : End If
        If BS7.Text = "" Then : BS7.Value = 0 : End If

    End Sub
    ''' <summary>
    ''' Applies the selected item's Ge row to the input area. Columns used: 3 table letter, 4 and 5
    ''' lowest and highest rate as fractions, 6 and 7 lowest and highest fee per unit, 8 text for
    ''' the value basis, 9 minimum value, 11 a preset rate.
    ''' </summary>
    Sub voranzeige()
        Dim hebX, hebY As Double
        Try
            ' Grid row is combo index + 1 since row 0 of Ge is the header.
            j = Combo2.SelectedIndex + 1
            Bemessung.Text = Ge.Item(j, 8)
            ' A failure here, such as a non-numeric minimum, is ignored and the rest still runs.
            ' Without a minimum, value and minimum are reset to 0, clearing the previous item's
            ' value.
            Try 'Mindestwert
                If Ge.Item(j, 9) <> "" Then
                    Mindestwert.Value = Ge.Item(j, 9)
                    If Gegwert.Value < Mindestwert.Value Then
                        Gegwert.Value = Mindestwert.Value
                    End If
                Else
                    Mindestwert.Value = 0
                    Gegwert.Value = 0
                End If
            Catch
            End Try

            ' Letter D maps to index 3, so index 4 is never chosen here. Rows without a letter
            ' become time fees (7) when a fee-per-unit range exists, else flat fees (6). Changing
            ' Combo1 runs Tabellen and rechnen.
            If ladenende = True Or Combo1.SelectedIndex = -1 Then
                Select Case CStr(Ge.Item(j, 3))
                    Case "A" : Combo1.SelectedIndex = 0
                    Case "B" : Combo1.SelectedIndex = 1
                    Case "C" : Combo1.SelectedIndex = 2
                    Case "D" : Combo1.SelectedIndex = 3
                    Case "E" : Combo1.SelectedIndex = 5
                    Case Else
                        If Ge.Item(j, 6) <> "" Or Ge.Item(j, 7) <> "" Then : Combo1.SelectedIndex = 7
                        Else : Combo1.SelectedIndex = 6
                        End If
                End Select
            End If

            If Combo1.SelectedIndex <> 6 And Combo1.SelectedIndex <> 7 Then
                If Ge.Item(j, 4) <> "" Then
                    ' Shows the allowed rate range, e.g. "(5/10 - 30/10)".
                    Label12.Text = "(" + Ge.Item(j, 4) + " - " + Ge.Item(j, 5) + ")"
                    If Ge.Item(j, 4) <> "" And Ge.Item(j, 5) <> "" And Ge.Item(j, 5) <> "0" Then
                        Dim i As Integer
                        ' A preset rate "x/y" in column 11 sets Heba to x and Hebb to y; if
                        ' parsing throws, the mean of the range is used as below.
                        If Ge.Item(j, 11) <> "" Then
                            Try
                                For i = 1 To Len(Ge.Item(j, 11))
                                    If Mid(Ge.Item(j, 11), i, 1) = "/" Then
                                        hebX = Val(Mid(Ge.Item(j, 11), 1, i - 1))
                                        hebY = Val(Mid(Ge.Item(j, 11), i + 1, Len(Ge.Item(j, 11)) - i))
                                        Heba.Value = hebX
                                        Hebb.Value = hebY

                                    End If
                                Next
                            Catch
                                For i = 1 To Len(Ge.Item(j, 4))
                                    If Mid(Ge.Item(j, 4), i, 1) = "/" Then
                                        hebX = Val(Mid(Ge.Item(j, 4), 1, i - 1))
                                        hebY = Val(Mid(Ge.Item(j, 4), i + 1, Len(Ge.Item(j, 4)) - i))
                                        Hebb.Value = hebY
                                    End If
                                Next
                                For i = 1 To Len(Ge.Item(j, 5))
                                    If Mid(Ge.Item(j, 5), i, 1) = "/" Then
                                        hebY = Val(Mid(Ge.Item(j, 5), 1, i - 1))
                                        Heba.Value = (hebX + hebY) / 2
                                    End If
                                Next
                            End Try
                        Else
                            ' Without a preset, the denominator comes from the lower rate and Heba
                            ' is the mean of both numerators: "5/10" and "30/10" give 17.5/10. The
                            ' upper rate's denominator is not read.
                            For i = 1 To Len(Ge.Item(j, 4))  'Gebührensatz
                                If Mid(Ge.Item(j, 4), i, 1) = "/" Then
                                    hebX = Val(Mid(Ge.Item(j, 4), 1, i - 1))
                                    hebY = Val(Mid(Ge.Item(j, 4), i + 1, Len(Ge.Item(j, 4)) - i))
                                    Hebb.Value = hebY
                                End If
                            Next
                            For i = 1 To Len(Ge.Item(j, 5))
                                If Mid(Ge.Item(j, 5), i, 1) = "/" Then
                                    hebY = Val(Mid(Ge.Item(j, 5), 1, i - 1))
                                    Heba.Value = (hebX + hebY) / 2
                                End If
                            Next
                        End If
                    End If
                    Label80.Text = "Gegenstandswert"
                    Label5.Visible = True : Label5.Text = "Hebesatz"
                    Heba.Visible = True
                    Label6.Visible = True : Hebb.Visible = True
                    Label12.Visible = True
                End If
            ElseIf Combo1.SelectedIndex = 7 Then
                Label80.Text = "(Zeit)Einheiten"
                Label5.Visible = True : Label5.Text = "Gebühr je Einheit in €"
                Label6.Visible = False : Heba.Visible = True : Hebb.Visible = False
                If Ge.Item(j, 6) <> "" Then
                    Label12.Text = "(" + Ge.Item(j, 6) + " € - " + Ge.Item(j, 7) + " €)"
                    ' The fee per unit defaults to the middle of the range, e.g. 30 and 70 give
                    ' 50.
                    Heba.Value = (Val(Ge.Item(j, 6)) + Val(Ge.Item(j, 7))) * 0.5
                    Label12.Visible = True
                End If
            ElseIf Combo1.SelectedIndex = 6 Then
                Label80.Text = "Pauschale Gebühr in €"
                Label5.Visible = False : Heba.Visible = False : Label6.Visible = False : Hebb.Visible = False : Label12.Visible = False
            End If

        Catch ex As Exception
            i = i
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the rate fields for the fee kind in Combo1 like the display part of
    ''' voranzeige, and also toggles GroupBox1 with the table name in its caption.
    ''' </summary>
    Private Sub ausblenden()
        Select Case Combo1.SelectedIndex
            Case 0 To 5 : Label80.Text = "Gegenstandswert"
                Label5.Visible = True : Label5.Text = "Hebesatz"
                Heba.Visible = True
                Label6.Visible = True : Hebb.Visible = True
                Label12.Visible = True
                GroupBox1.Visible = True : GroupBox1.Text = "Tabelle  " & Combo1.Text
            Case 6 : Label80.Text = "Pauschale Gebühr in €"
                Label5.Visible = False : Heba.Visible = False : Label6.Visible = False : Hebb.Visible = False : Label12.Visible = False
                GroupBox1.Visible = False
            Case 7 : Label80.Text = "(Zeit)Einheiten"
                Label5.Visible = True : Label5.Text = "Gebühr je Einheit in €"
                Label6.Visible = False : Heba.Visible = True : Hebb.Visible = False
                GroupBox1.Visible = False
        End Select
    End Sub

#Region "OnFocus und TextChanged der Combo"
    ''' <summary>
    ''' Combo2 and Combo3 list the same rows in the same order, so each handler copies its index to
    ''' the other; voranzeige may therefore run for both combos on a single pick.
    ''' </summary>
    Private Sub combo2_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
        Combo3.SelectedIndex = Combo2.SelectedIndex
        voranzeige()
    End Sub

    Private Sub combo3_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        Combo2.SelectedIndex = Combo3.SelectedIndex
        voranzeige()
    End Sub
    ''' <summary>
    ''' The grid must be rebuilt before rechnen searches it for the row to highlight.
    ''' </summary>
    Private Sub combo1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Tabellen() : rechnen()
    End Sub
#End Region

    ''' <summary>
    ''' Selects the "§ 35 Nr 1a" row first, because the resulting voranzeige may reset Gegwert to
    ''' the minimum or 0, and only then writes the recomputed GWAbschluss into Gegwert.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Try
            TabControl1.SelectedIndex = 0
            Combo3.SelectedIndex = Abschlussarbeiten_index
            LeerenJL() : re1() : GegwertAbschlussarbeiten()
            If GWAbschluss.Text = "" Then : GWAbschluss.Value = 0 : End If
            Gegwert.Value = GWAbschluss.Value
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Moving focus raises LostFocus on the field being edited, so its handlers (minimum check,
        ' second-tab sums) run before values are read.
        Button2.Focus()

        Dim pauschale As Single
        Dim form As form3
        pauschale = 0
        ' Combo4 index 1 adds a flat charge of 20 % of the fee, capped at 20: a fee of 60 gives
        ' 12, a fee of 250 gives 20.
        If Combo4.SelectedIndex = 1 Then
            pauschale = Ergebnis.Value * 0.2
            If pauschale > 20 Then : pauschale = 20 : End If
        End If
        form = form3
        ' An item whose paragraph reads "->" is stored with a negative value.
        If Combo3.Text = "->" AndAlso Gegwert.Value > 0 Then
            Gegwert.Value = Gegwert.Value * -1
        End If
        ' Blank fields are stored as 0 rather than empty.
        If Gegwert.Text = "" Then : Gegwert.Value = 0 : End If
        If Heba.Text = "" Then : Heba.Value = 0 : End If
        If Hebb.Text = "" Then : Hebb.Value = 0 : End If
        If Ergebnis.Text = "" Then : Ergebnis.Value = 0 : End If
        ' Row indi of the invoice grid receives the three combo indexes, value, rates, charge
        ' choice and fee, then the item's description from Ge, the shown texts and Satz, and
        ' finally value, fee and flat charge again in columns 13 to 15.
        form.fgRe.Item(indi, 1) = Combo2.SelectedIndex
        form.fgRe.Item(indi, 2) = Combo3.SelectedIndex
        form.fgRe.Item(indi, 3) = Combo1.SelectedIndex
        form.fgRe.Item(indi, 4) = Gegwert.Value
        form.fgRe.Item(indi, 5) = Heba.Value
        form.fgRe.Item(indi, 6) = Hebb.Value
        form.fgRe.Item(indi, 7) = Combo4.SelectedIndex
        If Ergebnis.Text = "" Then : Ergebnis.Value = 0 : End If
        form.fgRe.Item(indi, 8) = Ergebnis.Value
        form.fgRe.Item(indi, 9) = Ge.Item(Combo2.SelectedIndex + 1, 2)
        form.fgRe.Item(indi, 10) = Combo3.Text
        form.fgRe.Item(indi, 11) = Combo1.Text
        form.fgRe.Item(indi, 12) = Satz
        form.fgRe.Item(indi, 13) = Gegwert.Value
        form.fgRe.Item(indi, 14) = Ergebnis.Value
        form.fgRe.Item(indi, 15) = pauschale
        form = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without touching the invoice grid.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads the legal text only when the item's file name in column 10 differs from
    ''' Paragraphen_index, so items sharing a file do not reload it; a missing or unreadable file
    ''' empties the text box.
    ''' </summary>
    Private Sub Combo3_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        Try
            If Paragraphen_index <> Ge.Item(Combo3.SelectedIndex + 1, 10) Then
                Rt2.LoadFile(My.Application.Info.DirectoryPath + "\" & Ge.Item(Combo3.SelectedIndex + 1, 10) & ".rtf")
                Rt2.SelectionStart = 0
                Rt2.ScrollToCaret()
            End If
            Paragraphen_index = Ge.Item(Combo3.SelectedIndex + 1, 10)
        Catch
            Rt2.Clear()
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
End Class
