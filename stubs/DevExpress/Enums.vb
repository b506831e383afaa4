' Stands in for the DevExpress.XtraEditors enums the forms use (border style, check box style, image-to-text alignment).
Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default]
        NoBorder
    End Enum

    Public Enum CheckBoxStyle
        [Default]
        SvgCheckBox1
    End Enum

End Namespace

Namespace DevExpress.XtraEditors

    Public Enum ImageAlignToText
        None
        LeftCenter
    End Enum

End Namespace
