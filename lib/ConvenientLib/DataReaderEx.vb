Imports System.Data
Imports System.Globalization
Imports System.Reflection

Namespace ConvenientLib.Common.Sqls

    Public Module DataReaderEx

        ''' <summary>
        ''' Copies the reader's current row into the writable properties of target. A column
        ''' fills the property named like the column without its prefix (fv_code fills Code), the
        ''' case ignored. Columns with no such property and NULL values are left out.
        ''' </summary>
        Public Sub SetProperties(ByVal target As Object, ByVal dr As IDataReader)
            Dim t As Type = target.GetType()
            For i As Integer = 0 To dr.FieldCount - 1
                Dim column As String = dr.GetName(i)
                Dim name As String = column.Substring(column.IndexOf("_"c) + 1)
                Dim prop As PropertyInfo = t.GetProperty(name, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                If prop Is Nothing OrElse Not prop.CanWrite Then Continue For

                Dim value As Object = dr.GetValue(i)
                If value Is Nothing OrElse value Is DBNull.Value Then Continue For
                If Not prop.PropertyType.IsInstanceOfType(value) Then
                    value = Convert.ChangeType(value, prop.PropertyType, CultureInfo.InvariantCulture)
                End If
                prop.SetValue(target, value, Nothing)
            Next
        End Sub

    End Module

End Namespace
