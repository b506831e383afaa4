' Stands in for the enums of FarPoint Spread (FarPoint.Win, FarPoint.Win.Spread, .Model, .CellType) and InputMan's WrapMode.
Namespace FarPoint.Win
    Public Enum VisualStyles
        Auto
        [On]
        Off
    End Enum

    Public Enum RenderStyle
        Normal
        Stretch
        Tile
        StretchAndScale
        Proportional
    End Enum

    Public Enum HorizontalAlignment
        Left
        Center
        Right
    End Enum

    Public Enum VerticalAlignment
        Top
        Center
        Bottom
    End Enum

    Public Enum ButtonAlign
        Right
        Left
    End Enum

    Public Enum VerticalScrollMode
        ScrollBar
        Row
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
        SingleSelect
        MultiSelect
        ExtendedSelect
    End Enum

    Public Enum ScrollBarPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum LegacyBehaviors
        None
    End Enum

    Public Enum VerticalPosition
        Nearest
        Top
        Center
        Bottom
    End Enum

    Public Enum HorizontalPosition
        Nearest
        Left
        Center
        Right
    End Enum

    Public Enum TabStripPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum TabStripButtonPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum NonEmptyItemFlag
        Data
    End Enum

    Public Enum TextTipPolicy
        Off
        Floating
        Fixed
    End Enum

    Public Enum GridLineType
        None
        Flat
    End Enum

    Public Enum Centering
        None
        Horizontal
        Vertical
        Both
    End Enum

    Public Enum BorderCollapse
        Separate
        Collapse
    End Enum

    Public Enum PrintOrientation
        Auto
        Portrait
        Landscape
    End Enum

    Public Enum PrintType
        All
    End Enum

    Public Enum PrintHeader
        Inherit
        Show
        Hide
    End Enum

    Public Enum ResetOption
        None
        All
    End Enum
End Namespace

Namespace FarPoint.Win.Spread.Model
    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

    Public Enum SelectionUnit
        Cell
        Row
        Column
    End Enum

    Public Enum SelectionPolicy
        [Single]
        Range
        MultiRange
    End Enum
End Namespace

Namespace FarPoint.Win.Spread.CellType
    Public Enum DateTimeFormat
        ShortDate
        LongDate
        TimeOnly
        ShortDateWithTime
        UserDefined
    End Enum
End Namespace

Namespace GrapeCity.Win.Spread.InputMan.CellType
    Public Enum WrapMode
        NoWrap
        WordWrap
        CharWrap
    End Enum
End Namespace
