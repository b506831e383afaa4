' Saves, deletes and selects single-therapy records shown on this form. Each patient row in
' sprChart carries its psySingleRecord in the Tag of column 0. psySave validates the form, checks
' every tagged row for overlaps before writing anything, and then passes each record to
' SingleTherapySave. SingleTherapySave inserts new records with REPLACE or updates existing ones,
' then requests a certificate and marks the row through UpdateCert. Patients enter sprChart
' through PsySelect, which checks status and same-day records, loads history and can push the
' chart to open chart forms.
Imports FarPoint.Win.Spread
Imports cspCalculateStructure
Imports cspModCommon
Imports cspModCommon.Cert
Imports cspVarSetup
Imports cspModCommon.modCommon
Imports cspModCommon.ExtFarpoint
Imports cspModComRecord.modComRecord
Imports cspModComSpread.modComSpread
Imports cspModels.Pt
Imports cspModels.Psy

Partial Public Class frmSTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "Form Events"

#Region "심리이력 수정"

    ''' <summary>
    ''' Deletes the stored record of every tagged row in sprChart after the row-count, permission
    ''' and confirmation checks. Returns False when one of those checks stops it, and True
    ''' otherwise, even if no row carried a record.
    ''' </summary>
    Private Function PsyDelete() As Boolean

        If Me.sprChart.Sheets(0).RowCount = 0 Then Return False

        If PsyDeleteAuthCheck() = False Then Return False

        If Msg("자료를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 256, "") = DialogResult.No Then Return False

        With Me.sprChart.Sheets(0)
            ' Rows up to the last non-empty data row are visited, and rows whose Tag is not a
            ' psySingleRecord are skipped.
            For i As Integer = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)

                If TypeOf (.Cells(i, 0).Tag) Is psySingleRecord = False Then Continue For

                Dim psR As psySingleRecord = CType(.Cells(i, 0).Tag, psySingleRecord)

                PsyDeleteFromPsAuto(psR.Auto)
            Next
        End With

        Return True
    End Function

    ''' <summary>
    ''' Deletes records from sprList2. Unlike PsyDelete, the permission check runs before the
    ''' row-count check.
    ''' </summary>
    Private Function PsyDeleteFromList() As Boolean
        If Not PsyDeleteAuthCheck() Then Return False

        Dim sp = sprList2.ActiveSheet
        If sp.RowCount = 0 Then Return False

        If Msg("선택된 항목을 모두 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Return False

        ' Each row's record is read through Get_PsR and deleted by its Auto key.
        Dim DeleteRow = Sub(row As Integer)
                            Dim psR = Me.Get_PsR(sp, row)

                            PsyDeleteFromPsAuto(psR.Auto)
                        End Sub


        ' With more than one selection, or with the sheet in block mode, every row selected in the
        ' active column is deleted; for example, rows 2 and 5 selected give DeleteRow(2) and
        ' DeleteRow(5). Rows selected only in other columns are not tested.
        If sp.SelectionCount > 1 OrElse IsBlockedSpread(sprList2, sprList2.ActiveSheetIndex) Then
            '선택된 행삭제
            For i As Integer = 0 To sp.RowCount - 1
                If sp.IsSelected(i, sp.ActiveColumnIndex) Then
                    DeleteRow(i)
                End If
            Next

        Else
            ' Otherwise only the active row is deleted.
            DeleteRow(sp.ActiveRowIndex)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Both save buttons share this handler, and reSaveClicked is True only when the sender's Name
    ''' equals btnReSave's. The save runs through ButtonExtentions.AutoLock with the clicked button.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click, btnReSave.Click
        Dim reSaveClicked As Boolean = sender.Name = btnReSave.Name
        Call ButtonExtentions.AutoLock(sender, Sub() Call PsySuperSave(reSaveClicked))
    End Sub

    ''' <summary>
    ''' Toggles all action buttons and the three input panels together, so callers switch the whole
    ''' editing surface with one call.
    ''' </summary>
    Private Sub buttonEnabled(ByVal nEnabled As Boolean)
        btnGroupAdd.Enabled = nEnabled
        btnPSelect.Enabled = nEnabled
        btnSave.Enabled = nEnabled
        btnReSave.Enabled = nEnabled
        btnDelete.Enabled = nEnabled
        btnCancel.Enabled = nEnabled
        btnPrint.Enabled = nEnabled
        btnSetting.Enabled = nEnabled

        Panel1.Enabled = nEnabled
        Panel5.Enabled = nEnabled
        Panel6.Enabled = nEnabled
    End Sub

    ''' <summary>
    ''' Returns True only after every tagged row has passed all checks and has been handed to
    ''' SingleTherapySave. Any earlier exit returns False.
    ''' </summary>
    Private Function psySave() As Boolean
        psySave = False
        ' The user's aInsert flag must be "1" after trimming.
        If Trim(Me.CurrentUser.aInsert) <> "1" Then
            Msg("" & CurrentUser.Name & "님은 `입력`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Function
        End If
        Dim i As Integer
        Dim j As Integer


        Dim jinchal As String
        Dim sTime As String
        Dim eTime As String

        Dim ymd As String
        Dim bDup As Boolean
        Dim content As String

        If sprChart.Sheets(0).RowCount = 0 Then
            Msg("대상환자를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Function
        End If

        '치료사 체크
        jinchal = Strings.Left(cmbJinchal.Text, 2)
        ' The therapist code is the first two characters of cmbJinchal's text, and a blank code
        ' means none was chosen.
        If Trim(jinchal) = "" Then
            Msg("정신과 전문의를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Function
        End If

        ' Times become four-digit "HHmm" strings, for example 14:30 gives "1430", or Nothing when
        ' the picker text is not a date, as after chkNotTime clears it.
        sTime = If(IsDate(dtiStime.Text), Format(dtiStime.Value, "HHmm"), Nothing)
        eTime = If(IsDate(dtiEtime.Text), Format(dtiEtime.Value, "HHmm"), Nothing)

        ' Fixed-width "HHmm" strings compare correctly as text, so "0930" > "0900". Trim turns
        ' Nothing into "", so a start time with no end time ("1430" > "") raises the message. An
        ' end time alone, or no times at all, passes.
        If Trim(sTime) > Trim(eTime) Then
            Msg("시작시간이 종료시간보다 큽니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Function
        End If

        ' The date is stored as "yyyyMMdd", and bDup is later given to InjukRead for new records.
        ymd = Format(dtiYmd.Value, "yyyyMMdd")
        bDup = chkNotDuplicate.Checked

        Rem 기록내용
        content = RTrim(txtContent.Text)


        ' A signature is enforced only when Setup240 is "Y" in any letter case. Mode 1 needs
        ' EMRSignRequest to succeed, mode 2 needs a non-zero EMRSignAuto, and any other mode skips
        ' the check.
        If UCase(WSREC.Setup240) = "Y" Then
            Select Case EMRSign
                Case 1
                    If EMRSignRequest(CurrentUser, "", SelectedPsy.Name, ymd, PJinchal, EMRSignAuto, EMRDocSignAuto) = False Then
                        Msg("사인을 하셔야 저장 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                        Return False
                    End If
                Case 2
                    If Val(EMRSignAuto) = 0 Then
                        Msg("사인을 하셔야 저장 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                        Return False
                    End If
            End Select
        End If

        ' The first pass only validates and collects. Because nothing is written until every row
        ' passes, one overlap on any row aborts the whole save.
        Dim spsyList As New List(Of psySingleRecord)

        For i = 0 To sprChart.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            With sprChart.Sheets(0)

                If TypeOf (.Cells(i, 0).Tag) Is psySingleRecord = False Then Continue For

                Dim psR As psySingleRecord = CType(.Cells(i, 0).Tag, psySingleRecord)

                ' Records that already exist are reloaded from the database before the form values
                ' overwrite them, so fields the form does not set keep their stored values.
                If psR.Auto > 0 Then psySingleReadFromAuto(psR.Auto, psR)

                Rem 자료 체크======================================================================
                psR.Ymd = Trim(ymd)
                ' Every row receives the same date, times, therapist and content, with cancel "0"
                ' and dup 1. ysCode is copied from Gubun and its display name is looked up.
                psR.Cancel = "0"
                psR.Dup = 1
                psR.sTime = SqlStr(Trim(sTime), 0)
                psR.eTime = SqlStr(Trim(eTime), 0)
                psR.Jinchal = Trim(jinchal)
                psR.Content = SqlStr(content, 0)
                psR.ysCode = psR.Gubun
                psR.ysMyung = Get_psyName(psR.ysCode)

                ' Three overlap checks run per row. The record's Auto is passed to the therapy and
                ' doctor checks but not to OverlabExists_Muli, and this method shows no message of
                ' its own when a check stops it.
                If OverlabExists_Therapy(psR.Saup, psR.Chart, psR.Suname, psR.Weibgu, psR.Ymd, psR.sTime, psR.eTime, psR.Auto, True) Then
                    Return False
                End If

                If OverlabExists_Muli(psR.Saup, psR.Chart, psR.Suname, psR.Weibgu, psR.Ymd, psR.sTime, psR.eTime) Then
                    Return False
                End If

                If OverlabExists_DoctorSingleTherapy(psR.Saup, psR.Ymd, psR.Jinchal, psR.sTime, psR.eTime, psR.Auto) Then
                    Return False
                End If
                spsyList.Add(psR)
            End With
        Next


        ' Second pass: new records (Auto 0) get their remaining data from InjukRead, using the
        ' Gonghyu value for the save date. When PJinchal is set, they are also stamped with server
        ' time, the current user and EMRDocSignAuto as the doctor sign.
        For j = 0 To spsyList.Count - 1
            Dim p = spsyList(j)
            If p.Auto = 0 Then
                Dim Gonghyu As String = GonghyuCheck(ymd)

                InjukRead(p, Gonghyu, CurrentUser, PJinchal, bDup, False, "0", EMRSignAuto, EMRDocSignAuto)

                If Trim(PJinchal) <> "" Then
                    p.docDate = cspModCommon.modCommon.ServerTimeSeek()
                    p.docUser = CurrentUser.ID
                    p.docSign = EMRDocSignAuto
                End If

            End If

            ' Records are written one at a time and no exception is caught here, so rows written
            ' before a failure stay written.
            SingleTherapySave(p)
        Next

        psySave = True

    End Function

    ''' <summary>
    ''' Auto 0 builds a full-row REPLACE, and any other Auto builds an UPDATE of the editable
    ''' columns. The log kind chosen here, Input or Update, is later handed to the certificate
    ''' request.
    ''' </summary>
    Private Sub SingleTherapySave(ByVal psR As psySingleRecord)
        Dim logKind As SaveLogKind = IIf(psR.Auto = 0, SaveLogKind.Input, SaveLogKind.Update)

        Dim SqlStmt As String
        Dim logMode = logKind

        If psR.Auto = 0 Then
            SqlStmt = "REPLACE `psysingletherapy` SET "
            SqlStmt = SqlStmt & "ps_auto = " & psR.Auto & ", "
            ' ps_pgauto 0 and the blank group fields are what psySingleCheck relies on when it
            ' filters with ps_pgauto = 0.
            SqlStmt = SqlStmt & "ps_pgauto = 0, "
            SqlStmt = SqlStmt & "ps_gubun = '" & SqlString(psR.Gubun) & "', "
            SqlStmt = SqlStmt & "ps_cancel = '" & SqlString(psR.Cancel) & "', "
            SqlStmt = SqlStmt & "ps_saup = '" & SqlString(psR.Saup) & "', "
            SqlStmt = SqlStmt & "ps_weibgu = '" & SqlString(psR.Weibgu) & "', "
            SqlStmt = SqlStmt & "ps_chart = '" & SqlString(psR.Chart) & "', "
            SqlStmt = SqlStmt & "ps_jinchal = '" & SqlString(psR.Jinchal) & "', "
            SqlStmt = SqlStmt & "ps_ymd = '" & SqlString(psR.Ymd) & "', "
            SqlStmt = SqlStmt & "ps_dup = " & psR.Dup & ", "
            SqlStmt = SqlStmt & "ps_stime = '" & psR.sTime & "', "
            SqlStmt = SqlStmt & "ps_etime = '" & psR.eTime & "', "
            SqlStmt = SqlStmt & "ps_suname = '" & SqlString(psR.Suname) & "', "
            SqlStmt = SqlStmt & "ps_ibymd = '" & SqlString(psR.Ibymd) & "', "
            SqlStmt = SqlStmt & "ps_sex = '" & SqlString(psR.Sex) & "', "
            SqlStmt = SqlStmt & "ps_age = " & psR.Age & ", "
            SqlStmt = SqlStmt & "ps_bscode = '" & SqlString(psR.bsCode) & "', "
            SqlStmt = SqlStmt & "ps_groupindex = '', "
            SqlStmt = SqlStmt & "ps_group = '', "
            SqlStmt = SqlStmt & "ps_groupname = '', "
            SqlStmt = SqlStmt & "ps_program = '', "
            SqlStmt = SqlStmt & "ps_theme = '', "
            SqlStmt = SqlStmt & "ps_content = '" & SqlString(psR.Content) & "', "
            SqlStmt = SqlStmt & "ps_contentrtf = '" & SqlString(psR.ContentRTF) & "', "
            SqlStmt = SqlStmt & "ps_yscode = '" & SqlString(psR.ysCode) & "', "
            SqlStmt = SqlStmt & "ps_ysmyung = '" & SqlString(psR.ysMyung) & "', "
            SqlStmt = SqlStmt & "ps_jyauto = " & psR.jyAuto & ", "
            SqlStmt = SqlStmt & "ps_indate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
            SqlStmt = SqlStmt & "ps_username = '" & SqlString(CurrentUser.ID) & "', "
            SqlStmt = SqlStmt & "ps_update = '', "
            SqlStmt = SqlStmt & "ps_updateuser = '', "
            SqlStmt = SqlStmt & "ps_cadate = '', "
            SqlStmt = SqlStmt & "ps_canceluser = '', "
            SqlStmt = SqlStmt & "ps_etc1 = '" & SqlString(psR.Etc1) & "', "
            SqlStmt = SqlStmt & "ps_etc2 = '" & SqlString(psR.Etc2) & "', "
            SqlStmt = SqlStmt & "ps_etc3 = '" & SqlString(psR.Etc3) & "', "
            SqlStmt = SqlStmt & "ps_etc4 = '" & SqlString(psR.Etc4) & "', "
            SqlStmt = SqlStmt & "ps_etc5 = '" & SqlString(psR.Etc5) & "', "
            SqlStmt = SqlStmt & "ps_docdate = '" & SqlString(psR.docDate) & "', "
            SqlStmt = SqlStmt & "ps_docuser = '" & SqlString(psR.docUser) & "', "
            ' The input sign comes from the form-level EMRSignAuto, not from the record.
            SqlStmt = SqlStmt & "ps_insign = '" & SqlString(EMRSignAuto) & "', "
            SqlStmt = SqlStmt & "ps_docsign = '" & SqlString(psR.docSign) & "', "
            ' Update and cancel signs start as NULL, and ps_etc6 starts empty until UpdateCert
            ' sets it.
            SqlStmt = SqlStmt & "ps_upsign = NULL, "
            SqlStmt = SqlStmt & "ps_dcsign = NULL, "
            SqlStmt = SqlStmt & "ps_incert = '" & SqlString(psR.inCert) & "', "
            SqlStmt = SqlStmt & "ps_doccert = '" & SqlString(psR.dcCert) & "', "
            SqlStmt = SqlStmt & "ps_upcert = '', "
            SqlStmt = SqlStmt & "ps_dccert = '', "
            SqlStmt = SqlStmt & "ps_etc6 = '', "
            SqlStmt = SqlStmt & "ps_etc7 = '', "
            SqlStmt = SqlStmt & "ps_etc8 = '', "
            SqlStmt = SqlStmt & "ps_etc9 = '', "
            SqlStmt = SqlStmt & "ps_etc10 = '' "


            ' Only this branch passes psR.Auto to My_EXECUTE as an extra argument.
            My_EXECUTE(myCon, SqlStmt, WSREC.DBDir, psR.Auto)
        Else
            ' Columns not listed here, such as ps_gubun, ps_chart, ps_indate, ps_username and
            ' ps_insign, keep their stored values.
            SqlStmt = " UPDATE psysingletherapy SET "
            SqlStmt = SqlStmt & " ps_stime = '" & psR.sTime & "', "
            SqlStmt = SqlStmt & " ps_etime = '" & psR.eTime & "', "
            SqlStmt = SqlStmt & " ps_suname = '" & SqlString(psR.Suname) & "', "
            SqlStmt = SqlStmt & " ps_sex = '" & SqlString(psR.Sex) & "', "
            SqlStmt = SqlStmt & " ps_age = '" & psR.Age & "', "
            SqlStmt = SqlStmt & " ps_saup = '" & SqlString(psR.Saup) & "', "
            SqlStmt = SqlStmt & " ps_jinchal = '" & SqlString(psR.Jinchal) & "', "
            SqlStmt = SqlStmt & " ps_ibymd = '" & SqlString(psR.Ibymd) & "', "
            SqlStmt = SqlStmt & " ps_bscode = '" & SqlString(psR.bsCode) & "', "
            SqlStmt = SqlStmt & " ps_content = '" & SqlString(psR.Content) & "', "
            SqlStmt = SqlStmt & " ps_contentrtf = '" & SqlString(psR.ContentRTF) & "', "
            SqlStmt = SqlStmt & " ps_yscode = '" & SqlString(psR.ysCode) & "', "
            SqlStmt = SqlStmt & " ps_ysmyung = '" & SqlString(psR.ysMyung) & "', "
            SqlStmt = SqlStmt & " ps_jyauto = '" & psR.jyAuto & "', "
            SqlStmt = SqlStmt & " ps_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
            SqlStmt = SqlStmt & " ps_updateuser = '" & SqlString(CurrentUser.ID) & "', "
            ' Doctor fields are restamped only when PJinchal is non-blank and the record already
            ' has a docUser. VB's And evaluates both sides, which is harmless here.
            If Trim(PJinchal) <> "" And Trim(psR.docUser) <> "" Then
                SqlStmt = SqlStmt & " ps_docdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                SqlStmt = SqlStmt & " ps_docuser = '" & SqlString(CurrentUser.ID) & "', "
                SqlStmt = SqlStmt & " ps_docsign = '" & SqlString(EMRDocSignAuto) & "', "
                SqlStmt = SqlStmt & " ps_doccert = '" & SqlString(psR.docCert) & "', "
            End If
            ' Every update records the current EMRSignAuto as the update sign.
            SqlStmt = SqlStmt & " ps_upsign = '" & SqlString(EMRSignAuto) & "', "
            SqlStmt = SqlStmt & " ps_upcert = '" & SqlString(psR.upCert) & "' "

            SqlStmt = SqlStmt & " WHERE ps_auto = " & psR.Auto & " "

            My_EXECUTE(myCon, SqlStmt, "")
        End If


        ' The certificate request uses the log kind, the request kind of the selected therapy type
        ' and a key of chart plus date. ps_etc6 is marked only when the request returns True.
        If clsCert.RequestE(CurrentUser, logMode, ReqKind, New RequestKey(psR.Chart, psR.Ymd), Nothing, Nothing) Then
            Call UpdateCert(psR.Auto)
        End If


    End Sub

    ''' <summary>
    ''' Maps the selected therapy type, not the record's own Gubun: NN001 to NN005 give the five
    ''' therapy kinds, and any other code gives RequestKind.Null.
    ''' </summary>
    Private ReadOnly Property ReqKind As RequestKind
        Get
            Select Case SelectedPsy.Gubun
                Case "NN001"
                    Return RequestKind.PsySingle
                Case "NN002"
                    Return RequestKind.PsyMulti
                Case "NN003"
                    Return RequestKind.PsyFamily
                Case "NN004"
                    Return RequestKind.PsyAct
                Case "NN005"
                    Return RequestKind.PsyGroup
                Case Else
                    Return RequestKind.Null
            End Select
        End Get
    End Property


    ''' <summary>
    ''' Sets ps_etc6 to '2' for one record by its Auto key.
    ''' </summary>
    Private Sub UpdateCert(psAuto As Long)
        Dim stmt As String = vbCrLf & "UPDATE psysingletherapy SET " & vbCrLf & "ps_etc6 = '2' " & vbCrLf & "WHERE ps_auto = " & psAuto & " "

        My_EXECUTE(myCon, stmt, WSREC.DBDir)
    End Sub
#End Region

#Region "치료대상환자 등록 선택버튼 클릭"
    ''' <summary>
    ''' Opens chart history for the patient on the active sprChart row, combined with the currently
    ''' selected therapy type.
    ''' </summary>
    Private Sub btnPSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnPSelect.Click
        Dim psR As psySingleRecord = Nothing
        With sprChart.Sheets(0)
            If .RowCount > 0 AndAlso .ActiveRowIndex > -1 Then
                psR = CType(.Cells(.ActiveRowIndex, 0).Tag, psySingleRecord)
            End If
        End With

        Call modPsyTheraphy.ChartHistoryShow(SelectedPsy.Gubun, SelectedPsy.Name, SelectedPsy.EngName, psR.Chart, psR.Suname, psR.Sex, psR.Age, psR.Ibymd, psR.bsCode, CurrentUser, "", "")
    End Sub
#End Region


#End Region

#Region "Sub"

    ''' <summary>
    ''' Resets the time, content and history inputs. Passing ChartClear False keeps the patient rows
    ''' in sprChart. RCnt returns to 1 and the calendar is rebuilt for dtiYmd's date.
    ''' </summary>
    Private Sub Clear(Optional ByVal ChartClear As Boolean = True)

        chkNotTime.Checked = False
        dtiStime.Text = Nothing
        dtiEtime.Text = Nothing
        txtContent.Text = Nothing
        pnlHistory.Text = "과거력"


        If ChartClear Then sprChart.Sheets(0).RowCount = 0

        sprHistory.Sheets(0).RowCount = 0

        RCnt = 1
        UserCalendar1.Makecal(dtiYmd.Value)

        keyWordSBool = False

    End Sub

#Region "일시미정 Click"
    ''' <summary>
    ''' Checking "time undecided" disables and blanks both time pickers, which makes psySave store
    ''' empty times. Unchecking re-enables the pickers.
    ''' </summary>
    Private Sub chkNotTime_CheckedChanged(sender As Object, e As EventArgs) Handles chkNotTime.CheckedChanged

        Dim bNotTime As Boolean = chkNotTime.Checked

        dtiStime.Enabled = bNotTime = False
        dtiEtime.Enabled = bNotTime = False

        If bNotTime = True Then
            dtiStime.Text = Nothing
            dtiEtime.Text = Nothing
        End If

    End Sub
#End Region

#Region "치료대상환자 리스트 더블클릭시"

    ''' <summary>
    ''' History paging state (NewYmd, keyWordSBool) and the history sheet are reset before the
    ''' header test, so a header double-click also clears history.
    ''' </summary>
    Private Sub sprList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprList.CellDoubleClick

        NewYmd = ""
        keyWordSBool = False
        sprHistory.Sheets(0).RowCount = 0

        If e.ColumnHeader Then
            Exit Sub
        End If

        Call PsySelect(e.Row)
    End Sub

    ''' <summary>
    ''' With optOne checked the form is cleared first, so only one patient is kept. Layout is
    ''' suspended, and each early exit resumes it.
    ''' </summary>
    Private Sub PsySelect(Row As Integer)
        If optOne.Checked Then Clear()

        Me.sprList.SuspendLayout()

        Dim psRow As psySingleRecord = CType(sprList.ActiveSheet.Cells(Row, 0).Tag, psySingleRecord)
        If Trim(psRow.Chart) = "" Then
            Me.sprList.ResumeLayout()
            Exit Sub
        End If

        ' A chart already present in sprChart only reloads history, so the same patient never gets
        ' a second row.
        If spreadChartExist(psRow.Chart) Then
            Call HistoryLoad(psRow)
            Me.sprList.ResumeLayout()
            Exit Sub
        End If


        ' A status answer of "N" or "U" stops the selection.
        Dim ms As String = PStatusData.ShowCheckMsg(CurrentUser, psRow.Saup, psRow.Chart, psRow.Weibgu, psRow.Ymd)
        If Trim(ms) = "N" OrElse Trim(ms) = "U" Then
            Me.sprList.ResumeLayout()
            Exit Sub
        End If

        ' Existing same-day single therapies make the user confirm before the patient is added.
        If SingleTherapyCheck(psRow.Gubun, psRow.Saup, psRow.Weibgu, psRow.Chart, psRow.Suname, psRow.Ymd) = False Then
            Me.sprList.ResumeLayout()
            Exit Sub
        End If

        Call HistoryLoad(psRow)

        Call chartSpreadAdd(psRow)

        ' The type passed is "2" when optWe is checked and "1" otherwise.
        Call ChartLoad_Jinchal(psRow.Chart, psRow.Ymd, If(optWe.Checked, "2", "1"), psRow.Yuhyung)

        Me.sprList.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Runs only when UseChartLoad is on. Calls ChartLoad late-bound on each open form named
    ''' frmemrjinchal or frmnewjinchal, in any case. Errors are swallowed so a failing chart form
    ''' cannot block selection, and TopMost is held only for the duration of the calls.
    ''' </summary>
    Private Sub ChartLoad_Jinchal(chart As String, ymd As String, weibgu As String, yuhyung As String)
        If mySet.TherapySettings.UseChartLoad = False Then Exit Sub

        Me.TopMost = True
        Try
            For Each f As Form In Application.OpenForms
                Select Case f.Name?.ToLower()
                    Case "frmemrjinchal",
                        "frmnewjinchal"
                        CObj(f).ChartLoad(chart, ymd, weibgu, yuhyung)
                End Select
            Next
        Catch
        End Try
        Me.TopMost = False

    End Sub
#End Region



#Region "과거력 Only Gubun에 대해서만 보기"

    Private Sub chkHistoryAll_Gubun_CheckedChanged(sender As Object, e As EventArgs) Handles chkHistoryAll_Gubun.CheckedChanged

        ' FormLoadChk blocks the reload while the form is still loading.
        If Me.FormLoadChk = False Then Exit Sub

        ' The history sheet and its paging state are cleared so the history reloads from scratch.
        Me.NewYmd = ""
        keyWordSBool = False
        sprHistory.Sheets(0).RowCount = 0
        Me.HistoryLoad(Nothing)
    End Sub
#End Region


#End Region

#Region "Function"
    ''' <summary>
    ''' Returns True when no same-day record exists or when the user answers Yes to the listing, and
    ''' False only on No.
    ''' </summary>
    Private Function SingleTherapyCheck(ByVal Gubun As String, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Suname As String, ByVal Ymd As String) As Boolean
        SingleTherapyCheck = False
        Dim PsyMessage As String = Nothing
        If psySingleCheck(Gubun, Saup, Weibgu, Chart, Ymd, PsyMessage) Then
            If Msg(MakeMsg_SingleTherapy(Suname, Ymd, PsyMessage), MessageBoxButtons.YesNo, 256, "") = DialogResult.No Then
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Finds non-program, non-cancelled records of the same type, site, category, chart and date,
    ''' ordered by start time. Each becomes a line such as "    - code-name[start~end]-doctor", and
    ''' the lines are joined into psyMessage. Returns True when any record exists.
    ''' </summary>
    Public Function psySingleCheck(ByVal spsyGubun As String, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Ymd As String, ByRef psyMessage As String) As Boolean
        psyMessage = Nothing
        Dim SqlStmt As String = " SELECT * FROM psysingletherapy "
        SqlStmt = SqlStmt & vbLf & " WHERE 1=1 "
        SqlStmt = SqlStmt & vbLf & " AND ps_pgauto = 0 "
        SqlStmt = SqlStmt & vbLf & " AND ps_gubun = '" & SqlString(spsyGubun) & "' "
        SqlStmt = SqlStmt & vbLf & " AND ps_saup = '" & SqlString(Saup) & "' "
        SqlStmt = SqlStmt & vbLf & " AND ps_weibgu = '" & SqlString(Weibgu) & "' "
        SqlStmt = SqlStmt & vbLf & " AND ps_chart = '" & SqlString(Chart) & "' "
        SqlStmt = SqlStmt & vbLf & " AND ps_ymd = '" & SqlString(Ymd) & "' "
        SqlStmt = SqlStmt & vbLf & " AND ps_cancel <> '1' "
        SqlStmt = SqlStmt & vbLf & " ORDER BY ps_stime "

        Dim dt As DataTable = My_SELECT(myCon, SqlStmt, "")
        Dim Msgs As List(Of String)
        If dt.Rows.Count = 0 Then
            dt.Dispose() : dt = Nothing
            Return False
        Else
            Msgs = New List(Of String)
            For Each dr As DataRow In dt.Rows
                Dim psR = psySingleReadFromRs(dr)
                Dim Mg As String = "    - " & psR.Gubun & "-" & Get_psyName(psR.Gubun) & "[" & Get_TimeString(psR.sTime) & "~" & Get_TimeString(psR.eTime) & "]-" & doctorNameSeek(psR.Jinchal, psR.Ymd)
                Msgs.Add(Mg)
            Next

            dt.Dispose() : dt = Nothing
            psyMessage = Join(Msgs.ToArray, vbCrLf)

            Return True
        End If

    End Function
#End Region


    ''' <summary>
    ''' Returns {startRow, endRow}. With allDisplay it spans the whole sheet; otherwise it spans
    ''' viewport 0, with the end clamped to RowCount-1, so 10 rows and a reported bottom of 12 give
    ''' 9. An empty sheet with allDisplay gives {0, -1}.
    ''' </summary>
    Private Function GetDisplayRows(allDisplay As Boolean) As Integer()
        Dim startRow As Integer = If(allDisplay, 0, sprChart.GetViewportTopRow(0))
        Dim endRow As Integer = If(allDisplay, sprChart.ActiveSheet.RowCount - 1, sprChart.GetViewportBottomRow(0))
        endRow = If(endRow >= sprChart.ActiveSheet.RowCount, sprChart.ActiveSheet.RowCount - 1, endRow)

        Return {startRow, endRow}
    End Function

End Class
