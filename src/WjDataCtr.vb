' Abstract base that stores the given chart values for derived classes.
Namespace lanraLio
Public MustInherit Class WjDataCtr
    Protected ReadOnly chartArray As String()

    Public Sub New(chartArray As String())
        Me.chartArray = chartArray
    End Sub
End Class
End Namespace
