Imports System.Reflection
Imports Xunit
Imports cyroTix
Imports cspModComSpread.modComSpread
Imports cspVarSetup.clsVarSetup

' Batch signing (FrmPsyBatchSign with PsyBatchSignPresenter) by doctor d1 (진찰 41): three records of his patients
' in December 2026, one of another doctor, one cancelled, one of group session 9.
<Collection("db")>
Public Class BatchSignTests
    ''' <summary>
    ''' Jinchal "41" matches ps_jinchal of rows 1, 2, 3, 5 and 6. Row 4 carries '42'.
    ''' </summary>
    Private ReadOnly Doctor As New userRecord With {.ID = "d1", .Name = "최의사", .Jinchal = "41", .Bu = "06"}

    Public Sub New()
        ' Reset runs before each test, so every test starts from these six rows.
        TestDb.Reset()
        TestDb.Exec("INSERT INTO psysingletherapy (ps_auto, ps_pgauto, ps_gubun, ps_cancel, ps_chart, ps_jinchal, ps_ymd, ps_suname) VALUES
            (1, 0, 'NN001', '0', 'C1', '41', '20261201', '가'), (2, 9, 'NN021', '0', 'C2', '41', '20261202', '나'), (3, 0, 'NN040', '0', 'C3', '41', '20261203', '다'),
            (4, 0, 'NN001', '0', 'C4', '42', '20261203', '라'), (5, 0, 'NN001', '1', 'C5', '41', '20261203', '마'), (6, 0, 'NN001', '0', 'C6', '41', '20261105', '바')")
    End Sub

    ''' <summary>
    ''' Invokes a non-public instance handler by name through reflection, so events are driven
    ''' without showing the form.
    ''' </summary>
    Private Shared Function Run(f As Object, name As String, ParamArray args() As Object) As Object
        Return f.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Function

    Private Function Open(pgAuto As Long) As FrmPsyBatchSign
        Dim f As New FrmPsyBatchSign
        Run(f, "FrmPsyBatchSign_Load", f, EventArgs.Empty)
        ' The presenter is built after the load handler and before the search. Its third argument
        ' is what signing writes to ps_docsign, and pgAuto 0 lists every session.
        Dim p As New PsyBatchSignPresenter(f, Doctor, "2026120001", pgAuto)
        f.StartDate = New Date(2026, 12, 1) : f.EndDate = New Date(2026, 12, 31)
        Run(f, "btnSearch_Click", f, EventArgs.Empty)
        Return f
    End Function

    Private Shared Function Names(f As FrmPsyBatchSign) As String
        Dim sv = f.sprList.Sheets(0)
        Return String.Join(",", Enumerable.Range(0, sv.RowCount).Select(Function(i) CellX(sv, i, "환자명").Value))
    End Function

    <Fact>
    Public Sub ListsTheUnsignedRecordsOfThePeriod_SignsTheTickedOnes()
        Dim f = Open(0)
        ' Only rows 1 to 3 are listed: row 4 has another ps_jinchal, row 5 is cancelled and row 6
        ' falls in November.
        Assert.Equal("가,나,다", Names(f))
        CellX(f.sprList.Sheets(0), 0, "선택").Value = True
        CellX(f.sprList.Sheets(0), 2, "선택").Value = True
        Run(f, "btnSign_Click", f, EventArgs.Empty)
        ' Rows 0 and 2 were ticked, so signing leaves only 나 unsigned.
        Assert.Equal("나", Names(f))
        Assert.Equal("d1|2026120001", TestDb.Scalar("SELECT CONCAT_WS('|', ps_docuser, CAST(ps_docsign AS CHAR)) FROM psysingletherapy WHERE ps_auto = 3 AND ps_docdate <> ''"))

        ' With chkSigned ticked, the same search lists the signed rows instead.
        f.chkSigned.Checked = True
        Run(f, "btnSearch_Click", f, EventArgs.Empty)
        Assert.Equal("가,다", Names(f))
    End Sub

    <Fact>
    Public Sub KindsLeftUnticked_AreNotListed_AndAGroupSessionListsOnlyItsOwn()
        Dim f = Open(0)
        ' Unticking the first kind hides only 가 (NN001). The NN021 and NN040 rows stay.
        f.lstKinds.SetItemChecked(0, False)
        Run(f, "btnSearch_Click", f, EventArgs.Empty)
        Assert.Equal("나,다", Names(f))

        Dim g = Open(9)
        ' pgAuto 9 keeps only rows whose ps_pgauto is 9, which is row 2 alone.
        Assert.Equal("나", Names(g))
    End Sub
End Class
