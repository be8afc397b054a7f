' Stand-in for FarPoint Spread (commercial, not available here): only the members this program uses.
' Enums named by the program's files; numeric values are this stand-in's own.

Namespace FarPoint.Win
    Public Enum VisualStyles
        Auto
        Off
        [False]
    End Enum

    Public Enum ComplexBorderSideStyle
        None = 0
        Thin = 1
        ThickLine = 2
        ThickDouble = 3
    End Enum
End Namespace

Namespace FarPoint.Win.Spread
    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum

    Public Enum CellVerticalAlignment
        General
        Top
        Center
        Bottom
    End Enum

    Public Enum OperationMode
        Normal
        [ReadOnly]
        RowMode
    End Enum

    Public Enum ScrollBarPolicy
        AsNeeded
        Never
    End Enum

    Public Enum TabStripPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum TabStripButtonPolicy
        AsNeeded
        Always
    End Enum

    Public Enum DragFillMode
        Normal
        Values
        Both
        AllFunctionality
    End Enum

    Public Enum GridLines
        Both
    End Enum

    Public Enum LegacyBehaviors
        None
    End Enum

    Public Enum ResetOption
        None
        Current
        All
    End Enum

    Public Enum PrintType
        All
    End Enum

    ''' <summary>Show prints the header; Inherit prints it when it is visible on the sheet.</summary>
    Public Enum PrintHeader
        Inherit
        Show
    End Enum

    Public Enum Centering
        None
        Horizontal
    End Enum

    ''' <summary>0 automatic, 1 portrait, 2 landscape (frmTongSYS casts these numbers).</summary>
    Public Enum PrintOrientation
        Auto = 0
        Portrait = 1
        Landscape = 2
    End Enum

    Public Enum NonEmptyItemFlag
        Data
    End Enum

    Public Enum DefaultSpreadSkins
        [Default]
        Office2016White
    End Enum
End Namespace

Namespace FarPoint.Win.Spread.Model
    ''' <summary>Which headers go into an export; CustomOnly writes only header text that was set.</summary>
    Public Enum IncludeHeaders
        None
        ColumnHeadersCustomOnly
        BothCustomOnly
    End Enum

    Public Enum MergePolicy
        None
        Always
    End Enum

    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

    Public Enum SelectionUnit
        Cell
        Row
    End Enum
End Namespace
