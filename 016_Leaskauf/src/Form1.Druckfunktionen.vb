' Holds the print handlers of Form1 and the handler that switches input group boxes for Combo7.
' Each print button takes one C1FlexGrid and sets every column width to 60 and every row height to
' 20. It then drops the fixed columns, opens a maximized preview dialog and prints in landscape
' with near-zero margins through PrintGrid. Button16 is the exception: it prints fgDL with its
' current layout. The sizing changes are made on the live grid and nothing restores them, so the
' on-screen layout stays changed after the preview closes. Combo7 hides group boxes by moving them
' far off the form rather than toggling visibility, and it reorders their TabIndex values to
' match.
Imports System.Math
Imports C1.C1Excel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Previews and prints fgKBW. PrintGrid renders the grid with whatever sizes it has when
    ''' called, so the column and row loops must run before the call.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Normales Drucken 
        For i = 0 To fgKBW.Cols.Count - 1
            'Break Column 
            fgKBW.Cols(i).Width = 60
        Next i
        ' With Fixed set to 0 no column stays frozen, so a former row-header column prints and
        ' scrolls like any other column; this also persists on screen.
        fgKBW.Cols.Fixed = 0
        '***************Break Rows
        For i = 0 To fgKBW.Rows.Count - 1
            'Break Column 
            fgKBW.Rows(i).Height = 20
        Next i
        '***************Print Preview
        With fgKBW.PrintParameters.PrintPreviewDialog
            ' The preview window gets an empty caption, since Text is cleared on every click.
            .Text = ""
            ' StartPosition Manual means the form does not centre itself, and the maximized state
            ' set next makes the preview fill the screen.
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgKBW.PrintParameters.PrintDocument.DefaultPageSettings
            ' PageSettings margins are in hundredths of an inch, so 1 leaves 0.01 inch on each
            ' side and the grid can use almost the whole sheet.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            ' Landscape gives the wide grids more horizontal room; with 60 per column, more
            ' columns fit per page before PrintGrid breaks to a new page.
            .Landscape = True
        End With
        '**************** flags for printing
        fgKBW.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")

    End Sub

    ''' <summary>
    ''' Prints fgKJahr by the same steps as Button7: uniform sizes, no fixed columns, maximized
    ''' preview, landscape with 0.01-inch margins.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Normales Drucken 
        For i = 0 To fgKJahr.Cols.Count - 1
            'Break Column 
            fgKJahr.Cols(i).Width = 60
        Next i
        ' Unfreezes fgKJahr's fixed columns for printing; the grid keeps this state after
        ' printing.
        fgKJahr.Cols.Fixed = 0
        '***************Break Rows
        For i = 0 To fgKJahr.Rows.Count - 1
            'Break Column 
            fgKJahr.Rows(i).Height = 20
        Next i
        '***************Print Preview
        With fgKJahr.PrintParameters.PrintPreviewDialog
            ' These settings are written to fgKJahr's own PrintParameters, so every grid's preview
            ' has to be configured separately, as each handler does.
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgKJahr.PrintParameters.PrintDocument.DefaultPageSettings
            ' Hundredths of an inch: 1 means a 0.01-inch border.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            .Landscape = True
        End With
        '**************** flags for printing
        fgKJahr.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")

    End Sub

    ''' <summary>
    ''' Prints fgGuV_K. As in the other handlers, the same grid can be printed repeatedly because
    ''' every click reapplies the sizes and page settings from scratch.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Normales Drucken 
        For i = 0 To fgGuV_K.Cols.Count - 1
            'Break Column 
            fgGuV_K.Cols(i).Width = 60
        Next i
        ' Setting Fixed to 0 before printing lets every column of fgGuV_K take part in page layout
        ' as an ordinary column.
        fgGuV_K.Cols.Fixed = 0
        '***************Break Rows
        For i = 0 To fgGuV_K.Rows.Count - 1
            'Break Column 
            fgGuV_K.Rows(i).Height = 20
        Next i
        '***************Print Preview
        With fgGuV_K.PrintParameters.PrintPreviewDialog
            ' Cleared caption for the preview of fgGuV_K.
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgGuV_K.PrintParameters.PrintDocument.DefaultPageSettings
            ' Margins of 1 hundredth inch per side, applied to this grid's default page settings.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            .Landscape = True
        End With
        '**************** flags for printing
        fgGuV_K.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")

    End Sub

    ''' <summary>
    ''' Prints fgLBW with forced widths of 60 and row heights of 20, which stay in effect on screen
    ''' afterwards.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Normales Drucken 
        For i = 0 To fgLBW.Cols.Count - 1
            'Break Column 
            fgLBW.Cols(i).Width = 60
        Next i
        ' No frozen columns in fgLBW from this point on.
        fgLBW.Cols.Fixed = 0
        '***************Break Rows
        For i = 0 To fgLBW.Rows.Count - 1
            'Break Column 
            fgLBW.Rows(i).Height = 20

        Next i
        '***************Print Preview
        With fgLBW.PrintParameters.PrintPreviewDialog
            ' Preview caption is emptied.
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgLBW.PrintParameters.PrintDocument.DefaultPageSettings
            ' 0.01-inch margins on all four sides.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            .Landscape = True
        End With
        '**************** flags for printing
        fgLBW.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

    ''' <summary>
    ''' Prints fgLJahr the same way; if the grid has zero rows or columns, the loops simply do
    ''' nothing and the preview still opens.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Normales Drucken 
        For i = 0 To fgLJahr.Cols.Count - 1
            'Break Column 
            fgLJahr.Cols(i).Width = 60
        Next i
        ' fgLJahr's fixed columns are released before printing.
        fgLJahr.Cols.Fixed = 0
        '***************Break Rows
        For i = 0 To fgLJahr.Rows.Count - 1
            'Break Column 
            fgLJahr.Rows(i).Height = 20
        Next i
        '***************Print Preview
        With fgLJahr.PrintParameters.PrintPreviewDialog
            ' The preview is shown maximized without a caption.
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgLJahr.PrintParameters.PrintDocument.DefaultPageSettings
            ' Near-zero margins in hundredths of an inch.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            .Landscape = True
        End With
        '**************** flags for printing
        fgLJahr.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

    ''' <summary>
    ''' Chooses which group box is reachable for the entry mode in Combo7. Boxes are "hidden" by
    ''' moving them to x = 100000, outside the form, and by giving them high TabIndex values so they
    ''' come last in tab order. Any index other than 0, 1 or 2 (for example -1) changes nothing.
    ''' </summary>
    Private Sub Combo7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo7.SelectedIndexChanged
        ' Any exception from the layout changes is caught and shown in the TTs text, so the
        ' selection change never escapes the handler.
        Try
            ' Index 0: GroupBox18 is placed at (0, 43) and GroupBox17 is moved off the form.
            If Combo7.SelectedIndex = 0 Then
                GroupBox18.Location = New Point(0, 43)
                GroupBox17.Location = New Point(100000, 100000)
                ' Groupbox20 is only moved into view at (133, 0) when rb8 is checked. Otherwise
                ' only its TabIndex changes to 99 and its location stays wherever an earlier call
                ' left it.
                If rb8.Checked = True Then
                    Groupbox20.Location = New Point(133, 0)
                    Groupbox20.TabIndex = 48
                Else
                    ' When rb8 is unchecked, Groupbox20 keeps its current location and only moves
                    ' behind the visible box in tab order.
                    Groupbox20.TabIndex = 99
                End If
                ' 50 for the shown box and 100 for the hidden one put the visible input ahead of
                ' the off-form one when tabbing.
                GroupBox18.TabIndex = 50
                GroupBox17.TabIndex = 100
            ElseIf Combo7.SelectedIndex = 1 Then
                ' Index 1: both GroupBox18 and GroupBox17 go off the form, and only Groupbox20 may
                ' remain reachable, depending on rb8.
                GroupBox18.Location = New Point(100000, 100000)
                GroupBox17.Location = New Point(100000, 100000)

                If rb8.Checked = True Then
                    Groupbox20.Location = New Point(133, 0)
                    Groupbox20.TabIndex = 48
                Else
                    Groupbox20.TabIndex = 99
                End If

                ' Both hidden boxes get high tab indices (100 and 101) so focus does not land on
                ' controls outside the form first.
                GroupBox18.TabIndex = 100
                GroupBox17.TabIndex = 101
            ElseIf Combo7.SelectedIndex = 2 Then
                ' Index 2 example: GroupBox18 goes to (100000, 100000) with TabIndex 100,
                ' GroupBox17 goes to (0, 43) with TabIndex 50, and Groupbox20 goes to (100000, 0)
                ' with TabIndex 101, regardless of rb8.
                GroupBox18.Location = New Point(100000, 100000)
                GroupBox17.Location = New Point(0, 43)
                ' Only the x coordinate pushes Groupbox20 off the form; y stays 0.
                Groupbox20.Location = New Point(100000, 0)

                GroupBox18.TabIndex = 100
                GroupBox17.TabIndex = 50
                Groupbox20.TabIndex = 101
            End If
        Catch ex As Exception
            ' The error is shown as text prefixed with "Fehler: " instead of a dialog.
            TTs.Text = "Fehler: " & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Prints fgMietBW using the uniform-size, landscape, preview sequence.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Normales Drucken 
        For i = 0 To fgMietBW.Cols.Count - 1
            'Break Column 
            fgMietBW.Cols(i).Width = 60
        Next i
        ' Unfreezes fgMietBW's fixed columns; the change is not undone after the preview.
        fgMietBW.Cols.Fixed = 0
        '***************Break Rows
        For i = 0 To fgMietBW.Rows.Count - 1
            'Break Column 
            fgMietBW.Rows(i).Height = 20

        Next i
        '***************Print Preview
        With fgMietBW.PrintParameters.PrintPreviewDialog
            ' Empty preview caption.
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgMietBW.PrintParameters.PrintDocument.DefaultPageSettings
            ' 1 hundredth of an inch per margin.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            .Landscape = True
        End With
        '**************** flags for printing
        fgMietBW.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")

    End Sub

    ''' <summary>
    ''' Prints fgMietJahr; the resizing must come before PrintGrid, because the print uses the sizes
    ''' the grid has at that moment.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' Normales Drucken 
        For i = 0 To fgMietJahr.Cols.Count - 1
            'Break Column 
            fgMietJahr.Cols(i).Width = 60
        Next i
        ' fgMietJahr keeps no fixed columns after this.
        fgMietJahr.Cols.Fixed = 0
        '***************Break Rows
        For i = 0 To fgMietJahr.Rows.Count - 1
            'Break Column 
            fgMietJahr.Rows(i).Height = 20
        Next i
        '***************Print Preview
        With fgMietJahr.PrintParameters.PrintPreviewDialog
            ' Preview without a caption, maximized.
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgMietJahr.PrintParameters.PrintDocument.DefaultPageSettings
            ' Margins of 0.01 inch.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            .Landscape = True
        End With
        '**************** flags for printing
        fgMietJahr.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

    ''' <summary>
    ''' Prints fgLAfa the same way as the other grid buttons.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ' Normales Drucken 
        For i = 0 To fgLAfa.Cols.Count - 1
            'Break Column 
            fgLAfa.Cols(i).Width = 60
        Next i
        ' All columns of fgLAfa become non-fixed for the printout and stay that way.
        fgLAfa.Cols.Fixed = 0
        '***************Break Rows
        For i = 0 To fgLAfa.Rows.Count - 1
            'Break Column 
            fgLAfa.Rows(i).Height = 20
        Next i
        '***************Print Preview
        With fgLAfa.PrintParameters.PrintPreviewDialog
            ' Caption cleared on each click.
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgLAfa.PrintParameters.PrintDocument.DefaultPageSettings
            ' Near-zero margins so that more of each landscape page holds grid cells.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            .Landscape = True
        End With
        '**************** flags for printing
        fgLAfa.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

    ''' <summary>
    ''' Prints fgÜL with forced 60-wide columns and 20-high rows, which also apply on screen
    ''' afterwards.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ' Normales Drucken 
        For i = 0 To fgÜL.Cols.Count - 1
            'Break Column 
            fgÜL.Cols(i).Width = 60
        Next i
        ' Releases fgÜL's fixed columns before printing.
        fgÜL.Cols.Fixed = 0
        '***************Break Rows
        For i = 0 To fgÜL.Rows.Count - 1
            'Break Column 
            fgÜL.Rows(i).Height = 20
        Next i
        '***************Print Preview
        With fgÜL.PrintParameters.PrintPreviewDialog
            ' The preview shows with an empty title, filling the screen.
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgÜL.PrintParameters.PrintDocument.DefaultPageSettings
            ' Margins are in hundredths of an inch.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            .Landscape = True
        End With
        '**************** flags for printing
        fgÜL.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

    ''' <summary>
    ''' Prints fgDL without the resizing loops and without touching Cols.Fixed. The printout
    ''' therefore follows fgDL's current on-screen widths, heights and fixed columns, and the grid's
    ''' layout is left as it was.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        '***************Print Preview
        With fgDL.PrintParameters.PrintPreviewDialog
            ' Same preview setup as the other print buttons: no caption, maximized.
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgDL.PrintParameters.PrintDocument.DefaultPageSettings
            ' 0.01-inch margins and landscape, as for the other grids.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            .Landscape = True
        End With
        '**************** flags for printing
        fgDL.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

    ''' <summary>
    ''' Prints fgBWL by the shared sequence of resizing, unfreezing, preview setup and page setup.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ' Normales Drucken 
        For i = 0 To fgBWL.Cols.Count - 1
            'Break Column 
            fgBWL.Cols(i).Width = 60
        Next i
        ' fgBWL's fixed columns are dropped so they print as ordinary columns.
        fgBWL.Cols.Fixed = 0
        '***************Break Rows
        For i = 0 To fgBWL.Rows.Count - 1
            'Break Column 
            fgBWL.Rows(i).Height = 20

        Next i
        '***************Print Preview
        With fgBWL.PrintParameters.PrintPreviewDialog
            ' Empty caption on fgBWL's preview.
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgBWL.PrintParameters.PrintDocument.DefaultPageSettings
            ' One hundredth of an inch on each edge.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            .Landscape = True
        End With
        '**************** flags for printing
        fgBWL.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

    ''' <summary>
    ''' Prints fgKZL; its on-screen layout keeps the 60 and 20 sizes afterwards.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' Normales Drucken 
        For i = 0 To fgKZL.Cols.Count - 1
            'Break Column 
            fgKZL.Cols(i).Width = 60
        Next i
        ' fgKZL has no frozen columns after this.
        fgKZL.Cols.Fixed = 0
        '***************Break Rows
        For i = 0 To fgKZL.Rows.Count - 1
            'Break Column 
            fgKZL.Rows(i).Height = 20
        Next i
        '***************Print Preview
        With fgKZL.PrintParameters.PrintPreviewDialog
            ' The preview window is maximized and has no caption.
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgKZL.PrintParameters.PrintDocument.DefaultPageSettings
            ' Near-zero margins in hundredths of an inch.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            .Landscape = True
        End With
        '**************** flags for printing
        fgKZL.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

    ''' <summary>
    ''' Prints fgKLJahr the same way as the other yearly grids.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        ' Normales Drucken 
        For i = 0 To fgKLJahr.Cols.Count - 1
            'Break Column 
            fgKLJahr.Cols(i).Width = 60
        Next i
        ' Removes fgKLJahr's fixed columns for the printout.
        fgKLJahr.Cols.Fixed = 0
        '***************Break Rows
        For i = 0 To fgKLJahr.Rows.Count - 1
            'Break Column 
            fgKLJahr.Rows(i).Height = 20
        Next i
        '***************Print Preview
        With fgKLJahr.PrintParameters.PrintPreviewDialog
            ' Caption cleared and window maximized for fgKLJahr's preview.
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgKLJahr.PrintParameters.PrintDocument.DefaultPageSettings
            ' Margins set to 0.01 inch.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            .Landscape = True
        End With
        '**************** flags for printing
        fgKLJahr.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

    ''' <summary>
    ''' Prints fgKBWL; the page settings are reapplied on every click, so changes made in the
    ''' preview's own page setup do not carry over to the next click.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        ' Normales Drucken 
        For i = 0 To fgKBWL.Cols.Count - 1
            'Break Column 
            fgKBWL.Cols(i).Width = 60
        Next i
        ' fgKBWL's fixed columns become ordinary columns.
        fgKBWL.Cols.Fixed = 0
        '***************Break Rows
        For i = 0 To fgKBWL.Rows.Count - 1
            'Break Column 
            fgKBWL.Rows(i).Height = 20
        Next i
        '***************Print Preview
        With fgKBWL.PrintParameters.PrintPreviewDialog
            ' Preview with no caption.
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgKBWL.PrintParameters.PrintDocument.DefaultPageSettings
            ' Hundredths of an inch per margin.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            .Landscape = True
        End With
        '**************** flags for printing
        fgKBWL.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

    ''' <summary>
    ''' Prints fgGuV_L with the same sizing and page layout as fgGuV_K.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        ' Normales Drucken 
        For i = 0 To fgGuV_L.Cols.Count - 1
            'Break Column 
            fgGuV_L.Cols(i).Width = 60
        Next i
        ' Unfreezes fgGuV_L's columns; not restored afterwards.
        fgGuV_L.Cols.Fixed = 0
        '***************Break Rows
        For i = 0 To fgGuV_L.Rows.Count - 1
            'Break Column 
            fgGuV_L.Rows(i).Height = 20

        Next i
        '***************Print Preview
        With fgGuV_L.PrintParameters.PrintPreviewDialog
            ' Empty preview caption, maximized window.
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgGuV_L.PrintParameters.PrintDocument.DefaultPageSettings
            ' 0.01-inch margins on every side.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            .Landscape = True
        End With
        '**************** flags for printing
        fgGuV_L.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub
    ''' <summary>
    ''' Prints fgSchAfaL. Every column becomes 60 wide regardless of its content, so long cell texts
    ''' may be cut off in the printout as they are on screen.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        ' Normales Drucken 
        For i = 0 To fgSchAfaL.Cols.Count - 1
            'Break Column 
            fgSchAfaL.Cols(i).Width = 60
        Next i
        ' fgSchAfaL keeps no fixed columns after this.
        fgSchAfaL.Cols.Fixed = 0
        '***************Break Rows
        For i = 0 To fgSchAfaL.Rows.Count - 1
            'Break Column 
            fgSchAfaL.Rows(i).Height = 20

        Next i
        '***************Print Preview
        With fgSchAfaL.PrintParameters.PrintPreviewDialog
            ' Preview shown maximized with an empty title.
            .Text = ""
            .StartPosition = FormStartPosition.Manual
            .WindowState = FormWindowState.Maximized
        End With
        '***************NEW PAGESETUP VALUES GO HERE
        With fgSchAfaL.PrintParameters.PrintDocument.DefaultPageSettings
            ' Margins of one hundredth of an inch, then landscape, before PrintGrid opens the
            ' preview with the literal "Header" and "Footer" texts.
            .Margins.Left = 1
            .Margins.Right = 1
            .Margins.Top = 1
            .Margins.Bottom = 1
            .Landscape = True
        End With
        '**************** flags for printing
        fgSchAfaL.PrintGrid("", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, "Header", "Footer")
    End Sub

End Class
