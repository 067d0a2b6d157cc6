' Stand-in for the report engine's PDF export, which can't be had here: one PDF page per document
' page, each page image drawn whole through PDFsharp.
Imports System.Drawing.Imaging
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Namespace GrapeCity.ActiveReports.Export.Pdf.Section
    Public Class PdfExport
        Public Sub Export(document As Global.GrapeCity.ActiveReports.Document.SectionDocument, fileName As String)
            Using pdf As New PdfDocument()
                For Each image In document.Pages
                    Dim page = pdf.AddPage()
                    page.Width = XUnit.FromInch(image.Width / image.HorizontalResolution)
                    page.Height = XUnit.FromInch(image.Height / image.VerticalResolution)
                    Dim png As New MemoryStream()
                    image.Save(png, ImageFormat.Png)
                    Using g = XGraphics.FromPdfPage(page), picture = XImage.FromStream(png)
                        g.DrawImage(picture, 0, 0, page.Width.Point, page.Height.Point)
                    End Using
                Next
                pdf.Save(fileName)
            End Using
        End Sub
    End Class
End Namespace
