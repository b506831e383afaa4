' Stands in for FarPoint Spread's grid control (FarPoint.Win.Spread.FpSpread): paints the active sheet,
' scrolls, edits unlocked cells, shows a sheet tab strip and raises the spread's events from mouse and keys.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread
    Partial Public Class FpSpread
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private Const TabHeight As Integer = 22
        Private ReadOnly _vbar As New VScrollBar
        Private ReadOnly _hbar As New HScrollBar
        Private ReadOnly _tip As New ToolTip
        Private ReadOnly _tops As New Dictionary(Of SheetView, Point)
        Private _activeIndex As Integer
        Private _editor As Control
        Private _editRow, _editCol As Integer
        Private _tipCell As Point = New Point(-1, -1)
        Private _borderStyle As BorderStyle = BorderStyle.Fixed3D
        Private _updating As Boolean
        Private _layoutDirty As Boolean

        Public ReadOnly Property Sheets As SheetViewCollection
        Public ReadOnly Property HorizontalScrollBar As New SpreadScrollBar
        Public ReadOnly Property VerticalScrollBar As New SpreadScrollBar
        Public ReadOnly Property TabStrip As New SpreadTabStrip
        Public Property Skin As SpreadSkin
        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
        Public Property VerticalScrollBarMode As FarPoint.Win.VerticalScrollMode
        ''' <summary>
        ''' This stub stores the value but nothing reads it, so no insert tab is ever drawn. In
        ''' Spread, this property decides whether the sheet tab strip shows an extra tab for adding
        ''' a new sheet.
        ''' </summary>
        Public Property TabStripInsertTab As Boolean = True
        Public Property TabStripPolicy As TabStripPolicy
        Public Property TextTipPolicy As TextTipPolicy
        Public Property BorderCollapse As BorderCollapse

        Public Event CellClick As CellClickEventHandler
        Public Event CellDoubleClick As CellClickEventHandler
        Public Event EditChange As EditorNotifyEventHandler
        Public Event TextTipFetch As TextTipFetchEventHandler
        Public Event TopChange As TopChangeEventHandler
        Public Event ActiveSheetChanged As EventHandler

        Public Sub New()
            Sheets = New SheetViewCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
            BackColor = Color.White
            Controls.Add(_vbar)
            Controls.Add(_hbar)
            AddHandler _vbar.ValueChanged, Sub() SetTop(_vbar.Value, CurrentLeft())
            AddHandler _hbar.ValueChanged, Sub() SetTop(CurrentTop(), _hbar.Value)
        End Sub

        ''' <summary>Builds the spread from a layout that the form's .resx holds (see SpreadLayout.vb).</summary>
        Public Sub New(legacy As LegacyBehaviors, resource As Object)
            ' This stub ignores the legacy argument and builds the layout only from the resource
            ' through SpreadLayout.Load. In Spread, that argument chooses which legacy behaviors
            ' the control keeps.
            Me.New()
            SpreadLayout.Load(Me, resource)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            _updating = True
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            _updating = False
            SheetChanged(ActiveSheet)
        End Sub

        Public Property BorderStyle As BorderStyle
            Get
                Return _borderStyle
            End Get
            Set(v As BorderStyle)
                _borderStyle = v
                Invalidate()
            End Set
        End Property

        Public Function GetSheet(index As Integer) As SheetView
            Return Sheets(index)
        End Function

        Public Function GetRootWorkbook() As SpreadView
            Return New SpreadView(Me)
        End Function

        Public Property ActiveSheetIndex As Integer
            Get
                Return If(Sheets.Count = 0, -1, Math.Min(_activeIndex, Sheets.Count - 1))
            End Get
            Set(v As Integer)
                If v = _activeIndex Then Return
                EndEdit(True)
                _activeIndex = v
                UpdateScrollBars()
                Invalidate()
                RaiseEvent ActiveSheetChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ActiveSheet As SheetView
            Get
                Dim i = ActiveSheetIndex
                Return If(i < 0, Nothing, Sheets(i))
            End Get
            Set(v As SheetView)
                ActiveSheetIndex = Sheets.IndexOf(v)
            End Set
        End Property

        Friend Sub SheetsChanged()
            UpdateScrollBars()
            Invalidate()
        End Sub

        Friend Sub SheetChanged(sheet As SheetView)
            If _updating OrElse sheet IsNot ActiveSheet Then Return
            _layoutDirty = True
            Invalidate()
        End Sub

        ''' <summary>Brings the scroll bars up to date after the sheet changed.</summary>
        Private Sub EnsureLayout()
            If _layoutDirty Then UpdateScrollBars()
        End Sub

#Region "Geometry"
        Private Function CurrentTop() As Integer
            Dim p As Point
            Return If(ActiveSheet IsNot Nothing AndAlso _tops.TryGetValue(ActiveSheet, p), p.Y, 0)
        End Function

        Private Function CurrentLeft() As Integer
            Dim p As Point
            Return If(ActiveSheet IsNot Nothing AndAlso _tops.TryGetValue(ActiveSheet, p), p.X, 0)
        End Function

        Private Sub SetTop(top As Integer, left As Integer)
            Dim sv = ActiveSheet
            If sv Is Nothing Then Return
            top = Math.Max(0, Math.Min(top, Math.Max(sv.RowCount - 1, 0)))
            left = Math.Max(0, Math.Min(left, Math.Max(sv.ColumnCount - 1, 0)))
            Dim oldTop = CurrentTop()
            If oldTop = top AndAlso CurrentLeft() = left Then Return
            EndEdit(True)
            _tops(sv) = New Point(left, top)
            If _vbar.Visible AndAlso top <= _vbar.Maximum Then _vbar.Value = top
            If _hbar.Visible AndAlso left <= _hbar.Maximum Then _hbar.Value = left
            Invalidate()
            If oldTop <> top Then RaiseEvent TopChange(Me, New TopChangeEventArgs(oldTop, top))
        End Sub

        Private ReadOnly Property ShowTabs As Boolean
            Get
                Return TabStripPolicy = TabStripPolicy.Always OrElse (TabStripPolicy = TabStripPolicy.AsNeeded AndAlso Sheets.Count > 1)
            End Get
        End Property

        Private Function HeaderHeight(sv As SheetView) As Integer
            If Not sv.ColumnHeader.Visible Then Return 0
            Dim h As Single = 0
            For i = 0 To sv.ColumnHeader.RowCount - 1
                If sv.ColumnHeader.Rows.List(i).Visible Then h += sv.ColumnHeader.Rows.SizeOf(i)
            Next
            Return CInt(h)
        End Function

        Private Function HeaderWidth(sv As SheetView) As Integer
            If Not sv.RowHeader.Visible Then Return 0
            Dim w As Single = 0
            For i = 0 To sv.RowHeader.ColumnCount - 1
                If sv.RowHeader.Columns.List(i).Visible Then w += sv.RowHeader.Columns.SizeOf(i)
            Next
            Return CInt(w)
        End Function

        ''' <summary>The area the cells are drawn in (inside border, scroll bars and tab strip).</summary>
        Private Function CellArea() As Rectangle
            Dim b = If(_borderStyle = BorderStyle.None, 0, 1)
            Dim r = New Rectangle(b, b, Width - 2 * b, Height - 2 * b)
            If _vbar.Visible Then r.Width -= _vbar.Width
            If _hbar.Visible OrElse ShowTabs Then r.Height -= Math.Max(If(_hbar.Visible, _hbar.Height, 0), If(ShowTabs, TabHeight, 0))
            Return r
        End Function

        ''' <summary>x of a column's left edge in client coordinates (columns left of the view give negative offsets).</summary>
        Private Function ColumnX(sv As SheetView, col As Integer) As Single
            Dim x As Single = CellArea().X + HeaderWidth(sv)
            Dim left = CurrentLeft()
            If col >= left Then
                For c = left To col - 1
                    If sv.Columns.List(c).Visible Then x += sv.Columns.SizeOf(c)
                Next
            Else
                For c = col To left - 1
                    If sv.Columns.List(c).Visible Then x -= sv.Columns.SizeOf(c)
                Next
            End If
            Return x
        End Function

        Private Function RowY(sv As SheetView, row As Integer) As Single
            Dim y As Single = CellArea().Y + HeaderHeight(sv)
            Dim top = CurrentTop()
            If row >= top Then
                For r = top To row - 1
                    If sv.Rows.List(r).Visible Then y += sv.Rows.SizeOf(r)
                Next
            Else
                For r = row To top - 1
                    If sv.Rows.List(r).Visible Then y -= sv.Rows.SizeOf(r)
                Next
            End If
            Return y
        End Function

        ''' <summary>The rectangle of a cell, or of the whole span it starts.</summary>
        Private Function CellRect(sv As SheetView, row As Integer, col As Integer) As RectangleF
            Dim span = sv.GetSpanCell(row, col)
            Dim r2 = row + 1, c2 = col + 1
            If span IsNot Nothing Then
                row = span.Row
                col = span.Column
                r2 = Math.Min(span.Row + span.RowCount, sv.RowCount)
                c2 = Math.Min(span.Column + span.ColumnCount, sv.ColumnCount)
            End If
            Dim x = ColumnX(sv, col), y = RowY(sv, row)
            Dim w As Single = 0, h As Single = 0
            For c = col To c2 - 1
                If sv.Columns.List(c).Visible Then w += sv.Columns.SizeOf(c)
            Next
            For r = row To r2 - 1
                If sv.Rows.List(r).Visible Then h += sv.Rows.SizeOf(r)
            Next
            Return New RectangleF(x, y, w, h)
        End Function

        ''' <summary>Which cell is at a point: area 0 data, 1 column header (row = header row), 2 row header
        ''' (column = header column), 3 corner, 4 tab strip, -1 none.</summary>
        Private Function HitTest(pt As Point, ByRef row As Integer, ByRef col As Integer) As Integer
            row = -1
            col = -1
            Dim sv = ActiveSheet
            If sv Is Nothing Then Return -1
            Dim area = CellArea()
            If ShowTabs AndAlso pt.Y >= area.Bottom Then Return 4
            If Not area.Contains(pt) Then Return -1
            Dim hh = HeaderHeight(sv), hw = HeaderWidth(sv)
            Dim x As Single = area.X + hw
            If pt.X >= x Then
                For c = CurrentLeft() To sv.ColumnCount - 1
                    If Not sv.Columns.List(c).Visible Then Continue For
                    x += sv.Columns.SizeOf(c)
                    If pt.X < x Then col = c : Exit For
                Next
            End If
            Dim y As Single = area.Y + hh
            If pt.Y >= y Then
                For r = CurrentTop() To sv.RowCount - 1
                    If Not sv.Rows.List(r).Visible Then Continue For
                    y += sv.Rows.SizeOf(r)
                    If pt.Y < y Then row = r : Exit For
                Next
            End If
            If pt.Y < area.Y + hh Then
                If pt.X < area.X + hw OrElse col < 0 Then Return If(pt.X < area.X + hw, 3, -1)
                y = area.Y
                For hr = 0 To sv.ColumnHeader.RowCount - 1
                    y += sv.ColumnHeader.Rows.SizeOf(hr)
                    If pt.Y < y Then row = hr : Exit For
                Next
                Return 1
            End If
            If pt.X < area.X + hw Then
                If row < 0 Then Return -1
                x = area.X
                For hc = 0 To sv.RowHeader.ColumnCount - 1
                    x += sv.RowHeader.Columns.SizeOf(hc)
                    If pt.X < x Then col = hc : Exit For
                Next
                Return 2
            End If
            If row < 0 OrElse col < 0 Then Return -1
            Dim span = sv.GetSpanCell(row, col)
            If span IsNot Nothing Then
                row = span.Row
                col = span.Column
            End If
            Return 0
        End Function

        Private Sub UpdateScrollBars()
            _layoutDirty = False
            Dim sv = ActiveSheet
            If sv Is Nothing OrElse _updating Then
                _vbar.Visible = False
                _hbar.Visible = False
                Return
            End If
            Dim totalH As Single = HeaderHeight(sv), totalW As Single = HeaderWidth(sv)
            For r = 0 To sv.RowCount - 1
                If sv.Rows.List(r).Visible Then totalH += sv.Rows.SizeOf(r)
            Next
            For c = 0 To sv.ColumnCount - 1
                If sv.Columns.List(c).Visible Then totalW += sv.Columns.SizeOf(c)
            Next
            Dim b = If(_borderStyle = BorderStyle.None, 0, 1)
            Dim availH = Height - 2 * b - If(ShowTabs, TabHeight, 0), availW = Width - 2 * b
            Dim needV = VerticalScrollBarPolicy = ScrollBarPolicy.Always OrElse (VerticalScrollBarPolicy = ScrollBarPolicy.AsNeeded AndAlso totalH > availH)
            If needV Then availW -= _vbar.Width
            Dim needH = HorizontalScrollBarPolicy = ScrollBarPolicy.Always OrElse (HorizontalScrollBarPolicy = ScrollBarPolicy.AsNeeded AndAlso totalW > availW)
            If needH AndAlso Not needV AndAlso VerticalScrollBarPolicy = ScrollBarPolicy.AsNeeded AndAlso totalH > availH - _hbar.Height Then needV = True : availW -= _vbar.Width
            Dim bottom = Height - b - If(needH OrElse ShowTabs, Math.Max(If(needH, _hbar.Height, 0), If(ShowTabs, TabHeight, 0)), 0)
            _vbar.Visible = needV
            _hbar.Visible = needH
            If needV Then
                _vbar.SetBounds(Width - b - _vbar.Width, b, _vbar.Width, bottom - b)
                _vbar.Maximum = Math.Max(sv.RowCount - 1, 0)
                _vbar.LargeChange = Math.Max(1, CInt(availH / Math.Max(sv.Rows.Def.Size, 1)) - 1)
                _vbar.Maximum = Math.Max(sv.RowCount - 1, 0) + _vbar.LargeChange - 1
                _vbar.Value = Math.Min(CurrentTop(), _vbar.Maximum)
            End If
            If needH Then
                Dim tabsW = If(ShowTabs, Math.Min(Width \ 2, 60 * Math.Max(Sheets.Count, 1) + 4), 0)
                _hbar.SetBounds(b + tabsW, Height - b - _hbar.Height, availW - tabsW, _hbar.Height)
                _hbar.LargeChange = 1
                _hbar.Maximum = Math.Max(sv.ColumnCount - 1, 0)
                _hbar.Value = Math.Min(CurrentLeft(), _hbar.Maximum)
            End If
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateScrollBars()
        End Sub
