Namespace pelnodexModels

    ''' <summary>One row of the outpatient work table (we_* columns).</summary>
    Public Class WeJinListModel
        Public Property Ymd As String
        Public Property Chart As String
        Public Property Yuhyung As String
        Public Property Jinchal As String
        Public Property Chojae As String
        Public Property Gongsang As String
        ''' <summary>Reception count ("0" when none).</summary>
        Public Property Jd As String
        ''' <summary>Payment count ("0" when none).</summary>
        Public Property Sn As String
        ''' <summary>Treatment count ("0" when none).</summary>
        Public Property Jr As String
        Public Property Jdtime As String
        Public Property Sntime As String
        Public Property Jrtime As String
        Public Property License1 As String
        Public Property License2 As String
        Public Property License3 As String
    End Class

    ''' <summary>A treatment or drug code with its name (jy_yscode, jy_myung).</summary>
    Public Class TreatmentItem
        Public Property Yscode As String
        Public Property Myung As String
    End Class

    ''' <summary>A supplier (gm_code, gm_myung).</summary>
    Public Class Gm
        Public Property Code As String
        Public Property Myung As String
    End Class

    ' Imported by the program, nothing in them used.
    Public NotInheritable Class stats
    End Class

    Public NotInheritable Class slip
    End Class

    Public NotInheritable Class reserved
    End Class

    Public NotInheritable Class relation
    End Class

    Public NotInheritable Class patient
    End Class

    Public NotInheritable Class order
    End Class

    Public NotInheritable Class Models
    End Class

    Public NotInheritable Class modModels
    End Class

    Public NotInheritable Class misu
    End Class

    Public NotInheritable Class lease
    End Class

    Public NotInheritable Class bill
    End Class

    Public NotInheritable Class StatSQL
    End Class

    Public NotInheritable Class DataModel
    End Class

    Public NotInheritable Class CodeInfo
        Public NotInheritable Class TO21
        End Class
    End Class

End Namespace
