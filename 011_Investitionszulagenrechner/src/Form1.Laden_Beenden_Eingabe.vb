' Sets up the main calculator window when it loads, asks about unsaved input when it closes, and
' tracks edits in its input fields. On load it creates the application data folder, attaches
' explanatory tooltips, lays out two FlexGrid tables (fg2 for the yearly tax inputs, fg3 for the
' year-by-year comparison of the alternatives), then calls neu() and the version check. The edit
' handlers compare a field's text with wertalt and set the shared datenänderung flag. The closing
' handler reads that flag to decide whether to offer saving, and speichern reports a cancelled
' save back through abbruch. Errors in these handlers are caught and shown as fehlertext in TTs.
Option Strict Off
Option Explicit On
Imports System.IO
Imports C1.C1Excel
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Vom Designer generiert " 

#End Region


    ''' <summary>
    ''' neu() and the version check run only after both grids have their final row and column
    ''' counts, styles and captions. An exception at any step jumps to the Catch, so the steps after
    ''' it are not run.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Dim cs, cs2 As CellStyle
            Dim cr1, cr2 As CellRange
            Me.Text = "Investitionsabzugsbetragsrechner - 7g EStG - dalbera"
            Me.KeyPreview = True ' ermöglicht die Reaktion der Form auf Tastatureingaben

            Me.Location = New System.Drawing.Point(0, 0)

            If Not System.IO.File.Exists(appdatapath) Then
                ' DirectoryInfo.Create makes the folder at appdatapath together with any missing
                ' parent folders.
                Dim di As New System.IO.DirectoryInfo(appdatapath)
                di.Create()
            End If

            ' Chr(13) is a carriage return and splits each tooltip into separate lines.
            ToolTip1.SetToolTip(GroupBox1, "Autor:" & Chr(13) & "Dipl.-Kfm. Steuerberater Max Muster" & Chr(13) & "www.dalbera.example")

            ToolTip1.SetToolTip(Planjahr, "Das Jahr, in dem der Investitionsabzugsbetrag geltend gemacht wird." & Chr(13) & "Das" & _
               " Jahr, in dem die Planung der Anschaffung des Anlagegenstands erfolgt.")

            ToolTip1.SetToolTip(AKPlan, "Voraussichtliche, geschätzte Anschaffungskosten/Herstellungskosten des Wirtschaftsgutes")

            ToolTip1.SetToolTip(InvProz, "Der Investitionsabzugsbetrag wird in Höhe dieses Prozentsatzes bezogen auf die geplanten" & _
                " Anschaffungskosten vorgenommen." & Chr(13) & "Es sind maximal 40% möglich.")

            ToolTip1.SetToolTip(RLSumme, "Die Summe aller Investitionsabzugsbeträge aus Vorjahren, die noch nicht rückgängig gemacht" & _
               " bzw. wieder dem Gewinn hinzugerechnet worden sind." & Chr(13) & "Die Summe aller " & _
               "Investitionsabzugsbeträge kann 200.000 € nicht übersteigen. Das wird vom Programm auto" & _
               "matisch berücksichtigt.")

            ToolTip1.SetToolTip(ADatum, "Datum, an dem das Wirtschaftsgut tatsächlich angeschafft/hergestellt wurde/wird." & Chr(13) & _
              "Das Datum wird u.a. für die Berechnungen der Normal-Afa sowie der Steuern benötigt.")


            ToolTip1.SetToolTip(AKIst, "Die Anschaffungskosten/Herstellungskosten, die tatsächlich aufgewendet werden mussten.")

            ToolTip1.SetToolTip(ND, "Wirtschaftliche Nutzungsdauer in Monaten: Die Angabe wird für die Berechnung der Afa benötigt.")

            ToolTip1.SetToolTip(SAfaProz, "Prozentsatz bezogen auf die tatsächlichen Anschaffungskosten-/Herstellungskosten." & _
            " In dieser Höhe wird eine Sonder-Afa geltend gemacht." & Chr(13) & "Es sind maximal " & _
                "20% möglich." & Chr(13) & "Die Sonder-Afa kann auch dann gebildet werden, wenn zuvor kein " & _
                "Investitionsabzugsbetrag geltend gemacht wurde.")

            ToolTip1.SetToolTip(Bescheidmonate, "Anzahl der Monate nach Ablauf eines Wirtschaftsjahres, in dem die Steuerbescheide für die" & _
          " Firma i.d.R. erlassen werden." & Chr(13) & "Die Angabe wird für die Berechnung der Zinsen" & _
          " nach § 233a AO benötigt." & Chr(13) & "In den Fällen, in denen ein Investitionsabzugsbetrag" & _
          " nicht ausgeschöpft wurde, erfolgt eine Korrektur des Steuerbescheides" & Chr(13) & "für das" & _
          " Jahr, in dem der Investitionsabzugsbetrag geltend gemacht wurde." & Chr(13) & "Es fallen " & _
          "Zinsen nach §233a AO an.")

            ToolTip1.SetToolTip(Combo1, "Die Steuern und Auswirkungen auf den Barwert nach Steuern werden in Abhängigkeit von der " _
            & "Rechtsform berechnet.")

            ToolTip1.SetToolTip(DiZins, "Der Zinssatz, mit dem die Differenzen der Steuern in Abhängigkeit vom Zahlungszeitpunkt abdiskontiert werden." _
            & Chr(13) & "Sofern es sich um ein Unternehmen handelt, das für kurzfristige Verbindlichkeiten Kredite aufnimmt," & Chr(13) & _
            "muss hier der Kreditzins nach Steuern eingegeben werden." & Chr(13) & _
            "Sofern es sich um ein Unternehmen mit flüssigen Mitteln handelt," & Chr(13) & _
             "das kurzfristige Verpflichtungen daraus begleichen kann, sollte hier der Zinssatz nach Steuern" & Chr(13) & _
             "für Guthaben mit kurzer Laufzeit eingegeben werden.")

            ToolTip1.SetToolTip(combo3, "Die veranlagungsart wirde benötigt für die Berechnung der Einkommensteuer." & Chr(13) & _
            "Bei Kapitalgesellschaften ist diese Option ohne Bedeutung, da nur die Firmenebene betrachtet wird.")

            ToolTip1.SetToolTip(combo3, "Zeitpunkt für die Auflösung nicht ausgeschöpfter Investitionsabzugsbeträge." & Chr(13) & _
            "Je später dieser Zeitpunkt liegt, desto mehr Zinsen nach § 233a AO fallen an.")

            ToolTip1.SetToolTip(fg2, "Geben Sie hier die Steuerdaten ein." & Chr(13) & "Bei KapGes beschränkt sich die Betrachtung " & _
            "allein auf die Firmensteuern.")

            ToolTip1.SetToolTip(GroupBox2, "Der Vorteil ist die kumulierte Differenz des Barwertes der Steuerzahlunen aus beiden " & _
            "Alternativen:" & Chr(13) & "Alternative 1: Kein Investitionsabzugsbetrag und keine" & _
            " Sonder-Afa werden in Anspruch genommen" & Chr(13) & "Alternative 2: Der Investitionsabzug" & _
            "sbetrag und/oder die Sonder-Afa werden entsprechend der Eingabedaten geltend gemacht.")

            ' Gives the result box the same width as the input box above it, so both line up.
            GroupBox2.Width = GroupBox1.Width


            fg2.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            ' fg2 has a header row plus three data rows; column 0 holds the captions and columns 1
            ' to 101 hold one year each.
            fg2.Rows.Count = 4
            fg2.Cols.Count = 102
            fg2.Height = 105
            fg2.Cols(0).Width = 220
            For i = 0 To fg2.Rows.Count - 1
                fg2.Rows(i).Height = 20
            Next

            ' FormatE shows the Hebesatz row with two decimals; FormatK shows rows 2 and 3 as
            ' currency, and both store cell values as Decimal.
            cs2 = fg2.Styles.Add("FormatE")
            cs2.Format = "N2"
            cs2.DataType = GetType(Decimal)


            cs = fg2.Styles.Add("boldA")
            cs.Font = New Font("Tahoma", 8, FontStyle.Bold)

            'Deklarieren des Stils für Währung
            cs = fg2.Styles.Add("FormatK")
            cs.Format = "C2"
            cs.DataType = GetType(Decimal)

            ' With Cols.Count = 102 the last column index is 101, so cr1 covers row 1 in columns
            ' 1..101 and cr2 covers rows 2..3 in the same columns.
            cr1 = fg2.GetCellRange(1, 1, 1, fg2.Cols.Count - 1)
            cr1.Style = fg2.Styles("FormatE")
            cr2 = fg2.GetCellRange(2, 1, 3, fg2.Cols.Count - 1)
            cr2.Style = fg2.Styles("FormatK")
            fg2(0, 0) = "Jahr"
            fg2(1, 0) = "Gewerbesteuerhebesatz"
            fg2(2, 0) = "Einkommen Firma (vor § 7g)"
            fg2(3, 0) = "übriges Einkommen"

            fg3.Rows(0).TextAlign = TextAlignEnum.CenterCenter
            ' fg3 uses row 0 for the year and rows 1 to 56 for the comparison, with the same 101
            ' year columns as fg2.
            fg3.Rows.Count = 57
            fg3.Cols.Count = 102
            fg3.Cols(0).Width = 220
            For i = 0 To fg3.Rows.Count - 1
                fg3.Rows(i).Height = 20
            Next

            ' A height of 0 hides these rows on screen, but they stay in the grid and can still be
            ' addressed by index.
            For i = 7 To 9
                fg3.Rows(i).Height = 0
            Next
            For i = 16 To 17
                fg3.Rows(i).Height = 0
            Next
            For i = 33 To 39
                fg3.Rows(i).Height = 0
            Next

            ' Rows 1 to 14 are alternative a) without § 7g, rows 18 to 31 are alternative b) with
            ' § 7g, rows 40 to 53 are c) the corrected assessment with § 233a interest, and rows
            ' 55 to 56 hold the result a - b - c. Rows 15, 32 and 54 keep their height but get no
            ' caption, so they show as blank lines between the blocks.
            fg3(0, 0) = "Jahr"
            fg3(1, 0) = "Einkommen Firma (ohne § 7g)"
            fg3(2, 0) = "Normal-Afa"
            fg3(3, 0) = "Einkommen nach Afa"
            fg3(4, 0) = "Gewerbesteuer"
            fg3(5, 0) = "Körperschaftsteuer"
            fg3(6, 0) = "Solidaritätszuschlag"

            fg3(10, 0) = "Einkommensteuer"
            fg3(11, 0) = "Solidaritätszuschlag"
            fg3(12, 0) = "Summe Steuern"
            fg3(13, 0) = "Diskontierungsfaktor"
            fg3(14, 0) = "a) Barwert Steuern"

            fg3(18, 0) = "Investitonsabzugsbetrag § 7g(1)"
            fg3(19, 0) = "Hinzurechnung § 7g(2)"
            fg3(20, 0) = "Betriebsausgabe gem. § 7g(2)S.2"
            fg3(21, 0) = "Sonder-Afa § 7g(5)"
            fg3(22, 0) = "Normal-Afa"

            fg3(23, 0) = "Einkommen Firma (incl. § 7g)"
            fg3(24, 0) = "Gewerbesteuer"
            fg3(25, 0) = "Körperschaftsteuer"
            fg3(26, 0) = "Solidaritätszuschlag"

            fg3(27, 0) = "Einkommensteuer"
            fg3(28, 0) = "Solidaritätszuschlag"
            fg3(29, 0) = "Summe Steuern"
            fg3(30, 0) = "Diskontierungsfaktor"
            fg3(31, 0) = "b) Barwert Steuern"

            fg3(40, 0) = "Korrektur Steuerbescheid"
            fg3(41, 0) = "Korrigierter Investitionsabzugsbetrag"

            fg3(42, 0) = "Einkommen Firma (incl. § 7g)"
            fg3(43, 0) = "Gewerbesteuer"
            fg3(44, 0) = "Körperschaftsteuer"
            fg3(45, 0) = "Solidaritätszuschlag"

            fg3(46, 0) = "Einkommensteuer"
            fg3(47, 0) = "Solidaritätszuschlag"
            fg3(48, 0) = "Summe Steuern"
            fg3(49, 0) = "Monate bis Erlass Korrekturbescheid"
            fg3(50, 0) = "Zinsen § 233a AO"
            fg3(51, 0) = "Summe Steuernachzahlung + Zinsen"
            fg3(52, 0) = "Diskontierungsfaktor"
            fg3(53, 0) = "c) Barwert Steuernachzahlung + Zinsen"

            fg3(55, 0) = "Differenz Barwerte: a - b - c"
            fg3(56, 0) = "Kumulierte Barwertdifferenz"

            ' The help file is looked up in the folder the program runs from.
            HelpProvider1.HelpNamespace = My.Application.Info.DirectoryPath & "\Investitionszulagenrechner.chm"

            Me.Location = New System.Drawing.Point(0, 0)
            neu()

            ' Vollversionscheck sets Vollversion and the Reg array used below.
            Call Versionscheck.Vollversionscheck()

            ' When Vollversion is False, the GoTo skips the registration text, so the status bar
            ' shows only "Testversion".
            If Vollversion = False Then
                ToolStripStatusLabel1.Text = "Testversion"
                GoTo weiter1
            End If

            ' Elements 1 and 2 of Reg are joined with spaces after "Registriert für".
            ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