#End Region

#Region "Painting"
        Private Function HeaderBack() As Color
            Return If(Skin IsNot Nothing AndAlso Skin.HeaderBackColor <> Color.White, Skin.HeaderBackColor, Color.FromArgb(240, 240, 240))
        End Function

        Private Function GridColor(sv As SheetView) As Color
            Return If(Skin IsNot Nothing, Skin.GridLineColor, Color.FromArgb(212, 212, 212))
        End Function

        Private Shared Function ColumnLetter(c As Integer) As String
            Dim s = ""
            c += 1
            While c > 0
                c -= 1
                s = ChrW(65 + c Mod 26) & s
                c \= 26
            End While
            Return s
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            EnsureLayout()
            Dim g = e.Graphics
            g.Clear(BackColor)
            Dim sv = ActiveSheet
            If sv IsNot Nothing Then PaintSheet(g, sv)
            If ShowTabs Then PaintTabs(g)
            If _borderStyle <> BorderStyle.None Then
                ControlPaint.DrawBorder(g, ClientRectangle, Color.FromArgb(171, 171, 171), ButtonBorderStyle.Solid)
            End If
        End Sub

        Private Sub PaintSheet(g As Graphics, sv As SheetView)
            Dim area = CellArea()
            Dim hh = HeaderHeight(sv), hw = HeaderWidth(sv)
            Dim gridPen As New Pen(GridColor(sv))
            Dim headerPen As New Pen(Color.FromArgb(171, 171, 171))
            g.SetClip(area)
            Dim dataArea = New Rectangle(area.X + hw, area.Y + hh, area.Width - hw, area.Height - hh)
            ' Data cells (with spans drawn once from their anchor).
            g.SetClip(dataArea)
            Dim drawn As New HashSet(Of CellRange)
            Dim y As Single = dataArea.Y
            For r = CurrentTop() To sv.RowCount - 1
                If y > dataArea.Bottom Then Exit For
                If Not sv.Rows.List(r).Visible Then Continue For
                Dim rh = sv.Rows.SizeOf(r)
                Dim x As Single = dataArea.X
                For c = CurrentLeft() To sv.ColumnCount - 1
                    If x > dataArea.Right Then Exit For
                    If Not sv.Columns.List(c).Visible Then Continue For
                    Dim cw = sv.Columns.SizeOf(c)
                    Dim span = sv.GetSpanCell(r, c)
                    If span Is Nothing Then
                        PaintDataCell(g, sv, r, c, New RectangleF(x, y, cw, rh), gridPen)
                    ElseIf drawn.Add(span) Then
                        PaintDataCell(g, sv, span.Row, span.Column, CellRect(sv, span.Row, span.Column), gridPen)
                    End If
                    x += cw
                Next
                y += rh
            Next
            ' Column header.
            If hh > 0 Then
                g.SetClip(New Rectangle(area.X + hw, area.Y, area.Width - hw, hh))
                Dim hy As Single = area.Y
                For hr = 0 To sv.ColumnHeader.RowCount - 1
                    Dim rh = sv.ColumnHeader.Rows.SizeOf(hr)
                    Dim x As Single = area.X + hw
                    For c = CurrentLeft() To sv.ColumnCount - 1
                        If x > area.Right Then Exit For
                        If Not sv.Columns.List(c).Visible Then Continue For
                        Dim cw = sv.Columns.SizeOf(c)
                        Dim text = sv.FormatCell(Spread.CellArea.ColumnHeader, hr, c)
                        If text = "" AndAlso hr = sv.ColumnHeader.RowCount - 1 Then text = If(sv.ReferenceStyle = ReferenceStyle.A1, ColumnLetter(c), CStr(c + 1))
                        PaintHeaderCell(g, sv, Spread.CellArea.ColumnHeader, hr, c, text, New RectangleF(x, hy, cw, rh), headerPen)
                        x += cw
                    Next
                    hy += rh
                Next
            End If
            ' Row header.
            If hw > 0 Then
                g.SetClip(New Rectangle(area.X, area.Y + hh, hw, area.Height - hh))
                y = area.Y + hh
                For r = CurrentTop() To sv.RowCount - 1
                    If y > area.Bottom Then Exit For
                    If Not sv.Rows.List(r).Visible Then Continue For
                    Dim rh = sv.Rows.SizeOf(r)
                    Dim x As Single = area.X
                    For hc = 0 To sv.RowHeader.ColumnCount - 1
                        Dim cw = sv.RowHeader.Columns.SizeOf(hc)
                        Dim text = sv.FormatCell(Spread.CellArea.RowHeader, r, hc)
                        If text = "" AndAlso hc = sv.RowHeader.ColumnCount - 1 Then text = CStr(r + 1)
                        PaintHeaderCell(g, sv, Spread.CellArea.RowHeader, r, hc, text, New RectangleF(x, y, cw, rh), headerPen)
                        x += cw
                    Next
                    y += rh
                Next
            End If
            If hh > 0 AndAlso hw > 0 Then
                g.SetClip(area)
                Using b As New SolidBrush(HeaderBack())
                    g.FillRectangle(b, area.X, area.Y, hw, hh)
                End Using
                g.DrawRectangle(headerPen, area.X, area.Y, hw - 1, hh - 1)
            End If
            g.ResetClip()
            gridPen.Dispose()
            headerPen.Dispose()
        End Sub

        Private Function RowSelected(sv As SheetView, r As Integer, c As Integer) As Boolean
            If sv.IsSelected(r, c) Then Return True
            Return sv.OperationMode = OperationMode.RowMode AndAlso r = sv.ActiveRowIndex
        End Function

        Private Sub PaintDataCell(g As Graphics, sv As SheetView, r As Integer, c As Integer, rect As RectangleF, gridPen As Pen)
            Dim st = sv.Resolve(Spread.CellArea.Data, r, c)
            DrawCell(g, rect, st, sv.FormatCell(Spread.CellArea.Data, r, c), Font, Color.Empty, True)
            If RowSelected(sv, r, c) Then
                Using b As New SolidBrush(Color.FromArgb(70, 51, 153, 255))
                    g.FillRectangle(b, rect)
                End Using
            End If
            If sv.VerticalGridLine.Type <> GridLineType.None Then g.DrawLine(gridPen, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
            If sv.HorizontalGridLine.Type <> GridLineType.None Then g.DrawLine(gridPen, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
            If r = sv.ActiveRowIndex AndAlso c = sv.ActiveColumnIndex AndAlso Focused AndAlso sv.OperationMode = OperationMode.Normal Then
                Using p As New Pen(Color.FromArgb(33, 115, 70), 2)
                    g.DrawRectangle(p, rect.X + 1, rect.Y + 1, rect.Width - 3, rect.Height - 3)
                End Using
            End If
        End Sub

        Private Sub PaintHeaderCell(g As Graphics, sv As SheetView, area As CellArea, r As Integer, c As Integer, text As String, rect As RectangleF, pen As Pen)
            Dim st = sv.Resolve(area, r, c)
            If st.HAlign = CellHorizontalAlignment.General Then st.HAlign = CellHorizontalAlignment.Center
            DrawCell(g, rect, st, text, Font, HeaderBack(), True)
            g.DrawRectangle(pen, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
        End Sub

        ''' <summary>The indexes of the sheets that get a tab (the visible ones).</summary>
        Private Function VisibleTabs() As List(Of Integer)
            Return Enumerable.Range(0, Sheets.Count).Where(Function(i) Sheets(i).Visible).ToList()
        End Function

        Private Function TabRect(i As Integer) As Rectangle
            Dim b = If(_borderStyle = BorderStyle.None, 0, 1)
            Return New Rectangle(b + 2 + i * 60, Height - b - TabHeight, 60, TabHeight - 2)
        End Function

        Private Sub PaintTabs(g As Graphics)
            Dim b = If(_borderStyle = BorderStyle.None, 0, 1)
            Using back As New SolidBrush(Color.FromArgb(240, 240, 240))
                g.FillRectangle(back, b, Height - b - TabHeight, Width - 2 * b, TabHeight)
            End Using
            Dim tabs = VisibleTabs()
            For t = 0 To tabs.Count - 1
                Dim i = tabs(t)
                Dim r = TabRect(t)
                g.FillRectangle(If(i = ActiveSheetIndex, Brushes.White, Brushes.Gainsboro), r)
                g.DrawRectangle(Pens.Gray, r)
                TextRenderer.DrawText(g, Sheets(i).SheetName, Font, r, If(i = ActiveSheetIndex, Color.FromArgb(33, 115, 70), Color.Black),
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub
#End Region

#Region "Mouse and keys"
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim row, col As Integer
            Dim hit = HitTest(e.Location, row, col)
            If hit = 4 Then
                Dim tabs = VisibleTabs()
                For i = 0 To tabs.Count - 1
                    If TabRect(i).Contains(e.Location) Then ActiveSheetIndex = tabs(i)
                Next
                Return
            End If
            If hit < 0 OrElse hit = 3 Then Return
            Dim sv = ActiveSheet
            EndEdit(True)
            If hit = 0 Then
                Dim wasActive = row = sv.ActiveRowIndex AndAlso col = sv.ActiveColumnIndex
                Select Case sv.OperationMode
                    Case OperationMode.Normal, OperationMode.ReadOnly
                    Case Else
                        Dim cols = If(sv.SelectionUnit = SelectionUnit.Cell, 1, -1)
                        Dim c0 = If(cols = 1, col, -1)
                        If (ModifierKeys And Keys.Control) <> 0 AndAlso sv.OperationMode <> OperationMode.SingleSelect Then
                            sv.Selections.Add(New CellRange(row, c0, 1, cols))
                        ElseIf (ModifierKeys And Keys.Shift) <> 0 AndAlso sv.OperationMode <> OperationMode.SingleSelect Then
                            Dim a = Math.Min(row, sv.ActiveRowIndex), z = Math.Max(row, sv.ActiveRowIndex)
                            sv.Selections.Clear()
                            sv.Selections.Add(New CellRange(a, c0, z - a + 1, cols))
                        Else
                            sv.Selections.Clear()
                            If sv.OperationMode <> OperationMode.RowMode Then sv.Selections.Add(New CellRange(row, c0, 1, cols))
                        End If
                End Select
                If (ModifierKeys And Keys.Shift) = 0 OrElse sv.OperationMode = OperationMode.Normal Then sv.SetActiveCell(row, col)
                Invalidate()
                Dim args = New CellClickEventArgs(GetRootWorkbook(), row, col, e.X, e.Y, e.Button, False, False)
                RaiseEvent CellClick(Me, args)
                If e.Button = MouseButtons.Left AndAlso TypeOf sv.Resolve(Spread.CellArea.Data, row, col).CellType Is CheckBoxCellType AndAlso CanEdit(sv, row, col) Then
                    Dim cell = sv.Cells(row, col)
                    cell.Value = Not CheckBoxCellType.IsChecked(cell.Value)
                    RaiseEvent EditChange(Me, New EditorNotifyEventArgs(GetRootWorkbook(), Nothing, row, col))
                ElseIf wasActive AndAlso e.Button = MouseButtons.Left Then
                    BeginEdit(Nothing)
                End If
            Else
                RaiseEvent CellClick(Me, New CellClickEventArgs(GetRootWorkbook(), row, col, e.X, e.Y, e.Button, hit = 1, hit = 2))
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim row, col As Integer
            Dim hit = HitTest(e.Location, row, col)
            If hit < 0 OrElse hit > 2 Then Return
            RaiseEvent CellDoubleClick(Me, New CellClickEventArgs(GetRootWorkbook(), row, col, e.X, e.Y, e.Button, hit = 1, hit = 2))
            If hit = 0 AndAlso _editor Is Nothing AndAlso Not TypeOf ActiveSheet.Resolve(Spread.CellArea.Data, row, col).CellType Is CheckBoxCellType Then BeginEdit(Nothing)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            SetTop(CurrentTop() - Math.Sign(e.Delta) * 3, CurrentLeft())
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If TextTipPolicy = TextTipPolicy.Off Then Return
            Dim row, col As Integer
            Dim hit = HitTest(e.Location, row, col)
            Dim p = New Point(col, row)
            If hit <> 0 Then p = New Point(-1, -1)
            If p = _tipCell Then Return
            _tipCell = p
            _tip.Hide(Me)
            If hit <> 0 Then Return
            Dim args = New TextTipFetchEventArgs(GetRootWorkbook(), row, col)
            RaiseEvent TextTipFetch(Me, args)
            If args.ShowTip AndAlso Not String.IsNullOrEmpty(args.TipText) Then _tip.Show(args.TipText, Me, e.X + 12, e.Y + 16, 5000)
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End, Keys.Enter
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim sv = ActiveSheet
            If e.Handled OrElse sv Is Nothing OrElse sv.RowCount = 0 Then Return
            Dim r = sv.ActiveRowIndex, c = sv.ActiveColumnIndex
            Dim page = Math.Max(1, _vbar.LargeChange)
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down, Keys.Enter : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.PageUp : r -= page
                Case Keys.PageDown : r += page
                Case Keys.Home : c = 0
                Case Keys.End : c = sv.ColumnCount - 1
                Case Keys.F2
                    BeginEdit(Nothing)
                    Return
                Case Keys.Space
                    If TypeOf sv.Resolve(Spread.CellArea.Data, r, c).CellType Is CheckBoxCellType AndAlso CanEdit(sv, r, c) Then
                        sv.Cells(r, c).Value = Not CheckBoxCellType.IsChecked(sv.Cells(r, c).Value)
                        RaiseEvent EditChange(Me, New EditorNotifyEventArgs(GetRootWorkbook(), Nothing, r, c))
                    End If
                    Return
                Case Else
                    Return
            End Select
            r = Math.Max(0, Math.Min(r, sv.RowCount - 1))
            c = Math.Max(0, Math.Min(c, sv.ColumnCount - 1))
            sv.SetActiveCell(r, c)
            If sv.OperationMode <> OperationMode.Normal AndAlso sv.OperationMode <> OperationMode.ReadOnly AndAlso sv.OperationMode <> OperationMode.RowMode Then
                sv.Selections.Clear()
                sv.Selections.Add(New CellRange(r, -1, 1, -1))
            End If
            ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = " "c AndAlso ActiveSheet IsNot Nothing AndAlso
               TypeOf ActiveSheet.Resolve(Spread.CellArea.Data, ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex).CellType Is CheckBoxCellType Then Return
            BeginEdit(e.KeyChar.ToString())
            e.Handled = _editor IsNot Nothing
        End Sub
#End Region

#Region "Editing"
        Private Shared Function CanEdit(sv As SheetView, r As Integer, c As Integer) As Boolean
            If r < 0 OrElse c < 0 OrElse r >= sv.RowCount OrElse c >= sv.ColumnCount Then Return False
            If sv.OperationMode <> OperationMode.Normal AndAlso sv.OperationMode <> OperationMode.RowMode Then Return False
            Dim st = sv.Resolve(Spread.CellArea.Data, r, c)
            If sv.Protect AndAlso st.Locked.GetValueOrDefault() Then Return False
            Dim ct = st.CellType
            If TypeOf ct Is ImageCellType OrElse TypeOf st.Value Is Image Then Return False
            If TypeOf ct Is TextCellType AndAlso DirectCast(ct, TextCellType).ReadOnly Then Return False
            If TypeOf ct Is RichTextCellType AndAlso DirectCast(ct, RichTextCellType).ReadOnly Then Return False
            If TypeOf ct Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType AndAlso DirectCast(ct, GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType).ReadOnly Then Return False
            Return True
        End Function

        ''' <summary>Opens an editor over the active cell when it may be edited; typed is the first key typed, if any.</summary>
        Private Sub BeginEdit(typed As String)
            Dim sv = ActiveSheet
            If sv Is Nothing OrElse _editor IsNot Nothing Then Return
            Dim r = sv.ActiveRowIndex, c = sv.ActiveColumnIndex
            If Not CanEdit(sv, r, c) Then Return
            Dim st = sv.Resolve(Spread.CellArea.Data, r, c)
            If TypeOf st.CellType Is CheckBoxCellType Then Return
            ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
            Dim rect = Rectangle.Round(CellRect(sv, r, c))
            Dim ed As Control
            If TypeOf st.CellType Is ComboBoxCellType Then
                Dim cb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDown}
                cb.Items.AddRange(DirectCast(st.CellType, ComboBoxCellType).Items)
                AddHandler cb.SelectedIndexChanged, Sub() OnEditorChanged()
                ed = cb
            Else
                Dim multi = TypeOf st.CellType Is RichTextCellType OrElse
                            (TypeOf st.CellType Is TextCellType AndAlso DirectCast(st.CellType, TextCellType).Multiline) OrElse
                            (TypeOf st.CellType Is GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType AndAlso DirectCast(st.CellType, GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType).Multiline)
                Dim tb As New TextBox With {.Multiline = multi, .BorderStyle = BorderStyle.None, .WordWrap = multi}
                If TypeOf st.CellType Is TextCellType Then tb.MaxLength = Math.Max(DirectCast(st.CellType, TextCellType).MaxLength, 1)
                ed = tb
            End If
            ed.Font = If(st.Font, Font)
            ed.Text = If(typed, sv.GetText(r, c).Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
            ed.ImeMode = sv.Columns.List(c).ImeMode
            ed.Bounds = New Rectangle(rect.X + 1, rect.Y + 1, Math.Max(rect.Width - 2, 20), Math.Max(rect.Height - 2, 16))
            _editRow = r
            _editCol = c
            _editor = ed
            AddHandler ed.TextChanged, Sub() OnEditorChanged()
            AddHandler ed.KeyDown, AddressOf EditorKeyDown
            AddHandler ed.Leave, Sub() EndEdit(True)
            Controls.Add(ed)
            ed.Focus()
            If TypeOf ed Is TextBox Then DirectCast(ed, TextBox).SelectionStart = ed.Text.Length
            If typed IsNot Nothing Then OnEditorChanged()
        End Sub

        Private Sub OnEditorChanged()
            If _editor IsNot Nothing Then RaiseEvent EditChange(Me, New EditorNotifyEventArgs(GetRootWorkbook(), _editor, _editRow, _editCol))
        End Sub

        Private Sub EditorKeyDown(sender As Object, e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Escape
                    EndEdit(False)
                    e.Handled = True
                Case Keys.Enter
                    If e.Alt OrElse e.Shift Then Return
                    EndEdit(True)
                    e.SuppressKeyPress = True
                Case Keys.Tab
                    EndEdit(True)
                    e.SuppressKeyPress = True
            End Select
        End Sub

        ''' <summary>Closes the editor, writing its text into the cell when commit is set.</summary>
        Private Sub EndEdit(commit As Boolean)
            Dim ed = _editor
            If ed Is Nothing Then Return
            _editor = Nothing
            Dim sv = ActiveSheet
            If commit AndAlso sv IsNot Nothing AndAlso _editRow < sv.RowCount Then
                Dim text = ed.Text.Replace(vbCrLf, vbLf)
                If text <> sv.GetText(_editRow, _editCol) Then sv.Cells(_editRow, _editCol).Value = text
            End If
            Controls.Remove(ed)
            ed.Dispose()
            Focus()
            Invalidate()
        End Sub
#End Region

#Region "Viewport"
        Public Function GetViewportTopRow(viewportIndex As Integer) As Integer
            ' This stub has a single viewport, so it ignores viewportIndex and returns the one
            ' shared top row. Spread keeps a separate top row for each viewport of a split sheet
            ' and returns the row for the index asked for.
            Return CurrentTop()
        End Function

        ''' <summary>The last row drawn, even partly, in the viewport.</summary>
        Public Function GetViewportBottomRow(viewportIndex As Integer) As Integer
            ' viewportIndex is ignored here as well, and the answer is always for the single
            ' viewport. Spread answers for the viewport named by the index.
            Dim sv = ActiveSheet
            If sv Is Nothing Then Return 0
            EnsureLayout()
            Dim area = CellArea()
            Dim y As Single = area.Y + HeaderHeight(sv)
            Dim last = CurrentTop()
            For r = CurrentTop() To sv.RowCount - 1
                If y >= area.Bottom Then Exit For
                If sv.Rows.List(r).Visible Then y += sv.Rows.SizeOf(r)
                last = r
            Next
            Return last
        End Function

        Public Sub SetViewportTopRow(viewportIndex As Integer, row As Integer)
            ' viewportIndex is ignored, and the single viewport scrolls. In Spread, only the named
            ' viewport of a split sheet would move.
            SetTop(row, CurrentLeft())
        End Sub

        Public Sub ShowActiveCell(vPos As VerticalPosition, hPos As HorizontalPosition)
            Dim sv = ActiveSheet
            If sv Is Nothing Then Return
            Dim r = sv.ActiveRowIndex, c = sv.ActiveColumnIndex
            Dim top = CurrentTop(), left = CurrentLeft()
            Dim bottom = GetViewportBottomRow(0)
            Dim rows = Math.Max(bottom - top, 1)
            Select Case vPos
                Case VerticalPosition.Top : top = r
                Case VerticalPosition.Center : top = r - rows \ 2
                Case VerticalPosition.Bottom : top = r - rows + 1
                Case Else
                    If r < top Then top = r
                    If r >= bottom AndAlso RowY(sv, r) + sv.Rows.SizeOf(Math.Max(r, 0)) > CellArea().Bottom Then top = r - rows + 1
            End Select
            ' This stub has no branch for HorizontalPosition.Center or Right, so they act like
            ' Nearest. Spread instead places the active column at the centre or the right edge of
            ' the view.
            If hPos = HorizontalPosition.Left OrElse c < left Then left = c
            If c > left AndAlso ColumnX(sv, c) + sv.Columns.SizeOf(Math.Max(c, 0)) > CellArea().Right Then left = c
            ' The view scrolls no further than its last row needs: rows that all fit stay at the top.
            Dim room = CellArea().Height - HeaderHeight(sv), h As Single = 0, maxTop = 0
            For k = sv.RowCount - 1 To 0 Step -1
                If sv.Rows.List(k).Visible Then h += sv.Rows.SizeOf(k)
                If h > room Then maxTop = k + 1 : Exit For
            Next
            SetTop(Math.Min(top, maxTop), left)
        End Sub
#End Region
    End Class
End Namespace
