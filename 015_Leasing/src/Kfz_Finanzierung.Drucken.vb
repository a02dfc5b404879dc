' Builds a page header and footer from flags and texts held in row 1 of the grid fgVW, optionally
' asks for an extra headline, then opens a maximized print preview for one of seven grids chosen
' by Combo5. Each case sets the same preview caption, header font and margins (left 50, bottom
' 180). Orientation is the only difference between cases: fg_EffH, fg_EFFB, fg_EffD and fgG print
' landscape, while fg_H, fg_B and fg_D print portrait. A separate LostFocus handler forces the
' price field AK to 10000 and shows a notice whenever Vollversion is False.
Imports C1.C1Excel
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf
Imports System.Drawing.Printing

Partial Public Class Kfz_Finanzierung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the class-level fields docname, Fußzeile, Extra_Headline and Kopfzeile on every
    ''' call, so values from an earlier print never carry over. Any exception from building the
    ''' texts, the dialog or printing is caught and shown in a message box.
    ''' </summary>
    Private Sub drucken()
        Try
            docname = "Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' Each listed column of fgVW row 1 works as a switch: a non-empty value turns on one
            ' footer part. Column 14 adds docname and column 15 adds the text of column 2, each on
            ' a new line.
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + docname
            End If
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW.Item(2, 1)
            End If
            ' No line break is added here, so " - " and column 11 attach to whatever line came
            ' before. For example, with columns 14 and 13 set but 15 empty, the footer reads
            ' docname followed by " - " and column 11's value.
            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then
                Fußzeile = Fußzeile + " - " + fgVW.Item(11, 1)
            End If
            ' Column 16 both switches this part on and supplies the text that is printed.
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile + ControlChars.Lf + fgVW.Item(16, 1)
            End If
            ' These parts are always appended: Fußtext, then the current date in short date form.
            ' Two tabs separate the date from "Seite {0} / {1}", whose placeholders are filled
            ' with page numbers by PrintGrid.
            Fußzeile = Fußzeile + ControlChars.Lf + Fußtext + ControlChars.Lf + Format(DateTime.Now, "d") + ControlChars.Tab + ControlChars.Tab + _
            "Seite {0} / {1}"

            Extra_Headline = ""
            ' The dialog opens only when column 22 holds exactly "1". ShowDialog is modal, so the
            ' headline text is read after the user closes it.
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If
            Kopfzeile = ""
            ' Trim drops a headline made only of spaces, even though the check above accepts it.
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If
            ' Header parts follow the same switch pattern: column 17 adds the text of column 2,
            ' column 3 adds docname, and columns 18 and 19 add their own values. Each part starts
            ' with a line feed, so without an extra headline the header begins with an empty line.
            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile & ControlChars.Lf + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & ControlChars.Lf & docname
            End If
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile & ControlChars.Lf + fgVW.Item(18, 1)
            End If
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile & ControlChars.Lf + fgVW.Item(19, 1)
            End If
            ' The final line feed leaves a blank line between the header and the grid.
            Kopfzeile = Kopfzeile & ControlChars.Lf

            Dim p As PrintDocument
            ' Any index outside 0 to 6, such as -1 when nothing is selected, matches no case, so
            ' nothing is printed and no message appears.
            Select Case Combo5.SelectedIndex
                Case 0
                    With fg_H.PrintParameters.PrintPreviewDialog
                        .Text = "Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    ' The margins are set on the grid's own PrintDocument, so they apply to this
                    ' preview and stay on that grid for later prints.
                    p = fg_H.PrintParameters.PrintDocument
                    With p.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    ' Reduces the selection to the cell at row 0, column 0 before the grid is
                    ' printed.
                    fg_H.Select(0, 0, 0, 0)
                    fg_H.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fg_H.PrintGrid("Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, _
                        Kopfzeile, Fußzeile)

                Case 1
                    With fg_EffH.PrintParameters.PrintPreviewDialog
                        .Text = "Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    p = fg_EffH.PrintParameters.PrintDocument
                    With p.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        ' Landscape here, while cases 0, 2 and 4 use portrait; the rest of each
                        ' case is identical.
                        .Landscape = True
                    End With
                    fg_EffH.Select(0, 0, 0, 0)
                    fg_EffH.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fg_EffH.PrintGrid("Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, _
                        Kopfzeile, Fußzeile)
                Case 2
                    With fg_B.PrintParameters.PrintPreviewDialog
                        .Text = "Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    p = fg_B.PrintParameters.PrintDocument
                    With p.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fg_B.Select(0, 0, 0, 0)
                    fg_B.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fg_B.PrintGrid("Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, _
                       Kopfzeile, Fußzeile)
                Case 3
                    With fg_EFFB.PrintParameters.PrintPreviewDialog
                        .Text = "Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    p = fg_EFFB.PrintParameters.PrintDocument
                    With p.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    fg_EFFB.Select(0, 0, 0, 0)
                    fg_EFFB.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fg_EFFB.PrintGrid("Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, _
                      Kopfzeile, Fußzeile)
                Case 4
                    With fg_D.PrintParameters.PrintPreviewDialog
                        .Text = "Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    p = fg_D.PrintParameters.PrintDocument
                    With p.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = False
                    End With
                    fg_D.Select(0, 0, 0, 0)
                    fg_D.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fg_D.PrintGrid("Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, _
                     Kopfzeile, Fußzeile)
                Case 5
                    With fg_EffD.PrintParameters.PrintPreviewDialog
                        .Text = "Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    p = fg_EffD.PrintParameters.PrintDocument
                    With p.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    fg_EffD.Select(0, 0, 0, 0)
                    fg_EffD.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fg_EffD.PrintGrid("Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, _
                   Kopfzeile, Fußzeile)
                Case 6
                    With fgG.PrintParameters.PrintPreviewDialog
                        .Text = "Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname
                        .StartPosition = FormStartPosition.Manual
                        .WindowState = FormWindowState.Maximized
                    End With
                    p = fgG.PrintParameters.PrintDocument
                    With p.DefaultPageSettings
                        .Margins.Left = 50
                        .Margins.Bottom = 180
                        .Landscape = True
                    End With
                    fgG.Select(0, 0, 0, 0)
                    fgG.PrintParameters.HeaderFont = New Font("Tahoma", 10)
                    fgG.PrintGrid("Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname, PrintGridFlags.ShowPreviewDialog, _
                      Kopfzeile, Fußzeile)
            End Select
        Catch ex As Exception
            ' Errors are only reported, not rethrown, so the caller continues as if printing had
            ' finished.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs every time AK loses focus, not just after an edit.
    ''' </summary>
    Private Sub AK_losfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AK.LostFocus
        If Vollversion = False Then
            ' In a version without Vollversion, the entry is replaced by 10000 whatever the user
            ' typed, and the notice appears again on each focus loss.
            AK.Value = 10000
            prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) & "Kaufpreis Autohändler = 10.000 €"
            reply = MsgBox(prompt, MsgBoxStyle.OkOnly, "OK")
        End If
    End Sub

End Class
