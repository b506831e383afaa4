' Stands in for the DotNetBar enums (DevComponents.DotNetBar, DevComponents.Editors, DevComponents.Editors.DateTimeAdv):
' only the values the forms use, plus the zero value a few need as their unset default.
Namespace DevComponents.DotNetBar

    Public Enum eCornerType
        Square
    End Enum

    Public Enum eDotNetBarStyle
        Office2007
        Metro
        StyleManagerControlled
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    Public Enum eBorderType
        None
        SingleLine
        Sunken
    End Enum

    Public Enum eColorSchemePart
        None
        BarBackground
        BarBackground2
        BarDockedBorder
        ItemPressedBackground
        ItemPressedBackground2
        ItemText
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum

    Public Enum eShortcut
        AltDown
        AltDownArrow
    End Enum

    Public Enum eButtonColor
        Office2007WithBackground
        BlueOrb
        BlueWithBackground
        MagentaWithBackground
        Orange
        OrangeWithBackground
    End Enum

    Public Enum eCheckBoxStyle
        CheckBox
        RadioButton
    End Enum

    <Flags>
    Public Enum eBorderSide
        None = 0
        Left = 1
        Right = 2
        Top = 4
        Bottom = 8
    End Enum

    Public Enum eTabLayoutType
        FixedWithNavigationBox
        SingleLine
    End Enum

    Public Enum eTabStripStyle
        Office2007Document
        Office2010Backstage
    End Enum

    Public Enum eDockSide
        Top
    End Enum

End Namespace

Namespace DevComponents.Editors

    Public Enum eHorizontalAlignment
        Left
        Center
    End Enum

    ' Same numbers as the WinForms DateTimePickerFormat the input passes them to.
    Public Enum eDateTimePickerFormat
        ''' <summary>
        ''' Unlike DotNetBar's enum, Short and Long have no names here. DateTimeInput therefore
        ''' keeps the WinForms Short format as the bare value 2 for its default.
        ''' </summary>
        Time = 4
        Custom = 8
    End Enum

End Namespace

Namespace DevComponents.Editors.DateTimeAdv

    Public Enum eTimeSelectorType
        ComboBox
        TouchStyle
    End Enum

    Public Enum eTimeSelectorFormat
        ShortTime
        Time24H
    End Enum

End Namespace
