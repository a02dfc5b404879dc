' Event handlers for the main form. They track unsaved edits in the shared flag datenänderung and
' reject dates and years that fall in a financial year already locked by the annual closing
' (Spjahr). Text boxes, combos and check boxes save their value on GotFocus into a shared field
' (wertalt, comboindexalt, checkindexalt) and compare it when focus leaves. Radio buttons set the
' flag on every click. Date fields, year fields and three grids compare their year with Spjahr,
' show a red message in TTs and disable Button2/Button5. FormClosing, beenden and Änderungscheck
' ask about unsaved changes, call Speich and then read datok and datenänderung.
Option Strict Off
Option Explicit On
Imports C1.Win.C1Input
Imports System
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports C1.Win.C1FlexGrid
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "3. Designer-geführte Ereignisse"

    ' Stellt die Werte der Textboxen und Kombos vor der Änderung in "wertalt" und setzt "datenänderung bei Änderung True
    ''' <summary>
    ''' Leave fires before LostFocus, so a change is flagged here before TextBox_lostfocus may
    ''' rewrite an empty field.
    ''' </summary>
    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles InvNr.Leave, Erinnerungswert.Leave, ND.Leave, LEinheit.Leave, KoStelle.Leave, Gesleistung.Leave, AK.Leave, ÜWert.Leave, ÜJahr.Leave, Restwert.Leave, WG_Name.Leave, AD_Datum.Leave, AB_Datum.Leave, Umb_Datum.Leave
        ' A cast error, for example when the sender is not a TextBox, only puts fehlertext into
        ' TTs. The flag is left unchanged.
        Try
            tb = CType(sender, TextBox)
            If wertalt <> tb.Text Then datenänderung = True
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    ''' <summary>
    ''' An empty field is rewritten here. That is why Leave must already have compared the text as
    ''' it was typed.
    ''' </summary>
    Private Sub TextBox_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles InvNr.LostFocus, Erinnerungswert.LostFocus, ND.LostFocus, LEinheit.LostFocus, KoStelle.LostFocus, Gesleistung.LostFocus, AK.LostFocus, ÜWert.LostFocus, ÜJahr.LostFocus, Restwert.LostFocus, WG_Name.LostFocus, AD_Datum.LostFocus, AB_Datum.LostFocus, Umb_Datum.LostFocus
        Try
            tb = CType(sender, TextBox)
            ' Option Strict Off turns the number 0 into the text "0". A field that was empty on
            ' entry therefore counts as changed below, because wertalt "" differs from "0".
            If tb.Text = "" Then tb.Text = 0

            If wertalt <> tb.Text Then datenänderung = True
        Catch
            TTs.Text = fehlertext
        End Try
    End Sub
    ''' <summary>
    ''' Saves the text on entry into the shared field wertalt. Leave and LostFocus compare against
    ''' it. Only one value is held, which works because only one box has focus at a time.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles InvNr.GotFocus, Erinnerungswert.GotFocus, ND.GotFocus, LEinheit.GotFocus, KoStelle.GotFocus, Gesleistung.GotFocus, AK.GotFocus, ÜWert.GotFocus, ÜJahr.GotFocus, Restwert.GotFocus, WG_Name.GotFocus, AD_Datum.GotFocus, AB_Datum.GotFocus, Umb_Datum.GotFocus
        tb = CType(sender, TextBox)
        wertalt = tb.Text
    End Sub
    ''' <summary>
    ''' AD_Datum is also in TextBox_lostfocus's Handles list, so both handlers run when it loses
    ''' focus. This one only checks the locked year.
    ''' </summary>
    Private Sub ADDatum_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AD_Datum.LostFocus
        Try

            If IsDate(AD_Datum.Value) = True Then
                ' The date is locked when its year is at or before Spjahr. With Spjahr = 2022,
                ' 15.03.2022 is rejected and 02.01.2023 is accepted.
                If Year(AD_Datum.Value) <= Spjahr Then
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    TTs.Text = "Unzulässiges Datum: Das Wirtschaftjahr ist gesperrt (Jahresabschluss ist schon erfolgt). Sie können die Sperrung aufheben unter 'Firma bearbeiten/Jahresabschluss."

                    AD_Datum.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)

                    ' Calling Focus from inside LostFocus sends the user back into the field until
                    ' a date in an open year is entered.
                    AD_Datum.Focus()
                Else
                    AD_Datum.BackColor = System.Drawing.Color.Empty
                    TTs.BackColor = System.Drawing.Color.Empty
                    TTs.Text = ""
                End If
            End If

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Checks a valuation date in this order: it is a valid date, its year is not locked, and it is
    ''' not before the start date that applies. The start date is the purchase date for rabo6, 1
    ''' January of the takeover year for rabo7 without check2, or Umb_Datum for rabo7 with check2.
    ''' Any failure disables Button2 and Button5 and leaves through Exit Sub. Only a date that
    ''' passes every check reaches the final reset.
    ''' </summary>
    Private Sub BewDatum_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BewDate_B.LostFocus, BewDate.LostFocus
        Try

            tb = CType(sender, TextBox)
            If IsDate(tb.Text) = True Then
                If Year(tb.Text) <= Spjahr Then
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    TTs.Text = "Unzulässiges Datum: Das Wirtschaftjahr ist gesperrt (Jahresabschluss ist schon erfolgt). Sie können die Sperrung aufheben unter 'Firma bearbeiten/Jahresabschluss."
                    Button2.Enabled = False
                    Button5.Enabled = False
                    Exit Sub
                Else
                    TTs.Text = ""
                    TTs.BackColor = System.Drawing.Color.Empty
                    ' Both buttons are enabled again before the comparisons below. A later failure
                    ' disables them once more.
                    Button2.Enabled = True
                    Button5.Enabled = True
                    ' And evaluates both sides, so CDate(AD_Datum.Value) runs even when rabo6 is
                    ' not checked. An exception from any conversion goes to the Catch and shows a
                    ' message box.
                    If rabo6.Checked And CDate(tb.Text) < CDate(AD_Datum.Value) Then
                        TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                        TTs.Text = "Das Datum darf nicht vor dem Anschaffungsdatum liegen."
                        Button2.Enabled = False
                        Button5.Enabled = False
                        Exit Sub
                    ElseIf rabo7.Checked And check2.Checked = False Then
                        ' Builds 1 January of the takeover year as text. ÜJahr "2019" gives
                        ' "01.01.2019", which CDate parses with the current culture.
                        If CDate(tb.Text) < CDate("01.01." + ÜJahr.Text) Then
                            TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                            TTs.Text = "Das Datum darf nicht vor dem Übernahmedatum liegen."
                            Button2.Enabled = False
                            Button5.Enabled = False
                            Exit Sub
                        End If
                    ElseIf rabo7.Checked AndAlso check2.Checked AndAlso CDate(tb.Text) < CDate(Umb_Datum.Text) Then
                        TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                        TTs.Text = "Das Datum darf nicht vor dem Übernahmedatum liegen."
                        Button2.Enabled = False
                        Button5.Enabled = False
                        Exit Sub
                    Else
                        TTs.Text = ""
                        TTs.BackColor = System.Drawing.Color.Empty
                    End If
                End If
            Else
                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                TTs.Text = "Unzulässiges Datum (Format: tt.mm.jjjj"
                Button2.Enabled = False
                Button5.Enabled = False
                Exit Sub
            End If
            TTs.BackColor = System.Drawing.Color.Empty
            TTs.Text = ""
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Checks a year with exactly four characters. Other lengths skip every check and leave Button2
    ''' as it was. Unlike BewDatum_lostfocus, Button5 is not touched here.
    ''' </summary>
    Private Sub BewJahr_lostfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BewJahr.LostFocus
        Try

            tb = CType(sender, TextBox)

            If Len((tb.Text)) = 4 Then
                ' With Spjahr = 2022, "2022" is locked and "2023" moves on to the start-year
                ' checks.
                If CDbl((tb.Text)) <= Spjahr Then
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                    TTs.Text = "Unzulässiges Datum: Das Wirtschaftjahr ist gesperrt (Jahresabschluss ist schon erfolgt). Sie können die Sperrung aufheben unter 'Firma bearbeiten/Jahresabschluss."
                    Button2.Enabled = False
                Else
                    TTs.Text = ""
                    TTs.BackColor = System.Drawing.Color.Empty
                    Button2.Enabled = True
                    If rabo6.Checked And CInt(tb.Text) < Year(AD_Datum.Value) Then
                        TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                        TTs.Text = "Das Jahr darf nicht vor dem Anschaffungsjahr liegen."
                        Button2.Enabled = False
                    ElseIf rabo7.Checked And check2.Checked = False Then
                        ' ÜJahr.Value is compared directly with the entered year. Only the year
                        ' counts here, not a full date as in BewDatum_lostfocus.
                        If CInt(tb.Text) < ÜJahr.Value Then
                            TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                            TTs.Text = "Das Jahr darf nicht vor dem Übernahmejahr liegen."
                            Button2.Enabled = False
                        End If
                    ElseIf rabo7.Checked And check2.Checked And CInt(tb.Text) < Year(Umb_Datum.Value) Then
                        TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122)
                        TTs.Text = "Das Jahr darf nicht vor dem Zubuchungsjahr liegen."
                        Button2.Enabled = False
                    Else
                        TTs.Text = ""
                        TTs.BackColor = System.Drawing.Color.Empty
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' In fgSAfa the years run across the columns, so the year is read from row 0 of the edited
    ''' column. CDbl runs before the length check, so text that is not a number in that header goes
    ''' to the Catch.
    ''' </summary>
    Public Sub fgSAFA_KeyPressEdit(sender As Object, e As KeyPressEditEventArgs) Handles fgSAfa.KeyPressEdit
        Try
            Dim r As Double = CDbl(fgSAfa(0, e.Col))


            ' Only headers of four or more characters count as a year, so other header text never
            ' blocks input.
            If Len(CStr(fgSAfa(0, e.Col))) >= 4 Then
                If r <= Spjahr Then
                    MsgBox("Unzulässige Eingabe. Das Jahr ist wegen 'Jahresabschluss' gesperrt.:" + Chr(13) +
                           "Das Wirtschaftjahr ist gesperrt (Jahresabschluss ist schon erfolgt.)" +
                           Chr(13) + "Sie können die Sperrung aufheben über 'Firma bearbeiten'/'Jahresabschluss'")


                    ' Handled = True drops the keystroke. Chr(False) becomes Chr(0), which clears
                    ' the character, so nothing reaches the cell.
                    e.Handled = True
                    e.KeyChar = Chr(False)
                Else
                    ' Any keystroke accepted in an open year counts as a change, even if the value
                    ' ends up the same.
                    datenänderung = True
                End If

            End If

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' In fgMAFA the years run down the rows, so the year is read from column 0 of the edited row.
    ''' The check and the key blocking are the same as in fgSAFA_KeyPressEdit.
    ''' </summary>
    Public Sub fgMafa_KeyPressEdit(sender As Object, e As KeyPressEditEventArgs) Handles fgMAFA.KeyPressEdit
        Try
            Dim r As Double = CDbl(fgMAFA(e.Row, 0))
            If Len(CStr(fgMAFA(e.Row, 0))) >= 4 Then
                If r <= Spjahr Then
                    MsgBox("Unzulässige Eingabe. Das Jahr ist wegen 'Jahresabschluss' gesperrt.:" + Chr(13) +
                           "Das Wirtschaftjahr ist gesperrt (Jahresabschluss ist schon erfolgt.)" +
                           Chr(13) + "Sie können die Sperrung aufheben über 'Firma bearbeiten'/'Jahresabschluss'")


                    e.Handled = True
                    e.KeyChar = Chr(False)
                Else
                    datenänderung = True
                End If
            End If

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Mouse clicks do not raise KeyPressEdit, so Boolean cells in locked rows are guarded here.
    ''' Row and Col are the grid's current cell, not the click position from e.
    ''' </summary>
    Public Sub fgMafa_Mouseclick(sender As Object, e As MouseEventArgs) Handles fgMAFA.MouseClick
        Try
            Dim r As Double = CDbl(fgMAFA(fgMAFA.Row, 0))
            If Len(CStr(fgMAFA(fgMAFA.Row, 0))) >= 4 Then
                If r <= Spjahr Then
                    ' In a locked year a Boolean cell gets its value inverted, which takes back
                    ' the toggle the click made. Other cell types are left as they are and only
                    ' the message is shown.
                    If TypeOf fgMAFA(fgMAFA.Row, fgMAFA.Col) Is Boolean Then
                        If fgMAFA(fgMAFA.Row, fgMAFA.Col) = True Then
                            fgMAFA(fgMAFA.Row, fgMAFA.Col) = False
                        Else
                            fgMAFA(fgMAFA.Row, fgMAFA.Col) = True
                        End If
                    End If

                    MsgBox("Unzulässige Eingabe. Das Jahr ist wegen 'Jahresabschluss' gesperrt.:" + Chr(13) +
                           "Das Wirtschaftjahr ist gesperrt (Jahresabschluss ist schon erfolgt.)" +
                           Chr(13) + "Sie können die Sperrung aufheben über 'Firma bearbeiten'/'Jahresabschluss'")

                Else
                    datenänderung = True
                End If
            End If

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same rule for fgLAfa, with the year in column 0 of the edited row.
    ''' </summary>
    Public Sub fgLafa_KeyPressEdit(sender As Object, e As KeyPressEditEventArgs) Handles fgLAfa.KeyPressEdit
        Try
            Dim r As Double = CDbl(fgLAfa(e.Row, 0))
            If Len(CStr(fgLAfa(e.Row, 0))) >= 4 Then
                If r <= Spjahr Then
                    MsgBox("Unzulässige Eingabe. Das Jahr ist wegen 'Jahresabschluss' gesperrt.:" + Chr(13) +
                           "Das Wirtschaftjahr ist gesperrt (Jahresabschluss ist schon erfolgt.)" +
                           Chr(13) + "Sie können die Sperrung aufheben über 'Firma bearbeiten'/'Jahresabschluss'")


                    e.Handled = True
                    e.KeyChar = Chr(False)
                Else
                    datenänderung = True
                End If
            End If

        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub
    ' combos
    ''' <summary>
    ''' Stores the index on entry. Leave compares against it, so browsing and returning to the same
    ''' entry is not a change.
    ''' </summary>
    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.GotFocus, Combo3.GotFocus, Combo4.GotFocus, combo6.GotFocus, Combo5.GotFocus
        tk = CType(sender, ComboBox)
        comboindexalt = tk.SelectedIndex
    End Sub
    ''' <summary>
    ''' Compares with the index saved on entry. A changed selection that is set back before leaving
    ''' is not flagged.
    ''' </summary>
    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles combo1.Leave, Combo3.Leave, Combo4.Leave, Combo5.Leave, combo6.Leave
        tk = CType(sender, ComboBox)
        If tk.SelectedIndex <> comboindexalt Then datenänderung = True
    End Sub

    ' radiobuttons
    Private Sub radiobutton_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb1.Click, rb2.Click, rb3.Click, rb4.Click, rb5.Click, rb6.Click, rb7.Click, rb8.Click, rabo6.Click, rabo7.Click
        datenänderung = True
    End Sub
    ' checkboxen
    ''' <summary>
    ''' Stores the checked state on entry. Toggling twice before leaving is not flagged.
    ''' </summary>
    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles check2.GotFocus, CheckBox2.GotFocus, Check1.GotFocus
        tc = CType(sender, CheckBox)
        checkindexalt = tc.Checked
    End Sub
    Private Sub checkbox_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles check2.Leave, CheckBox2.Leave, Check1.Leave
        tc = CType(sender, CheckBox)
        If tc.Checked <> checkindexalt Then datenänderung = True
    End Sub

    ''' <summary>
    ''' Moving focus to the toolbar makes the focused control raise Leave/LostFocus, so a pending
    ''' edit is flagged before the flag is read.
    ''' </summary>
    Private Sub Form1_formclosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ToolStrip1.Focus()
        Dim frage
        If datenänderung = True Then
            frage = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." + Chr(13) +
                           "Wir empfehlen Ihnen Ihre Eingaben zu speichern." + Chr(13) +
                           Chr(13) + "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
            ' Cancel keeps the form open. No ends the program at once with End, without saving and
            ' without the rest of the closing sequence.
            If frage = MsgBoxResult.Cancel Then
                e.Cancel = True
            ElseIf frage = MsgBoxResult.No Then
                End

            ElseIf frage = MsgBoxResult.Yes Then
                Speich()
                ' A failed check or save cancels the close, so unsaved data stays on screen. Speich
                ' clears datenänderung only after a successful save.
                If datok = False OrElse datenänderung Then e.Cancel = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' With no pending changes the program ends at once, and after a successful save. Cancel or a
    ''' failed save returns without ending.
    ''' </summary>
    Private Sub beenden()
        ' Same focus move as in FormClosing, so an edit in the current field is counted.
        ToolStrip1.Focus()
        Dim frage
        If datenänderung = True Then
            frage = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." + Chr(13) +
                           "Wir empfehlen Ihnen Ihre Eingaben zu speichern." + Chr(13) +
                           Chr(13) + "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
            If frage = MsgBoxResult.Cancel Then Exit Sub
            If frage = MsgBoxResult.No Then
                End

            ElseIf frage = MsgBoxResult.Yes Then
                Speich()
                If datok = False OrElse datenänderung Then Exit Sub
                End
            End If
        Else
            End
        End If
    End Sub
    ''' <summary>
    ''' Asks about unsaved changes before work moves on inside the program. There is no Cancel, and
    ''' the caller gets no result. After No, or after a successful save, the flag is cleared. After
    ''' a failed save it stays True.
    ''' </summary>
    Private Sub Änderungscheck()
        ToolStrip1.Focus()
        Dim frage
        If datenänderung = True Then
            frage = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." + Chr(13) +
                           "Wir empfehlen Ihnen Ihre Eingaben zu speichern." + Chr(13) +
                           Chr(13) + "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
            If frage = MsgBoxResult.No Then
                ' The entries stay on screen but are now treated as unchanged, so they are not
                ' asked about again.
                datenänderung = False
                Exit Sub
            ElseIf frage = MsgBoxResult.Yes Then
                Speich()
                If datok = False Then Exit Sub
                datenänderung = False
            End If

        End If
    End Sub
    ''' <summary>
    ''' Sets up the form: it resets FirmaAufruf, sets the title, and places the window at the
    ''' top-left of the screen. It also registers the cell styles "red" and "white" in fgSAfa and
    ''' fgBew so other code can apply them by name.
    ''' </summary>
    Private Sub ersteDaten()
        FirmaAufruf = 0
        ' Chr(34) adds a double-quote character at the end of the window title.
        Me.Text = "Abschreibung und Anlagevermögen * dalbera.com" + Chr(34)

        ' KeyPreview lets the form receive key events before the focused control does.
        Me.KeyPreview = True
        Me.Location = New Point(0, 0)

        Dim newStyle_rot As C1.Win.C1FlexGrid.CellStyle = fgSAfa.Styles.Add("red")
        newStyle_rot.BackColor = System.Drawing.Color.OrangeRed
        Dim newStyle_we As C1.Win.C1FlexGrid.CellStyle = fgSAfa.Styles.Add("white")
        newStyle_we.BackColor = System.Drawing.Color.White

        Dim newStyleb_rot As C1.Win.C1FlexGrid.CellStyle = fgBew.Styles.Add("red")
        newStyleb_rot.BackColor = System.Drawing.Color.OrangeRed
        Dim newStyleb_we As C1.Win.C1FlexGrid.CellStyle = fgBew.Styles.Add("white")
        newStyleb_we.BackColor = System.Drawing.Color.White

    End Sub
#End Region

#Region "07 Variablen"

#End Region

End Class
