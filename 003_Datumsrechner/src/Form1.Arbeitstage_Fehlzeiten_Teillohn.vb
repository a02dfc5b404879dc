' Two calculations on the form write their results as a label/value summary into the grid fga and
' set Tabellenname. Button6 takes a period inside a single year and a seven-day hour profile (T1
' to T7), and shows the counts from Arbeitstage_Zeitraum. Button7 runs one of three Teillohn
' routines, chosen by combo14. Its summary also lists the Von/Bis date pairs entered in the grid
' fgSTilg. In that grid, keystrokes are filtered and tracked in the shared field inhalt, edited
' cells are parsed into dates, and sortiergrid reorders the rows by date on Delete and when the
' grid loses focus.
Option Explicit On
Imports System.Globalization.CultureInfo
Imports System.Runtime.InteropServices
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Try
            ' Feiertage is called below with one year only, so a period crossing a year boundary
            ' is refused before anything else runs.
            If Year(StDAtb.Text) <> Year(EDAtb.Text) Then
                MsgBox("Start- und Enddatum müssen im gleichen Jahr liegen. ")
                Exit Sub
            End If

            ' Reversed dates are swapped so that the start is never after the end. For example,
            ' 20.05 to 03.02 becomes 03.02 to 20.05.
            If StDAtb.Value > EDAtb.Value Then

                Dim sklt As Date
                sklt = CDate(StDAtb.Value)
                StDAtb.Value = EDAtb.Value
                EDAtb.Value = sklt

            End If

            ' Feiertage runs before the count, with the start year, FFFG and the region choice
            ' shifted by one (the first Combo13 entry passes 1).
            Feiertage(Year(StDAtb.Text), FFFG, 0, 1 + Combo13.SelectedIndex, 0)

            Dim A_Std As Double
            Dim A_Tg, G_Tg, F_Tg, F1_Tg, F2_Tg, f1_std As Integer
            ' The weekday hour values go in in Monday-to-Sunday order. The locals declared above
            ' are read back afterwards and copied into the result boxes.
            Arbeitstage_Zeitraum(StDAtb.Text, EDAtb.Text, T1.Value, T2.Value, T3.Value, T4.Value, T5.Value, T6.Value, T7.Value, A_Tg, A_Std, G_Tg, F_Tg, F1_Tg, _
                                 F2_Tg, f1_std)
            A_Tage.Text = A_Tg
            A_Stunden.Text = A_Std

            GesTage.Text = G_Tg
            F_Tage.Text = F_Tg
            F1_Tage.Text = F1_Tg
            F2_Tage.Text = F2_Tg
            Me.F1_Std.Text = f1_std

            Tabellenname = combo12.Text

            ' The hidden header row and hidden fixed column leave a two-column table of labels and
            ' values. Row 1 and row 13 stay blank as separators.
            fga.Clear()
            fga.Rows.Count = 20
            fga.Cols.Count = 3
            fga.Rows(0).Height = 0
            fga.Cols(0).Width = 0
            fga.Cols(1).Width = 270
            fga.Cols(2).Width = 340
            fga.Cols(2).TextAlign = TextAlignEnum.LeftCenter
            fga.Item(1, 1) = ""
            fga.Item(1, 2) = ""
            fga.Item(2, 1) = Label44.Text
            fga.Item(2, 2) = StDAtb.Text & "  (einschließlich)"
            fga.Item(3, 1) = Label43.Text
            fga.Item(3, 2) = EDAtb.Text & "  (einschließlich)"
            fga.Item(4, 1) = Label54.Text
            fga.Item(4, 2) = Combo13.Text
            fga.Item(5, 1) = Label38.Text & " (Arbeitszeitprofil) :"
            fga.Item(5, 2) = ""
            fga.Item(6, 1) = "Montag"
            fga.Item(6, 2) = T1.Text
            fga.Item(7, 1) = "Dienstag"
            fga.Item(7, 2) = T2.Text
            fga.Item(8, 1) = "Mittwoch"
            fga.Item(8, 2) = T3.Text
            fga.Item(9, 1) = "Donnerstag"
            fga.Item(9, 2) = T4.Text
            fga.Item(10, 1) = "Freitag"
            fga.Item(10, 2) = T5.Text
            fga.Item(11, 1) = "Samstag"
            fga.Item(11, 2) = T6.Text
            fga.Item(12, 1) = "Sonntag"
            fga.Item(12, 2) = T7.Text
            fga.Item(14, 1) = Label42.Text
            fga.Item(14, 2) = GesTage.Text
            fga.Item(15, 1) = Label52.Text
            fga.Item(15, 2) = A_Tage.Text
            fga.Item(16, 1) = Label53.Text
            fga.Item(16, 2) = A_Stunden.Text
            fga.Item(17, 1) = Label55.Text
            fga.Item(17, 2) = F_Tage.Text
            fga.Item(18, 1) = "von den Feiertagen fallen"
            fga.Item(18, 2) = F1_Tage.Text & " Tage/ " & Me.F1_Std.Text & " Std auf einen Arbeitstag gem. Arbeitszeitprofil"
            fga.Item(19, 1) = ""
            fga.Item(19, 2) = F2_Tage.Text & " " & Label61.Text


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub

    Sub fgstilg_Keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgSTilg.KeyDown
        Try

            ' Delete clears the whole entry of the current row rather than a single cell. Row and
            ' column are saved first because Select moves the cursor.
            If e.KeyCode = Keys.Delete Then


                Dim menr, spnr As Integer
                menr = fgSTilg.Row
                spnr = fgSTilg.Col
                fgSTilg.Select(1, 0, 0, 0)

                For i = 1 To 4

                    fgSTilg.Item(menr, i) = ""

                Next

                ' Column 5 is reset to False, while columns 1 to 4 are emptied.
                fgSTilg.Item(menr, 5) = False
                Dim rng As CellRange = fgSTilg.GetCellRange(fgSTilg.Row, 1, fgSTilg.Row, fgSTilg.Cols.Count - 1)
                rng.Style = fgSTilg.Styles("white")
                ' The emptied row now has no date, so sortiergrid moves it to the bottom. The
                ' cursor returns to the same row index, which may now hold a different entry.
                sortiergrid(fgSTilg, 1)
                fgSTilg.Row = menr
                fgSTilg.Col = spnr

            End If

        Catch ex As Exception

        End Try
    End Sub

    Sub fgstilg_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgSTilg.KeyPressEdit
        Try
            ' Only the two date columns are limited to digits, '.', Delete (127) and Backspace
            ' (8). Rejected keys are marked handled and their character is blanked.
            If e.Col = 1 Or e.Col = 2 Then

                If e.KeyChar = "." Or e.KeyChar = "0" Or e.KeyChar = "1" Or e.KeyChar = "2" Or e.KeyChar = "3" Or e.KeyChar = "4" Or _
                  e.KeyChar = "5" Or e.KeyChar = "6" Or e.KeyChar = "7" Or e.KeyChar = "8" Or e.KeyChar = "9" Or _
                  e.KeyChar = Chr(127) Or e.KeyChar = Chr(8) Then
                Else
                    e.Handled = True
                    e.KeyChar = Nothing
                End If
            End If
            ' zahl runs for every column and keeps inhalt as a running copy of the typed text.
            ' inhalt is emptied again on LeaveCell and LostFocus.
            zahl(inhalt, e.KeyChar)

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub fgstilg_cellleave(sender As Object, e As System.EventArgs) Handles fgSTilg.LeaveCell
        inhalt = ""
    End Sub
  
    Private Sub fgstilg_cellchanged(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgSTilg.CellChanged
     
        ' Parsing runs only while EditorAn is True, and only for the date columns 1 and 2.
        If EditorAn = True Then
            If e.Col = 1 Or e.Col = 2 Then
                Dim cellrange As CellRange
                Try


                    ' An empty cell is not parsed. This includes the empty text written back by
                    ' the Catch branch below.
                    If Len(fgSTilg.Item(fgSTilg.Row, fgSTilg.Col)) > 0 Then


                        ' ParseExact accepts only the formats in zulässig. A match is written back
                        ' as CStr of the date, so every valid entry ends up in one uniform form.
                        loctoParseExact = Date.ParseExact(fgSTilg.Item(fgSTilg.Row, fgSTilg.Col), zulässig, CurrentCulture, Globalization.DateTimeStyles.None)

                        fgSTilg.Item(fgSTilg.Row, fgSTilg.Col) = CStr(loctoParseExact)
                        TTs.Text = ""
                        TTs.BackColor = System.Drawing.Color.Empty
                        cellrange = fgSTilg.GetCellRange(fgSTilg.Row, fgSTilg.Col, fgSTilg.Row, fgSTilg.Col)
                        cellrange.Style = fgSTilg.Styles("white")
                    End If

                Catch
                    ' An unparsable date is cleared, the cell is styled "red", and the message box
                    ' TTs turns orange with an error text. A later valid entry resets both.
                    fgSTilg.Item(fgSTilg.Row, e.Col) = ""
                    TTs.BackColor = Color.FromArgb(255, 160, 122)
                    TTs.Text = "Das eingegebene Datum war fehlerhaft"

                    cellrange = fgSTilg.GetCellRange(fgSTilg.Row, e.Col, fgSTilg.Row, e.Col)
                    cellrange.Style = fgSTilg.Styles("red")


                End Try
            End If

        End If
    End Sub

    Private Sub fgstilg_lostfocus(sender As Object, e As System.EventArgs) Handles fgSTilg.LostFocus

        fgSTilg.Select(0, 0, 0, 0)
        ' KeyPreview is switched off while the grid has focus, so the form does not see keys meant
        ' for cell editing. It is restored here when focus leaves.
        Me.KeyPreview = True
        inhalt = ""
        sortiergrid(fgSTilg, 1)

    End Sub

    Private Sub fgstilg_gotfocus(sender As Object, e As System.EventArgs) Handles fgSTilg.GotFocus
        Me.KeyPreview = False


    End Sub


    ''' <summary>
    ''' Selection sort on column spalte over all rows below the header. For each row z, the smallest
    ''' date from z downwards is found and the two rows are swapped across columns 1 to the last
    ''' column. Column 0 is never moved.
    ''' </summary>
    Sub sortiergrid(ByRef fgsort As C1.Win.C1FlexGrid.C1FlexGrid, ByVal spalte As Integer)
        Try


            Dim z As Integer
            Dim submin As Date
            Dim i As Integer
            Dim suhi As Date
            Dim j As Integer
            Dim inh
            Dim cr As CellRange
            Dim csg As CellStyle
            csg = fgsort.Styles.Add("white")
            csg.BackColor = Color.White

            z = 0
            Do
                z = z + 1

                ' Cells that are not dates count as 31.12.9999, which sends them below every real
                ' date.
                If Not IsDate(fgsort.Item(z, spalte)) Then
                    submin = CDate("31.12.9999")
                Else
                    submin = CDate(fgsort.Item(z, spalte))
                End If

                suhi = submin

                j = z

                For i = z To fgsort.Rows.Count - 1


                    If IsDate(fgsort.Item(i, spalte)) Then
                        submin = CDate(fgsort.Item(i, spalte))
                    Else
                        submin = CDate("31.12.9999")
                    End If


                    ' The strict < keeps the first of equal dates in place. Example: dates 15.03,
                    ' empty, 01.02 become 01.02, 15.03, empty after two swaps.
                    If submin < suhi Then
                        suhi = submin
                        j = i
                    End If


                Next i


                For i = 1 To fgsort.Cols.Count - 1
                    inh = fgsort.Item(z, i)
                    fgsort.Item(z, i) = fgsort.Item(j, i)
                    fgsort.Item(j, i) = inh
                Next


            Loop Until z = fgsort.Rows.Count - 1


            cr = fgsort.GetCellRange(1, 1, fgsort.Rows.Count - 1, fgsort.Cols.Count - 1)
            cr.Style = fgsort.Styles("white")


        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

    Private Sub zahl(ByRef inhalt As String, ByVal e As String)


        ' Backspace (Asc 8) drops the last character of inhalt if there is one. Any other
        ' character is appended. The caller passes the field inhalt by reference, so the field
        ' itself changes.
        If Asc(e) = 8 Then ' Rücklösch
            If Len(inhalt) > 0 Then
                inhalt = inhalt.Substring(0, Len(inhalt) - 1)
            Else
            End If
        Else
            inhalt = inhalt & e
        End If
    End Sub


    Private Sub Button7_Click(sender As Object, e As System.EventArgs) Handles Button7.Click
        Try
            Datenprüfung_1()

            If Betrag.Text = "" Then Betrag.Text = "0"
            ' TTX_Text slots 1 to 8 are emptied before the DatOK check, so an old text does not
            ' survive a failed run. Only slots 1 to 7 are printed below.
            For i = 1 To 8
                TTX_Text(i) = ""
            Next i
            If DatOK = False Then Exit Sub


            Dim z As Integer
            ' Feiertage gets the start year of StDatc and the combo15 choice plus one. It runs
            ' before the method chosen in combo14.
            Feiertage(Year(StDatc.Value), FFFG, 1, combo15.SelectedIndex + 1, 0)
            Select Case combo14.SelectedIndex
                Case 0
                    Teillohn_Konkrete_Arbeitstage()
                Case 1
                    Teillohn_30zigstel_Methode()

                Case 2
                    Teillohn_Kalendertage()

            End Select

            Tabellenname = "Teillohnzahlungszeitraum"

            fga.Clear()
            fga.Rows.Count = 40
            fga.Cols.Count = 3
            fga.Rows(0).Height = 0
            fga.Cols(0).Width = 0
            fga.Cols(1).Width = 270
            fga.Cols(2).Width = 370
            fga.Cols(2).TextAlign = TextAlignEnum.LeftCenter
            fga.Item(1, 1) = ""
            fga.Item(1, 2) = ""
            fga.Item(2, 1) = Label82.Text
            fga.Item(2, 2) = Betrag.Text
            fga.Item(3, 1) = GroupBox11.Text
            fga.Item(3, 2) = ""
            fga.Item(4, 1) = Label81.Text
            fga.Item(4, 2) = StDatc.Text
            fga.Item(5, 1) = Label80.Text
            fga.Item(5, 2) = EDatc.Text
            fga.Item(6, 1) = Label66.Text
            fga.Item(6, 2) = combo15.Text
            fga.Item(7, 1) = Label83.Text
            fga.Item(7, 2) = combo14.Text

            ' The weekday profile is listed only when GroupBox13 is enabled. Otherwise the date
            ' list starts at row 9 instead of row 17.
            If GroupBox13.Enabled = True Then
                fga.Item(8, 1) = GroupBox13.Text
                fga.Item(9, 1) = "Montag"
                fga.Item(9, 2) = T1c.Text
                fga.Item(10, 1) = "Dienstag"
                fga.Item(10, 2) = T2c.Text
                fga.Item(11, 1) = "Mittwoch"
                fga.Item(11, 2) = T3c.Text
                fga.Item(12, 1) = "Donnerstag"
                fga.Item(12, 2) = T4c.Text
                fga.Item(13, 1) = "Freitag"
                fga.Item(13, 2) = T5c.Text
                fga.Item(14, 1) = "Samstag"
                fga.Item(14, 2) = T6c.Text
                fga.Item(15, 1) = "Sonntag"
                fga.Item(15, 2) = T7c.Text
                i = 17
            Else
                i = 9

            End If
            ' Once the grid has been sorted, undated rows sit at the bottom, so a date in row 1
            ' shows that at least one Von/Bis pair exists.
            If IsDate(fgSTilg.Item(1, 1)) Then
                fga.Item(i, 1) = GroupBox12.Text
                i = i + 1
            End If

            For z = 1 To fgSTilg.Rows.Count - 1
    
                If IsDate(fgSTilg.Item(z, 1)) Then
                    ' i is increased before each write, so one blank row separates the heading
                    ' from the first pair. With the profile shown, the heading is at row 17 and
                    ' the first pair at row 19.
                    i = i + 1
                    fga.Item(i, 1) = "Von " & CStr(fgSTilg.Item(z, 1))
                    fga.Item(i, 2) = "Bis " & CStr(fgSTilg.Item(z, 2))


                End If


            Next z
            i = i + 1

            ' The texts set by the chosen Teillohn routine follow after one more blank row. Empty
            ' slots are skipped without leaving gaps.
            For z = 1 To 7
    
                If TTX_Text(z) <> "" Then
                    i = i + 1
                    fga.Item(i, 1) = TTX_Text(z)
                End If
            Next z

            ' The grid is cut back from 40 rows to end at the last row written.
            fga.Rows.Count = i + 1

        Catch ex As Exception
            MsgBox("Fehler: " & ex.Message)
        End Try
    End Sub

   
End Class
