' Formats the monthly and yearly return cells of a section report as percentages in a culture
' supplied from outside, and opens a form for a performance summary. ReportCultureInfo should be
' set before detail rows format, because each non-blank cell is converted with it. buildReport
' casts its data provider to dspAnalysis, then builds and shows the form.
Imports pmInterface
Imports pmDataSetProviders
Imports System.Globalization
Partial Public Class MonthlyReturnTable
    Public Sub New()

        ' This call is required by the ActiveReports Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private rptCI As CultureInfo
    Public WriteOnly Property ReportCultureInfo As CultureInfo
        Set(value As CultureInfo)
            rptCI = value
        End Set
    End Property

    Private Sub MonthlyReturnTable_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart

    End Sub

    ''' <summary>
    ''' Runs for each detail row, rewriting the twelve month cells and the year total.
    ''' </summary>
    Private Sub Detail_Format(sender As Object, e As EventArgs) Handles Detail.Format
        FormatPercentageValue(txt1)
        FormatPercentageValue(txt2)
        FormatPercentageValue(txt3)
        FormatPercentageValue(txt4)
        FormatPercentageValue(txt5)
        FormatPercentageValue(txt6)
        FormatPercentageValue(txt7)
        FormatPercentageValue(txt8)
        FormatPercentageValue(txt9)
        FormatPercentageValue(txt10)
        FormatPercentageValue(txt11)
        FormatPercentageValue(txt12)
        FormatPercentageValue(txtYearPct)
    End Sub
    Private Sub FormatPercentageValue(ByRef t As GrapeCity.ActiveReports.SectionReportModel.TextBox)
        ' Blank values stay as they are; others must convert to Double, so 0.0125 shows as 1.25
        ' percent.
        If Not String.IsNullOrWhiteSpace(Convert.ToString(t.Value)) Then
            t.Text = CDbl(t.Value).ToString("P", rptCI)
        End If

    End Sub
End Class
Public Class pdfPerformanceSummary
    Inherits pmPDFReportBase

    Public Sub New()

    End Sub

    Public Overrides Sub buildReport(dsp As Object, ByRef rptCI As CultureInfo, ByRef uiCI As CultureInfo)
        Dim reportForm As frmReport
        reportForm = New frmReport(DirectCast(dsp, dspAnalysis), rptCI, uiCI)
        Try
            reportForm.buildReport()
            reportForm.Show()
        Catch ex As Exception
            ' A failure while building or showing closes the form before the exception reaches the
            ' caller.
            reportForm.Close()
            Throw ex
        End Try
    End Sub

End Class
