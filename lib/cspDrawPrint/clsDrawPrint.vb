Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Namespace cspDrawPrint

    ''' <summary>
    ''' Draws a printed page on a grid: Set_Position divides the page into columns × rows, and the
    ''' drawing calls take grid units.
    ''' </summary>
    Public Class clsDrawPrint
        Private g As Graphics
        Private ox As Single, oy As Single, cw As Single, rh As Single
        Private curFont As New Font("굴림", 10)
        Private curPen As New Pen(Brushes.Black, 1)

        Public Sub Set_Position(ByVal e As PrintPageEventArgs, ByVal columns As Integer, ByVal rows As Integer, ByVal offsetX As Single, ByVal offsetY As Single)
            g = e.Graphics
            ' Mono's printer places text in points whatever the page unit, so on the printer's own Graphics the
            ' display units (1/100 inch) are set as points.
            If g.DpiX = e.PageSettings.PrinterResolution.X Then
                g.PageUnit = GraphicsUnit.Point
                g.Transform = New Matrix(0.72F, 0, 0, 0.72F, 0, 0)
            End If
            cw = e.PageBounds.Width / columns
            rh = e.PageBounds.Height / rows
            ox = offsetX * cw
            oy = offsetY * rh
        End Sub

        Public Sub Font(ByVal name As String, ByVal size As Single, ByVal style As FontStyle, ByVal unit As GraphicsUnit, ByVal charSet As Integer, ByVal vertical As Boolean)
            curFont = New Font(name, size, style, unit, CByte(charSet), vertical)
        End Sub

        Public Sub Pen(ByVal brush As Brush, ByVal width As Single, ByVal dash As DashStyle, ByVal color As Object)
            curPen = New Pen(brush, width) With {.DashStyle = dash}
        End Sub

        Private Function Rect(ByVal left As Single, ByVal top As Single, ByVal right As Single, ByVal bottom As Single) As RectangleF
            Return New RectangleF(ox + left * cw, oy + top * rh, (right - left) * cw, (bottom - top) * rh)
        End Function

        ''' <summary>A box (left, top, right, bottom); a zero width or height draws a line.</summary>
        Public Sub myDrawBox(ByVal left As Single, ByVal top As Single, ByVal right As Single, ByVal bottom As Single)
            Dim r = Rect(left, top, right, bottom)
            If r.Width = 0 OrElse r.Height = 0 Then
                g.DrawLine(curPen, r.Left, r.Top, r.Right, r.Bottom)
            Else
                g.DrawRectangle(curPen, r.X, r.Y, r.Width, r.Height)
            End If
        End Sub

        ''' <summary>An image stretched over (left, top, right, bottom), less the margins in grid units.</summary>
        Public Sub myDrawPic(ByVal img As Image, ByVal left As Single, ByVal top As Single, ByVal right As Single, ByVal bottom As Single,
                             ByVal mLeft As Single, ByVal mTop As Single, ByVal mRight As Single, ByVal mBottom As Single)
            If img Is Nothing Then Exit Sub
            g.DrawImage(img, Rect(left + mLeft, top + mTop, right - mRight, bottom - mBottom))
        End Sub

        ''' <summary>Text in the cell rows top..bottom, columns left..right; align is "L", "C" or "R".</summary>
        Public Sub myCelText_ForVB(ByVal text As String, ByVal top As Single, ByVal bottom As Single, ByVal left As Single, ByVal right As Single,
                                   ByVal align As String, ByVal padX As Single, ByVal padY As Single, ByVal brush As Brush,
                                   ByVal maxLines As Integer, ByVal wrap As Boolean, ByVal lineSpace As Single)
            myText(text, left, top, right, bottom, align, padX, padY, brush, maxLines, wrap, lineSpace)
        End Sub

        ''' <summary>Text in the box (left, top, right, bottom), centred vertically. maxLines -1 draws every line.</summary>
        Public Sub myText(ByVal text As String, ByVal left As Single, ByVal top As Single, ByVal right As Single, ByVal bottom As Single,
                          ByVal align As String, ByVal padX As Single, ByVal padY As Single, ByVal brush As Brush,
                          ByVal maxLines As Integer, ByVal wrap As Boolean, ByVal lineSpace As Single)
            Dim r = Rect(left + padX, top + padY, right, bottom)
            Using sf As New StringFormat
                Select Case UCase(align)
                    Case "C" : sf.Alignment = StringAlignment.Center
                    Case "R" : sf.Alignment = StringAlignment.Far
                    Case Else : sf.Alignment = StringAlignment.Near
                End Select
                sf.LineAlignment = StringAlignment.Center
                If Not wrap AndAlso maxLines <> -1 Then sf.FormatFlags = StringFormatFlags.NoWrap
                g.DrawString(If(text, ""), curFont, If(brush, Brushes.Black), r, sf)
            End Using
        End Sub
    End Class

End Namespace
