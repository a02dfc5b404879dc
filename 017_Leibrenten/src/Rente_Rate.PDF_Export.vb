' Exports one of three grids to PDF, chosen by Combo5. Page header and footer text are built from
' row 1 of fgVW, where some cells act as on/off switches and others supply text. The results are
' stored in the shared fields docname, Fußzeile, Kopfzeile and Extra_Headline before
' FlexPdfCreator is constructed and saved. Checking check2 enables or disables GroupBox2.
Imports C1.Win.C1FlexGrid
Imports System.Windows
Partial Public Class Rente_Rate
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Indices below 3 export fg; this includes -1, when nothing is selected. Index 3 exports
    ''' fgEffzins and index 4 exports fgG. Any higher index does nothing. All three branches build
    ''' the header and footer in the same way.
    ''' </summary>
    Private Sub PDF_Export_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PDF_Export.Click
        Try

            ' The name combines a fixed prefix, Programmname and Dateiname, and is reused in both
            ' the footer and the header.
            docname = "Rente - Rentenbetrag " & Programmname & "     " & Dateiname

            If (Combo5.SelectedIndex < 3) Then

                '----Footline
                Fußzeile = ""
                ' Cells 14, 15, 13 and 16 of fgVW row 1 switch footer lines on, joined by Chr(13).
                ' Cell 15 adds cell 2's value, cell 13 adds cell 11's value, and cell 16 adds its
                ' own value. If cell 14 is empty, the footer starts with Chr(13). For example,
                ' with only cells 14 and 16 set, the footer is docname, CR, the cell 16 value, CR,
                ' Fußtext.
                If Convert.ToString(fgVW.Item(14, 1)) <> "" Then Fußzeile = docname
                If Convert.ToString(fgVW.Item(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(2, 1)
                If Convert.ToString(fgVW.Item(13, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(11, 1)
                If Convert.ToString(fgVW.Item(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(16, 1)
                Fußzeile = Fußzeile + Chr(13) + Fußtext

                '----Headline
                Extra_Headline = ""
                ' The dialog opens modally only when cell 22 holds "1". An empty dialog text
                ' leaves Extra_Headline empty.
                If fgVW.Item(22, 1) = "1" Then 'Überschrift soll geändert werden...
                    ÜbSchrift.ShowDialog()
                    If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text  ' wg. Sub Headline...


                End If 'fgvw...
                ' Trim drops a headline made only of spaces. In that case Kopfzeile starts empty,
                ' so the first appended line begins with Chr(13).
                Kopfzeile = "" : If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline

                ' Cell 17 switches in cell 2's value and cell 3 switches in docname. Cells 18 and
                ' 19 add their own values.
                If Convert.ToString(fgVW.Item(17, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(2, 1)
                If Convert.ToString(fgVW.Item(3, 1)) <> "" Then Kopfzeile = Kopfzeile & Chr(13) & docname

                If Convert.ToString(fgVW.Item(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(18, 1)
                If Convert.ToString(fgVW.Item(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(19, 1)

                'Überschriften anpassen
                fg.Rows.Fixed = 1
                ' Moves the selection to the top-left cell before export.
                fg.Select(0, 0, 0, 0)

                Dim r As Integer
                ' Every data row whose index is a multiple of 40 gets "*" in UserData, and all
                ' other rows are reset to Nothing, so earlier marks do not remain. With 100 rows,
                ' only rows 40 and 80 are marked. Fixed row 0 is skipped by the loop.
                Dim Seitenzähler_Zeile As Integer = 40
                Dim c As Integer
                ' The divisor equals the column count and c stays below it, so c Mod count is 0
                ' only for c = 0. That column is visited only when Cols.Fixed is 0. With 6 columns
                ' and 1 fixed column, columns 1 to 5 all get Nothing.
                Dim Seitenzähler_Spalte = fg.Cols.Count
                For r = fg.Rows.Fixed To fg.Rows.Count - 1
                    fg.Rows(r).UserData = IIf(r Mod Seitenzähler_Zeile = 0, "*", Nothing)
                Next
                'Spalten auf jede Seite drucken
                For c = fg.Cols.Fixed To fg.Cols.Count - 1
                    fg.Cols(c).UserData = IIf(c Mod Seitenzähler_Spalte = 0, "*", Nothing)
                Next

                ' The first two branches pass True and call Save(1). The fgG branch passes False
                ' and calls Save(0).
                Dim pdf As New FlexPdfCreator(fg, Kopfzeile, Fußzeile, True)
                pdf.Save(1)

            ElseIf Combo5.SelectedIndex = 3 Then

                '----Footline
                Fußzeile = ""
                If Convert.ToString(fgVW.Item(14, 1)) <> "" Then Fußzeile = docname
                If Convert.ToString(fgVW.Item(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(2, 1)
                If Convert.ToString(fgVW.Item(13, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(11, 1)
                If Convert.ToString(fgVW.Item(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(16, 1)
                Fußzeile = Fußzeile + Chr(13) + Fußtext

                '----Headline
                Extra_Headline = ""
                If fgVW.Item(22, 1) = "1" Then 'Überschrift soll geändert werden...
                    ÜbSchrift.ShowDialog()
                    If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text  ' wg. Sub Headline...


                End If 'fgvw...
                Kopfzeile = "" : If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline

                If Convert.ToString(fgVW.Item(17, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(2, 1)
                If Convert.ToString(fgVW.Item(3, 1)) <> "" Then Kopfzeile = Kopfzeile & Chr(13) & docname

                If Convert.ToString(fgVW.Item(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(18, 1)
                If Convert.ToString(fgVW.Item(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(19, 1)

                'Überschriften anpassen
                fgEffzins.Rows.Fixed = 1
                fgEffzins.Select(0, 0, 0, 0)

                Dim r As Integer
                Dim Seitenzähler_Zeile As Integer = 40
                Dim c As Integer
                Dim Seitenzähler_Spalte = fgEffzins.Cols.Count
                For r = fgEffzins.Rows.Fixed To fgEffzins.Rows.Count - 1
                    fgEffzins.Rows(r).UserData = IIf(r Mod Seitenzähler_Zeile = 0, "*", Nothing)
                Next
                'Spalten auf jede Seite drucken
                For c = fgEffzins.Cols.Fixed To fgEffzins.Cols.Count - 1
                    fgEffzins.Cols(c).UserData = IIf(c Mod Seitenzähler_Spalte = 0, "*", Nothing)
                Next

                Dim pdf As New FlexPdfCreator(fgEffzins, Kopfzeile, Fußzeile, True)
                pdf.Save(1)



            ElseIf Combo5.SelectedIndex = 4 Then

                '----Footline
                Fußzeile = ""
                If Convert.ToString(fgVW.Item(14, 1)) <> "" Then Fußzeile = docname
                If Convert.ToString(fgVW.Item(15, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(2, 1)
                If Convert.ToString(fgVW.Item(13, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(11, 1)
                If Convert.ToString(fgVW.Item(16, 1)) <> "" Then Fußzeile = Fußzeile + Chr(13) + fgVW.Item(16, 1)
                Fußzeile = Fußzeile + Chr(13) + Fußtext

                '----Headline
                Extra_Headline = ""
                If fgVW.Item(22, 1) = "1" Then 'Überschrift soll geändert werden...
                    ÜbSchrift.ShowDialog()
                    If ÜbSchrift.Plus_Headline.Text <> "" Then Extra_Headline = ÜbSchrift.Plus_Headline.Text  ' wg. Sub Headline...


                End If 'fgvw...
                Kopfzeile = "" : If Trim(Extra_Headline) <> "" Then Kopfzeile = Extra_Headline

                If Convert.ToString(fgVW.Item(17, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(2, 1)
                If Convert.ToString(fgVW.Item(3, 1)) <> "" Then Kopfzeile = Kopfzeile & Chr(13) & docname

                If Convert.ToString(fgVW.Item(18, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(18, 1)
                If Convert.ToString(fgVW.Item(19, 1)) <> "" Then Kopfzeile = Kopfzeile + Chr(13) + fgVW.Item(19, 1)

                'Überschriften anpassen
                fgG.Rows.Fixed = 1
                fgG.Select(0, 0, 0, 0)

                Dim r As Integer
                Dim Seitenzähler_Zeile As Integer = 40
                Dim c As Integer
                Dim Seitenzähler_Spalte = fgG.Cols.Count
                For r = fgG.Rows.Fixed To fgG.Rows.Count - 1
                    fgG.Rows(r).UserData = IIf(r Mod Seitenzähler_Zeile = 0, "*", Nothing)
                Next
                'Spalten auf jede Seite drucken
                For c = fgG.Cols.Fixed To fgG.Cols.Count - 1
                    fgG.Cols(c).UserData = IIf(c Mod Seitenzähler_Spalte = 0, "*", Nothing)
                Next

                Dim pdf As New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, False)
                pdf.Save(0)

            End If 'Combo5....

        Catch ex As Exception
            ' Any failure while building the text or saving is only shown as a message. Fields and
            ' UserData set before the failure stay changed.
            MsgBox("Fehler: " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' The handler is bound to Click rather than CheckedChanged, so it runs on user clicks.
    ''' </summary>
    Private Sub check2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles check2.Click
        checker2()
    End Sub

    ''' <summary>
    ''' GroupBox2.Enabled always follows check2.Checked.
    ''' </summary>
    Private Sub checker2()
        Try
            If check2.Checked = True Then
                GroupBox2.Enabled = True
            Else
                GroupBox2.Enabled = False
            End If

        Catch ex As Exception

            MsgBox("Fehler: " & ex.Message)

        End Try
    End Sub


End Class
