' Stands in for DevComponents.DotNetBar.PanelEx: a Panel painted from its ItemStyle (gradient, border sides, caption text).
Namespace DevComponents.DotNetBar

    Public Class PanelEx
        Inherits Panel
        Implements System.ComponentModel.ISupportInitialize

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property Style As New ItemStyle
        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        ''' <summary>
        ''' Never read here: a disabled panel keeps its Style colours, unlike DotNetBar, which
        ''' paints DisabledBackColor.
        ''' </summary>
        Public Property DisabledBackColor As Color

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            Style.Paint(e.Graphics, Me, Text)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub
    End Class

End Namespace
