Imports System.Runtime.CompilerServices
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Namespace cspModComSpread

    Partial Public Module modComSpread

        ''' <summary>
        ''' Marks each grid that already has the click handler, so it is attached once per grid. Its
        ''' keys are weak, so this table alone does not keep a disposed grid alive.
        ''' </summary>
        Private ReadOnly nodeSpreads As New ConditionalWeakTable(Of FpSpread, Object)

        ''' <summary>
        ''' Makes the cell a node: a plus/minus box (open at first) whose click hides or shows the
        ''' rows below it that sNode_SubCreate gave the same key.
        ''' </summary>
        Public Sub sNode_Create(ByVal sheet As SheetView, ByVal row As Integer, ByVal column As Integer, ByVal key As String, ByVal text As String,
                                ByVal plusImage As Image, ByVal minusImage As Image, Optional ByVal imageSize As Size = Nothing)
            ' The node is a check box: True shows the minus image and means open. Value starts as
            ' True, so the rows below start shown.
            Dim ct As New CheckBoxCellType
            ct.Picture.True = FitImage(minusImage, imageSize)
            ct.Picture.False = FitImage(plusImage, imageSize)
            With sheet.Cells(row, column)
                .CellType = ct
                .Value = True
                .Tag = key
                .Note = text
            End With
            ' The handler is attached only if the sheet sits on a grid inside a form that is
            ' already open. Otherwise, clicks on this node do nothing.
            HookNodes(sheet)
        End Sub

        ''' <summary>A row under the node key; image, when given, is shown in the cell.</summary>
        Public Sub sNode_SubCreate(ByVal sheet As SheetView, ByVal row As Integer, ByVal column As Integer, ByVal key As String, ByVal text As String,
                                   Optional ByVal image As Image = Nothing)
            ' Rows under a node carry the node's key in the same column. Without an image, the
            ' cell keeps its cell type.
            With sheet.Cells(row, column)
                .Tag = key
                .Note = text
                If image IsNot Nothing Then
                    .CellType = New ImageCellType
                    .Value = image
                End If
            End With
        End Sub

        Private Function FitImage(ByVal img As Image, ByVal size As Size) As Image
            ' With no size given (Size.Empty) the image is used as it is. Otherwise a new scaled
            ' Bitmap is made on each call.
            If img Is Nothing OrElse size.IsEmpty Then Return img
            Return New Bitmap(img, size)
        End Function

        Private Sub HookNodes(ByVal sheet As SheetView)
            For Each f As Form In Application.OpenForms
                Dim spread = FindSpread(f, sheet)
                If spread Is Nothing Then Continue For
                Dim dummy As Object = Nothing
                If Not nodeSpreads.TryGetValue(spread, dummy) Then
                    nodeSpreads.Add(spread, New Object)
                    AddHandler spread.CellClick, AddressOf Node_CellClick
                End If
                ' Stops at the first open form whose controls hold a grid with this sheet.
                Exit Sub
            Next
        End Sub

        Private Function FindSpread(ByVal parent As Control, ByVal sheet As SheetView) As FpSpread
            For Each c As Control In parent.Controls
                Dim s = TryCast(c, FpSpread)
                If s IsNot Nothing AndAlso s.Sheets.Contains(sheet) Then Return s
                s = FindSpread(c, sheet)
                If s IsNot Nothing Then Return s
            Next
            Return Nothing
        End Function

        Private Sub Node_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs)
            If e.ColumnHeader OrElse e.RowHeader OrElse e.Button <> MouseButtons.Left OrElse e.Row < 0 Then Exit Sub
            Dim spread = DirectCast(sender, FpSpread)
            Dim sheet = spread.ActiveSheet
            Dim cell = sheet.Cells(e.Row, e.Column)
            ' Only tagged check box cells are nodes; clicks on any other cell pass through.
            If Not TypeOf cell.CellType Is CheckBoxCellType OrElse cell.Tag Is Nothing Then Exit Sub
            Dim before = CheckBoxCellType.IsChecked(cell.Value)
            ' The grid may toggle an editable box itself after this event; look once it has finished.
            spread.BeginInvoke(Sub()
                                   ' If the grid has already toggled the value, it is left alone;
                                   ' otherwise it is toggled here. Either way, one click changes
                                   ' the state exactly once.
                                   If CheckBoxCellType.IsChecked(cell.Value) = before Then cell.Value = Not before
                                   Dim open = Not before
                                   For r As Integer = e.Row + 1 To sheet.RowCount - 1
                                       Dim sc = sheet.Cells(r, e.Column)
                                       ' Stops at the first row whose tag differs or that is
                                       ' itself a node. For example, with a node on row 3, rows 4
                                       ' to 6 tagged the same, and a node on row 7, closing row 3
                                       ' hides only rows 4 to 6.
                                       If Not Object.Equals(sc.Tag, cell.Tag) OrElse TypeOf sc.CellType Is CheckBoxCellType Then Exit For
                                       sheet.Rows(r).Visible = open
                                   Next
                               End Sub)
        End Sub

    End Module

End Namespace
