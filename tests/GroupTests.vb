Imports System.Reflection
Imports Xunit
Imports cyroTix
Imports cspVarSetup.clsVarSetup

' The group therapy record (frmGTheraphy) on 2024-12-02: 홍길동 (00000001, group G1) and 김영희 (00000002) are
' inpatients of doctor 01.
<Collection("db")>
Public Class GroupTests
    ''' <summary>
    ''' The session date. Save joins it with HHmm times, and the orders land in jinryo01.jy202412,
    ''' the table of this month.
    ''' </summary>
    Private Const D As String = "20241202"

    Public Sub New()
        TestDb.Reset()
        TestDb.Exec("INSERT INTO doctor (doctor_code, doctor_myung, doctor_ymd, doctor_kwamok) VALUES ('01', '김의사', '20000101', '03')")
        ' groupbase holds group G1 under kind NN021. patientgroup puts it_auto 1 in G1 from
        ' 20241101.
        TestDb.Exec("INSERT INTO groupbase VALUES ('20', 'NN021', '0', 'G1', '사회기술')")
        TestDb.Exec("INSERT INTO patientgroup (pg_itauto, pg_psygubun, pg_ymd, pg_group, pg_groupname, pg_dc) VALUES (1, 'NN021', '20241101', 'G1', '사회기술', '0')")
        ' Each array is it_auto, chart, name and sex. Both patients get an open admission from
        ' 20241101 and a bsh row with jinchal 01.
        For Each p In {({"1", "00000001", "홍길동", "M"}), ({"2", "00000002", "김영희", "F"})}
            TestDb.Exec("INSERT INTO it (it_auto, it_chart, it_suname, it_ibymd, it_saup, it_birthday, it_sex, it_gubun) VALUES (@p0, @p1, @p2, '20241101', '01', '19800101', @p3, '1')", p(0), p(1), p(2), p(3))
            TestDb.Exec("INSERT INTO ich (ch_itauto, ch_chart, ch_ibymd, ch_startymd, ch_endymd, ch_jabo, ch_kwamok, ch_yuhyung, ch_saup, ch_dc) VALUES (@p0, @p1, '20241101', '20241101', '', '0', '03', '01', '01', '0')", p(0), p(1))
            TestDb.Exec("INSERT INTO bsh (bsh_itauto, bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_jinchal) VALUES (@p0, @p1, '20241101', '20241101', 'A01010101', '01')", p(0), p(1))
            TestDb.Exec("INSERT INTO wj (wj_chart, wj_suname, wj_birthday, wj_sex) VALUES (@p0, @p1, '19800101', @p2)", p(1), p(2), p(3))
            TestDb.Exec("INSERT INTO bh (bh_chart, bh_yuhyung, bh_chymd) VALUES (@p0, '01', '20240101')", p(1))
        Next
    End Sub

    Private Shared Function Run(f As Object, name As String, ParamArray args() As Object) As Object
        Return f.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Function

    Private Shared Function Open(Optional code As String = "NN021") As frmGTheraphy
        ' aSelect, aInsert, aDelete and aPrint are all '1', and Jinchal 01 is the doctor inserted
        ' in the constructor.
        Dim u As New userRecord With {.ID = "doc1", .Name = "김의사", .Jinchal = "01", .Bu = "06", .aSelect = "1", .aInsert = "1", .aDelete = "1", .aPrint = "1"}
        Dim f As New frmGTheraphy(u, "", "")
        ' psyGubun must be set before firstSetting. The date is set afterwards, and its Leave
        ' handler reloads the day's patient list.
        f.psyGubun = code
        f.firstSetting()
        f.dtpYmd.Value = New Date(2024, 12, 2)
        Run(f, "dtpYmd_Leave", f, EventArgs.Empty)
        Return f
    End Function

    ' Lists the past sessions and double-clicks the first, as 과거력조회 does.
    Private Shared Sub Reopen(f As frmGTheraphy)
        Run(f, "DisplayHistory", 0)
        Run(f, "sprHis_CellDoubleClick", f.sprHis, New FarPoint.Win.Spread.CellClickEventArgs(f.sprHis.GetRootWorkbook, 0, 0, 0, 0, MouseButtons.Left, False, False))
    End Sub

    ' Adds every listed patient, fills the session header and clicks 저장 (final) or 임시저장 (temp).
    Private Shared Sub Save(f As frmGTheraphy, final As Boolean, s As String, e As String, Optional add As Boolean = True)
        ' With add False, whatever already sits in sprTarget is saved, as after Reopen; on a fresh
        ' form that is nothing.
        If add Then Run(f, "전체추가_Click", f, EventArgs.Empty)
        ' For example, s "1000" gives "202412021000", parsed to 2024-12-02 10:00.
        f.dtpStime.Value = Date.ParseExact(D & s, "yyyyMMddHHmm", Nothing)
        f.dtpEtime.Value = Date.ParseExact(D & e, "yyyyMMddHHmm", Nothing)
        f.cmbJinchal.SelectedIndex = 0
        f.txtHost.Text = "박치료" : f.txtTheme.Text = "대인관계" : f.txtContent.Text = "참여함"
        ' One handler serves both buttons, and the sender decides between temp and final saving.
        Run(f, "btnSave_Click", If(final, f.btnSave, f.btnTempSave), EventArgs.Empty)
    End Sub

    Private Shared Function Count(sql As String) As Integer
        ' COUNT comes back as a Long (other tests compare with 0L), hence CInt for Integer
        ' comparisons.
        Return CInt(TestDb.Scalar(sql))
    End Function

    <Fact>
    Public Sub Open_ListsTheDaysPatients_ByGroup_AndFindsOne()
        ' 김영희 was in G1 and moved to G2 before the day.
        TestDb.Exec("INSERT INTO patientgroup (pg_itauto, pg_psygubun, pg_ymd, pg_group, pg_groupname, pg_dc) VALUES (2, 'NN021', '20241101', 'G1', '사회기술', '0'), (2, 'NN021', '20241120', 'G2', '미술', '0')")
        Dim f = Open()
        Assert.Equal("일반집단정신치료 기록지", f.Text)
        ' Both patients are counted, whatever their group.
        Assert.Equal("2", f.txtCount.Text)

        f.txtSeek.Text = "김영"
        ' Enter in the seek box moves the active row to the name starting with the typed text.
        Run(f, "txtSeek_KeyDown", f.txtSeek, New KeyEventArgs(Keys.Enter))
        Assert.Equal("김영희", f.sprList.ActiveSheet.Cells(f.sprList.ActiveSheet.ActiveRowIndex, 1).Value)

        ' Filtering on G1 leaves patient 1 only, since patient 2's latest group is G2. Column 7
        ' shows the group name.
        f.cmbSGroup.SelectedValue = "G1"
        Assert.Equal("1", f.txtCount.Text)
        Assert.Equal("사회기술", f.sprList.ActiveSheet.Cells(0, 7).Value)
    End Sub

    <Fact>
    Public Sub AddTwice_KeepsOneRow_AndDeleteRemovesAnUnsavedPatient()
        Dim f = Open()
        Run(f, "oneInsert", 0, Nothing, True, f.sprTarget)
        Run(f, "oneInsert", 0, Nothing, True, f.sprTarget)
        Run(f, "oneInsert", 1, Nothing, True, f.sprTarget)
        ' Row 0 was added twice and row 1 once, yet only two rows exist: a patient already in the
        ' target grid is not added again.
        Assert.Equal(2, f.sprTarget.Sheets(0).RowCount)
        f.sprTarget.Sheets(0).SetActiveCell(0, 1)
        ' This patient was never saved, so deleting just drops the row.
        Run(f, "TargetDelete", -1, True, False)
        Assert.Equal(1, f.sprTarget.Sheets(0).RowCount)
    End Sub

    <Fact>
    Public Sub TempSave_ThenReopenAndSave_WritesTheOrders_DeleteCancelsThem()
        Dim f = Open()
        ' The temp save marks the session with pg_etc1 '1' and writes both patients' rows with
        ' ps_jyauto 0, meaning no order yet. It then clears the target grid.
        Save(f, False, "1000", "1100")
        Assert.Equal("1", TestDb.Scalar("SELECT pg_etc1 FROM psygrouptherapy"))
        Assert.Equal(2, Count("SELECT COUNT(*) FROM psysingletherapy WHERE ps_stime = '1000' AND ps_jyauto = 0"))
        Assert.Equal(0, f.sprTarget.Sheets(0).RowCount)

        ' Reopening restores the header and both patients.
        Reopen(f)
        Assert.Equal("박치료", f.txtHost.Text)
        Assert.Equal(2, f.sprTarget.Sheets(0).RowCount)
        ' The final save turns pg_etc1 to '0' and links both rows to live orders (jy_dc '0') in
        ' the month table.
        Save(f, True, "1000", "1100", False)
        Assert.Equal("0", TestDb.Scalar("SELECT pg_etc1 FROM psygrouptherapy"))
        Assert.Equal(2, Count("SELECT COUNT(*) FROM psysingletherapy p JOIN jinryo01.jy202412 ON jy_auto = ps_jyauto WHERE jy_dc = '0'"))

        Reopen(f)
        ' psyDelete returns True and cascades: the session, every patient row and every order are
        ' cancelled.
        Assert.True(Run(f, "psyDelete"))
        Assert.Equal("1", TestDb.Scalar("SELECT pg_cancel FROM psygrouptherapy"))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM psysingletherapy WHERE ps_cancel <> '1'"))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM jinryo01.jy202412 WHERE jy_dc <> '1'"))
    End Sub

    <Fact>
    Public Sub DeletingASavedPatient_CancelsTheRowAndItsOrderAtOnce()
        Dim f = Open()
        Save(f, True, "1000", "1100")
        Reopen(f)
        ' Removing a saved patient cancels that one row and its order at once, with no further
        ' save. The other patient stays live.
        f.sprTarget.Sheets(0).SetActiveCell(0, 1)
        Run(f, "TargetDelete", -1, True, False)
        Assert.Equal(1, Count("SELECT COUNT(*) FROM psysingletherapy WHERE ps_cancel = '1'"))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM jinryo01.jy202412 WHERE jy_dc = '1'"))
    End Sub

    <Fact>
    Public Sub ADoctorsSave_StampsTheDoctorDate_NewAndUpdated()
        ' PJINCHAL is shared state. Setting it to the user's Jinchal 01 makes the save stamp
        ' pg_docdate, and the Finally restores "" for the other tests.
        PJINCHAL = "01"
        Try
            Dim f = Open()
            Save(f, True, "1000", "1100")
            Assert.NotEqual("", TestDb.Scalar("SELECT pg_docdate FROM psygrouptherapy"))
            ' After the stamp is cleared, a resave of the existing session stamps it again, with
            ' the user ID in pg_docuser.
            TestDb.Exec("UPDATE psygrouptherapy SET pg_docdate = '', pg_docuser = ''")
            Reopen(f)
            Save(f, True, "1000", "1100", False)
            Assert.Equal("doc1", TestDb.Scalar("SELECT pg_docuser FROM psygrouptherapy WHERE pg_docdate <> ''"))
        Finally
            PJINCHAL = ""
        End Try
    End Sub

    <Fact>
    Public Sub SavingWithoutPatients_IsRefused()
        Dim f = Open()
        ' A fresh form with add False has no patients, so the save is refused and nothing is
        ' written.
        Save(f, True, "1000", "1100", False)
        Assert.Contains("대상환자를 추가하세요.!!", TestDb.Messages)
        Assert.Equal(0, Count("SELECT COUNT(*) FROM psygrouptherapy"))
    End Sub

    <Fact>
    Public Sub AnOverlappingSession_AsksAndStopsOnNo_AnAdjacentOneSaves()
        Save(Open(), True, "1000", "1100")
        TestDb.Answer = DialogResult.No
        ' 10:30–11:30 overlaps the stored 10:00–11:00. The question names that session, and No
        ' stops the save.
        Save(Open(), True, "1030", "1130")
        Assert.Contains(TestDb.Messages, Function(m) m.Contains("NN021-일반집단정신치료[10:00~11:00]"))
        TestDb.Messages.Clear()
        ' 11:00–12:00 only touches the stored end, which counts as no overlap: no question is
        ' asked and the second session is stored.
        Save(Open(), True, "1100", "1200")
        Assert.Empty(TestDb.Messages)
        Assert.Equal(2, Count("SELECT COUNT(*) FROM psygrouptherapy"))
    End Sub

    <Fact>
    Public Sub History_ShowsThePatientsRecordsOfAllKinds()
        Save(Open(), True, "1000", "1100")
        ' A single-therapy record of another kind, one day after the session.
        TestDb.Exec("INSERT INTO psysingletherapy (ps_gubun, ps_cancel, ps_saup, ps_weibgu, ps_chart, ps_ymd, ps_content) VALUES ('NN011', '0', '01', '1', '00000001', '20241203', '면담')")
        Using h As New frmSingleChart("", "")
            h.sChart = "00000001" : h.sSymd = "20241101" : h.sEymd = "20241231"
            h.firstSetting()
            Assert.Equal(2, h.sprHistory.Sheets(0).RowCount)
            ' Row 0 is the 20241203 record, and row 1 is the session, shown with its time range.
            Assert.Equal("면담", h.sprHistory.Sheets(0).Cells(0, 5).Value)
            Assert.Equal("10:00~11:00", h.sprHistory.Sheets(0).Cells(1, 1).Value)
        End Using
    End Sub

    <Fact>
    Public Sub JyDelWithPS_ListsOrdersOfUnlinkedRows_AndDiscontinuesTheTicked()
        Save(Open(), True, "1000", "1100")
        ' Unlinking patient 2's row leaves its order without a therapy row, so only that order is
        ' listed.
        TestDb.Exec("UPDATE psysingletherapy SET ps_jyauto = 0 WHERE ps_chart = '00000002'")
        Using j As New frmJyDelWithPS With {.Saup = "01", .gUsrR = New userRecord With {.ID = "doc1"}}
            j.dti_Symd.Value = New Date(2024, 12, 1) : j.dti_Eymd.Value = New Date(2024, 12, 31)
            Run(j, "JYSearch")
            Dim sv = j.sprList.Sheets(0)
            Assert.Equal(1, sv.RowCount)
            Assert.Equal("00000002", sv.Cells(0, 4).Value)
            ' Ticking the row and running JYDel discontinues that order alone. Patient 1's order
            ' keeps jy_dc '0'.
            sv.Cells(0, 0).Value = True
            Run(j, "JYDel")
        End Using
        Assert.Equal("1", TestDb.Scalar("SELECT jy_dc FROM jinryo01.jy202412 WHERE jy_chart = '00000002'"))
        Assert.Equal("0", TestDb.Scalar("SELECT jy_dc FROM jinryo01.jy202412 WHERE jy_chart = '00000001'"))
    End Sub
End Class
