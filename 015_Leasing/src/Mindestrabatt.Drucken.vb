' Prints one of five grids and limits one input field when the program is not the full version.
' drucken builds a footer and a header from column 1 of the fgVW grid, where some rows act as
' on/off switches and others hold text. It can also ask for an extra headline through the
' ÜbSchrift dialog. Combo5 then picks which grid is printed, and whether it prints in portrait or
' landscape. AK_losfocus resets the AK field every time that field loses focus.
Option Explicit On 

Imports System
Imports System.Data.SqlClient
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid

Partial Public Class Mindestrabatt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both text blocks are built up from empty strings, so the first line that is switched on
    ''' starts with a line break. For example, if only row 14 of fgVW is filled in, the footer
    ''' becomes: line break, docname, line break, Fußtext, line break, date, and then the page
    ''' numbers.
    ''' </summary>
    Private Sub drucken()
        Try
            Dim pd As System.Drawing.Printing.PrintDocument
            docname = "Mindestrabatt " & Programmname & "     " & Dateiname
            Fußzeile = ""
            If Convert.ToString(fgVW(14, 1)) <> "" Then : Fußzeile = Fußzeile + Chr(10) + docname : End If
            If Convert.ToString(fgVW(15, 1)) <> "" Then : Fußzeile = Fußzeile + Chr(10) + fgVW(2, 1) : End If
            ' This adds to the current last line with " - " and no line break, and the text it
            ' adds comes from row 11 rather than row 13.
            If Convert.ToString(fgVW(13, 1)) <> "" Then : Fußzeile = Fußzeile + " - " + fgVW(11, 1) : End If
            If Convert.ToString(fgVW(16, 1)) <> "" Then : Fußzeile = Fußzeile + Chr(10) + fgVW(16, 1) : End If
            ' C1FlexGrid fills in {0} with the page number and {1} with the page count, and it
            ' treats tabs as breaks between the left, centre and right parts of the footer. The
            ' two tabs therefore put the page text in the right-hand part.
            Fußzeile = Fußzeile + Chr(10) + Fußtext + Chr(10) + Format(DateTime.Now, "d") + Chr(9) + Chr(9) + "Seite {0} / {1}"
            Extra_Headline = ""
            ' The dialog only opens when row 22 is exactly "1"; any other value or an empty cell
            ' leaves Extra_Headline empty.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                ' The text is read once the modal dialog has closed, however it was closed.
                If ÜbSchrift.Plus_Headline.Text <> "" Then : Extra_Headline = ÜbSchrift.Plus_Headline.Text : End If
            End If
            Kopfzeile = ""
            ' Trim is used only for this test, so a headline with text in it keeps its leading and
            ' trailing spaces.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            If Convert.ToString(fgVW(17, 1)) <> "" Then : Kopfzeile = Kopfzeile + Chr(10) + fgVW(2, 1) : End If
            If Convert.ToString(fgVW(3, 1)) <> "" Then : Kopfzeile = Kopfzeile + Chr(10) + docname : End If
            If Convert.ToString(fgVW(18, 1)) <> "" Then : Kopfzeile = Kopfzeile + Chr(10) + fgVW(18, 1) : End If
            If Convert.ToString(fgVW(19, 1)) <> "" Then : Kopfzeile = Kopfzeile + Chr(10) + fgVW(19, 1) : End If
            ' The header always ends with an extra line break.
            Kopfzeile = Kopfzeile + Chr(10)
            ' The index chooses the grid: 0 and 2 print in portrait, while 1, 3 and 4 print in
            ' landscape. If no item is selected, the index is -1, no case matches and nothing is
            ' printed.
            Select Case Combo5.SelectedIndex
                Case 0
                    ' The title and window settings go to the grid's own preview form before the
                    ' print job starts.
                    Dim myPageSettings As System.Windows.Forms.Form = fg_H.PrintParameters.PrintPreviewDialog
                    myPageSettings.Text = "Mindestrabatt " & Programmname & "     " & Dateiname
                    myPageSettings.StartPosition = FormStartPosition.Manual
                    myPageSettings.WindowState = FormWindowState.Maximized
                    pd = fg_H.PrintParameters.PrintDocument
                    With pd.DefaultPageSettings
                        ' PrintDocument margins are in hundredths of an inch, so this gives a left
                        ' margin of 0.5 inch and a bottom margin of 1.8 inches for the footer of
                        ' several lines.
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fg_H.Select(0, 0, 0, 0)
                    fg_H.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fg_H.PrintGrid("Mindestrabatt " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                Case 1
                    Dim myPageSettings As System.Windows.Forms.Form = fg_EffH.PrintParameters.PrintPreviewDialog
                    myPageSettings.Text = "Mindestrabatt " & Programmname & "     " & Dateiname
                    myPageSettings.StartPosition = FormStartPosition.Manual
                    myPageSettings.WindowState = FormWindowState.Maximized
                    pd = fg_EffH.PrintParameters.PrintDocument
                    With pd.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    fg_EffH.Select(0, 0, 0, 0)
                    fg_EffH.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fg_EffH.PrintGrid("Mindestrabatt " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                Case 2
                    Dim myPageSettings As System.Windows.Forms.Form = fg_B.PrintParameters.PrintPreviewDialog
                    myPageSettings.Text = "Mindestrabatt " & Programmname & "     " & Dateiname
                    myPageSettings.StartPosition = FormStartPosition.Manual
                    myPageSettings.WindowState = FormWindowState.Maximized
                    pd = fg_B.PrintParameters.PrintDocument
                    With pd.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fg_B.Select(0, 0, 0, 0)
                    fg_B.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fg_B.PrintGrid("Mindestrabatt " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                Case 3
                    Dim myPageSettings As System.Windows.Forms.Form = fg_EFFB.PrintParameters.PrintPreviewDialog
                    myPageSettings.Text = "Mindestrabatt " & Programmname & "     " & Dateiname
                    myPageSettings.StartPosition = FormStartPosition.Manual
                    myPageSettings.WindowState = FormWindowState.Maximized
                    pd = fg_EFFB.PrintParameters.PrintDocument
                    With pd.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    fg_EFFB.Select(0, 0, 0, 0)
                    fg_EFFB.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fg_EFFB.PrintGrid("Mindestrabatt " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
                Case 4
                    Dim myPageSettings As System.Windows.Forms.Form = fgG.PrintParameters.PrintPreviewDialog
                    myPageSettings.Text = "Mindestrabatt " & Programmname & "     " & Dateiname
                    myPageSettings.StartPosition = FormStartPosition.Manual
                    myPageSettings.WindowState = FormWindowState.Maximized
                    pd = fgG.PrintParameters.PrintDocument
                    With pd.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    fgG.Select(0, 0, 0, 0)
                    fgG.PrintParameters.HeaderFont = New System.Drawing.Font("Tahoma", 10)
                    fgG.PrintGrid("Mindestrabatt " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPrintDialog, Kopfzeile, Fußzeile)
            End Select
        Catch ex As Exception
            MsgBox("Fehler: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This runs every time the field loses focus, even if the value is already 10000, so in the
    ''' test version the message appears each time.
    ''' </summary>
    Private Sub AK_losfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AK.LostFocus
        If Not Vollversion Then
            AK.Value = 10000
            prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Kaufpreis Autohändler = 10.000 €"
            reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
        End If
    End Sub
End Class
