' Stand-in for the host program's data providers, which can't be had here: no analytics, only
' the values of one analysis file (a DataSet XML file, numbers and dates written invariantly).
Imports pmReports.ReportPeriodic
Imports pmStruct.pmData

Namespace pmDataSetProviders
    Public Class dspAnalysis
        Private ReadOnly ds As New DataSet()

        Public Sub New(fileName As String)
            ds.ReadXml(fileName)
        End Sub

        Public Function SettingStrValue(name As String) As String
            Return Value(name)
        End Function

        Public Function GetInfoValue(name As String) As String
            Return Value(name)
        End Function

        Public ReadOnly Property InitialCapital As Double
            Get
                Return Number(Value("InitialCapital"))
            End Get
        End Property

        Public ReadOnly Property TotalReturn As Double
            Get
                Return Number(Value("TotalReturn"))
            End Get
        End Property

        Public Function PeriodicResult(type As PeriodResultType) As Double
            Return Number(Value(type.ToString()))
        End Function

        Public Function PeriodicRUDDResult(type As PeriodRUDDResultType) As Double
            Return Number(Value(type.ToString()))
        End Function

        Public Function PeriodicRUDDDateResult(type As PeriodRUDDResultType) As Date
            Return Date.Parse(Value(type.ToString()), CultureInfo.InvariantCulture)
        End Function

        ''' <summary>The file holds the span as a number of days.</summary>
        Public Function PeriodicRUDDTimeSpan(type As PeriodRUDDResultType) As TimeSpan
            Return TimeSpan.FromDays(Number(Value(type.ToString())))
        End Function

        Public ReadOnly Property MonthlyData As List(Of EquityPeriod)
            Get
                Return Periods("Month")
            End Get
        End Property

        Public ReadOnly Property AnnualData As List(Of EquityPeriod)
            Get
                Return Periods("Year")
            End Get
        End Property

        ''' <summary>Nothing when the file has no TradeResult table; else its first row.</summary>
        Public ReadOnly Property TradeResults As List(Of TradeResultRecord)
            Get
                If Not ds.Tables.Contains("TradeResult") Then Return Nothing
                Dim row As DataRow = ds.Tables("TradeResult").Rows(0)
                Dim record As New TradeResultRecord()
                For Each field In GetType(TradeResultRecord).GetFields()
                    field.SetValue(record, Convert.ChangeType(row(field.Name), field.FieldType, CultureInfo.InvariantCulture))
                Next
                Return New List(Of TradeResultRecord) From {record}
            End Get
        End Property

        Public ReadOnly Property TradeTable As DataTable
            Get
                Dim trades As New DataTable("Trade")
                trades.Columns.Add("Quantity", GetType(Double))
                For Each row As DataRow In Table("Trade").Rows
                    trades.Rows.Add(Number(row("Quantity")))
                Next
                Return trades
            End Get
        End Property

        Private Function Periods(name As String) As List(Of EquityPeriod)
            Return Table(name).Rows.Cast(Of DataRow)().Select(Function(row) New EquityPeriod With {
                .StartDate = Date.Parse(row("StartDate"), CultureInfo.InvariantCulture),
                .PctChange = Number(row("PctChange"))}).ToList()
        End Function

        Private Function Value(name As String) As String
            For Each row As DataRow In Table("Value").Rows
                If row("Name") = name Then Return row("Value")
            Next
            Throw New KeyNotFoundException("The analysis file has no value " & name & ".")
        End Function

        Private Function Table(name As String) As DataTable
            If Not ds.Tables.Contains(name) Then Throw New KeyNotFoundException("The analysis file has no table " & name & ".")
            Return ds.Tables(name)
        End Function

        Private Shared Function Number(text As String) As Double
            Return Double.Parse(text, CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Class dspDirectoryMapper
        Public Shared ReadOnly Property Instance As New dspDirectoryMapper()

        ''' <summary>The temp folder, with its trailing separator.</summary>
        Public ReadOnly Property TempDir As String = IO.Path.GetTempPath()
    End Class
End Namespace
