' Names the program imports from this library with nothing in them used.
Namespace ConvenientLib

    Public NotInheritable Class ConvUtil
    End Class

    Public NotInheritable Class ConvenientMath
    End Class

    Public NotInheritable Class Extensions
    End Class

    Public NotInheritable Class PelnodexException
    End Class

    Public NotInheritable Class clsConvenient
    End Class

    Public NotInheritable Class clsConvenientSpd
    End Class

    Public NotInheritable Class clsConvenient_Cs
    End Class

    Public NotInheritable Class convenientUtils
    End Class

End Namespace
