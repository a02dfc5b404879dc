' Exports one of seven on-screen flex grids to a PDF file, picked by Combo5's selected index, with
' header and footer text built from cells in column 1 of fgVW. Each header or footer part is
' added, after a carriage return, only when its switch cell holds text. An optional extra headline
' comes from the ÜbSchrift dialog. Each grid branch sets one fixed row and tags row and column
' UserData before handing the grid to FlexPdfCreator. Any exception ends in a message box, and a
' separate button hands printing to drucken.
Imports C1.Win.C1FlexGrid
Imports C1.C1Excel
Imports C1.C1Excel.XLSheet
Imports C1.C1Excel.XLStyle
Imports System.IO
Imports C1.C1Pdf

Partial Public Class Kfz_Finanzierung
    Inherits System.Windows.Forms.Form


    Private Sub PDF_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDF_Export.Click
        Dim i As Integer

        Try

            ' docname is reused below as both a footer line and a header line, so it is built once
            ' here from the program and file names.
            docname = "Kfz - Finanzierung versus Barkauf " & Programmname & "     " & Dateiname
            Fußzeile = ""
            ' When cell (14,1) is empty the footer starts empty, so each later part starts with a
            ' leading carriage return.
            If Convert.ToString(fgVW.Item(14, 1)) <> "" Then
                Fußzeile = docname
            End If

            If Convert.ToString(fgVW.Item(15, 1)) <> "" Then
                ' The switch cell (15,1) and the text cell (2,1) differ: a footer line is turned
                ' on by one cell but filled from another.
                Fußzeile = Fußzeile + vbCr + fgVW.Item(2, 1)
            End If

            If Convert.ToString(fgVW.Item(13, 1)) <> "" Then
                ' Cell (13,1) switches in the text of cell (11,1).
                Fußzeile = Fußzeile + vbCr + fgVW.Item(11, 1)
            End If

            If Convert.ToString(fgVW.Item(16, 1)) <> "" Then
                ' Cell (16,1) is both the switch and the text.
                Fußzeile = Fußzeile + vbCr + fgVW.Item(16, 1)
            End If

            ' Fußtext is appended on every path, so the footer always ends with it.
            Fußzeile = Fußzeile + vbCr + Fußtext


            Extra_Headline = ""
            ' The dialog opens only when cell (22,1) equals "1". It is modal, so the export waits
            ' for the user to close it.
            If fgVW.Item(22, 1) = "1" Then
                ÜbSchrift.ShowDialog()

                ' An empty dialog entry leaves Extra_Headline empty, so no extra headline goes
                ' into the header.
                If ÜbSchrift.Plus_Headline.Text <> "" Then
                    Extra_Headline = ÜbSchrift.Plus_Headline.Text
                End If
            End If

            Kopfzeile = ""
            ' Trim drops a headline made only of spaces. The header order is then: extra headline,
            ' cell (2,1), docname, cell (18,1), cell (19,1).
            If Trim(Extra_Headline) <> "" Then
                Kopfzeile = Extra_Headline
            End If

            If Convert.ToString(fgVW.Item(17, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(2, 1)
            End If

            If Convert.ToString(fgVW.Item(3, 1)) <> "" Then
                Kopfzeile = Kopfzeile & vbCr & docname
            End If

            If Convert.ToString(fgVW.Item(18, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(18, 1)
            End If

            If Convert.ToString(fgVW.Item(19, 1)) <> "" Then
                Kopfzeile = Kopfzeile + vbCr + fgVW.Item(19, 1)
            End If


            ' Each branch ends with Exit Sub, so only one grid is exported. An index outside 0 to
            ' 6, such as -1 with nothing selected, exports nothing and shows no message.
            If Combo5.SelectedIndex = 0 Then
                ' This sets the live grid, so the on-screen grid keeps exactly one fixed row after
                ' the export.
                fg_H.Rows.Fixed = 1

                fg_H.Select(0, 0, 0, 0)
                Dim count As Integer = 40
                Dim i2 As Integer
                Dim Steps2 As Integer
                Steps2 = fg_H.Cols.Count
                For i = fg_H.Rows.Fixed To fg_H.Rows.Count - 1
                    ' With count 40, only rows whose index is a multiple of 40 get "*". For
                    ' example, a grid of 95 rows tags rows 40 and 80 and clears all others to
                    ' Nothing.
                    fg_H.Rows(i).UserData = IIf(i Mod count = 0, "*", Nothing)
                Next
                For i2 = fg_H.Cols.Fixed To fg_H.Cols.Count - 1
                    ' Steps2 equals the column count and i2 stays below it, so i2 Mod Steps2 is 0
                    ' only when i2 is 0. With Cols.Fixed at 1 and 5 columns, i2 runs 1 to 4 and no
                    ' column gets "*".
                    fg_H.Cols(i2).UserData = IIf(i2 Mod Steps2 = 0, "*", Nothing)
                Next
                Dim test As New FlexPdfCreator(fg_H, Kopfzeile, Fußzeile, True)
                ' The PDF is written to a file, with the header and footer strings built above.
                test.Save(DestinationType.File)

                Exit Sub
            End If

            If Combo5.SelectedIndex = 1 Then
                ' The same tagging and save steps as the first branch, applied to fg_EffH.
                fg_EffH.Rows.Fixed = 1

                fg_EffH.Select(0, 0, 0, 0)
                Dim count As Integer = 40
                Dim i2 As Integer
                Dim Steps2 As Integer
                Steps2 = fg_EffH.Cols.Count
                For i = fg_EffH.Rows.Fixed To fg_EffH.Rows.Count - 1
                    fg_EffH.Rows(i).UserData = IIf(i Mod count = 0, "*", Nothing)
                Next
                For i2 = fg_EffH.Cols.Fixed To fg_EffH.Cols.Count - 1
                    fg_EffH.Cols(i2).UserData = IIf(i2 Mod Steps2 = 0, "*", Nothing)
                Next
                Dim test As New FlexPdfCreator(fg_EffH, Kopfzeile, Fußzeile, True)
                test.Save(DestinationType.File)
                Exit Sub
            End If

            If Combo5.SelectedIndex = 2 Then
                ' The same steps, applied to fg_B.
                fg_B.Rows.Fixed = 1

                fg_B.Select(0, 0, 0, 0)
                Dim count As Integer = 40
                Dim i2 As Integer
                Dim Steps2 As Integer
                Steps2 = fg_B.Cols.Count
                For i = fg_B.Rows.Fixed To fg_B.Rows.Count - 1
                    fg_B.Rows(i).UserData = IIf(i Mod count = 0, "*", Nothing)
                Next
                For i2 = fg_B.Cols.Fixed To fg_B.Cols.Count - 1
                    fg_B.Cols(i2).UserData = IIf(i2 Mod Steps2 = 0, "*", Nothing)
                Next
                Dim test As New FlexPdfCreator(fg_B, Kopfzeile, Fußzeile, True)
                test.Save(DestinationType.File)
                Exit Sub
            End If

            If Combo5.SelectedIndex = 3 Then
                ' The same steps, applied to fg_EFFB.
                fg_EFFB.Rows.Fixed = 1

                fg_EFFB.Select(0, 0, 0, 0)
                Dim count As Integer = 40
                Dim i2 As Integer
                Dim Steps2 As Integer
                Steps2 = fg_EFFB.Cols.Count
                For i = fg_EFFB.Rows.Fixed To fg_EFFB.Rows.Count - 1
                    fg_EFFB.Rows(i).UserData = IIf(i Mod count = 0, "*", Nothing)
                Next
                For i2 = fg_EFFB.Cols.Fixed To fg_EFFB.Cols.Count - 1
                    fg_EFFB.Cols(i2).UserData = IIf(i2 Mod Steps2 = 0, "*", Nothing)
                Next
                Dim test As New FlexPdfCreator(fg_EFFB, Kopfzeile, Fußzeile, True)
                test.Save(DestinationType.File)
                Exit Sub
            End If

            If Combo5.SelectedIndex = 4 Then
                ' The same steps, applied to fg_D.
                fg_D.Rows.Fixed = 1

                fg_D.Select(0, 0, 0, 0)
                Dim count As Integer = 40
                Dim i2 As Integer
                Dim Steps2 As Integer
                Steps2 = fg_D.Cols.Count
                For i = fg_D.Rows.Fixed To fg_D.Rows.Count - 1
                    fg_D.Rows(i).UserData = IIf(i Mod count = 0, "*", Nothing)
                Next
                For i2 = fg_D.Cols.Fixed To fg_D.Cols.Count - 1
                    fg_D.Cols(i2).UserData = IIf(i2 Mod Steps2 = 0, "*", Nothing)
                Next
                Dim test As New FlexPdfCreator(fg_D, Kopfzeile, Fußzeile, True)
                test.Save(DestinationType.File)
                Exit Sub
            End If

            If Combo5.SelectedIndex = 5 Then
                ' The same steps, applied to fg_EffD.
                fg_EffD.Rows.Fixed = 1

                fg_EffD.Select(0, 0, 0, 0)
                Dim count As Integer = 40
                Dim i2 As Integer
                Dim Steps2 As Integer
                Steps2 = fg_EffD.Cols.Count
                For i = fg_EffD.Rows.Fixed To fg_EffD.Rows.Count - 1
                    fg_EffD.Rows(i).UserData = IIf(i Mod count = 0, "*", Nothing)
                Next
                For i2 = fg_EffD.Cols.Fixed To fg_EffD.Cols.Count - 1
                    fg_EffD.Cols(i2).UserData = IIf(i2 Mod Steps2 = 0, "*", Nothing)
                Next
                Dim test As New FlexPdfCreator(fg_EffD, Kopfzeile, Fußzeile, True)
                test.Save(DestinationType.File)
                Exit Sub
            End If

            If Combo5.SelectedIndex = 6 Then
                ' The same steps, applied to fgG.
                fgG.Rows.Fixed = 1

                fgG.Select(0, 0, 0, 0)
                Dim count As Integer = 40
                Dim i2 As Integer
                Dim Steps2 As Integer
                Steps2 = fgG.Cols.Count
                For i = fgG.Rows.Fixed To fgG.Rows.Count - 1
                    fgG.Rows(i).UserData = IIf(i Mod count = 0, "*", Nothing)
                Next
                For i2 = fgG.Cols.Fixed To fgG.Cols.Count - 1
                    fgG.Cols(i2).UserData = IIf(i2 Mod Steps2 = 0, "*", Nothing)
                Next
                Dim test As New FlexPdfCreator(fgG, Kopfzeile, Fußzeile, True)
                test.Save(DestinationType.File)
                Exit Sub
            End If

        Catch ex As Exception
            ' Errors from any step, including the dialog, grid access and saving, are shown to the
            ' user rather than passed on.
            MsgBox("Fehler: " & ex.Message)
            Exit Sub
        End Try
    End Sub


    Private Sub p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles p.Click
        ' This button only hands off to drucken and builds no header or footer here.
        drucken()

    End Sub

End Class
