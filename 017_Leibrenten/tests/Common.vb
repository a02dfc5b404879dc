Imports System.IO
Imports Leibrenten

Module Common
    ''' <summary>
    ''' Opens a calculator through the launcher's button, as a user does (of two buttons with one
    ''' title, BewGLeibrente's and Leibrente's, the later one).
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
        a.Liste.Controls.Cast(Of Button)().Last(Function(b) b.Text = titel).PerformClick()
        Ui.Pump()
        Ui.Reset()
        Return Ui.DefaultInstance(Of T)()
    End Function

    ''' <summary>
    ''' The program copies its data files from its own folder (My.Application.Info.DirectoryPath),
    ''' which is the test runner's here: they are put into the data folder first.
    ''' </summary>
    Sub Daten()
        Dim ziel = appdatapath.Replace("\", "/")
        Directory.CreateDirectory(ziel)
        For Each datei In {"prideno2.ico", "ALLEVIO.ico", "G_Tafel_M.xls", "G_Tafel_F.xls", "G_Tafel_M2009.xls", "G_Tafel_F2009.xls"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, datei), Path.Combine(ziel, datei), True)
        Next
    End Sub

    ''' <summary>Where the exports land (Excel_Speicherort of the linked Module1).</summary>
    Function Export(ext As String) As String
        Dim f = Excel_Speicherort.Replace("\", "/") & ext
        If File.Exists(f) Then File.Delete(f)
        Return f
    End Function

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
