' Sets up and runs a form that reports a survival probability for one person. On load it picks the
' window icon, prepares the app data folder with copies of two .xls workbooks, sets tooltip timing
' from a stored setting and fills the table combos. checker enables or disables input controls
' according to their checkboxes. Berechnen_Click first calls datencheck, which sets the shared
' flag datok; only when datok ends True does it load table data, compute the result and show it as
' two complementary percentages. Validation messages go to TTs on a salmon background, and
' grunddaten copies inputs and results into a label/value grid.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports System.Threading.Thread

Imports C1.C1Pdf
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports C1.Win.C1Input

Partial Public Class Lebensdauer
    Inherits System.Windows.Forms.Form

#Region "Deklarationen"

#End Region

    ''' <summary>
    ''' Everything runs inside one Try, so an exception at any step shows a message box and skips
    ''' every later step. For example, a missing icon file leaves the tooltips, combos and status
    ''' label unset.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' geba decides which icon file is loaded and whether PBox is shown. Both icons are
            ' read from appdatapath before the folder handling further down.
            If geba Then
                Dim iconvbrlogo As System.Drawing.Icon
                iconvbrlogo = New System.Drawing.Icon(appdatapath & "\prideno2.ico")
                Me.Icon = iconvbrlogo
                PBox.Visible = False
            Else
                Dim iconALLEVIOWinLogo As System.Drawing.Icon
                iconALLEVIOWinLogo = New System.Drawing.Icon(appdatapath & "\ALLEVIO.ico")
                Me.Icon = iconALLEVIOWinLogo
                PBox.Visible = True
            End If

            ' KeyPreview makes the form receive key events before the focused control does.
            KeyPreview = True
            leeren()

            toolname = "Lebenserwartung und Sterbewahrscheinlichkeit "
            Me.Text = toolname & Programmname

            ' With no fixed rows or columns, every cell of fgSpeich, including row 0 and column 0,
            ' is an ordinary data cell.
            fgSpeich.Rows.Fixed = 0
            fgSpeich.Cols.Fixed = 0

            If System.IO.File.Exists(appdatapath) Then
            Else
                Dim Path = New DirectoryInfo(appdatapath)
                Path.Create()
            End If

            ' CopyFile without the overwrite flag throws when the target exists, and the empty
            ' Catch swallows that. A workbook already in appdatapath is therefore kept, and only a
            ' missing one is copied from the program folder. Other failures, such as a missing
            ' source file, are ignored as well.
            Try
                Dim tafelm = My.Application.Info.DirectoryPath & "\G_Tafel_M.xls"
                Dim tafelmneu = appdatapath & "\G_Tafel_M.xls"
                My.Computer.FileSystem.CopyFile(tafelm, tafelmneu)
            Catch
            End Try

            Try
                Dim tafelf = My.Application.Info.DirectoryPath & "\G_Tafel_F.xls"
                Dim tafelfneu = appdatapath & "\G_Tafel_F.xls"
                My.Computer.FileSystem.CopyFile(tafelf, tafelfneu)
            Catch
            End Try

            toolTipp_Texte()

            Verwaltungladen()

            ' Tooltip timing follows the value in fgVW row 12, column 1, read after
            ' Verwaltungladen. Blank or 0 keeps a tip up for 32000 ms, 1 for 5000 ms, and 2 turns
            ' tooltips off; any other value leaves ToolTip1 unchanged. The blank test comes first
            ' so an empty cell is never compared with a number.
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
            '==========================================================================================================
            'Checkboxen aktuellen Zustand zuweisen
            checker()

            ' fixcombo gets the first AnzahlFix_Tafeln entries of combo5 as it stands before
            ' combo5_aufbauen runs. If combo5 holds fewer entries, Items(i) throws and the outer
            ' Catch reports it.
            fixcombo.Items.Clear()
            For i = 0 To AnzahlFix_Tafeln - 1
                fixcombo.Items.Add(combo5.Items(i))
            Next

            combo5_aufbauen()

            ' Only the combination of no full version and geba shows "Testversion". Every other
            ' case shows the registration text built from Reg(1) and Reg(2).
            If Not Vollversion And geba Then
                ToolStripStatusLabel1.Text = "Testversion"
            Else
                ToolStripStatusLabel1.Text = "Registriert für " + Reg(1) + " " + Reg(2)
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub check_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check1.CheckedChanged
        checker()
    End Sub
    ''' <summary>
    ''' Mirrors checkbox states onto controls: check1 to GroupBox3, check4 to GroupBox5, check3 to
    ''' Höchstdatum, check5 to Minsparrate, check6 to Maxsparrate, check7 to DynAnz, check2 to
    ''' Mindestdatum. In this file it runs at load and when check1 changes; the other boxes do not
    ''' trigger it here.
    ''' </summary>
    Private Sub checker()
        Try
            If check1.Checked Then
                GroupBox3.Enabled = True
            Else
                GroupBox3.Enabled = False
            End If

            If check4.Checked Then
                GroupBox5.Enabled = True
            Else
                GroupBox5.Enabled = False
            End If

            If check3.Checked Then
                Höchstdatum.Enabled = True
            Else
                Höchstdatum.Enabled = False
            End If

            If check5.Checked Then
                Minsparrate.Enabled = True
            Else
                Minsparrate.Enabled = False
            End If

            If check6.Checked Then
                Maxsparrate.Enabled = True
            Else
                Maxsparrate.Enabled = False
            End If

            If check7.Checked Then
                DynAnz.Enabled = True
            Else
                DynAnz.Enabled = False
            End If

            If check2.Checked Then
                Mindestdatum.Enabled = True
            Else
                Mindestdatum.Enabled = False
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Änderungscheck()
        ' leeren is reached only when datenänderung is False after Änderungscheck has run.
        If datenänderung = True Then Exit Sub
        leeren()
    End Sub
    ''' <summary>
    ''' Checks the inputs in a fixed order and stops at the first failure, marking the field,
    ''' writing the message to TTs and focusing the field. datok ends True only if every check
    ''' passes, and Berechnen_Click relies on that flag.
    ''' </summary>
    Private Sub datencheck()
        Try
            ' Reset first so that any early Exit Sub, or an exception caught below, leaves datok
            ' False.
            datok = False

            ' Empty numeric inputs are set to 0 before any check. None of them is validated here,
            ' so they never block the result.
            If Anpassung.Text = "" Then
                Anpassung.Value = 0
            End If
            If Anpassung2.Text = "" Then
                Anpassung2.Value = 0
            End If
            If Betrag.Text = "" Then
                Betrag.Value = 0
            End If
            If Anzahl.Text = "" Then
                Anzahl.Value = 0
            End If
            If Delta.Text = "" Then
                Delta.Value = 0
            End If
            If Delta2.Text = "" Then
                Delta2.Value = 0
            End If
            If DynAnz.Text = "" Then
                DynAnz.Value = 0
            End If
            If Maxsparrate.Text = "" Then
                Maxsparrate.Value = 0
            End If
            If Zins.Text = "" Then
                Zins.Value = 0
            End If

            '==========================================================================================================
            If Not IsDate(Gebdatum1.Value) Then
                Gebdatum1.BackColor = System.Drawing.Color.FromArgb(255, 160, 122) 'LightSalmon()

                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122) 'LightSalmon()
                TTs.Text = "Bitte das Geburtsdatum der 1. berechtigten Person eingeben"
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = System.Drawing.Color.Empty
            End If
            '==========================================================================================================

            If combo5.SelectedIndex = AnzahlFix_Tafeln - 2 Then
                ' Checked only when the second-last entry of combo5 is selected. Birth years
                ' outside 1910 to 2004 are rejected for it.
                Dim GebD As Date = Gebdatum1.Value
                If Year(GebD) < 1910 Or Year(GebD) > 2004 Then
                    Gebdatum1.BackColor = System.Drawing.Color.FromArgb(255, 160, 122) 'LightSalmon()
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122) 'LightSalmon()
                    TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2004"
                    Gebdatum1.Focus()
                    Exit Sub
                Else
                    Gebdatum1.BackColor = System.Drawing.Color.Empty
                End If
            Else
                ' This Else clears any salmon marking left by an earlier failed run once another
                ' table is chosen.
                Gebdatum1.BackColor = System.Drawing.Color.Empty
            End If

            '==========================================================================================================
            If combo5.SelectedIndex = AnzahlFix_Tafeln - 1 Then
                Dim GebD As Date = Gebdatum1.Value
                If Year(GebD) < 1910 Or Year(GebD) > 2009 Then
                    Gebdatum1.BackColor = System.Drawing.Color.FromArgb(255, 160, 122) 'LightSalmon()
                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122) 'LightSalmon()
                    TTs.Text = "Die ausgewählte Generationensterbetafel gilt nur für Geburtsjahre von 1910 bis 2009"
                    Gebdatum1.Focus()
                    Exit Sub
                Else
                    Gebdatum1.BackColor = System.Drawing.Color.Empty
                End If
            Else
                Gebdatum1.BackColor = System.Drawing.Color.Empty
            End If

            If Not IsDate(Stichtag.Value) Then
                Stichtag.BackColor = System.Drawing.Color.FromArgb(255, 160, 122) 'LightSalmon()

                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122) 'LightSalmon()
                TTs.Text = "Bitte das Bewertungsdatum eingeben. Der Barwert wird auf dieses Datum bezogen berechnet."
                Stichtag.Focus()
                Exit Sub
            Else
                Stichtag.BackColor = System.Drawing.Color.Empty
            End If
            ' A birth date equal to the reference date passes; only a later birth date is
            ' rejected.
            Dim ST As Date = Stichtag.Value
            Dim GebD2 As Date = Gebdatum1.Value
            If GebD2 > ST Then
                Gebdatum1.BackColor = System.Drawing.Color.FromArgb(255, 160, 122) 'LightSalmon()

                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122) 'LightSalmon()
                TTs.Text = "Das Geburtsdatum darf nicht nach dem Bewertungsstichtag liegen."
                Gebdatum1.Focus()
                Exit Sub
            Else
                Gebdatum1.BackColor = System.Drawing.Color.Empty
            End If

            ' Höchstdatum is compared here whether or not check3 is ticked. Equal reference and
            ' target dates pass.
            Dim ST2 As Date = Stichtag.Value
            Dim Höch As Date = Höchstdatum.Value
            If ST2 > Höch Then
                Stichtag.BackColor = System.Drawing.Color.FromArgb(255, 160, 122) 'LightSalmon()

                TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122) 'LightSalmon()
                TTs.Text = "Der Bewertungsstichtag muss vor dem gewünschten Erlebensdatum liegen."
                Stichtag.Focus()
                Exit Sub
            Else
                Stichtag.BackColor = System.Drawing.Color.Empty
            End If

            '==========================================================================================================
            If check3.Checked Then
                ' With check3 ticked, a non-date Höchstdatum is marked and stops validation. With
                ' it unticked, only its marking is cleared.
                If Not IsDate(Höchstdatum.Value) Then
                    Höchstdatum.BackColor = System.Drawing.Color.FromArgb(255, 160, 122) 'LightSalmon()

                    TTs.BackColor = System.Drawing.Color.FromArgb(255, 160, 122) 'LightSalmon()
                    TTs.Text = "Bitte das Datum des Versicherungsendes eingeben."
                    Höchstdatum.Focus()
                    Exit Sub
                End If
            Else
                Höchstdatum.BackColor = System.Drawing.Color.Empty
            End If
            '==========================================================================================================
            '==========================================================================================================

            datok = True

            ' Clearing TTs on success removes the last error message and its colour.
            TTs.Text = ""
            TTs.BackColor = System.Drawing.Color.Empty
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds fgG as a label/value summary: column 0 is hidden by width 0, column 1 holds
    ''' captions and column 2 holds values. i is not declared here, so it is shared state and is
    ''' left at 12 afterwards. Numbers use "###,#0.0000": four decimals with the current culture's
    ''' separators, so 1234.5 shows as 1,234.5000 under an English culture.
    ''' </summary>
    Private Sub grunddaten()
        Try
            With fgG
                ' Clear runs before resizing so nothing from a previous call survives in the
                ' reused cells.
                .Clear()
                fgG.Rows.Count = 30
                fgG.Cols.Count = 3
                fgG.Cols(0).Width = 0
                fgG.Cols(1).Width = 500
                fgG.Cols(2).Width = 250
                fgG.Width = 575

                i = 0
                fgG(i, 1) = toolname
                i += 1
                fgG(i, 1) = "Geschlecht"
                fgG(i, 2) = combo1.Text
                i += 1
                fgG(i, 1) = "Geburtsdatum"
                fgG(i, 2) = Gebdatum1.Text
                i += 1
                fgG(i, 1) = "gewünschtes Erlebensdatum"
                fgG(i, 2) = Höchstdatum.Text
                i += 1
                fgG(i, 1) = "Berechnung erfolgt zum Bewertungsstichtag"
                fgG(i, 2) = Stichtag.Text
                i += 1
                fgG(i, 1) = "Sterbetafel"
                fgG(i, 2) = combo5.Text
                i += 1
                fgG(i, 1) = Label40.Text
                fgG(i, 2) = Format(Proz1.Value, "###,#0.0000") & " %"
                i += 1
                fgG(i, 1) = Label8.Text
                fgG(i, 2) = Format(Proz2.Value, "###,#0.0000") & " %"
                i += 1
                fgG(i, 1) = Label2.Text
                fgG(i, 2) = Todesdatum.Text
                '------------------------------------------------------
                i += 1
                fgG(i, 1) = "Das entspricht:"

                i += 1
                fgG(i, 1) = "Monate"
                fgG(i, 2) = Format(Mon.Value, "###,#0.0000")
                i += 1
                fgG(i, 1) = "Jahre"
                fgG(i, 2) = Format(JA.Value, "###,#0.0000")
                i += 1

                ' After the last increment i is 12, so the grid keeps 12 rows: rows 0 to 11 hold
                ' data, without an empty row below.
                fgG.Rows.Count = i

                ' Rows from 1 downward get height 40; row 0, the title, keeps its default height.
                For i = 1 To fgG.Rows.Count - 1
                    fgG.Rows(i).Height = 40
                Next

            End With
            ' Grunddaten immer rechtsbündig ausrichten
            fgG.Cols(2).TextAlign = TextAlignEnum.RightCenter

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs a calculation in this order: demo overrides, validation, loading table data, computing,
    ''' then display through zahlungsreiheC and einblenden.
    ''' </summary>
    Private Sub Berechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Berechnen.Click
        Try
            ' In the demo case the sex and table selections are overwritten before validation, so
            ' checks and calculation always use combo1 index 1 and combo5 index 0. A message box
            ' tells the user.
            If Not Vollversion And geba Then
                combo1.SelectedIndex = 1 '1 = weiblich, in der Demoversion nur für das weibliche Geschlecht freigeschaltet
                combo5.SelectedIndex = 0 '0 = BRD 1986/1988, in der Demoversion nur für die BRD 1986/88 freigeschaltet
                prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Geschlecht = Weiblich" & Chr(13) & "Sterbetafel = BRD 1986/1988"
                reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
            End If

            EG.Focus()

            datencheck()
            ' Nothing is computed unless datencheck has set datok.
            If Not datok Then Exit Sub

            ' combo5's zero-based index is passed plus one, so the first entry is passed as 1.
            sterbetafelDaten(combo5.SelectedIndex + 1, combo1.SelectedIndex, Gebdatum1.Value, P1)
            sterbetafelBerechnungen(Stichtag.Value, Gebdatum1.Value, Höchstdatum.Value, MatrixB(1, 6), Al2, lx1, lx2, SuPx, P1)

            ' SuPx is scaled to a percentage and passed to runden with 4, and Proz1 is set to its
            ' complement so both fields sum to 100. For SuPx 0.8734, Proz2 shows 87.34 and Proz1
            ' shows 12.66.
            hi1 = 100 * SuPx
            runden(hi1, 4)
            Proz2.Value = hi1
            Proz1.Value = 100 - hi1

            zahlungsreiheC()
            einblenden()

        Catch ex As Exception
            ' Errors here go to TTs rather than to a message box as in the load handler.
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

End Class
