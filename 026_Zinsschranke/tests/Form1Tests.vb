Imports System.IO
Imports Zinsschranke

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests

    Private Const Expiry As String = "Die Programmversion ist ungültig. Prüfen Sie, ob ein Update existiert"
    Private Const Weiter5 As String = "Weiter mit Schritt 5. Die Zinsschranke kommt zur Anwendung."
    Private Const Voll As String = "Der Zinsaufwand ist voll abzugsfähig. Weitere Prüfschritte sind nicht erforderlich."
    ' The messages of the one start (Load) of this test run
    Private Shared Erststart As String()

    ''' <summary>The program after its start (behind the expiry check), reset through Neu.</summary>
    Private Shared Function Start() As Form1
        Dim f = Ui.Fresh(Of Form1)()
        If Erststart Is Nothing Then Erststart = Ui.Messages.ToArray()
        Ui.Reset()
        f.TabC.SelectedIndex = 0
        f.ToolStripButtonNeu.PerformClick()
        Return f
    End Function

    ''' <summary>Step 1 with the interest figures, then step 2 onward as given.</summary>
    Private Shared Sub Schritt1(f As Form1, aufwand As String, ertrag As String, Optional vortrag As String = "0")
        f.Zinsaufwand.Text = aufwand : f.Zinsertrag.Text = ertrag : f.Zinsvortrag.Text = vortrag
    End Sub

    ''' <summary>Not in a group, a corporation paying > 10 % of its net interest to a > 25 % shareholder: § 8a (2) KStG, on to step 5.</summary>
    Private Shared Sub BisSchritt5(f As Form1, gewinn As String, afa As String)
        f.TabC.SelectedIndex = 1
        f.Combo1.SelectedIndex = 1 : f.Combo2.SelectedIndex = 0
        f.TabC.SelectedIndex = 2
        f.Check1.Checked = True
        f.Gewinn.Text = gewinn : f.AFA.Text = afa
        f.TabC.SelectedIndex = 4
        Assert.Equal(4, f.TabC.SelectedIndex)
    End Sub

    Private Shared Function N(f As Form1, row As Integer) As Double
        Return CDbl(f.fg(row, 2))
    End Function

    Private Shared ReadOnly CmdKey As Reflection.MethodInfo = GetType(Control).GetMethod("ProcessCmdKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)

    ''' <summary>
    ''' A shortcut typed in the focused control, taken as the framework takes it: its ProcessCmdKey,
    ''' which passes it up to the form's menu (Mono reads the modifier keys from X, so a test can't type them).
    ''' </summary>
    Private Shared Sub Shortcut(f As Form1, keyData As Keys)
        Dim c = f.ActiveControl
        CmdKey.Invoke(c, {Message.Create(c.Handle, &H100, New IntPtr(keyData And Keys.KeyCode), IntPtr.Zero), keyData})
        Ui.Pump()
    End Sub

    <Fact>
    Public Sub Start_asks_about_the_expired_version_then_opens_behind_it()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' Yes tries the update site; the platform can't open it, so the form opens
                   Assert.Equal(Expiry, Erststart(0))
                   Assert.StartsWith("Fehler: ", Erststart(1))
                   Assert.Equal(2, Erststart.Length)
                   Assert.Equal("Zinsschrankenrechner", f.Text)
                   Assert.Equal("= EBITDA", f.fg(5, 1))
                   Assert.False(f.p.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Five_steps_lead_to_the_interest_barrier_result()
        Ui.Run(Sub()
                   Dim f = Start()
                   Schritt1(f, "5000000", "1000000")
                   Assert.Equal("Weiter mit Schritt 2", f.QE.Text)
                   BisSchritt5(f, "2000000", "1000000")
                   Assert.Equal(Weiter5, f.Qe3.Text)
                   Assert.True(f.GroupBox7.Visible) : Assert.True(f.p.Enabled) : Assert.True(f.Export.Enabled)
                   ' EBITDA 2 + 5 - 1 + 1 = 7 Mio., 30 % = 2,1 Mio. against 4 Mio. net interest
                   Assert.Equal("2010 ff.", f.fg(0, 2))
                   Assert.Equal(7000000, N(f, 5)) : Assert.Equal(2100000, N(f, 6))
                   Assert.Equal(4000000, N(f, 10))
                   Assert.Equal(2100000, N(f, 13)) : Assert.Equal(1900000, N(f, 14))
                   Assert.Equal("Nicht abzugsfähiger Zinsaufwand", f.fg(14, 1))
                   Assert.Equal(3900000, N(f, 15))
                   ' 1,9 Mio. carried forward (§ 4h (1) S. 5), no EBITDA carry-forward left
                   Assert.Equal(1900000, N(f, 20)) : Assert.Equal(0, N(f, 25))
               End Sub)
    End Sub

    <Fact>
    Public Sub New_save_save_as_and_open_a_ZSR_file()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim a = Ui.TestFile("fall.ZSR")
                   Schritt1(f, "4000000", "500000", "250000")
                   Ui.Files.Enqueue(a)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   Assert.True(File.Exists(a))
                   Assert.EndsWith(a, f.Text)
                   ' Speichern writes to the same file without asking
                   f.Combo4.SelectedIndex = 1
                   f.ToolStripButtonSpeichern.PerformClick()
                   f.NeuToolStripMenuItem.PerformClick()
                   Assert.Equal(0.0, CDbl(f.Zinsaufwand.Text)) : Assert.Equal("Zinsschrankenrechner", f.Text)
                   Ui.Files.Enqueue(a)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Assert.Equal(4000000.0, CDbl(f.Zinsaufwand.Text))
                   Assert.Equal(500000.0, CDbl(f.Zinsertrag.Text))
                   Assert.Equal(250000.0, CDbl(f.Zinsvortrag.Text))
                   Assert.Equal(1, f.Combo4.SelectedIndex)
                   f.TabC.SelectedIndex = 1
                   Assert.Equal(1, f.TabC.SelectedIndex)
                   File.Delete(a)
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_of_a_file_without_a_stored_choice_reports_it_and_the_check_goes_on()
        Ui.Run(Sub()
                   Dim f = Start()
                   Dim a = Ui.TestFile("ohne_Wahl.ZSR")
                   Schritt1(f, "1000000", "0")
                   Ui.Files.Enqueue(a)
                   f.SpeichernUnterToolStripMenuItem1.PerformClick()
                   ' the first choice of step 2 stored as none (-1)
                   Dim zeilen = File.ReadAllLines(a)
                   Dim zellen = zeilen(1).Split(","c)
                   zellen(2) = "-1"
                   zeilen(1) = String.Join(",", zellen)
                   File.WriteAllLines(a, zeilen)
                   Ui.Files.Enqueue(a)
                   f.ÖffnenToolStripMenuItem.PerformClick()
                   Schritt1(f, "5000000", "1000000")
                   Assert.Equal("Weiter mit Schritt 2", f.QE.Text)
                   Assert.StartsWith("Fehler: ", Ui.Messages.Single())
                   File.Delete(a)
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_Excel_PDF_help_and_exit_menus()
        Ui.Run(Sub()
                   Dim f = Start()
                   Schritt1(f, "5000000", "1000000")
                   BisSchritt5(f, "2000000", "1000000")
                   Ui.Reset()
                   f.p.PerformClick()
                   Assert.Equal(1, Ui.PreviewPages.Count)
                   Dim xls = Module1.Excel_Speicherort & ".xls", pdf = Module1.Excel_Speicherort & ".pdf"
                   File.Delete(xls) : File.Delete(pdf)
                   f.ToolStripExcel.PerformClick()
                   Assert.True(File.Exists(xls))
                   Assert.Equal(1, f.fg.Rows.Fixed)
                   f.Export.PerformClick()
                   Assert.True(File.Exists(pdf))
                   Assert.Equal("Es ist bereits eine Datei mit gleichem Namen geöffnet !", Ui.Messages.Last())
                   ' help, imprint, terms and update go to the desktop, which fails here
                   Ui.Messages.Clear()
                   f.HilfeToolStripMenuItem.PerformClick() : f.CopyrightToolStripMenuItem.PerformClick()
                   f.NutzungsbestimmungenToolStripMenuItem.PerformClick() : f.UpdateToolStripMenuItem1.PerformClick()
                   Assert.Equal(4, Ui.Messages.Count)
                   Assert.All(Ui.Messages, Sub(m) Assert.StartsWith("Fehler: ", m))
                   ' Beenden, cancelled: the program stays
                   Ui.Answers.Enqueue(DialogResult.Cancel)
                   f.BeendenToolStripMenuItem.PerformClick()
                   Assert.StartsWith("Nicht gespeicherte Daten", Ui.Messages.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub Edit_menu_and_Ctrl_X_C_V_take_a_figure_from_Gewinn_into_ZA()
        Ui.Run(Sub()
                   Dim f = Start()
                   Schritt1(f, "5000000", "1000000")
                   BisSchritt5(f, "6000000", "0")
                   f.Gewinn.Focus()
                   f.KopierenToolStripMenuItem.PerformClick()
                   ' ZA shows step 1's interest expense: the figure goes in there
                   f.TabC.SelectedIndex = 0
                   f.Zinsaufwand.Focus()
                   f.EinfügenToolStripMenuItem.PerformClick()
                   f.TabC.SelectedIndex = 4
                   Assert.Equal(6000000.0, CDbl(f.ZA.Value))
                   f.Gewinn.Text = "7000000"
                   f.Gewinn.Focus()
                   Shortcut(f, Keys.Control Or Keys.X)
                   Assert.Equal("", f.Gewinn.Text)
                   f.Gewinn.Focus()
                   Shortcut(f, Keys.Control Or Keys.V)
                   Shortcut(f, Keys.Control Or Keys.C)
                   f.TabC.SelectedIndex = 0
                   f.Zinsaufwand.Focus()
                   Shortcut(f, Keys.Control Or Keys.V)
                   f.TabC.SelectedIndex = 4
                   Assert.Equal(7000000.0, CDbl(f.ZA.Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub Undo_by_menu_and_Ctrl_Z_takes_back_the_last_character_typed()
        Ui.Run(Sub()
                   Dim f = Start()
                   f.Zinsvortrag.Text = ""
                   Ui.Type(f.Zinsvortrag, "700000")
                   f.RückgängigToolStripMenuItem.PerformClick()
                   Assert.Equal("70000", f.Zinsvortrag.Text)
                   Shortcut(f, Keys.Control Or Keys.Z)
                   Assert.Equal("7000", f.Zinsvortrag.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Exemption_limit_of_3_million_counts_the_interest_carry_forward()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' § 4h (2) a: net interest below 3 Mio. is fully deductible, step 2 stays shut
                   Schritt1(f, "3999999", "1000000")
                   Assert.Equal(Voll, f.QE.Text)
                   f.TabC.SelectedIndex = 1
                   Assert.Equal(0, f.TabC.SelectedIndex)
                   ' exactly 3 Mio. is no longer "less than", and a carry-forward counts
                   Schritt1(f, "3800000", "1000000", "200000")
                   Assert.Equal("Weiter mit Schritt 2", f.QE.Text)
                   f.TabC.SelectedIndex = 1
                   Assert.Equal(1, f.TabC.SelectedIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub Group_shareholder_financing_and_equity_escape()
        Ui.Run(Sub()
                   Dim f = Start()
                   Schritt1(f, "5000000", "0")
                   f.TabC.SelectedIndex = 1
                   ' group member, not a corporation: straight to the equity comparison
                   f.Combo1.SelectedIndex = 0 : f.Combo2.SelectedIndex = 1
                   Assert.Equal("Weiter mit Schritt 4", f.QE2.Text)
                   f.TabC.SelectedIndex = 2
                   Assert.Equal(1, f.TabC.SelectedIndex)
                   ' group corporation: harmful shareholder financing (§ 8a (3) KStG) shuts the escape
                   f.Combo2.SelectedIndex = 0
                   Assert.Equal("Weiter mit Schritt 3", f.QE2.Text)
                   f.Check2.Checked = True
                   Assert.Equal(Weiter5, f.Qe3.Text)
                   f.Check2.Checked = False
                   Assert.Equal("Weiter mit Schritt 4", f.Qe3.Text)
                   ' equity ratio within the tolerance (§ 4h (2) c): fully deductible, step 5 shut
                   f.TabC.SelectedIndex = 3
                   Assert.Equal(3, f.TabC.SelectedIndex)
                   f.Combo3.SelectedIndex = 0
                   Assert.Equal(Voll, f.Qe4.Text)
                   f.TabC.SelectedIndex = 4
                   Assert.Equal(3, f.TabC.SelectedIndex)
                   f.Combo3.SelectedIndex = 1
                   Assert.Equal(Weiter5, f.Qe4.Text)
                   ' not in a group, a corporation without harmful financing: § 8a (2) KStG
                   f.Combo1.SelectedIndex = 1 : f.Combo2.SelectedIndex = 0
                   Assert.Equal("Keine Anwendung der Zinsschranke: § 8a (3) KStG", f.Qe3.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub EBITDA_and_interest_carry_forwards()
        Ui.Run(Sub()
                   Dim f = Start()
                   ' EBITDA 10 + 5 - 1 + 1 = 15 Mio., 30 % = 4,5 Mio. > 4 Mio.: 0,5 Mio. EBITDA carry-forward (§ 4h (1) S. 3)
                   Schritt1(f, "5000000", "1000000")
                   f.EBITDA_Vortrag.Text = "300000"
                   BisSchritt5(f, "10000000", "1000000")
                   Assert.Equal(300000, N(f, 7)) : Assert.Equal(4800000, N(f, 8))
                   Assert.Equal(0, N(f, 14)) : Assert.Equal(10000000, N(f, 15))
                   Assert.Equal(800000, N(f, 25))
                   ' before 2010 no EBITDA carry-forward is added
                   f.Combo4.SelectedIndex = 1
                   Assert.Equal(0, N(f, 7)) : Assert.Equal(500000, N(f, 25))
                   ' interest carry-forward 1 Mio.: 4,5 Mio. covers 4 + 1 Mio. less 0,5 Mio., 0,5 Mio. of it is deducted now
                   f.Combo4.SelectedIndex = 2
                   f.TabC.SelectedIndex = 0
                   f.Zinsvortrag.Text = "1000000"
                   Assert.Equal(0, CDbl(f.EBITDA_Vortrag.Text)) : Assert.False(f.EBITDA_Vortrag.Enabled)
                   f.TabC.SelectedIndex = 4
                   Assert.Equal(5000000, N(f, 12))
                   Assert.Equal(1000000, N(f, 17)) : Assert.Equal(500000, N(f, 19)) : Assert.Equal(500000, N(f, 20))
                   Assert.Equal("abziehbarer Teil des Zinsvortrags", f.fg(14, 1))
                   Assert.Equal(500000, N(f, 14)) : Assert.Equal(9500000, N(f, 15))
               End Sub)
    End Sub
End Class
