' Stand-in for the suite's patient search module: finds a patient (wj) by name or chart number and
' hands back the chart. The program loads it by file name through DllReflection.
Imports cspModCommon

Namespace cspSeek

    Public Class clsSeek

        Public Class PatientRow
            Public Property Chart As String
            Public Property Name As String
            Public Property Sex As String
            Public Property Birthday As String
        End Class

        ''' <summary>Shows the search; Chart receives the chosen patient's chart number ("" when cancelled).</summary>
        Public Sub InjukSearch(Owner As Object, UsrR As Object, Gubun As String, ByRef Chart As String)
            Using f As New Form With {.Text = "환자검색 (" & Gubun & ")", .Size = New Size(520, 420), .StartPosition = FormStartPosition.CenterScreen}
                Dim txt As New TextBox With {.Location = New Point(10, 10), .Width = 300}
                Dim btn As New Button With {.Text = "조회", .Location = New Point(320, 8)}
                Dim grid As New DataGridView With {.Location = New Point(10, 40), .Size = New Size(485, 330), .ReadOnly = True,
                    .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AllowUserToAddRows = False, .MultiSelect = False}
                f.Controls.AddRange({txt, btn, grid})
                f.AcceptButton = btn
                AddHandler btn.Click, Sub()
                                          Dim q = Trim(txt.Text)
                                          grid.DataSource = DpQuery(Of PatientRow)(myCon,
                                              " SELECT wj_chart AS Chart, wj_suname AS Name, wj_sex AS Sex, wj_birthday AS Birthday FROM wj " &
                                              " WHERE wj_chart LIKE CONCAT(@q, '%') OR wj_suname LIKE CONCAT('%', @q, '%') ORDER BY wj_suname, wj_chart ",
                                              New With {q}, WSREC.DBDir)
                                      End Sub
                AddHandler grid.CellDoubleClick, Sub(s, e)
                                                     If e.RowIndex >= 0 Then f.DialogResult = DialogResult.OK
                                                 End Sub
                Chart = ""
                If f.ShowDialog(TryCast(Owner, IWin32Window)) = DialogResult.OK AndAlso grid.CurrentRow IsNot Nothing Then
                    Chart = DirectCast(grid.CurrentRow.DataBoundItem, PatientRow).Chart
                End If
            End Using
        End Sub

    End Class

End Namespace
