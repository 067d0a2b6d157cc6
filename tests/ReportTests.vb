Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Viewer.Win
Imports pmInterface

Public Class ReportTests
    <Fact>
    Public Sub MonthlyReturnsReadAsPercentInTheReportCultureAndEmptyMonthsStayEmpty()
        ' Both cultures are run because the decimal separator and the percent pattern differ. The
        ' expected text uses the same "P" format with that culture.
        For Each culture In {New CultureInfo("de-DE"), New CultureInfo("en-US")}
            Dim report As New MonthlyReturnTable With {.ReportCultureInfo = culture, .DataSource = New ReportSource(Analysis()).getReturnTable()}
            report.Run()
            ' The text boxes hold the last row, 2024, whose months end in June.
            Dim cells = report.Sections.OfType(Of Detail)().Single().Controls.OfType(Of TextBox)().ToDictionary(Function(box) box.DataField)
            Assert.Equal(CDbl(-0.0135).ToString("P", culture), cells("M1").Text)
            Assert.Equal(CDbl(0.0357).ToString("P", culture), cells("Y").Text)
            ' A month with no data prints as empty text rather than 0 %.
            Assert.Equal("", cells("M7").Text)
            Assert.Single(report.Document.Pages)
        Next
    End Sub

    ''' <summary>Builds the report as the host does and answers the window it shows.</summary>
    Private Shared Function ShowReport(dsp As dspAnalysis) As frmReport
        ' The plug-in is held through its base type and given a German report culture, the way the
        ' host calls it. buildReport returns while the report window stays open, so the window is
        ' found among the open forms.
        Dim plugIn As pmPDFReportBase = New pdfPerformanceSummary()
        plugIn.buildReport(dsp, New CultureInfo("de-DE"), CultureInfo.InvariantCulture)
        Return Application.OpenForms.OfType(Of frmReport)().Single()
    End Function

    Private Shared Sub WithReport(dsp As dspAnalysis, check As Action(Of Viewer, ChartFX.WinForms.Chart))
        Dim form = ShowReport(dsp)
        Try
            ' The viewer and the chart are found by control name on the shown form.
            check(CType(form.Controls("Viewer1"), Viewer), CType(form.Controls("Chart1"), ChartFX.WinForms.Chart))
        Finally
            ' Closing in Finally keeps a failed check from leaving a window open. That matters
            ' because later lookups with Single expect exactly one report form.
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SummaryShowsItsPageWithTheSaveButtonFirstAndTooltips()
        WithReport(Analysis(), Sub(viewer, chart)
                                   Assert.Single(viewer.Document.Pages)
                                   Assert.Equal("CAPITAL_GROWTH_LINE", chart.GraphPane.Title.Text)
                                   Dim buttons = viewer.Toolbar.ToolStrip.Items
                                   Assert.Equal("Save A Copy", buttons(0).ToolTipText)
                                   ' The sidebar toggle button, under its name as spelled, has
                                   ' been taken off the toolbar.
                                   Assert.Null(buttons("tsbToogleSidebar"))
                                   Assert.Equal("Print", buttons("tsbPrint").ToolTipText)
                                   Assert.Equal("Touch Mode", buttons("tsbTouchMode").ToolTipText)
                               End Sub)
    End Sub

    <Fact>
    Public Sub StartAndEndInOneMonthTakeTheVamiChart()
        ' Moving the end date to 2022-01-31 makes the summary choose the combined VAMI and weekly
        ' drawdown chart instead of capital growth.
        WithReport(Analysis(Sub(ds) SetValue(ds, "ReportEndDate", "2022-01-31")),
                   Sub(viewer, chart)
                       Assert.Equal("COMBINED_CHART_VAMI_AND_WEEKLY_DRAWDOWN", chart.GraphPane.Title.Text)
                       Assert.Single(viewer.Document.Pages)
                   End Sub)
    End Sub

    <Fact>
    Public Sub SaveButtonWritesTheShownReportAsPdf()
        Dim file = IO.Path.GetTempFileName() & ".pdf"
        WithReport(Analysis(), Sub(viewer, chart)
                                   ' The save dialog is modal and blocks PerformClick. The timer
                                   ' fills the editable file-name combo box of the newest window
                                   ' and clicks Save.
                                   Dim answer As New Timer With {.Interval = 1000}
                                   AddHandler answer.Tick, Sub()
                                                               answer.Stop()
                                                               Dim dialog = AllControls(Application.OpenForms(Application.OpenForms.Count - 1))
                                                               dialog.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                                               dialog.OfType(Of Button)().First(Function(button) button.Text = "Save").PerformClick()
                                                           End Sub
                                   answer.Start()
                                   viewer.Toolbar.ToolStrip.Items(0).PerformClick()
                               End Sub)
        ' The PDF is read only after WithReport has closed the form. A single page matches what
        ' the viewer showed.
        Assert.Equal(1, PdfSharp.Pdf.IO.PdfReader.Open(file).PageCount)
    End Sub

    ''' <summary>
    ''' Walks the tree depth first and yields each control before its children, so controls nested
    ''' in panels are reached too.
    ''' </summary>
    Private Shared Iterator Function AllControls(parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each grandChild In AllControls(child)
                Yield grandChild
            Next
        Next
    End Function

    <Fact>
    Public Sub ReportErrorsReachTheHostAndLeaveNoWindowOpen()
        ' A date that does not parse and a missing table must both reach the caller as the same
        ' report error. Neither may leave a report form open.
        Dim changes As Action(Of DataSet)() = {Sub(ds) SetValue(ds, "ReportStartDate", "not a date"), Sub(ds) ds.Tables.Remove("TradeResult")}
        For Each change In changes
            Dim e = Assert.Throws(Of Exception)(Function() ShowReport(Analysis(change)))
            Assert.Equal(pmResources.Properties.Resources.STR_REPORT_ERROR1, e.Message)
            Assert.Empty(Application.OpenForms.OfType(Of frmReport)())
        Next
    End Sub
End Class
