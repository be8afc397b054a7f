' Holds one record's fields, mostly as strings, with three separate license fields plus a license
' array. Clear resets every field so the structure can be reused.
Namespace lanraLio

Public Structure WeJinRecord
    Dim Auto As Double
    Dim Saup As String
    Dim Chart As String
    Dim Category As String
    Dim Jinchal As String
    Dim [Date] As String
    Dim FirstCount As String
    Dim SecondCount As String
    Dim ThirdCount As String
    Dim FourthCount As String
    Dim jdTime As String
    Dim snTime As String
    Dim jrTime As String
    Dim Chojae As String
    Dim Gongsang As String
    Dim saupKiho As String
    Dim saupMyung As String

    Dim License1 As String
    Dim License2 As String
    Dim License3 As String
    Dim Licenses() As String
    Sub Clear()
        Auto = 0
        Saup = "" : Chart = "" : Category = "" : Jinchal = "" : [Date] = ""
        ' Counts are kept as text, so they reset to the string "0" rather than to empty.
        FirstCount = "0" : SecondCount = "0" : ThirdCount = "0" : FourthCount = "0"
        jdTime = "" : snTime = "" : jrTime = ""
        Chojae = "" : Gongsang = "" : saupKiho = "" : saupMyung = ""
        License1 = "" : License2 = "" : License3 = "" : Licenses = Nothing
        ' Licenses was just set to Nothing, so this leaves a one-element array whose element is
        ' Nothing.
        ReDim Preserve Licenses(0)
    End Sub
End Structure
End Namespace
