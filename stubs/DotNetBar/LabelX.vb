' Stands in for DevComponents.DotNetBar.LabelX: a Label with DotNetBar's text alignment pair and drawn border sides.
Namespace DevComponents.DotNetBar

    Public Class LabelX
        Inherits Label

        Private hAlign As StringAlignment = StringAlignment.Near
        Private vAlign As StringAlignment = StringAlignment.Center

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property SingleLineColor As Color
        ''' <summary>
        ''' Symbol and SymbolSize are only stored in this stub and never drawn, unlike DotNetBar's
        ''' LabelX, which paints the chosen symbol next to the text.
        ''' </summary>
        Public Property Symbol As String = ""
        Public Property SymbolSize As Single
        Public Property WordWrap As Boolean

        Public Sub New()
            BackColor = Color.Transparent
            TextAlign = ContentAlignment.MiddleLeft
        End Sub

        Public Property TextAlignment As StringAlignment
            Get
                Return hAlign
            End Get
            Set(value As StringAlignment)
                hAlign = value
                ApplyAlignment()
            End Set
        End Property

        Public Property TextLineAlignment As StringAlignment
            Get
                Return vAlign
            End Get
            Set(value As StringAlignment)
                vAlign = value
                ApplyAlignment()
            End Set
        End Property

        Public Property FontBold As Boolean
            Get
                Return Font.Bold
            End Get
            Set(value As Boolean)
                Font = New Font(Font, If(value, Font.Style Or FontStyle.Bold, Font.Style And Not FontStyle.Bold))
            End Set
        End Property

        ' ContentAlignment is laid out as rows (top, middle, bottom) of three bits (left, center, right).
        Private Sub ApplyAlignment()
            TextAlign = CType((1 << CInt(hAlign)) << (4 * CInt(vAlign)), ContentAlignment)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            BackgroundStyle.PaintBorders(e.Graphics, ClientRectangle)
        End Sub
    End Class

End Namespace
