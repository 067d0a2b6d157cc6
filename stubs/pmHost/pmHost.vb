' Stand-in for the host program's types, which can't be had here: the plug-in base class, the
' resource strings, the result types and the trade record that the report plug-in uses.

Namespace pmInterface
    Public MustInherit Class pmPDFReportBase
        Public MustOverride Sub buildReport(dsp As Object, ByRef rptCI As CultureInfo, ByRef uiCI As CultureInfo)
    End Class
End Namespace

Namespace pmResources.Properties
    Public Class Resources
        ' The names of the analysis settings that the report reads.
        Public Const STR_REPORT_START_DATE As String = "ReportStartDate"
        Public Const STR_REPORT_END_DATE As String = "ReportEndDate"
        Public Const STR_REPORT_PORTFOLIO_NAME As String = "ReportPortfolioName"
        Public Const STR_SHARPE_PERIOD As String = "SharpePeriod"
        Public Const STR_RISK_FREE_RATE As String = "RiskFreeRate"

        Public Const STR_REPORT_ERROR1 As String = "The report cannot be created from this analysis."
        Public Const STR_REPORT_RATE As String = "Rate"
        Public Const DISPLAY_CHART_TYPE_VAMI_AND_WEEKLY_DRAWDOWN As String = "VAMI and Weekly Drawdown"
    End Class
End Namespace

Namespace pmReports
    Public Class ReportPeriodic
        Public Enum PeriodResultType
            AnnualReturnPercent
            AnnualReturn
            MonthlyReturnPercent
            MonthlyReturn
            DailyReturnPercent
            DailyReturn
            AnnualStdDevPercent
            AnnualStdDev
            MonthlyStdDevPercent
            MonthlyStdDev
            DailyStdDevPercent
            DailyStdDev
            CompoundAnnualReturnPercent
            CompoundMonthlyReturnPercent
            MonthlyPercentProfit
            WeeklyPercentProfit
            DailyPercentProfit
            Best12MonthPercent
            Best12MonthAmount
            Worst12MonthPercent
            Worst12MonthAmount
            SharpeRatio
        End Enum

        Public Enum PeriodRUDDResultType
            DrawDownPercent
            pkToVal
            pkDateToValDate
            pkDateToVal
            pkDateToPkDate
        End Enum

        Public Class EquityPeriod
            Public StartDate As Date
            Public PctChange As Double
        End Class
    End Class
End Namespace

Namespace pmStruct.pmData
    Public Class TradeResultRecord
        Public NumTrades As Integer
        Public AverageTrade As Double
        Public AverageTradePercent As Double
        Public NumWinningTrades As Integer
        Public NumLosingTrades As Integer
        Public GrossProfit As Double
        Public GrossLoss As Double
        Public PercentProfitable As Double
        Public ProfitFactor As Double
    End Class
End Namespace
