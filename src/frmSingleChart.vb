Imports cspModCommon.modCommon
Imports cspModels
Imports cspVarSetup.clsVarSetup
Imports FarPoint.Win.Spread

''' <summary>
''' One patient's psychotherapy records from sSymd to sEymd: only psyGubun's, or every kind when
''' psyGubun is empty. Without a patient the user types a chart number.
''' </summary>
Public Class frmSingleChart

    ''' <summary>
    ''' The caller sets these fields before calling firstSetting; txtChart_KeyDown overwrites the
    ''' patient fields. The date fields hold yyyyMMdd strings.
    ''' </summary>
    Friend psyGubun As String
    Friend psyName As String
    Friend psyEngName As String
    Friend sChart As String
    Friend sSuname As String
    Friend sSex As String
    Friend sAge As String
    Friend sIbymd As String
    Friend sBscode As String
    Friend sTeymd As String
    Friend sSymd As String
    Friend sEymd As String
    Friend singleUsR As userRecord

    Public Sub New(EMRSignAuto As String, EMRDocSignAuto As String)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The title falls back to "정신치료" when psyName is blank; the English name is appended in
    ''' parentheses only when it is set.
    ''' </summary>
    Friend Sub firstSetting()
        Me.Text = If(Trim(psyName) = "", "정신치료", psyName) & " 과거력"
        lblTitle.Text = Me.Text & If(Trim(psyEngName) = "", "", " (" & psyEngName & ")")
        ChartDisplay()
    End Sub

    ''' <summary>
    ''' A blank sSymd gives a start one month back, but sEymd has no fallback and must hold a valid
    ''' yyyyMMdd value.
    ''' </summary>
    Private Sub ChartDisplay()
        txtChart.Text = sChart
        lblPatient.Text = If(Trim(sChart) = "", "", sSuname & "  " & sSex & "/" & sAge & "  입원 " & Format(Val(sIbymd), "0000-00-00") & "  " & Bstrim(sBscode))
        dtpSymd.Value = If(Trim(sSymd) = "", Today.AddMonths(-1), CDate(Format(Val(sSymd), "0000-00-00")))
        dtpEymd.Value = CDate(Format(Val(sEymd), "0000-00-00"))
        HistoryLoad()
    End Sub

    ''' <summary>
    ''' The grid is emptied first, so a blank chart leaves it empty. Cancelled rows are excluded,
    ''' the kind filter is added only when psyGubun is set, and the newest records come first.
    ''' </summary>
    Private Sub HistoryLoad()
        Dim sv As SheetView = sprHistory.Sheets(0)
        sv.RowCount = 0
        If Trim(sChart) = "" Then Exit Sub

        Dim sql As String = " SELECT * FROM psysingletherapy WHERE ps_chart = @Chart AND ps_ymd BETWEEN @Symd AND @Eymd AND ps_cancel <> '1' "
        If Trim(psyGubun) <> "" Then sql &= " AND ps_gubun = @Gubun "
        sql &= " ORDER BY ps_ymd DESC, ps_stime DESC "
        Dim rows = DpQuery(Of Cs2002.psysingletherapy)(myCon, sql, New With {.Chart = sChart, .Symd = Format(dtpSymd.Value, "yyyyMMdd"), .Eymd = Format(dtpEymd.Value, "yyyyMMdd"), .Gubun = psyGubun}, WSREC.DBDir)

        sv.RowCount = rows.Count
        For i As Integer = 0 To rows.Count - 1
            Dim r = rows(i)
            sv.Cells(i, 0).Value = Format(Val(r.Ymd), "0000-00-00")
            sv.Cells(i, 1).Value = Get_TimeString(r.Stime) & "~" & Get_TimeString(r.Etime)
            sv.Cells(i, 2).Value = r.Gubun & " " & Get_psyName(r.Gubun)
            sv.Cells(i, 3).Value = doctorNameSeek(r.Jinchal, r.Ymd)
            ' A positive Pgauto marks the record as part of a group session.
            sv.Cells(i, 4).Value = If(r.Pgauto > 0, "집단", "개인")
            sv.Cells(i, 5).Value = r.Content
            ' The row height follows the content so long notes show in full.
            sv.Rows(i).Height = sv.GetPreferredRowHeight(i)
        Next
        txtCount.Text = rows.Count
    End Sub

    Private Sub txtChart_KeyDown(sender As Object, e As KeyEventArgs) Handles txtChart.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Dim chart As String = Trim(txtChart.Text)
        ' A numeric entry is zero-padded to eight digits, so "123" becomes "00000123"; any other
        ' text is searched as typed.
        If IsNumeric(chart) Then chart = Format(Val(chart), "00000000")
        ' The patient's latest admission sets the period, as ChartHistoryShow does.
        Dim itR = DpQueryFirst(Of Cs2002.It)(myCon, " SELECT * FROM it WHERE it_chart = @chart ORDER BY it_ibymd DESC LIMIT 1 ", New With {chart}, WSREC.DBDir)
        If itR Is Nothing Then
            Msg("등록되지 않은 차트번호입니다.!!")
            Exit Sub
        End If
        sChart = itR.Chart : sSuname = itR.Suname : sSex = itR.Sex : sIbymd = itR.Ibymd : sBscode = itR.Bscode
        ' Only the first three characters of the calculated age are kept, and Val reads the
        ' leading number from them.
        sAge = Val(Strings.Left(AgeCalculate(Format(Today, "yyyyMMdd"), itR.Birthday), 3))
        sSymd = itR.Ibymd
        ' A patient with no discharge date gets a period ending today.
        sEymd = If(Trim(itR.Teymd) = "", Format(Today, "yyyyMMdd"), itR.Teymd)
        ChartDisplay()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        HistoryLoad()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

End Class
