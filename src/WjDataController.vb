' Fetches wj_chart and wj_juso for the given charts in one query and indexes the results by chart.
' Call SetDict before GetModel, because dict stays Nothing until then.
Namespace lanraLio
Public Class WjDataController
    Private ReadOnly chartArray As String()
    Private dict As Dictionary(Of String, cspModCommon.WjModel)

    Public Sub New(chartArray As String())
        Me.chartArray = chartArray
    End Sub

    Public Sub SetDict()
        ' Doubles backslashes and single quotes so each value stays inside its quoted SQL literal.
        Dim escapedCharts As String() = Me.chartArray.Select(Function(c) Replace(Replace(c, "\", "\\"), "'", "''")).ToArray()
        Dim models As List(Of cspModCommon.WjModel) =
                cspModCommon.WjData.GetList(Nothing, "wj_chart, wj_juso",
                                            $"AND wj_chart IN ('{Join(escapedCharts, "','")}') GROUP BY wj_chart", False)
        Me.dict = models.ToDictionary(Of String, cspModCommon.WjModel)(Function(x) x.chart, Function(x) x)
    End Sub

    Public Function GetModel(chart As String) As cspModCommon.WjModel
        Dim res As cspModCommon.WjModel = Nothing
        ' A chart with no loaded row leaves res as Nothing.
        Me.dict.TryGetValue(chart, res)
        Return res
    End Function
End Class
End Namespace
