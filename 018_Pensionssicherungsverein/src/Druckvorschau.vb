''' <summary>
''' Builds a print preview from a C1FlexGrid. anzeigen copies every grid cell into a RenderTable,
''' sets a bold page header and a footer with print date and page numbering, then hands the document
''' to Form2. The loop counters i and j are class fields reused on each call.
''' </summary>
Public Class Druckvorschau
    Dim i, j As Integer

    Public Sub anzeigen(ByVal fg As C1.Win.C1FlexGrid.C1FlexGrid)

        Me.Form2.PreviewPane.ZoomFactor = 1
        Dim v As New C1.C1Preview.C1PrintDocument
        Dim rt As C1.C1Preview.RenderText
        Dim rtb As New C1.C1Preview.RenderTable
        v.Clear()

        'Kopfzeile
        Dim rth As New C1.C1Preview.RenderText

        rth.Style.Font = New Font("Tahoma", 12, FontStyle.Bold)
        rth.Text = "Beiträge zu Pensionssicherungsvereinen * syvibex-soft.com" & vbCr & " "
        'fusszeile
        rt = New C1.C1Preview.RenderText
        rt.Text = "© syvibex-soft / Dipl.-Kfm. Norviren Prideno" & vbCr _
              & "gedruckt am: " & Date.Today & vbCr _
              & "Seite [pageNo] / [PageCount]"

        v.PageLayout.PageHeader = rth
        v.PageLayout.PageFooter = rt

        'Fülle die Tabelle
        rtb.Style.GridLines.All = C1.C1Preview.LineDef.Default
        rtb.ColGroups(1, 1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rtb.RowGroups(0, 1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rtb.RowGroups(1, fg.Rows.Count - 1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        rtb.ColGroups(0, fg.Cols.Count).Style.Font = New Font("Tahoma", 8)
        rtb.Width = 6.2
        ' Width 0 hides grid column 0 in print; the other five widths add up to the table width of
        ' 6.2.
        rtb.Cols(0).Width = 0
        rtb.Cols(1).Width = 0.8
        rtb.Cols(2).Width = 1.3
        rtb.Cols(3).Width = 1.3
        rtb.Cols(4).Width = 1.2
        rtb.Cols(5).Width = 1.6

        For i = 0 To fg.Rows.Count - 1
            For j = 0 To fg.Cols.Count - 1

                ' Parses as (i = 0) = False, so header row 0 and columns 0 and 1 stay as text,
                ' while other cells become numbers; under an English culture 1234.5 prints as
                ' 1,234.50.
                If i = 0 = False And j > 1 Then
                    rtb.Cells(i, j).Text = Format(fg(i, j), "###,##0.00")
                Else
                    rtb.Cells(i, j).Text = fg(i, j)

                End If
            Next
        Next
        v.Body.Children.Add(rtb)

        ' Assigned only after the body table is filled.
        Form2.Document = v

    End Sub

    Private Sub Druckvorschau_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
    End Sub
End Class
