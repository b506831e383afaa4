Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports FarPoint.Win.Spread

Partial Public Class frmRestraint
    Inherits DevComponents.DotNetBar.OfficeForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the record (both tabs and the monitoring grid). The patient boxes and RR stay, so
    ''' callers can still reload the history of RR.Chart afterwards.
    ''' </summary>
    Private Sub Clear()
        lblAuto.Text = ""
        ' Unchecking first lets its handler run before the write date and time are reset; Save is left as it was.
        Dim saveOn = btnSave.Enabled
        chkExtension.Checked = False
        btnSave.Enabled = saveOn
        chkExtension.Enabled = False
        dtpWrYmd.Value = Date.Now
        dtpWrTime.Value = Date.Now
        dtpWrYmd.Enabled = True

        txtDiagnosis.Text = ""
        dtpEfYmd.Value = Nothing
        dtpEfTime.Value = Nothing
        dtpRlYmd.Value = Nothing
        dtpRlTime.Value = Nothing
        For Each t In {txtEfindicator, txtEfperformer, txtEfpp1, txtEfpp2, txtRlindicator, txtRlperformer, txtRlpp1, txtRlpp2, txt_kind02_01_EText}
            t.Text = ""
        Next
        pb_efisign.Image = Nothing
        pb_efpSign.Image = Nothing
        pb_RliSign.Image = Nothing
        pb_RlpSign.Image = Nothing
        For Each c In {chk_kind01, chk_kind01_01, chk_kind02, chk_kind02_01, chk_kind02_01_A, chk_kind02_01_B, chk_kind02_01_C, chk_kind02_01_D, chk_kind02_01_E,
                       chk_kind02_02, chk_kind02_03, chk_kind02_04, chk_kind03, chk_Reason01, chk_Reason02, chk_Reason03, chk_Reason04, chk_Reason05, chk_Reason06, chk_Reason07}
            c.Checked = False
        Next
        Rtb_detailReason.Text = ""
        Rtb_ExtReason.Text = ""

        With sprRecord.Sheets(0)
            .RowCount = 0
            .RowCount = 500
        End With
    End Sub

    ''' <summary>
    ''' Puts the form back into the state for writing a new record: default performer and Save on.
    ''' </summary>
    Private Sub Init()
        If mUsrR.Bu <> "06" Then txtEfperformer.Text = mUsrR.Name
        btnSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows a patient: from Values (Chart, SuName, Gender, Age, Yuhyung, Jinchal, iBymd, BsCode)
    ''' when Direct, otherwise from the active row of sprList. Then loads the patient's history.
    ''' </summary>
    Private Sub sprListChoice(ByVal Direct As Boolean, ByVal Values() As String)
        If Not Direct Then
            Dim sv As SheetView = sprList.Sheets(0)
            Dim r As Integer = sv.ActiveRowIndex
            If r < 0 OrElse r >= sv.RowCount Then Exit Sub
            Values = {CellX(sv, r, "차트번호").Text, CellX(sv, r, "수진자").Text, CellX(sv, r, "성").Text, CellX(sv, r, "나이").Text,
                      CellX(sv, r, "유형").Text, CellX(sv, r, "진료실").Text, Replace(CellX(sv, r, "입원일자").Text, "-", ""), CellX(sv, r, "병실").Text}
        End If

        Call Clear()
        Call Init()

        txtChart.Text = Values(0)
        txtSuname.Text = Values(1)
        txtSex.Text = Values(2)
        txtAge.Text = Values(3)
        txtyuhyung.Text = Values(4)
        txtjinchal.Text = Values(5)
        txtibymd.Text = Values(6)
        txtbscode.Text = Values(7)

        Call HistoryListLoad(Values(0), "1", Values(4), Values(5), Values(6))
    End Sub

    ''' <summary>
    ''' Lists the patient's live records of this admission in sprHistory, newest first.
    ''' </summary>
    Private Sub HistoryListLoad(ByVal Chart As String, ByVal Weibgu As String, ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ibymd As String)
        Dim sql As String = " SELECT rr_auto, rr_ymd, rr_time, rr_extension, rr_eftime, rr_releaseymd, rr_releasetime FROM restraint " &
                            " WHERE rr_chart = @Chart AND rr_weibgu = @Weibgu AND rr_ibymd = @Ibymd AND rr_dc <> '1' ORDER BY rr_ymd DESC, rr_time DESC "
        Dim rows = DpQuery(Of Object)(myCon, sql, New With {Chart, Weibgu, Ibymd}, WSREC.DBDir)

        With sprHistory.Sheets(0)
            .RowCount = rows.Count
            For i As Integer = 0 To rows.Count - 1
                Dim d = CType(rows(i), IDictionary(Of String, Object))
                CellX(sprHistory.Sheets(0), i, "작성날짜").Value = Format(Val(d("rr_ymd") & ""), "0000-00-00")
                CellX(sprHistory.Sheets(0), i, "작성시간").Value = Format(Val(Strings.Left(d("rr_time") & "", 4)), "00:00")
                CellX(sprHistory.Sheets(0), i, "상태").Value = If(d("rr_extension") & "" = "1", "연장·", "") & If(d("rr_releaseymd") & "" = "", "시행중", "해제")
                CellX(sprHistory.Sheets(0), i, "시행시간").Value = Format(Val(d("rr_eftime") & ""), "00:00")
                CellX(sprHistory.Sheets(0), i, "해제시간").Value = If(d("rr_releasetime") & "" = "", "", Format(Val(d("rr_releasetime") & ""), "00:00"))
                CellX(sprHistory.Sheets(0), i, "auto").Value = CStr(d("rr_auto"))
            Next
        End With
    End Sub

    ''' <summary>
    ''' Writes one monitoring entry as a nursing note (Target "1" 간호문제 → neyong1, "2" 간호활동 →
    ''' neyong2): the note R.RRetc2 when the row already has one, else a new note linked back through
    ''' rrm_etc2 of monitoring row R.RRMAuto.
    ''' </summary>
    Private Sub nsAdd(ByVal R As RestraintRecord, ByVal nsText As String, ByVal nsTime As String, ByVal Target As String)
        Dim nsYmd As String = If(R.RRMwrYmd <> "", R.RRMwrYmd, R.Ymd)
        Dim nsAuto As Long = Val(R.RRetc2 & "")
        ' nsText comes already escaped by Save (SqlString), so it goes in as a literal.
        Dim neyong As String = If(Target = "1", " ns_neyong1 = '" & nsText & "', ns_neyong2 = '', ", " ns_neyong1 = '', ns_neyong2 = '" & nsText & "', ")
        Dim sql As String = " INSERT INTO ns SET ns_auto = @nsAuto, ns_saup = @Saup, ns_chart = @Chart, ns_ibymd = @Ibymd, ns_ymd = @Ymd, ns_dup = @Dup, ns_time = @Time, " &
                            " ns_yuhyung = @Yuhyung, ns_bscode = @Bscode, ns_jinchal = @Jinchal, ns_suname = @Suname, ns_nurse = @Nurse, " & neyong &
                            " ns_username = @User, ns_etc2 = @RrmAuto, ns_etc3 = '0', ns_etc4 = @User, ns_dc = '0', ns_indate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), ns_shift = 'D' " &
                            " ON DUPLICATE KEY UPDATE ns_ymd = @Ymd, ns_time = @Time, " & neyong & " ns_etc2 = @RrmAuto, ns_dc = '0', " &
                            " ns_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), ns_upuser = @User "
        DpExecute(myCon, sql, New With {nsAuto, .Saup = If(modDataSeek.JinchalKwamokSeek(R.Jinchal, nsYmd) < 80, "01", "02"), R.Chart, R.Ibymd, .Ymd = nsYmd,
                  .Dup = nsMaxDupSeek(R.Chart, nsYmd), .Time = nsTime, R.Yuhyung, .Bscode = R.RRetc1, R.Jinchal, R.SuName, .Nurse = mUsrR.Name,
                  .User = mUsrR.ID, .RrmAuto = CStr(R.RRMAuto)}, WSREC.DBDir)
        If nsAuto = 0 Then nsAuto = DpQueryFirst(Of Long)(myCon, " SELECT LAST_INSERT_ID() ", "", WSREC.DBDir)
        nsLogsInsertFromAuto(nsAuto, "A")
        DpExecute(myCon, " UPDATE restraintmonitoring SET rrm_etc2 = @nsAuto WHERE rrm_auto = @RrmAuto ", New With {.nsAuto = CStr(nsAuto), .RrmAuto = R.RRMAuto}, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Cancels the nursing note written for a monitoring entry.
    ''' </summary>
    Private Sub nsDel(ByVal nsAuto As Object)
        If Val(nsAuto & "") = 0 Then Exit Sub
        DpExecute(myCon, " UPDATE ns SET ns_dc = '1', ns_dcuser = @ID, ns_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), ns_dcsign = @Sign, ns_dccert = '' WHERE ns_auto = @Auto AND ns_dc <> '1' ",
                  New With {.ID = mUsrR.ID, .Sign = EMRSignAuto & "", .Auto = Val(nsAuto & "")}, WSREC.DBDir)
        nsLogsInsertFromAuto(Val(nsAuto & ""), "D")
    End Sub

    ''' <summary>
    ''' Deletes one monitoring row. A row linked to a nursing note is only hidden, so Save(1) can
    ''' cancel that note; any other row is removed.
    ''' </summary>
    Private Sub oneDelete(ByVal Row As Integer)
        With sprRecord.Sheets(0)
            If Row < 0 OrElse Row >= .RowCount Then Exit Sub
            If Val(CellX(sprRecord.Sheets(0), Row, "nsAuto").Text) > 0 Then
                .Rows(Row).Visible = False
            Else
                .RemoveRows(Row, 1)
                .RowCount += 1
            End If
        End With
    End Sub

    ''' <summary>
    ''' Makes Row/Col the active cell of sprRecord, so the next keystroke is typed into it.
    ''' </summary>
    Private Sub spreadEditSetting(ByVal Row As Integer, ByVal Col As Integer)
        With sprRecord.Sheets(0)
            If Row < 0 OrElse Row >= .RowCount OrElse Col < 0 OrElse Col >= .ColumnCount Then Exit Sub
            .SetActiveCell(Row, Col)
        End With
    End Sub

    ''' <summary>
    ''' Fits the height of a sprRecord row to its text (at least the designer's 25). Col -1 = all.
    ''' </summary>
    Private Sub SetPreferHeight(ByVal Row As Integer, ByVal Col As Integer)
        With sprRecord.Sheets(0)
            If Row < 0 OrElse Row >= .RowCount Then Exit Sub
            .Rows(Row).Height = Math.Max(25, .GetPreferredRowHeight(Row))
        End With
    End Sub

    ''' <summary>
    ''' gubun 0 before printing: blank rows shrink to nothing and written rows fit their text;
    ''' gubun 1 afterwards gives blank rows their height back.
    ''' </summary>
    Private Sub PrintSetPreferHeight(ByVal gubun As Integer)
        With sprRecord.Sheets(0)
            For r As Integer = 0 To .RowCount - 1
                If Trim(CellX(sprRecord.Sheets(0), r, "시간").Text) = "" Then
                    .Rows(r).Height = If(gubun = 0, 0, 25)
                Else
                    SetPreferHeight(r, -1)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Certification log of a saved or deleted record (Setup30 = "Y").
    ''' </summary>
    Private Sub CertRequest(ByVal kind As SaveLogKind, ByVal Ymd As String, ByVal Time As String, ByVal FileList As List(Of String))
        clsCert.RequestE(mUsrR, kind, RequestKind.Null, New Cert.RequestKey(RR.Chart, Ymd), Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The live NN100 fee row of a record: "psAuto/jyAuto", or "" when there is none.
    ''' </summary>
    Private Function psySingleAuto(ByVal rrAuto As Integer, ByVal Ymd As String) As String
        Dim rows = DpQuery(Of Object)(myCon, " SELECT ps_auto, ps_jyauto FROM psysingletherapy WHERE ps_etc2 = @Auto AND ps_ymd = @Ymd AND ps_gubun = 'NN100' AND ps_cancel <> '1' ",
                                      New With {.Auto = CStr(rrAuto), Ymd}, WSREC.DBDir)
        If rows.Count = 0 Then Return ""
        Dim d = CType(rows(0), IDictionary(Of String, Object))
        Return d("ps_auto") & "/" & d("ps_jyauto")
    End Function

    ''' <summary>
    ''' Stores the NN100 fee row of a record: gubun "0" inserts it, "1" updates psR.Auto.
    ''' </summary>
    Private Sub psySingleSave(ByVal psR As modPsyTheraphy.psySingleRecord, ByVal gubun As String)
        Dim sql As String
        If gubun = "1" Then
            sql = " UPDATE psysingletherapy SET ps_saup = @Saup, ps_jinchal = @Jinchal, ps_suname = @Suname, ps_ibymd = @Ibymd, ps_sex = @Sex, ps_bscode = @bsCode, " &
                  " ps_jyauto = @jyAuto, ps_etc1 = @Etc1, ps_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), ps_updateuser = @User, ps_upsign = @Sign WHERE ps_auto = @Auto "
        Else
            sql = " INSERT INTO psysingletherapy SET ps_pgauto = 0, ps_gubun = @ysCode, ps_cancel = '0', ps_saup = @Saup, ps_weibgu = @Weibgu, ps_chart = @Chart, " &
                  " ps_jinchal = @Jinchal, ps_ymd = @Ymd, ps_dup = 0, ps_suname = @Suname, ps_ibymd = @Ibymd, ps_sex = @Sex, ps_bscode = @bsCode, ps_yscode = @ysCode, " &
                  " ps_ysmyung = @ysMyung, ps_jyauto = @jyAuto, ps_indate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), ps_username = @User, ps_etc1 = @Etc1, ps_etc2 = @Etc2, ps_insign = @Sign "
        End If
        DpExecute(myCon, sql, New With {psR.Auto, psR.ysCode, psR.Saup, psR.Weibgu, psR.Chart, psR.Jinchal, psR.Ymd, psR.Suname, psR.Ibymd, psR.Sex, psR.bsCode,
                  .ysMyung = psR.ysMyung & "", psR.jyAuto, .Etc1 = psR.Etc1 & "", .Etc2 = psR.Etc2 & "", .User = mUsrR.ID, .Sign = EMRSignAuto & ""}, WSREC.DBDir)
    End Sub

    Private Sub btnSearchsk_Click(sender As Object, e As EventArgs) Handles btnSearchsk.Click
        If Trim(txtChart.Text) = "" Then
            Msg("환자를 선택해 주세요!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        Using f As New frmRestraintSbHistory
            f.Chart = txtChart.Text
            f.ShowDialog()
            If Trim(f.Myung) <> "" Then
                txtDiagnosis.Text = If(Trim(txtDiagnosis.Text) = "", f.Myung, txtDiagnosis.Text & vbCrLf & f.Myung)
            End If
        End Using
    End Sub

    Private Sub cmbListSearch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbListSearch.SelectedIndexChanged
        IbwonListLoad(Format(dtpIbdate.Value, "yyyyMMdd"))
    End Sub

    Private Sub mnuDelete_Click(sender As Object, e As EventArgs) Handles mnuDelete.Click
        If Trim(mUsrR.aDelete) <> "1" Then
            Msg(mUsrR.Name & "님은 `삭제`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        oneDelete(sprRecord.ActiveSheet.ActiveRowIndex)
    End Sub

    Private Sub mnuDeleteAll_Click(sender As Object, e As EventArgs) Handles mnuDeleteAll.Click
        If Trim(mUsrR.aDelete) <> "1" Then
            Msg(mUsrR.Name & "님은 `삭제`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        If Msg("모니터링 기록을 모두 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2, "") <> DialogResult.Yes Then Exit Sub
        With sprRecord.Sheets(0)
            ' From the bottom up, because removing a row moves the ones below it.
            For r As Integer = .RowCount - 1 To 0 Step -1
                If .Rows(r).Visible AndAlso (CellX(sprRecord.Sheets(0), r, "날짜").Text & CellX(sprRecord.Sheets(0), r, "시간").Text & CellX(sprRecord.Sheets(0), r, "사유").Text) <> "" Then oneDelete(r)
            Next
        End With
    End Sub

    Private Sub sprList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprList.CellClick
        If e.ColumnHeader AndAlso e.Button = MouseButtons.Left Then SpreadSort(sender, e)
    End Sub

    Private Sub sprList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprList.CellDoubleClick
        If e.ColumnHeader OrElse e.Row < 0 Then Exit Sub
        sprList.Sheets(0).SetActiveCell(e.Row, 0)
        sprListChoice(False, Nothing)
        btnModify.Enabled = True
    End Sub

    Private Sub sprList_KeyPress(sender As Object, e As KeyPressEventArgs) Handles sprList.KeyPress
        ' Typing over the list opens the search box with the typed character.
        If Char.IsLetterOrDigit(e.KeyChar) Then
            txtPsearch.Text = e.KeyChar
            txtPsearch.Visible = True
            txtPsearch.Focus()
            txtPsearch.SelectionStart = txtPsearch.Text.Length
            e.Handled = True
        End If
    End Sub

    Private Sub txtPsearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPsearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim sv As SheetView = sprList.Sheets(0)
            For r As Integer = 0 To sv.RowCount - 1
                If CellX(sv, r, "차트번호").Text.Contains(Trim(txtPsearch.Text)) OrElse CellX(sv, r, "수진자").Text.Contains(Trim(txtPsearch.Text)) Then
                    sv.SetActiveCell(r, 0)
                    sprList.ShowActiveCell(VerticalPosition.Center, HorizontalPosition.Center)
                    sprListChoice(False, Nothing)
                    Exit For
                End If
            Next
            txtPsearch.Visible = False
        ElseIf e.KeyCode = Keys.Escape Then
            txtPsearch.Text = ""
            txtPsearch.Visible = False
        End If
    End Sub

    Private Sub sprRecord_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprRecord.CellDoubleClick
        If e.ColumnHeader OrElse e.Row < 0 Then Exit Sub
        spreadEditSetting(e.Row, e.Column)
    End Sub

End Class
