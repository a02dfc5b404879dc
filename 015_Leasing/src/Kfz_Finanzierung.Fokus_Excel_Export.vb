' Tracks whether the user changed any numeric input box or option combo on the financing form, and
' exports the result grid that is currently selected to Excel. When a control gets focus, its
' handler stores the prior value in the shared field wertalt or comboindexalt. When the control is
' left, the new value is compared against that stored value, and a difference sets datenänderung
' and calls ausblenden. The export builds Excel header and footer strings from settings cells of
' fgVW, then passes one of seven grids, chosen by Combo5, to ExcelExport1.
Imports C1.Win.C1FlexGrid
Partial Public Class Kfz_Finanzierung
    Inherits System.Windows.Forms.Form


    Private Sub TextBox_Leave_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles AK.Leave, Anzahlung.Leave, _
                  BebGeb.Leave, zins.Leave, Ratenzahl.Leave, BebGeb_B.Leave, zins_B.Leave, Ratenzahl_B.Leave, Anzahlung_B.Leave, Rabatt.Leave
        Try
            tb = (CType(sender, TextBox))

            ' An empty box is rewritten to 0 so that CDbl below cannot fail on it. For example,
            ' with wertalt "100", clearing the box gives 100 <> 0, so the value counts as changed.
            If tb.Text = "" Then
                tb.Text = 0
            End If

            ' Compares numerically, so the same number typed in a different format does not count
            ' as a change. Non-numeric text makes CDbl throw, and the message is shown in TTs
            ' instead.
            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                Call ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Handles the same controls as the Leave handler and compares against the same wertalt, which
    ''' only GotFocus sets. Both handlers can therefore flag one edit, and each may call ausblenden.
    ''' </summary>
    Private Sub TextBox_lostfocus_Zahl(ByVal sender As Object, ByVal e As System.EventArgs) Handles AK.LostFocus, Anzahlung.LostFocus, _
             BebGeb.LostFocus, zins.LostFocus, Ratenzahl.LostFocus, BebGeb_B.LostFocus, zins_B.LostFocus, Ratenzahl_B.LostFocus, Anzahlung_B.LostFocus, Rabatt.LostFocus
        Try
            tb = (CType(sender, TextBox))

            If tb.Text = "" Then
                tb.Text = 0
            End If
            ' Clears a note that holds only "0", which is the value an emptied box receives from
            ' this handler.
            If Notiz.Text = "0" Then
                Notiz.Text = ""
            End If

            If CDbl(wertalt) <> CDbl(tb.Text) Then
                datenänderung = True
                Call ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub TextBox_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AK.GotFocus, Anzahlung.GotFocus, _
         BebGeb.GotFocus, zins.GotFocus, Ratenzahl.GotFocus, BebGeb_B.GotFocus, zins_B.GotFocus, Ratenzahl_B.GotFocus, Anzahlung_B.GotFocus, Rabatt.GotFocus
        Try
            tb = CType(sender, TextBox)
            ' Keeps the text as it was on entry, so that the leave handlers can tell whether the
            ' user edited it.
            wertalt = tb.Text
        Catch
        End Try
    End Sub

    Private Sub combo_gotfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo2.GotFocus, Combo4.GotFocus, _
                                     combo3.GotFocus, Combo2B.GotFocus, Combo4b.GotFocus, Combo3b.GotFocus, _
               Combo1.GotFocus, Combo1B.GotFocus, Combo6.GotFocus, Combo6b.GotFocus, Combo7.GotFocus, Combo7b.GotFocus, _
               Combo8.GotFocus, Combo8b.GotFocus
        tk = CType(sender, ComboBox)
        ' SelectedIndex is -1 when nothing is selected. A later selection from that state still
        ' differs and is flagged.
        comboindexalt = tk.SelectedIndex
    End Sub


    Private Sub combo_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo6.Leave, Combo7.Leave, Combo8.Leave, _
                Combo2.Leave, Combo4.Leave, combo3.Leave, Combo2B.Leave, Combo4b.Leave, Combo3b.Leave, _
                Combo1.Leave, Combo1B.Leave, Combo6b.Leave, Combo7b.Leave, Combo8b.Leave
        Try
            tk = CType(sender, ComboBox)

            If tk.SelectedIndex <> comboindexalt Then
                datenänderung = True
                Call ausblenden()
            End If
        Catch ex As Exception
            TTs.Text = "Fehler: " & ex.Message
        End Try
    End Sub

    Private Sub Combo5_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo5.SelectedIndexChanged
        Try
            ' Redraws the results whenever the chosen view changes; Combo5 also selects which grid
            ' is exported.
            Call ergebnisdarstellung()

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub

    Private Sub ToolStripExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click
        Try
            ' Each footer or header line below is added only when its fgVW settings cell is
            ' non-empty.
            docname = "Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname
            Fußzeile = ""

            If Convert.ToString(fgVW(14, 1)) <> "" Then
                ' &L left-aligns the section in Excel. If this cell is empty, the footer has no
                ' left-alignment code at its start.
                Fußzeile = "&L" & docname

            End If

            If Convert.ToString(fgVW(15, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(2, 1)
            End If

            If Convert.ToString(fgVW(13, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + fgVW(11, 1)
            End If

            If Convert.ToString(fgVW(16, 1)) <> "" Then
                Fußzeile = Fußzeile + vbCr + (fgVW(16, 1))
            End If

            ' The free text and the last line are always appended. &D inserts the date, &R
            ' switches to the right section, and &P/&N produce text such as "Seite: 2/5".
            Fußzeile = Fußzeile + vbCr + Fußtext
            Fußzeile = Fußzeile + vbCr + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            ' Reset on every export so that a headline entered for an earlier export is not
            ' reused.
            Extra_Headline = ""
            ' The dialog is shown modally only when the setting equals "1". An empty entry leaves
            ' no extra headline.
            If fgVW(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""

            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = "&L" & Extra_Headline
            End If

            If Convert.ToString(fgVW(17, 1)) <> "" Then
                Kopfzeile = ("&L" + Kopfzeile + vbCr + fgVW(2, 1))
            End If

            If Convert.ToString(fgVW(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr & docname
            End If

            If Convert.ToString(fgVW(18, 1)) <> "" Then
                Kopfzeile = (Kopfzeile + vbCr + fgVW(18, 1))
            End If

            If Convert.ToString(fgVW(19, 1)) <> "" Then
                Kopfzeile = (Kopfzeile + vbCr + fgVW(19, 1))
            End If

            ' Indices 0 to 5 each type column 1 of their grid as Date before export. Any other
            ' index, including -1, exports nothing.
            If Combo5.SelectedIndex = 0 Then
                fg_H.Cols(1).DataType = GetType(Date)
                ExcelExport1.Excel_Export(fg_H, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 1 Then
                fg_EffH.Cols(1).DataType = GetType(Date)
                ExcelExport1.Excel_Export(fg_EffH, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 2 Then
                fg_B.Cols(1).DataType = GetType(Date)
                ExcelExport1.Excel_Export(fg_B, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 3 Then
                fg_EFFB.Cols(1).DataType = GetType(Date)
                ExcelExport1.Excel_Export(fg_EFFB, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 4 Then
                fg_D.Cols(1).DataType = GetType(Date)
                ExcelExport1.Excel_Export(fg_D, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 5 Then
                fg_EffD.Cols(1).DataType = GetType(Date)
                ExcelExport1.Excel_Export(fg_EffD, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 6 Then
                ' fgG is exported without changing the type of any column.
                ExcelExport1.Excel_Export(fgG, Excel_Speicherort, True)
            End If

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

End Class
