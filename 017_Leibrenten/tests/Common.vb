Imports System.IO
Imports Leibrenten

Module Common
    ''' <summary>
    ''' Opens a calculator through the launcher's button, as a user does.
    ''' </summary>
    Function Open(Of T As Form)(titel As String) As T
        Ui.Reset()
        Daten()
        Abfrage_Antwort = DialogResult.Yes : Abfragen = 0 : Überschriften = 0 : Überschrift = ""
        If _abfrage Is Nothing Then
            _abfrage = New Timer With {.Interval = 150}
            AddHandler _abfrage.Tick, AddressOf Abfrage_beantworten
            _abfrage.Start()
        End If
        Ui.Answer = DialogResult.No   ' a change left by an earlier test is not saved
        Dim a = Ui.Show(Of Auswahl)()
        a.Liste.Controls.Cast(Of Button)().Single(Function(b) b.Text = titel).PerformClick()
        Ui.Pump()
        Ui.Reset()
        Return Ui.DefaultInstance(Of T)()
    End Function

    ''' <summary>
    ''' The program copies its data files from its own folder (My.Application.Info.DirectoryPath),
    ''' which is the test runner's here: they are put into the data folder first.
    ''' </summary>
    Sub Daten()
        Ui.Seed(appdatapath.Replace("\", "/"), True, "prideno2.ico", "ALLEVIO.ico", "G_Tafel_M.xls", "G_Tafel_F.xls", "G_Tafel_M2009.xls", "G_Tafel_F2009.xls")
    End Sub

    ''' <summary>Where the exports land (Excel_Speicherort of the linked Module1).</summary>
    Function Export(ext As String) As String
        Dim f = Excel_Speicherort.Replace("\", "/") & ext
        If File.Exists(f) Then File.Delete(f)
        Return f
    End Function

    ''' <summary>
    ''' Exports to Excel, then each Pdf (a split button on its button part), and checks the Pdfs and
    ''' the exports' own messages (Mono hands no document to the desktop's opener, README).
    ''' </summary>
    Function Exporte(excel As ToolStripItem, ParamArray pdfs As ToolStripItem()) As String
        Dim xls = Export(".xls")
        Klick(excel)
        For Each p In pdfs
            Dim pdf = Export(".pdf")
            Klick(p)
            Assert.True(New FileInfo(pdf).Length > 1000)
        Next
        Assert.Equal({"Fehler: Access denied"}.Concat(Enumerable.Repeat("Es ist bereits eine Datei mit gleichem Namen geöffnet !", pdfs.Length)), Ui.Messages)
        Return xls
    End Function

    Private Sub Klick(k As ToolStripItem)
        If TypeOf k Is ToolStripSplitButton Then DirectCast(k, ToolStripSplitButton).PerformButtonClick() Else k.PerformClick()
    End Sub

    ''' <summary>Saves the case through "Speichern unter" as a new test file and returns its path.</summary>
    Function Speichern_unter(menü As ToolStripItem, name As String) As String
        Dim datei = Ui.TestFile(name)
        Ui.Files.Enqueue(datei)
        menü.PerformClick()
        Return datei
    End Function

    Sub Datei_öffnen(menü As ToolStripItem, datei As String)
        Ui.Files.Enqueue(datei)
        menü.PerformClick()
    End Sub

    ''' <summary>
    ''' Saves the case, changes the name box, then opens the saved file and answers Yes to the
    ''' question to save first: the change is saved before the file is read back.
    ''' </summary>
    Sub Öffnen_speichert_erst(speichernUnter As ToolStripItem, öffnen As ToolStripItem, namen As C1.Win.C1Input.C1TextBox, name As String)
        Dim file = Speichern_unter(speichernUnter, name)
        namen.Focus()
        namen.Text = "Max Muster"
        Ui.Reset()
        Ui.Answer = DialogResult.Yes
        Datei_öffnen(öffnen, file)
        Assert.StartsWith("Nicht gespeicherte Daten", Ui.Messages.Single())
        Assert.Equal("Max Muster", CStr(namen.Value))
    End Sub

    ''' <summary>
    ''' A user table copied in the table dialog of the menu item, chosen in combo5, then deleted in
    ''' the dialog: both table lists hold the fixed tables alone again.
    ''' </summary>
    Sub Gewählte_Tafel_löschen(menü As ToolStripItem, combo5 As ComboBox, combo5b As ComboBox)
        Dim tafel = StTafel_path.Replace("\", "/")
        If File.Exists(tafel) Then File.Delete(tafel)
        Assert.True(Ui.Shows(Of Sterbetafel_Anlegen)(Sub() menü.PerformClick(),
                                                      Sub(d) d.ToolStripButton1_Kopieren.PerformClick(), Sub(d) d.Close()))
        combo5.SelectedIndex = AnzahlFix_Tafeln
        Ui.Answer = DialogResult.Yes
        Assert.True(Ui.Shows(Of Sterbetafel_Anlegen)(Sub() menü.PerformClick(),
                                                      Sub(d)
                                                          d.Combo1.SelectedIndex = AnzahlFix_Tafeln
                                                          d.ToolStripButton_Löschen.PerformClick()
                                                      End Sub, Sub(d) d.Close()))
        File.Delete(tafel)
        Assert.Equal(AnzahlFix_Tafeln, combo5.Items.Count)
        Assert.Equal(AnzahlFix_Tafeln, combo5b.Items.Count)
    End Sub

    ''' <summary>
    ''' With a rate change in row 1 (31.12. of jahr, 5), an earlier one (30.06., 8) is typed into
    ''' row 2 and left from its rate cell, as a user does: the grid's two rows as text.
    ''' </summary>
    Function Frühere_Zinsänderung_eingeben(f As Form, fgzins As C1.Win.C1FlexGrid.C1FlexGrid, tabA As TabControl, zins As Control, jahr As Integer) As String()
        fgzins(1, 1) = "31.12." & jahr
        fgzins(1, 2) = "5"
        f.Activate()
        tabA.SelectedIndex = 1
        fgzins.Select(2, 1)
        fgzins(2, 1) = "30.06." & jahr
        fgzins(2, 2) = "8"
        fgzins.Select(2, 2)
        fgzins.Focus()
        Ui.Pump()
        tabA.SelectedIndex = 0
        zins.Focus()
        Ui.Pump()
        Return {fgzins(1, 1), fgzins(1, 2), fgzins(2, 1), fgzins(2, 2)}.Select(Function(x) CStr(x)).ToArray()
    End Function

    ''' <summary>
    ''' A number box that is empty when it gets the focus takes a typed number and is left with Tab:
    ''' that counts as a change, so New asks to save first (answered No).
    ''' </summary>
    Sub Leeres_Zahlenfeld_geändert(feld As C1.Win.C1Input.C1TextBox, neu As ToolStripItem)
        feld.Value = Nothing
        Ui.Type(feld, "50")
        Ui.Press(feld, Keys.Tab)
        Ui.Reset()
        Ui.Answer = DialogResult.No
        neu.PerformClick()
        Assert.StartsWith("Nicht gespeicherte Daten", Ui.Messages.Single())
    End Sub

    ''' <summary>
    ''' With payments "zum Monatsende nach Tod" and a valuation date of 31.03. of jahr, a death in
    ''' April is paid on 30.04., the next month end on 31.05.
    ''' </summary>
    Sub Monatsenden_nach_Tod(combo2 As ComboBox, berechnen As ToolStripItem, matrix As C1.Win.C1FlexGrid.C1FlexGrid, jahr As Integer)
        combo2.SelectedIndex = 0
        berechnen.PerformClick()
        Dim r = Enumerable.Range(1, matrix.Rows.Count - 1).First(Function(i) CDbl(matrix(i, 14)) > 0)
        Assert.Equal(New Date(jahr, 4, 30), CDate(matrix(r, 1)))
        Assert.Equal(New Date(jahr, 5, 31), CDate(matrix(r + 1, 1)))
    End Sub

    ''' <summary>A copy of the saved case under another calculator's ending is refused.</summary>
    Sub Fremdtyp_abgelehnt(menü As ToolStripItem, tts As ToolStripItem, datei As String, name As String, Optional meldung As String = "Kein zulässiger Dateityp.")
        Dim anderer = Ui.TestFile(name)
        File.Copy(datei, anderer, True)
        Datei_öffnen(menü, anderer)
        Assert.StartsWith(meldung, tts.Text)
    End Sub

    ''' <summary>The answer given to the dialog Abfrage (payment on the valuation date included?).</summary>
    Public Abfrage_Antwort As DialogResult
    Public Abfragen As Integer
    ''' <summary>The extra headline typed into ÜbSchrift, which each print and export asks for first.</summary>
    Public Überschrift As String = ""
    Public Überschriften As Integer
    Private _abfrage As Timer

    Private Sub Abfrage_beantworten(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.OfType(Of Abfrage)().Where(Function(x) x.Visible AndAlso x.Modal).ToList()
            Abfragen += 1
            If Abfrage_Antwort = DialogResult.Yes Then f.Ja.PerformClick() Else f.Nein.PerformClick()
        Next
        For Each d In Application.OpenForms.OfType(Of ÜbSchrift)().Where(Function(x) x.Visible AndAlso x.Modal).ToList()
            Überschriften += 1
            d.Plus_Headline.Text = Überschrift
            d.OK_Button.PerformClick()
        Next
    End Sub

    Public Const Trial = "In der Testversion werden einige Eingabefelder überschrieben:"
End Module
