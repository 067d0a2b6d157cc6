''' <summary>The sample analysis, or a copy of it with some values changed.</summary>
Module Sample
    Function Analysis(Optional change As Action(Of DataSet) = Nothing) As dspAnalysis
        Dim ds As New DataSet()
        ds.ReadXml(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "analysis.xml"))
        ' The change is applied before writing, so dspAnalysis loads the altered data.
        change?.Invoke(ds)
        ' Each call writes its own temp file, so tests never share one analysis.
        Dim file = IO.Path.GetTempFileName()
        ds.WriteXml(file)
        Return New dspAnalysis(file)
    End Function

    Sub SetValue(ds As DataSet, name As String, value As String)
        ' Sets the Value of the first row whose Name matches. It throws if no row matches.
        ds.Tables("Value").Select("Name = '" & name & "'")(0)("Value") = value
    End Sub

    Sub SetTradeResult(ds As DataSet, name As String, value As String)
        ds.Tables("TradeResult").Rows(0)(name) = value
    End Sub
End Module