weiter1:
        Catch
            TTs.Text = fehlertext
        End Try

    End Sub

    ''' <summary>
    ''' The prompt appears only when datenänderung is True; otherwise the form closes without a
    ''' question.
    ''' </summary>
    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try

            ' antwort is declared as Object and is compared with MsgBoxResult values, which works
            ' because Option Strict is Off.
            Dim antwort As Object

            If datenänderung = True Then

                antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden des Programms verloren." & Chr(13) & Chr(13) & "Möchten Sie Ihre Daten speichern ?", MsgBoxStyle.YesNoCancel, "Beenden")

                ' Setting e.Cancel keeps the form open. No ends the program at once, and Yes saves
                ' first and keeps the form open when speichern sets abbruch.
                If antwort = MsgBoxResult.Cancel Then
                    e.Cancel = True
                ElseIf antwort = MsgBoxResult.No Then
                    End
                ElseIf antwort = MsgBoxResult.Yes Then
                    Call speichern()
                    If abbruch = True Then e.Cancel = True
                End If
            End If

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub


    ''' <summary>
    ''' Together with KeyPreview this makes Enter behave like Tab on the whole form:
    ''' ProcessTabKey(True) moves focus to the next control in tab order.
    ''' </summary>
    Private Sub Form1_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        Me.KeyDown 'Trap die Keystroke-Events

        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            ' Marking the key as handled stops the focused control from also processing the Enter
            ' key.
            e.Handled = True
        End If

    End Sub


    ''' <summary>
    ''' This handler and TextBox_lostfocus below react to largely the same fields and apply the same
    ''' comparison with wertalt, so a change is flagged as soon as focus moves away from a field.
    ''' </summary>
    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles RLSumme.Leave, SAfaProz.Leave, ND.Leave, InvProz.Leave, Planjahr.Leave, AKPlan.Leave, zins.Leave, _
       AKIst.Leave, ADatum.Leave, Bescheidmonate.Leave, DiZins.Leave

        ' A text differing from wertalt marks the data as changed. It also resets Vorteil to "--"
        ' so a result from the old inputs is not shown. ADatum is a MaskedTextBox, not a TextBox.
        If wertalt <> CType(sender, Control).Text Then
            datenänderung = True
            Vorteil.Text = "--"
        End If

    End Sub

    ''' <summary>
    ''' Handles the fields' LostFocus events; an empty field is first replaced with "0", so it is
    ''' never left blank.
    ''' </summary>
    Private Sub TextBox_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles RLSumme.LostFocus, SAfaProz.LostFocus, ND.LostFocus, InvProz.LostFocus, Planjahr.LostFocus, AKPlan.LostFocus, zins.LostFocus, _
        AKIst.LostFocus, Anschaffungsdatum.LostFocus, Bescheidmonate.LostFocus, DiZins.LostFocus

        Try

            ' tb is a field shared with other code and afterwards refers to the last field that
            ' lost focus. If sender is not a TextBox, the cast throws and the Catch shows
            ' fehlertext.
            tb = CType(sender, TextBox)

            ' With Option Strict Off the integer 0 is converted to the text "0". For example, if
            ' wertalt is "1000" and the user clears the field, the text becomes "0", differs from
            ' wertalt, and the data is marked as changed.
            If tb.Text = "" Then tb.Text = 0

            If wertalt <> tb.Text Then
                datenänderung = True
                ' Resetting Vorteil to "--" hides the result computed from the earlier inputs
                ' until the calculation is run again.
                Vorteil.Text = "--"
            End If

        Catch
            TTs.Text = fehlertext
            Beep()
        End Try

    End Sub


End Class
