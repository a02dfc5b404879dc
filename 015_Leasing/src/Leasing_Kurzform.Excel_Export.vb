' Builds Excel page header and footer strings, then exports one of three grids to Excel. Cells in
' row 1 of fgVW act as switches: each non-empty one adds a line, separated by Chr(13). Combo5
' decides which grid goes out. The header and footer are stored in shared fields before
' Excel_Export is called. A separate handler forces the number of lease payments to 48 when
' Vollversion is false.
Option Strict Off
Option Explicit On
Partial Public Class Leasing_Kurzform
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExcel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExcel.Click

        Try

            docname = "Leasing - Kurzform" & Programmname & "     " & Dateiname

            ' Reset on each click so text from a previous export is not carried over; "&L" places
            ' the text in the left section.
            Fußzeile = ""
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = "&L" & docname
            End If
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
                ' Column 15 is only the switch here, while the text comes from column 2; the
                ' header does the same.
                Fußzeile = Fußzeile + Chr(13) + fgVW.Item(2, 1)
            End If

            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW.Item(11, 1)
            End If
            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then
                Fußzeile = Fußzeile + Chr(13) + fgVW.Item(16, 1)
            End If
            Fußzeile = Fußzeile + Chr(13) + Fußtext
            ' The last line always holds the date on the left and "Seite: page/total" on the
            ' right.
            Fußzeile = Fußzeile + Chr(13) + "&D" + "&R" + "Seite: " + "&P" + "/" + "&N"

            Kopfzeile = ""
            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
                Kopfzeile = "&L" + fgVW.Item(2, 1)
            End If
            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & Chr(13) & docname
            End If
            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(18, 1)
            End If
            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(19, 1)
            End If
            ' Any other selection exports nothing. The date type is set on the exported grid's
            ' columns or rows first.
            If Combo5.SelectedIndex = 0 Then
                fg.Cols.Item(1).DataType = GetType(Date)
                Excel_Export(fg, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 1 Then
                fgEffzins.Cols.Item(1).DataType = GetType(Date)
                Excel_Export(fgEffzins, Excel_Speicherort, True)
            ElseIf Combo5.SelectedIndex = 2 Then
                fgG.Rows.Item(2).DataType = GetType(Date)
                fgG.Rows.Item(3).DataType = GetType(Date)
                fgG.Rows.Item(9).DataType = GetType(Date)
                Excel_Export(fgG, Excel_Speicherort, True)
            End If


        Catch ex As Exception
            ' Errors end in a message box and are not rethrown.
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub Ratenzahl_losfocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ratenzahl.LostFocus


        ' This runs every time the field loses focus, so any value typed in is replaced.
        If Vollversion = False Then
            Ratenzahl.Value = 48
            prompt = "In der Testversion werden einige Eingabefelder überschrieben:" & Chr(13) &
                              "Anzahl Leasingraten = 48"

            reply = MsgBox(prompt, , "OK")

        End If
    End Sub
End Class
