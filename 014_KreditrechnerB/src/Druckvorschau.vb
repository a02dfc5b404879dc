' Builds a printable loan report in the form's preview document from three grids: fgvw supplies
' the title and letterhead text, fgK the summary table, and fg the payment schedule. anzeigen
' first clears doc and sets the page header, footer and margins. It then creates the heading
' paragraphs, the schedule table (layout chosen by tabellenart and rechenart) and the summary
' table. Finally it appends everything to the body in a fixed order and reflows the document. The
' Load handler only places the form.
Imports System.Drawing.Printing, System.Text
Imports C1.C1Excel, C1.C1Preview, C1.Win.C1Preview
Imports C1.Win.C1FlexGrid

Public Class Druckvorschau
    Private Sub Druckvorschau_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' For a top-level form this is the top-left corner of the screen.
        Me.Location = New Point(0, 0)

    End Sub

    ''' <summary>
    ''' tabellenart 1 and 3 give a dated schedule with a description column, and 2 and 4 give a year
    ''' column instead. Any other value leaves the schedule table with no widths, data or headings.
    ''' rechenart 2 or 3 narrows the schedule to its first value columns. rechenart 0 hides the
    ''' right half of the summary table.
    ''' </summary>
    Public Sub anzeigen(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgK As C1.Win.C1FlexGrid.C1FlexGrid, ByVal fgvw As C1.Win.C1FlexGrid.C1FlexGrid, ByVal rechenart As Integer, ByVal tabellenart As Integer)
        Dim text5beschreibung As New C1.C1Preview.RenderParagraph()
        ' Builds a bold variant of the paragraph's current style font, so only the weight changes.
        Dim fontZ As New Font(text5beschreibung.Style.Font, FontStyle.Bold)
        text5beschreibung.Style.Font = fontZ
        ' Each Chr(13) ends a line, so the heading is followed by blank lines.
        text5beschreibung.Content.AddText("Zusammenfassung :" + Chr(13) + Chr(13))

        Dim text6beschreibung As New C1.C1Preview.RenderParagraph()
        Dim fontz2 As New Font(text6beschreibung.Style.Font, FontStyle.Bold)
        text6beschreibung.Style.Font = fontz2
        text6beschreibung.Content.AddText(Chr(13) + Chr(13) + "Zahlungsreihe :" + Chr(13) + Chr(13))

        Dim text7beschreibung As New C1.C1Preview.RenderParagraph()
        text7beschreibung.Content.AddText(Chr(13) + Chr(13))
        Dim text1 As New C1.C1Preview.RenderParagraph()
        text1.Style.Font = New Font("Tahoma", 14, FontStyle.Bold)
        ' fgvw row 17, column 1 acts as a switch. When it is empty, the title (row 2), subtitle
        ' (row 11) and address block (rows 3 to 9) stay empty, while rows 18 and 19 in text1b
        ' still print.
        If CStr(fgvw(17, 1)) <> "" Then text1.Content.AddText(fgvw(2, 1))
        text1.Style.TextAlignHorz = AlignHorzEnum.Center
        Dim text1d As New C1.C1Preview.RenderParagraph()
        text1d.Style.Font = New Font("Tahoma", 12, FontStyle.Bold)
        If CStr(fgvw(17, 1)) <> "" Then text1d.Content.AddText(fgvw(11, 1))
        text1d.Style.TextAlignHorz = AlignHorzEnum.Center

        Dim text1adresse As New C1.C1Preview.RenderParagraph()
        text1adresse.Style.Font = New Font("Tahoma", 6, FontStyle.Bold)
        ' Builds three lines: fields 3 to 6 joined by spaces and " * ", then phone, fax and email,
        ' then a blank line.
        If CStr(fgvw(17, 1)) <> "" Then text1adresse.Content.AddText(CStr(fgvw(3, 1)) & " " & CStr(fgvw(4, 1)) & " * " & CStr(fgvw(5, 1)) & " " & CStr(fgvw(6, 1)) & Chr(13) & "Telefon : " & CStr(fgvw(7, 1)) & " * Fax : " & CStr(fgvw(8, 1)) & " * email : " & CStr(fgvw(9, 1)) & Chr(13) & Chr(13))
        text1adresse.Style.TextAlignHorz = AlignHorzEnum.Center

        Dim text1b As New C1.C1Preview.RenderParagraph()
        text1b.Style.Font = New Font("Tahoma", 10, FontStyle.Bold)
        text1b.Content.AddText(CStr(fgvw(18, 1)) & Chr(13) & CStr(fgvw(19, 1)) & Chr(13) & Chr(13) & Chr(13) & Chr(13))
        text1b.Style.TextAlignHorz = AlignHorzEnum.Center


        '########################  1.Seite  #################################
        Me.doc.Clear()

        ' The Clear just above empties the document, so a repeated call rebuilds the report
        ' instead of appending to it.
        Me.doc.PageLayout.PageHeader = New C1.C1Preview.RenderText(Kopfzeile)
        Me.doc.PageLayout.PageHeader.Style.Font = New Font("Tahoma", 10, FontStyle.Bold)
        Me.doc.PageLayout.PageHeader.Style.TextAlignHorz = AlignHorzEnum.Left
        Me.doc.PageLayout.PageHeader.Style.Spacing.Bottom = "0.5cm"
        Me.doc.PageLayout.PageHeader.Style.Borders.Bottom = C1.C1Preview.LineDef.Default
        ' [PageNo] and [PageCount] are C1 preview tags that are replaced with the current page and
        ' the total when the pages are generated. CStr(Date.Today) uses the current culture's date
        ' format.
        Me.doc.PageLayout.PageFooter = New C1.C1Preview.RenderText(FußzeileB & Chr(13) & CStr(Date.Today) & Chr(13) & "Seite [PageNo] von [PageCount]")
        Me.doc.PageLayout.PageFooter.Style.TextAlignHorz = AlignHorzEnum.Left
        Me.doc.PageLayout.PageFooter.Style.Spacing.Top = "0.5cm"
        Me.doc.PageLayout.PageFooter.Style.Borders.Top = C1.C1Preview.LineDef.Default


        ' Set print settings
        Me.doc.PageLayout.PageSettings.RightMargin = 0.3
        doc.PageLayout.PageSettings.Landscape = False

        Dim schriftgröße As Single = 7.5
        Dim größentabelle As Double = 1

        Dim a As RenderArea = New RenderArea()
        ' Render a table
        Dim t As RenderTable = New RenderTable()
        t.Style.GridLines.Vert = LineDef.Default
        t.Style.GridLines.Left = LineDef.Default
        t.Style.GridLines.Right = LineDef.Default
        t.Style.GridLines.Bottom = LineDef.Default
        ' ColGroups takes a start column and a count: columns 1 and 2 hold text and are
        ' left-aligned, and the number columns from 3 on are right-aligned.
        t.ColGroups(1, 10).Style.Font = New Font("Tahoma", schriftgröße, FontStyle.Regular)
        t.ColGroups(1, 2).Style.TextAlignHorz = AlignHorzEnum.Left
        t.ColGroups(3, 10).Style.TextAlignHorz = AlignHorzEnum.Right

        If tabellenart = 1 Or tabellenart = 3 Then
            If rechenart <> 2 And rechenart <> 3 Then
                ' The column widths add up to the table width: 0 + 0.7 + 1 + 0.6 + 0.8 + 0.7 + 3 ×
                ' 0.6 + 0.9 = 6.5.
                t.Width = 6.5
                t.Cols(0).Width = 0
                t.Cols(1).Width = 0.7
                t.Cols(2).Width = 1
                t.Cols(3).Width = 0.6
                t.Cols(4).Width = 0.8
                t.Cols(5).Width = 0.7
                t.Cols(6).Width = 0.6
                t.Cols(7).Width = 0.6
                t.Cols(8).Width = 0.6
                t.Cols(9).Width = 0.9
            Else
                ' Columns 5 to 9 get width 0, so only date, description, payment and payout
                ' remain: 0.7 + 1 + 0.6 + 0.8 = 3.1.
                t.Width = 3.1
                t.Cols(0).Width = 0
                t.Cols(1).Width = 0.7
                t.Cols(2).Width = 1
                t.Cols(3).Width = 0.6
                t.Cols(4).Width = 0.8
                t.Cols(5).Width = 0
                t.Cols(6).Width = 0
                t.Cols(7).Width = 0
                t.Cols(8).Width = 0
                t.Cols(9).Width = 0
            End If
        ElseIf tabellenart = 2 Or tabellenart = 4 Then
            If rechenart <> 2 And rechenart <> 3 Then
                ' The year column is narrow and the seven value columns are equal: 0.5 + 7 × 0.9 =
                ' 6.8. Column 9 is not used in this layout.
                t.Width = 6.8
                t.Cols(0).Width = 0
                t.Cols(1).Width = 0.5
                t.Cols(2).Width = 0.9
                t.Cols(3).Width = 0.9
                t.Cols(4).Width = 0.9
                t.Cols(5).Width = 0.9
                t.Cols(6).Width = 0.9
                t.Cols(7).Width = 0.9
                t.Cols(8).Width = 0.9
            Else
                ' Only year, payment and payout stay visible: 0.5 + 0.9 + 0.9 = 2.3.
                t.Width = 2.3
                t.Cols(0).Width = 0
                t.Cols(1).Width = 0.5
                t.Cols(2).Width = 0.9
                t.Cols(3).Width = 0.9
                t.Cols(4).Width = 0
                t.Cols(5).Width = 0
                t.Cols(6).Width = 0
                t.Cols(7).Width = 0
                t.Cols(8).Width = 0
            End If
        End If


        If tabellenart = 1 Then
            ' The loop starts at 1, skipping the grid's row 0, and each source row lands at the
            ' same index in t. The format gives thousands grouping and two decimals, so 1234.5
            ' prints as 1.234,50 under German settings and 0 as 0,00.
            For ix As Int32 = 1 To fg.Rows.Count - 1
                t.Rows(ix).Height = 0.2
                t.Cells(ix, 1).Text = fg.Item(ix, 2)
                t.Cells(ix, 2).Text = fg.Item(ix, 4)
                t.Cells(ix, 3).Text = Format(fg.Item(ix, 5), "###,##0.00")
                t.Cells(ix, 4).Text = Format(fg.Item(ix, 6), "###,##0.00")
                t.Cells(ix, 5).Text = Format(fg.Item(ix, 7), "###,##0.00")
                t.Cells(ix, 6).Text = Format(fg.Item(ix, 8), "###,##0.00")
                t.Cells(ix, 7).Text = Format(fg.Item(ix, 11), "###,##0.00")
                t.Cells(ix, 8).Text = Format(fg.Item(ix, 15), "###,##0.00")
                t.Cells(ix, 9).Text = Format(fg.Item(ix, 19), "###,##0.00")
            Next
        ElseIf tabellenart = 2 Then
            For ix As Int32 = 1 To fg.Rows.Count - 1
                t.Rows(ix).Height = 0.2
                t.Cells(ix, 1).Text = fg.Item(ix, 2)
                t.Cells(ix, 2).Text = Format(fg.Item(ix, 5), "###,##0.00")
                t.Cells(ix, 3).Text = Format(fg.Item(ix, 6), "###,##0.00")
                t.Cells(ix, 4).Text = Format(fg.Item(ix, 7), "###,##0.00")
                t.Cells(ix, 5).Text = Format(fg.Item(ix, 8), "###,##0.00")
                t.Cells(ix, 6).Text = Format(fg.Item(ix, 11), "###,##0.00")
                t.Cells(ix, 7).Text = Format(fg.Item(ix, 15), "###,##0.00")
                t.Cells(ix, 8).Text = Format(fg.Item(ix, 19), "###,##0.00")
            Next
        ElseIf tabellenart = 3 Then
            ' Here fg has a different column layout. Tilgung is read from column 9 and Zinsen from
            ' column 8, so these two are swapped relative to the column order to match the
            ' headings.
            For ix As Int32 = 1 To fg.Rows.Count - 1
                t.Rows(ix).Height = 0.2
                t.Cells(ix, 1).Text = fg.Item(ix, 1)
                t.Cells(ix, 2).Text = fg.Item(ix, 3)
                t.Cells(ix, 3).Text = Format(fg.Item(ix, 4), "###,##0.00")
                t.Cells(ix, 4).Text = Format(fg.Item(ix, 5), "###,##0.00")
                t.Cells(ix, 5).Text = Format(fg.Item(ix, 6), "###,##0.00")
                t.Cells(ix, 6).Text = Format(fg.Item(ix, 7), "###,##0.00")
                t.Cells(ix, 7).Text = Format(fg.Item(ix, 9), "###,##0.00")
                t.Cells(ix, 8).Text = Format(fg.Item(ix, 8), "###,##0.00")
                t.Cells(ix, 9).Text = Format(fg.Item(ix, 10), "###,##0.00")
            Next
        ElseIf tabellenart = 4 Then
            ' Column 2 holds an amount in this layout, so the first two columns are right-aligned
            ' like the other numbers.
            t.ColGroups(1, 2).Style.TextAlignHorz = AlignHorzEnum.Right
            For ix As Int32 = 1 To fg.Rows.Count - 1
                t.Rows(ix).Height = 0.2
                t.Cells(ix, 1).Text = fg.Item(ix, 1)
                t.Cells(ix, 2).Text = Format(fg.Item(ix, 4), "###,##0.00")
                t.Cells(ix, 3).Text = Format(fg.Item(ix, 5), "###,##0.00")
                t.Cells(ix, 4).Text = Format(fg.Item(ix, 6), "###,##0.00")
                t.Cells(ix, 5).Text = Format(fg.Item(ix, 7), "###,##0.00")
                t.Cells(ix, 6).Text = Format(fg.Item(ix, 9), "###,##0.00")
                t.Cells(ix, 7).Text = Format(fg.Item(ix, 8), "###,##0.00")
                t.Cells(ix, 8).Text = Format(fg.Item(ix, 10), "###,##0.00")
            Next
        End If

        ' Insert header row into table
        t.Rows.Insert(0, 1)
        ' The heading row is inserted after the data has been filled, which shifts every data row
        ' down by one. Marking it as a page header repeats it at the top of each page the table
        ' spans.
        t.RowGroups(0, 1).PageHeader = True
        If tabellenart = 1 Or tabellenart = 3 Then
            t.Cells(0, 1).Text = "Datum"
            t.Cells(0, 2).Text = "Beschreibung"
            t.Cells(0, 3).Text = "Zahlung"
            t.Cells(0, 4).Text = "Auszahlung"
            t.Cells(0, 5).Text = "Disagio"
            t.Cells(0, 6).Text = "Gebühr"
            t.Cells(0, 7).Text = "Tilgung"
            t.Cells(0, 8).Text = "Zinsen"
            t.Cells(0, 9).Text = "Restschuld"
        ElseIf tabellenart = 2 Or tabellenart = 4 Then
            t.Cells(0, 1).Text = "Jahr"
            t.Cells(0, 2).Text = "Zahlung"
            t.Cells(0, 3).Text = "Auszahlung"
            t.Cells(0, 4).Text = "Disagio"
            t.Cells(0, 5).Text = "Gebühr"
            t.Cells(0, 6).Text = "Tilgung"
            t.Cells(0, 7).Text = "Zinsen"
            t.Cells(0, 8).Text = "Restschuld"
        End If

        ' Styles columns 0 to 9 of the heading row, including the zero-width column 0 and, for
        ' tabellenart 2 and 4, the unused column 9.
        For ix As Int32 = 0 To 9
            t.Cells(0, ix).Style.TextAlignHorz = AlignHorzEnum.Center
            t.Cells(0, ix).Style.Font = New Font("Tahoma", 8, FontStyle.Bold)
            t.Cells(0, ix).Style.GridLines.All = LineDef.Default
        Next

        ' Add table to render area

        Dim e As New C1.C1Preview.RenderEmpty()

        Dim f As New C1.C1Preview.RenderEmpty()


        ' The empty elements e and f come before and after the table inside area a.
        a.Children.Add(e)
        a.Children.Add(t)
        a.Children.Add(f)


        '##############################################################################################################
        ' Ermittlung Kopfdaten : 
        Dim b As RenderArea = New RenderArea()
        Dim t2 As RenderTable = New RenderTable()

        t2.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Left
        t2.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        t2.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Left
        t2.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Center
        t2.Cols(0).Width = 0
        t2.Cols(1).Width = 1.5
        t2.Cols(2).Width = 1.5
        t2.Cols(3).Width = 0.2
        ' Column 3 is a 0.2 spacer between the two label/value pairs. With the second pair shown
        ' the width is 1.5 + 1.5 + 0.2 + 1.5 + 1.5 = 6.2; without it, 1.5 + 1.5 + 0.2 = 3.2.
        If rechenart <> 0 Then
            t2.Cols(4).Width = 1.5
            t2.Cols(5).Width = 1.5
            t2.Width = 6.2
        Else
            t2.Cols(4).Width = 0
            t2.Cols(5).Width = 0
            t2.Width = 3.2
        End If


        ' Only rows of fgK with a height above 0 are copied; hidden rows are skipped. Each copied
        ' row keeps its source row index, and every column from 1 on is copied as text.
        For ix As Int32 = 1 To fgK.Rows.Count - 1
            If fgK.Rows(ix).Height > 0 Then
                For iy As Int32 = 1 To fgK.Cols.Count - 1
                    t2.Cells(ix, iy).Text = fgK.Item(ix, iy)
                Next
            End If
        Next
        ' An empty first row, repeated on each page, carries the table's top border above the
        ' summary values.
        t2.Rows.Insert(0, 1)
        t2.RowGroups(0, 1).PageHeader = True
        t2.Cells(0, 1).Text = ""
        t2.Cells(0, 2).Text = ""
        t2.Style.GridLines.Top = C1.C1Preview.LineDef.Default
        t2.Style.GridLines.Left = C1.C1Preview.LineDef.Default
        t2.Style.GridLines.Right = C1.C1Preview.LineDef.Default
        t2.Style.GridLines.Bottom = C1.C1Preview.LineDef.Default

        b.Children.Add(t2)

        'END : Ermittlung Kopfdaten
        ' ############################################################################################

        doc.Body.Children.Add(text1)
        doc.Body.Children.Add(text1d)
        doc.Body.Children.Add(text1adresse)
        doc.Body.Children.Add(text1b)
        doc.Body.Children.Add(text5beschreibung)
        doc.Body.Children.Add(b)
        doc.Body.Children.Add(text6beschreibung)
        ' The Reflow call after this line regenerates the pages, so the preview shows the newly
        ' built body.
        doc.Body.Children.Add(a)


        '#############   ENDE PAGE 1   

        doc.Reflow()


    End Sub
End Class
