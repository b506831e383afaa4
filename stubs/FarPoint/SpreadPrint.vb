' Stands in for FarPoint Spread's printing (PrintInfo, PrintMargin, SmartPrintRulesCollection, ScaleRule,
' BestFitColumnRule, FpSpread.PrintSheet): lays the sheet out on pages of a System.Drawing PrintDocument,
' printed on the default printer, or drawn to page images shown in a preview window when asked or when there is no printer.
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

Namespace FarPoint.Win.Spread
    ''' <summary>Page margins in hundredths of an inch.</summary>
    Public Class PrintMargin
        Public Property Top As Integer = 50
        Public Property Bottom As Integer = 50
        Public Property Left As Integer = 50
        Public Property Right As Integer = 50
    End Class

    Public MustInherit Class SmartPrintRule
        Public ReadOnly Property ResetOption As ResetOption

        Protected Sub New(resetOption As ResetOption)
            Me.ResetOption = resetOption
        End Sub
    End Class

    Public Class ScaleRule
        Inherits SmartPrintRule
        Public ReadOnly Property StartFactor As Single
        Public ReadOnly Property EndFactor As Single
        Public ReadOnly Property Interval As Single

        Public Sub New(resetOption As ResetOption, startFactor As Single, endFactor As Single, interval As Single)
            MyBase.New(resetOption)
            Me.StartFactor = startFactor
            Me.EndFactor = endFactor
            Me.Interval = interval
        End Sub
    End Class

    Public Class BestFitColumnRule
        Inherits SmartPrintRule

        Public Sub New(resetOption As ResetOption)
            MyBase.New(resetOption)
        End Sub
    End Class

    Public Class SmartPrintRulesCollection
        Inherits List(Of SmartPrintRule)
    End Class

    Public Class PrintInfo
        Public Property Margin As New PrintMargin
        Public Property Centering As Centering
        Public Property ShowBorder As Boolean = True
        Public Property ShowColor As Boolean = True
        Public Property Orientation As PrintOrientation
        Public Property Preview As Boolean
        ''' <summary>
        ''' PrintType is kept but never read by the printing code here, so every page of the used
        ''' area is printed whatever it names, whereas Spread can limit a printout to a cell range,
        ''' the current page or a page range.
        ''' </summary>
        Public Property PrintType As PrintType
        Public Property Header As String
        Public Property ShowColumnHeader As PrintHeader
        Public Property ShowRowHeader As PrintHeader
        Public Property UseSmartPrint As Boolean
        Public Property SmartPrintRules As New SmartPrintRulesCollection
        Public Property SmartPrintPagesWide As Integer = 1
        ''' <summary>
        ''' SmartPrintPagesTall is never read by the printing code here: the ScaleRule loop only
        ''' shrinks until the columns fit SmartPrintPagesWide pages, whereas Spread's smart printing
        ''' also holds the printout to this many pages tall.
        ''' </summary>
        Public Property SmartPrintPagesTall As Integer = 1
    End Class

    ''' <summary>Lays one sheet out on pages, in units of 1/96 inch (the sheet's pixel sizes).</summary>
    Friend Class SheetPrinter
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _info As PrintInfo
        Private ReadOnly _font As Font
        Private ReadOnly _widths As New Dictionary(Of Integer, Single)
        Private ReadOnly _fonts As New Dictionary(Of Font, Font)
        Private _pages As List(Of Rectangle)
        Private _scale As Single = 1
        Private _page As Integer

        Friend Sub New(sheet As SheetView, font As Font)
            _sheet = sheet
            _info = sheet.PrintInfo
            _font = font
        End Sub

        ''' <summary>The font sized in 1/96-inch units, so that the page transform scales it like the cells.</summary>
        Private Function PixelFont(f As Font) As Font
            Dim pf As Font = Nothing
            If Not _fonts.TryGetValue(f, pf) Then
                pf = New Font(f.FontFamily, f.SizeInPoints * 96 / 72, f.Style, GraphicsUnit.Pixel)
                _fonts(f) = pf
            End If
            Return pf
        End Function

        Private Function ColW(c As Integer) As Single
            Dim w As Single
            If _widths.TryGetValue(c, w) Then Return w
            Return If(_sheet.Columns.List(c).Visible, _sheet.Columns.SizeOf(c), 0)
        End Function

        Private Function RowH(r As Integer) As Single
            Return If(_sheet.Rows.List(r).Visible, _sheet.Rows.SizeOf(r), 0)
        End Function

        Private Function ShowColHeader() As Boolean
            Return _info.ShowColumnHeader = PrintHeader.Show OrElse (_info.ShowColumnHeader = PrintHeader.Inherit AndAlso _sheet.ColumnHeader.Visible)
        End Function

        Private Function ShowRowHeader() As Boolean
            Return _info.ShowRowHeader = PrintHeader.Show OrElse (_info.ShowRowHeader = PrintHeader.Inherit AndAlso _sheet.RowHeader.Visible)
        End Function

        Private Function HeaderH() As Single
            If Not ShowColHeader() Then Return 0
            Dim h As Single = 0
            For i = 0 To _sheet.ColumnHeader.RowCount - 1
                h += _sheet.ColumnHeader.Rows.SizeOf(i)
            Next
            Return h
        End Function

        Private Function HeaderW() As Single
            If Not ShowRowHeader() Then Return 0
            Dim w As Single = 0
            For i = 0 To _sheet.RowHeader.ColumnCount - 1
                w += _sheet.RowHeader.Columns.SizeOf(i)
            Next
            Return w
        End Function

        ''' <summary>The rows to print: up to the last row holding data, a span or a border.</summary>
        Private Function LastRow() As Integer
            Dim last = _sheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For r = _sheet.RowCount - 1 To last + 1 Step -1
                If _sheet.Rows.List(r).Cells.Values.Any(Function(d) d.Border IsNot Nothing OrElse Not d.BackColor.IsEmpty) Then last = r : Exit For
            Next
            For Each s In _sheet.Spans
                If s.Row <= last + 1 Then last = Math.Max(last, Math.Min(s.Row + s.RowCount, _sheet.RowCount) - 1)
            Next
            Return last
        End Function

        Private Function LastCol() As Integer
            Dim last = -1
            For Each l In _sheet.Rows.List
                For Each k In l.Cells.Keys
                    If k < _sheet.ColumnCount Then last = Math.Max(last, k)
                Next
            Next
            For Each s In _sheet.Spans
                last = Math.Max(last, Math.Min(s.Column + s.ColumnCount, _sheet.ColumnCount) - 1)
            Next
            Return If(last < 0, _sheet.ColumnCount - 1, last)
        End Function

        Private Sub BestFit(g As Graphics)
            For c = 0 To _sheet.ColumnCount - 1
                If Not _sheet.Columns.List(c).Visible Then Continue For
                Dim w = _sheet.Columns.SizeOf(c)
                For r = 0 To _sheet.RowCount - 1
                    If _sheet.GetSpanCell(r, c) IsNot Nothing Then Continue For
                    Dim st = _sheet.Resolve(CellArea.Data, r, c)
                    If Wraps(st.CellType) Then Continue For
                    Dim t = _sheet.GetText(r, c)
                    If t <> "" Then w = Math.Max(w, g.MeasureString(t, PixelFont(If(st.Font, _font))).Width + 6)
                Next
                _widths(c) = w
            Next
        End Sub

        Private Function HeaderLines() As List(Of (Text As String, Font As Font, Align As StringAlignment))
            Dim lines As New List(Of (String, Font, StringAlignment))
            If String.IsNullOrEmpty(_info.Header) Then Return lines
            Dim name = _font.Name, size = _font.Size, bold = False, underline = False
            ' Only /n, /l, /c, /r, /fn, /fz, /fb and /fu take effect here; /fi is stripped below
            ' without making the text italic, and Spread's other header codes, such as /p for the
            ' page number, are drawn as typed instead of being replaced.
            For Each part In Regex.Split(_info.Header, "/n")
                Dim align = StringAlignment.Near
                Dim m = Regex.Match(part, "/fn""([^""]*)""")
                If m.Success Then name = m.Groups(1).Value
                m = Regex.Match(part, "/fz""([^""]*)""")
                If m.Success Then size = CSng(Val(m.Groups(1).Value))
                For Each fm As Match In Regex.Matches(part, "/f([bu])([01])")
                    If fm.Groups(1).Value = "b" Then bold = fm.Groups(2).Value = "1" Else underline = fm.Groups(2).Value = "1"
                Next
                If part.Contains("/c") Then align = StringAlignment.Center
                If part.Contains("/r") Then align = StringAlignment.Far
                Dim text = Regex.Replace(part, "/f[nz]""[^""]*""|/f[bui][01]?|/[lcr]", "")
                Dim style = If(bold, FontStyle.Bold, FontStyle.Regular) Or If(underline, FontStyle.Underline, FontStyle.Regular)
                lines.Add((text, New Font(name, size, style), align))
            Next
            Return lines
        End Function

        ''' <summary>Splits the rows and columns into pages that fit the area (w x h) at the current scale.</summary>
        Private Function Paginate(w As Single, h As Single) As List(Of Rectangle)
            Dim bands = Function(count As Integer, size As Func(Of Integer, Single), avail As Single) As List(Of Point)
                            Dim res As New List(Of Point)
                            Dim start = 0, used As Single = 0
                            For i = 0 To count - 1
                                Dim s = size(i) * _scale
                                If used + s > avail AndAlso i > start Then
                                    res.Add(New Point(start, i - 1))
                                    start = i
                                    used = 0
                                End If
                                used += s
                            Next
                            If count > 0 Then res.Add(New Point(start, count - 1))
                            Return res
                        End Function
            Dim colBands = bands(LastCol() + 1, AddressOf ColW, w - HeaderW() * _scale)
            Dim rowBands = bands(LastRow() + 1, AddressOf RowH, h - HeaderH() * _scale)
            Dim pages As New List(Of Rectangle)
            For Each rb In rowBands
                For Each cb In colBands
                    pages.Add(Rectangle.FromLTRB(cb.X, rb.X, cb.Y, rb.Y))
                Next
            Next
            Return pages
        End Function

        Friend Sub BeginPrint()
            _pages = Nothing
            _page = 0
        End Sub

        ''' <summary>Draws the next page; returns True while more pages follow.</summary>
        Friend Function PrintPage(g As Graphics, marginBounds As RectangleF, Optional toPrinter As Boolean = False) As Boolean
            If toPrinter Then
                ' Mono's printer places text in points whatever the page unit, so the 1/96-inch units are set as
                ' points there; its Graphics keeps the transform from page to page, so it is set, not multiplied.
                g.PageUnit = GraphicsUnit.Point
                g.Transform = New Drawing2D.Matrix(0.75F, 0, 0, 0.75F, 0, 0)
            Else
                g.PageUnit = GraphicsUnit.Pixel
                g.ScaleTransform(g.DpiX / 96.0F, g.DpiY / 96.0F)
            End If
            Dim area = New RectangleF(marginBounds.X * 0.96F, marginBounds.Y * 0.96F, marginBounds.Width * 0.96F, marginBounds.Height * 0.96F)
            Dim lines = HeaderLines()
            For Each l In lines
                Dim lh = l.Font.SizeInPoints * 96 / 72 * 1.4F
                Using sf As New StringFormat With {.Alignment = l.Align}
                    g.DrawString(l.Text, PixelFont(l.Font), Brushes.Black, New RectangleF(area.X, area.Y, area.Width, lh), sf)
                End Using
                area.Y += lh
                area.Height -= lh
            Next
            If _pages Is Nothing Then
                If _info.UseSmartPrint AndAlso _info.SmartPrintRules.OfType(Of BestFitColumnRule).Any() Then BestFit(g)
                _scale = 1
                _pages = Paginate(area.Width, area.Height)
                Dim rule = If(_info.UseSmartPrint, _info.SmartPrintRules.OfType(Of ScaleRule).FirstOrDefault(), Nothing)
                If rule IsNot Nothing Then
                    _scale = rule.StartFactor
                    While _scale - rule.Interval >= rule.EndFactor - 0.0001 AndAlso
                          _pages.Select(Function(p) p.X).Distinct().Count() > Math.Max(_info.SmartPrintPagesWide, 1)
                        _scale -= Math.Max(rule.Interval, 0.01F)
                        _pages = Paginate(area.Width, area.Height)
                    End While
                End If
            End If
            If _pages.Count = 0 Then Return False
            DrawPage(g, area, _pages(_page))
            _page += 1
            Return _page < _pages.Count
        End Function

        Private Sub DrawPage(g As Graphics, area As RectangleF, page As Rectangle)
            Dim hw = HeaderW(), hh = HeaderH()
            Dim w As Single = hw, h As Single = hh
            For c = page.Left To page.Right
                w += ColW(c)
            Next
            For r = page.Top To page.Bottom
                h += RowH(r)
            Next
            Dim ox = area.X, oy = area.Y
            If _info.Centering = Centering.Horizontal OrElse _info.Centering = Centering.Both Then ox += Math.Max(0, (area.Width - w * _scale) / 2)
            If _info.Centering = Centering.Vertical OrElse _info.Centering = Centering.Both Then oy += Math.Max(0, (area.Height - h * _scale) / 2)
            Dim state = g.Save()
            g.TranslateTransform(ox, oy)
            g.ScaleTransform(_scale, _scale)
            Dim colX = Function(col As Integer) As Single
                           Dim x As Single = hw
                           If col >= page.Left Then
                               For c = page.Left To col - 1 : x += ColW(c) : Next
                           Else
                               For c = col To page.Left - 1 : x -= ColW(c) : Next
                           End If
                           Return x
                       End Function
            Dim rowY = Function(row As Integer) As Single
                           Dim y As Single = hh
                           If row >= page.Top Then
                               For r = page.Top To row - 1 : y += RowH(r) : Next
                           Else
                               For r = row To page.Top - 1 : y -= RowH(r) : Next
                           End If
                           Return y
                       End Function
            Dim gridPen = If(_sheet.HorizontalGridLine.Type = GridLineType.None AndAlso _sheet.VerticalGridLine.Type = GridLineType.None, Nothing, New Pen(Color.FromArgb(200, 200, 200), 0.5F))
            g.SetClip(New RectangleF(hw - 1, hh - 1, w - hw + 2, h - hh + 2))
            Dim drawn As New HashSet(Of Model.CellRange)
            For r = page.Top To page.Bottom
                If RowH(r) = 0 Then Continue For
                For c = page.Left To page.Right
                    If ColW(c) = 0 Then Continue For
                    Dim span = _sheet.GetSpanCell(r, c)
                    Dim ar = r, ac = c, r2 = r, c2 = c
                    If span IsNot Nothing Then
                        If Not drawn.Add(span) Then Continue For
                        ar = span.Row : ac = span.Column
                        r2 = Math.Min(span.Row + span.RowCount, _sheet.RowCount) - 1
                        c2 = Math.Min(span.Column + span.ColumnCount, _sheet.ColumnCount) - 1
                    End If
                    Dim x = colX(ac), y = rowY(ar)
                    Dim rect = New RectangleF(x, y, colX(c2) + ColW(c2) - x, rowY(r2) + RowH(r2) - y)
                    Dim st = _sheet.Resolve(CellArea.Data, ar, ac)
                    If gridPen IsNot Nothing Then g.DrawRectangle(gridPen, rect.X, rect.Y, rect.Width, rect.Height)
                    DrawCell(g, rect, st, _sheet.FormatCell(CellArea.Data, ar, ac), _font, Color.Empty, _info.ShowColor, AddressOf PixelFont)
                Next
            Next
            g.ResetClip()
            If hh > 0 Then
                Dim y As Single = 0
                For hr = 0 To _sheet.ColumnHeader.RowCount - 1
                    Dim rh = _sheet.ColumnHeader.Rows.SizeOf(hr)
                    For c = page.Left To page.Right
                        If ColW(c) = 0 Then Continue For
                        Dim st = _sheet.Resolve(CellArea.ColumnHeader, hr, c)
                        If st.HAlign = CellHorizontalAlignment.General Then st.HAlign = CellHorizontalAlignment.Center
                        Dim rect = New RectangleF(colX(c), y, ColW(c), rh)
                        DrawCell(g, rect, st, _sheet.FormatCell(CellArea.ColumnHeader, hr, c), _font, Color.FromArgb(240, 240, 240), _info.ShowColor, AddressOf PixelFont)
                        g.DrawRectangle(Pens.Gray, rect.X, rect.Y, rect.Width, rect.Height)
                    Next
                    y += rh
                Next
            End If
            If hw > 0 Then
                For r = page.Top To page.Bottom
                    If RowH(r) = 0 Then Continue For
                    Dim x As Single = 0
                    For hc = 0 To _sheet.RowHeader.ColumnCount - 1
                        Dim cw = _sheet.RowHeader.Columns.SizeOf(hc)
                        Dim st = _sheet.Resolve(CellArea.RowHeader, r, hc)
                        If st.HAlign = CellHorizontalAlignment.General Then st.HAlign = CellHorizontalAlignment.Center
                        Dim text = _sheet.FormatCell(CellArea.RowHeader, r, hc)
                        If text = "" Then text = CStr(r + 1)
                        Dim rect = New RectangleF(x, rowY(r), cw, RowH(r))
                        DrawCell(g, rect, st, text, _font, Color.FromArgb(240, 240, 240), _info.ShowColor, AddressOf PixelFont)
                        g.DrawRectangle(Pens.Gray, rect.X, rect.Y, rect.Width, rect.Height)
                        x += cw
                    Next
                Next
            End If
            If _info.ShowBorder Then g.DrawRectangle(Pens.Black, 0, 0, w, h)
            gridPen?.Dispose()
            g.Restore(state)
        End Sub
    End Class

    Partial Public Class FpSpread
        ''' <summary>Prints a sheet as its PrintInfo says: to the default printer, or to a preview when
        ''' PrintInfo.Preview is set or no printer is installed.</summary>
        Public Sub PrintSheet(sheet As Integer)
            PrintSheet(Sheets(If(sheet < 0, ActiveSheetIndex, sheet)))
        End Sub

        Public Sub PrintSheet(sheet As SheetView)
            Dim info = sheet.PrintInfo
            Dim printer As New SheetPrinter(sheet, Font)
            If info.Preview OrElse PrinterSettings.InstalledPrinters.Count = 0 Then
                ShowPreview(sheet, printer)
                Return
            End If
            Using doc As New PrintDocument
                doc.DocumentName = sheet.SheetName
                doc.DefaultPageSettings.Landscape = info.Orientation = PrintOrientation.Landscape
                doc.DefaultPageSettings.Margins = New Margins(info.Margin.Left, info.Margin.Right, info.Margin.Top, info.Margin.Bottom)
                AddHandler doc.BeginPrint, Sub() printer.BeginPrint()
                AddHandler doc.PrintPage, Sub(s, e) e.HasMorePages = printer.PrintPage(e.Graphics, e.MarginBounds, True)
                doc.Print()
            End Using
        End Sub

        ''' <summary>Draws the pages (A4 at 100 dpi) and shows them one under another in a window.</summary>
        Private Sub ShowPreview(sheet As SheetView, printer As SheetPrinter)
            Dim info = sheet.PrintInfo
            Dim landscape = info.Orientation = PrintOrientation.Landscape
            Dim pw = If(landscape, 1169, 827), ph = If(landscape, 827, 1169)
            Dim margins = RectangleF.FromLTRB(info.Margin.Left, info.Margin.Top, pw - info.Margin.Right, ph - info.Margin.Bottom)
            Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = Color.Gray}
            printer.BeginPrint()
            Dim more = True
            While more AndAlso panel.Controls.Count < 200
                Dim bmp As New Bitmap(pw, ph)
                bmp.SetResolution(100, 100)
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    more = printer.PrintPage(g, margins)
                End Using
                panel.Controls.Add(New PictureBox With {.Image = bmp, .Size = bmp.Size, .Margin = New Padding(10)})
            End While
            Using f As New Form With {.Text = sheet.SheetName & " - 미리보기", .Width = pw + 60, .Height = 900, .StartPosition = FormStartPosition.CenterScreen}
                f.Controls.Add(panel)
                f.ShowDialog(FindForm())
            End Using
        End Sub
    End Class
End Namespace
