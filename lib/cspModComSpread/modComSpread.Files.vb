Imports System.IO
Imports System.Text
Imports FarPoint.Win.Spread

Namespace cspModComSpread

    Partial Public Module modComSpread

        ''' <summary>
        ''' Writes the active sheet's visible columns to a CSV file that Excel opens, under a name the
        ''' user picks (title by default). withHeader adds the column header texts as the first line.
        ''' </summary>
        Public Sub SaveExcel(ByVal title As String, ByVal spread As FpSpread, ByVal withHeader As Boolean)
            Dim sheet = spread.ActiveSheet
            Dim fileName As String
            Using dlg As New SaveFileDialog With {.FileName = title & "_" & Date.Now.ToString("yyyyMMdd") & ".csv",
                                                  .Filter = "Excel CSV (*.csv)|*.csv", .OverwritePrompt = True}
                If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
                fileName = dlg.FileName
            End Using
            Dim cols = Enumerable.Range(0, sheet.ColumnCount).Where(Function(c) sheet.Columns(c).Visible).ToList()
            Dim quote = Function(s As String) """" & (s & "").Replace("""", """""") & """"
            Dim sb As New StringBuilder
            If withHeader Then
                sb.AppendLine(String.Join(",", cols.Select(Function(c) quote(sheet.ColumnHeader.Cells(0, c).Text))))
            End If
            For r As Integer = 0 To sheet.RowCount - 1
                sb.AppendLine(String.Join(",", cols.Select(Function(c) quote(sheet.Cells(r, c).Text))))
            Next
            File.WriteAllText(fileName, sb.ToString(), New UTF8Encoding(True))
            MessageBox.Show(fileName & " 에 저장되었습니다.", title)
        End Sub

    End Module

End Namespace
