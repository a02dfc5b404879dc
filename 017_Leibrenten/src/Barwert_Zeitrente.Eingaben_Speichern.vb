Imports System.IO

Partial Public Class Barwert_Zeitrente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values are compared as numbers, so retyping "5" as "5,0" is not counted as a change. Empty
    ''' text becomes 0 first so CDbl has a number to read; text CDbl cannot read throws, the message
    ''' goes to the status bar and datenänderung is left unchanged.
    ''' </summary>
    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Betrag.Leave, Zins.Leave, Anzahl.Leave, Delta.Leave, Delta2.Leave, DynAnz.Leave, Maxsparrate.Leave, Minsparrate.Leave   ' Textbox enthält Zahl !!
        Try
            tb = sender
            If tb.Text = "" Then TB.text = 0
            If CDbl(IIf(wertalt = "", 0, wertalt)) = CDbl(tb.Text) Then
            Else
                datenänderung = True
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles Betrag.LostFocus, Zins.LostFocus, Anzahl.LostFocus, Delta.LostFocus, Delta2.LostFocus, DynAnz.LostFocus, Maxsparrate.LostFocus, Minsparrate.LostFocus, Notiz.LostFocus   ' Textbox enthält Zahl !!
        Try
            tb = sender
            If tb.Text = "" Then TB.text = 0
            ' Runs for every sender: if Notiz was emptied it became "0" above and is replaced by
            ' the placeholder text.
            If Notiz.Text = "0" Then Notiz.Text = "Notiz:"

            If (tb Is Notiz AndAlso wertalt = tb.Text) OrElse (tb IsNot Notiz AndAlso CDbl(IIf(wertalt = "", 0, wertalt)) = CDbl(tb.Text)) Then
            Else
                datenänderung = True
                Ausblenden()
            End If


        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Dates are compared as text, so any edit to the text, even one that leaves the same date,
    ''' counts as a change.
    ''' </summary>
    Private Sub TextBox_Leave_Datum(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anfdatum.Leave, ratdatum1.Leave   ' Textbox enthält Datum !!   - prüfung gesondert betrachten
        Try
            tb = sender
            If wertalt = tb.Text Then
            Else
                datenänderung = True
                Ausblenden()              ' Speicherbutton sperren
            End If

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' This handler is also wired to Leave, so it runs alongside TextBox_Leave_Datum when a date
    ''' box is left.
    ''' </summary>
    Private Sub TextBox_lostfocus_Datum(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Anfdatum.Leave, ratdatum1.Leave      ' Textfeld Datum
        Try
            tb = sender
            If wertalt = tb.Text Then
            Else
                datenänderung = True
                Ausblenden()          ' Speicherbutton sperren
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Every Leave/LostFocus handler compares against wertalt, so it must be captured here on
    ''' entry; tb and wertalt are shared, so only the box that has focus is tracked.
    ''' </summary>
    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Betrag.GotFocus, Zins.GotFocus, Anzahl.GotFocus, Delta.GotFocus, Delta2.GotFocus, DynAnz.GotFocus, Maxsparrate.GotFocus, Minsparrate.GotFocus, Notiz.GotFocus, Anfdatum.GotFocus, ratdatum1.GotFocus      ' Textfeld nur Zahlen oder Datum
        tb = sender                           ' Textbox aktueller - merken um festzustellen ob Änderung vorliegt
        wertalt = tb.Text
    End Sub

    Private Sub combo_gotfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo1.GotFocus   ' Combobox 
        tk = sender
        comboindexalt = tk.SelectedIndex
    End Sub

    Private Sub combo_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo1.Leave        ' Combobox 
        Try
            tk = sender
            ' Only the index on leaving is compared with the one on entry, so choosing another
            ' entry and switching back is not counted as a change.
            If tk.SelectedIndex = comboindexalt Then
            Else
                datenänderung = True       ' neue Daten
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub checkbox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles check1.GotFocus, check2.GotFocus, check3.GotFocus, check4.GotFocus, check5.GotFocus    ' Checkbox 
        Try
            tc = sender
            checkindexalt = tc.Checked
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub checkbox_leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1.Leave, check2.Leave, check3.Leave, check4.Leave, check5.Leave      ' Checkbox 
        Try
            tc = sender
            ' As with the combobox, only the state on leaving counts; toggling twice is not a
            ' change.
            If tc.Checked = checkindexalt Then
            Else
                datenänderung = True       ' neue Daten
                Ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' On the second tab KeyPreview is off, so keys reach the focused control there before the form
    ''' sees them.
    ''' </summary>
    Private Sub tabA_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabA.Click, TabA.SelectedIndexChanged      ' Registerwechsel
        Try
            KeyPreview = True
            If TabA.SelectedIndex = 1 Then KeyPreview = False   ' Tastaturkontrolle nicht auf Formular wenn 2. Register

        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub tabA_change(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabA.Deselected      ' Registerwechsel
        ' Clears any status message when the tab is left so it does not carry over to the next
        ' tab.
        TTs.Text = "" : TTs.BackColor = Color.Empty
    End Sub

    ''' <summary>
    ''' Focusing the tool strip first moves focus off the active input, so its Leave/LostFocus
    ''' handlers run and datenänderung includes the last edit before it is tested.
    ''' </summary>
    Private Sub Form1_formclosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing       ' Prüfen ob Daten geändert
        Try
            ToolStrip1.Focus()
            If datenänderung = True Then
                Dim meldung As Object

                meldung = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern")
                ' Cancel keeps the form open without saving or clearing the flag.
                If meldung = MsgBoxResult.Cancel Then
                    e.Cancel = True
                    Exit Sub
                ElseIf meldung = MsgBoxResult.No Then
                    ' The flag is cleared before Me.Close, so any further closing pass skips this
                    ' prompt.
                    datenänderung = False          ' unsaved data - egal
                    Me.Close()

                ElseIf meldung = MsgBoxResult.Yes Then
                    speichern()
                    ' If saving did not succeed or the Save As was cancelled, closing is cancelled
                    ' so the inputs stay on screen.
                    If datok = False Or Dateiname = "" Then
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
    ''' Same prompt as on closing but with no Cancel: No only clears the flag, Yes clears it only
    ''' after a successful save (not after a cancelled Save As). The callers read the flag to decide whether to go on.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            ToolStrip1.Focus()
            If datenänderung = True Then
                Dim meldung As Object

                meldung = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." & Chr(13) & "Wir empfehlen Ihnen Ihre Eingaben zu speichern." & Chr(13) & Chr(13) & "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")

                If meldung = MsgBoxResult.No Then
                    datenänderung = False          ' unsaved data - egal

                ElseIf meldung = MsgBoxResult.Yes Then
                    speichern()
                    ' A cancelled Save As leaves Dateiname empty and datok set.
                    If datok = False Or Dateiname = "" Then
                        Exit Sub
                    End If
                    datenänderung = False
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub

    Private Sub speichernunter()
        Try
            Eingabedaten()
            SaveFileDialog1.Filter = "(*.BZR)|*.BZR"      ' Dialog Dateityp 
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then

                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextCustom, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)   ' flexgrid Daten speichern        Bits 8 = Multi Display wenn mehrere Sheets     3 = Format .xfg 
                Dateiname = SaveFileDialog1.FileName
                ' The title shows the file now bound to the form, which later plain saves reuse
                ' through Dateiname.
                Me.Text = toolname & Programmname & "     " & Dateiname           ' Formulartitel
                TTs.Text = Dateiname
                datenänderung = False
                abbruch = False

                Dim file, verz, dat As String
                dat = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                file = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                verz = dat & "\Ratenkredit_ZinsRE_" & file
                file = dat & "\Ratenkredit_fgVRE_" & file
            
            Else
                ' abbruch tells callers whether the dialog was cancelled; on cancel nothing is
                ' written and datenänderung stays set.
                abbruch = True
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub speichern()
        Try
            ' datok tells the callers whether the save went through; the Catch clears it.
            datok = True

            ' With a known file name the file is overwritten without a dialog; otherwise this
            ' behaves like speichernunter.
            If Dateiname <> "" Then                       ' Dateiname angegeben und kein Dialog?
                Eingabedaten()

                SaveFileDialog1.FileName = Dateiname                            ' Dateiname nicht verändern
                EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.TextCustom, C1.Win.C1FlexGrid.FileFlags.AsDisplayed)                      ' flexgrid Daten speichern        Bits: 8 = Multi Display wenn mehrere Sheets     3 = Format .xfg 
                datenänderung = False

                Dim file, verz, dat As String
                dat = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                file = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
                verz = dat & "\Ratenkredit_ZinsRE_" & file
                file = dat & "\Ratenkredit_fgVRE_" & file
            

            Else                                          ' kein Dateiname angegeben und kein Dialog - gleichwertig speichernunter
                ' Clearing the name keeps the dialog from proposing a file name left over from
                ' earlier.
                SaveFileDialog1.FileName = ""
                speichernunter()
            End If
        Catch ex As Exception
            datok = False
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

End Class
