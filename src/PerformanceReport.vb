Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' The performance summary that frmReport shows: the header lines, every value of the one-row
''' "Stat" table with its caption, the two chart images, and MonthlyReturnTable as a sub-report on
''' the "MonthlyReturnTable" table, all formatted in ReportCultureInfo.
''' </summary>
Public Class PerformanceReport
    Inherits GrapeCity.ActiveReports.SectionReport

    ' Caption, Stat column and format of each value: "P" for fractions, as MonthlyReturnTable
    ' formats its cells, "N2" for amounts and ratios, "N0" for counts and "d" for dates.
    Private Shared ReadOnly StatRows As String(,) = {
        {"Total Return %", "RetPct", "P"}, {"Total Return", "RetAmt", "N2"},
        {"Average Annual Return %", "AvgYPct", "P"}, {"Average Annual Return", "AvgYAmt", "N2"},
        {"Average Monthly Return %", "AvgMPct", "P"}, {"Average Monthly Return", "AvgMAmt", "N2"},
        {"Average Daily Return %", "AvgDPct", "P"}, {"Average Daily Return", "AvgDAmt", "N2"},
        {"Annual Standard Deviation %", "StdYPct", "P"}, {"Annual Standard Deviation", "StdYAmt", "N2"},
        {"Monthly Standard Deviation %", "StdMPct", "P"}, {"Monthly Standard Deviation", "StdMAmt", "N2"},
        {"Daily Standard Deviation %", "StdDPct", "P"}, {"Daily Standard Deviation", "StdDAmt", "N2"},
        {"Compound Annual Return %", "CPARPct", "P"}, {"Compound Monthly Return %", "CPMRPct", "P"},
        {"Profitable Months", "PctMProfit", "P"}, {"Profitable Weeks", "PctWProfit", "P"},
        {"Profitable Days", "PctDProfit", "P"}, {"Best 12 Months %", "Best12MPct", "P"},
        {"Best 12 Months", "Best12MAmt", "N2"}, {"Worst 12 Months %", "Worst12MPct", "P"},
        {"Worst 12 Months", "Worst12MAmt", "N2"}, {"Sharpe Ratio", "Sharpe", "N2"},
        {"Maximum Drawdown %", "MaxDDPct", "P"}, {"Maximum Drawdown", "MaxDDAmt", "N2"},
        {"Maximum Drawdown % Date", "MaxDDDatePct", "d"}, {"Maximum Drawdown Date", "MaxDDDateAmt", "d"},
        {"Longest Time Between Peaks (Days)", "LongestBtwPeaks", "N0"}, {"Number of Trades", "NumTrades", "N0"},
        {"Total Units Traded", "TotUnitTraded", "N0"}, {"Average Trade", "AvgTrade", "N2"},
        {"Average Trade %", "AvgTradePct", "P"}, {"Average Win / Average Loss", "AvgWinLoss", "N2"},
        {"Profitable Trades", "PctPrftTrades", "P"}, {"Profit Factor", "PrftFactor", "N2"}}

    ''' <summary>
    ''' The 6.5-inch height is where the lowest control placed in the constructor ends: the
    ''' sub-report starts at 6.4 and is 0.1 tall, below the charts, which run from 3.6 to 6.2.
    ''' </summary>
    Private WithEvents Detail As New Detail With {.Height = 6.5F}
    Private ReadOnly lblPortfolio As New Label With {.Top = 0.35F, .Width = 8, .Height = 0.15F}
    Private ReadOnly lblDateRange As New Label With {.Top = 0.5F, .Width = 8, .Height = 0.15F}
    Private ReadOnly lblCurrency As New Label With {.Top = 0.65F, .Width = 8, .Height = 0.15F}
    ''' <summary>
    ''' This label is given no place or size here; the constructor uses it as the caption of the
    ''' Sharpe row of StatRows, and ReportStart replaces its text.
    ''' </summary>
    Private ReadOnly lblSharpe As New Label
    Private ReadOnly lblChartTitle As New Label With {.Left = 4.1F, .Top = 3.4F, .Width = 3.9F, .Height = 0.2F}
    Private ReadOnly picChart1 As New Picture With {.Top = 3.6F, .Width = 3.9F, .Height = 2.6F}
    Private ReadOnly picChart2 As New Picture With {.Left = 4.1F, .Top = 3.6F, .Width = 3.9F, .Height = 2.6F}
    ''' <summary>
    ''' It is printed through the SubReport at the foot of Detail, and ReportStart gives it its
    ''' table and culture.
    ''' </summary>
    Private ReadOnly monthlyReturns As New MonthlyReturnTable()
    ''' <summary>
    ''' This maps each value box built from StatRows to its row's format string, which Detail_Format
    ''' reads.
    ''' </summary>
    Private ReadOnly formats As New Dictionary(Of TextBox, String)

    Public Property ReportCultureInfo As CultureInfo
    Public Property Dataset As DataSet
    Public Property ChartTitle As String = "Capital Growth"
    Public Property PortfolioName As String
    Public Property SystemGroupName As String
    Public Property DateRange As String
    Public Property Currency As String
    Public Property SharpeDesc As String

    Public Sub New()
        Dim header As New ReportHeader With {.Height = 0.85F}
        header.Controls.AddRange({New Label With {.Text = "Performance Summary", .Width = 8, .Height = 0.3F}, lblPortfolio, lblDateRange, lblCurrency})
        ' The 36 rows fill two columns of 18: row 23 (Sharpe) gets left = (23 \ 18) * 4.1 = 4.1
        ' and top = (23 Mod 18) * 0.18 = 0.9. A column ends at 18 * 0.18 = 3.24, above the chart
        ' titles at 3.4. A 37th row would open a third column at 8.2, past the 8-inch width.
        For i = 0 To StatRows.GetLength(0) - 1
            Dim left = (i \ 18) * 4.1F, top = (i Mod 18) * 0.18F
            Dim caption = If(StatRows(i, 1) = "Sharpe", lblSharpe, New Label)
            caption.Text = StatRows(i, 0)
            caption.Left = left
            caption.Top = top
            caption.Width = 2.5F
            caption.Height = 0.18F
            ' Caption and value take 2.5 + 1.4 = 3.9 inches, the width of a chart, so the second
            ' column spans 4.1 to 8.0.
            Dim value As New TextBox With {.DataField = StatRows(i, 1), .Left = left + 2.5F, .Top = top, .Width = 1.4F, .Height = 0.18F}
            formats.Add(value, StatRows(i, 2))
            Detail.Controls.AddRange({caption, value})
        Next
        Detail.Controls.AddRange({New Label With {.Text = "Performance Details", .Top = 3.4F, .Width = 3.9F, .Height = 0.2F},
            picChart1, lblChartTitle, picChart2, New SubReport With {.Report = monthlyReturns, .Top = 6.4F, .Width = 8, .Height = 0.1F}})
        PageSettings.PaperWidth = 8.5F
        PageSettings.PaperHeight = 11
        ' Only the report header and Detail get controls; the page header, page footer and report
        ' footer are added empty.
        Sections.AddRange({header, New PageHeader, Detail, New PageFooter, New ReportFooter})
    End Sub

    ''' <summary>Chart 1 is the performance details, chart 2 the one under ChartTitle.</summary>
    Public Sub SetChartData(chart As Integer, image As Image)
        ' Any number other than 1, such as 0 or 3, sets picChart2.
        If chart = 1 Then picChart1.Image = image Else picChart2.Image = image
    End Sub

    ''' <summary>
    ''' Dataset must be set before the report runs, because its tables are read here; each row of
    ''' the Stat table prints one Detail band.
    ''' </summary>
    Private Sub PerformanceReport_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
        DataSource = Dataset.Tables("Stat")
        monthlyReturns.DataSource = Dataset.Tables("MonthlyReturnTable")
        monthlyReturns.ReportCultureInfo = ReportCultureInfo
        ' A SystemGroupName of Nothing joins as an empty string, which leaves a trailing space
        ' after the portfolio name.
        lblPortfolio.Text = PortfolioName & " " & SystemGroupName
        lblDateRange.Text = DateRange
        lblCurrency.Text = Currency
        lblSharpe.Text = "Sharpe Ratio " & SharpeDesc
        lblChartTitle.Text = ChartTitle
    End Sub

    ''' <summary>
    ''' This runs for each Detail band once the boxes hold their row's values. Each non-null Value
    ''' is rewritten in ReportCultureInfo (the current culture when that is Nothing): 1234.5 with N2
    ''' gives 1,234.50 in en-US and 1.234,50 in de-DE. A null Value keeps the text from binding.
    ''' </summary>
    Private Sub Detail_Format(sender As Object, e As EventArgs) Handles Detail.Format
        For Each box In formats.Keys
            If box.Value IsNot Nothing Then box.Text = String.Format(ReportCultureInfo, "{0:" & formats(box) & "}", box.Value)
        Next
    End Sub
End Class
