' Stand-in for the ChartFX chart control, which can't be had here: a ZedGraph control with the
' members that the report plug-in calls. Settings map onto ZedGraph where one line does it.
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports ZedGraph

Namespace ChartFX.WinForms
    Public Enum FileFormat
        Bitmap
    End Enum

    Public Class Chart
        Inherits ZedGraphControl
        Implements ISupportInitialize

        Public ReadOnly Property Titles As New ChartTitles(Me)
        Public ReadOnly Property PlotAreaMargin As New PlotAreaMargin()
        Public Property Palette As String
        Public ReadOnly Property AxisX As New ChartAxis(GraphPane.XAxis)
        Public ReadOnly Property AxisY As New ChartAxis(GraphPane.YAxis)
        Public ReadOnly Property AxisY2 As New ChartAxis(GraphPane.Y2Axis)
        Public ReadOnly Property LegendBox As New ChartLegend(Me)

        Public Sub New()
            ' Font sizes are points, as in ChartFX, not scaled with the chart's size.
            GraphPane.IsFontsScaled = False
        End Sub

        Public Sub UpdateSizeNow()
            AxisChange()
        End Sub

        ''' <summary>Writes the drawn chart, at the control's size, as a BMP file.</summary>
        Public Sub Export(format As FileFormat, fileName As String)
            Using image = GraphPane.GetImage(Width, Height, 96)
                image.Save(fileName, ImageFormat.Bmp)
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ChartTitles
        Private ReadOnly chart As Chart

        Public Sub New(chart As Chart)
            Me.chart = chart
        End Sub

        Public Sub Clear()
            chart.GraphPane.Title.IsVisible = False
        End Sub
    End Class

    Public Class PlotAreaMargin
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Class

    Public Class ChartAxis
        Private ReadOnly axis As Axis

        Public Sub New(axis As Axis)
            Me.axis = axis
        End Sub

        Public WriteOnly Property Font As Font
            Set(value As Font)
                axis.Scale.FontSpec.Size = value.SizeInPoints
                axis.Scale.FontSpec.IsBold = value.Bold
            End Set
        End Property

        Public WriteOnly Property LabelAngle As Integer
            Set(value As Integer)
                axis.Scale.FontSpec.Angle = value
            End Set
        End Property
    End Class

    Public Class ChartLegend
        Private ReadOnly chart As Chart

        Public Sub New(chart As Chart)
            Me.chart = chart
        End Sub

        Public WriteOnly Property Visible As Boolean
            Set(value As Boolean)
                chart.GraphPane.Legend.IsVisible = value
            End Set
        End Property
    End Class
End Namespace
