Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports cspVarSetup.clsVarSetup

''' <summary>
''' The psychotherapy records (NN000) written between dtpSYmd and dtpEYmd: individual records of
''' psysingletherapy and group sessions of psygrouptherapy. A double-clicked record opens in its form.
''' </summary>
Public Class frmPsyList

    Private mUsrR As userRecord
    Private EMRSignAuto As String
    Private EMRDocSignAuto As String

    ''' <summary>
    ''' The start and end dates both default to today and optAll is checked, so the first load lists
    ''' today's individual and group records together.
    ''' </summary>
    Public Sub New(tUser As userRecord, tEMRSignAuto As String, tEMRDocSignAuto As String)
        InitializeComponent()
        mUsrR = tUser
        EMRSignAuto = tEMRSignAuto
        EMRDocSignAuto = tEMRDocSignAuto
        dtpSYmd.Value = Today
        dtpEYmd.Value = Today
        optAll.Checked = True
    End Sub

    Private Sub frmPsyList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call ListLoad()
    End Sub

    Friend Sub ListLoad()
        ' Kind switches each half of the UNION on or off through "@Kind IN (...)". For example,
        ' with optGroup checked Kind is "2", the individual half's test '2' IN ('', '1') is false,
        ' and only group sessions come back.
        Dim kind As String = If(optSingle.Checked, "1", If(optGroup.Checked, "2", ""))
        ' Individual rows are kept only when ps_pgauto = 0, so members of a group session are not
        ' listed. Group rows put the theme, or the group name when the theme is empty, in the
        ' suname column and count their non-cancelled linked individual rows as persons. ORDER BY
        ' sorts the combined result.
        Dim sql As String = " SELECT '1' kind, ps_ymd ymd, ps_stime stime, ps_etime etime, ps_gubun gubun, ps_chart chart, ps_suname suname, " &
                            " CONCAT(ps_sex, '/', ps_age) sexage, ps_weibgu weibgu, ps_jinchal jinchal, ps_bscode bscode, 1 persons " &
                            " FROM psysingletherapy WHERE ps_pgauto = 0 AND ps_cancel <> '1' AND ps_ymd BETWEEN @Symd AND @Eymd AND @Kind IN ('', '1') " &
                            " UNION ALL " &
                            " SELECT '2', pg_ymd, pg_stime, pg_etime, pg_gubun, '', IF(IFNULL(pg_theme, '') = '', pg_groupname, pg_theme), '', '1', pg_jinchal, '', " &
                            " (SELECT COUNT(*) FROM psysingletherapy WHERE ps_pgauto = pg_auto AND ps_cancel <> '1') " &
                            " FROM psygrouptherapy WHERE pg_cancel <> '1' AND pg_ymd BETWEEN @Symd AND @Eymd AND @Kind IN ('', '2') " &
                            " ORDER BY ymd, stime, gubun "
        Dim rows = DpQuery(Of Object)(myCon, sql, New With {.Symd = Format(dtpSYmd.Value, "yyyyMMdd"), .Eymd = Format(dtpEYmd.Value, "yyyyMMdd"), .Kind = kind}, WSREC.DBDir)
        Dim sv = sprList.Sheets(0)
        sv.RowCount = rows.Count
        For i As Integer = 0 To rows.Count - 1
            Dim d = CType(rows(i), IDictionary(Of String, Object))
            CellX(sv, i, "구분").Value = If(d("kind") & "" = "1", "개인", "집단")
            ' The stored ymd is an eight-digit yyyyMMdd value, and the "0000-00-00" format adds
            ' dashes after the fourth and sixth digits.
            CellX(sv, i, "일자").Value = Format(Val(d("ymd") & ""), "0000-00-00")
            ' A row with an empty start time shows no time range at all.
            CellX(sv, i, "시간").Value = If(d("stime") & "" = "", "", Get_TimeString(d("stime") & "") & "~" & Get_TimeString(d("etime") & ""))
            CellX(sv, i, "치료명").Value = Get_psyName(d("gubun") & "")
            CellX(sv, i, "차트번호").Value = d("chart") & ""
            CellX(sv, i, "수진자").Value = d("suname") & ""
            CellX(sv, i, "성/나이").Value = d("sexage") & ""
            CellX(sv, i, "병실").Value = Bstrim(d("bscode") & "")
            CellX(sv, i, "인원").Value = CStr(d("persons"))
            CellX(sv, i, "치료자").Value = doctorNameSeek(d("jinchal") & "", d("ymd") & "")
            ' The kind, code, ymd, weibgu and jinchal columns hold raw values that RecordOpen
            ' reads back when a row is opened.
            CellX(sv, i, "kind").Value = d("kind") & ""
            CellX(sv, i, "code").Value = d("gubun") & ""
            CellX(sv, i, "ymd").Value = d("ymd") & ""
            CellX(sv, i, "weibgu").Value = d("weibgu") & ""
            CellX(sv, i, "jinchal").Value = d("jinchal") & ""
        Next
        ' The count covers individual and group rows together.
        txtCount.Text = rows.Count
    End Sub

    ''' <summary>
    ''' An individual record opens through SingleTheraphyLoad with its patient; a group session opens
    ''' the group form of its code through EMRSocialWorkLoad.
    ''' </summary>
    Friend Sub RecordOpen(row As Integer)
        Dim sv = sprList.Sheets(0)
        ' Cells are looked up by column tag and their Text is returned, so RecordOpen works with
        ' the values as written into the row by ListLoad.
        Dim v = Function(tag As String) CellX(sv, row, tag).Text
        Dim psy As New clsPsyTheraphy
        If v("kind") = "1" Then
            ' The chart number is taken from the 차트번호 column, which ListLoad fills only for
            ' individual records.
            psy.SingleTheraphyLoad(mUsrR, EMRSignAuto, v("code"), v("jinchal"), v("ymd"), v("weibgu"), v("차트번호"))
        Else
            psy.EMRSocialWorkLoad(v("code"), mUsrR, tPJinchal:=v("jinchal"), tEMRSignAuto:=EMRSignAuto, tEMRDocSignAuto:=EMRDocSignAuto)
        End If
    End Sub

    Private Sub sprList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellDoubleClick
        ' Clicks on the column header or outside the data rows are ignored.
        If e.ColumnHeader OrElse e.Row < 0 Then Exit Sub
        RecordOpen(e.Row)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Call ListLoad()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
