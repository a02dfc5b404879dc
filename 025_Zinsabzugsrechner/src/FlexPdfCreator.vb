' Cuts a C1FlexGrid into rectangular images and lays them out in a C1Pdf document, one image per
' page. The constructor does all the cutting and stores the bitmaps in _images. Save sets the
' orientation, calls DrawPageImage for each image in order, writes the file under the shared
' Excel_Speicherort path and opens it. DrawPageImage computes one zoom while drawing image 0 and
' reuses it for the rest, so images must be drawn starting from index 0.
Imports System.Drawing.Printing
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports C1.C1Excel
Public Class FlexPdfCreator
    Private y As New SaveFileDialog
    Private dateiname As String = ""
    Private Headline, Fuß_Zeile As String
    Private breit As Boolean
    Private _images As ArrayList
    ''' <summary>
    ''' Scale shared by every page; it is set while drawing image 0 and kept for the later pages.
    ''' </summary>
    Private _zoom As Single = 1.0
    Public Sub New(ByVal flex As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Startspalte As Byte, ByVal Spalten As Integer, ByVal Überschrift As String, ByVal Fuß_text As String, ByVal Breitformat As Boolean)
        Headline = Überschrift
        Fuß_Zeile = Fuß_text
        breit = Breitformat
        _images = New ArrayList()
        Dim col As Integer
        Dim links_col As Integer = 10
        Dim rechts_col As Integer = flex.Cols.Fixed
        Dim breite As Integer = 0
        ' With Startspalte 0 the grid is cut at marker columns and rows whose UserData is "*", and
        ' at the last column and row. A marker belongs to the block it ends, and the next block
        ' starts one after it. Columns form the outer loop, so images run across block by block,
        ' each split downward.
        If Startspalte = 0 Then
            links_col = flex.Cols.Fixed
            rechts_col = flex.Cols.Fixed
            For col = flex.Cols.Fixed To flex.Cols.Count - 1
                If col = flex.Cols.Count - 1 OrElse (flex.Cols(col).UserData IsNot Nothing AndAlso flex.Cols(col).UserData.ToString() = "*") Then
                    rechts_col = col
                    Dim oben_row As Integer = flex.Rows.Fixed
                    Dim unten_row As Integer = flex.Rows.Fixed
                    Dim row As Integer
                    For row = flex.Rows.Fixed To flex.Rows.Count - 1
                        If row = flex.Rows.Count - 1 OrElse (flex.Rows(row).UserData IsNot Nothing AndAlso flex.Rows(row).UserData.ToString() = "*") Then
                            unten_row = row
                            _images.Add(flex.CreateImage(oben_row, links_col, unten_row, rechts_col))
                            oben_row = row + 1
                        End If
                    Next
                    links_col = col + 1
                End If
            Next
        Else
            ' Otherwise a block ends whenever col is a whole multiple of Spalten, or at the last
            ' column; with Spalten 5 that is col = 5, 10, 15. Every block spans row 1 to the last
            ' row.
            For col = Startspalte To flex.Cols.Count - 1
                breite += flex.Cols(col).Width
                ' A block is only emitted if the columns since the previous block add up to a
                ' positive width.
                If breite > 0 And (col = flex.Cols.Count - 1 Or Fix(col / Spalten) = (col / Spalten)) Then
                    rechts_col = col + Startspalte
                    ' Both ends are clamped to the last column index before the image is taken.
                    If rechts_col > flex.Cols.Count - 1 Then rechts_col = flex.Cols.Count - 1
                    If links_col > flex.Cols.Count - 1 Then links_col = flex.Cols.Count - 1
                    _images.Add(flex.CreateImage(1, links_col, flex.Rows.Count - 1, rechts_col))
                    links_col = links_col + Spalten
                    breite = 0
                End If
            Next
        End If

    End Sub

    Public Sub Save(ByVal art As Integer)
        Dim Fehler As Boolean
        Dim zaehl As Integer = 0
        Dim M_Pfad As String = Excel_Speicherort
        Try
            Dim pdf As C1PdfDocument = New C1PdfDocument()
            ' An art of 0 gives portrait and any other value gives landscape. This is set before
            ' drawing because DrawPageImage sizes each page from PageRectangle.
            If art = 0 Then
                pdf.Landscape = False
            Else
                pdf.Landscape = True
            End If
            Dim i As Integer
            For i = 0 To _images.Count - 1
                DrawPageImage(pdf, i)
            Next
            ' Saving repeats until it succeeds. Each failure appends a counter to the
            ' shared Excel_Speicherort, so Zinsab becomes Zinsab_1, then Zinsab_1_2, and later
            ' saves start from that name.
            Do
                Try
                    Fehler = False
                    pdf.Save(Excel_Speicherort & ".pdf")
                Catch
                    Fehler = True
                    zaehl += 1
                    Excel_Speicherort = Excel_Speicherort & "_" & zaehl

                End Try
            Loop While Fehler = True
            ' Opens the saved PDF through the shell in whatever program is associated with .pdf.
            System.Diagnostics.Process.Start((Excel_Speicherort & ".pdf"))

        Catch ex As Exception
            ' Failures outside the save retry, such as while drawing or opening, end here with a
            ' message box.
            MsgBox("Fehler: " & ex.Message)
        End Try

    End Sub
    Private Sub DrawPageImage(ByVal pdf As C1PdfDocument, ByVal index As Integer)
        Dim pageBounds As New RectangleF(pdf.PageRectangle.Location, pdf.PageRectangle.Size)
        ' Shrinks the usable area by 72 points (one inch) on every side; each image is placed at
        ' its top-left corner.
        pageBounds.Inflate(-1 * 72, -1 * 72)

        If index = 0 Then
            Dim maxImageSize As New SizeF()
            Dim image As Image
            For Each image In _images
                maxImageSize.Height = Math.Max(maxImageSize.Height, image.Height)
                maxImageSize.Width = Math.Max(maxImageSize.Width, image.Width)
            Next

            Dim pageSize As SizeF = pageBounds.Size
            _zoom = 1.0
            Dim x As Single = pageSize.Width / maxImageSize.Width
            Dim y As Single = pageSize.Height / maxImageSize.Height
            ' Zoom only ever shrinks. Width and height maxima may come from different images. For
            ' example, a 936-point-wide image in 468 points of width gives x 0.5, so zoom becomes
            ' 0.5 × 1.05 = 0.525 if y is larger.
            If x < 1.0 OrElse y < 1.0 Then
                _zoom = Math.Min(x, y) * 1.05
            End If
        End If

        ' draw the image
        Dim font As Font = New Font("Arial", 10)
        Dim font1 As Font = New Font("Arial", 8)
        Dim rect As New RectangleF(72, 10, 500, 50)
        Dim rect1 As New Rectangle(72, 550, 500, 50)
        ' The footer sits at y 550 for Breitformat and at y 730 otherwise. This follows breit from
        ' the constructor, while page orientation follows art in Save.
        If breit = False Then
            rect1.X = 72
            rect1.Y = 730
            rect1.Width = 500
            rect1.Height = 50
        End If
        Dim text As String = "Some long string to be rendered into a small rectangle. "
        Dim sf As StringFormat = New StringFormat()
        sf.Alignment = StringAlignment.Near
        sf.LineAlignment = StringAlignment.Center
        pdf.DrawString(Headline, font, Brushes.Black, rect, sf)
        pdf.DrawString(Fuß_Zeile, font1, Brushes.Black, rect1, sf)
        ' An empty headline gets a white frame, so no box is visible; the footer frame is always
        ' white.
        If Headline = "" Then
            pdf.DrawRectangle(Pens.White, rect)
        Else
            pdf.DrawRectangle(Pens.Black, rect)
        End If
        pdf.DrawRectangle(Pens.White, rect1)
        Dim r As RectangleF = pageBounds
        Dim image1 As Image = CType(_images(index), Image)
        r.Width = image1.Width * _zoom
        r.Height = image1.Height * _zoom
        ' The first image goes on the page the document starts with; each later one opens a new
        ' page and repeats the header and footer there.
        If index > 0 Then
            pdf.NewPage()
            pdf.DrawString(Headline, font, Brushes.Black, rect, sf)
            pdf.DrawString(Fuß_Zeile, font1, Brushes.Black, rect1, sf)
            If Headline = "" Then
                pdf.DrawRectangle(Pens.White, rect)
            Else
                pdf.DrawRectangle(Pens.Black, rect)
            End If
            pdf.DrawRectangle(Pens.White, rect1)
        End If

        pdf.DrawImage(CType(_images(index), Image), r)
    End Sub
End Class
