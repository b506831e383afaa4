Imports System.Runtime.CompilerServices
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Namespace cspModComSpread

    ''' <summary>Helpers for the Spread grids: cells by tag, selections, sorting, search, nodes and printing.</summary>
    Public Module modComSpread

        ''' <summary>The cell in row of the column whose Tag is tag.</summary>
        <Extension>
        Public Function CellX(ByVal sheet As SheetView, ByVal row As Integer, ByVal tag As String) As Cell
            For c As Integer = 0 To sheet.ColumnCount - 1
                If String.Equals(TryCast(sheet.Columns(c).Tag, String), tag) Then Return sheet.Cells(row, c)
            Next
            Return Nothing
        End Function

        <Extension>
        Public Function CellX(ByVal sheet As SheetView, ByVal row As Integer, ByVal column As Integer) As Cell
            Return sheet.Cells(row, column)
        End Function

        ''' <summary>
        ''' Adds the chosen sides (left, top, right, bottom) to the border of every cell in
        ''' row1..row2, col1..col2, keeping the sides the cells already have.
        ''' </summary>
        Public Sub BorderSet(ByVal sheet As SheetView, ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer,
                             ByVal lineColor As Color, ByVal left As Boolean, ByVal top As Boolean, ByVal right As Boolean, ByVal bottom As Boolean)
            If lineColor.IsEmpty Then lineColor = Color.Black
            For r As Integer = Math.Min(row1, row2) To Math.Max(row1, row2)
                For c As Integer = Math.Min(col1, col2) To Math.Max(col1, col2)
                    Dim cell = sheet.Cells(r, c)
                    Dim old = cell.Border
                    Dim had = old IsNot Nothing
                    cell.Border = New FarPoint.Win.LineBorder(lineColor, 1, left OrElse (had AndAlso old.Left), top OrElse (had AndAlso old.Top),
                                                              right OrElse (had AndAlso old.Right), bottom OrElse (had AndAlso old.Bottom))
                Next
            Next
        End Sub

        ''' <summary>Prints sheet sheetIndex of spread; a printer error is shown instead of thrown.</summary>
        <Extension>
        Public Sub SafePrint(ByVal owner As FpSpread, ByVal spread As FpSpread, ByVal sheetIndex As Integer)
            Try
                spread.PrintSheet(sheetIndex)
            Catch ex As Exception
                MessageBox.Show("인쇄하지 못했습니다." & vbCrLf & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        ''' <summary>The selected rows in ascending order; the active row when nothing is selected.</summary>
        Public Function GetSelectionRowList(ByVal sheet As SheetView) As List(Of Integer)
            Dim rows As New SortedSet(Of Integer)
            For i As Integer = 0 To sheet.SelectionCount - 1
                Dim cr = sheet.GetSelection(i)
                Dim first = If(cr.Row < 0, 0, cr.Row)
                Dim last = If(cr.Row < 0, sheet.RowCount, cr.Row + cr.RowCount) - 1
                For r As Integer = first To Math.Min(last, sheet.RowCount - 1)
                    rows.Add(r)
                Next
            Next
            If rows.Count = 0 AndAlso sheet.ActiveRowIndex >= 0 AndAlso sheet.ActiveRowIndex < sheet.RowCount Then rows.Add(sheet.ActiveRowIndex)
            Return rows.ToList()
        End Function

        Public Function GetSelection_RowList(ByVal sheet As SheetView) As List(Of Integer)
            Return GetSelectionRowList(sheet)
        End Function

        ''' <summary>True when the sheet has a selected block of more than one row.</summary>
        Public Function IsBlockedSpread(ByVal spread As FpSpread, ByVal sheetIndex As Integer) As Boolean
            Dim sheet = spread.Sheets(sheetIndex)
            For i As Integer = 0 To sheet.SelectionCount - 1
                Dim cr = sheet.GetSelection(i)
                If cr.Row < 0 OrElse cr.RowCount > 1 Then Return True
            Next
            Return False
        End Function

        ''' <summary>A right click outside the selection makes the clicked row the active, selected row.</summary>
        Public Sub SetActiveCell_RClick(ByVal spread As FpSpread, ByVal e As CellClickEventArgs)
            If e.ColumnHeader OrElse e.Row < 0 Then Exit Sub
            Dim sheet = spread.ActiveSheet
            If sheet.IsSelected(e.Row, e.Column) Then Exit Sub
            sheet.ClearSelection()
            sheet.SetActiveCell(e.Row, e.Column)
            sheet.AddSelection(e.Row, 0, 1, sheet.ColumnCount)
        End Sub

        ''' <summary>A header click in column e.Column checks every row, or unchecks all when all are checked.</summary>
        Public Sub CheckAll_SpreadHeader(ByVal spread As FpSpread, ByVal e As CellClickEventArgs)
            Dim sheet = spread.ActiveSheet
            Dim allChecked = sheet.RowCount > 0
            For r As Integer = 0 To sheet.RowCount - 1
                If Not CheckBoxCellType.IsChecked(sheet.Cells(r, e.Column).Value) Then
                    allChecked = False
                    Exit For
                End If
            Next
            For r As Integer = 0 To sheet.RowCount - 1
                sheet.Cells(r, e.Column).Value = Not allChecked
            Next
        End Sub

        Private ReadOnly sortState As New ConditionalWeakTable(Of SheetView, Tuple(Of Integer, Boolean))

        ''' <summary>A header click sorts the rows by that column: ascending first, then the other way on each further click.</summary>
        Public Sub SpreadSort(ByVal sender As Object, ByVal e As CellClickEventArgs)
            If Not e.ColumnHeader Then Exit Sub
            Dim sheet As SheetView = DirectCast(sender, FpSpread).ActiveSheet
            Dim last As Tuple(Of Integer, Boolean) = Nothing
            Dim ascending = True
            If sortState.TryGetValue(sheet, last) Then
                If last.Item1 = e.Column Then ascending = Not last.Item2
                sortState.Remove(sheet)
            End If
            sortState.Add(sheet, Tuple.Create(e.Column, ascending))
            sheet.SortRows(e.Column, ascending, True)
        End Sub

        ''' <summary>Asks for a text and moves to the next row whose cell in column contains it.</summary>
        Public Sub SprSearchShow(ByVal spread As FpSpread, ByVal sheetIndex As Integer, ByVal column As Integer, ByVal headerText As String)
            Dim sheet = spread.Sheets(sheetIndex)
            Dim find = Trim(InputBox("[" & headerText & "] 에서 찾을 내용", "찾기"))
            If find = "" OrElse sheet.RowCount = 0 Then Exit Sub
            Dim start = Math.Max(sheet.ActiveRowIndex, -1)
            For n As Integer = 1 To sheet.RowCount
                Dim r = (start + n) Mod sheet.RowCount
                If (sheet.Cells(r, column).Text & "").IndexOf(find, StringComparison.OrdinalIgnoreCase) >= 0 Then
                    sheet.ClearSelection()
                    sheet.SetActiveCell(r, column)
                    sheet.AddSelection(r, 0, 1, sheet.ColumnCount)
                    spread.ShowActiveCell(VerticalPosition.Center, HorizontalPosition.Nearest)
                    Exit Sub
                End If
            Next
            MessageBox.Show("[" & find & "] 을(를) 찾지 못했습니다.", "찾기")
        End Sub

        ''' <summary>Gives every grid on the form an arrow cursor, or a hand (clickable rows) when hand is True.</summary>
        Public Sub SpreadSetCursor(ByVal parent As Control, Optional ByVal hand As Boolean = False)
            For Each c As Control In parent.Controls
                If TypeOf c Is FpSpread Then
                    c.Cursor = If(hand, Cursors.Hand, Cursors.Arrow)
                Else
                    SpreadSetCursor(c, hand)
                End If
            Next
        End Sub

    End Module

End Namespace
