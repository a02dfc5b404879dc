''' <summary>
''' The start form: runs the licence check, sets up the data folder the forms read (icons and the
''' generation mortality tables) and opens each calculator with the mode (allhilfe) it expects.
''' </summary>
Public Class Auswahl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One button per calculator is stacked top to bottom in Liste, which scrolls once the buttons
    ''' no longer fit the 600-pixel-high client area.
    ''' </summary>
    Friend WithEvents Liste As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .AutoScroll = True, .Padding = New Padding(8)}
    Friend WithEvents Status As New StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As New ToolStripStatusLabel

    Public Sub New()
        Text = "Leibrenten" & Programmname
        ClientSize = New Size(430, 600)
        Status.Items.Add(ToolStripStatusLabel1)
        Controls.Add(Liste)
        Controls.Add(Status)
        ' The mode number tells the opened form which variant to run, so one form serves several
        ' buttons. For example, BewGZeitrente opens with 2 for the present value and with 3 for
        ' the payment from existing capital.
        Knopf("Barwert einer Zeitrente", 0, Function() My.Forms.Barwert_Zeitrente)
        Knopf("Barwert einer Zeitrente (gem. Bewertungsgesetz)", 2, Function() My.Forms.BewGZeitrente)
        Knopf("Zeitrente aus vorhandenem Kapital (gem. Bewertungsgesetz)", 3, Function() My.Forms.BewGZeitrente)
        Knopf("Anfangskapital einer Zeitrente", 0, Function() My.Forms.Rente_Anfangskapital)
        Knopf("Entnahmedauer einer Zeitrente", 0, Function() My.Forms.Rente_Entnahmedauer)
        Knopf("Rente - Rentenbetrag", 0, Function() My.Forms.Rente_Rate)
        Knopf("Barwert einer Leibrente (gem. Bewertungsgesetz)", 2, Function() My.Forms.BewGLeibrente)
        Knopf("Leibrente aus vorhandenem Kapital (gem. Bewertungsgesetz)", 3, Function() My.Forms.BewGLeibrente)
        Knopf("Barwert einer Leibrente (Versicherungsmathematisch)", 0, Function() My.Forms.Leibrente)
        Knopf("Leibrente aus vorhandenem Kapital (Versicherungsmathematisch)", 1, Function() My.Forms.Leibrente)
        Knopf("Barwert einer Witwenrente (Versicherungsmathematisch)", 2, Function() My.Forms.Witwenrente)
        Knopf("Barwert einer Witwerrente (Versicherungsmathematisch)", 3, Function() My.Forms.Witwenrente)
        Knopf("Höhe einer Witwenrente (Versicherungsmathematisch)", 4, Function() My.Forms.Witwenrente)
        Knopf("Höhe einer Witwerrente (Versicherungsmathematisch)", 5, Function() My.Forms.Witwenrente)
        Knopf("Barwert einer Erlebensfallversicherung", 0, Function() My.Forms.Erlebensfall)
        Knopf("Auszahlungsbetrag einer Erlebensfallversicherung", 1, Function() My.Forms.Erlebensfall)
        Knopf("Barwert einer Todesfall-/Risikoversicherung", 0, Function() My.Forms.Todesfallversicherung)
        Knopf("Auszahlungsbetrag einer Todesfall-/Risikoversicherung", 1, Function() My.Forms.Todesfallversicherung)
        Knopf("Barwert einer Lebensversicherung (Todes u. Erlebensfall)", 0, Function() My.Forms.Lebensversicherung)
        Knopf("Prämie einer Leibrentenversicherung", 0, Function() My.Forms.Prämie_Leibrente)
        Knopf("Prämie einer Erlebensfallversicherung", 0, Function() My.Forms.Prämie_Erlebensfall)
        Knopf("Prämie einer Todesfall-/Risikoversicherung", 0, Function() My.Forms.Prämie_Todesfallversicherung)
        Knopf("Prämie einer Lebensversicherung (Todes u. Erlebensfall)", 0, Function() My.Forms.Prämie_LV)
        Knopf("Lebenserwartung und Sterbewahrscheinlichkeit", 0, Function() My.Forms.Lebensdauer)
    End Sub

    ''' <summary>
    ''' The form is passed as a function rather than an instance. My.Forms is therefore read at
    ''' click time, and a new default instance is created after the previous one was closed and
    ''' disposed.
    ''' </summary>
    Private Sub Knopf(titel As String, modus As Integer, form As Func(Of Form))
        Dim b As New Button With {.Text = titel, .Width = 390, .Height = 28}
        ' The lambda captures modus and form, so each button keeps its own pair.
        AddHandler b.Click, Sub() Zeigen(modus, form)
        Liste.Controls.Add(b)
    End Sub

    ''' <summary>Each form reads allhilfe in its Load, so an open form is closed and opened anew.</summary>
    Private Sub Zeigen(modus As Integer, form As Func(Of Form))
        ' If the form is already open, it is closed first so its Load runs again with the new
        ' mode.
        Dim f = form()
        If f.Visible Then
            f.Close()
            f = form()
            ' If the form is still visible after Close, closing was cancelled. The click is then
            ' dropped, and allhilfe keeps its old value.
            If f.Visible Then Exit Sub
        End If
        ' This must come before Show, because Show raises Load, which reads allhilfe.
        allhilfe = modus
        f.Show()
        f.Activate()
    End Sub

    Private Sub Auswahl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Vollversionscheck must run first, because the status text below reads Vollversion and
        ' Reg.
        Vollversionscheck()
        If Vollversion = False Then
            ToolStripStatusLabel1.Text = "Testversion"
        Else
            ToolStripStatusLabel1.Text = "Registriert für " & Reg(1) & " " & Reg(2)
        End If
        ' The forms load their icons and the 2009 generation tables from the data folder (they copy
        ' G_Tafel_M/F themselves).
        IO.Directory.CreateDirectory(appdatapath)
        ' Only files missing from the data folder are copied from the program folder. Copies
        ' already there are kept and never overwritten, and CreateDirectory above leaves an
        ' existing folder as it is.
        For Each datei In {"prideno2.ico", "ALLEVIO.ico", "G_Tafel_M2009.xls", "G_Tafel_F2009.xls"}
            If Not IO.File.Exists(appdatapath & "\" & datei) Then
                IO.File.Copy(My.Application.Info.DirectoryPath & "\" & datei, appdatapath & "\" & datei)
            End If
        Next
    End Sub
End Class
