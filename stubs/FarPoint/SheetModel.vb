' Stands in for FarPoint Spread's sheet model: SheetView with its cells, rows, columns, headers, spans,
' selections and sorting (FarPoint.Win.Spread.SheetView, Cell, Row, Column, Cells, Rows, Columns,
' ColumnHeader, RowHeader, ColumnFooter, FilterBar, Model.CellRange).
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread.Model
    Public Class CellRange
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property RowCount As Integer
        Public ReadOnly Property ColumnCount As Integer

        Public Sub New(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Me.Row = row
            Me.Column = column
            Me.RowCount = rowCount
            Me.ColumnCount = columnCount
        End Sub

        Public Function Contains(r As Integer, c As Integer) As Boolean
            Return (Row < 0 OrElse (r >= Row AndAlso r < Row + RowCount)) AndAlso
                   (Column < 0 OrElse (c >= Column AndAlso c < Column + ColumnCount))
        End Function
    End Class
End Namespace

Namespace FarPoint.Win.Spread
    Friend Enum CellArea
        Data
        ColumnHeader
        RowHeader
    End Enum

    ''' <summary>What one cell, row or column holds; unset style values are Empty/Nothing/General.</summary>
    Friend Class StyleData
        Public Value As Object
        Public Tag As Object
        Public Note As String
        Public CellType As BaseCellType
        Public Locked As Boolean?
        Public BackColor As Color = Color.Empty
        Public ForeColor As Color = Color.Empty
        Public Font As Font
        Public HAlign As CellHorizontalAlignment
        Public VAlign As CellVerticalAlignment
        Public Border As FarPoint.Win.LineBorder
        Public TextIndent As Integer
    End Class

    Friend Class LineInfo
        Inherits StyleData
        Public Size As Single = -1
        Public Visible As Boolean = True
        Public Resizable As Boolean = True
        Public ImeMode As ImeMode
        Public Cells As New Dictionary(Of Integer, StyleData)

        Public Function CopyDefault() As LineInfo
            Return New LineInfo With {.Visible = Visible, .Resizable = Resizable}
        End Function
    End Class

    ''' <summary>A cell or a block of cells; a setter writes every cell of the block.</summary>
    Public Class Cell
        Friend ReadOnly Sheet As SheetView
        Friend ReadOnly Area As CellArea
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property Row2 As Integer
        Public ReadOnly Property Column2 As Integer

        Friend Sub New(sheet As SheetView, area As CellArea, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            Me.Sheet = sheet
            Me.Area = area
            Row = r1
            Column = c1
            Row2 = r2
            Column2 = c2
        End Sub

        Private Function Anchor() As StyleData
            Return If(Sheet.GetData(Area, Row, Column, False), New StyleData)
        End Function

        Private Sub Apply(action As Action(Of StyleData))
            For r = Row To Row2
                For c = Column To Column2
                    Dim d = Sheet.GetData(Area, r, c, True)
                    If d IsNot Nothing Then action(d)
                Next
            Next
            Sheet.Changed()
        End Sub

        Public Property Value As Object
            Get
                Return Anchor().Value
            End Get
            Set(v As Object)
                Apply(Sub(d) d.Value = v)
            End Set
        End Property

        Public Property Text As String
            Get
                Return Sheet.FormatCell(Area, Row, Column)
            End Get
            Set(v As String)
                Apply(Sub(d) d.Value = v)
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return Anchor().Tag
            End Get
            Set(v As Object)
                Apply(Sub(d) d.Tag = v)
            End Set
        End Property

        Public Property Note As String
            Get
                Return Anchor().Note
            End Get
            Set(v As String)
                Apply(Sub(d) d.Note = v)
            End Set
        End Property

        Public Property CellType As BaseCellType
            Get
                Return Sheet.Resolve(Area, Row, Column).CellType
            End Get
            Set(v As BaseCellType)
                Apply(Sub(d) d.CellType = v)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return Sheet.Resolve(Area, Row, Column).Locked.Value
            End Get
            Set(v As Boolean)
                Apply(Sub(d) d.Locked = v)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return Anchor().BackColor
            End Get
            Set(v As Color)
                Apply(Sub(d) d.BackColor = v)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return Anchor().ForeColor
            End Get
            Set(v As Color)
                Apply(Sub(d) d.ForeColor = v)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return Sheet.Resolve(Area, Row, Column).Font
            End Get
            Set(v As Font)
                Apply(Sub(d) d.Font = v)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return Anchor().HAlign
            End Get
            Set(v As CellHorizontalAlignment)
                Apply(Sub(d) d.HAlign = v)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return Anchor().VAlign
            End Get
            Set(v As CellVerticalAlignment)
                Apply(Sub(d) d.VAlign = v)
            End Set
        End Property

        Public Property Border As FarPoint.Win.LineBorder
            Get
                Return Anchor().Border
            End Get
            Set(v As FarPoint.Win.LineBorder)
                Apply(Sub(d) d.Border = v)
            End Set
        End Property

        Public Property TextIndent As Integer
            Get
                Return Anchor().TextIndent
            End Get
            Set(v As Integer)
                Apply(Sub(d) d.TextIndent = v)
            End Set
        End Property

        Public Property VisualStyles As FarPoint.Win.VisualStyles
    End Class

    Public Class Cells
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _area As CellArea

        Friend Sub New(sheet As SheetView, area As CellArea)
            _sheet = sheet
            _area = area
        End Sub

        Public Function [Get](row As Integer, column As Integer) As Cell
            Return New Cell(_sheet, _area, row, column, row, column)
        End Function

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return [Get](row, column)
            End Get
        End Property

        Default Public ReadOnly Property Item(row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Get
                Return New Cell(_sheet, _area, row, column, row2, column2)
            End Get
        End Property
    End Class

    ''' <summary>A row or column, or a block of them: what rows and columns hold alike.</summary>
    Public MustInherit Class LineItem
        Friend ReadOnly Sheet As SheetView
        Friend ReadOnly Owner As Lines
        Public ReadOnly Property Index As Integer
        Protected ReadOnly _last As Integer

        Friend Sub New(owner As Lines, index As Integer, last As Integer)
            Me.Owner = owner
            Sheet = owner.Sheet
            Me.Index = index
            _last = last
        End Sub

        Private Protected Function Info() As LineInfo
            Return Owner.Info(Index)
        End Function

        Private Protected Sub Apply(action As Action(Of LineInfo))
            For i = Index To _last
                action(Owner.Info(i))
            Next
            Sheet.Changed()
        End Sub

        Public Property Visible As Boolean
            Get
                Return Info().Visible
            End Get
            Set(v As Boolean)
                Apply(Sub(l) l.Visible = v)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return Info().Locked.GetValueOrDefault()
            End Get
            Set(v As Boolean)
                Apply(Sub(l) l.Locked = v)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return Info().BackColor
            End Get
            Set(v As Color)
                Apply(Sub(l) l.BackColor = v)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return Info().ForeColor
            End Get
            Set(v As Color)
                Apply(Sub(l) l.ForeColor = v)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return Info().Font
            End Get
            Set(v As Font)
                Apply(Sub(l) l.Font = v)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return Info().HAlign
            End Get
            Set(v As CellHorizontalAlignment)
                Apply(Sub(l) l.HAlign = v)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return Info().VAlign
            End Get
            Set(v As CellVerticalAlignment)
                Apply(Sub(l) l.VAlign = v)
            End Set
        End Property

        Public Property CellType As BaseCellType
            Get
                Return Info().CellType
            End Get
            Set(v As BaseCellType)
                Apply(Sub(l) l.CellType = v)
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return Info().Tag
            End Get
            Set(v As Object)
                Apply(Sub(l) l.Tag = v)
            End Set
        End Property

        Public Property Resizable As Boolean
            Get
                Return Info().Resizable
            End Get
            Set(v As Boolean)
                Apply(Sub(l) l.Resizable = v)
            End Set
        End Property

        Public Property VisualStyles As FarPoint.Win.VisualStyles
    End Class

    ''' <summary>A row or a block of rows (or header rows).</summary>
    Public Class Row
        Inherits LineItem

        Friend Sub New(owner As Rows, index As Integer, last As Integer)
            MyBase.New(owner, index, last)
        End Sub

        Public Property Height As Single
            Get
                Return Owner.SizeOf(Index)
            End Get
            Set(v As Single)
                Apply(Sub(l) l.Size = v)
            End Set
        End Property


        Public Sub Remove()
            CType(Owner, Rows).Remove(Index, _last - Index + 1)
        End Sub
    End Class

    ''' <summary>A column or a block of columns (or row-header columns).</summary>
    Public Class Column
        Inherits LineItem

        Friend Sub New(owner As Columns, index As Integer, last As Integer)
            MyBase.New(owner, index, last)
        End Sub

        Public Property Label As String
            Get
                Return Sheet.ColumnHeader.Cells(Sheet.ColumnHeader.RowCount - 1, Index).Text
            End Get
            Set(v As String)
                Sheet.ColumnHeader.Cells(Sheet.ColumnHeader.RowCount - 1, Index, Sheet.ColumnHeader.RowCount - 1, _last).Value = v
            End Set
        End Property

        Public Property Width As Single
            Get
                Return Owner.SizeOf(Index)
            End Get
            Set(v As Single)
                Apply(Sub(l) l.Size = v)
            End Set
        End Property

        Public Property ImeMode As ImeMode
            Get
                Return Info().ImeMode
            End Get
            Set(v As ImeMode)
                Apply(Sub(l) l.ImeMode = v)
            End Set
        End Property

    End Class

    ''' <summary>The rows or columns of a sheet or of a header; index -1 stands for the defaults new ones take.</summary>
    Public MustInherit Class Lines
        Friend ReadOnly Sheet As SheetView
        Friend ReadOnly List As New List(Of LineInfo)
        Friend ReadOnly Def As New LineInfo

        Friend Sub New(sheet As SheetView, defaultSize As Single)
            Me.Sheet = sheet
            Def.Size = defaultSize
        End Sub

        Friend Function Info(i As Integer) As LineInfo
            Return If(i = -1, Def, List(i))
        End Function

        Friend Function SizeOf(i As Integer) As Single
            Dim l = Info(i)
            Return If(l.Size < 0, Def.Size, l.Size)
        End Function

        Friend Sub SetCount(n As Integer)
            While List.Count < n
                List.Add(Def.CopyDefault())
            End While
            If List.Count > n Then List.RemoveRange(n, List.Count - n)
            Sheet.Changed()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

    End Class

    Public Class Rows
        Inherits Lines
        Private ReadOnly _isData As Boolean

        Friend Sub New(sheet As SheetView, isData As Boolean)
            MyBase.New(sheet, 20)
            _isData = isData
        End Sub

        Public ReadOnly Property [Default] As Row
            Get
                Return New Row(Me, -1, -1)
            End Get
        End Property

        Public Function [Get](index As Integer) As Row
            Return New Row(Me, index, index)
        End Function

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return [Get](index)
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer, index2 As Integer) As Row
            Get
                Return New Row(Me, index, index2)
            End Get
        End Property

        Public Sub Add(index As Integer, count As Integer)
            For i = 1 To count
                List.Insert(Math.Min(index, List.Count), Def.CopyDefault())
            Next
            If _isData Then Sheet.ShiftRows(index, count)
            Sheet.Changed()
        End Sub

        Public Sub Remove(index As Integer, count As Integer)
            List.RemoveRange(index, Math.Min(count, List.Count - index))
            If _isData Then Sheet.ShiftRows(index, -count)
            Sheet.Changed()
        End Sub
    End Class

    Public Class Columns
        Inherits Lines

        Friend Sub New(sheet As SheetView, defaultWidth As Single)
            MyBase.New(sheet, defaultWidth)
        End Sub

        Public ReadOnly Property [Default] As Column
            Get
                Return New Column(Me, -1, -1)
            End Get
        End Property

        Public Function [Get](index As Integer) As Column
            Return New Column(Me, index, index)
        End Function

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return [Get](index)
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer, index2 As Integer) As Column
            Get
                Return New Column(Me, index, index2)
            End Get
        End Property

        ''' <summary>The column whose Tag is this string, or Nothing.</summary>
        Default Public ReadOnly Property Item(tag As String) As Column
            Get
                For i = 0 To List.Count - 1
                    If List(i).Tag IsNot Nothing AndAlso Convert.ToString(List(i).Tag) = tag Then Return [Get](i)
                Next
                Return Nothing
            End Get
        End Property
    End Class

    Public Class ColumnHeader
        Private ReadOnly _sheet As SheetView
        Public ReadOnly Property Cells As Cells
        Public ReadOnly Property Rows As Rows
        Public ReadOnly Property DefaultStyle As New StyleInfo
        Private _visible As Boolean = True

        Friend Sub New(sheet As SheetView)
            _sheet = sheet
            Cells = New Cells(sheet, CellArea.ColumnHeader)
            Rows = New Rows(sheet, False)
            Rows.SetCount(1)
        End Sub

        Public ReadOnly Property Columns As Columns
            Get
                Return _sheet.Columns
            End Get
        End Property

        Public Property RowCount As Integer
            Get
                Return Rows.Count
            End Get
            Set(v As Integer)
                Rows.SetCount(v)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(v As Boolean)
                _visible = v
                _sheet.Changed()
            End Set
        End Property
    End Class

    Public Class RowHeader
        Private ReadOnly _sheet As SheetView
        Public ReadOnly Property Cells As Cells
        Public ReadOnly Property Columns As Columns
        Public ReadOnly Property DefaultStyle As New StyleInfo
        Private _visible As Boolean = True

        Friend Sub New(sheet As SheetView)
            _sheet = sheet
            Cells = New Cells(sheet, CellArea.RowHeader)
            Columns = New Columns(sheet, 35)
            Columns.SetCount(1)
        End Sub

        Public ReadOnly Property Rows As Rows
            Get
                Return _sheet.Rows
            End Get
        End Property

        Public Property ColumnCount As Integer
            Get
                Return Columns.Count
            End Get
            Set(v As Integer)
                Columns.SetCount(v)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible AndAlso Columns.Count > 0
            End Get
            Set(v As Boolean)
                _visible = v
                _sheet.Changed()
            End Set
        End Property
    End Class

    ''' <summary>The column footer is kept (the designers set it) but never shown.</summary>
    Public Class ColumnFooter
        Private ReadOnly _sheet As SheetView
        Public ReadOnly Property Rows As Rows
        Public ReadOnly Property DefaultStyle As New StyleInfo
        Public Property Visible As Boolean

        Friend Sub New(sheet As SheetView)
            _sheet = sheet
            Rows = New Rows(sheet, False)
            Rows.SetCount(1)
        End Sub

        Public ReadOnly Property Columns As Columns
            Get
                Return _sheet.Columns
            End Get
        End Property
    End Class

    Public Class FilterBar
        Public ReadOnly Property DefaultStyle As New StyleInfo
    End Class

    ''' <summary>A sheet of the spread: the model the control paints, edits and prints.</summary>
    Public Class SheetView
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Friend Owner As FpSpread
        Private _rows As Rows
        Private _columns As Columns
        Private _header As ColumnHeader
        Private _rowHeader As RowHeader
        Private _headerCells As Dictionary(Of Long, StyleData)
        Private _rowHeaderCells As Dictionary(Of Long, StyleData)
        Friend Spans As List(Of CellRange)
        Friend Selections As List(Of CellRange)
        Private _activeRow As Integer
        Private _activeColumn As Integer
        Private _visible As Boolean = True

        Public Property SheetName As String = "Sheet1"
        Public Property ReferenceStyle As ReferenceStyle
        Public Property ActiveSkin As SheetSkin
        Public Property OperationMode As OperationMode
        Public Property SelectionPolicy As SelectionPolicy
        Public Property SelectionUnit As SelectionUnit
        Public Property Protect As Boolean = True
        Public Property NamedStyles As New NamedStyleCollection
        Public Property HorizontalGridLine As New GridLine(GridLineType.Flat)
        Public Property VerticalGridLine As New GridLine(GridLineType.Flat)
        Public Property PrintInfo As PrintInfo
        Public Property Cells As Cells
        Public Property ColumnFooter As ColumnFooter
        Public Property FilterBar As FilterBar
        Public Property DefaultStyle As StyleInfo
        Public Property SheetCornerStyle As StyleInfo
        Public Property ColumnFooterSheetCornerStyle As StyleInfo
        Public Property FilterBarHeaderStyle As StyleInfo

        Public Sub New()
            Reset()
        End Sub

        Public Sub New(name As String)
            Me.New()
            SheetName = name
        End Sub

        ''' <summary>Back to an empty 500 x 500 sheet (the designers leave those counts unset when they keep them).</summary>
        Public Sub Reset()
            _rows = New Rows(Me, True)
            _columns = New Columns(Me, 60)
            _headerCells = New Dictionary(Of Long, StyleData)
            _rowHeaderCells = New Dictionary(Of Long, StyleData)
            _header = New ColumnHeader(Me)
            _rowHeader = New RowHeader(Me)
            Spans = New List(Of CellRange)
            Selections = New List(Of CellRange)
            Cells = New Cells(Me, CellArea.Data)
            ColumnFooter = New ColumnFooter(Me)
            FilterBar = New FilterBar
            DefaultStyle = New StyleInfo
            SheetCornerStyle = New StyleInfo
            ColumnFooterSheetCornerStyle = New StyleInfo
            FilterBarHeaderStyle = New StyleInfo
            PrintInfo = New PrintInfo
            _rows.SetCount(500)
            _columns.SetCount(500)
            _activeRow = 0
            _activeColumn = 0
        End Sub

        Public ReadOnly Property Rows As Rows
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return _columns
            End Get
        End Property

        Public ReadOnly Property ColumnHeader As ColumnHeader
            Get
                Return _header
            End Get
        End Property

        Public ReadOnly Property RowHeader As RowHeader
            Get
                Return _rowHeader
            End Get
        End Property

        Public Property RowCount As Integer
            Get
                Return _rows.Count
            End Get
            Set(v As Integer)
                _rows.SetCount(v)
                If _activeRow >= v Then _activeRow = Math.Max(v - 1, 0)
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return _columns.Count
            End Get
            Set(v As Integer)
                _columns.SetCount(v)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(v As Boolean)
                _visible = v
                If Owner IsNot Nothing Then Owner.SheetsChanged()
            End Set
        End Property

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.SheetChanged(Me)
        End Sub

        Friend Function GetData(area As CellArea, r As Integer, c As Integer, create As Boolean) As StyleData
            Dim d As StyleData = Nothing
            Select Case area
                Case CellArea.Data
                    If r < 0 OrElse r >= _rows.Count OrElse c < 0 Then Return Nothing
                    Dim cells = _rows.List(r).Cells
                    If Not cells.TryGetValue(c, d) AndAlso create Then
                        d = New StyleData
                        cells(c) = d
                    End If
                Case Else
                    Dim dic = If(area = CellArea.ColumnHeader, _headerCells, _rowHeaderCells)
                    Dim key = CLng(r) * 100000L + c
                    If Not dic.TryGetValue(key, d) AndAlso create Then
                        d = New StyleData
                        dic(key) = d
                    End If
            End Select
            Return d
        End Function

        ''' <summary>A cell's effective style: the cell, then its row, then its column, then the sheet defaults.</summary>
        Friend Function Resolve(area As CellArea, r As Integer, c As Integer) As StyleData
            Dim layers As New List(Of StyleData)
            Dim d = GetData(area, r, c, False)
            If d IsNot Nothing Then layers.Add(d)
            Dim dflt As StyleInfo = DefaultStyle
            Select Case area
                Case CellArea.Data
                    If r >= 0 AndAlso r < _rows.Count Then layers.Add(_rows.List(r))
                    If c >= 0 AndAlso c < _columns.Count Then layers.Add(_columns.List(c))
                Case CellArea.ColumnHeader
                    dflt = _header.DefaultStyle
                Case CellArea.RowHeader
                    dflt = _rowHeader.DefaultStyle
            End Select
            Dim res As New StyleData With {.Value = If(d Is Nothing, Nothing, d.Value), .Border = If(d Is Nothing, Nothing, d.Border),
                                           .TextIndent = If(d Is Nothing, 0, d.TextIndent)}
            For Each l In layers
                If res.CellType Is Nothing Then res.CellType = l.CellType
                If Not res.Locked.HasValue Then res.Locked = l.Locked
                If res.BackColor.IsEmpty Then res.BackColor = l.BackColor
                If res.ForeColor.IsEmpty Then res.ForeColor = l.ForeColor
                If res.Font Is Nothing Then res.Font = l.Font
                If res.HAlign = CellHorizontalAlignment.General Then res.HAlign = l.HAlign
                If res.VAlign = CellVerticalAlignment.General Then res.VAlign = l.VAlign
            Next
            If Not res.Locked.HasValue Then res.Locked = dflt.Locked
            If res.BackColor.IsEmpty Then res.BackColor = dflt.BackColor
            If res.ForeColor.IsEmpty Then res.ForeColor = dflt.ForeColor
            If res.Font Is Nothing Then res.Font = dflt.Font
            If res.HAlign = CellHorizontalAlignment.General Then res.HAlign = dflt.HorizontalAlignment
            If res.VAlign = CellVerticalAlignment.General Then res.VAlign = dflt.VerticalAlignment
            Return res
        End Function

        Friend Function FormatCell(area As CellArea, r As Integer, c As Integer) As String
            Dim s = Resolve(area, r, c)
            If s.Value Is Nothing Then Return ""
            If s.CellType IsNot Nothing Then Return s.CellType.Format(s.Value)
            If TypeOf s.Value Is Image Then Return ""
            Return Convert.ToString(s.Value)
        End Function

        ''' <summary>Moves spans, selections and the active row after rows were added (count &gt; 0) or removed.</summary>
        Friend Sub ShiftRows(index As Integer, count As Integer)
            For i = Spans.Count - 1 To 0 Step -1
                Dim s = Spans(i)
                If s.Row >= index Then
                    If count < 0 AndAlso s.Row < index - count Then
                        Spans.RemoveAt(i)
                    Else
                        Spans(i) = New CellRange(s.Row + count, s.Column, s.RowCount, s.ColumnCount)
                    End If
                End If
            Next
            Selections.Clear()
            If _activeRow >= _rows.Count Then _activeRow = Math.Max(_rows.Count - 1, 0)
        End Sub

        Public Sub AddRows(row As Integer, count As Integer)
            _rows.Add(row, count)
        End Sub

        Public Sub RemoveRows(row As Integer, count As Integer)
            _rows.Remove(row, count)
        End Sub

        Public Sub ClearRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, dataOnly As Boolean)
            For r = Math.Max(row, 0) To Math.Min(row + rowCount, _rows.Count) - 1
                For c = column To column + columnCount - 1
                    Dim d = GetData(CellArea.Data, r, c, False)
                    If d Is Nothing Then Continue For
                    If dataOnly Then d.Value = Nothing Else _rows.List(r).Cells.Remove(c)
                Next
            Next
            Changed()
        End Sub

        Public Sub AddSpanCell(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Spans.RemoveAll(Function(s) s.Row = row AndAlso s.Column = column)
            If rowCount > 1 OrElse columnCount > 1 Then Spans.Add(New CellRange(row, column, rowCount, columnCount))
            Changed()
        End Sub

        Public Function GetSpanCell(row As Integer, column As Integer) As CellRange
            For Each s In Spans
                If s.Contains(row, column) Then Return s
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' The flag is ignored in this stub: only a cell value that is not null and not an empty
        ''' string counts. In Spread, the flag chooses which kinds of cell content count as
        ''' non-empty.
        ''' </summary>
        Public Function GetLastNonEmptyRow(flag As NonEmptyItemFlag) As Integer
            For r = _rows.Count - 1 To 0 Step -1
                For Each d In _rows.List(r).Cells.Values
                    If d.Value IsNot Nothing AndAlso Not (TypeOf d.Value Is String AndAlso CStr(d.Value) = "") Then Return r
                Next
            Next
            Return -1
        End Function

        Public Function GetText(row As Integer, column As Integer) As String
            Return FormatCell(CellArea.Data, row, column)
        End Function

        ''' <summary>The first data cell after startCell (row by row) whose Tag equals tag.</summary>
        Public Function GetCellFromTag(startCell As Cell, tag As Object) As Cell
            Dim key = Convert.ToString(tag)
            Dim sr = If(startCell Is Nothing, 0, startCell.Row)
            Dim sc = If(startCell Is Nothing, -1, startCell.Column)
            For r = sr To _rows.Count - 1
                For Each kv In _rows.List(r).Cells.OrderBy(Function(x) x.Key)
                    If r = sr AndAlso kv.Key <= sc Then Continue For
                    If kv.Value.Tag IsNot Nothing AndAlso Convert.ToString(kv.Value.Tag) = key Then Return Cells(r, kv.Key)
                Next
            Next
            Return Nothing
        End Function

        ''' <summary>The height that shows every cell of the row, wrapped to its column width.</summary>
        Public Function GetPreferredRowHeight(row As Integer) As Single
            Dim h As Single = _rows.Def.Size
            Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
                For c = 0 To _columns.Count - 1
                    Dim text = GetText(row, c)
                    If text = "" Then Continue For
                    Dim st = Resolve(CellArea.Data, row, c)
                    Dim f = If(st.Font, If(Owner IsNot Nothing, Owner.Font, Control.DefaultFont))
                    Dim size = g.MeasureString(text, f, Math.Max(CInt(_columns.SizeOf(c)) - 4, 1))
                    h = Math.Max(h, size.Height + 4)
                Next
            End Using
            Return h
        End Function

        Public Property ActiveRowIndex As Integer
            Get
                Return _activeRow
            End Get
            Set(v As Integer)
                _activeRow = v
                Changed()
            End Set
        End Property

        Public Property ActiveColumnIndex As Integer
            Get
                Return _activeColumn
            End Get
            Set(v As Integer)
                _activeColumn = v
                Changed()
            End Set
        End Property

        Public Sub SetActiveCell(row As Integer, column As Integer)
            _activeRow = row
            _activeColumn = column
            Changed()
        End Sub

        Public Sub AddSelection(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            If SelectionPolicy <> SelectionPolicy.MultiRange Then Selections.Clear()
            Selections.Add(New CellRange(row, column, rowCount, columnCount))
            Changed()
        End Sub

        Public Sub ClearSelection()
            Selections.Clear()
            Changed()
        End Sub

        Public Function GetSelection(index As Integer) As CellRange
            Return Selections(index)
        End Function

        Public ReadOnly Property SelectionCount As Integer
            Get
                Return Selections.Count
            End Get
        End Property

        Public ReadOnly Property IsBlockSelected As Boolean
            Get
                Return Selections.Count > 0
            End Get
        End Property

        Public Function IsSelected(row As Integer, column As Integer) As Boolean
            Return Selections.Any(Function(s) s.Contains(row, column))
        End Function

        ''' <summary>Sorts the data rows by one column's values (numbers as numbers, else as text).</summary>
        Public Sub SortRows(column As Integer, ascending As Boolean, showIndicator As Boolean)
            Dim key = Function(l As LineInfo) As Object
                          Dim d As StyleData = Nothing
                          l.Cells.TryGetValue(column, d)
                          Return If(d Is Nothing, Nothing, d.Value)
                      End Function
            Dim cmp As Comparison(Of LineInfo) =
                Function(a, b)
                    Dim x = key(a), y = key(b)
                    Dim n As Integer
                    If IsNumeric(x) AndAlso IsNumeric(y) Then
                        n = CDbl(x).CompareTo(CDbl(y))
                    Else
                        n = String.Compare(Convert.ToString(x), Convert.ToString(y), StringComparison.CurrentCulture)
                    End If
                    Return If(ascending, n, -n)
                End Function
            Dim sorted = _rows.List.Select(Function(l, i) (l, i)).ToList()
            sorted.Sort(Function(a, b)
                            Dim n = cmp(a.l, b.l)
                            Return If(n <> 0, n, a.i.CompareTo(b.i))
                        End Function)
            _rows.List.Clear()
            _rows.List.AddRange(sorted.Select(Function(t) t.l))
            Changed()
        End Sub
    End Class

    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)
        Private ReadOnly _owner As FpSpread

        Friend Sub New(owner As FpSpread)
            _owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As SheetView
            Get
                Return Me.FirstOrDefault(Function(s) s.SheetName = name)
            End Get
        End Property

        Public Sub AddRange(sheets As SheetView())
            For Each s In sheets
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            item.Owner = _owner
            MyBase.InsertItem(index, item)
            _owner.SheetsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _owner.SheetsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.SheetsChanged()
        End Sub
    End Class
End Namespace
