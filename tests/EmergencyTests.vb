Imports System.Reflection
Imports Xunit
Imports cyroTix
Imports cspModComSpread.modComSpread
Imports cspVarSetup.clsVarSetup

' The emergency treatment record (FrmPsyEmerTreat with PsyEmerTreatController) and its phrase codes: 홍길동
' (E0000001) in room 003120105 since 2026-12-01, seen by nurse n1 on 2026-12-03.
<Collection("db")>
Public Class EmergencyTests
    ''' <summary>
    ''' The record date handed to the controller. The overwrite question quotes it as 2026-12-03.
    ''' </summary>
    Private Const D As String = "20261203"
    Private ReadOnly User As New userRecord With {.ID = "n1", .Name = "박간호", .Jinchal = "", .Bu = "02"}

    Public Sub New()
        TestDb.Reset()
        TestDb.Exec("INSERT INTO wj (wj_chart, wj_suname, wj_birthday, wj_sex, wj_tel, wj_juso) VALUES ('E0000001', '홍길동', '19820315', 'M', '010-1234-5678', '서울')")
        ' There are two admissions: it_auto 7 is open (empty it_teymd) since 20261201 and covers
        ' D, while it_auto 6 ran from 20250101 to 20250110.
        TestDb.Exec("INSERT INTO it (it_auto, it_chart, it_suname, it_ibymd, it_teymd, it_bscode) VALUES (7, 'E0000001', '홍길동', '20261201', '', '003120105'), (6, 'E0000001', '홍길동', '20250101', '20250110', '002010101')")
        TestDb.Exec("INSERT INTO member (user_id, user_name) VALUES ('n1', '박간호'), ('a1', '김보호'), ('d1', '최의사')")
    End Sub

    Private Shared Function Run(f As Object, name As String, ParamArray args() As Object) As Object
        Return f.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Function

    Private Function Open() As FrmPsyEmerTreat
        Dim f As New FrmPsyEmerTreat
        ' The Shown handler fills the patient header and the history grid from the controller's
        ' chart and date.
        Dim ctl As New PsyEmerTreatController(f, User, "E0000001", D, "1", "41")
        Run(f, "FrmPsyEmerTreat_Shown", f, EventArgs.Empty)
        Return f
    End Function

    Private Shared Function Click(f As Object, button As String) As Object
        Return Run(f, button & "_Click", f, EventArgs.Empty)
    End Function

    <Fact>
    Public Sub Save_StoresTheRecordWithThePatientHeader_AndOverwritesOnlyAfterTheQuestion()
        Dim f = Open()
        Assert.Contains("홍길동", f.lblPatient.Text)
        Assert.Equal("n1", f.txtSuhengja.Text)
        f.txtJindan.Text = "조현병" : f.txtSayu.Text = "타해 위험"
        f.txtSTime.Text = "0930" : f.txtETime.Text = "1045" : f.txtJisija.Text = "a1" : f.txtSign.Text = "d1"
        Click(f, "btnSave")
        ' Worked values: it_auto 7 is the admission covering 20261203, and pet_nai 44 is the full
        ' years from 19820315 to 20261203. pet_ctime joins start 0930 and end 1045, and
        ' pet_username is the user ID.
        Assert.Equal("7|44|003120105|20261201|조현병|09301045|n1|1", TestDb.Scalar("SELECT CONCAT_WS('|', pet_itauto, pet_nai, pet_bs, pet_ibymd, pet_jindan, pet_ctime, pet_username, pet_check) FROM sspet"))
        Assert.Empty(TestDb.Messages)

        ' btnNew clears the boxes but keeps the chart and date, so the next save hits the stored
        ' record and asks. Answering No keeps the old text.
        Click(f, "btnNew")
        f.txtJindan.Text = "양극성 장애"
        TestDb.Answer = DialogResult.No
        Click(f, "btnSave")
        Assert.Contains(TestDb.Messages, Function(m) m.Contains("홍길동 님의 2026-12-03 자료가 이미 저장되어있습니다."))
        Assert.Equal("조현병", TestDb.Scalar("SELECT pet_jindan FROM sspet"))
        ' Yes overwrites the same row: there is still one row, now with the new diagnosis.
        TestDb.Answer = DialogResult.Yes
        Click(f, "btnSave")
        Assert.Equal("1|양극성 장애", TestDb.Scalar("SELECT CONCAT(COUNT(*), '|', MAX(pet_jindan)) FROM sspet"))
    End Sub

    <Fact>
    Public Sub History_LoadsARecordByItsRow_WithThatDaysAdmission_AndDeleteRemovesIt()
        ' pet_auto 5 is dated inside the earlier admission, 20250101 to 20250110.
        TestDb.Exec("INSERT INTO sspet (pet_auto, pet_ymd, pet_chart, pet_yuhyung, pet_suname, pet_check, pet_jindan) VALUES (5, '20250105', 'E0000001', '1', '홍길동', '1', '지난 입원 기록')")
        Dim f = Open()
        ' Opening lists the history but loads no record into the boxes.
        Assert.Equal("", f.txtJindan.Text)
        Assert.Equal("2025-01-05", f.sprHistory.Sheets(0).Cells(0, 0).Value)
        ' Loading an old record also switches the header to the admission covering its date, not
        ' the current one.
        Run(f, "sprHistory_CellDoubleClick", f.sprHistory, New FarPoint.Win.Spread.CellClickEventArgs(f.sprHistory.GetRootWorkbook, 0, 0, 0, 0, MouseButtons.Left, False, False))
        Assert.Equal("지난 입원 기록", f.txtJindan.Text)
        Assert.Contains("입원일 2025-01-01", f.lblPatient.Text)

        ' The delete question names the record's auto. Afterwards the table and the history grid
        ' are empty, and with nothing loaded a second delete only reports that there is no data.
        Click(f, "btnDelete")
        Assert.Contains("홍길동님의 2025-01-05의 auto : 5 자료를 삭제하시겠습니까?", TestDb.Messages)
        Assert.Equal(0L, TestDb.Scalar("SELECT COUNT(*) FROM sspet"))
        Assert.Equal(0, f.sprHistory.Sheets(0).RowCount)
        Click(f, "btnDelete")
        Assert.Contains("삭제할 자료가 없습니다.!!", TestDb.Messages)
    End Sub

    <Fact>
    Public Sub Save_WithAllThreeTextsEmpty_AsksFirst()
        Dim f = Open()
        ' With nothing typed, the save asks first, and No writes nothing.
        TestDb.Answer = DialogResult.No
        Click(f, "btnSave")
        Assert.Contains("내용이 없습니다. 그래도 저장하시겠습니까?", TestDb.Messages)
        Assert.Equal(0L, TestDb.Scalar("SELECT COUNT(*) FROM sspet"))
    End Sub

    <Fact>
    Public Sub ChartInfo_TakesTheAdmissionThatCoversTheDate()
        Dim info As New ChartInfo("E0000001", "1", "41")
        ' 20250105 falls inside 20250101–20250110, so admission 6 is taken with its bed code. The
        ' age is 42 full years from 19820315.
        info.SetYmd("20250105")
        Assert.Equal((6L, "002010101", "42"), (info.Itauto, info.Bs, info.Nai))
        ' 20251130 lies between the two admissions, so none is taken: Itauto is 0 and Bs is empty.
        info.SetYmd("20251130")
        Assert.Equal((0L, ""), (info.Itauto, info.Bs & ""))
    End Sub

    <Fact>
    Public Sub Print_FillsTheTaggedCells_WardRoomTimesAndSigners()
        Dim pet As New SsPetModel With {.Bs = "003120105", .Ctime = "09301045", .Suname = "홍길동", .Jisija = "a1", .Suhengja = "n1", .Sign = "x9", .Ymd = D}
        Dim sv = New SspetPrint(pet).FpSpread1.Sheets(0)
        Dim tagged = Function(tag As String) sv.GetCellFromTag(Nothing, tag).Value
        ' Bs 003120105 yields ward "3병동" and room "1201 - 05". a1 and n1 print as their member
        ' names, while x9 has no member row, which leaves the doctor cell empty.
        Assert.Equal("3병동|1201 - 05|김보호|박간호", $"{tagged("v병동")}|{tagged("v호실")}|{tagged("v보호사")}|{tagged("v간호사")}")
        ' Ctime 09301045 is split into start hour, start minute, end hour and end minute.
        Assert.Equal("개시 09 시 30 분 부터 ~ 종료 10 시 45 분 까지", tagged("v처치시간"))
        Assert.Null(tagged("v담당의사"))
    End Sub

    <Fact>
    Public Sub APhraseSavedFromTheForm_IsFoundAgain_BySearchAndByF9()
        Dim ins As New frmCodeInsert With {.CodeUsrR = User}
        ins.cmbGubun.Text = "A2 현증상조회"
        ins.txtJo.Text = "환청 호소"
        ' Without a code, the save is refused with one message and the typed phrase stays.
        Run(ins, "btnSave_Click", ins.btnSave, EventArgs.Empty)
        Assert.Equal(("코드를 입력하고 저장하여 주십시요.", "환청 호소"), (TestDb.Messages.Single, ins.txtJo.Text))
        ' Code "12" is stored padded to eight digits, together with the kind as the A2 before the
        ' space and the saver's user ID.
        ins.txtCode.Text = "12"
        Run(ins, "btnSave_Click", ins.btnSave, EventArgs.Empty)
        Assert.Equal("A2|00000012|환청 호소|n1", TestDb.Scalar("SELECT CONCAT_WS('|', ss_gubun, ss_code, ss_myung, ss_username) FROM ss"))

        Dim search As New frmCodeSearch With {.JoJo = "A2"}
        Run(search, "ListLoad")
        Assert.Equal("환청 호소", CellX(search.sprCode.Sheets(0), 0, "내용").Value)

        Dim f = Open()
        f.txtJungsang.Text = "불안 12"
        ' F9 with the caret after "12" replaces that code with its phrase.
        f.txtJungsang.SelectionStart = 6
        Run(f, "txtCode_KeyDown", f.txtJungsang, New KeyEventArgs(Keys.F9))
        Assert.Equal("불안 환청 호소", f.txtJungsang.Text)
        ' Code 99 has no phrase, so the text and the caret stay and nothing is selected.
        f.txtJungsang.Text = "99 불안"
        f.txtJungsang.SelectionStart = 2
        Run(f, "txtCode_KeyDown", f.txtJungsang, New KeyEventArgs(Keys.F9))
        Assert.Equal(("99 불안", 2, 0), (f.txtJungsang.Text, f.txtJungsang.SelectionStart, f.txtJungsang.SelectionLength))
    End Sub
End Class
