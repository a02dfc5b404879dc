''' <summary>
''' Provides for C1PdfDocument from a C1FlexGrid.
''' </summary>
Public Class FlexPdfCreatorSpaltenbrecher
    Private y As New SaveFileDialog
    Dim dateiname As String = ""
    Private headline As String

    ''' <summary>
    ''' Cuts the grid into blocks of Spalten columns, each covering row 1 down to the last row. A
    ''' block ends where the column index is a multiple of Spalten, or at the last column, but only
    ''' if the columns since the last cut have a nonzero total width.
    ''' </summary>
    Public Sub New(ByVal flex As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Spalten As Integer, ByVal Überschrift As String)
        'Es wird für einen Ausdruck die flels aufgespittelt und angezeigt. um mögliche breite Ausdrucke zu untersützen.
        headline = Überschrift
        _zoom = 1.0F
        _images = New ArrayList()

        Dim r0 As Integer = flex.Cols.Fixed
        Dim c0 As Integer = flex.Cols.Fixed
        Dim Width As Integer = 0

        For c = flex.Cols.Fixed To flex.Cols.Count - 1
            Width = Width + flex.Cols.Item(c).Width
            ' With one fixed column, Spalten = 4 and 10 columns, the cuts fall at 4, 8 and 9. That
            ' gives blocks 1–4, 5–8 and 9.
            If Width > 0 And (c = flex.Cols.Count - 1 Or Fix(c / Spalten) = c / Spalten) Then
                c0 = c
                ' Rows start at 1, so row 0 is never in an image.
                _images.Add(flex.CreateImage(1, r0, flex.Rows.Count - 1, c0))
                ' r0 becomes the first column of the next block.
                r0 = c + 1
                Width = 0
            End If
        Next
    End Sub


    ''' <summary>
    ''' Portrait for art = 0, otherwise landscape. If saving or opening fails, the name gets _1, _2,
    ''' … until both succeed.
    ''' </summary>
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
        Dim rect As New RectangleF(70, 10, 500, 30)

        Dim SF1 As New StringFormat
        SF1.Alignment = StringAlignment.Center
        SF1.LineAlignment = StringAlignment.Center
        pdf.DrawString(headline, fntHeadline, Brushes.Black, rect, SF1)
        ' A white frame when the headline is empty, so no box shows.
        If headline = "" Then
            pdf.DrawRectangle(Pens.White, rect)
        Else : pdf.DrawRectangle(Pens.Black, rect)
        End If


        ' get image rectangle
        Dim rci As RectangleF = rc
        Dim image1 As Image = CType(_images(index), Image)
        rci.Width = image1.Width * _zoom
        rci.Height = image1.Height * _zoom

        ' add a new page for each image after the first
        If index > 0 Then
            pdf.NewPage()
            SF1.Alignment = StringAlignment.Center
            SF1.LineAlignment = StringAlignment.Center
            pdf.DrawString(headline, fntHeadline, Brushes.Black, rect, SF1)
            If headline = "" Then
                pdf.DrawRectangle(Pens.White, rect)
            Else : pdf.DrawRectangle(Pens.Black, rect)
            End If
        End If

        ' draw image
        pdf.DrawImage(image1, rci)

    End Sub

End Class
