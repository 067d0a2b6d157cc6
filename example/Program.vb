' The start: a short example host that does the host program's part. It reads an analysis file
' (first argument, default the sample), takes the report and UI cultures from the next two and
' runs the performance summary's window until it closes.
Imports pmInterface
Imports pmPDFReports

Module Program
    Sub Main(args As String())
        Dim rptCI = If(args.Length > 1, New CultureInfo(args(1)), CultureInfo.CurrentCulture)
        Dim uiCI = If(args.Length > 2, New CultureInfo(args(2)), CultureInfo.CurrentUICulture)
        Dim report As pmPDFReportBase = New pdfPerformanceSummary()
        Try
            report.buildReport(New pmDataSetProviders.dspAnalysis(If(args.Length > 0, args(0), "stubs/analysis.xml")), rptCI, uiCI)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return
        End Try
        Application.Run(Application.OpenForms(0))
    End Sub
End Module
