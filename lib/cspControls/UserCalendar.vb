Namespace cspControls

    ''' <summary>
    ''' A month calendar of 6 weeks × 7 days. Each day can carry a marker beside its number
    ''' (Insert_Day_Left) and a text in its body (Insert_Day). A double click raises CellDoubleClicked.
    ''' </summary>
    Public Class UserCalendar
        Inherits UserControl

        ''' <summary>
        ''' Holds what the Insert methods set for one day. A Color left unset stays Color.Empty,
        ''' which OnPaint treats as "no fill" or "black text".
        ''' </summary>
        Private Class DayInfo
            Public LeftText As String = ""
            Public LeftFore As Color
            Public LeftBack As Color
            Public LeftFont As Font
            Public Text As String = ""
            Public Fore As Color
            Public Back As Color
        End Class

        Private Const HeadHeight As Integer = 20
        ''' <summary>
        ''' Always the first of the displayed month. OnPaint compares only its Month with each
        ''' cell's date to grey out the days before and after that month.
        ''' </summary>
        Private month As Date = Date.Today
        Private ReadOnly days As New Dictionary(Of String, DayInfo)

        ''' <summary>yyyyMMdd of every day laid out, to its (column, row) in the grid.</summary>
        Public ReadOnly Property DicRowCol As New Dictionary(Of String, Point)

        ''' <summary>
        ''' Makecal overwrites both properties. Setting them directly does not move the grid, which
        ''' is laid out only by Makecal.
        ''' </summary>
        Public Property StartDate As Date
        Public Property EndDate As Date

        Public Event CellDoubleClicked(ByVal SelDate As DateTime)

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
            Makecal(Date.Today)
        End Sub

        ''' <summary>Lays out the month of d and clears the day texts.</summary>
        Public Sub Makecal(ByVal d As Date)
            month = New Date(d.Year, d.Month, 1)
            ' The grid starts on the Sunday on or before the 1st. If the 1st is a Wednesday
            ' (DayOfWeek 3), StartDate is three days earlier, so cells 0 to 2 show the previous
            ' month's last days.
            StartDate = month.AddDays(-CInt(month.DayOfWeek))
            EndDate = StartDate.AddDays(41)
            DicRowCol.Clear()
            days.Clear()
            For i As Integer = 0 To 41
                ' Cell i goes to column i Mod 7 and row i \ 7. For example, i = 10 lands at column
                ' 3, row 1.
                DicRowCol(StartDate.AddDays(i).ToString("yyyyMMdd")) = New Point(i Mod 7, i \ 7)
            Next
            Invalidate()
        End Sub

        ''' <summary>
        ''' Creates the entry on first use, so a day with only a marker or only a text still gets an
        ''' entry. Such an entry keeps empty colours for the part that was never set.
        ''' </summary>
        Private Function Info(ByVal ymd As String) As DayInfo
            If Not days.ContainsKey(ymd) Then days(ymd) = New DayInfo
            Return days(ymd)
        End Function

        Public Sub Insert_Day(ByVal ymd As String, ByVal foreColor As Color, ByVal backColor As Color, ByVal text As String)
            ' Dates outside the 42 laid-out cells are ignored, so texts for another month must be
            ' inserted after Makecal for that month.
            If Not DicRowCol.ContainsKey(ymd) Then Exit Sub
            With Info(ymd)
                .Text = If(text, "")
                .Fore = foreColor
                .Back = backColor
            End With
            Invalidate()
        End Sub

        Public Sub Insert_Day_Left(ByVal ymd As String, ByVal text As String, ByVal foreColor As Color, ByVal backColor As Color, ByVal font As Font)
            If Not DicRowCol.ContainsKey(ymd) Then Exit Sub
            With Info(ymd)
                .LeftText = If(text, "")
                .LeftFore = foreColor
                .LeftBack = backColor
                .LeftFont = font
            End With
            Invalidate()
        End Sub

        Private Function CellRect(ByVal col As Integer, ByVal row As Integer) As Rectangle
            ' The seven columns split the width evenly, and the six rows split the height left
            ' below the header. At 700×320, a cell is 100×50, so cell (2, 1) is (200, 70, 100,
            ' 50).
            Dim w = ClientSize.Width / 7.0!
            Dim h = (ClientSize.Height - HeadHeight) / 6.0!
            Return Rectangle.Round(New RectangleF(col * w, HeadHeight + row * h, w, h))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim names = {"일", "월", "화", "수", "목", "금", "토"}
            ' Both objects are disposed at the end of painting. A LeftFont passed to
            ' Insert_Day_Left is only borrowed and stays owned by its caller.
            Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center},
                  small As New Font(Font.FontFamily, 7.5!)
                For c As Integer = 0 To 6
                    Dim r = CellRect(c, 0)
                    Dim hr As New Rectangle(r.X, 0, r.Width, HeadHeight)
                    g.FillRectangle(Brushes.Gainsboro, hr)
                    g.DrawString(names(c), Font, If(c = 0, Brushes.Red, If(c = 6, Brushes.Blue, Brushes.Black)), hr, sf)
                Next
                For Each kv In DicRowCol
                    Dim d = Date.ParseExact(kv.Key, "yyyyMMdd", Nothing)
                    Dim r = CellRect(kv.Value.X, kv.Value.Y)
                    Dim di As DayInfo = Nothing
                    days.TryGetValue(kv.Key, di)
                    ' The background is filled first, so the today outline, the border and the
                    ' texts are drawn over it.
                    If di IsNot Nothing AndAlso Not di.Back.IsEmpty Then
                        Using b As New SolidBrush(di.Back) : g.FillRectangle(b, r) : End Using
                    End If
                    If d = Date.Today Then g.DrawRectangle(Pens.Orange, r.X + 1, r.Y + 1, r.Width - 3, r.Height - 3)
                    g.DrawRectangle(Pens.LightGray, r)
                    ' Days of other months are silver whatever their column. Otherwise column 0
                    ' (Sunday) is red and column 6 is blue.
                    Dim dayColor = If(d.Month <> month.Month, Color.Silver, If(kv.Value.X = 0, Color.Red, If(kv.Value.X = 6, Color.Blue, Color.Black)))
                    Dim numText = d.Day.ToString()
                    Dim numSize = g.MeasureString(numText, Font)
                    TextRenderer.DrawText(g, numText, Font, New Point(r.X + 1, r.Y + 1), dayColor)
                    If di Is Nothing Then Continue For
                    If di.LeftText <> "" Then
                        Dim lf = If(di.LeftFont, small)
                        ' The marker sits right of the day number, in the width left after the
                        ' number. It is as tall as the number and ends with an ellipsis when it
                        ' does not fit.
                        Dim lr As New Rectangle(r.X + CInt(numSize.Width) + 1, r.Y + 1, r.Width - CInt(numSize.Width) - 2, CInt(numSize.Height))
                        If Not di.LeftBack.IsEmpty Then
                            Using b As New SolidBrush(di.LeftBack) : g.FillRectangle(b, lr) : End Using
                        End If
                        TextRenderer.DrawText(g, di.LeftText, lf, lr, If(di.LeftFore.IsEmpty, Color.Black, di.LeftFore), TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                    End If
                    If di.Text <> "" Then
                        ' The body text fills the cell below the number and wraps at word breaks.
                        ' Whatever does not fit is cut off at the cell's bottom edge.
                        Dim br As New Rectangle(r.X + 1, r.Y + CInt(numSize.Height) + 1, r.Width - 2, r.Height - CInt(numSize.Height) - 2)
                        TextRenderer.DrawText(g, di.Text, small, br, If(di.Fore.IsEmpty, Color.Black, di.Fore), TextFormatFlags.Left Or TextFormatFlags.WordBreak)
                    End If
                Next
            End Using
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            For Each kv In DicRowCol
                ' Each of the 42 cells is tested in turn, and the first one that contains the
                ' point raises the event. A double click on the header row matches no cell, so it
                ' raises nothing.
                If CellRect(kv.Value.X, kv.Value.Y).Contains(e.Location) Then
                    RaiseEvent CellDoubleClicked(Date.ParseExact(kv.Key, "yyyyMMdd", Nothing))
                    Exit For
                End If
            Next
        End Sub
    End Class

End Namespace
