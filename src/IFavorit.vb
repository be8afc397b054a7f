' Declares a contract with seven parameterless events, four read-write string properties, a
' read-only flag, a focus method and two Spread sheet views.
Namespace lanraLio
Public Interface IFavorit
    Event OnYsSearched()
    Event OnYsSearchEntered()
    Event OnSaupChanged()
    Event OnSave()
    Event OnDelete()
    Event OnCancel()
    Event OnCodeSearched()

    Property Saup As String
    Property Code As String
    Property Myung As String
    Property YsCode As String

    ReadOnly Property Hanbang() As Boolean

    Sub FocusYsCode()

    ''' <summary>
    ''' Both sheet properties are read-only, so callers can change the returned SheetView but cannot
    ''' assign a different one.
    ''' </summary>
    ReadOnly Property MainSheet() As FarPoint.Win.Spread.SheetView
    ReadOnly Property SvSub() As FarPoint.Win.Spread.SheetView

End Interface
End Namespace
