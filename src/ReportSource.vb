' Builds two report tables from the analysis provider passed to the constructor: a single-row
' statistics table and a grid of returns with one row per year and one column per month.
' getStatTable fills each statistics cell from the provider's totals, periodic averages and
' deviations, drawdown figures and first trade-summary record. Cells for optional metrics that
' throw or yield nothing usable stay DBNull. A failure reading initial capital, or missing trade
' results, raises an exception carrying a resource message. getReturnTable walks the annual
' periods and, for each year, fills the month columns from the monthly periods whose start year
' matches.
Imports pmReports.ReportPeriodic
Imports pmResources.Properties

Public Class ReportSource
    ''' <summary>
    ''' Set only by the constructor, and every public method reads from it, so it must be assigned
    ''' before getStatTable or getReturnTable runs.
    ''' </summary>
    Dim dsp As pmDataSetProviders.dspAnalysis = Nothing
    Dim ds As DataSet = Nothing

    Public Sub New(ByVal analysis As pmDataSetProviders.dspAnalysis)
        dsp = analysis
    End Sub

    ''' <summary>
    ''' YearName holds the calendar year, M1 to M12 hold that year's monthly percent change keyed by
    ''' month number, and Y holds the annual change. getReturnTable builds column names as "M" plus
    ''' the month number, so renaming these columns breaks that lookup.
    ''' </summary>
    Private Function CreateReturnTable() As DataTable
        Dim table As New DataTable With {
            .TableName = "MonthlyReturnTable"
        }
        table.Columns.Add(New DataColumn("YearName", GetType(System.Int32)))
        table.Columns.Add(New DataColumn("M1", GetType(System.Double)))
        table.Columns.Add(New DataColumn("M2", GetType(System.Double)))
        table.Columns.Add(New DataColumn("M3", GetType(System.Double)))
        table.Columns.Add(New DataColumn("M4", GetType(System.Double)))
        table.Columns.Add(New DataColumn("M5", GetType(System.Double)))
        table.Columns.Add(New DataColumn("M6", GetType(System.Double)))
        table.Columns.Add(New DataColumn("M7", GetType(System.Double)))
        table.Columns.Add(New DataColumn("M8", GetType(System.Double)))
        table.Columns.Add(New DataColumn("M9", GetType(System.Double)))
        table.Columns.Add(New DataColumn("M10", GetType(System.Double)))
        table.Columns.Add(New DataColumn("M11", GetType(System.Double)))
        table.Columns.Add(New DataColumn("M12", GetType(System.Double)))
        table.Columns.Add(New DataColumn("Y", GetType(System.Double)))

        Return table
    End Function

    ''' <summary>
    ''' Column names must match the keys getStatTable writes, and any column it does not reach stays
    ''' DBNull. Only the two MaxDD date columns are DateTime; counts such as NumTrades are stored as
    ''' Double.
    ''' </summary>
    Public Function createStatTable() As DataTable
        Dim table As New DataTable With {
            .TableName = "Stat"
        }
        table.Columns.Add(New DataColumn("RetPct", GetType(System.Double)))
        table.Columns.Add(New DataColumn("RetAmt", GetType(System.Double)))
        table.Columns.Add(New DataColumn("AvgYPct", GetType(System.Double)))
        table.Columns.Add(New DataColumn("AvgYAmt", GetType(System.Double)))
        table.Columns.Add(New DataColumn("AvgMPct", GetType(System.Double)))
        table.Columns.Add(New DataColumn("AvgMAmt", GetType(System.Double)))
        table.Columns.Add(New DataColumn("AvgDPct", GetType(System.Double)))
        table.Columns.Add(New DataColumn("AvgDAmt", GetType(System.Double)))
        table.Columns.Add(New DataColumn("StdYPct", GetType(System.Double)))
        table.Columns.Add(New DataColumn("StdYAmt", GetType(System.Double)))
        table.Columns.Add(New DataColumn("StdMPct", GetType(System.Double)))
        table.Columns.Add(New DataColumn("StdMAmt", GetType(System.Double)))
        table.Columns.Add(New DataColumn("StdDPct", GetType(System.Double)))
        table.Columns.Add(New DataColumn("StdDAmt", GetType(System.Double)))
        table.Columns.Add(New DataColumn("CPARPct", GetType(System.Double)))
        table.Columns.Add(New DataColumn("CPMRPct", GetType(System.Double)))
        table.Columns.Add(New DataColumn("PctMProfit", GetType(System.Double)))
        table.Columns.Add(New DataColumn("PctWProfit", GetType(System.Double)))
        table.Columns.Add(New DataColumn("PctDProfit", GetType(System.Double)))
        table.Columns.Add(New DataColumn("Best12MPct", GetType(System.Double)))
        table.Columns.Add(New DataColumn("Best12MAmt", GetType(System.Double)))
        table.Columns.Add(New DataColumn("Worst12MPct", GetType(System.Double)))
        table.Columns.Add(New DataColumn("Worst12MAmt", GetType(System.Double)))
        table.Columns.Add(New DataColumn("Sharpe", GetType(System.Double)))
        table.Columns.Add(New DataColumn("MaxDDPct", GetType(System.Double)))
        table.Columns.Add(New DataColumn("MaxDDAmt", GetType(System.Double)))
        table.Columns.Add(New DataColumn("MaxDDDatePct", GetType(System.DateTime)))
        table.Columns.Add(New DataColumn("MaxDDDateAmt", GetType(System.DateTime)))
        table.Columns.Add(New DataColumn("LongestBtwPeaks", GetType(System.Double)))
        table.Columns.Add(New DataColumn("NumTrades", GetType(System.Double)))
        table.Columns.Add(New DataColumn("TotUnitTraded", GetType(System.Double)))
        table.Columns.Add(New DataColumn("AvgTrade", GetType(System.Double)))
        table.Columns.Add(New DataColumn("AvgTradePct", GetType(System.Double)))
        table.Columns.Add(New DataColumn("AvgWinLoss", GetType(System.Double)))
        table.Columns.Add(New DataColumn("PctPrftTrades", GetType(System.Double)))
        table.Columns.Add(New DataColumn("PrftFactor", GetType(System.Double)))

        Return table
    End Function

    Public Function getStatTable() As DataTable
        Dim table As DataTable = createStatTable()
        Dim row = table.NewRow
        ' iniCapt starts at 0, so a zero capital skips the RetPct division and leaves that cell
        ' DBNull.
        Dim iniCapt As Double = 0, totRet As Double
        Dim trade As List(Of pmStruct.pmData.TradeResultRecord)

        ' This is the first provider read, and any exception here is replaced by a resource
        ' message, so the original error detail is not passed on.
        Try
            iniCapt = dsp.InitialCapital
        Catch ex As Exception
            Throw New Exception(Resources.STR_REPORT_ERROR1)
        End Try


        totRet = dsp.TotalReturn
        ' RetPct is a fraction, not a percentage: a total return of 1500 on 10000 capital stores
        ' 0.15.
        If iniCapt <> 0 Then row("RetPct") = totRet / iniCapt
        row("RetAmt") = totRet
        row("AvgYPct") = dsp.PeriodicResult(PeriodResultType.AnnualReturnPercent)
        row("AvgYAmt") = dsp.PeriodicResult(PeriodResultType.AnnualReturn)
        row("AvgMPct") = dsp.PeriodicResult(PeriodResultType.MonthlyReturnPercent)
        row("AvgMAmt") = dsp.PeriodicResult(PeriodResultType.MonthlyReturn)
        row("AvgDPct") = dsp.PeriodicResult(PeriodResultType.DailyReturnPercent)
        row("AvgDAmt") = dsp.PeriodicResult(PeriodResultType.DailyReturn)

        row("StdYPct") = dsp.PeriodicResult(PeriodResultType.AnnualStdDevPercent)
        row("StdYAmt") = dsp.PeriodicResult(PeriodResultType.AnnualStdDev)
        row("StdMPct") = dsp.PeriodicResult(PeriodResultType.MonthlyStdDevPercent)
        row("StdMAmt") = dsp.PeriodicResult(PeriodResultType.MonthlyStdDev)
        row("StdDPct") = dsp.PeriodicResult(PeriodResultType.DailyStdDevPercent)
        row("StdDAmt") = dsp.PeriodicResult(PeriodResultType.DailyStdDev)

        row("CPARPct") = dsp.PeriodicResult(PeriodResultType.CompoundAnnualReturnPercent)
        row("CPMRPct") = dsp.PeriodicResult(PeriodResultType.CompoundMonthlyReturnPercent)

        row("PctMProfit") = dsp.PeriodicResult(PeriodResultType.MonthlyPercentProfit)
        row("PctWProfit") = dsp.PeriodicResult(PeriodResultType.WeeklyPercentProfit)
        row("PctDProfit") = dsp.PeriodicResult(PeriodResultType.DailyPercentProfit)


        ' Each 12-month extreme has its own Try, so one failing call leaves only that cell DBNull
        ' and the remaining metrics are still read.
        Try
            row("Best12MPct") = dsp.PeriodicResult(PeriodResultType.Best12MonthPercent)
        Catch

        End Try
        Try
            row("Best12MAmt") = dsp.PeriodicResult(PeriodResultType.Best12MonthAmount)
        Catch

        End Try
        Try
            row("Worst12MPct") = dsp.PeriodicResult(PeriodResultType.Worst12MonthPercent)
        Catch

        End Try
        Try
            row("Worst12MAmt") = dsp.PeriodicResult(PeriodResultType.Worst12MonthAmount)
        Catch

        End Try

        Try
            Dim sharpe As Double = dsp.PeriodicResult(PeriodResultType.SharpeRatio)
            ' A NaN ratio is not stored, so the cell stays DBNull rather than holding NaN.
            If Not Double.IsNaN(sharpe) Then row("Sharpe") = sharpe
        Catch

        End Try
        ' All drawdown fields share one Try: if a call throws, that field and every field after it
        ' stay DBNull, while fields already written are kept.
        Try


            row("MaxDDPct") = dsp.PeriodicRUDDResult(PeriodRUDDResultType.DrawDownPercent)
            row("MaxDDAmt") = dsp.PeriodicRUDDResult(PeriodRUDDResultType.pkToVal)
            row("MaxDDDatePct") = dsp.PeriodicRUDDDateResult(PeriodRUDDResultType.pkDateToValDate)
            row("MaxDDDateAmt") = dsp.PeriodicRUDDDateResult(PeriodRUDDResultType.pkDateToVal)
            ' Only the whole-day part of the peak-to-peak TimeSpan is kept; 10 days and 20 hours
            ' is stored as 10.
            row("LongestBtwPeaks") = dsp.PeriodicRUDDTimeSpan(PeriodRUDDResultType.pkDateToPkDate).Days

        Catch
        End Try

        trade = dsp.TradeResults


        ' Unlike the optional metrics above, missing trade results abort the whole table. All the
        ' trade figures come from the first record only.
        If trade Is Nothing Then
            Throw New Exception(Resources.STR_REPORT_ERROR1)
        Else
            row("NumTrades") = trade(0).NumTrades
            row("AvgTrade") = trade(0).AverageTrade
            ' The unit count is optional: an exception, or a zero total, leaves TotUnitTraded
            ' DBNull.
            Try
                Dim unitsTraded As Double = calculateNumUnitTraded()
                If unitsTraded <> 0 Then row("TotUnitTraded") = unitsTraded
            Catch ex As Exception

            End Try
            row("AvgTradePct") = trade(0).AverageTradePercent
            Dim AvrWinLoss As Double = 0
            ' Computes average win over average loss,
            ' (GrossProfit/NumWinningTrades)/(GrossLoss/NumLosingTrades), rearranged into one
            ' division. For example, a profit of 3000 over 6 wins and a loss of -1000 over 4
            ' losses gives |3000*4/(6*-1000)| = 2, meaning an average win of 500 against an
            ' average loss of 250. Zero winners or a zero gross loss skip the division and store
            ' 0.
            If trade(0).NumWinningTrades * trade(0).GrossLoss <> 0 Then
                AvrWinLoss = Math.Abs(trade(0).GrossProfit * trade(0).NumLosingTrades / (trade(0).NumWinningTrades * trade(0).GrossLoss))
            End If
            row("AvgWinLoss") = AvrWinLoss
            row("PctPrftTrades") = trade(0).PercentProfitable
            row("PrftFactor") = trade(0).ProfitFactor
        End If


        ' The row is added only after every field has been attempted, so a returned table always
        ' holds exactly one row.
        table.Rows.Add(row)

        Return table
    End Function

    ''' <summary>
    ''' Each annual period rescans the full monthly list. A month with no matching period leaves its
    ''' cell DBNull, and two monthly periods with the same year and month leave the later one's
    ''' value.
    ''' </summary>
    Public Function getReturnTable() As DataTable
        Dim table As DataTable = CreateReturnTable()
        Dim monthlyEquity As List(Of EquityPeriod) = dsp.MonthlyData
        Dim annualEquity As List(Of EquityPeriod) = dsp.AnnualData

        For mm As Integer = 0 To annualEquity.Count - 1
            Dim row As DataRow = table.NewRow
            ' Both annual and monthly periods are matched by the year of their StartDate, so a
            ' period that crosses a year boundary is filed under the year it starts in.
            Dim YearName As Integer = annualEquity(mm).StartDate.Year
            row("YearName") = YearName
            row("Y") = annualEquity(mm).PctChange

            For m As Integer = 0 To monthlyEquity.Count - 1
                If monthlyEquity(m).StartDate.Year = YearName Then
                    Dim monthNum As Integer = monthlyEquity(m).StartDate.Month
                    ' The month number selects the column directly: a period starting in month 3
                    ' writes "M3".
                    Dim colName As String = "M" & monthNum.ToString
                    row(colName) = monthlyEquity(m).PctChange
                End If
            Next
            table.Rows.Add(row)

        Next

        Return table
    End Function

    ''' <summary>
    ''' Sums absolute quantities so that negative and positive trades both add units: rows of 100
    ''' and -50 give 150. A Quantity value that cannot convert to Double throws, and getStatTable
    ''' catches this around its call.
    ''' </summary>
    Private Function calculateNumUnitTraded() As Double
        Dim tradeTable As DataTable = dsp.TradeTable
        Dim retVal As Double = 0
        Dim row As DataRow

        For Each row In tradeTable.Rows
            Dim quantity As Double = row("Quantity")
            retVal += Math.Abs(quantity)
        Next

        Return retVal
    End Function
End Class
