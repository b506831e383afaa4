' Stand-in for the suite's daily order module: its base registration edits the fee codes (ys) that
' orders are written from. The program loads it by file name through DllReflection.
Imports cspModCommon
Imports cspVarSetup.clsVarSetup
Imports MySql.Data.MySqlClient

Namespace cspDaysOrder

    Public Class clsDaysOrder

        ''' <summary>Shows the fee codes for editing; 저장 writes the added and changed rows.</summary>
        Public Sub BatchBase(Gubun As String, UsrR As userRecord, Title As String)
            Const sql = " SELECT ys_code, ys_ymd, ys_myung, ys_hcode, ys_mcode, ys_ilto, ys_haesu, ys_yongbup, ys_chamgo, ys_dc FROM ys ORDER BY ys_code, ys_ymd "
            Dim dt = My_SELECT(myCon, sql, WSREC.DBDir)
            For Each c As DataColumn In dt.Columns
                c.DefaultValue = If(c.ColumnName = "ys_dc", "0", "")
            Next
            Using f As New Form With {.Text = Title & " 코드등록", .Size = New Size(820, 480), .StartPosition = FormStartPosition.CenterScreen}
                Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .DataSource = dt}
                Dim btn As New Button With {.Text = "저장", .Dock = DockStyle.Bottom}
                AddHandler btn.Click, Sub()
                                          grid.EndEdit()
                                          myCon.ChangeDatabase(WSREC.DBDir)
                                          Using da As New MySqlDataAdapter(sql, myCon), cb As New MySqlCommandBuilder(da)
                                              da.Update(CType(dt, DataTable))
                                          End Using
                                          Msg("저장되었습니다.", MessageBoxButtons.OK, 1, "")
                                      End Sub
                f.Controls.Add(grid)
                f.Controls.Add(btn)
                f.ShowDialog()
            End Using
        End Sub

    End Class

End Namespace
