''' <summary>
''' Builds a ReportSource from the sample analysis with one change applied and checks the first row
''' of the stat table or the rows of the return table. Ratios are traced from the stored inputs. For
''' example, RetPct is 500 / 10000 = 0.05, and AvgWinLoss is (1000 / 4) / (600 / 3) = 250 / 200 =
''' 1.25. Units traded add the long and short sizes, so 100 and -50 give 150. A zero capital, zero
''' units or a NaN Sharpe ratio leaves DBNull, not zero.
''' </summary>
Public Class ReportSourceTests
    ''' <summary>
    ''' Each call reads a fresh copy of the sample, so changes never leak between cases.
    ''' </summary>
    Private Shared Function StatRow(change As Action(Of DataSet)) As DataRow
        Return New ReportSource(Analysis(change)).getStatTable().Rows(0)
    End Function

    <Fact>
    Public Sub StatTableTakesTheReturnAsAFractionOfTheCapital()
        Assert.Equal(0.05, StatRow(Sub(ds)
                                       SetValue(ds, "TotalReturn", "500")
                                       SetValue(ds, "InitialCapital", "10000")
                                   End Sub)("RetPct"))
        Assert.Equal(DBNull.Value, StatRow(Sub(ds) SetValue(ds, "InitialCapital", "0"))("RetPct"))
    End Sub

    <Fact>
    Public Sub AverageWinOverAverageLossIsZeroWithoutWinnersOrLoss()
        Dim trades = Sub(ds As DataSet, winners As String, loss As String)
                         SetTradeResult(ds, "GrossProfit", "1000")
                         SetTradeResult(ds, "NumWinningTrades", winners)
                         SetTradeResult(ds, "GrossLoss", loss)
                         SetTradeResult(ds, "NumLosingTrades", "3")
                     End Sub
        Assert.Equal(1.25, StatRow(Sub(ds) trades(ds, "4", "-600"))("AvgWinLoss"))
        ' With no winners, or with a gross loss of zero, the ratio is 0.0, not an error or DBNull.
        Assert.Equal(0.0, StatRow(Sub(ds) trades(ds, "0", "-600"))("AvgWinLoss"))
        Assert.Equal(0.0, StatRow(Sub(ds) trades(ds, "4", "0"))("AvgWinLoss"))
    End Sub

    <Fact>
    Public Sub UnitsTradedSumLongAndShortAndStayEmptyAtZero()
        Dim quantities = Sub(ds As DataSet, values As String())
                             ' The existing trades are cleared so that only the listed sizes are
                             ' summed.
                             ds.Tables("Trade").Rows.Clear()
                             For Each value In values
                                 ds.Tables("Trade").Rows.Add(value)
                             Next
                         End Sub
        Assert.Equal(150.0, StatRow(Sub(ds) quantities(ds, {"100", "-50"}))("TotUnitTraded"))
        Assert.Equal(DBNull.Value, StatRow(Sub(ds) quantities(ds, {"0"}))("TotUnitTraded"))
    End Sub

    <Fact>
    Public Sub NaNSharpeRatioStaysEmpty()
        Assert.Equal(DBNull.Value, StatRow(Sub(ds) SetValue(ds, "SharpeRatio", "NaN"))("Sharpe"))
    End Sub

    <Fact>
    Public Sub AnalysisWithoutTradeResultsIsAReportError()
        Dim source As New ReportSource(Analysis(Sub(ds) ds.Tables.Remove("TradeResult")))
        ' A missing TradeResult table comes out as a plain Exception that carries the shared
        ' report error text.
        Dim e = Assert.Throws(Of Exception)(Function() source.getStatTable())
        Assert.Equal(pmResources.Properties.Resources.STR_REPORT_ERROR1, e.Message)
    End Sub

    <Fact>
    Public Sub ReturnTableHasARowAYearWithItsMonthsAndTotal()
        Dim rows = New ReportSource(Analysis()).getReturnTable().Rows
        ' The sample yields one row a year, in ascending order. The 2024 row has no value after
        ' June.
        Assert.Equal({2022, 2023, 2024}, rows.Cast(Of DataRow).Select(Function(row) CInt(row("YearName"))))
        Assert.Equal(0.0123, rows(0)("M1"))
        Assert.Equal(0.0065, rows(0)("M12"))
        Assert.Equal(0.0697, rows(0)("Y"))
        Assert.Equal(0.0162, rows(2)("M6"))
        Assert.Equal(DBNull.Value, rows(2)("M7"))
    End Sub
End Class
