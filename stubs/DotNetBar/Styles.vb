' Stands in for the DotNetBar style objects (ElementStyle, ItemStyle, colour scheme parts, colour blends,
' shape descriptors) that the designers fill in; the controls read them back when they paint.
Imports System.Drawing.Drawing2D

Namespace DevComponents.DotNetBar

    Friend Module SchemeColors
        ' The colour each scheme part takes when no explicit colour is given.
        Function Resolve(c As Color, part As eColorSchemePart) As Color
            If Not c.IsEmpty Then Return c
            ' Scheme parts resolve to these fixed colours, not to the active DotNetBar colour
            ' table, so switching style or scheme changes nothing here, and any part not listed
            ' gives Color.Empty.
            Select Case part
                Case eColorSchemePart.PanelBackground, eColorSchemePart.BarBackground
                    Return Color.FromArgb(221, 231, 238)
                Case eColorSchemePart.PanelBackground2, eColorSchemePart.BarBackground2
                    Return Color.FromArgb(199, 211, 222)
                Case eColorSchemePart.PanelBorder, eColorSchemePart.BarDockedBorder
                    Return Color.FromArgb(101, 147, 207)
                Case eColorSchemePart.PanelText, eColorSchemePart.ItemText
                    Return SystemColors.ControlText
                Case eColorSchemePart.ItemPressedBackground, eColorSchemePart.ItemPressedBackground2
                    Return Color.FromArgb(251, 140, 60)
            End Select
            Return Color.Empty
        End Function
    End Module

    ' Background, border and text settings of a bordered element (labels, check boxes, text boxes, calendars).
    Public Class ElementStyle
        Public Property CornerType As eCornerType
        Public Property [Class] As String = ""
        Public Property BackColor2 As Color
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BorderColorSchemePart As eColorSchemePart
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderTopWidth As Integer
        Public Property BorderBottomWidth As Integer

        ' Draws the solid borders set on this style along the edges of r.
        Friend Sub PaintBorders(g As Graphics, r As Rectangle)
            ' Only BorderColorSchemePart sets the colour, and CornerType, BorderTopColorSchemePart
            ' and the back colours are never read, so every side shares one colour and corners
            ' stay square, whereas DotNetBar can round them and colour the top edge apart.
            Dim c = SchemeColors.Resolve(Color.Empty, BorderColorSchemePart)
            If c.IsEmpty Then c = SystemColors.ControlText
            Edge(g, c, BorderLeft, BorderLeftWidth, r.Left, r.Top, r.Left, r.Bottom - 1)
            Edge(g, c, BorderRight, BorderRightWidth, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
            Edge(g, c, BorderTop, BorderTopWidth, r.Left, r.Top, r.Right - 1, r.Top)
            Edge(g, c, BorderBottom, BorderBottomWidth, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
        End Sub

        Private Shared Sub Edge(g As Graphics, c As Color, t As eStyleBorderType, w As Integer, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
            ' Any border type but Solid draws nothing in this stub, while DotNetBar also draws its
            ' other border types.
            If t <> eStyleBorderType.Solid OrElse w <= 0 Then Return
            Using p As New Pen(c, w)
                g.DrawLine(p, x1, y1, x2, y2)
            End Using
        End Sub
    End Class

    ' A colour given either directly or as a part of the colour scheme.
    Public Class ItemStyleColor
        Public Property Color As Color
        Public Property ColorSchemePart As eColorSchemePart

        Friend ReadOnly Property Value As Color
            Get
                Return SchemeColors.Resolve(Color, ColorSchemePart)
            End Get
        End Property
    End Class

    ' Look of a PanelEx or TabControlPanel: gradient back colours, border, and how the panel text is drawn.
    Public Class ItemStyle
        Public ReadOnly Property BackColor1 As New ItemStyleColor
        Public ReadOnly Property BackColor2 As New ItemStyleColor
        Public ReadOnly Property BorderColor As New ItemStyleColor
        Public ReadOnly Property ForeColor As New ItemStyleColor
        Public Property GradientAngle As Integer
        Public Property Alignment As StringAlignment = StringAlignment.Near
        Public Property LineAlignment As StringAlignment = StringAlignment.Center
        Public Property Border As eBorderType
        Public Property BorderDashStyle As DashStyle = DashStyle.Solid
        Public Property BorderSide As eBorderSide = eBorderSide.Left Or eBorderSide.Right Or eBorderSide.Top Or eBorderSide.Bottom
        Public Property Font As Font
        Public Property MarginLeft As Integer
        Public Property MarginTop As Integer

        ' Paints the background, border and (when given) the text of control c.
        Friend Sub Paint(g As Graphics, c As Control, text As String)
            Dim r = c.ClientRectangle
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Dim c1 = BackColor1.Value, c2 = BackColor2.Value
            If c1.IsEmpty Then c1 = c.BackColor
            If c2.IsEmpty Then c2 = c1
            ' Only an angle of exactly 90 gives a vertical gradient; every other angle, 45
            ' included, paints left to right, unlike DotNetBar, which uses the angle as given.
            Using b As New LinearGradientBrush(r, c1, c2, If(GradientAngle = 90, LinearGradientMode.Vertical, LinearGradientMode.Horizontal))
                g.FillRectangle(b, r)
            End Using
            If Border <> eBorderType.None Then
                Dim bc = BorderColor.Value
                If bc.IsEmpty Then bc = SystemColors.ControlDark
                If Border = eBorderType.Sunken Then
                    ControlPaint.DrawBorder3D(g, r, Border3DStyle.SunkenOuter)
                Else
                    Using p As New Pen(bc) With {.DashStyle = BorderDashStyle}
                        If BorderSide.HasFlag(eBorderSide.Left) Then g.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom - 1)
                        If BorderSide.HasFlag(eBorderSide.Right) Then g.DrawLine(p, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
                        If BorderSide.HasFlag(eBorderSide.Top) Then g.DrawLine(p, r.Left, r.Top, r.Right - 1, r.Top)
                        If BorderSide.HasFlag(eBorderSide.Bottom) Then g.DrawLine(p, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
                    End Using
                End If
            End If
            If String.IsNullOrEmpty(text) Then Return
            Dim fc = ForeColor.Value
            If fc.IsEmpty Then fc = c.ForeColor
            r = New Rectangle(r.X + MarginLeft, r.Y + MarginTop, r.Width - MarginLeft, r.Height - MarginTop)
            Using b As New SolidBrush(fc), sf As New StringFormat With {.Alignment = Alignment, .LineAlignment = LineAlignment}
                g.DrawString(text, If(Font, c.Font), b, r, sf)
            End Using
        End Sub
    End Class

    ' One stop of a tab background gradient.
    Public Class BackgroundColorBlend
        Public Property Color As Color
        Public Property Position As Single

        Public Sub New()
        End Sub

        Public Sub New(color As Color, position As Single)
            Me.Color = color
            Me.Position = position
        End Sub
    End Class

    Public Class BackgroundColorBlendCollection
        Inherits List(Of BackgroundColorBlend)

        ' Fills r with the gradient of these stops (top to bottom), or with fallback when there are none.
        Friend Sub Fill(g As Graphics, r As Rectangle, fallback As Color)
            If Count < 2 Then
                Using b As New SolidBrush(If(Count = 1, Me(0).Color, fallback))
                    g.FillRectangle(b, r)
                End Using
                Return
            End If
            Using b As New LinearGradientBrush(r, Me(0).Color, Me(Count - 1).Color, 90.0F)
                b.InterpolationColors = New ColorBlend With {.Colors = Me.Select(Function(x) x.Color).ToArray(), .Positions = Me.Select(Function(x) x.Position).ToArray()}
                g.FillRectangle(b, r)
            End Using
        End Sub
    End Class

    ' Colours of a TabControl's tab strip.
    Public Class TabColorScheme
        Public Property TabBackground As Color
        Public Property TabBackground2 As Color
        Public ReadOnly Property TabItemBackgroundColorBlend As New BackgroundColorBlendCollection
        Public ReadOnly Property TabItemHotBackgroundColorBlend As New BackgroundColorBlendCollection
        Public ReadOnly Property TabItemSelectedBackgroundColorBlend As New BackgroundColorBlendCollection
    End Class

    ' Rounded-corner shape of a ButtonX.
    Public Class RoundRectangleShapeDescriptor
        Public ReadOnly Property CornerSize As Integer

        Public Sub New(cornerSize As Integer)
            Me.CornerSize = cornerSize
        End Sub
    End Class

End Namespace
