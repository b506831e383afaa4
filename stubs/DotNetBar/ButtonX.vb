' Stands in for DevComponents.DotNetBar.ButtonX: a Button whose sub items drop down as a menu, either on any click
' (AutoExpandOnClick) or from the arrow part at its right edge.
Namespace DevComponents.DotNetBar

    Public Class ButtonX
        Inherits Button

        Private pressX As Integer

        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
        Public Property CustomColorName As String = ""
        ''' <summary>
        ''' Symbol, SymbolSize, SymbolColor, Shape, ColorTable and Style are only stored in this
        ''' stub and never painted. DotNetBar's ButtonX draws the symbol, shape and colour table
        ''' itself.
        ''' </summary>
        Public Property Symbol As String = ""
        Public Property SymbolSize As Single
        Public Property SymbolColor As Color
        Public Property EnableMarkup As Boolean = True
        Public Property Shape As RoundRectangleShapeDescriptor
        Public Property AutoExpandOnClick As Boolean
        Public Property SubItemsExpandWidth As Integer = 14
        Public ReadOnly Property SubItems As New SubItemsCollection

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            pressX = e.X
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            If SubItems.Count > 0 AndAlso (AutoExpandOnClick OrElse pressX >= Width - SubItemsExpandWidth) Then
                SubItems.CreateMenu().Show(Me, New Point(0, Height))
            Else
                MyBase.OnClick(e)
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If SubItems.Count = 0 OrElse SubItemsExpandWidth <= 0 Then Return
            Dim x = Width - SubItemsExpandWidth \ 2 - 1, y = Height \ 2
            Using b As New SolidBrush(ForeColor)
                e.Graphics.FillPolygon(b, {New Point(x - 3, y - 1), New Point(x + 4, y - 1), New Point(x, y + 3)})
            End Using
        End Sub
    End Class

End Namespace
