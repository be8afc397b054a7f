' Checks that DataReaderEx.SetProperties copies the reader's current row into an object's
' properties, matching each column to a property by the part after the fv_ prefix.
Imports System.Data
Imports ConvenientLib.Common.Sqls
Imports Xunit

Public Class DataReaderExTests

    Public Class Row
        Public Property Code As String
        Public Property Myung As String
        Public Property Count As Integer
    End Class

    <Fact>
    Public Sub ColumnsFillPropertiesWithoutPrefix()
        Dim t As New DataTable
        t.Columns.Add("fv_code", GetType(String))
        t.Columns.Add("FV_MYUNG", GetType(String))
        ' A Long column feeds an Integer property, and fv_unknown has no matching property, which
        ' the call is expected to pass over without throwing.
        t.Columns.Add("fv_count", GetType(Long))
        t.Columns.Add("fv_unknown", GetType(String))
        t.Rows.Add("A01", DBNull.Value, 7L, "x")

        Dim r As New Row With {.Myung = "kept"}
        Using dr = t.CreateDataReader()
            ' Read moves to the single row before SetProperties runs.
            dr.Read()
            DataReaderEx.SetProperties(r, dr)
        End Using

        Assert.Equal("A01", r.Code)
        Assert.Equal("kept", r.Myung)   ' NULL leaves the property as it was
        Assert.Equal(7, r.Count)        ' converted to the property's type
    End Sub

End Class
