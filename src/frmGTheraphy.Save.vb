' Saves a group therapy session entered on this form. It checks the user's insert permission, the
' patient grid and the time range, then builds a group header from either the passed SaveArgs or
' the form controls, and updates or inserts the psygrouptherapy row. Once the header has a key, it
' walks the target grid and updates or inserts one psysingletherapy row per patient, with optional
' InjukRead, certificate and nsDataSave calls for each row. The header key is handed back through
' pgAuto. The form's own pgR is cleared and psyEdit reset only after the whole loop finishes.
Imports cspModCommon
Imports cspModels
Imports cspVarSetup

Partial Public Class frmGTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' SaveGubun is stored in the header's Etc1 and steers the per-patient work: "1" skips
    ''' InjukRead for new rows and skips nsDataSave, and "0" adds ps_jyauto to the row UPDATE. Every
    ''' validation failure returns False before anything is written; True is returned only after all
    ''' grid rows are processed.
    ''' </summary>
    Private Function psySave(SaveGubun As String, Optional ByRef pgAuto As Integer = 0, Optional args As SaveArgs = Nothing) As Boolean
        ' Only an aInsert value of exactly "1", after trimming, lets the save continue.
        If Trim(gUsrR.aInsert) <> "1" Then
            MsgBox(gUsrR.Name + "님은 `입력`권한이 없습니다.!!" + vbCrLf + vbCrLf + "권한관리자에게 문의하세요.!!")
            Return False
        End If
        ' An empty target grid stops the save before any header is written, so a header is never
        ' stored without patients.
        If sprTarget.Sheets(0).RowCount = 0 Then
            Msg("대상환자를 추가하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If
        Dim sSql As String
        ' Read once here and passed unchanged to every InjukRead call in the row loop.
        Dim MyDup As Boolean = chkNotDuplicate.Checked
        ' This local pgR shadows the form field Me.pgR. The local copy is what gets written, while
        ' Me.pgR supplies the existing key, the original inserter and Etc1 for later decisions.
        Dim pgR As New psyGroupRecord : psyGroupRecordClear(pgR)
        Dim newValue As Boolean = False
        '그루헤드에 저장
        pgR.Auto = Me.pgR.Auto
        pgR.Gubun = psyGubun
        pgR.Cancel = "0"
        pgR.Ymd = Format(dtpYmd.Value, "yyyyMMdd")
        ' Placeholder only; the insert path replaces it with the next sequence from pgDupSeek.
        pgR.Dup = 1
        pgR.sTime = Format(dtpStime.Value, "HHmm")
        pgR.eTime = Format(dtpEtime.Value, "HHmm")
        ' Comparing the strings works because both are zero-padded four-digit HHmm values. For
        ' example, start "1030" against end "0930" is rejected, and equal times are allowed.
        If Trim(pgR.sTime) > Trim(pgR.eTime) Then
            MsgBox("시작시간이 종료시간보다 큽니다.!!")
            Return False
        End If

        ' When args is supplied, its values are used as given: the doctor and host empty checks
        ' and the SqlStr wrapping of the control path are not applied.
        If args IsNot Nothing Then
            pgR.Jinchal = args.Jinchal
            pgR.groupIndex = args.GroupChk
            Get_Data(args.Group, pgR.Group, pgR.groupName)
            pgR.Place = args.Place
            pgR.Host = args.Host
            pgR.Program = args.Program
            pgR.Theme = args.Theme
            pgR.Content = args.Content
            pgR.Etc2 = args.chk전문치료여부
        Else
            ' The doctor code is the first two characters of the combo text, and a blank code
            ' blocks the save.
            pgR.Jinchal = Strings.Left(cmbJinchal.Text, 2)
            If Trim(pgR.Jinchal) = "" Then
                Msg("정신과 전문의를 선택하세요.!!", MessageBoxButtons.OK, 1, "") : Return False
            End If
            ' groupIndex is 1 when OptGroup2 is checked and 0 otherwise.
            pgR.groupIndex = IIf(OptGroup2.Checked, 1, 0)
            Get_Data(cmbGroup.Text, pgR.Group, pgR.groupName)
            pgR.Place = SqlStr(RTrim(txtPlace.Text), 0)
            pgR.Host = SqlStr(Trim(txtHost.Text), 0)
            If Trim(pgR.Host) = "" Then
                Msg("진행자를 입력하세요.!!", MessageBoxButtons.OK, 1, "") : Return False
            End If
            pgR.Program = SqlStr(Trim(txtProgram.Text), 0)
            pgR.Theme = SqlStr(RTrim(txtTheme.Text), 0)
            pgR.Content = SqlStr(RTrim(txtContent.Text), 0)
            pgR.Etc2 = If(chk전문치료여부.Checked, "1", "")
        End If
        pgR.ContentRTF = ""
        pgR.Persons = ""
        If Trim(pgR.inUser) = "" Then pgR.inUser = gUsrR.ID
        ' Storing SaveGubun in Etc1 lets a later edit compare the loaded record's Etc1 with the
        ' new SaveGubun (see the row branch below).
        pgR.Etc1 = SaveGubun
        pgR.docName = doctorNameSeek(pgR.Jinchal, pgR.Ymd)
        ' The signature check runs only when Setup240 is "Y" (case-insensitive). EMRSIGN 1 asks
        ' for a signature through EMRSignRequest, 2 only requires an existing nonzero EMRSignAuto,
        ' and any other value skips the check.
        If UCase(WSREC.Setup240) = "Y" Then
            Select Case EMRSIGN
                Case 1
                    If modDataSeek.EMRSignRequest(gUsrR, "", Get_ProgName(False), pgR.Ymd, PJINCHAL, EMRSignAuto, EMRDocSignAuto) = False Then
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
        ' The string form of the signature is kept in psSign so it can be written as a quoted
        ' literal in the insert statement.
        pgR.inSign = EMRSignAuto
        Dim psSign As String = EMRSignAuto
        Dim SignDocAuto As String, upSign As String
        ' When editing, a record already registered for the picked date triggers a prompt. Yes
        ' turns the save into a new header and sets newValue so every patient row is inserted
        ' fresh; No keeps the update.
        If pgR.Auto > 0 Then
            '중복저장인경우 물어본다
            Dim dd As String = dtpYmd.Value.ToString("yyyyMMdd")
            If wrResistChkbyAuto(pgR.Auto, dd) Then
                If Msg("동일한 날짜로 이미 작성한 기록이 있습니다. 새로 저장하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.Yes Then
                    pgR.Auto = 0
                    newValue = True
                End If
            End If
        End If
        '신규저장제한
        If pgR.Auto = 0 AndAlso psyTimeCheck() = False Then
            Return False
        End If
        ' Update path: the existing header keeps its key, Gubun, date and Dup; only the session
        ' content, update stamp and signature fields change.
        If pgR.Auto > 0 Then

            Dim dr As New Cs2002.Psygrouptherapy

            With dr
                .Stime = pgR.sTime
                .Etime = pgR.eTime
                .Jinchal = pgR.Jinchal
                .Groupindex = pgR.groupIndex
                .[Group] = pgR.Group
                .Groupname = pgR.groupName
                .Place = pgR.Place
                .Host = pgR.Host
                .Assistant = pgR.Assistant
                .Program = pgR.Program
                .Theme = pgR.Theme
                .Content = pgR.Content
                .Contentrtf = pgR.ContentRTF
                .Persons = pgR.Persons
                .Update = ""
                .Updateuser = gUsrR.ID
                .Docdate = ""
                .Docuser = gUsrR.ID
                ' Docuser was just set to gUsrR.ID, so the choice turns on PJINCHAL being
                ' nonblank. In that case the doctor signature becomes the update signature;
                ' otherwise the user's own signature is used.
                If Trim(PJINCHAL) <> "" And Trim(.Docuser) <> "" Then
                    ' Signature strings are stored as UTF-8 bytes; a Nothing signature leaves the
                    ' byte field unset.
                    If EMRDocSignAuto IsNot Nothing Then .Upsign = System.Text.Encoding.UTF8.GetBytes(EMRDocSignAuto)
                    upSign = EMRDocSignAuto
                Else
                    If EMRSignAuto IsNot Nothing Then .Upsign = System.Text.Encoding.UTF8.GetBytes(EMRSignAuto)
                    upSign = EMRSignAuto
                End If
                .Doccert = pgR.docCert : .Upcert = pgR.upCert
                .Etc1 = pgR.Etc1 : .Etc2 = pgR.Etc2
                .Auto = pgR.Auto
            End With

            ' pg_update is stamped from the database clock as a 14-digit yyyyMMddHHmmss-style
            ' string, not from the client time.
            sSql = " UPDATE psygrouptherapy SET " + vbCrLf + "        " +
                   "pg_stime = @Stime, " + vbCrLf + "        " +
                   "pg_etime = @Etime, " + vbCrLf + "        " +
                   "pg_jinchal = @Jinchal, " + vbCrLf + "        " +
                   "pg_groupindex = @Groupindex, " + vbCrLf + "        " +
                   "pg_group = @Group, " + vbCrLf + "        " +
                   "pg_groupname = @Groupname, " + vbCrLf + "        " +
                   "pg_place = @Place, " + vbCrLf + "        " +
                   "pg_host = @Host, " + vbCrLf + "        " +
                   "pg_assistant = @Assistant, " + vbCrLf + "        " +
                   "pg_program = @Program, " + vbCrLf + "        " +
                   "pg_theme = @Theme, " + vbCrLf + "        " +
                   "pg_content = @Content, " + vbCrLf + "        " +
                   "pg_contentrtf = @Contentrtf, " + vbCrLf + "        " +
                   "pg_persons = @Persons, " + vbCrLf + "        " +
                   "pg_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), " + vbCrLf + "        " +
                   "pg_updateuser = @Updateuser, "
            ' The doctor date, user and certificate columns are added only in the same PJINCHAL
            ' case used above to pick upSign.
            If Trim(PJINCHAL) <> "" And Trim(dr.Docuser) <> "" Then
                sSql += " pg_docdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), " + vbCrLf + "              " +
                        "pg_docuser = @Docuser, " + vbCrLf + "              " +
                        "pg_upsign = '" + SqlText(upSign) + "', " + vbCrLf + "              " +
                        "pg_doccert = @Doccert, "
            End If
            sSql += " pg_upsign = '" + SqlText(upSign) + "', " + vbCrLf + "          " +
                    "pg_upcert = @Upcert, " + vbCrLf + "          " +
                    "pg_etc1 = @Etc1, " + vbCrLf + "          " +
                    "pg_etc2 = @Etc2 " + vbCrLf + "          " +
                    "WHERE pg_auto = @Auto "
            ' dr supplies the @ values for the statement; the signature is already embedded as
            ' quoted text through SqlText.
            DpExecute(myCon, sSql, dr, "cs2002")

        Else

            ' The new header gets the next Dup for this Gubun and date. Gubun, Ymd and Dup
            ' together are later used to find the inserted row's key.
            pgR.Dup = pgDupSeek(pgR.Gubun, pgR.Ymd)
            ' Doctor date, user and signature are recorded only when PJINCHAL is nonblank;
            ' otherwise the docdate column gets an empty string.
            If Trim(PJINCHAL) <> "" Then
                pgR.docDate = ServerTimeSeek()
                pgR.docUser = gUsrR.ID
                pgR.docSign = EMRDocSignAuto
            End If

            Dim dr As New Cs2002.Psygrouptherapy

            ' The Auto set here is overwritten further down with the local key.
            dr.Auto = Me.pgR.Auto : dr.Gubun = psyGubun : dr.Cancel = 0
            dr.Ymd = pgR.Ymd : dr.Dup = pgR.Dup
            dr.Stime = pgR.sTime : dr.Etime = pgR.eTime
            dr.Jinchal = pgR.Jinchal
            dr.Groupindex = pgR.groupIndex
            dr.[Group] = pgR.Group
            dr.Groupname = pgR.groupName
            dr.Place = pgR.Place : dr.Host = pgR.Host : dr.Assistant = pgR.Assistant : dr.Program = pgR.Program
            dr.Theme = pgR.Theme : dr.Content = pgR.Content : dr.Contentrtf = pgR.ContentRTF : dr.Persons = pgR.Persons
            dr.Username = gUsrR.ID : dr.Docdate = If(Trim(PJINCHAL) <> "", pgR.docDate, "") : dr.Docuser = gUsrR.ID
            If EMRSignAuto IsNot Nothing Then dr.Insign = System.Text.Encoding.UTF8.GetBytes(EMRSignAuto)
            psSign = EMRSignAuto
            If EMRDocSignAuto IsNot Nothing Then dr.Docsign = System.Text.Encoding.UTF8.GetBytes(EMRDocSignAuto)
            SignDocAuto = EMRDocSignAuto
            dr.Doccert = pgR.docCert : dr.Upcert = pgR.upCert
            ' Etc3 to Etc5 are always empty on a new header.
            dr.Etc1 = pgR.Etc1 : dr.Etc2 = pgR.Etc2 : dr.Etc3 = "" : dr.Etc4 = "" : dr.Etc5 = ""

            ' On this path the local key is 0, including when the user chose to save an edited
            ' record as new.
            dr.Auto = pgR.Auto
            ' The insert and doc signatures go in as quoted literals through String.Format ({0},
            ' {1}). The cancel, update and remaining etc columns are filled with empty strings,
            ' and upsign and dcsign with NULL.
            sSql = String.Format(" REPLACE INTO psygrouptherapy (pg_auto, pg_gubun, pg_cancel, pg_ymd, pg_dup, pg_stime, pg_etime, pg_jinchal, pg_groupindex, " + vbCrLf + "               " +
                                 "pg_group, pg_groupname, pg_place, pg_host, pg_assistant, pg_program, pg_theme, pg_content, pg_contentrtf, pg_persons, " + vbCrLf + "               " +
                                 "pg_indate, pg_username, pg_update, pg_updateuser, pg_cadate, pg_canceluser, pg_etc1, pg_etc2, pg_etc3, pg_etc4, pg_etc5, " + vbCrLf + "               " +
                                 "pg_docdate, pg_docuser, pg_insign, pg_docsign, pg_upsign, pg_dcsign, pg_incert, pg_doccert, pg_upcert, pg_dccert, pg_etc6, " + vbCrLf + "               " +
                                 "pg_etc7, pg_etc8, pg_etc9, pg_etc10) VALUES ( @Auto, @Gubun, @Cancel, @Ymd, @Dup, @Stime, @Etime, @Jinchal, @Groupindex, " + vbCrLf + "               " +
                                 "@Group, @Groupname, @Place, @Host, @Assistant, @Program, @Theme, @Content, @Contentrtf, @Persons, " + vbCrLf + "               " +
                                 "DATE_FORMAT(now(),'%Y%m%d%H%i%s'), @Username, '', '', '', '', @Etc1, @Etc2, @Etc3, @Etc4, @Etc5, " + vbCrLf + "               " +
                                 "@Docdate, @Docuser, '{0}', '{1}', NULL, NULL, @Incert, @Doccert, '', '', '', '', '', '', '') ", SqlText(psSign), SqlText(SignDocAuto))

            DpExecute(myCon, sSql, dr, "cs2002")

            ' The insert does not return the key, so it is looked up by Gubun, date and Dup. The
            ' lookup depends on pgDupSeek having produced a Dup not yet used for that pair.
            pgR.Auto = pgAutoSeek(dr.Gubun, dr.Ymd, dr.Dup)
        End If
        ' Hands the header key, new or existing, back to the caller through the ByRef parameter.
        pgAuto = pgR.Auto
        ' Computed once for the session date and passed to every InjukRead call in the loop.
        Dim gHyulcd As String = GonghyuCheck(pgR.Ymd)
        ' Computed once before the loop, so every row in this save gets the same Dup of psDup + 1.
        Dim psDup As Integer = psDupSeek(pgR.Auto, pgR.Gubun, pgR.Ymd)
        With sprTarget.Sheets(0)
            ' Runs from row 0 to the last row holding data, so blank rows in between are processed
            ' too.
            For I As Integer = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                Dim psR As New psySingleRecord
                psR.Gubun = pgR.Gubun : psR.Cancel = 0 : psR.Weibgu = "1"
                psR.groupIndex = pgR.groupIndex : psR.Group = pgR.Group : psR.groupName = pgR.groupName
                psR.Ymd = pgR.Ymd
                psR.inUser = gUsrR.ID : psR.pgAuto = pgAuto
                psR.Program = pgR.Program : psR.Theme = pgR.Theme
                psR.Suname = Trim(.Cells(I, .Columns("수진자명").Index).Value)
                psR.Content = SqlStr(RTrim(.Cells(I, .Columns("내용").Index).Value), 0)
                psR.Chart = Trim(.Cells(I, .Columns("차트번호").Index).Value)
                ' Dashes are stripped from the admission date, so yyyy-MM-dd becomes yyyyMMdd.
                psR.Ibymd = Replace(CType(.Cells(I, .Columns("입원일자").Index).Value, String), "-", "")
                psR.Sex = Trim(.Cells(I, .Columns("성").Index).Value)
                psR.Age = 0
                ' A blank or non-numeric age stays 0.
                If IsNumeric(.Cells(I, .Columns("나이").Index).Value) Then psR.Age = Trim(.Cells(I, .Columns("나이").Index).Value)
                ' Slashes are removed from the room value, e.g. "3/1" becomes "31".
                psR.bsCode = Replace(.Cells(I, .Columns("병실").Index).Value, "/", "")
                psR.ysCode = Trim(.Cells(I, .Columns("코드").Index).Value)
                psR.ysMyung = Trim(.Cells(I, .Columns("명칭").Index).Value)
                psR.jyAuto = 0
                If IsNumeric(.Cells(I, .Columns("jyauto").Index).Value) Then psR.jyAuto = .Cells(I, .Columns("jyauto").Index).Value
                psR.ContentRTF = RTrim(.Cells(I, .Columns("rtf").Index).Value)
                ' Both branches start from 0. Only when the user did not ask for a new save is the
                ' grid's existing key used, so newValue forces an insert for every row.
                If newValue = True Then
                    psR.Auto = 0
                Else
                    psR.Auto = 0
                    If IsNumeric(.Cells(I, .Columns("Auto").Index).Value) Then psR.Auto = .Cells(I, .Columns("Auto").Index).Value
                End If

                psR.Saup = Trim(.Cells(I, .Columns("사업").Index).Value)
                psR.Dup = 0
                ' The grid value is overwritten with psDup + 1 further down.
                If IsNumeric(.Cells(I, .Columns("dup").Index).Value) Then psR.Dup = CLng(.Cells(I, .Columns("dup").Index).Value)
                psR.Etc1 = 0
                If IsNumeric(.Cells(I, .Columns("nsauto").Index).Value) Then psR.Etc1 = CDbl(.Cells(I, .Columns("nsauto").Index).Value)
                ' For rows where ichJaboChk is true, ConJinchal is tried first and bshJinchalSeek
                ' is the fallback when it returns "". Other rows use bshJinchalSeek directly. Both
                ' paths use the same session date.
                If ichJaboChk(psR.Chart, psR.Ibymd) Then
                    Dim conJinchalValue As String = ConJinchal(psR.Chart, psR.Ibymd, psR.Saup, psR.Ymd)
                    If conJinchalValue <> "" Then
                        psR.Jinchal = conJinchalValue
                    Else
                        psR.Jinchal = bshJinchalSeek(myCon, psR.Chart, psR.Ibymd, pgR.Ymd)
                    End If
                Else
                    psR.Jinchal = bshJinchalSeek(myCon, psR.Chart, psR.Ibymd, pgR.Ymd)
                End If

                psR.Dup = psDup + 1
                Dim dr As New Cs2002.psysingletherapy
                dr.Gubun = psR.Gubun
                dr.Cancel = psR.Cancel
                dr.Weibgu = psR.Weibgu
                dr.Ymd = psR.Ymd
                dr.Stime = pgR.sTime : dr.Etime = pgR.eTime
                dr.UserName = psR.inUser
                dr.Chart = psR.Chart
                dr.Jinchal = psR.Jinchal
                dr.Suname = psR.Suname
                dr.Ibymd = psR.Ibymd
                dr.PgAuto = psR.pgAuto
                dr.Sex = psR.Sex
                dr.Age = psR.Age
                dr.Saup = psR.Saup
                dr.Jinchal = psR.Jinchal
                dr.Bscode = psR.bsCode
                dr.GroupIndex = psR.groupIndex
                dr.Group = psR.Group
                dr.GroupName = psR.groupName
                dr.Program = psR.Program
                dr.Theme = psR.Theme
                dr.Content = psR.Content
                dr.ContentRtf = psR.ContentRTF
                dr.Yscode = psR.ysCode
                dr.Ysmyung = psR.ysMyung
                dr.JyAuto = psR.jyAuto
                dr.Update = ""
                dr.UpdateUser = psR.inUser
                dr.DocDate = ""
                ' psR.docUser has not been assigned anywhere earlier in this loop, so the branch
                ' below depends on whatever the new record holds.
                dr.DocUser = psR.docUser

                ' Same signature choice as the header. The doctor case clears DocCert and the
                ' other case clears UpCert.
                If Trim(PJINCHAL) <> "" And Trim(dr.DocUser) <> "" Then
                    If EMRDocSignAuto IsNot Nothing Then dr.UpSign = System.Text.Encoding.UTF8.GetBytes(EMRDocSignAuto)
                    upSign = EMRDocSignAuto
                    dr.DocCert = ""
                Else
                    If EMRSignAuto IsNot Nothing Then dr.UpSign = System.Text.Encoding.UTF8.GetBytes(EMRSignAuto)
                    upSign = EMRSignAuto
                    dr.UpCert = ""
                End If
                dr.Auto = psR.Auto : dr.Dup = psR.Dup : dr.Etc1 = psR.Etc1
                If EMRSignAuto IsNot Nothing Then dr.Insign = System.Text.Encoding.UTF8.GetBytes(EMRSignAuto)
                psSign = EMRSignAuto
                ' The log kind depends only on whether the row already had a key.
                Dim kind As SaveLogKind = If(psR.Auto = 0, SaveLogKind.집단심리치료_개별_신규, SaveLogKind.집단심리치료_개별_수정)
                If psR.Auto > 0 Then
                    ' And binds tighter than Or. InjukRead runs when the loaded Etc1 is "1" and
                    ' this save is not "1", or when Etc1 is not "1" and the row has no jyAuto yet.
                    ' For example, Etc1 "0" with jyAuto 5 skips it.
                    If Me.pgR.Etc1 = "1" And SaveGubun <> "1" Or Me.pgR.Etc1 <> "1" And psR.jyAuto = 0 Then
                        Dim User As clsVarSetup.userRecord = gUsrR
                        ' The user passed to InjukRead carries the header's original inserter ID
                        ' when one is known.
                        If Me.pgR.inUser <> "" Then User.ID = Me.pgR.inUser
                        InjukRead(psR, gHyulcd, User, PJINCHAL, MyDup, True, SaveGubun, EMRSignAuto, EMRDocSignAuto)
                        ' An existing JyAuto is kept; only a 0 is replaced with the value psR
                        ' holds after InjukRead.
                        If dr.JyAuto = 0 Then dr.JyAuto = psR.jyAuto
                    End If

                    sSql = "UPDATE psysingletherapy SET " + vbCrLf + "        " +
                           "ps_pgauto = @Pgauto, " + vbCrLf + "        " +
                           "ps_saup = @Saup, " + vbCrLf + "        " +
                           "ps_jinchal = @Jinchal, " + vbCrLf + "        " +
                           "ps_ibymd = @Ibymd, " + vbCrLf + "        " +
                           "ps_bscode = @Bscode, " + vbCrLf + "        " +
                           "ps_groupindex = @Groupindex, " + vbCrLf + "        " +
                           "ps_group = @Group, " + vbCrLf + "        " +
                           "ps_groupname = @Groupname, " + vbCrLf + "        " +
                           "ps_program = @Program, " + vbCrLf + "        " +
                           "ps_theme = @Theme, " + vbCrLf + "        " +
                           "ps_content = @Content, " + vbCrLf + "        " +
                           "ps_contentrtf = @Contentrtf, " + vbCrLf + "        " +
                           "ps_yscode = @Yscode, " + vbCrLf + "        " +
                           "ps_ysmyung = @Ysmyung, "
                    ' ps_jyauto is rewritten only when SaveGubun is "0"; other modes leave the
                    ' stored value alone.
                    If SaveGubun = "0" Then
                        sSql = sSql + " ps_jyauto = @Jyauto, "
                    End If
                    sSql = sSql + " ps_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), " + vbCrLf + "        " +
                                  "ps_updateuser = @Updateuser, "
                    If Trim(PJINCHAL) <> "" And Trim(psR.docUser) <> "" Then
                        sSql = sSql + " ps_docdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), " + vbCrLf + "            " +
                                    "ps_docuser = @Docuser, " + vbCrLf + "            " +
                                    "ps_upsign = '" + SqlText(upSign) + "', " + vbCrLf + "            " +
                                    "ps_doccert = @Doccert, "
                    End If
                    sSql = sSql + " ps_upsign = '" + SqlText(upSign) + "', " + vbCrLf + "        " +
                                  "ps_upcert = @Upcert " + vbCrLf + "        " +
                                  "WHERE ps_auto = @Auto "

                    ' The update touches only content, placement, code and signature columns.
                    ' Gubun, chart, date and Dup of an existing row stay as stored.
                    DpExecute(myCon, sSql, dr, "cs2002")

                Else

                    ' InjukRead runs before the insert so that psR.jyAuto is available when
                    ' dr.JyAuto is set just below.
                    If SaveGubun <> "1" Then InjukRead(psR, gHyulcd, gUsrR, PJINCHAL, MyDup, True, SaveGubun, EMRSignAuto, EMRDocSignAuto)

                    ' The doctor date, user and signature are filled only when PJINCHAL is
                    ' nonblank; otherwise the doc signature literal is written as an empty string.
                    If Trim(PJINCHAL) <> "" Then
                        psR.docDate = ServerTimeSeek()
                        psR.docUser = gUsrR.ID
                        psR.docSign = EMRDocSignAuto
                        dr.DocDate = psR.docDate
                        dr.DocUser = gUsrR.ID
                        If EMRDocSignAuto IsNot Nothing Then dr.DocSign = System.Text.Encoding.UTF8.GetBytes(EMRDocSignAuto)
                        SignDocAuto = EMRDocSignAuto : dr.JyAuto = psR.jyAuto
                    Else
                        dr.JyAuto = psR.jyAuto
                        SignDocAuto = ""
                    End If

                    ' As in the header insert, the insert and doc signatures are embedded as
                    ' quoted literals and every other column comes from dr.
                    sSql = String.Format("REPLACE INTO psysingletherapy (ps_auto, ps_pgauto, ps_gubun, ps_cancel, ps_saup, ps_weibgu, ps_chart, ps_jinchal, " + vbCrLf + "                 " +
                               "ps_ymd, ps_dup, ps_stime, ps_etime, ps_suname, ps_ibymd, ps_sex, ps_age, ps_bscode, ps_groupindex, ps_group, ps_groupname, " + vbCrLf + "                 " +
                               "ps_program, ps_theme, ps_content, ps_contentrtf, ps_yscode, ps_ysmyung, ps_jyauto, ps_indate, ps_username, " + vbCrLf + "                 " +
                               "ps_update, ps_updateuser, ps_cadate, ps_canceluser, ps_etc1, ps_etc2, ps_etc3, ps_etc4, ps_etc5, ps_docdate, ps_docuser, " + vbCrLf + "                 " +
                               "ps_insign, ps_docsign, ps_upsign, ps_dcsign, ps_incert, ps_doccert, ps_upcert, ps_dccert, ps_etc6, ps_etc7, ps_etc8, ps_etc9, ps_etc10) " + vbCrLf + "                 " +
                               "VALUES (@Auto, @Pgauto, @Gubun, @Cancel, @Saup, @Weibgu, @Chart, @Jinchal, " + vbCrLf + "                 " +
                               "@Ymd, @Dup, @Stime, @Etime, @Suname, @Ibymd, @Sex, @Age, @Bscode, @Groupindex, @Group, @Groupname, " + vbCrLf + "                 " +
                               "@Program, @Theme, @Content, @Contentrtf, @Yscode, @Ysmyung, @Jyauto, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), @UserName, " + vbCrLf + "                 " +
                               "@Update, @Updateuser, @Cadate, @Canceluser, @Etc1, @Etc2, @Etc3, @Etc4, @Etc5, @Docdate, @Docuser, " + vbCrLf + "                 " +
                               "'{0}', '{1}', @Upsign, @Dcsign, @Incert, @Doccert, @Upcert, @Dccert, @Etc6, @Etc7, @Etc8, @Etc9, @Etc10) ", SqlText(psSign), SqlText(SignDocAuto))
                    DpExecute(myCon, sSql, dr, "cs2002")

                    ' The new row's key is found by matching the full set of identifying fields.
                    ' UpdateCert below needs this key.
                    psR.Auto = psAutoSeek(psR.pgAuto, psR.Gubun, psR.Saup, psR.Weibgu, psR.Chart, psR.Jinchal, psR.Ymd, psR.Dup)
                End If
                ' A certificate request is made for each row, keyed by chart and date, and ps_etc6
                ' is marked only when the request succeeds.
                If clsCert.RequestE(gUsrR, kind, ReqKind, New Cert.RequestKey(psR.Chart, psR.Ymd), Nothing, Nothing) Then
                    UpdateCert(psR.Auto)
                End If
                ' SaveGubun "1" skips nsDataSave, matching the skipped InjukRead for new rows.
                If SaveGubun <> "1" Then
                    nsDataSave(psR, pgR)
                End If
            Next
        End With

        ' This runs only after every row is written; an early validation return leaves Me.pgR and
        ' psyEdit as they were.
        psyEdit = False : psyGroupRecordClear(Me.pgR)
        Return True
    End Function

    ''' <summary>
    ''' Marks one per-patient row by setting ps_etc6 to '2'. The numeric key is formatted straight
    ''' into the statement, and it runs through My_EXECUTE against WSREC.DBDir.
    ''' </summary>
    Private Sub UpdateCert(psAuto As Long)
        Dim sSql As String
        sSql = String.Format(vbCrLf & "UPDATE psysingletherapy SET " + vbCrLf + "  " +
               "ps_etc6 = '2' " + vbCrLf +
               "WHERE ps_auto = {0} ", psAuto)
        My_EXECUTE(myCon, sSql, WSREC.DBDir)

    End Sub
End Class
