Imports Xunit
Imports cyroTix
Imports cspVarSetup.clsVarSetup

' The therapy list (NN000), one patient's history and the statistics, each opened through clsPsyTheraphy. On
' 2024-12-02 홍길동 (00000001, admitted 2024-11-01, discharged 2024-12-10) had NN001 with doctor 01 and was in an
' NN021 session with 김영희; a cancelled NN001 and an NN001 of 2024-11-20 are there too.
<Collection("db")>
Public Class ListStatsTests
    Implements IDisposable

    ''' <summary>
    ''' aSelect "1" grants the view permission that the history test checks.
    ''' </summary>
    Private ReadOnly u As New userRecord With {.ID = "doc1", .Name = "김의사", .Jinchal = "01", .aSelect = "1"}

    Public Sub New()
        TestDb.Reset()
        TestDb.Exec("INSERT INTO doctor (doctor_code, doctor_myung, doctor_ymd, doctor_kwamok) VALUES ('01', '김의사', '20000101', '03')")
        TestDb.Exec("INSERT INTO it (it_chart, it_suname, it_ibymd, it_teymd, it_sex) VALUES ('00000001', '홍길동', '20241101', '20241210', 'M')")
        ' pg_auto 7 is the session that the two NN021 rows below point at through ps_pgauto.
        TestDb.Exec("INSERT INTO psygrouptherapy (pg_auto, pg_gubun, pg_cancel, pg_ymd, pg_stime, pg_etime, pg_jinchal, pg_theme) VALUES (7, 'NN021', '0', '20241202', '1000', '1100', '01', '대인관계')")
        For Each r In {({"0", "NN001", "0", "00000001", "20241202", "0900"}), ({"0", "NN001", "1", "00000001", "20241202", "1300"}),
                       ({"0", "NN001", "0", "00000001", "20241120", "0900"}), ({"7", "NN021", "0", "00000001", "20241202", "1000"}),
                       ({"7", "NN021", "0", "00000002", "20241202", "1000"})}
            ' Each array supplies ps_pgauto, ps_gubun, ps_cancel, ps_chart, ps_ymd and ps_stime as
            ' @p0 to @p5.
            TestDb.Exec("INSERT INTO psysingletherapy (ps_pgauto, ps_gubun, ps_cancel, ps_saup, ps_weibgu, ps_chart, ps_jinchal, ps_ymd, ps_stime, ps_suname) VALUES (@p0, @p1, @p2, '01', '1', @p3, '01', @p4, @p5, '홍길동')", r)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The loaders show forms, so every open form is closed after each test. ToList copies the
        ' list because closing changes OpenForms during the loop.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub List_OpensOnce_ShowsTheDaysRecordsByKind()
        Dim psy As New clsPsyTheraphy
        psy.EMRSocialWorkLoad("NN000", u)
        psy.EMRSocialWorkLoad("NN000", u)
        ' Loading twice still leaves one list form, and Single would throw on two.
        Dim f = Application.OpenForms.OfType(Of frmPsyList).Single()
        f.dtpSYmd.Value = New Date(2024, 12, 2) : f.dtpEYmd.Value = New Date(2024, 12, 2)
        f.ListLoad()
        Dim sv = f.sprList.Sheets(0)
        ' On 2024-12-02 the list holds the 0900 NN001 and the NN021 session as one row. The
        ' cancelled 1300 NN001 is left out.
        Assert.Equal(2, sv.RowCount)
        Assert.Equal({"개인", "개인정신치료I", "홍길동", "1"}, {sv.Cells(0, 0).Text, sv.Cells(0, 3).Text, sv.Cells(0, 5).Text, sv.Cells(0, 8).Text})
        ' The group row shows the session theme and counts its two patients in column 8.
        Assert.Equal({"집단", "일반집단정신치료", "대인관계", "2"}, {sv.Cells(1, 0).Text, sv.Cells(1, 3).Text, sv.Cells(1, 5).Text, sv.Cells(1, 8).Text})
        ' RecordOpen opens the single-therapy form, titled by the record's kind.
        f.RecordOpen(0)
        Assert.Equal("개인정신치료I", Application.OpenForms.OfType(Of frmSTheraphy).Single().Text)
        ' optGroup restricts the list to group rows.
        f.optGroup.Checked = True
        f.ListLoad()
        Assert.Equal("집단", sv.Cells(0, 0).Text)
        Assert.Equal(1, sv.RowCount)
    End Sub

    <Fact>
    Public Sub History_NeedsViewPermission_ThenShowsAdmissionToDischarge()
        Dim psy As New clsPsyTheraphy
        ' With aSelect "0", the history is refused with a message naming the user.
        psy.PsyTheraphyHistory("01", "00000001", "홍길동", "M", "44", "1", "20241101", "", New userRecord With {.Name = "이간호", .aSelect = "0"})
        Assert.Contains(TestDb.Messages, Function(m) m.StartsWith("이간호님은 `조회`권한이 없습니다.!!"))

        Dim seen As String = Nothing
        ' The tick reads the history form while it is open and then closes it. The assertion after
        ' the call needs the tick to have run during that call.
        Dim t As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler t.Tick, Sub()
                               Dim h = Application.OpenForms.OfType(Of frmSingleChart).FirstOrDefault()
                               If h Is Nothing Then Exit Sub
                               t.Stop()
                               seen = h.sSymd & "-" & h.sEymd & ":" & h.sprHistory.Sheets(0).RowCount
                               h.Close()
                           End Sub
        psy.PsyTheraphyHistory("01", "00000001", "홍길동", "M", "44", "1", "20241101", "", u)
        ' The empty end date is taken from it_teymd 20241210. The three rows are the uncancelled
        ' records of chart 00000001 in that span: two NN001 and the session.
        Assert.Equal("20241101-20241210:3", seen)
    End Sub

    <Fact>
    Public Sub Stats_CountsByKindAndMonth_AnEmptyPeriodOnlyTotals()
        Call New clsPsyTheraphy().PsyTongGye(u)
        Dim f = Application.OpenForms.OfType(Of frm정신치료통계).Single()
        Dim sv = f.sprStat.Sheets(0)
        ' Before a period is chosen, only the total row appears, with 0.
        Assert.Equal(1, sv.RowCount)
        Assert.Equal(0, sv.Cells(0, 3).Value)

        f.dtpSYmd.Value = New Date(2024, 11, 1) : f.dtpEYmd.Value = New Date(2024, 12, 31)
        f.chkJinchal.Checked = True
        f.StatLoad()
        Assert.Equal(3, sv.RowCount)
        ' Columns are kind, doctor, November, December and total. NN001 has one uncancelled record
        ' in each month.
        Assert.Equal({"NN001 개인정신치료I", "김의사", "1", "1", "2"}, Enumerable.Range(0, 5).Select(Function(c) sv.Cells(0, c).Text))
        Assert.Equal({"NN021 일반집단정신치료", "", "2", "2"}, {sv.Cells(1, 0).Text, sv.Cells(1, 2).Text, sv.Cells(1, 3).Text, sv.Cells(1, 4).Text})
        ' Totals are 1 in November, 1 + 2 = 3 in December and 4 overall. The NN021 row has no
        ' November count.
        Assert.Equal({"합계", "1", "3", "4"}, {sv.Cells(2, 0).Text, sv.Cells(2, 2).Text, sv.Cells(2, 3).Text, sv.Cells(2, 4).Text})
    End Sub
End Class
