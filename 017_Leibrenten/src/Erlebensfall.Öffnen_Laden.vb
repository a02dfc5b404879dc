' Opens, resets and initialises the inputs of the Erlebensfall form. öffnen reads a .L7R file into
' the grid EG and copies each row's column-2 value into one input control, leeren puts every
' control back to its default, and Form1_Load sets the mode, icon, support files and tooltip
' timing before calling leeren. The flag datenänderung and the path Dateiname are shared by these
' routines: Änderungscheck offers to save while the flag is set, and the New and Open handlers go
' ahead only once it is clear. Ausblenden and einblenden hide or show the result boxes and output
' commands, and checker and checkerb enable inputs according to their checkboxes.
Imports System
Imports System.Globalization.DateTimeFormatInfo
Imports System.Object
Imports System.String
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid.Util
Imports Microsoft.Win32
Imports pdf = C1.C1Pdf                                ' add (C1.C1Pdf.2 Reference)
Imports System.Runtime.InteropServices
Imports System.Threading.Thread
Imports System.Windows.Forms.UserControl
Imports System.Globalization.CultureInfo
Imports System.Security.Permissions
Partial Public Class Erlebensfall
    Inherits System.Windows.Forms.Form


    'Daten laden
    Private Sub öffnen()
        EG.Focus()

        Try
            Me.KeyPreview = True
            OpenFileDialog1.Filter = "(*.L7R)|*.L7R"

            Dim hilf, endung As String
            Dim dia As DialogResult

            endung = ".L7R"

            dia = OpenFileDialog1.ShowDialog()
            If dia = DialogResult.OK Then
                hilf = OpenFileDialog1.FileName
                ' Keeps the last four characters of the chosen path, so "fall.l7r" gives ".l7r",
                ' which UCase turns into ".L7R" for the comparison.
                hilf = Mid(hilf, Len(hilf) - 3, 4)
                If Not UCase(hilf) = endung Then
                    TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung " _
                     + endung + "sind zulässig."
                    TTs.BackColor = Drawing.Color.FromArgb(255, 160, 122)
                    Exit Sub
                Else
                    TTs.BackColor = Drawing.Color.Empty
                End If
                ' The case file is an Excel sheet in which each grid row holds one field, with its
                ' value in column 2. The rows read below run from 1 to 59, and rows 8 and 51 are
                ' not read.
                EG.LoadGrid(OpenFileDialog1.FileName, FileFormatEnum.Excel, FileFlags.AsDisplayed)
                ' Until every field is read, a save may overwrite neither the old nor the new file.
                Dateiname = ""

              
                ' CByte throws for text or for values outside 0 to 255, and an index the combo
                ' does not have also throws. Either error lands in the outer Catch, which writes
                ' the message to TTs and stops loading midway.
                combo1.SelectedIndex = CByte(EG.Item(1, 2))



                Gebdatum1.Value = EG.Item(2, 2)
                Namen.Value = EG.Item(3, 2)
                check1.Checked = EG.Item(4, 2)

             
                combo3.SelectedIndex = CByte(EG.Item(5, 2))


                Gebdatum2.Value = EG.Item(6, 2)
                Namen2.Value = EG.Item(7, 2)
                Anpassung.Value = EG.Item(9, 2)

              
                combo6.SelectedIndex = CByte(EG.Item(10, 2))


                Stichtag.Value = EG.Item(11, 2)
                Zins.Value = EG.Item(12, 2)
                Try
                    ' The inner Catch falls back to index 2, the default leeren uses for this
                    ' combo, so a bad table index here does not abort the rest of the load.
                    combo5.SelectedIndex = CByte(EG.Item(13, 2))
                Catch
                    combo5.SelectedIndex = 2
                End Try

                Datum1.Value = EG.Item(14, 2)


                combo2.SelectedIndex = CByte(EG.Item(15, 2))


                Betrag.Value = EG.Item(16, 2)
                check2.Checked = EG.Item(17, 2)
                check3.Checked = EG.Item(18, 2)
                check4.Checked = EG.Item(19, 2)

                Mindestdatum.Value = EG.Item(20, 2)
                Höchstdatum.Value = EG.Item(21, 2)
                Anzahl.Value = EG.Item(22, 2)
                Delta.Value = EG.Item(23, 2)
                Delta2.Value = EG.Item(24, 2)
                DynAnz.Value = EG.Item(25, 2)
                check7.Checked = EG.Item(26, 2)
                check6.Checked = EG.Item(27, 2)
                check5.Checked = EG.Item(28, 2)
                Maxsparrate.Value = EG.Item(29, 2)
                Minsparrate.Value = EG.Item(30, 2)
                Notiz.Text = EG.Item(31, 2)
                Combo10.SelectedIndex = CByte(EG.Item(32, 2))

                Anpassung2.Value = EG.Item(33, 2)
                combo6b.SelectedIndex = CByte(EG.Item(34, 2))
                check8.Checked = EG.Item(35, 2)






                combo1b.SelectedIndex = CByte(EG.Item(36, 2))

                ALa.Value = EG.Item(37, 2)
                check1b.Checked = EG.Item(38, 2)

                combo3b.SelectedIndex = CByte(EG.Item(39, 2))
                ALb.Value = EG.Item(40, 2)
                Anpassungb.Value = EG.Item(41, 2)
                Anpassung2b.Value = EG.Item(42, 2)
                combo6neu.SelectedIndex = CByte(EG.Item(43, 2))
                combo6bneu.SelectedIndex = CByte(EG.Item(44, 2))

                zinsb.Value = EG.Item(45, 2)
                Try
                    ' Same fallback to index 2 as for combo5 above, again matching the default in
                    ' leeren.
                    combo5b.SelectedIndex = CByte(EG.Item(46, 2))
                Catch
                    combo5b.SelectedIndex = 2
                End Try

                Betragb.Value = EG.Item(47, 2)
                combo2b.SelectedIndex = CByte(EG.Item(48, 2))

                comboV.SelectedIndex = CByte(EG.Item(49, 2))
                check2b.Checked = EG.Item(50, 2)

                MinJahre.Value = EG.Item(52, 2)
                MaxJahre.Value = EG.Item(53, 2)
                Notizb.Text = EG.Item(54, 2)
                Aufschubjahre.Value = EG.Item(55, 2)
                GebJahr.Value = EG.Item(56, 2)

                Betrag3.Value = EG.Item(57, 2)
                Auszdatum.Value = EG.Item(58, 2)
                Betrag3b.Value = EG.Item(59, 2)
                Monatsende_Überprüfen()
                ' The loaded case counts as unchanged, so Änderungscheck will not ask to save
                ' before the next New or Open.
                datenänderung = False

                ' The file name is set only here, after every field was read, so a failed load
                ' leaves Dateiname empty.
                Dateiname = OpenFileDialog1.FileName
                Me.Text = toolname + Programmname + "     " + Dateiname
                TTs.Text = Dateiname
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' Sets every input back to its default value, clears the file name and the change flag, and
    ''' hides the results through Ausblenden. Form1_Load and the New handlers call it.
    ''' </summary>
    Private Sub leeren()
        Try
            EG.Focus()
            Ausblenden()

            ' toolname is read as it stands at this point. Form1_Load calls leeren before it sets
            ' toolname, so it writes the title again afterwards.
            Me.Text = toolname + Programmname
            datenänderung = False
            Dateiname = ""
            combo1.SelectedIndex = 0

            Gebdatum1.Value = Today
            Namen.Value = ""
            check1.Checked = False

            combo3.SelectedIndex = 0

            Gebdatum2.Value = Today
            Namen2.Value = ""
            Anpassung.Value = 100
            Anpassung2.Value = 100
            combo6.SelectedIndex = 0
            combo6b.SelectedIndex = 0

            Stichtag.Value = Today
            Zins.Value = 5.5
            ' Index 2 is also the fallback öffnen uses when the table index in a file cannot be
            ' read.
            combo5.SelectedIndex = 2

            Datum1.Value = Today

            combo2.SelectedIndex = 0


            Betrag.Value = 0
            check2.Checked = False
            check3.Checked = True
            check4.Checked = False

            Mindestdatum.Value = Today
            Höchstdatum.Value = Today
            Anzahl.Value = 12
            Delta.Value = 0
            Delta2.Value = 0
            DynAnz.Value = 0
            check7.Checked = False
            check6.Checked = False
            check5.Checked = False
            Maxsparrate.Value = 0
            Minsparrate.Value = 0
            Combo10.SelectedIndex = 0
            check8.Checked = False
            Notiz.Text = "Notiz:"

            combo1b.SelectedIndex = 0

            ALa.Value = 0
            check1b.Checked = False

            combo3b.SelectedIndex = 0
            ALb.Value = 0
            Anpassungb.Value = 100
            Anpassung2b.Value = 100
            combo6neu.SelectedIndex = 0
            combo6bneu.SelectedIndex = 0

            zinsb.Value = 10
            combo5b.SelectedIndex = 2

            Betragb.Value = 0
            combo2b.SelectedIndex = 0
            comboV.SelectedIndex = 0
            check2b.Checked = False
            check3b.Checked = True
            MinJahre.Value = 0
            MaxJahre.Value = 0
            Notizb.Text = "Notiz:"

            Aufschubjahre.Value = 0
            GebJahr.Value = 0
            Betrag3.Value = 0
            Auszdatum.Value = Today
            Betrag3b.Value = 0
            TTs.BackColor = Drawing.Color.Empty
            TTs.Text = ""
            Monatsende_Überprüfen()

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Hides both result boxes and disables the print, PDF and Excel commands, so no output can be
    ''' made from results that no longer match the inputs. It runs after a reset and after an Open.
    ''' </summary>
    Private Sub Ausblenden()
        Try
            Ergbox1.Visible = False
            Ergbox2.Visible = False
            p.Enabled = False
            DruckenToolStripMenuItem.Enabled = False
            PDF_Export.Enabled = False
            ToolStripExcel.Enabled = False

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reverses Ausblenden exactly, showing the result boxes and enabling the same output commands.
    ''' </summary>
    Private Sub einblenden()
        Try
            Ergbox1.Visible = True
            Ergbox2.Visible = True
            p.Enabled = True
            DruckenToolStripMenuItem.Enabled = True
            PDF_Export.Enabled = True
            ToolStripExcel.Enabled = True
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    Private Sub ToolStripButtonSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSpeichern.Click

        EG.Focus()
        ' This button and SpeichernUnterToolStripMenuItem both call speichern. Only
        ' SpeichernUnterToolStripMenuItem1 calls speichernunter.
        speichern()
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click

        EG.Focus()
        speichern()

    End Sub

    Private Sub SpeichernUnterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem1.Click

        EG.Focus()
        speichernunter()

    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Änderungscheck()
        ' If the flag is still set here, the user chose Yes but no file name was recorded, so the
        ' open is abandoned and the unsaved inputs stay on the form.
        If datenänderung = True Then Exit Sub
        öffnen()
        ' Runs even when the file dialog was cancelled. Freshly loaded inputs have no computed
        ' results yet, so the old results are hidden.
        Ausblenden()

    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub

        leeren()

    End Sub
    ''' <summary>
    ''' Callers read datenänderung right after this returns and abort their action while it is still
    ''' True.
    ''' </summary>
    Private Sub Änderungscheck()
        Try
            ToolStrip1.Focus()
            If datenänderung = True Then
                Dim Antwort As Object
                ' On No the change flag is dropped and nothing is saved. On Yes the flag is cleared
                ' only if the case has a file name; a cancelled or failed Save As leaves it empty
                ' and returns with the flag still set.
                Antwort = MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." _
                  + Chr(13) + "Wir empfehlen Ihnen Ihre Eingaben zu speichern." + Chr(13) + Chr(13) _
                  + "Möchten Sie nun speichern ?", MsgBoxStyle.YesNo, "Speichern")
                If Antwort = MsgBoxResult.No Then
                    datenänderung = False
                    Exit Sub
                ElseIf Antwort = MsgBoxResult.Yes Then
                    speichern()

                    If Dateiname = "" Then
                        Exit Sub
                    End If

                    datenänderung = False
                End If
            End If
        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub RückgängigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RückgängigToolStripMenuItem.Click
        ' Undoes the last edit of the focused field. Ctrl+Z is not sent, as it is this item's own
        ' shortcut and would only call this handler again.
        If TypeOf ActiveControl Is TextBoxBase Then CType(ActiveControl, TextBoxBase).Undo()
    End Sub

    Private Sub AusschneidenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusschneidenToolStripMenuItem.Click
        ' Home followed by Shift+End selects the whole line of the focused field, so the cut takes
        ' the full entry and not just the current selection. SendKeys sends the keys to the active
        ' window.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(X)")

    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ' Selects the whole line of the field as in the cut handler, then copies it with Ctrl+C.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(C)")
    End Sub

    Private Sub EinfügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinfügenToolStripMenuItem.Click
        ' Selecting the line first means the pasted text replaces the field's whole entry.
        SendKeys.Send("{home}")
        SendKeys.Send("+({end})")
        SendKeys.Send("^(V)")
    End Sub
  
    Private Sub HilfeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripMenuItem.Click
        ' Passing True waits until the F1 key press is processed, so the focused control's help
        ' handling runs as it would for a real F1 key.
        My.Computer.Keyboard.SendKeys("{F1}", True)
    End Sub
   
    Private Sub Form1_Keydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


        ' KeyPreview lets the form see keys before the focused control. Enter moves focus to the
        ' next control in tab order, and Handled stops the control from also acting on the key.
        If e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If

    End Sub

    


    Friend allhilfe As Integer   ' the mode the launcher opened the form with; the form computes in it
    ''' <summary>
    ''' allhilfe = 0 sets up the present-value mode and any other value sets up the payout-amount
    ''' mode. The form title, both result labels and combo11 follow that choice.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        allhilfe = Module1.allhilfe
        Try

            Me.KeyPreview = True


            ' geba chooses which of two icons from the app data folder the form uses and whether
            ' PBox is shown.
            If geba = True Then
                Dim icon1 As New System.Drawing.Icon(appdatapath & "\prideno2.ico")
                Me.Icon = icon1
                PBox.Visible = False
            Else
                Dim icon2 As New System.Drawing.Icon(appdatapath & "\ALLEVIO.ico")
                Me.Icon = icon2
                PBox.Visible = True
            End If

            leeren()

            If allhilfe = 0 Then
                toolname = "Barwert einer Erlebensfallversicherung "

                Me.Text = toolname + Programmname
                Label44.Text = "Auszahlungsbetrag im Erlebensfall"
                Label30.Text = "Auszahlungsbetrag im Erlebensfall"
                combo11.SelectedIndex = 0
            Else
                toolname = "Auszahlungsbetrag einer Erlebensfallversicherung "
                Me.Text = toolname + Programmname
                Label44.Text = "Anfangskapital am Bewertungsstichtag"
                Label30.Text = "Anfangskapital am Bewertungsstichtag"
                combo11.SelectedIndex = 1

            End If
            Me.Text = toolname + Programmname
            ' With no fixed rows or columns, every cell of fgSpeich holds data and none is used as
            ' a header.
            fgSpeich.Rows.Fixed = 0
            fgSpeich.Cols.Fixed = 0




            ' The app data folder must exist before the two table files are copied into it below.
            If System.IO.File.Exists(appdatapath) Then
            Else
                Dim ordner As New System.IO.DirectoryInfo(appdatapath)
                ordner.Create()
            End If
            Try
                Dim a1, a2 As String
                a1 = My.Application.Info.DirectoryPath & "\G_Tafel_M.xls"
                a2 = appdatapath & "\G_Tafel_M.xls"

                ' CopyFile without the overwrite argument throws when the target already exists.
                ' The empty Catch ignores that, so an existing copy in app data is kept and not
                ' replaced.
                My.Computer.FileSystem.CopyFile(
                    a1, a2)
            Catch
            End Try
            Try
                Dim a1, a2 As String
                a1 = My.Application.Info.DirectoryPath & "\G_Tafel_F.xls"
                a2 = appdatapath & "\G_Tafel_F.xls"

                My.Computer.FileSystem.CopyFile(
                    a1, a2)
            Catch ex As Exception

            End Try


            toolTipp_Texte()

            Verwaltungladen()

            ' Verwaltungladen fills fgVW. Its cell (12,1) sets the tooltip mode: empty or 0 keeps
            ' tips for up to 32 seconds, 1 for 5 seconds, and 2 turns tooltips off. Any other
            ' value leaves ToolTip1 as designed. The CStr test comes first so that an empty cell
            ' is handled before the numeric comparisons.
            If CStr(fgVW(12, 1)) = "" Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 50
            ElseIf fgVW(12, 1) = 0 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 32000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 50
            ElseIf fgVW(12, 1) = 1 Then
                ToolTip1.Active = True
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 5000
                ToolTip1.InitialDelay = 50
                ToolTip1.ReshowDelay = 50
            ElseIf fgVW(12, 1) = 2 Then
                ToolTip1.Active = False
                ToolTip1.AutomaticDelay = 0
                ToolTip1.AutoPopDelay = 0
                ToolTip1.InitialDelay = 0
                ToolTip1.ReshowDelay = 0

            End If


            ' Applies the checkbox states set by leeren to the dependent inputs, since setting
            ' them there is not followed by a call to checker.
            checker()
            checkerb()

            fixcombo.Items.Clear()
            ' Copies the first AnzahlFix_Tafeln entries of combo5 into fixcombo before
            ' combo5_aufbauen is called, so fixcombo holds the entries as they stand at this
            ' point.
            For i = 0 To AnzahlFix_Tafeln - 1
                fixcombo.Items.Add(combo5.Items(i))
            Next

            combo5_aufbauen()

            ' The trial text appears only when Vollversion is False and geba is True. In every
            ' other case the label shows the names from Reg(1) and Reg(2).
            If Vollversion = False And geba = True Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else
                ToolStripStatusLabel1.Text =
                    "Registriert für " + Reg(1) + " " + Reg(2)
            End If


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any of these checkboxes makes checker re-evaluate every box and not only the sender, so one
    ''' event updates all the dependent controls. check3 is read in checker but is not in this list.
    ''' </summary>
    Private Sub check_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1.CheckedChanged, check2.CheckedChanged, check4.CheckedChanged, check5.CheckedChanged, check6.CheckedChanged, check7.CheckedChanged
        checker()
    End Sub
    ''' <summary>
    ''' Each checkbox enables exactly one control or group, for example check4 enables GroupBox5 and
    ''' check2 enables Mindestdatum. Errors go to the status text TTs and not to a message box.
    ''' </summary>
    Private Sub checker()
        Try
            If check1.Checked = True Then
                GroupBox3.Enabled = True
            Else
                GroupBox3.Enabled = False
            End If
            If check4.Checked = True Then
                GroupBox5.Enabled = True
            Else
                GroupBox5.Enabled = False
            End If
            If check3.Checked = True Then
                Höchstdatum.Enabled = True
            Else
                Höchstdatum.Enabled = False
            End If
            If check5.Checked = True Then
                Minsparrate.Enabled = True
            Else
                Minsparrate.Enabled = False
            End If
            If check6.Checked = True Then
                Maxsparrate.Enabled = True
            Else
                Maxsparrate.Enabled = False
            End If
            If check7.Checked = True Then
                DynAnz.Enabled = True
            Else
                DynAnz.Enabled = False
            End If
            If check2.Checked = True Then
                Mindestdatum.Enabled = True
            Else
                Mindestdatum.Enabled = False
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub check_CheckedChangedB(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1b.CheckedChanged, check2b.CheckedChanged
        checkerb()
    End Sub
    ''' <summary>
    ''' Does the same as checker for the second set of inputs: check1b enables GroupBox3b, check3b
    ''' enables MaxJahre and check2b enables MinJahre.
    ''' </summary>
    Private Sub checkerb()
        Try
            If check1b.Checked = True Then
                GroupBox3b.Enabled = True
            Else
                GroupBox3b.Enabled = False
            End If
            If check3b.Checked = True Then
                MaxJahre.Enabled = True
            Else
                MaxJahre.Enabled = False
            End If

            If check2b.Checked = True Then
                MinJahre.Enabled = True
            Else
                MinJahre.Enabled = False
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        If datenänderung = True Then Exit Sub

        leeren()

    End Sub

  
 
End Class
