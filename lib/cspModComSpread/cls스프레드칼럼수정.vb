Imports System.IO
Imports FarPoint.Win.Spread

Namespace cspModComSpread

    ''' <summary>
    ''' Lets the user reorder and show/hide a grid's columns, and keeps that layout per grid in a
    ''' file under the user's local application data.
    ''' </summary>
    Public NotInheritable Class cls스프레드칼럼수정

        Private Shared Function LayoutFile(ByVal spread As FpSpread, ByVal userKey As String) As String
            ' Without an AccessibleName, the key is "form name.grid name". If FindForm returns
            ' Nothing, concatenation treats it as empty, giving ".grid name". For example, form
            ' F1, grid fp and user key u give F1.fp.u.txt.
            Dim key = If(String.IsNullOrEmpty(spread.AccessibleName), spread.FindForm()?.Name & "." & spread.Name, spread.AccessibleName)
            If Not String.IsNullOrEmpty(userKey) Then key &= "." & userKey
            ' Any character not allowed in a file name becomes "_", so keys that differ only in
            ' such characters share one file.
            For Each ch In Path.GetInvalidFileNameChars()
                key = key.Replace(ch, "_"c)
            Next
            ' The file lives under the user's local application data, in cspLib\columns.
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "cspLib", "columns", key & ".txt")
        End Function

        ''' <summary>
        ''' A column is named by its String Tag, or by its Label when the Tag is empty. Two columns
        ''' with the same name are told apart only by position, in SettingLoad.
        ''' </summary>
        Private Shared Function ColumnKey(ByVal sheet As SheetView, ByVal c As Integer) As String
            Dim tag = TryCast(sheet.Columns(c).Tag, String)
            Return If(String.IsNullOrEmpty(tag), sheet.Columns(c).Label, tag)
        End Function

        ''' <summary>Shows the column list of the active sheet; OK saves the new order and visibility.</summary>
        Public Shared Sub FormLoad(ByVal spread As FpSpread, ByVal userKey As String)
            Dim sheet = spread.ActiveSheet
            Using frm As New Form With {.Text = "열 위치 변경", .Size = New Size(320, 420), .StartPosition = FormStartPosition.CenterParent,
                                        .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False}
                Dim list As New CheckedListBox With {.Location = New Point(8, 8), .Size = New Size(200, 360), .CheckOnClick = True}
                Dim btnUp As New Button With {.Text = "▲ 위로", .Location = New Point(216, 8), .Width = 80}
                Dim btnDown As New Button With {.Text = "▼ 아래로", .Location = New Point(216, 40), .Width = 80}
                Dim btnOk As New Button With {.Text = "확인", .Location = New Point(216, 310), .Width = 80, .DialogResult = DialogResult.OK}
                Dim btnCancel As New Button With {.Text = "취소", .Location = New Point(216, 342), .Width = 80, .DialogResult = DialogResult.Cancel}
                frm.Controls.AddRange({list, btnUp, btnDown, btnOk, btnCancel})
                frm.AcceptButton = btnOk
                frm.CancelButton = btnCancel
                For c As Integer = 0 To sheet.ColumnCount - 1
                    ' Each item pairs the column's name with its current index. The check box
                    ' starts as the column's visibility.
                    list.Items.Add(New KeyValuePair(Of String, Integer)(ColumnKey(sheet, c), c), sheet.Columns(c).Visible)
                Next
                list.DisplayMember = "Key"
                Dim move = Sub(d As Integer)
                               Dim i = list.SelectedIndex
                               ' Does nothing with no selection or at either end of the list.
                               If i < 0 OrElse i + d < 0 OrElse i + d >= list.Items.Count Then Exit Sub
                               Dim item = list.Items(i)
                               Dim chk = list.GetItemChecked(i)
                               ' Removing and reinserting an item drops its check state, so the
                               ' state is read first and set again at the new position.
                               list.Items.RemoveAt(i)
                               list.Items.Insert(i + d, item)
                               list.SetItemChecked(i + d, chk)
                               list.SelectedIndex = i + d
                           End Sub
                AddHandler btnUp.Click, Sub() move(-1)
                AddHandler btnDown.Click, Sub() move(1)
                ' Cancel or closing the dialog writes nothing. OK only writes the file; the sheet
                ' itself changes when SettingLoad runs.
                If frm.ShowDialog(spread.FindForm()) <> DialogResult.OK Then Exit Sub
                Dim lines As New List(Of String)
                For i As Integer = 0 To list.Items.Count - 1
                    Dim kv = DirectCast(list.Items(i), KeyValuePair(Of String, Integer))
                    ' Each line has the form "name|1 or 0|width". The width is read from the
                    ' column at its original index, so moving a column keeps its width.
                    lines.Add(kv.Key & "|" & If(list.GetItemChecked(i), "1", "0") & "|" & sheet.Columns(kv.Value).Width)
                Next
                Dim file = LayoutFile(spread, userKey)
                ' Creates the whole folder path, and does nothing when it already exists.
                Directory.CreateDirectory(Path.GetDirectoryName(file))
                IO.File.WriteAllLines(file, lines)
            End Using
        End Sub

        ''' <summary>Exchanges two columns: their settings (the label is the header text) and cells.</summary>
        Private Shared Sub SwapColumns(ByVal sheet As SheetView, ByVal a As Integer, ByVal b As Integer)
            Dim ca = sheet.Columns(a), cb = sheet.Columns(b)
            ' A tuple keeps a's settings while b's are copied over them. Column settings not in
            ' this list stay where they were.
            Dim t = (ca.Label, ca.Tag, ca.Width, ca.Visible, ca.CellType, ca.Locked, ca.HorizontalAlignment, ca.BackColor, ca.ForeColor)
            ca.Label = cb.Label : ca.Tag = cb.Tag : ca.Width = cb.Width : ca.Visible = cb.Visible : ca.CellType = cb.CellType
            ca.Locked = cb.Locked : ca.HorizontalAlignment = cb.HorizontalAlignment : ca.BackColor = cb.BackColor : ca.ForeColor = cb.ForeColor
            cb.Label = t.Label : cb.Tag = t.Tag : cb.Width = t.Width : cb.Visible = t.Visible : cb.CellType = t.CellType
            cb.Locked = t.Locked : cb.HorizontalAlignment = t.HorizontalAlignment : cb.BackColor = t.BackColor : cb.ForeColor = t.ForeColor
            For r As Integer = 0 To sheet.RowCount - 1
                Dim x = sheet.Cells(r, a), y = sheet.Cells(r, b)
                ' Only each cell's Value, Tag and CellType move. Any other cell setting stays with
                ' its position.
                Dim v = (x.Value, x.Tag, x.CellType)
                x.Value = y.Value : x.Tag = y.Tag : x.CellType = y.CellType
                y.Value = v.Value : y.Tag = v.Tag : y.CellType = v.CellType
            Next
        End Sub

        ''' <summary>Applies the saved layout (order, visibility, width) to the active sheet.</summary>
        Public Shared Sub SettingLoad(ByVal spread As FpSpread, ByVal userKey As String)
            Dim file = LayoutFile(spread, userKey)
            If Not IO.File.Exists(file) Then Exit Sub
            Dim sheet = spread.ActiveSheet
            ' pos is the next slot to fill. Columns left of pos are already placed and are never
            ' searched again.
            Dim pos = 0
            For Each line In IO.File.ReadAllLines(file)
                Dim p = line.Split("|"c)
                ' Lines without exactly three parts are skipped.
                If p.Length <> 3 Then Continue For
                ' A saved name with no match at or after pos is skipped, and pos does not advance.
                For c As Integer = pos To sheet.ColumnCount - 1
                    If ColumnKey(sheet, c) = p(0) Then
                        ' Moves the found column left one place at a time, keeping the others in
                        ' order. With columns A B C and saved lines C then A: C at index 2 goes
                        ' through swaps (1,2) and (0,1) to give C A B; A then matches at pos 1
                        ' with no swap.
                        For k As Integer = c To pos + 1 Step -1
                            SwapColumns(sheet, k - 1, k)
                        Next
                        sheet.Columns(pos).Visible = (p(1) = "1")
                        ' CSng throws on a width that is not a number in the current culture.
                        sheet.Columns(pos).Width = CSng(p(2))
                        pos += 1
                        Exit For
                    End If
                Next
            Next
        End Sub
    End Class

End Namespace
