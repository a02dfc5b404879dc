Imports System.Collections.Generic

Imports System.Windows.Forms
Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid

''' <summary>
''' Cuts the grid into images at rows and columns marked "*" and puts one image on each PDF page.
''' </summary>
Public Class FlexPdfCreator

    Private speicherDialog As New SaveFileDialog
    Private dateiname As String = ""
    Private Headline As String                  'eine FleGrid entspricht in PDF ein Arbeitsblatt
    Private Fuß_Zeile As String                  'aber eine Arbeitsmappe entspricht einem Grid,
    Private Breit As Boolean

    Private _images As ArrayList
    Private _zoom As Single

    ' initialize
    Public Sub New(ByVal flex As C1FlexGrid, ByVal Überschrift As String, ByVal Fuß_Text As String, ByVal Breitformat As Boolean)
        ' initialize images and layout
        _zoom = 1.0F
        Headline = Überschrift
        Fuß_Zeile = Fuß_Text
        Breit = Breitformat
        _images = New ArrayList()

        Dim colend2 As Integer
        Dim colstart As Integer = flex.Cols.Fixed
        Dim colend As Integer = flex.Cols.Fixed

        For colend2 = flex.Cols.Fixed To flex.Cols.Count - 1

            ' A column block ends at a "*" column or at the last column. Each block is then split
            ' by rows, so images go column block by column block, top to bottom.
            If colend2 = flex.Cols.Count - 1 OrElse (flex.Cols(colend2).UserData IsNot Nothing AndAlso flex.Cols(colend2).UserData.ToString() = "*") Then
                colend = colend2



                Dim rowstart As Integer = flex.Rows.Fixed
                Dim rowend As Integer = flex.Rows.Fixed
                Dim rowend2 As Integer   'less changes
                For rowend2 = flex.Rows.Fixed To flex.Rows.Count - 1
                    ' The marked row belongs to the block it closes; the next block starts after
                    ' it.
                    If rowend2 = flex.Rows.Count - 1 OrElse (flex.Rows(rowend2).UserData IsNot Nothing AndAlso flex.Rows(rowend2).UserData.ToString() = "*") Then
                        rowend = rowend2
                        ' get image range and add image to list
                        _images.Add(flex.CreateImage(rowstart, colstart, rowend, colend))

                        rowstart = rowend2 + 1

                    End If

                Next rowend2
                colstart = colend2 + 1

            End If
        Next colend2
    End Sub

    'Herkunft gemischtformatige
    ' save images as PDF
    Public Sub Save(ByVal art As Integer)
        Dim ex As Exception, filenotopen As Boolean
        Dim Zähler As Integer = 0
        ' The PDF is saved under Excel_Speicherort plus ".pdf". A failed save retries with _1, _2
        ' and so on; the saved file is then opened.
        Dim SpeicherortEx As String = Excel_Speicherort
        Try
            Dim pdf As New C1PdfDocument()
            If art = 0 Then
                pdf.Landscape = False
            Else
                pdf.Landscape = True
            End If
            Dim index As Integer
            For index = 0 To _images.Count - 1
                DrawPageImage(pdf, index)

            Next index

            Do
                Try
                    filenotopen = False
                    pdf.Save(SpeicherortEx & ".pdf")

                Catch ex
                    filenotopen = True
                    Zähler += 1
                    SpeicherortEx = Excel_Speicherort & "_" & Zähler
                End Try
            Loop Until filenotopen = False
            Process.Start(SpeicherortEx & ".pdf")
        Catch
            ' This message appears for any error outside the retry loop, such as a failure while
            ' drawing or opening the saved file.
            MsgBox("Es ist bereits eine Datei mit gleichem Namen geöffnet !")
        End Try
    End Sub

    ' draw the PDF image and caption for the specified page
    Private Sub DrawPageImage(ByVal pdf As C1PdfDocument, ByVal index As Integer)
        Dim img As Image
        ' layout rectangles
        Dim r As RectangleF = pdf.PageRectangle
        ' 72 points is one inch, taken off every side of the page.
        r.Inflate(-72, -72)
        ' scale yields to fit each picture on a single page
        If index = 0 Then
            Dim size As SizeF = New SizeF()
            For Each img In _images
                size.Height = Math.Max(size.Height, CSng(img.Height))
                size.Width = Math.Max(size.Width, CSng(img.Width))
            Next img
            Dim pageSize As SizeF = r.Size
            _zoom = 1.0F
            Dim zx As Single = pageSize.Width / size.Width
            Dim zy As Single = pageSize.Height / size.Height
            If zx < 1 OrElse zy < 1 Then
                _zoom = CSng(Math.Min(zx, zy) * 1.0)
            End If
        End If

        ' caption font
        Dim fnt As New Font("Arial", 10)
        Dim fnt_Fuß As New Font("Arial", 8)
        ' caption rectangle
        Dim cr2 As New RectangleF(72, 10, 500, 50)
        'Linienversuch
        Dim Fußzeile As New Rectangle(72, 550, 500, 50)
        ' The footer sits at y 730 for portrait and at y 550 when Breit is True.
        If Breit = False Then
            Fußzeile.X = 72
            Fußzeile.Y = 730
            Fußzeile.Width = 500
            Fußzeile.Height = 50
        End If

        ' caption value and format
        'Das Grundgerüst für das file muss leider handgestrickt sein
        Dim format1 As New StringFormat()
        format1.Alignment = StringAlignment.Near
        format1.LineAlignment = StringAlignment.Center

        pdf.DrawString(Headline, fnt, Brushes.Black, cr2, format1)      'Überschrift
        pdf.DrawString(Fuß_Zeile, fnt_Fuß, Brushes.Black, Fußzeile, format1)          'Text unten links

        If Headline = "" Then pdf.DrawRectangle(Pens.White, cr2) Else pdf.DrawRectangle(Pens.Black, cr2)
        pdf.DrawRectangle(Pens.White, Fußzeile) 'Linienversuch
        ' draw the image
        Dim rImg As RectangleF = r
        img = CType(_images(index), Image)
        rImg.Width = img.Width * _zoom
        rImg.Height = img.Height * _zoom

        ' A new document already holds one page. Only later images open a new page and repeat the
        ' caption and footer there.
        If index > 0 Then
            pdf.NewPage()
            pdf.DrawString(Headline, fnt, Brushes.Black, cr2, format1)      'Überschrift
            pdf.DrawString(Fuß_Zeile, fnt_Fuß, Brushes.Black, Fußzeile, format1)          'Text unten links
            If Headline = "" Then pdf.DrawRectangle(Pens.White, cr2) Else pdf.DrawRectangle(Pens.Black, cr2)
            pdf.DrawRectangle(Pens.White, Fußzeile) 'Linienversuch
        End If

        pdf.DrawImage(img, rImg)
    End Sub

End Class
