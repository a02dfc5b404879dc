' Splits a FlexGrid into image tiles at marked rows and columns and writes them into a PDF, one
' tile per page, each page with a headline and footer; the file is then opened. The constructor
' builds the tiles and stores the texts and format flag, Save sets the page order and file name,
' and DrawPageImage draws each page. All pages share one scale factor, fixed while page 0 is
' drawn, so the tiles keep the same size relative to each other.
Imports System.Drawing.Printing
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports Microsoft.VisualBasic

Public Class FlexPdfCreator
    Private Headline As String
    Private Fuß_Zeile As String
    Private Breit As Boolean
    ''' <summary>
    ''' Columns are cut into bands after each column whose UserData is "*" and after the last
    ''' column, and each band is cut by rows the same way. Tiles therefore run down a band before
    ''' moving right. With Cols.Fixed 1, ten columns and "*" on column 4, the bands are 1–4 and 5–9.
    ''' </summary>
    Public Sub New(ByVal flex As C1FlexGrid, ByVal Überschrift As String, ByVal Fuß_Text As String, ByVal Breitformat As Boolean)
        Headline = Überschrift
        Fuß_Zeile = Fuß_Text
        Breit = Breitformat
        _zoom = 1
        ' build list of images
        _images = New ArrayList()

        Dim c1, c2 As Integer

        c1 = flex.Cols.Fixed
        c2 = flex.Cols.Fixed
        For di As Integer = flex.Cols.Fixed To flex.Cols.Count - 1
            If di = flex.Cols.Count - 1 OrElse flex.Cols(di).UserData IsNot Nothing AndAlso flex.Cols(di).UserData.ToString() = "*" Then
                c2 = di
                Dim r1, r2 As Integer
                r1 = flex.Rows.Fixed()
                r2 = flex.Rows.Fixed()
                For dr As Integer = flex.Rows.Fixed To flex.Rows.Count - 1
                    If dr = flex.Rows.Count - 1 OrElse flex.Rows(dr).UserData IsNot Nothing AndAlso flex.Rows(dr).UserData.ToString() = "*" Then
                        r2 = dr
                        ' add image
                        _images.Add(flex.CreateImage(r1, c1, r2, c2))
                        ' The ranges passed to CreateImage are inclusive, so the next tile starts
                        ' one row after the cut.
                        r1 = dr + 1
                    End If
                Next
                c1 = di + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Tile images in page order; index i is drawn on page i.
    ''' </summary>
    Private _images As ArrayList
    Private _zoom As Single

    Private dlg As New SaveFileDialog()
    Private dateiname As String = ""

    Public Overloads Sub Save(ByVal art As Integer)

        Dim notsaved As Boolean
        Dim Dateizähler As Integer = 0
        Dim Speicherort As String = Excel_Speicherort

        Try

            ' create pdf document
            Dim pdf As New C1PdfDocument()

            ' art 0 gives portrait and any other value landscape; the footer position follows
            ' Breit from the constructor instead.
            If art = 0 Then
                pdf.Landscape = False
            Else
                pdf.Landscape = True
            End If

            ' draw pages
            Dim page As Integer
            ' Page 0 must be drawn first because it sets _zoom for all later pages.
            For page = 0 To _images.Count - 1
                DrawPageImage(pdf, page)
            Next


            Do
                Try
                    ' output file
                    notsaved = False
                    pdf.Save(Speicherort & ".pdf")

                Catch ex As Exception When System.IO.File.Exists(Speicherort & ".pdf")
                    notsaved = True
                    Dateizähler = Dateizähler + 1
                    Speicherort = Excel_Speicherort & "_" & Dateizähler
                End Try
            Loop While notsaved
            System.Diagnostics.Process.Start(Speicherort & ".pdf")

        Catch ex As Exception
            ' Any failure, whether in drawing or in saving, ends with this message.
            MsgBox("Es ist bereits eine Datei mit gleichem Namen geöffnet !")
        End Try

    End Sub

    Private Sub DrawPageImage(ByVal pdf As C1PdfDocument, ByVal index As Integer)

        ' get page area with 1 inch margins
        Dim rc As RectangleF
        rc = pdf.PageRectangle
        ' 72 points is one inch, taken off each side; rc keeps its top-left corner at the margin,
        ' and only its size changes below.
        rc.Inflate(-72, -72)

        ' set fonts
        Dim font As New Font("Arial", 10)
        Dim smallFont As New Font("Arial", 8)

        ' Überschrift
        Dim Rechteck_o As New RectangleF(72, 10, 500, 50)
        ' Fußzeile
        Dim Rechteck_u As New Rectangle(72, 550, 500, 50)

        ' When Breit is set the footer stays at y 550; otherwise it moves down to 730.
        If Breit = False Then
            Rechteck_u.X = 72          'Links bezogen
            Rechteck_u.Y = 730         'Oben bezogen 
            Rechteck_u.Width = 500   'Größe in X
            Rechteck_u.Height = 50      'Größe in Y
        End If

        ' use string format to align and wrap string in rectangle
        Dim fmt As New StringFormat()
        fmt.Alignment = StringAlignment.Near
        fmt.LineAlignment = StringAlignment.Center

        pdf.DrawString(Headline, font, Brushes.Black, Rechteck_o, fmt)
        pdf.DrawString(Fuß_Zeile, smallFont, Brushes.Black, Rechteck_u, fmt)

        ' A white border does not show, so only a non-empty headline gets a visible frame.
        If Headline = "" Then
            pdf.DrawRectangle(Pens.White, Rechteck_o)
        Else
            pdf.DrawRectangle(Pens.Black, Rechteck_o)
        End If

        pdf.DrawRectangle(Pens.White, Rechteck_u)


        ' if this is the first page then calculate zoom factor
        If index = 0 Then

            ' calculate max page size
            Dim sz As New SizeF()
            For Each img As Image In _images
                sz.Height = Math.Max(sz.Height, img.Height)
                sz.Width = Math.Max(sz.Width, img.Width)
            Next

            ' calculate zoom factor
            Dim zoomX As Single
            Dim zoomY As Single
            Dim pageSize As SizeF
            pageSize = rc.Size
            _zoom = 1
            zoomX = (pageSize.Width / _
            sz.Width)
            zoomY = (pageSize.Height / _
            sz.Height)
            ' Tiles are shrunk, never enlarged: a usable width of 468 and a widest tile of 936
            ' give zoomX 0.5, and taking the smaller ratio keeps both dimensions on the page.
            If zoomX < 1 OrElse zoomY < 1 Then
                _zoom = Math.Min(zoomX, zoomY) * 1
            End If

        End If


        rc.Width = CSng(_images(index).Width) * _zoom
        rc.Height = CSng(_images(index).Height) * _zoom

        ' The first page already exists and got its texts above; later pages need a new page and
        ' the texts drawn again.
        If index > 0 Then
            pdf.NewPage()
            pdf.DrawString(Headline, font, Brushes.Black, Rechteck_o, fmt)
            pdf.DrawString(Fuß_Zeile, smallFont, Brushes.Black, Rechteck_u, fmt)

            If Headline = "" Then
                pdf.DrawRectangle(Pens.White, Rechteck_o)
            Else
                pdf.DrawRectangle(Pens.Black, Rechteck_o)
            End If

            pdf.DrawRectangle(Pens.White, Rechteck_u)
        End If
        ' draw page image
        pdf.DrawImage(_images(index), rc)

    End Sub

End Class
