''' <summary>
''' Provides for C1PdfDocument from a C1FlexGrid.
''' </summary>
Public Class FlexPdfCreator
    Private y As New SaveFileDialog
    Dim dateiname As String = ""

    Private Headline As String

    ''' <summary>
    ''' Cuts the grid into images. A column marked "*" in UserData, or the last column, ends a
    ''' column block. Within it, a row marked "*", or the last row, ends a page. That break row is
    ''' included in the page.
    ''' </summary>
    Public Sub New(ByVal flex As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Überschrift As String)
        'Es wird für einen Ausdruck die flels aufgespittelt und angezeigt. um mögliche breite Ausdrucke zu untersützen.

        Headline = Überschrift
        _zoom = 1.0F
        _images = New ArrayList()
        Dim r As Integer
        Dim c As Integer
        Dim r0 As Integer = flex.Cols.Fixed
        Dim c0 As Integer = flex.Cols.Fixed
        For c = flex.Cols.Fixed To flex.Cols.Count - 1
            If c = flex.Cols.Count - 1 OrElse (flex.Cols.Item(c).UserData IsNot Nothing AndAlso (flex.Cols.Item(c).UserData.ToString = "*")) Then
                c0 = c
                Dim r00 As Integer = flex.Rows.Fixed
                Dim r1 As Integer = flex.Rows.Fixed
                For r = flex.Rows.Fixed To flex.Rows.Count - 1
                    If r = flex.Rows.Count - 1 OrElse (flex.Rows.Item(r).UserData IsNot Nothing AndAlso (flex.Rows.Item(r).UserData.ToString = "*")) Then
                        r1 = r
                        ' Every image runs from the block's first column r0 to the break column c0.
                        _images.Add(flex.CreateImage(r00, r0, r1, c0))
                        r00 = r + 1
                    End If
                Next
                r0 = c + 1
            End If
        Next

    End Sub
    ''' <summary>
    ''' Speichert das erstellte PDF DokumentV
    ''' </summary>
    ''' <param name="art">0 Gibt das Format des erstellten Dokuments an 
    ''' 0= Hochformat 
    ''' 1= Querformat</param>
    ''' <remarks>Speichert das erstellte Dokument 
    ''' Sollte die Datei bereits offen sein, so bekommt sie einen anderen Namen
    ''' </remarks>
    Public Sub Save(ByVal art As Integer)
        Dim myError As Boolean
        Dim i As Integer = 0
        Dim dateiname As String = Excel_Speicherort
        Try

            Dim pdf As New C1.C1Pdf.C1PdfDocument

            If art = 0 Then
                pdf.Landscape = False
            Else : pdf.Landscape = True
            End If

            ' draw images on separate pages
            Dim index As Integer
            For index = 0 To _images.Count - 1

                DrawPageImage(pdf, index)
            Next

            ' save PDF and display

            Do
                Try
                    myError = False
                    pdf.Save(dateiname & ".pdf")
                Catch ex As System.Exception
                    myError = True
                    i = i + 1
                    dateiname = Excel_Speicherort + "_" & i
                End Try
            Loop While myError = True
            Process.Start(dateiname + ".pdf")

        Catch
            MsgBox("Es ist bereits eine Datei mit gleichem Namen geöffnet !")
        End Try
    End Sub

    Private _images As ArrayList
    Private _zoom As Single
    Private Sub DrawPageImage(ByVal pdf As C1.C1Pdf.C1PdfDocument, ByVal index As Integer)

        ' get page rect
        Dim rc As RectangleF = pdf.PageRectangle

        ' allow for a margin
        Const margin As Single = 72 ' 72 points = 1 inch!
        rc.Inflate(-margin, -margin)

        ' only done first time (index=0)
        If index = 0 Then

            ' for simplicity, we keep all images the same size
            Dim size As New SizeF
            For Each image As Image In _images
                size.Height = Math.Max(size.Height, image.Height)
                size.Width = Math.Max(size.Width, image.Width)
            Next

            ' calculate ratio from image size to page rect size
            Dim rcsize As SizeF = rc.Size

            _zoom = 1.0F
            Dim r1 As Single = rcsize.Width / size.Width
            Dim r2 As Single = rcsize.Height / size.Height
            If r1 < 1.0F OrElse r2 < 1.0F Then
                ' yes, use this ratio to zoom
                _zoom = CType(Math.Min(r1, r2) * 1.0, Single)
            End If

        End If

        Dim fntHeadline As New Font("Arial", 12.0F)
        ' The headline box spans 10 to 40 points from the top, inside the 72-point margin, so it
        ' stays clear of the image.
        Dim rect As New RectangleF(70, 10, 500, 30)

        Dim SF1 As New StringFormat
        SF1.Alignment = StringAlignment.Center
        SF1.LineAlignment = StringAlignment.Center
        pdf.DrawString(Headline, fntHeadline, Brushes.Black, rect, SF1)
        ' A white frame stays invisible when there is no headline.
        If Headline = "" Then
            pdf.DrawRectangle(Pens.White, rect)
        Else : pdf.DrawRectangle(Pens.Black, rect)
        End If


        ' get image rectangle
        Dim rci As RectangleF = rc
        Dim image1 As Image = CType(_images(index), Image)
        ' The image goes at the top left of the margin area, scaled by the shared zoom.
        rci.Width = image1.Width * _zoom
        rci.Height = image1.Height * _zoom

        ' add a new page for each image after the first
        If index > 0 Then
            pdf.NewPage()
            SF1.Alignment = StringAlignment.Center
            SF1.LineAlignment = StringAlignment.Center
            pdf.DrawString(Headline, fntHeadline, Brushes.Black, rect, SF1)
            If Headline = "" Then
                pdf.DrawRectangle(Pens.White, rect)
            Else : pdf.DrawRectangle(Pens.Black, rect)
            End If
        End If

        ' draw image
        pdf.DrawImage(image1, rci)

    End Sub

End Class
