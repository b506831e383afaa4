Imports System.Reflection
Imports Xunit
Imports cyroTix
Imports cspVarSetup.clsVarSetup
Imports FarPoint.Win.Spread

' The individual therapy record (frmSTheraphy, NN001) on 2024-12-02: 김입원 (00000101) and 이환자 (00000102) are
' inpatients of doctor 01, 박외래 (00000201) an outpatient seen that day. 김입원 had NN001 on 11-29 and has NN002
' at 10:00~10:20 today.
<Collection("db")>
Public Class SingleTests
    Implements IDisposable
    ''' <summary>
    ''' The test day as yyyyMMdd. The seeded session on that day, the outpatient visit row and the
    ''' form's working date all use it, and Save appends an HHmm time to it, so "1030" parses as
    ''' 10:30 on that day.
    ''' </summary>
    Private Const D As String = "20241202"
    ''' <summary>
    ''' The user handed to both the form and the loader. Its Jinchal "01" matches the doctor row and
    ''' the jinchal columns of the seeded rows.
    ''' </summary>
    Private Shared ReadOnly User As New userRecord With {.ID = "doc1", .Name = "정의사", .Jinchal = "01", .Bu = "06", .aSelect = "1", .aInsert = "1", .aDelete = "1", .aPrint = "1"}

    ''' <summary>
    ''' xUnit builds a new instance for every Fact, so each test starts from a freshly reset
    ''' database with this same seed.
    ''' </summary>
    Public Sub New()
        TestDb.Reset()
        TestDb.Exec("INSERT INTO doctor (doctor_code, doctor_myung, doctor_ymd, doctor_kwamok) VALUES ('01', '정의사', '20000101', '03')")
        TestDb.Exec("INSERT INTO ss (ss_gubun, ss_code, ss_myung) VALUES ('G2', '00000012', '면담에 협조적임')")
        ' Each array holds {auto, chart, name, sex, code}. The same auto and chart go into it, ich
        ' and bsh, so the three rows belong to one patient, and the fifth element is written as
        ' both it_bscode and bsh_bscode.
        For Each p In {({"1", "00000101", "김입원", "M", "W010301"}), ({"2", "00000102", "이환자", "F", "W010302"})}
            TestDb.Exec("INSERT INTO it (it_auto, it_chart, it_suname, it_ibymd, it_bscode, it_saup, it_birthday, it_sex, it_gubun) VALUES (@p0, @p1, @p2, '20241101', @p4, '01', '19800105', @p3, '1')", p(0), p(1), p(2), p(3), p(4))
            TestDb.Exec("INSERT INTO ich (ch_itauto, ch_chart, ch_ibymd, ch_startymd, ch_endymd, ch_jabo, ch_kwamok, ch_yuhyung, ch_saup) VALUES (@p0, @p1, '20241101', '20241101', '', '0', '03', '11', '01')", p(0), p(1))
            TestDb.Exec("INSERT INTO bsh (bsh_itauto, bsh_chart, bsh_ibymd, bsh_ymd, bsh_bscode, bsh_jinchal) VALUES (@p0, @p1, '20241101', '20241101', @p2, '01')", p(0), p(1), p(4))
        Next
        ' Unlike the loop above, this one also covers chart 00000201, so wj and bh hold a row for
        ' all three charts.
        For Each p In {({"00000101", "김입원", "M"}), ({"00000102", "이환자", "F"}), ({"00000201", "박외래", "F"})}
            TestDb.Exec("INSERT INTO wj (wj_chart, wj_suname, wj_birthday, wj_sex) VALUES (@p0, @p1, '19800105', @p2)", p(0), p(1), p(2))
            TestDb.Exec("INSERT INTO bh (bh_chart, bh_yuhyung, bh_chymd) VALUES (@p0, '11', '20200101')", p(0))
        Next
        ' The table is created with jr's layout before the insert. Its suffix is the yyyyMM of D.
        TestDb.Exec("CREATE TABLE jinryo01.jr202412 LIKE jinryo01.jr")
        ' This is the only row, with jr_weibgu '2' and chart 00000201 on D. It is the single row
        ' Outpatients_AreTheDaysVisits expects.
        TestDb.Exec("INSERT INTO jinryo01.jr202412 (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_dc, jr_kwamok, jr_suname, jr_sex, jr_birthday) VALUES ('01', '2', '00000201', '11', '01', @p0, '0', '03', '박외래', 'F', '19900220')", D)
        ' The NN001 content joins two lines with vbLf. NN002 sits on D at 10:00–10:20, which the
        ' overlap and all-kinds tests rely on.
        Session("NN001", "20241129", "0900", "0910", "수면 양호함" & vbLf & "BPRS 32점")
        Session("NN002", D, "1000", "1020", "오전 면담")
    End Sub

    ''' <summary>
    ''' Inserts one uncancelled session (ps_cancel '0'). s and e are HHmm strings, and chart
    ''' defaults to 00000101.
    ''' </summary>
    Private Shared Sub Session(gubun As String, ymd As String, s As String, e As String, content As String, Optional chart As String = "00000101")
        TestDb.Exec("INSERT INTO psysingletherapy (ps_gubun, ps_cancel, ps_saup, ps_weibgu, ps_chart, ps_jinchal, ps_ymd, ps_stime, ps_etime, ps_content) VALUES (@p0, '0', '01', '1', @p1, '01', @p2, @p3, @p4, @p5)", gubun, chart, ymd, s, e, content)
    End Sub

    ''' <summary>
    ''' Calls a non-public instance method by name through reflection, so handlers and private save
    ''' routines can be driven directly. A misspelt name makes GetMethod return Nothing and the call
    ''' then throws, and an exception inside the method arrives wrapped in
    ''' TargetInvocationException.
    ''' </summary>
    Private Shared Function Run(f As Object, name As String, ParamArray args() As Object) As Object
        Return f.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Function

    ''' <summary>
    ''' Builds left-button click arguments for the given row at column 1 of the spread's root
    ''' workbook.
    ''' </summary>
    Private Shared Function Click(spread As FpSpread, row As Integer) As CellClickEventArgs
        Return New CellClickEventArgs(spread.GetRootWorkbook, row, 1, 0, 0, MouseButtons.Left, False, False)
    End Function

    ' As SingleTheraphyLoad opens it.
    Private Shared Function Open() As frmSTheraphy
        ' The first six arguments are the same ones the first test passes to SingleTheraphyLoad.
        Dim f As New frmSTheraphy(User, "", "NN001", "01", D, "1")
        ' The inpatient option is set before Weib_Display and Show. Outpatients_AreTheDaysVisits
        ' switches to optWe afterwards.
        f.optIb.Checked = True
        f.Weib_Display()
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' ToList copies OpenForms first, because closing a form removes it from that collection while
    ''' it is being walked.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.OfType(Of frmSTheraphy)().ToList()
            f.Close()
        Next
    End Sub

    ' Double-clicks a patient of the list, sets the times and content and saves (재저장 when reSave).
    Private Shared Sub Save(f As frmSTheraphy, row As Integer, s As String, e As String, Optional reSave As Boolean = False)
        ' The double-click selects that row's patient before the times and content are filled in.
        ' The fixed content is what the written-note tests later read back.
        Run(f, "sprList_CellDoubleClick", f.sprList, Click(f.sprList, row))
        f.dtiStime.Value = Date.ParseExact(D & s, "yyyyMMddHHmm", Nothing)
        f.dtiEtime.Value = Date.ParseExact(D & e, "yyyyMMddHHmm", Nothing)
        f.txtContent.Text = "안정됨"
        ' reSave is the routine's only argument. With True, the second patient's row is stored
        ' with ps_etc6 '2'.
        Run(f, "PsySuperSave", reSave)
    End Sub

    ''' <summary>
    ''' CInt narrows whatever ExecuteScalar returns for COUNT(*).
    ''' </summary>
    Private Shared Function Count(sql As String) As Integer
        Return CInt(TestDb.Scalar(sql))
    End Function

    ''' <summary>
    ''' History rows drawn in Blue are taken as session headers. The text in column 1 of each is
    ''' returned in row order, so the count equals the number of sessions shown.
    ''' </summary>
    Private Shared Function Headers(f As frmSTheraphy) As List(Of String)
        Dim sv = f.sprHistory.Sheets(0)
        Return Enumerable.Range(0, sv.RowCount).Where(Function(r) sv.Rows(r).ForeColor = Color.Blue).Select(Function(r) CStr(sv.Cells(r, 1).Value)).ToList()
    End Function

    <Fact>
    Public Sub Open_ByTheCaller_ShowsTheKind_ListsTheInpatients_AndLoadsTheChart()
        ' The form is then taken from OpenForms as the last frmSTheraphy opened.
        Call New clsPsyTheraphy().SingleTheraphyLoad(User, "", "NN001", "01", D, "1", "00000101")
        Dim f = Application.OpenForms.OfType(Of frmSTheraphy)().Last()
        Assert.Equal("개인정신치료I", f.Text)
        Assert.Equal("입원 리스트", f.tabi입원리스트.Text)
        ' Two rows, one for each of the two charts seeded into it, ich and bsh.
        Assert.Equal(2, f.sprList.ActiveSheet.RowCount)
        Assert.Equal("00000101", f.sprChart.Sheets(0).Cells(0, 0).Value)
        Assert.Equal("NN001", DirectCast(f.sprChart.Sheets(0).Cells(0, 0).Tag, modPsyTheraphy.psySingleRecord).Gubun)
        ' Only the NN001 session appears here. The NN002 one on D is left out until all kinds are
        ' checked, as AllKinds_ListsEachSessionOnce shows.
        Assert.Equal({"『2024-11-29 09:00~09:10』 『개인정신치료I』 『주치의:정의사』"}, Headers(f))
    End Sub

    <Fact>
    Public Sub Outpatients_AreTheDaysVisits()
        Dim f = Open()
        ' Checking optWe switches the list from the inpatients to the jr202412 visits of D.
        f.optWe.Checked = True
        Assert.Equal("외래 리스트", f.tabi입원리스트.Text)
        Assert.Equal(1, f.sprList.ActiveSheet.RowCount)
        Assert.Equal("박외래", f.sprList.ActiveSheet.Cells(0, 1).Value)
    End Sub

    <Fact>
    Public Sub Content_TakesAHotkeyPhrase_AndACopiedEarlierNote()
        Dim f = Open()
        Run(f, "sprList_CellDoubleClick", f.sprList, Click(f.sprList, 0))
        f.txtContent.Text = "오늘 12"
        ' The caret goes to the end, so F9 acts on the trailing 12. The expected text shows it
        ' replaced by the ss_myung of ss_code 00000012.
        f.txtContent.SelectionStart = f.txtContent.TextLength
        Run(f, "txtContent_KeyDown", f.txtContent, New KeyEventArgs(Keys.F9))
        Assert.Equal("오늘 면담에 협조적임", f.txtContent.Text)

        Dim sv = f.sprHistory.Sheets(0)
        ' The first blue row is the NN001 session's header.
        Dim header = Enumerable.Range(0, sv.RowCount).First(Function(r) sv.Rows(r).ForeColor = Color.Blue)
        Run(f, "sprHistory_CellDoubleClick", f.sprHistory, Click(f.sprHistory, header))
        ' The copied content is appended after the existing text, and the vbLf-joined seed returns
        ' as two separate Lines.
        Assert.Equal({"오늘 면담에 협조적임", "수면 양호함", "BPRS 32점"}, f.txtContent.Lines)
    End Sub

    <Fact>
    Public Sub Save_WritesTheSessionAndItsOrder_ReSaveKeepsThePatient()
        Dim f = Open()
        ' 10:30–10:40 is 10 minutes and does not touch NN002's 10:00–10:20, so no question is
        ' asked.
        Save(f, 0, "1030", "1040")
        ' The join proves the save also wrote a jy202412 row, linked through ps_jyauto, whose
        ' jy_yscode is the kind.
        Assert.Equal(1, Count("SELECT COUNT(*) FROM psysingletherapy p JOIN jinryo01.jy202412 ON jy_auto = ps_jyauto WHERE ps_gubun = 'NN001' AND ps_stime = '1030' AND ps_ysmyung = '개인정신치료I' AND jy_yscode = 'NN001'"))
        ' After a plain save the chart sheet is emptied. After the reSave below it keeps one row.
        Assert.Equal(0, f.sprChart.Sheets(0).RowCount)
        ' Column 7 of the patient's list row shows the saved times as HH:mm~HH:mm.
        Assert.Equal("10:30~10:40", f.sprList.ActiveSheet.Cells(0, 7).Value)

        Save(f, 1, "1100", "1110", True)
        Assert.Equal(1, Count("SELECT COUNT(*) FROM psysingletherapy WHERE ps_chart = '00000102' AND ps_etc6 = '2'"))
        Assert.Equal(1, f.sprChart.Sheets(0).RowCount)
    End Sub

    <Fact>
    Public Sub AnOverlappingTherapy_AsksAndStopsTheSaveOnNo()
        Dim f = Open()
        ' The TestDb timer will answer the next message box with No.
        TestDb.Answer = DialogResult.No
        ' 10:05–10:15 lies inside NN002's 10:00–10:20 on D.
        Save(f, 0, "1005", "1015")
        Assert.Contains(TestDb.Messages, Function(m) m.Contains("NN002-개인정신치료II[10:00~10:20]"))
        ' No NN001 row exists on D, so the No stopped the save before anything was written.
        Assert.Equal(0, Count("SELECT COUNT(*) FROM psysingletherapy WHERE ps_gubun = 'NN001' AND ps_ymd = '" & D & "'"))
    End Sub

    <Fact>
    Public Sub ATimeOutsideTheKind_AsksAndClearsTheTimesOnNo()
        Dim f = Open()
        ' 10:00 to 10:25 is 25 minutes, beyond the 10-minute limit the message states.
        f.dtiStime.Value = Date.ParseExact(D & "1000", "yyyyMMddHHmm", Nothing)
        f.dtiEtime.Value = Date.ParseExact(D & "1025", "yyyyMMddHHmm", Nothing)
        TestDb.Answer = DialogResult.No
        ' The length check runs when focus leaves the end-time picker.
        Run(f, "dtiEtime_Leave", f.dtiEtime, EventArgs.Empty)
        Assert.Contains("개인정신치료Ⅰ은 10분 이내로 시행해야 합니다. 계속하시겠습니까?", TestDb.Messages)
        Assert.True(f.dtiStime.IsEmpty AndAlso f.dtiEtime.IsEmpty)
    End Sub

    <Fact>
    Public Sub AWrittenNote_OpensFromTheList_AndDeleteCancelsItAndItsOrder()
        Dim f = Open()
        Save(f, 0, "1030", "1040")
        ' Tab index 1 holds the list of written notes.
        f.tabList.SelectedTabIndex = 1
        Assert.Equal(1, f.sprList2.ActiveSheet.RowCount)
        Run(f, "sprList2_CellDoubleClick", f.sprList2, Click(f.sprList2, 0))
        Assert.Equal("안정됨", f.txtContent.Text)
        ' The end time is reloaded from the stored note as well as the content.
        Assert.Equal("10:40", f.dtiEtime.Value.ToString("HH:mm"))

        ' The default Answer of Yes confirms the delete. The rows stay in place, with ps_cancel
        ' and jy_dc set to '1'.
        Run(f, "btnDelete_Click", f.btnDelete, EventArgs.Empty)
        Assert.Equal("1", TestDb.Scalar("SELECT ps_cancel FROM psysingletherapy WHERE ps_stime = '1030'"))
        Assert.Equal("1", TestDb.Scalar("SELECT jy_dc FROM jinryo01.jy202412"))
        Assert.Equal(0, f.sprList2.ActiveSheet.RowCount)
    End Sub

    <Fact>
    Public Sub AWrittenNote_SavedAgainByTheDoctor_TakesTheDoctorsSign()
        Dim f = Open()
        Save(f, 0, "1030", "1040")
        f.tabList.SelectedTabIndex = 1
        Run(f, "sprList2_CellDoubleClick", f.sprList2, Click(f.sprList2, 0))
        ' The private sign field is set by reflection before saving again. ps_docsign comes back
        ' as bytes, so it is decoded as UTF-8 to compare.
        GetType(frmSTheraphy).GetField("EMRDocSignAuto", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, "202412000002")
        Run(f, "PsySuperSave", False)
        Assert.Equal("202412000002", Text.Encoding.UTF8.GetString(TestDb.Scalar("SELECT ps_docsign FROM psysingletherapy WHERE ps_stime = '1030'")))
    End Sub

    <Fact>
    Public Sub DeletingFromTheWrittenList_WorksWhileTheConsultSheetIsOpen()
        Dim f = Open()
        Save(f, 0, "1030", "1040")
        ' Sheet 2 of sprList is made active before switching to the written tab, and the
        ' batch-delete menu handler still cancels the note.
        f.sprList.ActiveSheetIndex = 2
        f.tabList.SelectedTabIndex = 1
        Run(f, "일괄삭제ToolStripMenuItem_Click", f, EventArgs.Empty)
        Assert.Equal("1", TestDb.Scalar("SELECT ps_cancel FROM psysingletherapy WHERE ps_stime = '1030'"))
    End Sub

    <Fact>
    Public Sub ACalendarDay_DoubleClicked_ListsThatDaysSessions()
        Dim f = Open()
        ' This handler takes only the clicked Date, with no sender.
        Run(f, "UserCalendar1_CellDoubleClicked", New Date(2024, 11, 29))
        Assert.Equal(New Date(2024, 11, 29), f.dtiYmd.Value.Date)
        ' Row 0, column 7 now shows the time of that day's NN001 session.
        Assert.Equal("09:00~09:10", f.sprList.ActiveSheet.Cells(0, 7).Value)
    End Sub

    <Fact>
    Public Sub TheCalendar_MarksADayHavingTheKindAmongOthers()
        Session("NN001", "20241201", "0900", "0910", "")
        ' Two kinds on one day: the NN001 session must still get the day marked.
        Session("NN002", "20241201", "1000", "1010", "")
        Dim f = Open()
        Run(f, "sprList_CellDoubleClick", f.sprList, Click(f.sprList, 0))
        Dim c = f.UserCalendar1
        Using bmp As New Bitmap(c.Width, c.Height)
            c.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
            ' Reads one pixel of the drawn calendar and compares it with RGB 180,255,150.
            Assert.Equal(Color.FromArgb(180, 255, 150).ToArgb(), bmp.GetPixel(c.ClientSize.Width \ 7 - 3, 23).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub History_PagesOnScrollingToTheEnd()
        For i = 1 To 55
            ' Chart 00000102 gets 55 NN001 sessions, one on each of the 55 days before D.
            Session("NN001", Date.ParseExact(D, "yyyyMMdd", Nothing).AddDays(-i).ToString("yyyyMMdd"), "0900", "0910", "회기 " & i, "00000102")
        Next
        Dim f = Open()
        Run(f, "sprList_CellDoubleClick", f.sprList, Click(f.sprList, 1))
        ' The first load shows 51 headers. Scrolling to the last row loads the rest, giving all
        ' 55.
        Assert.Equal(51, Headers(f).Count)
        f.sprHistory.SetViewportTopRow(0, f.sprHistory.Sheets(0).RowCount - 1)
        Assert.Equal(55, Headers(f).Count)

        ' 김입원's 51st and 52nd sessions fall on one day, which the first page can't hold whole.
        For i = 4 To 54
            ' i = 4..54 gives 51 sessions. Math.Min puts i = 53 and i = 54 on the same day, at
            ' 09:00 and 10:00.
            Session("NN001", Date.ParseExact(D, "yyyyMMdd", Nothing).AddDays(-Math.Min(i, 53)).ToString("yyyyMMdd"), If(i = 54, "1000", "0900"), "0910", "회기 " & i)
        Next
        f = Open()
        Run(f, "sprList_CellDoubleClick", f.sprList, Click(f.sprList, 0))
        f.sprHistory.SetViewportTopRow(0, f.sprHistory.Sheets(0).RowCount - 1)
        ' 52 is the 51 added above plus the constructor's NN001 session. The same-day pair across
        ' the page boundary is neither split nor lost.
        Assert.Equal(52, Headers(f).Count)
    End Sub

    <Fact>
    Public Sub AllKinds_ListsEachSessionOnce()
        Dim f = Open()
        Run(f, "sprList_CellDoubleClick", f.sprList, Click(f.sprList, 0))
        ' Only NN001 is listed at first. Checking all kinds adds the NN002 session on D once,
        ' giving 2.
        Assert.Equal(1, Headers(f).Count)
        f.chkHistoryAll_Gubun.Checked = True
        Assert.Equal(2, Headers(f).Count)
    End Sub

    <Fact>
    Public Sub ALookedUpPatient_AfterAnother_GetsTheirWholeHistory()
        Session("NN001", "20241105", "0900", "0910", "첫 면담", "00000102")
        Dim f = Open()
        Run(f, "sprList_CellDoubleClick", f.sprList, Click(f.sprList, 1))
        ' The second patient's history was shown first. InjukLoad replaces it, so only chart
        ' 00000101's single session remains and the panel title names that chart.
        f.InjukLoad("00000101", D, "1")
        Assert.Equal(1, Headers(f).Count)
        Assert.Equal("과거력 『김입원-00000101』", f.pnlHistory.Text)
    End Sub

    <Fact>
    Public Sub KeywordSearch_FindsTheLoadedPatientsMatchingNotes()
        Session("NN001", "20241120", "0900", "0910", "산책함")
        Dim f = Open()
        f.InjukLoad("00000101", D, "1")
        ' The active list row is the other inpatient, but the search still runs over the patient
        ' InjukLoad loaded.
        f.sprList.ActiveSheet.SetActiveCell(1, 0)
        Run(f, "HistoryKeywordSearch")
        ' Using disposes the search form after the click. Only the note containing BPRS stays, and
        ' the note seeded above is dropped.
        Using s = Application.OpenForms.OfType(Of frmSTheraphyHistorySearch)().Last()
            s.txtKeyword.Text = "BPRS"
            s.btnSearch.PerformClick()
        End Using
        Assert.Equal({"『2024-11-29 09:00~09:10』 『개인정신치료I』 『주치의:정의사』"}, Headers(f))
    End Sub

    <Fact>
    Public Sub ScreenLayout_IsSavedAndReset()
        Dim f = Open()
        Run(f, "btn화면저장_Click", f, EventArgs.Empty)
        Run(f, "btn화면초기화_Click", f, EventArgs.Empty)
        ' Both handlers show a box, and their texts are kept in order of the clicks.
        Assert.Equal({"화면 저장 되었습니다. 재 접속 후 적용됩니다.", "화면 초기화 되었습니다. 재 접속 후 적용됩니다."}, TestDb.Messages)
    End Sub
End Class
