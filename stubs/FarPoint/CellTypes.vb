' Stand-in for FarPoint Spread (commercial, not available here): only the members this program uses.
' Cell types: how a cell shows its value (text, wrapped text, check box).

Namespace FarPoint.Win.Spread.CellType
    Public MustInherit Class BaseCellType
    End Class

    Public Class EditBaseCellType
        Inherits BaseCellType
        ''' <summary>Appearance only.</summary>
        Public Property TextAdjustmentSpacing As Integer
    End Class

    ''' <summary>Text; Multiline wraps it inside the cell, ReadOnly keeps it from being edited.</summary>
    Public Class TextCellType
        Inherits EditBaseCellType
        Public Property Multiline As Boolean
        Public Property [ReadOnly] As Boolean
    End Class

    ''' <summary>A check box: a true value (True, non-zero number) shows ticked; a click toggles it.</summary>
    Public Class CheckBoxCellType
        Inherits BaseCellType
    End Class

    Public Class GeneralCellType
        Inherits BaseCellType
    End Class
End Namespace
