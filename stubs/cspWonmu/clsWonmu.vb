' Stand-in for the suite's ward administration module: assigns the current inpatients to the groups
' (groupbase) of a therapy kind, kept in patientgroup. The program loads it by file name through DllReflection.
Imports cspModCommon
Imports cspVarSetup.clsVarSetup

Namespace cspWonmu

    Public Class clsWonmu

        Public Class InpatientRow
            Public Property ItAuto As Long
            Public Property Chart As String
            Public Property Ibymd As String
            Public Property Suname As String
            Public Property Sex As String
            Public Property Birthday As String
            Public Property Bscode As String
            Public Property GroupCode As String
            Friend SavedGroup As String
        End Class

        Public Class GroupRow
            Public Property Code As String
            Public Property Name As String
        End Class

        ''' <summary>Shows today's inpatients with their group for psyGubun; 저장 writes the changed ones as of today.</summary>
        Public Sub PatientGroup(UsrR As userRecord, psyGubun As String, Title As String)
            Dim today = Format(Now, "yyyyMMdd")
            Dim groups = DpQuery(Of GroupRow)(myCon, " SELECT gb_group AS Code, CONCAT(gb_group, ' ', gb_groupname) AS Name FROM groupbase
                 WHERE gb_section = '20' AND gb_gubun = @psyGubun AND gb_index = '0' ORDER BY gb_group ", New With {psyGubun}, WSREC.DBDir)
            groups.Insert(0, New GroupRow With {.Code = "", .Name = ""})
            Dim rows = DpQuery(Of InpatientRow)(myCon, " SELECT it_auto AS ItAuto, it_chart AS Chart, it_ibymd AS Ibymd, it_suname AS Suname,
                 it_sex AS Sex, it_birthday AS Birthday, it_bscode AS Bscode,
                 IFNULL(( SELECT pg_group FROM patientgroup WHERE pg_itauto = it_auto AND pg_psygubun = @psyGubun AND pg_ymd <= @today
                          AND pg_dc <> '1' ORDER BY pg_ymd DESC LIMIT 1 ), '') AS GroupCode
                 FROM it WHERE it_ibymd <= @today AND (it_teymd = '' OR it_teymd >= @today) AND it_gubun <> '2'
                 ORDER BY it_bscode, it_suname ", New With {psyGubun, today}, WSREC.DBDir)
            rows.ForEach(Sub(r) r.SavedGroup = r.GroupCode)

            Using f As New Form With {.Text = Title & " 환자그룹등록", .Size = New Size(640, 480), .StartPosition = FormStartPosition.CenterScreen}
                Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .AutoGenerateColumns = False, .AllowUserToAddRows = False}
                For Each c In {("Chart", "차트"), ("Suname", "환자명"), ("Sex", "성"), ("Bscode", "병실")}
                    grid.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = c.Item1, .HeaderText = c.Item2, .ReadOnly = True})
                Next
                grid.Columns.Add(New DataGridViewComboBoxColumn With {.DataPropertyName = "GroupCode", .HeaderText = "그룹", .DataSource = groups,
                                 .ValueMember = "Code", .DisplayMember = "Name", .Width = 200})
                grid.DataSource = rows
                Dim btn As New Button With {.Text = "저장", .Dock = DockStyle.Bottom}
                AddHandler btn.Click, Sub()
                                          grid.EndEdit()
                                          For Each r In rows.Where(Function(x) x.GroupCode <> x.SavedGroup)
                                              DpExecute(myCon, " REPLACE INTO patientgroup ( pg_itauto, pg_chart, pg_ibymd, pg_psygubun, pg_ymd, pg_group,
                                                   pg_groupname, pg_suname, pg_sex, pg_age, pg_bscode, pg_dc, pg_indate, pg_inuser )
                                                   VALUES ( @ItAuto, @Chart, @Ibymd, @psyGubun, @today, @GroupCode, @GroupName, @Suname, @Sex, @Age,
                                                   @Bscode, '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), @ID ) ",
                                                        New With {r.ItAuto, r.Chart, r.Ibymd, psyGubun, today, r.GroupCode,
                                                                  .GroupName = Mid(groups.First(Function(g) g.Code = r.GroupCode).Name, Len(r.GroupCode) + 2),
                                                                  r.Suname, r.Sex, .Age = CInt(Val(Left(AgeCalculate(today, r.Birthday), 3))), r.Bscode, UsrR.ID},
                                                        WSREC.DBDir)
                                              r.SavedGroup = r.GroupCode
                                          Next
                                          Msg("저장되었습니다.", MessageBoxButtons.OK, 1, "")
                                      End Sub
                f.Controls.Add(grid)
                f.Controls.Add(btn)
                f.ShowDialog()
            End Using
        End Sub

    End Class

End Namespace
