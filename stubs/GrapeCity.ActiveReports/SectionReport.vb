' Stand-in for the report engine, which can't be had here: a plain section report that runs into
' page images at the paper size and margins.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace DDCssLib
    ''' <summary>A named style; the stand-in draws every control in one plain font.</summary>
    Public Class StyleSheetRule
        Public Sub New(rule As String, name As String, Optional basedOn As String = Nothing)
        End Sub
    End Class
End Namespace

Namespace GrapeCity.ActiveReports
    Public Enum BorderLineStyle
        None
        Solid
    End Enum

    Public Class Margins
        Public Property Left As Single
        Public Property Right As Single
        Public Property Top As Single
        Public Property Bottom As Single
    End Class

    ''' <summary>Sizes in inches.</summary>
    Public Class PageSettings
        Public Property PaperWidth As Single
        Public Property PaperHeight As Single
        Public ReadOnly Property Margins As New Margins()
    End Class

    Public Class SectionReport
        Implements ISupportInitialize

        ''' <summary>Pixels per inch of the page images.</summary>
        Friend Const Dpi As Single = 150

        Public ReadOnly Property Sections As New List(Of Section)
        Public ReadOnly Property PageSettings As New PageSettings()
        Public Property PrintWidth As Single
        Public Property MasterReport As Boolean
        Public ReadOnly Property StyleSheet As New List(Of DDCssLib.StyleSheetRule)
        ''' <summary>A DataTable: the detail section prints once for each of its rows.</summary>
        Public Property DataSource As Object
        Public ReadOnly Property Document As New Global.GrapeCity.ActiveReports.Document.SectionDocument()
        Public Event ReportStart As EventHandler

        ''' <summary>
        ''' Fills Document with pages: the report header once, then a detail band per row and the
        ''' report footer, each on a new page where it doesn't fit; page header and footer on each page.
        ''' </summary>
        Public Sub Run()
            Document.Pages.Clear()
            Dim page As Graphics = Nothing
            Dim y, bottom As Single
            For Each band In Bands()
                If page Is Nothing OrElse y + band.Height / Dpi > bottom AndAlso y > PageSettings.Margins.Top Then
                    page?.Dispose()
                    page = NewPage(y, bottom)
                End If
                y += DrawBand(page, band, y)
            Next
            page?.Dispose()
        End Sub

        ''' <summary>The report header, details and footer in one image, for a sub-report.</summary>
        Friend Function RunBody() As Bitmap
            Dim images = Bands().ToList()
            Dim body As New Bitmap(CInt(PrintWidth * Dpi), images.Sum(Function(band) band.Height))
            body.SetResolution(Dpi, Dpi)
            Using g = Graphics.FromImage(body)
                Dim y As Single = 0
                For Each band In images
                    y += DrawBand(g, band, y, 0)
                Next
            End Using
            Return body
        End Function

        Private Iterator Function Bands() As IEnumerable(Of Bitmap)
            RaiseEvent ReportStart(Me, EventArgs.Empty)
            Yield Render(Section(Of ReportHeader)(), Nothing)
            For Each row As DataRow In CType(DataSource, DataTable).Rows
                Yield Render(Section(Of Detail)(), row)
            Next
            Yield Render(Section(Of ReportFooter)(), Nothing)
        End Function

        Private Function NewPage(ByRef y As Single, ByRef bottom As Single) As Graphics
            Dim image As New Bitmap(CInt(PageSettings.PaperWidth * Dpi), CInt(PageSettings.PaperHeight * Dpi))
            image.SetResolution(Dpi, Dpi)
            Dim g = Graphics.FromImage(image)
            g.Clear(Color.White)
            Dim footer = Render(Section(Of PageFooter)(), Nothing)
            bottom = PageSettings.PaperHeight - PageSettings.Margins.Bottom - footer.Height / Dpi
            DrawBand(g, footer, bottom)
            y = PageSettings.Margins.Top
            y += DrawBand(g, Render(Section(Of PageHeader)(), Nothing), y)
            Document.Pages.Add(image)
            Return g
        End Function

        ''' <summary>Draws a band at y (inches) and answers its height.</summary>
        Private Function DrawBand(g As Graphics, band As Bitmap, y As Single) As Single
            Return DrawBand(g, band, y, PageSettings.Margins.Left)
        End Function

        Private Shared Function DrawBand(g As Graphics, band As Bitmap, y As Single, x As Single) As Single
            g.DrawImage(band, x * Dpi, y * Dpi, band.Width, band.Height)
            Return band.Height / Dpi
        End Function

        ''' <summary>
        ''' Binds the section's text boxes to the row, fires Format and draws the section into an
        ''' image of its own, grown by what its sub-reports need beyond their boxes.
        ''' </summary>
        Private Function Render(section As Section, row As DataRow) As Bitmap
            If row IsNot Nothing Then
                For Each box In section.Controls.OfType(Of TextBox)()
                    box.Value = If(IsDBNull(row(box.DataField)), Nothing, row(box.DataField))
                    box.Text = Convert.ToString(box.Value)
                Next
            End If
            section.OnFormat()
            Dim height = section.Height
            For Each subReport In section.Controls.OfType(Of SubReport)()
                subReport.Body = subReport.Report.RunBody()
                height = Math.Max(height, section.Height + subReport.Body.Height / Dpi - subReport.Height)
            Next
            Dim band As New Bitmap(CInt(PrintWidth * Dpi), Math.Max(1, CInt(height * Dpi)))
            band.SetResolution(Dpi, Dpi)
            Using g = Graphics.FromImage(band)
                For Each control In section.Controls
                    control.Draw(g)
                Next
            End Using
            Return band
        End Function

        Private Function Section(Of T As Section)() As T
            Return Sections.OfType(Of T)().First()
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace GrapeCity.ActiveReports.Document
    ''' <summary>The pages that SectionReport.Run fills, one image each.</summary>
    Public Class SectionDocument
        Public ReadOnly Property Pages As New ObservableCollection(Of Image)
    End Class
End Namespace
