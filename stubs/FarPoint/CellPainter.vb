' Stands in for FarPoint Spread's cell renderers: draws one cell (text, check box, image, combo box,
' date, rich text and InputMan text cells, colours, alignment, border) for the control and the printer.
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread
    Friend Module CellPainter
        Friend Function ToStringAlignment(h As CellHorizontalAlignment, isNumber As Boolean) As StringAlignment
            Select Case h
                Case CellHorizontalAlignment.Center : Return StringAlignment.Center
                Case CellHorizontalAlignment.Right : Return StringAlignment.Far
                Case CellHorizontalAlignment.Left : Return StringAlignment.Near
                Case Else : Return If(isNumber, StringAlignment.Far, StringAlignment.Near)
            End Select
        End Function

        Friend Function ToLineAlignment(v As CellVerticalAlignment) As StringAlignment
            Select Case v
                Case CellVerticalAlignment.Top : Return StringAlignment.Near
                Case CellVerticalAlignment.Bottom : Return StringAlignment.Far
                Case Else : Return StringAlignment.Center
            End Select
        End Function

        Friend Function Wraps(ct As BaseCellType) As Boolean
            If TypeOf ct Is TextCellType Then
                Dim t = DirectCast(ct, TextCellType)
                Return t.WordWrap OrElse t.Multiline
            End If
            If TypeOf ct Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType Then
                Return DirectCast(ct, GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType).WrapMode <> GrapeCity.Win.Spread.InputMan.CellType.WrapMode.NoWrap
            End If
            Return TypeOf ct Is RichTextCellType
        End Function

        ''' <summary>Draws an image into rect as the render style says.</summary>
        Friend Sub DrawImage(g As Graphics, img As Image, rect As RectangleF, style As RenderStyle, h As CellHorizontalAlignment, v As CellVerticalAlignment)
            Select Case style
                Case RenderStyle.Stretch
                    g.DrawImage(img, rect)
                Case RenderStyle.Tile
                    Using b As New TextureBrush(img)
                        b.TranslateTransform(rect.X, rect.Y)
                        g.FillRectangle(b, rect)
                    End Using
                Case RenderStyle.StretchAndScale, RenderStyle.Proportional
                    Dim s = Math.Min(rect.Width / img.Width, rect.Height / img.Height)
                    Dim w = img.Width * s, hh = img.Height * s
                    g.DrawImage(img, rect.X + (rect.Width - w) / 2, rect.Y + (rect.Height - hh) / 2, w, hh)
                Case Else
                    Dim w As Single = Math.Min(img.Width, rect.Width), hh As Single = Math.Min(img.Height, rect.Height)
                    Dim x = rect.X, y = rect.Y
                    If h = CellHorizontalAlignment.Center Then x += (rect.Width - w) / 2
                    If h = CellHorizontalAlignment.Right Then x += rect.Width - w
                    If v = CellVerticalAlignment.Center OrElse v = CellVerticalAlignment.General Then y += (rect.Height - hh) / 2
                    If v = CellVerticalAlignment.Bottom Then y += rect.Height - hh
                    g.DrawImage(img, New RectangleF(x, y, w, hh), New RectangleF(0, 0, w, hh), GraphicsUnit.Pixel)
            End Select
        End Sub

        ''' <summary>Draws a data or header cell whose resolved style is st into rect.</summary>
        Friend Sub DrawCell(g As Graphics, rect As RectangleF, st As StyleData, text As String, defaultFont As Font, defaultBack As Color, showColor As Boolean, Optional fontMap As Func(Of Font, Font) = Nothing)
            Dim back = If(st.BackColor.IsEmpty, defaultBack, st.BackColor)
            If Not back.IsEmpty AndAlso showColor Then
                Using b As New SolidBrush(back)
                    g.FillRectangle(b, rect)
                End Using
            End If
            Dim fore = If(st.ForeColor.IsEmpty OrElse Not showColor, Color.Black, st.ForeColor)
            Dim font = If(st.Font, defaultFont)
            If fontMap IsNot Nothing Then font = fontMap(font)
            Dim inner = RectangleF.Inflate(rect, -2, -1)
            Dim ct = st.CellType
            Dim state = g.Save()
            g.IntersectClip(rect)
            If TypeOf st.Value Is Image Then
                ' The image cell type's TransparencyColor and TransparencyTolerance are not
                ' applied here, while Spread treats pixels near that colour as transparent.
                Dim style = If(TypeOf ct Is ImageCellType, DirectCast(ct, ImageCellType).Style, RenderStyle.StretchAndScale)
                DrawImage(g, DirectCast(st.Value, Image), inner, style, st.HAlign, st.VAlign)
            ElseIf TypeOf ct Is CheckBoxCellType Then
                Dim isOn = CheckBoxCellType.IsChecked(st.Value)
                Dim pic = DirectCast(ct, CheckBoxCellType).Picture
                Dim img = If(isOn, pic.True, pic.False)
                Dim size = If(img IsNot Nothing, img.Width, 13)
                Dim x = inner.X + (inner.Width - size) / 2
                If st.HAlign = CellHorizontalAlignment.Left Then x = inner.X
                Dim y = inner.Y + (inner.Height - size) / 2
                If img IsNot Nothing Then
                    g.DrawImage(img, x, y, img.Width, img.Height)
                Else
                    ControlPaint.DrawCheckBox(g, CInt(x), CInt(y), 13, 13, If(isOn, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                End If
            Else
                Dim textRect = inner
                If TypeOf ct Is ComboBoxCellType Then
                    Dim bw = Math.Min(16.0F, rect.Width / 2)
                    Dim btn = New Rectangle(CInt(rect.Right - bw), CInt(rect.Y + 1), CInt(bw - 1), CInt(rect.Height - 2))
                    If DirectCast(ct, ComboBoxCellType).ButtonAlign = ButtonAlign.Left Then
                        btn.X = CInt(rect.X + 1)
                        textRect.X += bw
                    End If
                    textRect.Width -= bw
                    ControlPaint.DrawComboButton(g, btn, ButtonState.Flat)
                End If
                If st.TextIndent > 0 Then
                    textRect.X += st.TextIndent * 4
                    textRect.Width -= st.TextIndent * 4
                End If
                If text <> "" Then
                    Using sf As New StringFormat()
                        sf.Alignment = ToStringAlignment(st.HAlign, IsNumeric(st.Value) AndAlso Not TypeOf st.Value Is String)
                        sf.LineAlignment = ToLineAlignment(st.VAlign)
                        If Not Wraps(ct) Then sf.FormatFlags = StringFormatFlags.NoWrap
                        sf.Trimming = StringTrimming.None
                        Using b As New SolidBrush(fore)
                            ' Rich text cells get no RTF rendering here: the given text is drawn
                            ' in one font and colour, whereas Spread draws the formatted content.
                            g.DrawString(text, font, b, textRect, sf)
                        End Using
                    End Using
                End If
            End If
            g.Restore(state)
            If st.Border IsNot Nothing Then
                Using p As New Pen(st.Border.Color, st.Border.Thickness)
                    If st.Border.Left Then g.DrawLine(p, rect.Left, rect.Top, rect.Left, rect.Bottom)
                    If st.Border.Top Then g.DrawLine(p, rect.Left, rect.Top, rect.Right, rect.Top)
                    If st.Border.Right Then g.DrawLine(p, rect.Right, rect.Top, rect.Right, rect.Bottom)
                    If st.Border.Bottom Then g.DrawLine(p, rect.Left, rect.Bottom, rect.Right, rect.Bottom)
                End Using
            End If
        End Sub
    End Module
End Namespace
