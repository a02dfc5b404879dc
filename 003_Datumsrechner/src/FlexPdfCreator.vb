' Renders a FlexGrid as images and lays them out as pages of a PDF. The constructor cuts the grid
' into blocks at columns and rows whose UserData is "*", and at the last column and row, and
' stores one image per block. Save builds the document by calling DrawPageImage once per stored
' image in order, then writes and opens the file. The zoom is computed on the first image, so
' every page uses the same scale.
Imports C1.Win.C1FlexGrid
Imports C1.C1Pdf

Public Class FlexPdfCreator
    Private speicherDialog As New SaveFileDialog
    Private dateiname As String = ""
    Private Headline As String
    Private Fuß_Zeile As String
    Private Breit As Boolean
    Private _images As ArrayList
    Private _zoom As Single

    Public Sub New(ByVal flex As C1FlexGrid, ByVal Überschrift As String, ByVal Fuß_Text As String, ByVal Breitformat As Boolean)

        Headline = Überschrift
        Fuß_Zeile = Fuß_Text
        Breit = Breitformat

        Dim col, rowpage, rowstart, colpage, rowtosave, coltosave As Integer

        'initial: zoom out, one page per image
        _zoom = 1.0F
        _images = New ArrayList

        ' get images for printed pages
        colpage = flex.Cols.Fixed ' start col of the current page
        coltosave = flex.Cols.Fixed ' die letzte zu exportierende Spalte pro Bild

        For col = flex.Cols.Fixed To flex.Cols.Count - 1

            ' A column closes a block when it is the last one or is marked "*". For example,
            ' non-fixed columns 1 to 6 with column 3 marked give blocks 1–3 and 4–6.
            If col = flex.Cols.Count - 1 OrElse _
                flex.Cols(col).UserData IsNot Nothing AndAlso _
                flex.Cols(col).UserData.ToString() = "*" Then

                ' Spalte gefunden

                coltosave = col ' Neue letzte Spalte

                ' Zeilen bis zur nächsten Spalte *
                rowstart = flex.Rows.Fixed ' Startzeile pro Spalte
                rowtosave = flex.Rows.Fixed ' die letzte zu exportierende Zeile pro Bild


                For rowpage = flex.Rows.Fixed To flex.Rows.Count - 1

                    ' Rows split the same way. With rows 1 to 9 and row 5 marked, each column
                    ' block yields images for rows 1–5 and 6–9. With the columns above that makes
                    ' four images, stored with all row blocks of one column block before the next.
                    If rowpage = flex.Rows.Count - 1 OrElse _
                        flex.Rows(rowpage).UserData IsNot Nothing AndAlso _
                        flex.Rows(rowpage).UserData.ToString() = "*" Then

                        rowtosave = rowpage
                        '' save this image
                        _images.Add(flex.CreateImage(rowstart, colpage, rowtosave, coltosave))

                        ' next page of the current column starts here
                        rowstart = rowpage + 1

                    End If

                Next rowpage
                colpage = col + 1 ' the next column block starts after this one

            End If
        Next col
    End Sub

    ''' <summary>
    ''' art 0 gives portrait and any other value gives landscape; Breit only moves the footer.
    ''' </summary>
    Public Sub Save(ByVal art As Integer)
        Dim zähler As Integer = 0
        Dim DATEI As String = Module1.Excel_Speicherort

        ' Any failure outside the save retry, including drawing, ends up in the final Catch and is
        ' reported with a message box instead of propagating.
        Try
            Dim pdf As New C1PdfDocument

            'Ausrichtung des Papiers
            If art = 0 Then
                pdf.Landscape = False
            Else
                pdf.Landscape = True
            End If


            ' generate report
            For index As Integer = 0 To _images.Count - 1
                DrawPageImage(pdf, index)
            Next


            ' save pdf
            Dim FehlerBehandlung As Boolean
            ' A failed write retries as Excel_Speicherort with "_1", "_2" and so on appended,
            ' adding ".pdf" each time, until a save succeeds.
            Do
                Try
                    FehlerBehandlung = False
                    pdf.Save(DATEI & ".pdf")
                Catch ex As Exception
                    FehlerBehandlung = True
                    zähler += 1
                    DATEI = Excel_Speicherort & "_" & zähler
                End Try
            Loop Until FehlerBehandlung = False
            Process.Start(DATEI & ".pdf")

        Catch : MsgBox("Es ist bereits eine Datei mit gleichem Namen geöffnet !") : End Try
    End Sub

    Private Sub DrawPageImage(ByVal pdf As C1PdfDocument, ByVal index As Integer)
        ' set up
        Dim r As RectangleF = pdf.PageRectangle
        ' Leaves a 72-unit margin on every side, and each image is placed at this rectangle's
        ' top-left corner.
        r.Inflate(-72, -72)

        ' calculate zoom if first page/image
        If index = 0 Then

            ' get scale for largest image
            Dim max As New SizeF()
            For Each bild As Image In _images
                max.Height = Math.Max(max.Height, bild.Height)
                max.Width = Math.Max(max.Width, bild.Width)
            Next bild
            Dim rc As SizeF = r.Size

            ' scale to available space
            _zoom = 1
            Dim x As Single = rc.Width / max.Width
            Dim y As Single = rc.Height / max.Height

            ' shrink but not grow
            If x < 1 OrElse y < 1 Then
                ' Zoom only shrinks. The width and height maxima may come from different images.
                ' Example: with 500 by 700 available and maxima of 1000 by 350, x is 0.5 and y is
                ' 2, so zoom becomes 0.5; if both ratios are at least 1, it stays 1.
                _zoom = Math.Min(x, y) * 1
            End If
        End If


        ' paint place holder
        Dim Font_Header_Footer = New Font("Arial", 10)
        Dim Footer_Font = New Font("Arial", 8)

        Dim ueberschrift = New RectangleF(72, 10, 500, 50)
        ' The footer sits at y 550 for wide pages and moves to 730 when Breit is False.
        Dim fußRahmen = New Rectangle(72, 550, 500, 50)
        If Breit = False Then
            fußRahmen.X = 72
            fußRahmen.Y = 730
            fußRahmen.Width = 500
            fußRahmen.Height = 50
        End If

        Dim strfmt = New StringFormat()
        strfmt.Alignment = StringAlignment.Near
        strfmt.LineAlignment = StringAlignment.Center

        pdf.DrawString(Headline, Font_Header_Footer, Brushes.Black, ueberschrift, strfmt)
        pdf.DrawString(Fuß_Zeile, Footer_Font, Brushes.Black, fußRahmen, strfmt)
        ' draw outline
        If Headline = "" Then
            pdf.DrawRectangle(Pens.White, ueberschrift)
        Else
            pdf.DrawRectangle(Pens.Black, ueberschrift)
        End If

        pdf.DrawRectangle(Pens.White, fußRahmen)

        ' get image rectangle
        Dim rImg As RectangleF = r
        Dim img As Image = CType(_images(index), Image)
        rImg.Width = img.Width * _zoom
        rImg.Height = img.Height * _zoom

        ' Image 0 goes on the document's first page. Each later image starts a new page, and the
        ' headline and footer are drawn onto that page too.
        If index > 0 Then
            pdf.NewPage()

            pdf.DrawString(Headline, Font_Header_Footer, Brushes.Black, ueberschrift, strfmt)
            pdf.DrawString(Fuß_Zeile, Footer_Font, Brushes.Black, fußRahmen, strfmt)
            ' draw outline
            If Headline = "" Then
                pdf.DrawRectangle(Pens.White, ueberschrift)
            Else
                pdf.DrawRectangle(Pens.Black, ueberschrift)
            End If
            pdf.DrawRectangle(Pens.White, fußRahmen)

        End If

        ' ... and draw the image
        pdf.DrawImage(img, rImg)
    End Sub
End Class
