Namespace pelnodexModCommon

    ''' <summary>The option rows of table baselist (bl_gubun = group, bl_code = item) in the main database.</summary>
    Public Class clsBaseList

        ''' <summary>True when the option row (group, item) exists.</summary>
        Public Shared Function Exists(group As String, item As String) As Boolean
            Return modCommon.SeekRow(modCommon.myCon, "SELECT 1 FROM baselist WHERE bl_gubun = @p0 AND bl_code = @p1", group, item) IsNot Nothing
        End Function

        ''' <summary>The value of column (e.g. "bl_myung") in the option row (group, item); "" when there is no row.</summary>
        Public Shared Function Seeks(group As String, item As String, column As String) As String
            Dim dr As DataRow = modCommon.SeekRow(modCommon.myCon, "SELECT `" & column & "` FROM baselist WHERE bl_gubun = @p0 AND bl_code = @p1", group, item)
            Return If(dr Is Nothing, "", Trim(dr(0) & ""))
        End Function

    End Class

End Namespace
