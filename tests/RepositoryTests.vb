Imports Xunit
Imports cyroTix

<Collection("db")>
Public Class RepositoryTests
    Public Sub New()
        TestDb.Reset()
    End Sub

    <Fact>
    Public Sub GetMyung_ReturnsThePhraseOfTheCode_OrNothing()
        TestDb.Exec("INSERT INTO ss (ss_gubun, ss_code, ss_myung) VALUES ('G2', '00000001', ' 면담함 ')")
        ' The stored phrase comes back trimmed.
        Assert.Equal("면담함", SsRepository.GetMyung("G2", "00000001"))
        ' An unknown code, or the same code under another kind, gives Nothing.
        Assert.Null(SsRepository.GetMyung("G2", "00000002"))
        Assert.Null(SsRepository.GetMyung("A1", "00000001"))
    End Sub

    <Fact>
    Public Sub GetMuliOverlabList_FindsOnlyOverlappingTherapies()
        ' Before any month table exists, the lookup finds nothing.
        Assert.Empty(MuliRepository.GetMuliOverlabList("01", "00000001", "1", "20241202", "1000", "1100"))

        TestDb.Exec("CREATE TABLE ch202412 LIKE ch")
        TestDb.Exec("INSERT INTO ch202412 (ch_auto, ch_gubun, ch_saup, ch_chart, ch_weibgu, ch_ymd, ch_yscode, ch_myung, ch_chk, ch_dc) VALUES (5, '04', '01', '00000001', '1', '20241202', 'MM101', '운동치료', '1', '0')")
        ' The ptlist row links to ch_auto 5 through pl_chauto and holds 10:30 to 11:30 as
        ' yyyyMMddHHmm.
        TestDb.Exec("INSERT INTO ptlist (pl_auto, pl_chauto, pl_stime, pl_etime, pl_dc) VALUES (1, 5, '202412021030', '202412021130', '0')")

        ' 10:00–11:00 overlaps 10:30–11:30 and returns code, name, start and end. 11:30–12:30 only
        ' meets its end and is not returned.
        Dim hit = MuliRepository.GetMuliOverlabList("01", "00000001", "1", "20241202", "1000", "1100")
        Assert.Equal(("MM101", "운동치료", "202412021030", "202412021130"), hit.Single())
        Assert.Empty(MuliRepository.GetMuliOverlabList("01", "00000001", "1", "20241202", "1130", "1230"))
    End Sub
End Class
