Imports System.Reflection
Imports Xunit
Imports cyroTix
Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports cspVarSetup.clsVarSetup

' The restraint and seclusion record (frmRestraint) on 2026-12-15: 홍길동 (00000101, ward 101 of station 10) and
' 김영희 (00000102, ward 201 of station 20) are inpatients of doctor 01 (김의사); the user is nurse 이간호.
<Collection("db")>
Public Class RestraintTests
    ''' <summary>
    ''' Jinchal "00" is not the doctor's code 01. All four permissions are '1'.
    ''' </summary>
    Private Shared ReadOnly Nurse As New userRecord With {.ID = "nurse1", .Name = "이간호", .Jinchal = "00", .Bu = "07", .aSelect = "1", .aInsert = "1", .aDelete = "1", .aPrint = "1"}

    Public Sub New()
        TestDb.Reset()
        ' A shared switch, set before each test. With it on, a save also writes the ns notes that
        ' the tests check.
        BaseListR.정신과.모니터링간호기록전송 = True
        TestDb.Exec("INSERT INTO doctor (doctor_code, doctor_myung, doctor_ymd, doctor_kwamok) VALUES ('01', '김의사', '20000101', '03')")
        ' bsb_index '1' rows are stations 10 and 20. '0' rows are wards 101 and 201, each naming
        ' its station in bsb_upstation.
        TestDb.Exec("INSERT INTO bsbase (bsb_index, bsb_station, bsb_stationname, bsb_upstation) VALUES ('1','10','1스테이션',''), ('1','20','2스테이션',''), ('0','101','101병동','10'), ('0','201','201병동','20')")
        ' Each array is it_auto, chart, name, sex and bsh_bscode. Both patients are admitted
        ' 20261201 under doctor 01.
        For Each p In {({"1", "00000101", "홍길동", "M", "101010101"}), ({"2", "00000102", "김영희", "F", "201020201"})}
            TestDb.Exec("INSERT INTO it (it_auto, it_chart, it_suname, it_ibymd, it_saup, it_birthday, it_sex, it_gubun, it_jinchal) VALUES (@p0, @p1, @p2, '20261201', '01', '19800101', @p3, '1', '01')", p(0), p(1), p(2), p(3))
            TestDb.Exec("INSERT INTO ich (ch_itauto, ch_chart, ch_ibymd, ch_startymd, ch_endymd, ch_jabo, ch_kwamok, ch_yuhyung, ch_saup) VALUES (@p0, @p1, '20261201', '20261201', '', '0', '03', '01', '01')", p(0), p(1))
            TestDb.Exec("INSERT INTO bsh (bsh_itauto, bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_jinchal) VALUES (@p0, @p1, '20261201', '20261201', @p2, '01')", p(0), p(1), p(4))
            TestDb.Exec("INSERT INTO wj (wj_chart, wj_suname, wj_birthday, wj_sex) VALUES (@p0, @p1, '19800101', @p2)", p(1), p(2), p(3))
            TestDb.Exec("INSERT INTO bh (bh_chart, bh_yuhyung, bh_chymd) VALUES (@p0, '01', '20200101')", p(1))
        Next
    End Sub

    Private Shared Function Run(f As Object, name As String, ParamArray args() As Object) As Object
        ' Public is among the flags, so the helper reaches public and non-public members alike.
        Return f.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(f, args)
    End Function

    Private Shared Function Click(spr As FarPoint.Win.Spread.FpSpread, row As Integer, Optional col As Integer = 0) As FarPoint.Win.Spread.CellClickEventArgs
        ' Event args for a left click on the given cell, as the CellDoubleClick handlers take
        ' them.
        Return New FarPoint.Win.Spread.CellClickEventArgs(spr.GetRootWorkbook, row, col, 0, 0, MouseButtons.Left, False, False)
    End Function

    ' Opens the form as RestraintLoad does, with 홍길동 chosen.
    Private Shared Function Open() As frmRestraint
        ' mUsrR and the date are set before firstSetting, which lists the inpatients and picks
        ' chart 00000101.
        Dim f As New frmRestraint
        f.mUsrR = Nurse
        f.dtpIbdate.Value = New Date(2026, 12, 15)
        f.firstSetting(Nurse, "00000101", "", "01")
        Return f
    End Function

    ' Types a record: diagnosis, start, orders, restraint at point A, reason 1 and two monitoring rows.
    Private Shared Sub Fill(f As frmRestraint)
        f.txtDiagnosis.Text = "조현병"
        f.dtpEfYmd.Value = New Date(2026, 12, 15) : f.dtpEfTime.Value = New Date(2026, 12, 15, 9, 30, 0)
        f.txtEfindicator.Text = "김의사"
        f.chk_kind02.Checked = True : f.chk_kind02_01_A.Checked = True : f.chk_Reason01.Checked = True
        Dim sv = f.sprRecord.Sheets(0)
        ' Each array is row, time, 사유 and 입력구분. The second row's 10:10 and its text are what the
        ' ns checks look for.
        For Each r In {({"0", "09:40", "안정됨", "1 간호문제"}), ({"1", "10:10", "수분 섭취", "2 간호활동"})}
            CellX(sv, CInt(r(0)), "날짜").Value = "2026-12-15" : CellX(sv, CInt(r(0)), "시간").Value = r(1)
            CellX(sv, CInt(r(0)), "사유").Value = r(2) : CellX(sv, CInt(r(0)), "담당").Value = "이간호" : CellX(sv, CInt(r(0)), "입력구분").Value = r(3)
        Next
    End Sub

    Private Shared Function SaveNew(f As frmRestraint) As Integer
        Fill(f)
        ' Save(0) is the new-record path and returns True on success. The new key is taken as the
        ' highest rr_auto.
        Assert.True(Run(f, "Save", 0))
        Return CInt(TestDb.Scalar("SELECT MAX(rr_auto) FROM restraint"))
    End Function

    Private Shared Sub OpenHistory(f As frmRestraint, row As Integer)
        f.sprHistory.Sheets(0).SetActiveCell(row, 0)
        Run(f, "sprHistory_CellDoubleClick", f.sprHistory, Click(f.sprHistory, row))
    End Sub

    <Fact>
    Public Sub Open_ListsInpatients_AndFilters_ByStationAndWard()
        ' RestraintLoad shows the form dated today, and Using disposes it.
        Call New clsPsyTheraphy().RestraintLoad(Nurse, "00000101")
        Using shown = Application.OpenForms.OfType(Of frmRestraint)().Single()
            Assert.Equal(Date.Today, shown.dtpIbdate.Value.Date)
        End Using
        Dim f = Open()
        Assert.Equal(2, f.sprList.Sheets(0).RowCount)
        Assert.Equal("00000101", f.txtChart.Text)
        ' The performer defaults to the user's name.
        Assert.Equal("이간호", f.txtEfperformer.Text)
        ' Condition 1 filters by station: station 20 leaves only chart 00000102.
        f.cmbcondition.SelectedIndex = 1
        f.cmbListSearch.SelectedIndex = f.cmbListSearch.FindStringExact("20 2스테이션")
        Assert.Equal(1, f.sprList.Sheets(0).RowCount)
        Assert.Equal("00000102", CellX(f.sprList.Sheets(0), 0, "차트번호").Text)
        ' Condition 2 filters by ward: ward 101 leaves only chart 00000101.
        f.cmbcondition.SelectedIndex = 2
        f.cmbListSearch.SelectedIndex = f.cmbListSearch.FindStringExact("101 101병동")
        Assert.Equal("00000101", CellX(f.sprList.Sheets(0), 0, "차트번호").Text)
        Assert.Equal(1, f.sprList.Sheets(0).RowCount)
    End Sub

    <Fact>
    Public Sub PickPatient_FillsBoxes_AndHistory()
        ' Two records of chart 00000102 are inserted. The one with rr_dc '1' is not listed.
        TestDb.Exec("INSERT INTO restraint (rr_chart, rr_weibgu, rr_ibymd, rr_ymd, rr_time, rr_dc) VALUES ('00000102', '1', '20261201', '20261214', '083000', '0'), ('00000102', '1', '20261201', '20261213', '083000', '1')")
        Dim f = Open()
        ' Double-clicking list row 1 fills the boxes from that patient's admission.
        Run(f, "sprList_CellDoubleClick", f.sprList, Click(f.sprList, 1))
        Assert.Equal({"00000102", "김영희", "F", "20261201", "01"}, {f.txtChart.Text, f.txtSuname.Text, f.txtSex.Text, f.txtibymd.Text, f.txtjinchal.Text})
        Assert.Equal(1, f.sprHistory.Sheets(0).RowCount)
        Assert.Equal("2026-12-14", CellX(f.sprHistory.Sheets(0), 0, "작성날짜").Text)
    End Sub

    <Fact>
    Public Sub SaveNew_StoresRecordAndMonitoring_AndNursingNotes_ThenReopens()
        Dim f = Open()
        Dim auto = SaveNew(f)
        ' The Fill choices come back as rr_field4 '1' and rr_etc1 '0101'.
        Assert.Equal("조현병", TestDb.Scalar("SELECT rr_diagnosis FROM restraint WHERE rr_auto = @p0 AND rr_field4 = '1' AND rr_etc1 = '0101'", auto))
        ' Both monitoring rows are live, dated in rrm_etc1 and with rrm_etc2 filled.
        Assert.Equal(2L, TestDb.Scalar("SELECT COUNT(*) FROM restraintmonitoring WHERE rrm_rrauto = @p0 AND rrm_dc = '0' AND rrm_etc1 = '20261215' AND rrm_etc2 <> ''", auto))
        ' The 10:10 row becomes an ns note at 1010 holding its 사유 text.
        Assert.Equal("수분 섭취", TestDb.Scalar("SELECT ns_neyong2 FROM ns WHERE ns_chart = '00000101' AND ns_time = '1010'"))
        ' After saving, the input is cleared and the history lists the new record.
        Assert.Equal("", f.txtDiagnosis.Text)
        Assert.Equal(1, f.sprHistory.Sheets(0).RowCount)

        OpenHistory(f, 0)
        Assert.Equal({"조현병", "09:30"}, {f.txtDiagnosis.Text, Format(f.dtpEfTime.Value, "HH:mm")})
        Assert.True(f.chk_kind02_01_A.Checked)
        Assert.Equal("수분 섭취", CellX(f.sprRecord.Sheets(0), 1, "사유").Text)
        Assert.Equal("2 간호활동", CellX(f.sprRecord.Sheets(0), 1, "입력구분").Text)
        ' A loaded record is changed through btnModify, while btnSave stays off.
        Assert.False(f.btnSave.Enabled)
        Assert.True(f.btnModify.Enabled)
    End Sub

    <Fact>
    Public Sub Save_RefusesWithoutPatientOrDiagnosis()
        Dim f = Open()
        Fill(f)
        f.txtDiagnosis.Text = ""
        Assert.False(Run(f, "Save", 0))
        f.txtChart.Text = ""
        Assert.False(Run(f, "Save", 0))
        ' Messages come in call order. The second call, with both missing, reports the patient, so
        ' the chart is checked before the diagnosis. Neither refused save writes anything.
        Assert.Equal({"진단명을 입력해 주세요!!", "환자를 선택해 주세요!!"}, TestDb.Messages)
        Assert.Equal(0L, TestDb.Scalar("SELECT COUNT(*) FROM restraint"))
    End Sub

    <Fact>
    Public Sub Modify_RewritesSameKey_AndCancelsNoteOfDeletedRow()
        Dim f = Open()
        Dim auto = SaveNew(f)
        OpenHistory(f, 0)
        f.txtDiagnosis.Text = "양극성 정동장애"
        Run(f, "oneDelete", 0)
        ' A deleted row of a loaded record is hidden, not removed, so the modify can cancel what
        ' it stands for.
        Assert.False(f.sprRecord.Sheets(0).Rows(0).Visible)
        Run(f, "btnModify_Click", f, EventArgs.Empty)
        ' Modify keeps rr_auto and rewrites in place. The hidden row's monitoring and its 09:40
        ' note are cancelled, while the 10:10 note stays.
        Assert.Equal(1L, TestDb.Scalar("SELECT COUNT(*) FROM restraint WHERE rr_dc <> '1'"))
        Assert.Equal("양극성 정동장애", TestDb.Scalar("SELECT rr_diagnosis FROM restraint WHERE rr_auto = @p0", auto))
        Assert.Equal("수분 섭취", TestDb.Scalar("SELECT GROUP_CONCAT(rrm_sayu) FROM restraintmonitoring WHERE rrm_rrauto = @p0 AND rrm_dc = '0'", auto))
        Assert.Equal("1", TestDb.Scalar("SELECT ns_dc FROM ns WHERE ns_time = '0940'"))
        Assert.Equal(1L, TestDb.Scalar("SELECT COUNT(*) FROM ns WHERE ns_dc = '0'"))
    End Sub

    <Fact>
    Public Sub Extension_SavesNewExtendedRecord_AndRepeat_GivesBlankTemplate()
        Dim f = Open()
        Dim auto = SaveNew(f)
        OpenHistory(f, 0)
        f.chkExtension.Checked = True
        ' Ticking extension on a loaded record turns saving back on.
        Assert.True(f.btnSave.Enabled)
        f.dtpWrTime.Value = New Date(2026, 12, 15, 23, 0, 0)
        Run(f, "btnSave_Click_1", f, EventArgs.Empty)
        ' The extension is saved as a new record with a higher rr_auto and rr_extension '1'.
        Assert.Equal("1", TestDb.Scalar("SELECT rr_extension FROM restraint WHERE rr_auto > @p0", auto))

        OpenHistory(f, 0)
        ' History row 0 now opens the extension.
        Assert.True(f.chkExtension.Checked)
        Run(f, "기록지반복ToolStripMenuItem_Click", f, EventArgs.Empty)
        ' Repeat copies txtDiagnosis, txtEfindicator and txtEfperformer, but leaves the monitoring
        ' grid and dtpRlYmd empty, ready for a new save.
        Assert.Equal({"조현병", "김의사", "이간호", ""}, {f.txtDiagnosis.Text, f.txtEfindicator.Text, f.txtEfperformer.Text, CellX(f.sprRecord.Sheets(0), 0, "사유").Text})
        Assert.True(f.dtpRlYmd.IsEmpty)
        Assert.True(f.btnSave.Enabled And Not f.btnModify.Enabled)
    End Sub

    <Fact>
    Public Sub SaveWithFee_OrdersNN100_AndDelete_FlagsRecordAndCancelsIt()
        Dim f = Open()
        f.chkSugaBool.Checked = True
        Dim auto = SaveNew(f)
        f.chkSugaBool.Checked = False
        ' With chkSugaBool ticked, the save also writes an NN100 single-therapy row. Its ps_etc2
        ' holds rr_auto as text, and its ps_jyauto holds a real order key.
        Dim jyAuto = TestDb.Scalar("SELECT ps_jyauto FROM psysingletherapy WHERE ps_gubun = 'NN100' AND ps_saup = '01' AND ps_etc2 = @p0", CStr(auto))
        Assert.True(CLng(jyAuto) > 0)
        OpenHistory(f, 0)
        Run(f, "btnDelete_Click", f, EventArgs.Empty)
        ' Delete cascades: the record is flagged, its monitoring, notes and NN100 row are
        ' cancelled, and the history is emptied.
        Assert.Equal("1", TestDb.Scalar("SELECT rr_dc FROM restraint WHERE rr_auto = @p0", auto))
        Assert.Equal(0L, TestDb.Scalar("SELECT COUNT(*) FROM restraintmonitoring WHERE rrm_dc <> '1'"))
        Assert.Equal(0L, TestDb.Scalar("SELECT COUNT(*) FROM ns WHERE ns_dc <> '1'"))
        Assert.Equal("1", TestDb.Scalar("SELECT ps_cancel FROM psysingletherapy"))
        Assert.Equal(0, f.sprHistory.Sheets(0).RowCount)
        Assert.Contains("삭제되었습니다!!", TestDb.Messages)
    End Sub

    <Fact>
    Public Sub Reopen_RecordWithoutRestraintPoint()
        ' A stored record with rr_field1 '1' and an empty rr_field4 still reopens and ticks
        ' chk_kind01.
        TestDb.Exec("INSERT INTO restraint (rr_chart, rr_suname, rr_weibgu, rr_ibymd, rr_ymd, rr_time, rr_efymd, rr_eftime, rr_extension, rr_field1, rr_field4, rr_diagnosis, rr_dc) VALUES ('00000101', '홍길동', '1', '20261201', '20261215', '100000', '20261215', '0930', '0', '1', '', '격리만', '0')")
        Dim f = Open()
        OpenHistory(f, 0)
        Assert.Equal("격리만", f.txtDiagnosis.Text)
        Assert.True(f.chk_kind01.Checked)
    End Sub

    <Fact>
    Public Sub MonitoringRows_DeleteOneAndAll_AndReasonGoesToTargetRow()
        Dim f = Open()
        Fill(f)
        Dim sv = f.sprRecord.Sheets(0)
        CellX(sv, 1, "nsAuto").Value = "7"
        ' Row 0 carries no nsAuto and is removed outright, so row 1's text moves up to row 0.
        Run(f, "oneDelete", 0)
        Assert.Equal("수분 섭취", CellX(sv, 0, "사유").Text)
        Run(f, "mnuDeleteAll_Click", f, EventArgs.Empty)
        ' Delete-all hides the remaining row, now the one holding nsAuto 7, and the grid keeps its
        ' 500 rows.
        Assert.False(sv.Rows(0).Visible)
        Assert.Equal(500, sv.RowCount)

        ' Reason codes are 0001 to 0004, so list row 3 is the fourth.
        TestDb.Exec("INSERT INTO restraintmsayu VALUES ('0001','가'), ('0002','나'), ('0003','다'), ('0004','라')")
        f.swbSayuM.Value = True
        CellX(sv, 1, "사유").Value = "기존" : CellX(sv, 1, "입력구분").Value = "2 간호활동"
        sv.SetActiveCell(0, 0)
        Run(f, "sprSayu_CellDoubleClick", f.sprSayu, Click(f.sprSayu, 3))
        ' With row 0 active and row 1 already written, the picked reason goes to row 2 with 입력구분
        ' "1 간호문제". Row 3 is untouched.
        Assert.Equal({"라", "1 간호문제", ""}, {CellX(sv, 2, "사유").Text, CellX(sv, 2, "입력구분").Text, CellX(sv, 3, "입력구분").Text})
        For r = 3 To sv.RowCount - 1
            CellX(sv, r, "사유").Value = "칸 " & r
        Next
        Dim first = CellX(sv, 0, "사유").Text
        Run(f, "sprSayu_CellDoubleClick", f.sprSayu, Click(f.sprSayu, 0))
        ' Once rows 0 to 499 all hold text, a pick appends at row 500, and row 0 keeps its text.
        Assert.Equal({"가", first}, {CellX(sv, 500, "사유").Text, CellX(sv, 0, "사유").Text})
    End Sub

    <Fact>
    Public Sub ReasonLibrary_AddsRefusesDuplicate_AndDeletesChecked()
        Dim f As New frmRestraintSayuAdd
        f.txtCode.Text = "0001" : f.rtbSayu.Text = "안정됨"
        Run(f, "btnSave_Click", f, EventArgs.Empty)
        f.txtCode.Text = "0001" : f.rtbSayu.Text = "중복"
        Run(f, "btnSave_Click", f, EventArgs.Empty)
        Assert.Equal("안정됨", TestDb.Scalar("SELECT GROUP_CONCAT(rrms_sayu) FROM restraintmsayu"))
        ' The second save reuses code 0001 and is refused with one message, so only the first
        ' phrase is stored.
        Assert.Equal({"코드가 겹칩니다. 다른 코드를 입력해주세요!!"}, TestDb.Messages)
        ' Ticking column C and deleting empties the library.
        CellX(f.sprSayu.Sheets(0), 0, "C").Value = True
        Run(f, "btnDel_Click", f, EventArgs.Empty)
        Assert.Equal(0L, TestDb.Scalar("SELECT COUNT(*) FROM restraintmsayu"))
    End Sub

    Private Class Listener
        Implements IRestraintListener
        ''' <summary>
        ''' Holds the chart, name, Jinchal, admission date and key that the list form hands over.
        ''' </summary>
        Public Got As String
        Public Sub LoadData(Chart As String, SuName As String, Gender As String, Age As String, Yuhyung As String, Jinchal As String, iBymd As String, BsCode As String, auto As Integer) Implements IRestraintListener.LoadData
            Got = String.Join("|", Chart, SuName, Jinchal, iBymd, auto)
        End Sub
        Public Sub HisToryChoice(auto As String, Optional BanBok As Boolean = False) Implements IRestraintListener.HisToryChoice
        End Sub
    End Class

    <Fact>
    Public Sub RecordList_ListsPeriod_AndHandsPickOn()
        TestDb.Exec("INSERT INTO restraint (rr_chart, rr_suname, rr_jinchal, rr_ibymd, rr_ymd, rr_time, rr_dc) VALUES ('00000101', '홍길동', '01', '20261201', '20261214', '0900', '0'), ('00000102', '김영희', '01', '20261201', '20261001', '0900', '0')")
        Dim l As New Listener
        Dim f As New frmRestraintList With {.gubun = 1, .MainFormRef = l, .mUsrR = Nurse}
        f.dtpSYmd.Value = New Date(2026, 12, 1) : f.dtpEYmd.Value = New Date(2026, 12, 31)
        Run(f, "ListLoad")
        Assert.Equal(1, f.sprList.Sheets(0).RowCount)
        Run(f, "sprList_CellDoubleClick", f.sprList, Click(f.sprList, 0, 2))
        ' Only the 20261214 record lies in December. Double-clicking it passes its fields and
        ' rr_auto 1.
        Assert.Equal("00000101|홍길동|01|20261201|1", l.Got)
    End Sub

    <Fact>
    Public Sub CodeSearch_ListsOnlyItsKind_AndHandsChoiceBack()
        TestDb.Exec("INSERT INTO ss (ss_gubun, ss_code, ss_myung) VALUES ('R1', '00000001', '타인을 때리려 함'), ('R2', '00000001', '초조')")
        Using f As New frmCodeSearch With {.JoJo = "R1"}
            Run(f, "ListLoad")
            Assert.Equal(1, f.sprCode.Sheets(0).RowCount)
            ' Choose(0) hands back the row's code and phrase.
            Run(f, "Choose", 0)
            Assert.Equal({"00000001", "타인을 때리려 함"}, {f.retCode, f.retMessage})
        End Using
        Using f As New frmCodeInsert With {.CodeUsrR = Nurse}, closer As New Timer With {.Interval = 100, .Enabled = True}
            ' The timer closes the search form that btnJo opens, so the call returns. With no
            ' choice made, txtJo stays empty.
            AddHandler closer.Tick, Sub() Application.OpenForms.OfType(Of frmCodeSearch)().ToList().ForEach(Sub(s) s.Close())
            f.cmbGubun.Text = "R1"
            Run(f, "btnJo_Click", f, EventArgs.Empty)
            Assert.Equal("", f.txtJo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StoredRecord_ReadsAge_AndPrintFindsMonitoringSignature_AndMarksTheKind()
        Dim f = Open()
        ' An image is given as EMRSignImage before saving. PrintSign below then finds a writer
        ' signature for the new key.
        f.EMRSignImage = New Bitmap(4, 4)
        ' This monitoring row belongs to another key and has an empty signature, so the lookup
        ' must pick the saved record's own rows.
        TestDb.Exec("INSERT INTO restraintmonitoring (rrm_rrauto, rrm_writersign, rrm_dc) VALUES (9, '', '0')")
        Dim auto = SaveNew(f)
        ' Reads the saved record back as a DataTable row for the parsers below.
        Dim dt = My_SELECT(myCon, "SELECT * FROM restraint", WSREC.DBDir)
        Dim psy As New clsPsyTheraphy, spr As New FarPoint.Win.Spread.FpSpread
        ' The age is 46: born 19800101, with the record dated 2026-12-15.
        Assert.Equal("46", CStr(psy.psyRDataReadFromDR(dt.Rows(0)).Age))
        Assert.NotEqual("", Run(f, "PrintSign", "rrmWriter", CStr(auto)) & "")

        spr.Sheets.Add(New FarPoint.Win.Spread.SheetView)
        psy.PsyTheraphyFormLoad(spr, 0, psy.psyRDataReadFromDR(dt.Rows(0)))
        Dim mark = Function(tag As String) CType(New ImageConverter().ConvertTo(spr.Sheets(0).GetCellFromTag(Nothing, tag).Value, GetType(Byte())), Byte())
        ' The form marks the record's kind as an image. The '격리' and '격리+강박' cells get the same
        ' mark, while '강박' gets a different one.
        Assert.Equal(mark("격리"), mark("격리+강박"))
        Assert.NotEqual(mark("격리"), mark("강박"))
    End Sub
End Class
