' Stands in for FarPoint Spread's style, skin, scroll-bar, grid-line, border and picture objects
' (GrapeCity.Spreadsheet.Win.BaseStyleInfo, FarPoint.Win.Spread.StyleInfo, skins, FarPoint.Win.Picture, LineBorder).
Namespace GrapeCity.Spreadsheet.Win
    Public Class BaseStyleInfo
        Public Property Locked As Boolean
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
    End Class
End Namespace

Namespace FarPoint.Win
    Public Class Picture
        Public ReadOnly Property Image As Image
        Public ReadOnly Property Style As RenderStyle

        ''' <summary>
        ''' The stub keeps only the image and the render style and ignores the transparency colour,
        ''' the tolerance and both alignments, whereas Spread's Picture uses them when it draws the
        ''' image.
        ''' </summary>
        Public Sub New(image As Image, style As RenderStyle, transparencyColor As Color, transparencyTolerance As Integer, alignH As HorizontalAlignment, alignV As VerticalAlignment)
            Me.Image = image
            Me.Style = style
        End Sub
    End Class

    ''' <summary>A cell border: the sides drawn, in one colour and thickness.</summary>
    Public Class LineBorder
        Public Property Color As Color = Color.Black
        Public Property Thickness As Integer = 1
        Public Property Left As Boolean = True
        Public Property Top As Boolean = True
        Public Property Right As Boolean = True
        Public Property Bottom As Boolean = True

        Public Sub New(color As Color, thickness As Integer, left As Boolean, top As Boolean, right As Boolean, bottom As Boolean)
            Me.Color = color
            Me.Thickness = thickness
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub
    End Class
End Namespace

Namespace FarPoint.Win.Spread
    Public Class StyleInfo
        Inherits GrapeCity.Spreadsheet.Win.BaseStyleInfo
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property Parent As String
        Public Property VisualStyles As FarPoint.Win.VisualStyles
        Public Property Font As Font
    End Class

    Public Class NamedStyleCollection
        Inherits List(Of StyleInfo)
    End Class

    ''' <summary>
    ''' This stub skin carries only a name, a header back colour and a grid-line colour, which
    ''' DefaultSpreadSkins fixes. Spread's SpreadSkin holds many more appearance settings and can
    ''' apply them to a spread.
    ''' </summary>
    Public Class SpreadSkin
        Public ReadOnly Property Name As String
        Public ReadOnly Property HeaderBackColor As Color
        Public ReadOnly Property GridLineColor As Color

        Friend Sub New(name As String, header As Color, grid As Color)
            Me.Name = name
            HeaderBackColor = header
            GridLineColor = grid
        End Sub
    End Class

    Public NotInheritable Class DefaultSpreadSkins
        Public Shared ReadOnly Property Office2016White As New SpreadSkin("Office2016White", Color.FromArgb(255, 255, 255), Color.FromArgb(212, 212, 212))
        Public Shared ReadOnly Property Office2016Colorful As New SpreadSkin("Office2016Colorful", Color.FromArgb(230, 230, 230), Color.FromArgb(212, 212, 212))
    End Class

    Public Class SheetSkin
        Public ReadOnly Property Name As String
        Friend Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public NotInheritable Class DefaultSkins
        Public Shared ReadOnly Property [Default] As New SheetSkin("Default")
    End Class

    Public Class FlatScrollBarRenderer
        Public Property BackColor As Color
        Public Property ArrowColor As Color
        Public Property TrackBarBackColor As Color
        Public Property BorderActiveColor As Color
    End Class

    Public Class FpScrollBarButtonCollection
        Public ReadOnly Property Buttons As String()
        Public Sub New(buttons As String)
            Me.Buttons = buttons.Split(","c)
        End Sub
    End Class

    ''' <summary>The settings of one of the spread's scroll bars (the bar itself is a WinForms scroll bar).</summary>
    Public Class SpreadScrollBar
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Name As String
        Public Property Renderer As FlatScrollBarRenderer
    End Class

    Public Class SpreadTabStrip
        Public Property ButtonPolicy As TabStripButtonPolicy
    End Class

    Public Class GridLine
        Public ReadOnly Property Type As GridLineType
        Public ReadOnly Property Color As Color = Color.FromArgb(212, 212, 212)

        Public Sub New(type As GridLineType)
            Me.Type = type
        End Sub

        Public Sub New(type As GridLineType, color As Color)
            Me.Type = type
            Me.Color = color
        End Sub
    End Class
End Namespace
