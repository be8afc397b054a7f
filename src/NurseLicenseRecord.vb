' Holds a license string and its count; Initialize resets both to empty and zero.
Namespace lanraLio

Public Structure NurseLicenseRecord

    Dim License As String
    Dim Count As Integer

    Sub Initialize()
        License = "" : Count = 0
    End Sub

End Structure
End Namespace
