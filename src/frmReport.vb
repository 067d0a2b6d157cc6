' Shows a performance report in a report viewer whose toolbar tooltips come from resources and
' whose first toolbar item is replaced by a save-as-PDF button. The constructor stores the
' analysis provider and two cultures and sets the thread UI culture, so the form must be built
' before it loads for the tooltips to use that culture. A caller then runs buildReport, which
' reads report settings, fills a dataset from ReportSource, renders two chart images through
' getReportChartImage and gives the report's document to the viewer. Both images are drawn on the
' single Chart1 control, so each one is captured before the next chart replaces it.
Imports System
Imports System.Data
Imports Microsoft.VisualBasic

Imports ChartFX
Imports ChartFX.WinForms
Imports ChartFX.IO

Imports pmDataSetProviders
Imports pmCharts
Imports pmChartData
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export.Pdf.Section

Imports System.Data.OleDb
Imports System.ComponentModel

Public Class frmReport
    ''' <summary>
    ''' Custom button put at toolbar index 0 in Load; its Click runs SaveButtonClick.
    ''' </summary>
    Private tsbSave As New ToolStripButton
    ''' <summary>
    ''' Analysis provider set in the constructor and read by buildReport, ReportSource and
    ''' ChartBuilder; it stays Nothing until the constructor runs.
    ''' </summary>
    Private dspA As dspAnalysis = Nothing
    ''' <summary>
    ''' Passed to the report in buildReport; uiCultureInfo only sets the thread UI culture.
    ''' </summary>
    Dim rptCultureInfo As System.Globalization.CultureInfo
    Dim uiCultureInfo As System.Globalization.CultureInfo

    Private Sub frmReport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim toolbar As ToolStrip = Viewer1.Toolbar.ToolStrip
        Dim i As Integer
        Dim itemName As String
        ' Each item is matched by name; names not listed, and tsbToogleSidebar, keep their
        ' existing tooltip.
        For i = 0 To toolbar.Items.Count - 1
            ' A failure on one item is swallowed so the loop goes on to the next item.
            Try
                itemName = toolbar.Items.Item(i).Name
                Select Case itemName
                    Case "tsbToogleSidebar"
                    Case "tsbPrint" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_PRINT
                    Case "tsbGalleyMode" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_GALLEY_MODE
                    Case "tsbCopy" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_COPY
                    Case "tsbFind" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_FIND
                    Case "tsbZoomOut" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_ZOOM_OUT
                    Case "tsbZoomIn" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_ZOOM_IN
                    Case "tsbFitWidth" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_FIT_WIDTH
                    Case "tsbFitPage" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_FIT_PAGE
                    Case "tsbSinglePage" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_SINGLE_PAGE_VIEW
                    Case "tsbContinuousMode" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_CONTINUOUS_VIEW
                    Case "tsbFirstPage" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_FIRST_PAGE
                    Case "tsbPrevPage" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_PREVIOUS_PAGE
                    Case "tstbCurrent" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_CURRENT_PAGE
                    Case "tsbNextPage" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_NEXT_PAGE
                    Case "tsbLastPage" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_LAST_PAGE
                    Case "tsbHistoryBack" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_BACKWARD
                    Case "tsbHistoryForward" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_FORWARD
                    Case "tsbBackToParent" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_BACK_TO_PARENT_REPORT
                    Case "tsbRefresh" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_REFRESH
                    Case "cancelButton" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_CANCEL
                    Case "tsbPanMode" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_PAN_MODE
                    Case "tsbCopySelect" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_SELECTION_MODE
                    Case "tsbSnapshot" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_SNAPSHOT_MODE
                    Case "tsbTouchMode" : toolbar.Items.Item(i).ToolTipText = My.Resources.TOOLTIP_TOUCH_MODE
                End Select


            Catch ex As Exception
            End Try
            ' Runs for every item, matched or not.
            System.Console.WriteLine(toolbar.Items(i).Name)
        Next

        ' Removes whatever item is first once the loop is done, and tsbSave takes its place at
        ' index 0.
        toolbar.Items.RemoveAt(0)
        tsbSave.DisplayStyle = ToolStripItemDisplayStyle.Image
        tsbSave.Text = " &Save"
        tsbSave.ToolTipText = My.Resources.TOOLTIP_SAVE_A_COPY
        ' imgList must hold at least one image for this index to exist.
        tsbSave.Image = imgList.Images(0)
        tsbSave.Enabled = True
        AddHandler tsbSave.Click, AddressOf SaveButtonClick
        toolbar.Items.Insert(0, tsbSave)
        Viewer1.ReportViewer.SplitView = False
    End Sub

    Private Sub SaveButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim filter As String = "PDF Format(*.pdf)|*.pdf"
        SaveFile.Filter = filter
        SaveFile.AddExtension = True
        ' A cancelled dialog writes nothing.
        If SaveFile.ShowDialog = DialogResult.OK Then
            Dim FileName As String = SaveFile.FileName
            Dim rpt As New PdfExport
            ' Exports whatever document buildReport last gave the viewer.
            rpt.Export(Viewer1.Document, FileName)
        End If
    End Sub
    Public Sub New(ByVal dsp As dspAnalysis, ByRef rptCI As System.Globalization.CultureInfo, ByRef uiCI As System.Globalization.CultureInfo)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.dspA = dsp
        rptCultureInfo = rptCI
        uiCultureInfo = uiCI
        ' Resource strings read later on this thread, such as the tooltips in Load, follow this
        ' culture.
        System.Threading.Thread.CurrentThread.CurrentUICulture = uiCultureInfo

    End Sub
    ''' <summary>
    ''' Order matters here: settings are read first, then the data tables, the two chart images, the
    ''' header text and page layout, and only then is the report attached and run.
    ''' </summary>
    Public Sub buildReport()
        Try

            Dim rptS As New ReportSource(dspA)
            Dim startDate As Date = Nothing
            Dim endDate As Date = Nothing
            Dim currency As String = ""
            Dim portfolio As String = ""
            Dim rateStr As String = ""
            Dim yearstr As String = ""

            Try
                ' The setting strings are converted to Date implicitly; a value that will not
                ' convert, like any other failure in this block, surfaces only as the
                ' STR_REPORT_ERROR1 message.
                startDate = dspA.SettingStrValue(pmResources.Properties.Resources.STR_REPORT_START_DATE)
                endDate = dspA.SettingStrValue(pmResources.Properties.Resources.STR_REPORT_END_DATE)
                currency = dspA.GetInfoValue("CurrencySymbol")
                portfolio = dspA.SettingStrValue(pmResources.Properties.Resources.STR_REPORT_PORTFOLIO_NAME)
                yearstr = dspA.SettingStrValue(pmResources.Properties.Resources.STR_SHARPE_PERIOD)
                rateStr = dspA.SettingStrValue(pmResources.Properties.Resources.STR_RISK_FREE_RATE)

            Catch ex As Exception
                Throw New Exception(pmResources.Properties.Resources.STR_REPORT_ERROR1)
            End Try


            ' The return table is added before the stat table.
            Dim dsPR As New DataSet()
            dsPR.Tables.Add(rptS.getReturnTable)
            dsPR.Tables.Add(rptS.getStatTable)

            Dim rpt As New PerformanceReport()
            rpt.ReportCultureInfo = rptCultureInfo
            rpt.Dataset = dsPR
            ' Slot 1 is always the stacked percent bar; 262 is the height and 393 the width, and
            ' the chart title is dropped.
            rpt.SetChartData(1, getReportChartImage(pmChart.pexChartType.PERFORMANCE_DETAILS_BAR_STACKED_PERCENT_3D, 262, 393, False, False))
            ' The second chart depends on the date range. For example, 3/1 to 3/28 of one year
            ' gives the VAMI and weekly drawdown chart with the currency symbol in its title. 3/1
            ' to 4/30 gives the capital growth line and leaves ChartTitle unset.
            If (startDate.Month = endDate.Month AndAlso startDate.Year = endDate.Year) Then
                rpt.SetChartData(2, getReportChartImage(pmChart.pexChartType.COMBINED_CHART_VAMI_AND_WEEKLY_DRAWDOWN, 262, 393, False, False))
                rpt.ChartTitle = pmResources.Properties.Resources.DISPLAY_CHART_TYPE_VAMI_AND_WEEKLY_DRAWDOWN & " (" & currency & ")"
            Else
                rpt.SetChartData(2, getReportChartImage(pmChart.pexChartType.CAPITAL_GROWTH_LINE, 262, 393, False, False))
            End If


            rpt.PortfolioName = portfolio
            rpt.SystemGroupName = String.Empty
            ' ToShortDateString follows the thread's current culture, not rptCultureInfo.
            rpt.DateRange = startDate.ToShortDateString & " - " & endDate.ToShortDateString
            rpt.Currency = currency
            rpt.SharpeDesc = "(" & pmResources.Properties.Resources.STR_REPORT_RATE & "=" & rateStr & ")"

            rpt.PrintWidth = 8

            rpt.PageSettings.Margins.Left = 0.3F
            rpt.PageSettings.Margins.Right = 0.1F
            rpt.PageSettings.Margins.Top = 0.5F
            rpt.PageSettings.Margins.Bottom = 0.1F

            ' The document is attached before Run fills it with pages.
            Viewer1.Document = rpt.Document
            rpt.Run()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Draws one chart type into the shared Chart1 and then sizes and styles it. The chart is
    ''' written to a JPG in the temp directory and that file is loaded back as the returned Image.
    ''' </summary>
    Public Function getReportChartImage(ByVal ichartid As pmChart.pexChartType, ByVal height As Integer, ByVal width As Integer, Optional ByVal b3D As Boolean = False, Optional ByVal showChartTitle As Boolean = True) As Image
        Try
            Dim cb As New ChartBuilder(Chart1, dspA)
            ' A failed DrawChart goes on to the message box below, so no other chart is taken.
            cb.DrawChart(ichartid)

            ' Both buildReport calls pass False, so their images have no title.
            If Not showChartTitle = True Then
                Chart1.Titles.Clear()
            End If

            Chart1.PlotAreaMargin.Left = 15
            'chart settings
            Chart1.Palette = "Schemes.Professional"
            ' The margins are taken from the asked size, so they must be set before this point:
            ' width 393 with Left 15 and Right 0 gives 378.
            Chart1.Height = height - (Chart1.PlotAreaMargin.Top + Chart1.PlotAreaMargin.Bottom)
            Chart1.Width = width - (Chart1.PlotAreaMargin.Left + Chart1.PlotAreaMargin.Right)

            ' Fonts are set after DrawChart, so they replace whatever the builder chose.
            Chart1.AxisX.Font = New System.Drawing.Font("Arial", 6, System.Drawing.FontStyle.Bold)
            Chart1.AxisX.LabelAngle = 0
            Chart1.AxisY.Font = New System.Drawing.Font("Arial", 6, System.Drawing.FontStyle.Bold)
            Chart1.AxisY2.Font = New System.Drawing.Font("Arial", 6, System.Drawing.FontStyle.Bold)


            Chart1.LegendBox.Visible = False
            ' Applies the new size before the image is made.
            Chart1.UpdateSizeNow()
            'Save the chart
            Dim img As New ChartJPGImage(pmDataSetProviders.dspDirectoryMapper.Instance.TempDir, Chart1)
            ' The value from MakeImage is used as a file path; Image.FromFile keeps that file
            ' locked while the returned image exists.
            Dim retImage As Image = Image.FromFile(img.MakeImage)
            ' Handles pending window messages, so other UI events can run before the image is
            ' returned.
            System.Windows.Forms.Application.DoEvents()

            Return retImage

        Catch ex As Exception
            ' The error is shown instead of being passed up, so buildReport keeps going.
            MessageBox.Show(ex.Message, "Error Creating Chart", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' Reached only after an error, so the caller gets Nothing in place of a chart.
        Return Nothing
    End Function
End Class
