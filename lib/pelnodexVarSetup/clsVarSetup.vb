Namespace pelnodexVarSetup

    ''' <summary>Setup records shared with the host program.</summary>
    Public Class clsVarSetup

        ''' <summary>
        ''' The signed-in user. aSelect, aInsert and aDelete are "1" when the user may search/print,
        ''' enter and delete.
        ''' </summary>
        Public Structure userRecord
            Public ID As String
            Public Name As String
            Public aSelect As String
            Public aInsert As String
            Public aDelete As String
        End Structure

    End Class

End Namespace
