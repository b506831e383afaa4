' Stands in for DevComponents.DotNetBar.OfficeForm, the Office-styled window every module form derives from: a plain Form.
Namespace DevComponents.DotNetBar

    Public Class OfficeForm
        Inherits Form

        Public Property EnableGlass As Boolean = True
    End Class

End Namespace
