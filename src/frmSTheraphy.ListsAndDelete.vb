Imports cspModCommon

Partial Public Class frmSTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub ListRead()

        ' The date is formatted as yyyyMMdd because every query compares it as a string against
        ' stored date columns, and that format keeps string order equal to date order.
        Dim myYmd As String = Format(dtiYmd.Value, "yyyyMMdd")

        Dim SQL As String
        Dim Rs As DataTable
        ' Only the first four characters of the room combo are used, and only when they are
        ' numeric, so a non-numeric entry drops the room filter.
        Dim Sil As String = Strings.Left(cmbSil.Text, 4)

        If Not IsNumeric(Sil) Then Sil = ""

        ' The group combo text is expected as "code/name"; only an exact two-part split keeps the
        ' code, otherwise element 0 is blanked so the group filter is skipped. Split always
        ' returns at least one element, so index 0 exists.
        Dim myGroupAndName As String() = Split(cmbGroup.Text, "/")

        If myGroupAndName.Length <> 2 Then
            myGroupAndName(0) = ""
        End If

        ' The station lookup result is pasted verbatim inside IN (...), so it must already be a
        ' ready SQL value list; an empty result skips the ward filter.
        Dim mySname = stationSeek(csCombo.SelectedValue(cmbWard))

        ' The sheet is cleared first, so every early Exit Sub below leaves an empty list rather
        ' than stale rows.
        sprList.ActiveSheet.RowCount = 0

        If sprList.ActiveSheet.SheetName = "Consult" Then

            ' The pggroup subquery takes the newest non-cancelled patient group dated on or before
            ' the day. The pstimes subquery joins each of that day's sessions as RPAD(start,4,'_')
            ' followed by RPAD(end,4,'_'), so start 930 and end 1000 give "930_1000", with
            ' sessions comma-joined in start order.
            SQL = " SELECT *, "
            SQL &= vbLf & " (SELECT pg_group FROM patientgroup WHERE pg_psygubun = '" & SelectedPsy.Gubun & "' AND pg_itauto = it_auto AND pg_chart = con_chart AND pg_ibymd = con_ibymd AND pg_ymd <= '" & myYmd & "' AND pg_dc <> '1' ORDER BY pg_ymd DESC LIMIT 1) pggroup, "
            SQL &= vbLf & " (SELECT GROUP_CONCAT(RPAD(ps_stime, 4, '_'), RPAD(ps_etime, 4, '_') ORDER BY ps_stime) FROM psysingletherapy WHERE ps_gubun = '" & SelectedPsy.Gubun & "' AND ps_saup = con_saup AND ps_weibgu = '1' AND ps_chart = con_chart AND ps_ymd = '" & myYmd & "' AND ps_cancel <> '1') pstimes "
            SQL &= vbLf & " FROM consult "
            SQL &= vbLf & " INNER JOIN it "
            SQL &= vbLf & " ON con_chart = it_chart AND con_ibymd = it_ibymd "
            SQL &= vbLf & " LEFT OUTER JOIN ich ON it_auto = ch_itauto "
            SQL &= vbLf & " WHERE con_ymd <= '" & myYmd & "' "
            SQL &= vbLf & " AND ( con_endymd = '' OR con_endymd >= '" & myYmd & "') "
            SQL &= vbLf & " AND ((con_endymd = '' OR con_endymd = '99991231') OR con_endymd >= '" & myYmd & "' ) "
            SQL &= vbLf & " AND it_ibymd <= " & "'" & myYmd & "'"
            SQL &= vbLf & " AND ch_startymd <= '" & myYmd & "'"
            SQL &= vbLf & " AND (ch_endymd = '' OR ch_endymd >= '" & myYmd & "')"

            If mySname <> "" Then
                SQL = SQL & $" AND LEFT(con_bscode, 3) IN ({mySname}) "
            End If

            If Trim(Sil) <> "" Then
                SQL = SQL & vbLf & " AND " & "MID(con_bscode, 4, 4) = " & "'" & Sil & "' "
            End If

            If Trim(JinchalCode) <> "" Then
                SQL = SQL & vbLf & " AND " & "con_tojinchal = " & "'" & JinchalCode & "' "
            End If
            SQL &= vbLf & " AND con_kwamok < '80' "
            SQL &= vbLf & " AND con_dc <> '1' "
            ' Grouping on chart, admission date and consult date collapses duplicate rows that the
            ' joins produce for one consult.
            SQL &= vbLf & " GROUP BY con_chart, con_ibymd, con_ymd "

            Rs = My_SELECT(myCon, SQL, WSREC.DBDir)

            If Rs.Rows.Count = 0 Then
                Rs = Nothing
                Exit Sub
            End If

            ' Cnt starts at -1 and is incremented before use, giving zero-based sheet rows;
            ' RowCount is presized to the full result.
            Dim Cnt As Integer = -1
            sprList.ActiveSheet.RowCount = Rs.Rows.Count
            For Each Rrs As DataRow In Rs.Rows


                ' The & "" concatenation turns DBNull from the subqueries into an empty string
                ' before trimming.
                Dim PGGroup As String = Trim(Rrs!pggroup & "")

                Dim PSTimes As String = Trim(Rrs!pstimes & "")

                Dim GName As String = "미등록"
                Dim singleRecord As psySingleRecord = Nothing
                With singleRecord
                    .Ymd = myYmd
                    .Gubun = SelectedPsy.Gubun
                    .Saup = Trim(Rrs!con_saup & "")
                    .Chart = Trim(Rrs!con_chart & "")
                    .Suname = Trim(Rrs!con_suname & "")
                    .Jinchal = Trim(Rrs!con_tojinchal & "")
                    .Yuhyung = Trim(Rrs!con_toyuhyung & "")
                    .Sex = Trim(Rrs!con_sex & "")
                    ' Val reads only leading digits, so the first three characters of the age text
                    ' yield a number even if a non-digit suffix follows.
                    .Age = Val(Strings.Left(Trim(Rrs!con_nai & ""), 3))
                    .Ibymd = Trim(Rrs!con_ibymd & "")
                    .bsCode = Trim(Rrs!con_bscode & "")
                    .Weibgu = "1" '입원
                End With

                ' Without a group row, GName keeps the default placeholder text; otherwise the
                ' name is looked up from the group code.
                If Trim(PGGroup) <> "" Then
                    GName = groupBaseNameSeek("20", singleRecord.Gubun, 0, PGGroup)
                End If

                Cnt = Cnt + 1

                Me.addListView(Cnt, singleRecord, GName, PSTimes)
            Next
            ' The Consult branch exits here, so the RowCount trim at the end of the method does
            ' not apply to it.
            Rs.Dispose()
            Rs = Nothing
            Exit Sub

        Else ' **** 순수입원 , 진료

            If optIb.Checked Then

                ' bscodejinchal packs the latest bed code, padded to 9 characters, followed by the
                ' department code. For example, bed "1012034" and department "05" give "1012034
                ' 05", so positions 1–3 are the ward, 4–7 the room, and 10–11 the department used
                ' by the filters below.
                SQL = " SELECT *, "
                SQL &= vbLf & " (SELECT CONCAT(RPAD(bsh_bscode, 9, ' '), bsh_jinchal) FROM bsh WHERE bsh_chart = it_chart AND bsh_ibymd = it_ibymd AND bsh_ymd <= '" & myYmd & "' ORDER BY bsh_ymd DESC LIMIT 1) bscodejinchal, "
                SQL &= vbLf & " (SELECT pg_group FROM patientgroup WHERE pg_psygubun = '" & SelectedPsy.Gubun & "' AND pg_itauto = it_auto AND pg_chart = it_chart AND pg_ibymd = it_ibymd AND pg_ymd <= '" & myYmd & "' AND pg_dc <> '1' ORDER BY pg_ymd DESC LIMIT 1) pggroup, "
                SQL &= vbLf & " (SELECT GROUP_CONCAT(RPAD(ps_stime, 4, '_'), RPAD(ps_etime, 4, '_') ORDER BY ps_stime) FROM psysingletherapy WHERE ps_gubun = '" & SelectedPsy.Gubun & "' AND ps_saup = ch_saup AND ps_weibgu = '1' AND ps_chart = it_chart AND ps_ymd = '" & myYmd & "' AND ps_cancel <> '1') pstimes "

                SQL = SQL & vbLf & " FROM it, ich "
                SQL = SQL & vbLf & " WHERE it_auto = ch_itauto "
                SQL = SQL & vbLf & " AND it_chart = ch_chart "
                SQL = SQL & vbLf & " AND it_ibymd = ch_ibymd "
                SQL = SQL & vbLf & " AND it_ibymd <= " & "'" & myYmd & "' "
                SQL = SQL & vbLf & " AND ch_startymd <= " & "'" & myYmd & "' "
                ' An open-ended stay (empty end date) counts only when it_gubun is not '2';
                ' otherwise the stay must end on or after the selected day.
                SQL = SQL & vbLf & " AND ((it_gubun <> '2' AND ch_endymd  = '') OR ch_endymd >= " & "'" & myYmd & "' ) "
                SQL = SQL & vbLf & " AND ch_jabo < '1' "
                SQL = SQL & vbLf & " AND ch_kwamok < 80 "

                ' This exclusion applies only for the NN002 type and only when the third character
                ' of Setup192 is not Y.
                If UCase(SelectedPsy.Gubun) = "NN002" And UCase(Mid(WSREC.Setup192, 3, 1)) <> "Y" Then
                    SQL = SQL & vbLf & " AND NOT( ch_yuhyung = '05' AND ch_kwamok = '03' ) "
                End If

                ' Each admission (it_auto) yields one row even if several ich rows match.
                SQL = SQL & vbLf & " GROUP BY it_auto "
                ' HAVING 1=1 lets the filters below be appended with AND. They test the subquery
                ' aliases bscodejinchal and pggroup, which MySQL accepts in HAVING but not in
                ' WHERE.
                SQL = SQL & vbLf & " HAVING 1=1 "

                If mySname <> "" Then
                    SQL = SQL & $" AND LEFT(bscodejinchal, 3) IN ({mySname}) "
                End If

                If Sil <> "" Then
                    SQL = SQL & vbLf & " AND " & "SUBSTRING(bscodejinchal, 4, 4) = " & "'" & Sil & "' "
                End If

                ' The department filter applies only on the sheet named 진료; other inpatient sheets
                ' list all departments.
                If sprList.ActiveSheet.SheetName = "진료" Then
                    If JinchalCode <> "" Then
                        SQL = SQL & vbLf & " AND " & "SUBSTRING(bscodejinchal, 10, 2) = " & "'" & JinchalCode & "' "
                    End If
                End If

                If Trim(myGroupAndName(0)) <> "" Then
                    ' The group code is escaped with MySqlHelper before being quoted into the
                    ' HAVING clause.
                    SQL = SQL & vbLf & " AND pggroup = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(myGroupAndName(0))) & "' "
                End If

                SQL = SQL & vbLf & " ORDER BY it_bscode ASC, it_suname ASC "

                Rs = My_SELECT(myCon, SQL, WSREC.DBDir)

                If Rs.Rows.Count = 0 Then
                    Rs = Nothing
                    Exit Sub
                End If

                Dim Cnt As Integer = -1
                sprList.ActiveSheet.RowCount = Rs.Rows.Count
                For Each Rrs As DataRow In Rs.Rows

                    Dim Bscodejinchal As String = Rrs!bscodejinchal & ""
                    Dim PGGroup As String = Trim(Rrs!pggroup & "")
                    Dim PSTimes As String = Trim(Rrs!pstimes & "")

                    Dim GName As String = "미등록"
                    Dim Birthday As String = Trim(Rrs!it_birthday & "")

                    Dim singleRecord As psySingleRecord = Nothing
                    With singleRecord

                        .Ymd = myYmd
                        .Gubun = SelectedPsy.Gubun
                        .Saup = Trim(Rrs!it_saup & "")
                        .Chart = Trim(Rrs!it_chart & "")
                        .Suname = Trim(Rrs!it_suname & "")

                        .Jinchal = Mid(Bscodejinchal, 10, 2).Trim '최근진료과
                        .Yuhyung = Trim(Rrs!ch_yuhyung & "")
                        .Sex = Trim(Rrs!it_sex & "")
                        ' Age is recomputed from the birthday as of the selected day rather than
                        ' read from a stored age column.
                        .Age = Val(Strings.Left(AgeCalculate(.Ymd, Birthday), 3))
                        .Ibymd = Trim(Rrs!it_ibymd & "")
                        .bsCode = Strings.Left(Bscodejinchal, 9).Trim

                        .Weibgu = "1" '입원
                    End With

                    If Trim(PGGroup) <> "" Then
                        GName = groupBaseNameSeek("20", singleRecord.Gubun, 0, PGGroup)
                    End If

                    Cnt = Cnt + 1

                    Me.addListView(Cnt, singleRecord, GName, PSTimes)

                Next

            Else '외래, 진료

                Dim ServerName As String = Nothing
                ' For outpatients, JinchalCode is passed as the sabun argument together with the
                ' day. ServerName must come back non-empty, or the list stays empty.
                Dim sabun As String = JinchalCode
                Dim Ymd As String = myYmd

                Dim DBDir As String
                Dim DBTable As String
                Dim Cnt As Integer

                Dim Where As String = ""
                Dim Group As String = "0"

                JinchalCheck3(sabun, Ymd, ServerName, Where, Group)
                If Trim(ServerName) = "" Then Exit Sub

                DBDir = WSREC.JinryoDir + ServerName
                ' Outpatient visits live in monthly tables named jr plus the year and month, so a
                ' day YYYYMMDD reads table jrYYYYMM in the server-specific database. A missing
                ' table simply means no list.
                DBTable = "jr" & Strings.Left(myYmd, 6)

                If TableExists(DBDir, DBTable) = False Then
                    Exit Sub
                End If

                SQL = " SELECT *,"
                SQL = SQL & " (SELECT GROUP_CONCAT(RPAD(ps_stime, 4, '_'), RPAD(ps_etime, 4, '_') ORDER BY ps_stime) FROM psysingletherapy WHERE ps_gubun = '" & SelectedPsy.Gubun & "' AND ps_saup = jr_saup AND ps_weibgu = '2' AND ps_chart = jr_chart AND ps_ymd = '" & myYmd & "' AND ps_cancel <> '1') pstimes "
                SQL = SQL & " FROM " + DBDir + "." + DBTable

                ' Only non-cancelled outpatient visits (weibgu 2) for department code 03 on the
                ' exact day are listed. Their session times come from the same pstimes subquery,
                ' using weibgu 2.
                SQL = SQL & " WHERE jr_saup = '" & ServerName & "' "
                SQL = SQL & " AND jr_ymd = '" & myYmd & "' "
                SQL = SQL & " AND jr_weibgu = '2' "
                SQL = SQL & " AND jr_kwamok = '03' "
                SQL = SQL & " AND jr_dc <> '1' "
                SQL = SQL & " ORDER BY jr_chart "
                Rs = My_SELECT(myCon, SQL, WSREC.DBDir)

                If Rs.Rows.Count = 0 Then
                    Rs = Nothing
                    Exit Sub
                End If

                Cnt = -1
                sprList.ActiveSheet.RowCount = Rs.Rows.Count
                For Each Rrs As DataRow In Rs.Rows

                    Dim PSTimes As String = Trim(Rrs!pstimes & "")

                    Dim singleRecord As psySingleRecord = Nothing
                    With singleRecord

                        .Ymd = myYmd
                        .Gubun = SelectedPsy.Gubun
                        .Saup = Trim(Rrs!jr_saup & "")
                        .Chart = Trim(Rrs!jr_chart & "")
                        .Suname = Trim(Rrs!jr_suname & "")
                        .Jinchal = Trim(Rrs!jr_jinchal & "")
                        .Yuhyung = Trim(Rrs!jr_yuhyung & "")
                        .Sex = Trim(Rrs!jr_sex & "")

                        Dim Birthday As String = Trim(Rrs!jr_birthday & "")
                        .Age = Val(Strings.Left(AgeCalculate(.Ymd, Birthday), 3))

                        .Weibgu = "2" '외래
                    End With

                    Cnt = Cnt + 1

                    ' Outpatient rows get no group name, and no admission date or bed code is set
                    ' on their record.
                    Me.addListView(Cnt, singleRecord, Nothing, PSTimes)

                Next

            End If

        End If

        ' RowCount was presized to the result count; this shrinks it to the last row that actually
        ' received data, in case addListView left trailing rows empty.
        sprList.ActiveSheet.RowCount = sprList.ActiveSheet.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        Rs.Dispose() : Rs = Nothing

    End Sub
    ''' <summary>
    ''' List2Read first loads the edit area from the single selected patient, then rebuilds the
    ''' session list for the day.
    ''' </summary>
    Private Sub List2Read()

        Dim myYmd As String = Format(dtiYmd.Value, "yyyyMMdd")

        Dim SQL As String
        Dim Rs As DataTable
        With sprChart.ActiveSheet
            Dim psS As psySingleRecord
            ' The edit area is filled only when exactly one patient is in the chart sheet, whose
            ' first cell Tag holds that patient's record. Otherwise, or when the patient has no
            ' session that day, the form is cleared.
            If .RowCount = 1 Then
                psS = DirectCast(.Cells(0, 0).Tag, psySingleRecord)

                SQL = " SELECT * FROM psysingletherapy "
                SQL = SQL & " WHERE ps_gubun = " & "'" & SelectedPsy.Gubun & "' "
                SQL = SQL & " AND ps_ymd = " & "'" & myYmd & "' "
                SQL = SQL & " AND ps_chart = " & "'" & psS.Chart & "' "
                SQL = SQL & " AND ps_cancel <> '1' "
                SQL = SQL & " ORDER BY ps_auto ASC"

                Rs = My_SELECT(myCon, SQL, WSREC.DBDir)

                If Rs.Rows.Count = 0 Then
                    Rs.Dispose() : Rs = Nothing
                    Clear(True)
                Else
                    ' With ordering by ps_auto ascending, the earliest-created active session is
                    ' the one shown for editing.
                    psS = psySingleReadFromRs(Rs.Rows(0))
                    Me.List2DataSetting(psS)
                End If

            Else
                Clear(True)
            End If

        End With

        sprList2.ActiveSheet.RowCount = 0
        SQL = " SELECT ps_auto, ps_gubun, ps_ymd, ps_stime, ps_etime, ps_weibgu, ps_chart, ps_suname, ps_sex, ps_age, ps_jinchal, ps_ibymd, ps_bscode FROM psysingletherapy "
        SQL = SQL & " WHERE ps_gubun = '" & SelectedPsy.Gubun & "' "
        SQL = SQL & " AND ps_ymd = '" & myYmd & "' "
        SQL = SQL & " AND ps_cancel <> '1' "
        ' The list follows the inpatient/outpatient option: '1' when the inpatient option is
        ' checked, '2' otherwise.
        SQL = SQL & " AND ps_weibgu = '" & If(optIb.Checked, "1", "2") & "' "

        If sprList2.ActiveSheet.SheetName = "진료" Then
            If JinchalCode <> "" Then
                SQL = SQL & " AND ps_jinchal = '" & JinchalCode & "' "
            End If
        End If

        SQL = SQL & " ORDER BY ps_ymd DESC, ps_auto ASC"

        Rs = My_SELECT(myCon, SQL, "")

        If Rs.Rows.Count = 0 Then
            Rs = Nothing
            Exit Sub
        End If

        With sprList2.ActiveSheet
            Dim Cnt As Integer = -1
            .RowCount = Rs.Rows.Count
            For Each Rrs As DataRow In Rs.Rows
                Dim tSingleRecord = psySingleReadFromRs(Rrs)
                Cnt = Cnt + 1
                ' Each row's first cell Tag keeps the full record so other handlers can recover it
                ' from the selected row.
                .Cells(Cnt, 0).Tag = tSingleRecord
                ' Val turns the 8-digit day into a number that the 0000-00-00 mask prints as
                ' yyyy-MM-dd.
                .Cells(Cnt, .Columns("날짜").Index).Value = Format(Val(myYmd), "0000-00-00")
                .Cells(Cnt, .Columns("시행시간").Index).Value = Get_TimeString(tSingleRecord.sTime) & "~" & Get_TimeString(tSingleRecord.eTime)
                .Cells(Cnt, .Columns("수진자명").Index).Value = tSingleRecord.Suname
                .Cells(Cnt, .Columns("성").Index).Value = tSingleRecord.Sex
                .Cells(Cnt, .Columns("나이").Index).Value = tSingleRecord.Age
                ' Any Weibgu other than "2" is labelled as inpatient.
                .Cells(Cnt, .Columns("외/입").Index).Value = IIf(Trim(tSingleRecord.Weibgu) = "2", "외래", "입원")
                .Cells(Cnt, .Columns("진료실").Index).Value = tSingleRecord.Jinchal & " " & jinchalMyungSeek(tSingleRecord.Jinchal, myYmd, "")
                .Cells(Cnt, .Columns("차트번호").Index).Value = tSingleRecord.Chart
                .Cells(Cnt, .Columns("입원일자").Index).Value = Dtrim(tSingleRecord.Ibymd)
                .Cells(Cnt, .Columns("병실").Index).Value = Bstrim(tSingleRecord.bsCode, 0)
                .Cells(Cnt, .Columns("Auto").Index).Value = tSingleRecord.Auto
            Next
        End With

        Rs = Nothing

    End Sub
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Exit Sub
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Clear(True)
    End Sub
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' PsyDelete reports success as Boolean; only then are the inputs cleared and the lists
        ' reloaded through ListLoad(False).
        Dim mydel = PsyDelete()
        If Not mydel Then Exit Sub

        Me.Clear(True)
        ListLoad(False)
    End Sub
    ''' <summary>
    ''' 입력된 psAuto로 psySingle테이블 취소 처리(ps_cancel = '1')
    ''' </summary>
    Private Sub PsyDeleteFromPsAuto(psAuto As Long)
        ' Zero or negative keys are ignored, so no UPDATE is issued for an unsaved record.
        If psAuto <= 0 Then Exit Sub

        Dim mySingleRecord As psySingleRecord = Nothing

        If psySingleReadFromAuto(psAuto, mySingleRecord) Then
            ' A linked jy entry (jyAuto > 0) is deleted first with the record's own saup, chart,
            ' date and code. The cancel UPDATE below runs even when the record cannot be read.
            If mySingleRecord.jyAuto > 0 Then

                jyDelete(mySingleRecord.Saup, mySingleRecord.Chart,
                         mySingleRecord.Ymd, mySingleRecord.jyAuto,
                         mySingleRecord.ysCode, CurrentUser, EMRSignAuto)

            End If
        End If


        ' The row is soft-cancelled rather than removed, and every list query filters on ps_cancel
        ' <> '1'. The cancel time comes from the database clock as a 14-digit yyyyMMddHHmmss
        ' string, and the previous certificate value is blanked.
        Dim mySql As String = " UPDATE psysingletherapy SET "
        mySql &= vbLf & " ps_cancel = '1', "
        mySql &= vbLf & " ps_cadate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
        mySql &= vbLf & " ps_canceluser = '" & CurrentUser.ID & "', "
        mySql &= vbLf & " ps_dcsign = '" & EMRSignAuto & "', "
        mySql &= vbLf & " ps_dccert = '' "
        mySql &= vbLf & " WHERE ps_auto = " & psAuto & " "

        My_EXECUTE(myCon, mySql, WSREC.DBDir)

        ' The certificate request is keyed by the same psAuto; UpdateCert runs only when RequestE
        ' returns True.
        Dim mycKey As New Cert.RequestKey(psAuto)

        If clsCert.RequestE(CurrentUser, SaveLogKind.Psy, Me.ReqKind, mycKey, Nothing, Nothing) Then
            Me.UpdateCert(psAuto)
        End If
    End Sub
    ''' <summary>
    ''' 삭제 권한 및 EMR 사인 설정에 따른 사인 확인
    ''' </summary>
    Private Function PsyDeleteAuthCheck() As Boolean
        Dim myYmd As String = Format(dtiYmd.Value, "yyyyMMdd")

        ' Delete rights require aDelete to be exactly "1" after trimming; anything else, including
        ' blank, blocks the delete.
        If Trim(CurrentUser.aDelete) <> "1" Then
            Msg(CurrentUser.Name & "님은 `삭제`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        ' Signing is enforced only when Setup240 is Y. Mode 1 asks for a signature now and needs
        ' it to succeed. Mode 2 needs an existing non-zero EMRSignAuto. Any other mode passes
        ' without a signature.
        If UCase(WSREC.Setup240) = "Y" Then
            Select Case EMRSign
                Case 1
                    If Not EMRSignRequest(CurrentUser, "", SelectedPsy.Name, myYmd, PJinchal, EMRSignAuto, EMRDocSignAuto) Then
                        Msg("사인을 하셔야 삭제 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                        Return False
                    End If

                Case 2
                    If Val(EMRSignAuto) = 0 Then
                        Msg("사인을 하셔야 삭제 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                        Return False
                    End If

            End Select

        End If

        Return True
    End Function
End Class
