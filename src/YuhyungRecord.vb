' Holds per-category tallies and rebuilds an array of them so callers index categories 1 to 7 and
' sub-counts 1 to 16; slot 0 of each stays default.
Namespace lanraLio
Public Structure YuhyungRecord
    Dim Yuhyung As String
    Dim Row As Long
    Dim jjCount As Long     ' 명별 미혼남
    Dim jdCount As Long     ' 명별 미혼녀
    Dim jnCount As Long     ' 명별 기혼남
    Dim snCount As Long     ' 명별 사별남
    Dim sdCount As Long     ' 명별 사별녀
    Dim chojaeCount() As Long    ' 세별 등록수
    Public Shared Sub InitArray(ByRef ycR() As YuhyungRecord)
        ' Drops all earlier records; Preserve below then grows the array slot by slot.
        ReDim ycR(0)
        for i as Long= 1 to 7
            ReDim Preserve ycR(i)
            With ycR(i)
                .Yuhyung = 0
                .Row = 0
                .jjCount = 0
                .jnCount = 0
                .snCount = 0
                .sdCount = 0
                For j As Long = 1 To 16
                    ReDim Preserve .chojaeCount(j)
                    .chojaeCount(j) = 0
                Next
            End With
        Next
    End Sub
End Structure
End Namespace
