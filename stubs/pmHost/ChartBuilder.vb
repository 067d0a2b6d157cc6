' Stand-in for the host program's chart builder, which can't be had here: it titles the chart with
' the chart type and draws the monthly PctChange of the analysis on the ChartFX stand-in.
Imports ZedGraph

Namespace pmCharts
    Public Class pmChart
        Public Enum pexChartType
            PERFORMANCE_DETAILS_BAR_STACKED_PERCENT_3D
            CAPITAL_GROWTH_LINE
            COMBINED_CHART_VAMI_AND_WEEKLY_DRAWDOWN
        End Enum
    End Class

    Public Class ChartBuilder
        Private ReadOnly chart As ChartFX.WinForms.Chart
        Private ReadOnly dsp As pmDataSetProviders.dspAnalysis

        Public Sub New(chart As ChartFX.WinForms.Chart, dsp As pmDataSetProviders.dspAnalysis)
            Me.chart = chart
            Me.dsp = dsp
        End Sub

        ''' <summary>
        ''' Bars of the monthly percent change, or a line of the capital (growth) or of 1000
        ''' (VAMI) compounded month by month.
        ''' </summary>
        Public Sub DrawChart(type As pmChart.pexChartType)
            Dim pane As GraphPane = chart.GraphPane
            Dim months = dsp.MonthlyData
            Dim x = months.Select(Function(m) New XDate(m.StartDate).XLDate).ToArray()
            pane.CurveList.Clear()
            pane.Title.Text = type.ToString()
            pane.Title.IsVisible = True
            pane.XAxis.Title.IsVisible = False
            pane.YAxis.Title.IsVisible = False
            pane.XAxis.Type = AxisType.DateAsOrdinal
            pane.XAxis.Scale.Format = "MM/yy"
            If type = pmChart.pexChartType.PERFORMANCE_DETAILS_BAR_STACKED_PERCENT_3D Then
                pane.AddBar("", x, months.Select(Function(m) m.PctChange * 100).ToArray(), Color.SteelBlue)
            Else
                Dim value As Double = If(type = pmChart.pexChartType.CAPITAL_GROWTH_LINE, dsp.InitialCapital, 1000)
                Dim y(months.Count - 1) As Double
                For i = 0 To months.Count - 1
                    value *= 1 + months(i).PctChange
                    y(i) = value
                Next
                pane.AddCurve("", x, y, Color.SteelBlue, SymbolType.None)
            End If
            chart.AxisChange()
        End Sub
    End Class
End Namespace
