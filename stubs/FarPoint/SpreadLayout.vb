' Stands in for FarPoint Spread's serialized layout that `New FpSpread(LegacyBehaviors.None, resources.GetObject(key))`
' reads from a form's .resx. This stand-in's format: the .resx entry is a plain string holding XML:
'   <Spread>
'     <Sheet name="Sheet1" rows="3" columns="2" rowHeight="20" columnWidth="60" columnHeader="true" rowHeader="true"
'            protect="true" operationMode="Normal|RowMode|ExtendedSelect|ReadOnly|SingleSelect|MultiSelect" gridLines="true">
'       <Column index="0" tag="코드" label="코드" width="60" visible="true" locked="true" type="..." align="..." valign="..." />
'       <Row index="0" height="25" visible="true" />
'       <Cell row="0" col="0" text="..." tag="v병동" rowSpan="1" colSpan="3" type="..." locked="true" align="..." valign="..."
'             font="맑은 고딕,10,Bold" fore="#000000" back="#F0F0F0" border="LTRB" borderColor="#000000" style="StretchAndScale" />
'     </Sheet>
'   </Spread>
' Every attribute except Column/Row index and Cell row/col is optional. Sheets, columns and rows are numbered from 0.
' type: text (wrap="true" makes it multi-line and wrapping), check, image (style = a FarPoint.Win.RenderStyle name),
' combo (items="a|b"), date (format="HH:mm"), richtext. align: Left|Center|Right; valign: Top|Center|Bottom.
' border: the sides to draw, any of the letters L T R B. Colours are HTML colours. font: name,size[,Bold][,Underline].
Imports System.Xml.Linq
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread
    Friend Module SpreadLayout
        Friend Sub Load(spread As FpSpread, resource As Object)
            If resource Is Nothing Then Return
            Dim doc = XDocument.Parse(Convert.ToString(resource))
            For Each xs In doc.Root.Elements("Sheet")
                Dim sv As New SheetView(If(A(xs, "name"), "Sheet" & (spread.Sheets.Count + 1)))
                If A(xs, "rowHeight") IsNot Nothing Then sv.Rows.Default.Height = CSng(Num(A(xs, "rowHeight")))
                If A(xs, "columnWidth") IsNot Nothing Then sv.Columns.Default.Width = CSng(Num(A(xs, "columnWidth")))
                sv.RowCount = CInt(Num(If(A(xs, "rows"), "0")))
                sv.ColumnCount = CInt(Num(If(A(xs, "columns"), "0")))
                sv.ColumnHeader.Visible = Bool(A(xs, "columnHeader"), True)
                sv.RowHeader.Visible = Bool(A(xs, "rowHeader"), True)
                sv.Protect = Bool(A(xs, "protect"), True)
                If A(xs, "operationMode") IsNot Nothing Then sv.OperationMode = [Enum].Parse(GetType(OperationMode), A(xs, "operationMode"), True)
                If Not Bool(A(xs, "gridLines"), True) Then
                    sv.HorizontalGridLine = New GridLine(GridLineType.None)
                    sv.VerticalGridLine = New GridLine(GridLineType.None)
                End If
                For Each xc In xs.Elements("Column")
                    Dim col = sv.Columns(CInt(Num(A(xc, "index"))))
                    If A(xc, "tag") IsNot Nothing Then col.Tag = A(xc, "tag")
                    If A(xc, "label") IsNot Nothing Then col.Label = A(xc, "label")
                    If A(xc, "width") IsNot Nothing Then col.Width = CSng(Num(A(xc, "width")))
                    col.Visible = Bool(A(xc, "visible"), True)
                    If A(xc, "locked") IsNot Nothing Then col.Locked = Bool(A(xc, "locked"), False)
                    If A(xc, "type") IsNot Nothing Then col.CellType = MakeType(xc)
                    If A(xc, "align") IsNot Nothing Then col.HorizontalAlignment = [Enum].Parse(GetType(CellHorizontalAlignment), A(xc, "align"), True)
                    If A(xc, "valign") IsNot Nothing Then col.VerticalAlignment = [Enum].Parse(GetType(CellVerticalAlignment), A(xc, "valign"), True)
                Next
                For Each xr In xs.Elements("Row")
                    Dim row = sv.Rows(CInt(Num(A(xr, "index"))))
                    If A(xr, "height") IsNot Nothing Then row.Height = CSng(Num(A(xr, "height")))
                    row.Visible = Bool(A(xr, "visible"), True)
                Next
                For Each xc In xs.Elements("Cell")
                    Dim r = CInt(Num(A(xc, "row"))), c = CInt(Num(A(xc, "col")))
                    Dim cell = sv.Cells(r, c)
                    If A(xc, "type") IsNot Nothing Then cell.CellType = MakeType(xc)
                    If A(xc, "text") IsNot Nothing Then cell.Value = A(xc, "text")
                    If A(xc, "tag") IsNot Nothing Then cell.Tag = A(xc, "tag")
                    If A(xc, "locked") IsNot Nothing Then cell.Locked = Bool(A(xc, "locked"), True)
                    If A(xc, "align") IsNot Nothing Then cell.HorizontalAlignment = [Enum].Parse(GetType(CellHorizontalAlignment), A(xc, "align"), True)
                    If A(xc, "valign") IsNot Nothing Then cell.VerticalAlignment = [Enum].Parse(GetType(CellVerticalAlignment), A(xc, "valign"), True)
                    If A(xc, "fore") IsNot Nothing Then cell.ForeColor = ColorTranslator.FromHtml(A(xc, "fore"))
                    If A(xc, "back") IsNot Nothing Then cell.BackColor = ColorTranslator.FromHtml(A(xc, "back"))
                    If A(xc, "font") IsNot Nothing Then cell.Font = MakeFont(A(xc, "font"))
                    If A(xc, "border") IsNot Nothing Then
                        Dim sides = A(xc, "border").ToUpperInvariant()
                        Dim bc = If(A(xc, "borderColor") Is Nothing, Color.Black, ColorTranslator.FromHtml(A(xc, "borderColor")))
                        cell.Border = New FarPoint.Win.LineBorder(bc, 1, sides.Contains("L"), sides.Contains("T"), sides.Contains("R"), sides.Contains("B"))
                    End If
                    Dim rs = CInt(Num(If(A(xc, "rowSpan"), "1"))), cs = CInt(Num(If(A(xc, "colSpan"), "1")))
                    If rs > 1 OrElse cs > 1 Then sv.AddSpanCell(r, c, rs, cs)
                Next
                spread.Sheets.Add(sv)
            Next
        End Sub

        Private Function A(x As XElement, name As String) As String
            Return x.Attribute(name)?.Value
        End Function

        Private Function Num(s As String) As Double
            Return Double.Parse(s, Globalization.CultureInfo.InvariantCulture)
        End Function

        Private Function Bool(s As String, dflt As Boolean) As Boolean
            Return If(s Is Nothing, dflt, String.Equals(s, "true", StringComparison.OrdinalIgnoreCase))
        End Function

        Private Function MakeFont(s As String) As Font
            Dim parts = s.Split(","c)
            Dim style = FontStyle.Regular
            For i = 2 To parts.Length - 1
                style = style Or CType([Enum].Parse(GetType(FontStyle), parts(i).Trim(), True), FontStyle)
            Next
            Return New Font(parts(0).Trim(), CSng(Num(parts(1).Trim())), style)
        End Function

        Private Function MakeType(x As XElement) As BaseCellType
            Select Case A(x, "type").ToLowerInvariant()
                Case "check" : Return New CheckBoxCellType
                Case "image"
                    Return New ImageCellType With {.Style = If(A(x, "style") Is Nothing, RenderStyle.StretchAndScale, [Enum].Parse(GetType(RenderStyle), A(x, "style"), True))}
                Case "combo" : Return New ComboBoxCellType With {.Items = If(A(x, "items"), "").Split("|"c)}
                Case "date"
                    Return New DateTimeCellType With {.DateTimeFormat = If(A(x, "format") Is Nothing, DateTimeFormat.ShortDate, DateTimeFormat.UserDefined), .UserDefinedFormat = A(x, "format")}
                Case "richtext" : Return New RichTextCellType
                Case Else
                    Dim wrap = Bool(A(x, "wrap"), False)
                    Return New TextCellType With {.Multiline = wrap, .WordWrap = wrap}
            End Select
        End Function
    End Module
End Namespace
