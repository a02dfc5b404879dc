' Sets up the cash-flow form and turns its rows of operations into a present value before tax.
' Loading prepares the data folder and its template files, registers the cell styles used later,
' sets tooltips and fills the table selector. That selector in turn fills the operation dropdown
' of the input grid fgB. Barwert_vor_Steuern expands each payment row of fgB into a dated series
' in a scratch grid and discounts it into fgEff. The two display routines then format fgEff and
' fgGuV and enable export and printing, so they rely on the styles created at load time.
Imports System.IO
Imports C1.Win.C1FlexGrid
Partial Public Class BarwertRechner
    Inherits System.Windows.Forms.Form

    Private Sub BarwertRechner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            'Falls das Datenverzeichnis nicht existiert 
            If System.IO.File.Exists(appdatapath) = False Then
                ' DirectoryInfo.Create leaves an already existing directory untouched, so this
                ' step is harmless on later starts.
                Dim DirInf As New DirectoryInfo(appdatapath)
                DirInf.Create()
            End If
            Dim Quelle As String = My.Application.Info.DirectoryPath & "\Inv_Typus"
            Dim Ziel As String = appdatapath & "\Inv_Typus"

            ' CopyFile without overwrite throws when the target exists, and the empty Catch
            ' swallows that, so copies already in the data folder, possibly edited by the user,
            ' are kept rather than replaced by the shipped templates.
            Try
                My.Computer.FileSystem.CopyFile(Quelle, Ziel)
            Catch
            End Try

            Quelle = My.Application.Info.DirectoryPath & "\Inv_Typus_DateiVermietung und Verpachtung"
            Ziel = appdatapath & "\Inv_Typus_DateiVermietung und Verpachtung"

            Try
                My.Computer.FileSystem.CopyFile(Quelle, Ziel)
            Catch
            End Try
            Quelle = My.Application.Info.DirectoryPath & "\Inv_Typus_DateiAllgemeine Investitionen"
            Ziel = appdatapath & "\Inv_Typus_DateiAllgemeine Investitionen"

            Try
                My.Computer.FileSystem.CopyFile(Quelle, Ziel)
            Catch
            End Try

            Me.Cursor = Cursors.Default
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Investitionsrechner.chm"
            Me.Cursor = Cursors.Default

            TabA.SelectedIndex = 0
            Dateiname = ""
            ' These styles are registered on fgB but are also looked up by name in
            ' Anzeig_Barwert_Tableau and Anzeig_GuV_Tableau to colour fgEff, so the display
            ' routines fail if Load has not run first.
            Dim Rot As CellStyle = fgB.Styles.Add("red")
            Rot.BackColor = Color.OrangeRed
            Dim Wei As CellStyle = fgB.Styles.Add("white")
            Wei.BackColor = Color.White
            Dim Gel As CellStyle = fgB.Styles.Add("yellow")
            Gel.BackColor = Color.Yellow

            Dim St As CellStyle = fgGuV.Styles.Add("Formatiert")
            St.Format = "##,##0.00"


            fgB.Width = 335
            ' Every data row starts with the rhythm "Einmalig"; Barwert_vor_Steuern reads its
            ' first two letters "Ei" as a one-month factor.
            For i = 1 To fgB.Rows.Count - 1
                fgB(i, 4) = "Einmalig"
            Next i

            fgB.Select(0, 0, 0, 0)
            ' The setting in fgVW(12,1) picks the tooltip mode: empty or 0 keeps tips up to 32
            ' seconds, 1 shows them for 5 seconds, and 2 switches them off. Any other value leaves
            ' the designer settings.
            If CStr(fgVW(12, 1)) = "" Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 100
                ToolTip1.ReshowDelay = 100
            ElseIf fgVW(12, 1) = 0 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 100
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

            ToolTip1.SetToolTip(fgB, "Datum                   : Erstmaliges Datum des Vorgangs." & vbCr & _
            "Vorgang                : Sie können per Mausklick eine Auswahl treffen oder manuell eintragen" & vbCr & _
            "Betrag +/-             : Ausgaben oder Aufwand mit negativem Vorzeichen ; Einnahmen oder Erträge mit +" & vbCr & _
            "Zeitabstand           : Der zeitliche Abstand zwischen 2 Vorgängen in Monaten" & vbCr & _
            "Anzahl                   : Anzahl der Zahlungen/Vorgänge insgesamt" & vbCr & _
            "Dynamisierung pa.: Jährliche Dynamisierung des Betrages" & vbCr & _
            "Zahlungsvorgang  : Sofern mit dem Vorgang eine Zahlung verbunden ist." & vbCr & _
            "GuV-Wirksam %    : Die Auswirkung auf das Einkommen." & vbCr & vbCr & _
            "Beispiel:" & vbCr & _
            "Abschreibungen   : Guv-wirksam 100% - Zahlungswirksam: nein" & vbCr & _
            "Tilgung                 : Guv-wirksam 0 % - Zahlungswirksam : Ja")

            ToolTip1.SetToolTip(combo1, "Durch die Auswahl einer Tabelle wird die Auswahl gesteuert, die Sie in der Spalte 'Vorgang' auswählen können.")
            ToolTip1.SetToolTip(Combo2, "Die Auswahl hat nur Einfluss auf die Berechnung der Gewerbesteuer für Jahre vor 2008." & vbCr & _
             "Eine automatische Aufwands-/Ertragsabgrenzung findet nicht statt." & vbCr & _
           "Das können Sie im Register ´Grunddaten´ durch die Eingabe zusätzlicher ´Vorgänge´ erreichen:" & vbCr & _
            "Haben Sie z.B. am 01.07.2010 einen Mieterlös von 12.000 € für 1 Jahr als Zahlung im Voraus erhalten," & vbCr & _
            "so müssen Sie in 2010 einen Vorgang Abgrenzung -6.000 € als Aufwand eingeben.")
            ToolTip1.SetToolTip(Button1, "Editieren von neuen Vorlagen für die Spalte 'Vorgang'.")

            ToolTip1.SetToolTip(fgGewSt, "Hebesatz: Der Gewerbesteuerhebesatz Ihrer Gemeinde in % (z.B. 400)." & vbCr & vbCr & _
            "Gem. §11 GewStG: Bei Personengesellschaften wird vom Gewerbeertrag ein Freibetrag von 24.500 € abgezogen. Sofern der Freibetrag bereits verbraucht ist," & vbCr & _
            "geben Sie hier 24.500 € ein; ansonsten einen entsprechend niedrigeren Betrag." & vbCr & vbCr & _
            "Zeile löschen:" & " Cursor in die Zeile setzen und Entf.-Taste drücken.")

            ToolTip1.SetToolTip(fgEst, "Zu versteuerndes Einkommen:" & vbCr & _
            "Das zu versteuernde Einkommen vor Berücksichtigung der Investition" & vbCr & _
            "Steuerfreies Einkommen, das dem Progressionsvorbehalt unterliegt:" & vbCr & _
            "Dieses Einkommen ist zwar steuerfrei, erhöht aber aufgrund des Progressionsvorbehaltes den Steuersatz." & vbCr & _
            "Das Programm berechnet die Steuern einmal ´vor Investition´ und einmal ´nach Investition´. Die Differenz ist die Mehrsteuer, die aus dieser Investition herrührt." & vbCr & _
            "Als Einkommen vor Investition werden die hier vorgenommenen Eingaben berücksichtigt." & vbCr & _
            "Als ´Einkommen nach Investition´ wird das ´Einkommen vor Investiton´ um die Erträge ./. Aufwendungen des Veranlagungsjahres erhöht." & vbCr & _
            "Die anrechenbare Gewerbesteuer wird berücksichtigt." & vbCr & vbCr & _
            "Zeile löschen:" & " Cursor in die Zeile setzen und Entf.-Taste drücken.")

            ToolTip1.SetToolTip(fgKöst, "Geben Sie den Körperschaftsteuersatz und den Solidaritätszuschlagssatz in % ein" & vbCr & _
            "sowie das Jahr, ab dem die Sätze Gültigkeit haben." & vbCr & vbCr & _
            "Zeile löschen:" & " Cursor in die Zeile setzen und Entf.-Taste drücken.")

            ToolTip1.SetToolTip(GroupBox2, "Die Auswahl steuert, welche Daten abgefragt und bei der Berechnung berücksichtigt werden.")
            ' Setup order matters: combo_Inhalt selects the first table, which fires
            ' combo1_SelectedIndexChanged and fills the operation dropdown of fgB.
            Call leeren()
            Call ausblenden()

            Call combo_Inhalt()

            Call Versionscheck.Vollversionscheck()
            If Vollversion = False Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If

        Catch ex As Exception
            ' Any error while loading is shown in the status text. The rest of the setup after the
            ' failing step is skipped.
            TTs.Text = "Fehler: " + ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Each non-empty entry in column 1 of the table list file becomes an item in combo1. If the
    ''' file is missing or yields no entries, setting SelectedIndex to 0 throws, the empty Catch
    ''' hides it and the selector stays empty.
    ''' </summary>
    Private Sub combo_Inhalt()
        Try
            combo1.Items.Clear()
            fgH.Clear()
            fgH.LoadGrid(STO_Speicherort, FileFormatEnum.TextComma, FileFlags.IncludeFixedCells, System.Text.Encoding.Default)
            For i = 1 To fgH.Rows.Count - 1
                If fgH(i, 1) <> "" Then
                    combo1.Items.Add(fgH(i, 1))
                End If
            Next i
            combo1.SelectedIndex = 0


        Catch
        End Try
    End Sub
    Private Sub combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo1.SelectedIndexChanged

        Try
            Dim merker As String
            merker = "|"
            ' The file path is the folder prefix joined directly with the selected table name.
            fgQ.LoadGrid(fgC_Speicherort & combo1.Text, FileFormatEnum.TextComma, FileFlags.IncludeFixedCells, System.Text.Encoding.Default)

            For i = 1 To fgQ.Rows.Count - 1
                If fgQ(i, 1) <> "" Then
                    ' Builds a pipe-separated list such as "|Miete|Zinsen|". In C1FlexGrid the
                    ' leading pipe makes the column editor an editable combo, so users can pick an
                    ' entry or type their own text.
                    merker = merker + fgQ(i, 1) + "|"
                End If
            Next i
            fgB.Cols(2).ComboList = merker
        Catch
        End Try
    End Sub

    Private Sub Barwert_vor_Steuern()
        Try


            Dim Zahlungsrhythmus_Text As String
            Dim monatsFaktor As Integer
            Dim EndDatum As Date
            Dim Anzahl_pro_Jahr As Integer
            Dim AnzahlJahre As Integer
            Dim Zahlung_pos As Boolean
            Dim Zahlung_neg As Boolean
            Dim Geldstrom As Double
            Dim betrag As Double
            Dim fgB1 As New C1FlexGrid
            Dim fgB2 As New C1FlexGrid
            Dim Zeile_Extra As Integer
            Zahlung_neg = False
            Zahlung_pos = False
            TabA.SelectedIndex = 0
            fgB.Row = 2
            fgB.Col = 2
            fgB.Row = 1
            fgB.Col = 1

            For i = 1 To fgB.Rows.Count - 1


                ' Only rows whose first column holds a valid date are expanded; other rows are
                ' ignored.
                If IsDate(fgB(i, 1)) = True Then
                    Zahlungsrhythmus_Text = Trim((Mid(fgB(i, 4), 1, 2)))
                    ' The rhythm is taken from the first two characters of column 4: "Ei"
                    ' (one-time) or empty means a factor of 1. Anything else must start with a
                    ' month count such as "3 " or "12", or the conversion throws and the whole
                    ' calculation ends in the Catch.
                    If Zahlungsrhythmus_Text = "Ei" Or Zahlungsrhythmus_Text = "" Then
                        monatsFaktor = 1
                    Else
                        monatsFaktor = Trim((Mid(fgB(i, 4), 1, 2)))
                    End If
                    ' The last payment date lies monatsFaktor times Anzahl minus one months after
                    ' the start. Example: quarterly (3) with 4 payments from 01.01 gives 3*4-1 =
                    ' 11 months, so 01.12 of the same year.
                    EndDatum = DateAdd(DateInterval.Month, -1 + monatsFaktor * fgB(i, 5), fgB(i, 1))
                    ' Payments per year, e.g. 12/3 = 4 for quarterly. The Integer assignment
                    ' rounds when 12 is not divisible by the factor.
                    Anzahl_pro_Jahr = 12 / monatsFaktor
                    If fgB(i, 7) = True Then
                        Geldstrom = fgB(i, 3)
                    Else
                        Geldstrom = 0
                    End If

                    ' The income-effective part is the amount times the GuV percentage in column
                    ' 8. For example, -1,000 at 100 % gives -1,000, and at 0 % gives 0.
                    betrag = fgB(i, 3) * fgB(i, 8) / 100
                    If fgB(i, 7) = True Then
                        ' Only rows flagged as payments in column 7 are expanded into fgB1,
                        ' starting at row Zeile_Extra.
                        Call Zahlungsreihe_Investition(fgB1, fgB(i, 1), Geldstrom, fgB(i, 2), Anzahl_pro_Jahr, monatsFaktor, 1, 99999999, 0, fgB(i, 6), 1000000000000000.0F, -100000000000000000.0F, EndDatum, 255, False, Zeile_Extra, 1, 1, betrag)
                        ' The next row's series is appended after the rows already written, so all
                        ' series collect in one grid.
                        Zeile_Extra = fgB1.Rows.Count
                    End If
                End If
            Next i

            Dim Zaehlmerker As Integer
            ' The date of the first input row is the reference date to which every payment is
            ' discounted.
            mindate = fgB(1, 1)
            ' The series are sorted by date because the rows were appended row by row of the
            ' input, not in time order.
            fgB1.Sort(SortFlags.Ascending, 1, 1)
            Dim Kalk_Zinssatz As Double
            Kalk_Zinssatz = Barwert_Abfrage.Barzins.Value


            Call Barwertmodul1.KlassikBarwert_MitText(fgB1, Kalk_Zinssatz, 0, mindate, 1, Barwert, fgEff)

            For i = 1 To fgB1.Rows.Count - 1

                ' An effective rate is only searched for when the discounted series contains both
                ' inflows and outflows, since an all-positive or all-negative stream has no rate
                ' that makes its value zero.
                If fgB1(i, 4) > 0 Then
                    Zahlung_pos = True

                ElseIf fgB1(i, 4) < 0 Then
                    Zahlung_neg = True

                End If
            Next

            If Zahlung_pos And Zahlung_neg Then
                effzinsglobal(fgB1, 3, fgB2, effzins, existiert, False)

            Else
                existiert = False

            End If
            ' Column 9 of fgEff is scanned for the payback date; when none is found the field
            ' shows "Nein".
            Call Amort_Datum(fgEff, 9, AMDat, amort_exist)
            If amort_exist Then
                Amort_Dat.Value = AMDat
            Else
                Amort_Dat.Value = "Nein"
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message
            ' fehler tells the caller that the results in fgEff and the result fields are not
            ' valid.
            fehler = True
        End Try
    End Sub

    Private Sub Anzeig_Barwert_Tableau()
        Try
            Dim cr As CellRange
            ' Column 9 of all data rows is reset to white, then only its last row, the final
            ' cumulative value, is highlighted in yellow.
            cr = fgEff.GetCellRange(1, 9, fgEff.Rows.Count - 1, 9)
            cr.Style = fgB.Styles("white")
            cr = fgEff.GetCellRange(fgEff.Rows.Count - 1, 9, fgEff.Rows.Count - 1, 9)
            cr.Style = fgB.Styles("yellow")
            Erg_.Value = Format(Barwert, "##,#0.00")

            If existiert Then
                ErgEff_.Value = Format(effzins, "##,#0.00000") + " %"
            Else
                ErgEff_.Value = "Existiert nicht"
            End If

            ' Moving the cursor to the last row scrolls the final value into view.
            fgEff.Row = fgEff.Rows.Count - 1

            ErgBox.Visible = True
            PDF_Export.Enabled = True
            ToolStripExcel.Enabled = True
            p.Enabled = True
            DruckenToolStripMenuItem.Enabled = True


        Catch ex As Exception
            ' A failure while the cursor is still on header row 0 is treated as an empty payment
            ' table and reported as such instead of the raw error text.
            If fgEff.Row = 0 Then
                TTs.Text = "Es gibt keine Zahlungsvorgänge !"
            Else
                TTs.Text = "Fehler: " + ex.Message

            End If
        End Try


    End Sub


    Private Sub Anzeig_GuV_Tableau()
        Try
            Dim cr As CellRange
            cr = fgEff.GetCellRange(1, 9, fgEff.Rows.Count - 1, 9)
            cr.Style = fgB.Styles("white")
            cr = fgEff.GetCellRange(fgEff.Rows.Count - 1, 9, fgEff.Rows.Count - 1, 9)
            cr.Style = fgB.Styles("yellow")

            ' All non-fixed cells of the profit and loss grid get the two-decimal thousands format
            ' registered in Load.
            cr = fgGuV.GetCellRange(1, 1, fgGuV.Rows.Count - 1, fgGuV.Cols.Count - 1)
            cr.Style = fgGuV.Styles("formatiert")
            ' The grid is sized to the result box minus a 50 pixel margin before the box is made
            ' visible.
            fgGuV.Width = ErgBox.Width - 50
            ErgBox.Visible = True
            PDF_Export.Enabled = True
            ToolStripExcel.Enabled = True
            p.Enabled = True
            DruckenToolStripMenuItem.Enabled = True


        Catch ex As Exception
            TTs.Text = "Fehler: " + ex.Message


        End Try


    End Sub
End Class
