Imports System.IO
Imports C1.Win.C1FlexGrid
Imports Leasing

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Start, the launcher and the settings dialog (Verwaltung).</summary>
Public Class Form1Tests

    Friend Shared ReadOnly AppData As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Leasing-Rechner")
    Private Shared ReadOnly Seeds As String() = {"VerwPAZ", "VerwPKEGewSt", "VerwPKEEst", "VerwPKEKöst"}
    Friend Const Trial As String = "In der Testversion werden einige Eingabefelder überschrieben:"

    ''' <summary>
    ''' The launcher behind its start (licence check: trial). Its first run copies the settings
    ''' seeds from its own folder, which under the test host is the host's, so the test puts the
    ''' shipped seeds where that copy puts them.
    ''' </summary>
    Friend Shared Function Start() As Form1
        Ui.Seed(AppData, False, Seeds)
        Ui.Reset()
        Dim f = Ui.Show(Of Form1)()
        Ui.Reset()
        Return f
    End Function

    ''' <summary>Runs act on the next showing of a modal dialog T.</summary>
    Friend Shared Sub WhenShown(Of T As Form)(act As Action(Of T))
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim d = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal)
                                If d Is Nothing Then Return
                                tm.Stop()
                                act(d)
                            End Sub
        tm.Start()
    End Sub

    Friend Shared Function Opens(Of T As Form)(b As Button) As Boolean
        Dim seen = False
        For Each d In Application.OpenForms.OfType(Of T)().ToList()
            Ui.Answers.Enqueue(DialogResult.No) ' a default instance another test showed, with its inputs
            d.Close()
        Next
        Ui.Answers.Clear()
        WhenShown(Of T)(Sub(d)
                            seen = True
                            Ui.Answers.Enqueue(DialogResult.No) ' inputs left by another test: don't save
                            d.Close()
                        End Sub)
        b.PerformClick()
        Ui.Answers.Clear()
        Return seen
    End Function

    ''' <summary>Saves under a fresh file name, clears with New and opens the file again; returns its path.</summary>
    Friend Shared Function SpeichernNeuÖffnen(speichernUnter As ToolStripItem, neu As ToolStripItem, öffnen As ToolStripItem, name As String) As String
        Dim file = Ui.TestFile(name)
        Ui.Files.Enqueue(file)
        speichernUnter.PerformClick()
        Assert.True(IO.File.Exists(file))
        neu.PerformClick()
        Ui.Files.Enqueue(file)
        öffnen.PerformClick()
        Return file
    End Function

    ''' <summary>
    ''' Print with preview, then the Excel and PDF exports. Mono hands no document to the desktop's
    ''' opener (README): the exports show their own messages after writing. Returns the .xls path.
    ''' </summary>
    Friend Shared Function DruckenExportieren(drucken As ToolStripItem, excel As ToolStripItem, pdf As ToolStripItem) As String
        Ui.Reset()
        drucken.PerformClick()
        Assert.Single(Ui.Dialogs)
        Dim xls = Excel_Speicherort & ".xls", pdfDatei = Excel_Speicherort & ".pdf"
        If IO.File.Exists(xls) Then IO.File.Delete(xls)
        If IO.File.Exists(pdfDatei) Then IO.File.Delete(pdfDatei)
        excel.PerformClick()
        pdf.PerformClick()
        Assert.Equal({"Fehler: Access denied", "Es ist bereits eine Datei mit gleichem Namen geöffnet !"}, Ui.Messages.ToArray())
        Assert.True(IO.File.Exists(xls))
        Assert.StartsWith("%PDF", IO.File.ReadAllText(pdfDatei).Substring(0, 4))
        Return xls
    End Function

    <Fact>
    Public Sub Start_runs_the_licence_check_into_trial_and_seeds_the_settings()
        Ui.Run(Sub()
                   Dim f = Start()
                   Assert.Equal("Testversion", f.ToolStripStatusLabel1.Text)
                   Assert.False(Vollversion)
                   Assert.True(File.Exists(Path.Combine(AppData, "VerwPKEGewSt")))
                   Assert.Equal("3", CStr(fgVW(1, 1)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Launcher_buttons_open_their_dialogs()
        Ui.Run(Sub()
                   Dim f = Start()
                   Assert.True(Opens(Of Verwaltung)(f.ButtonA1))
                   Assert.True(Opens(Of RAP_Leasing)(f.Button16))
                   Assert.True(Opens(Of Mindestrabatt)(f.Button22))
                   Assert.True(Opens(Of Leasing_Kurzform)(f.Button11))
                   Assert.True(Opens(Of Leasing_Detail)(f.Button12))
                   Assert.True(Opens(Of Leasing_Rate)(f.Button13))
                   Assert.True(Opens(Of Leasing_Anschaffungswert)(f.Button14))
                   Assert.True(Opens(Of Leasing_Sonderzahlung)(f.Button15))
                   Assert.True(Opens(Of Leasing_Restwert)(f.Button1))
                   Assert.True(Opens(Of Kfz_Finanzierung)(f.Button21))
               End Sub)
    End Sub

    <Fact>
    Public Sub Settings_are_saved_and_read_back_and_the_forms_load_after_the_save()
        Ui.Run(Sub()
                   Start()
                   Dim v = Ui.Show(Of Verwaltung)()
                   Try
                       ' the shipped tax tables: KöSt 15 % + Soli 5,5 % from 2008 (§ 23 KStG, § 4 SolZG)
                       Assert.Equal("ab Jahr", v.fgKöst(0, 1))
                       Assert.Equal(2008, CInt(v.fgKöst(4, 1)))
                       Assert.Equal(15.0, CDbl(v.fgKöst(4, 2)))
                       Assert.Equal(5.5, CDbl(v.fgKöst(4, 3)))
                       v.F1.Value = "Muster GmbH"
                       v.Check4.Checked = True
                       v.fgGewSt(2, 1) = "2024" : v.fgGewSt(2, 2) = "450" : v.fgGewSt(2, 3) = "0" : v.fgGewSt(2, 4) = "0"
                       v.ToolStripButtonSpeichern.PerformClick()
                       Assert.Equal("", v.TTs.Text)
                       Assert.Equal("Muster GmbH", fgVW(2, 1))
                       ' with the tooltip mode (row 12) the save stored, RAP_Leasing and Kfz_Finanzierung
                       ' load fresh without their error message ("Fehler: ...") and compute
                       Ui.DefaultInstance(Of RAP_Leasing)().Dispose()
                       Ui.DefaultInstance(Of Kfz_Finanzierung)().Dispose()
                       Ui.Reset()
                       Dim r = Ui.Show(Of RAP_Leasing)()
                       RapMindestrabattTests.RapInput(r)
                       Assert.Equal(240.0, CDbl(r.fg(1, 3)))
                       Dim k = Ui.Show(Of Kfz_Finanzierung)()
                       KfzTests.KfzInput(k)
                       k.Berechnen.PerformClick()
                       Assert.Equal(9540.0, CDbl(k.B_Gesamtkosten.Value))
                       Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Fehler"))
                       fgVW.Clear()
                       Verwaltungladen()
                       Assert.Equal("Muster GmbH", fgVW(2, 1))
                       Assert.Equal("1", CStr(fgVW(17, 1)))
                       Dim back As New C1FlexGrid()
                       back.LoadGrid(dateiVerwaltung_SteuernGewsT, FileFormatEnum.TextComma, FileFlags.AsDisplayed, Text.Encoding.Default)
                       Assert.Equal(2024, CInt(back(2, 1)))
                       Assert.Equal(450.0, CDbl(back(2, 2)))
                   Finally
                       v.Close()
                       Ui.Seed(AppData, True, Seeds)
                       Verwaltungladen()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub Settings_refuse_an_incomplete_tax_row()
        Ui.Run(Sub()
                   Start()
                   Dim v = Ui.Show(Of Verwaltung)()
                   Try
                       Dim before = File.ReadAllText(dateiVerwaltung_SteuernKöst)
                       v.fgKöst(5, 1) = "2030"
                       v.ToolStripButtonSpeichern.PerformClick()
                       Assert.Equal("Mindestens eine Zeile enthält unvollständige Eingaben", v.TTs.Text)
                       Assert.Equal(4, v.TabVerwaltung.SelectedIndex)
                       Assert.Equal(before, File.ReadAllText(dateiVerwaltung_SteuernKöst))
                       v.fgKöst(5, 1) = Nothing
                   Finally
                       v.Close()
                   End Try
               End Sub)
    End Sub
End Class
