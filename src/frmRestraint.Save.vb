Imports ComPublic.RecordHelp
Imports ComPublic
Imports cspModComRecord
Imports cspVarSetup.clsVarSetup
Imports cspModCommon
Imports cspModComSpread
Imports FarPoint.Win.Spread
Imports cspModels
Imports cspModCommon.clsComm

Partial Public Class frmRestraint
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IRestraintListener

    ''' <summary>
    ''' Saves the restraint record on the form and its monitoring rows, then reloads the form. A
    ''' gubun of 0 inserts a new record, 1 rewrites the record selected in sprHistory, and any other
    ''' value skips both writes but still runs the closing steps and returns True. Both branches
    ''' fill the shared RR object from the controls, write it to table restraint, walk sprRecord's
    ''' rows into restraintmonitoring, and can add a billing entry through psySingleSave. The result
    ''' is False only when the input permission, the sign request or a field check fails, each with
    ''' a message shown.
    ''' </summary>
    Private Function Save(ByVal gubun As Integer) As Boolean

        Dim strSql As String
        Dim vUpdateAuto As Integer
        Dim vUpdateYmd As String
        Dim vUpdateTime As String

        Dim strComment As String = ""
        Dim MaxAuto As Integer

        Dim strWrYmd As String
        ' strWrYmd is the write date as yyyyMMdd. It is passed both to the sign request and to
        ' EMRSignRead1.
        strWrYmd = Format(dtpWrYmd.Value, "yyyyMMdd")

        ' The permission check comes first. Any trimmed value of mUsrR.aInsert other than "1"
        ' stops the save before any signing or database work.
        If Trim(mUsrR.aInsert) <> "1" Then
            modCommon.Msg(mUsrR.Name + "님은 `입력`권한이 없습니다.!!" + vbCrLf + vbCrLf +
                          "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        ' Setup240 is compared without regard to case. The sign request runs before the field
        ' checks below, so a user can finish signing and still be stopped by a missing field.
        If UCase(WSREC.Setup240) = "Y" Then
            Dim signResult = ""
            Dim jsonRes = ""
            ' With EMRSign 1 the user must sign through clsSign.Request, and a False result aborts
            ' the save. On success jsonRes becomes EMRSignAuto, which is later handed to
            ' InjukRead, and EMRSignImage is loaded as the writer signature for new monitoring
            ' rows. Other values of EMRSign leave both fields as they were.
            Select Case EMRSign
                Case 1
                    Dim otherSign As Boolean = clsSign.Request(mUsrR, strWrYmd, "격리강박기록지", signResult, jsonRes, "", "0")
                    If otherSign = False Then
                        modCommon.Msg("사인을 하셔야 저장 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                        Return False
                    Else
                        EMRSignAuto = jsonRes
                        EMRSignImage = modPsyTheraphy.EMRSignRead1(EMRSignAuto, strWrYmd)
                    End If

                Case 2
                    Val(EMRSignAuto)

                Case Else
            End Select
        End If

        ' The field checks run in order and stop at the first failure, so only one message appears
        ' per attempt. Where a control is named, focus moves to it.
        If txtChart.Text = "" Or txtSuname.Text = "" Then
            modCommon.Msg("환자를 선택해 주세요!!", MessageBoxButtons.OK, 1, "")
            Return False
        ElseIf txtDiagnosis.Text = "" Then
            modCommon.Msg("진단명을 입력해 주세요!!", MessageBoxButtons.OK, 1, "")
            txtDiagnosis.Focus()
            Return False
        ElseIf dtpEfYmd.Value = #12:00:00 AM# Or dtpEfTime.Value = #12:00:00 AM# Then
            modCommon.Msg("시행일시와 시행시간을 모두 적어주십시오!!", MessageBoxButtons.OK, 1, "")
            Return False
        ElseIf txtEfindicator.Text = "" Then
            modCommon.Msg("시행 지시자를 입력해 주세요!!", MessageBoxButtons.OK, 1, "")
            txtEfindicator.Focus()
            Return False
        ElseIf txtEfperformer.Text = "" Then
            modCommon.Msg("시행 수행자를 입력해 주세요!!", MessageBoxButtons.OK, 1, "")
            txtEfperformer.Focus()
            Return False
        ElseIf chk_kind01.Checked = False And
         chk_kind02.Checked = False And
         chk_kind03.Checked = False Then
            ' At least one of chk_kind01 to chk_kind03 must be checked. RRfield1 below depends on
            ' this to get a value.
            modCommon.Msg("제한의 종류를 선택해 주세요!!", MessageBoxButtons.OK, 1, "")
            chk_kind01.Focus()
            Return False
        ElseIf chk_Reason01.Checked = False And chk_Reason02.Checked = False And chk_Reason03.Checked = False And
                chk_Reason04.Checked = False And chk_Reason05.Checked = False And chk_Reason06.Checked = False And
                chk_Reason07.Checked = False Then
            ' At least one of the seven reason boxes must be checked before anything is written.
            modCommon.Msg("격리강박이 필요한 이유를 체크해 주세요!!", MessageBoxButtons.OK, 1, "")
            chk_Reason01.Focus()
            Return False
        ElseIf chk_kind02_01.Checked = True AndAlso (chk_kind02_01_A.Checked = False And
         chk_kind02_01_B.Checked = False And
         chk_kind02_01_C.Checked = False And
         chk_kind02_01_D.Checked = False And
         chk_kind02_01_E.Checked = False) Then
            ' The A to E points are required only when chk_kind02_01 is checked. When it is
            ' unchecked, RRfield4 may end up as an empty string.
            modCommon.Msg("억제대의 포인트를 체크해 주세요!!", MessageBoxButtons.OK, 1, "")
            chk_kind02_01_A.Focus()
            Return False
        End If

        ' This is the new-record path. RR.Ymd and RR.Time, together with chart, yuhyung, jinchal
        ' and ibymd, are also the key used after the insert to find rr_auto, so they must stay
        ' identical between the insert and the SELECT.
        If gubun = 0 Then
            RR.Ymd = Format(dtpWrYmd.Value, "yyyyMMdd")
            ' The write time keeps seconds (HHmmss) while efTime and releaseTime use HHmm. For
            ' example, 14:05:09 gives "140509" here and "1405" there.
            RR.Time = Format(dtpWrTime.Value, "HHmmss")
            If chkExtension.Checked = True Then
                RR.Extension = 1
            Else
                RR.Extension = 0
            End If
            ' txtbscode goes into RRetc1, which is written to rr_etc1 and later becomes
            ' pResult.bsCode.
            RR.Yuhyung = txtyuhyung.Text
            RR.Jinchal = txtjinchal.Text
            RR.RRetc1 = txtbscode.Text
            RR.SuName = txtSuname.Text
            RR.Ibymd = txtibymd.Text
            RR.Chart = txtChart.Text
            RR.Sex = txtSex.Text
            RR.Age = txtAge.Text
            ' Diagnosis and the indicator, performer and participant names pass through
            ' modCommon.SqlString once, here, and are concatenated into the SQL unchanged. Chart,
            ' SuName, Sex, Age, Yuhyung, Jinchal and Ibymd pass through it only when the SQL is
            ' built.
            RR.Diagnosis = modCommon.SqlString(txtDiagnosis.Text)
            RR.efYmd = Format(dtpEfYmd.Value, "yyyyMMdd")
            RR.efTime = Format(dtpEfTime.Value, "HHmm")
            RR.efindicator = modCommon.SqlString(txtEfindicator.Text)
            RR.efperformer = modCommon.SqlString(txtEfperformer.Text)
            RR.efparticipant1 = modCommon.SqlString(txtEfpp1.Text)
            RR.efparticipant2 = modCommon.SqlString(txtEfpp2.Text)

            ' Each signature picture is copied into a new Bitmap, encoded as PNG bytes, and the
            ' copy is disposed before Blob_To_Str converts the bytes. That text goes into the SQL
            ' without surrounding quotes, so the fallback "''" is itself a complete empty SQL
            ' string literal. The byte array is also kept on RR.
            If Not pb_efisign.Image Is Nothing Then
                Dim bmp As New Bitmap(pb_efisign.Image)
                RR.efiSignByte = ImageToBytes(bmp, System.Drawing.Imaging.ImageFormat.Png)
                bmp.Dispose()
                RR.efiSign = modCommon.Blob_To_Str(RR.efiSignByte)
            Else
                RR.efiSign = "''"
            End If

            If Not pb_efpSign.Image Is Nothing Then
                Dim bmp As New Bitmap(pb_efpSign.Image)
                RR.efpSignByte = ImageToBytes(bmp, System.Drawing.Imaging.ImageFormat.Png)
                bmp.Dispose()
                RR.efpSign = modCommon.Blob_To_Str(RR.efpSignByte)
            Else
                RR.efpSign = "''"
            End If

            ' Release date and time are optional. If either picker's displayed text is not a valid
            ' date, both are stored as empty strings instead of formatted values.
            Dim strreleaseymd = dtpRlYmd.Text
            Dim strreleasetime = dtpRlTime.Text
            If IsDate(strreleaseymd) = False Or IsDate(strreleasetime) = False Then
                RR.releaseYmd = ""
                RR.releaseTime = ""
            Else
                RR.releaseYmd = Format(dtpRlYmd.Value, "yyyyMMdd")
                RR.releaseTime = Format(dtpRlTime.Value, "HHmm")
            End If
            ' The release names go through SqlString here, like the other names above, and are not
            ' escaped again when the SQL is built.
            RR.rlindicator = modCommon.SqlString(txtRlindicator.Text)
            RR.rlperformer = modCommon.SqlString(txtRlperformer.Text)
            RR.rlparticipant1 = modCommon.SqlString(txtRlpp1.Text)
            RR.rlparticipant2 = modCommon.SqlString(txtRlpp2.Text)

            If Not pb_RliSign.Image Is Nothing Then
                Dim bmp As New Bitmap(pb_RliSign.Image)
                RR.rliSignByte = ImageToBytes(bmp, System.Drawing.Imaging.ImageFormat.Png)
                bmp.Dispose()
                RR.rliSign = modCommon.Blob_To_Str(RR.rliSignByte)
            Else
                RR.rliSign = "''"
            End If
            If Not pb_RlpSign.Image Is Nothing Then
                Dim bmp As New Bitmap(pb_RlpSign.Image)
                RR.rlpSignByte = ImageToBytes(bmp, System.Drawing.Imaging.ImageFormat.Png)
                bmp.Dispose()
                RR.rlpSign = modCommon.Blob_To_Str(RR.rlpSignByte)
            Else
                RR.rlpSign = "''"
            End If

            ' RRfield1 takes the first checked box in the order kind01, kind02, kind03, giving
            ' "1", "2" or "3". If several are checked, the lowest one wins.
            If chk_kind01.Checked Then
                RR.RRfield1 = "1"
            ElseIf chk_kind02.Checked Then
                RR.RRfield1 = "2"
            ElseIf chk_kind03.Checked Then
                RR.RRfield1 = "3"
            End If

            ' Each single option box maps to "1" when checked and "0" otherwise.
            If chk_kind01_01.Checked Then
                RR.RRfield2 = "1"
            Else
                RR.RRfield2 = "0"
            End If

            If chk_kind02_01.Checked Then
                RR.RRfield3 = "1"
            Else
                RR.RRfield3 = "0"
            End If
            ' RRfield4 records one restraint point as "1" to "5" for A to E, taking the first
            ' checked box in that order. If none is checked it is an empty string.
            If chk_kind02_01_A.Checked Then
                RR.RRfield4 = "1"
            ElseIf chk_kind02_01_B.Checked Then
                RR.RRfield4 = "2"
            ElseIf chk_kind02_01_C.Checked Then
                RR.RRfield4 = "3"
            ElseIf chk_kind02_01_D.Checked Then
                RR.RRfield4 = "4"
            ElseIf chk_kind02_01_E.Checked Then
                RR.RRfield4 = "5"
            Else
                RR.RRfield4 = ""
            End If
            ' RRfield5 holds the free text next to option E, whether or not E is checked.
            RR.RRfield5 = modCommon.SqlString(txt_kind02_01_EText.Text)

            If chk_kind02_02.Checked Then
                RR.RRfield6 = "1"
            Else
                RR.RRfield6 = "0"
            End If
            If chk_kind02_03.Checked Then
                RR.RRfield7 = "1"
            Else
                RR.RRfield7 = "0"
            End If
            If chk_kind02_04.Checked Then
                RR.RRfield8 = "1"
            Else
                RR.RRfield8 = "0"
            End If

            If chk_Reason01.Checked Then
                RR.RRfield9 = "1"
            Else
                RR.RRfield9 = "0"
            End If
            If chk_Reason02.Checked Then
                RR.RRfield10 = "1"
            Else
                RR.RRfield10 = "0"
            End If
            If chk_Reason03.Checked Then
                RR.RRfield11 = "1"
            Else
                RR.RRfield11 = "0"
            End If
            If chk_Reason04.Checked Then
                RR.RRfield12 = "1"
            Else
                RR.RRfield12 = "0"
            End If
            If chk_Reason05.Checked Then
                RR.RRfield13 = "1"
            Else
                RR.RRfield13 = "0"
            End If
            ' Reason boxes 01 to 05 map in order to RRfield9 through RRfield13. chk_Reason07 fills
            ' RRfield17 and chk_Reason06 fills RRfield14, so keep this pairing when changing
            ' columns.
            If chk_Reason07.Checked Then
                RR.RRfield17 = "1"
            Else
                RR.RRfield17 = "0"
            End If
            If chk_Reason06.Checked Then
                RR.RRfield14 = "1"
            Else
                RR.RRfield14 = "0"
            End If

            ' The two free-text reasons go into RRfield15 and RRfield16.
            RR.RRfield15 = modCommon.SqlString(Rtb_detailReason.Text)
            RR.RRfield16 = modCommon.SqlString(Rtb_ExtReason.Text)

            ' This is MySQL REPLACE INTO with an explicit column list. The values below must stay
            ' in exactly this column order, because they are matched by position only.
            strSql = " REPLACE INTO restraint ("
            strSql = strSql & " rr_auto, rr_chart, rr_suname, rr_sex, rr_age, rr_weibgu, rr_yuhyung, rr_jinchal, rr_ibymd, rr_ymd, rr_time, "
            strSql = strSql & " rr_efYmd, rr_efTime, rr_efindicator, rr_efiSign, rr_efperformer, rr_efpSign, rr_efparticipant1, rr_efppSign1, rr_efparticipant2, rr_efppSign2, "
            strSql = strSql & " rr_releaseYmd, rr_releaseTime, rr_rlindicator, rr_rliSign, rr_rlperformer, rr_rlpSign, rr_rlparticipant1, rr_rlppSign1, rr_rlparticipant2, rr_rlppSign2, "
            strSql = strSql & " rr_Extension, rr_Diagnosis, "
            strSql = strSql & " rr_field1, rr_field2, rr_field3, rr_field4, rr_field5, rr_field6, rr_field7, rr_field8, rr_field9, rr_field10, "
            strSql = strSql & " rr_field11, rr_field12, rr_field13, rr_field14, rr_field15, rr_field16, rr_field17, rr_field18, "
            strSql = strSql & " rr_dc, rr_dcuser, rr_dcdate, "
            strSql = strSql & " rr_etc1, rr_etc2, rr_etc3, rr_etc4, rr_etc5 ) VALUES ( "
            ' rr_auto is sent as '', so the form does not supply the key and it is looked up
            ' afterwards. rr_weibgu is fixed at '1'.
            strSql = strSql & " '', '" & modCommon.SqlString(RR.Chart) & "', '" & modCommon.SqlString(RR.SuName) & "', '" & modCommon.SqlString(RR.Sex) & "', '" & modCommon.SqlString(RR.Age) & "', '1', '" & modCommon.SqlString(RR.Yuhyung) & "', '" & modCommon.SqlString(RR.Jinchal) & "', '" & modCommon.SqlString(RR.Ibymd) & "', '" & RR.Ymd & "', '" & RR.Time & "', "
            ' rr_efppSign1, rr_efppSign2 and the matching release columns are left empty. Only the
            ' indicator and performer signatures are written.
            strSql = strSql & " '" & RR.efYmd & "', '" & RR.efTime & "', '" & RR.efindicator & "', " & RR.efiSign & ", '" & RR.efperformer & "', " & RR.efpSign & ", '" & RR.efparticipant1 & "', '', '" & RR.efparticipant2 & "', '', "
            strSql = strSql & " '" & RR.releaseYmd & "', '" & RR.releaseTime & "', '" & RR.rlindicator & "', " & RR.rliSign & ", '" & RR.rlperformer & "', " & RR.rlpSign & ", '" & RR.rlparticipant1 & "', '', '" & RR.rlparticipant2 & "', '', "
            strSql = strSql & " '" & RR.Extension & "', '" & RR.Diagnosis & "', "
            strSql = strSql & " '" & RR.RRfield1 & "', '" & RR.RRfield2 & "', '" & RR.RRfield3 & "', '" & RR.RRfield4 & "', '" & RR.RRfield5 & "', '" & RR.RRfield6 & "', '" & RR.RRfield7 & "', '" & RR.RRfield8 & "', '" & RR.RRfield9 & "', '" & RR.RRfield10 & "', "
            strSql = strSql & " '" & RR.RRfield11 & "', '" & RR.RRfield12 & "', '" & RR.RRfield13 & "', '" & RR.RRfield14 & "', '" & RR.RRfield15 & "', '" & RR.RRfield16 & "', '" & RR.RRfield17 & "', '', "
            ' rr_field18 is empty, rr_dc starts at '0' with no delete user or date, and rr_etc1
            ' (bscode) is the only etc column filled.
            strSql = strSql & " '0', '', '', "
            strSql = strSql & " '" & modCommon.SqlString(RR.RRetc1) & "', '', '', '', '' ) "
            ' My_EXECUTE is called here without the MaxAuto argument, so the restraint row's key
            ' comes from the SELECT below rather than from this call.
            modCommon.My_EXECUTE(myCon, strSql, WSREC.DBDir)

            strSql = Nothing

            ' Finds the row just written by its identifying columns plus rr_ymd and rr_time,
            ' skipping rows whose rr_dc is '1'. If nothing matches, no monitoring rows or billing
            ' entry are written, but the method still reloads the form and returns True.
            strSql = " SELECT rr_auto FROM restraint WHERE rr_chart = '" & modCommon.SqlString(RR.Chart) & "' AND rr_yuhyung = '" & modCommon.SqlString(RR.Yuhyung) & "' AND rr_jinchal = '" & modCommon.SqlString(RR.Jinchal) & "' AND rr_ibymd = '" & modCommon.SqlString(RR.Ibymd) & "' "
            strSql &= " AND rr_ymd = '" & RR.Ymd & "' AND rr_time = '" & RR.Time & "' AND rr_dc <> '1' "
            Dim dt = My_SELECT(modCommon.myCon, strSql, WSREC.DBDir)

            If dt.Rows.Count <> 0 Then
                ' Only the first matching row is used. Its rr_auto becomes rrm_rrAuto on every
                ' monitoring row and later pResult.Etc2.
                RR.Auto = dt.Rows(0).Item("rr_auto")


                With sprRecord.Sheets(0)

                    ' Walks sprRecord from row 0 to the last row with data. The loop ends at the
                    ' first row whose 시간 cell is blank, so on this path rows after such a gap are
                    ' not saved.
                    For i As Integer = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                        ' A blank 날짜 cell keeps RRMwrYmd from the previous row. On the first row
                        ' it keeps whatever RR already held.
                        If Trim(.Cells(i, .Columns("날짜").Index).Value & "") <> "" Then
                            RR.RRMwrYmd = Format(DateTime.Parse(.Cells(i, .Columns("날짜").Index).Value).Date, "yyyyMMdd")
                        End If
                        If Trim(.Cells(i, .Columns("시간").Index).Value & "") = "" Then
                            Exit For
                        End If
                        ' Builds HHmm from the parsed 시간 cell by joining hour and minute as
                        ' numbers and then padding. At 9:05, Minute < 10 gives "9" & "0" & "5" =
                        ' "905"; that is three characters with an hour under 10, so the last
                        ' branch makes "0905". At 9:30 the result is "930", then "0930". At 14:05
                        ' it is "1405" with no padding, and at 0:00 it is "000", then "0000".
                        If DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Minute < 10 Then
                            RR.RRMwrTime = DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Hour & "0" & DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Minute
                        Else
                            RR.RRMwrTime = DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Hour & DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Minute
                        End If

                        If DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Hour >= 10 And Len(RR.RRMwrTime) = 3 Then
                            RR.RRMwrTime = RR.RRMwrTime & "0"
                        ElseIf DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Hour < 10 And Len(RR.RRMwrTime) = 2 Then
                            RR.RRMwrTime = "0" & RR.RRMwrTime & "0"
                        ElseIf DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Hour < 10 And Len(RR.RRMwrTime) = 3 Then
                            RR.RRMwrTime = "0" & RR.RRMwrTime
                        End If
                        ' The 사유 text goes through SqlString here. That processed text is also
                        ' what nsAdd receives.
                        RR.RRMSayu = modCommon.SqlString(.Cells(i, .Columns("사유").Index).Value)
                        RR.RRMWriter = .Cells(i, .Columns("담당").Index).Value

                        ' A writer signature is attached only when Setup30 is "N", or when Setup30
                        ' and Setup240 are both "Y". On this path the image is EMRSignImage from
                        ' the sign request, so every row gets that same signature. Otherwise the
                        ' column gets the empty literal "''".
                        If WSREC.Setup30 = "N" Or (WSREC.Setup30 = "Y" And WSREC.Setup240 = "Y") Then
                            If Not EMRSignImage Is Nothing Then
                                Dim bmp As New Bitmap(EMRSignImage)
                                RR.RRMWriterByte = ImageToBytes(bmp, System.Drawing.Imaging.ImageFormat.Png)
                                bmp.Dispose()
                                strComment = modCommon.Blob_To_Str(RR.RRMWriterByte)
                                RR.RRMWriterSign = strComment
                            Else
                                RR.RRMWriterSign = "''"
                            End If
                        Else
                            RR.RRMWriterSign = "''"
                        End If
                        ' RRetc2 is cleared on this path, so the pResult.Etc1 set after the loop
                        ' becomes Val("") = 0.
                        RR.RRetc2 = ""

                        '2020-08-04
                        If .CellX(i, "입력구분").Value = "1 간호문제" Then
                            ' RRetc3 is "1" only when 입력구분 is exactly "1 간호문제"; any other text
                            ' gives "2". It is written to rrm_etc3.
                            RR.RRetc3 = "1"
                        Else
                            RR.RRetc3 = "2"
                        End If

                        ' Each row becomes a new restraintmonitoring row. It carries rrm_auto '',
                        ' the parent key in rrm_rrAuto, and the parent's identifying columns with
                        ' RR.Ymd and RR.Time. It also holds the row's time, reason, writer and
                        ' signature, rrm_dc '0', the row date in rrm_etc1, an empty rrm_etc2 and
                        ' RRetc3 in rrm_etc3.
                        strSql = " REPLACE INTO restraintmonitoring ( "
                        strSql = strSql & " rrm_auto, rrm_rrAuto, rrm_chart, rrm_sex, rrm_age, rrm_weibgu, rrm_yuhyung, rrm_jinchal, rrm_ibymd, rrm_ymd, rrm_time, "
                        strSql = strSql & " rrm_wrtime, rrm_sayu, rrm_writer, rrm_writersign, "
                        strSql = strSql & " rrm_dc, rrm_dcuser, rrm_dcdate, "
                        strSql = strSql & " rrm_etc1, rrm_etc2, rrm_etc3, rrm_etc4, rrm_etc5 ) VALUES ( "
                        strSql = strSql & " '', '" & RR.Auto & "', '" & modCommon.SqlString(RR.Chart) & "', '" & modCommon.SqlString(RR.Sex) & "', '" & modCommon.SqlString(RR.Age) & "', '1', '" & modCommon.SqlString(RR.Yuhyung) & "', '" & modCommon.SqlString(RR.Jinchal) & "', '" & modCommon.SqlString(RR.Ibymd) & "', '" & RR.Ymd & "', '" & RR.Time & "', "
                        strSql = strSql & " '" & RR.RRMwrTime & "', '" & RR.RRMSayu & "', '" & modCommon.SqlString(RR.RRMWriter) & "', " & RR.RRMWriterSign & ", "
                        strSql = strSql & " '0', '', '', "
                        strSql = strSql & String.Format(" '{0}', '', '{1}', '', '' ) ", RR.RRMwrYmd, RR.RRetc3)
                        ' MaxAuto is passed to My_EXECUTE and read back below as RRMAuto. nsAdd
                        ' therefore works with the value that this call leaves in MaxAuto.
                        modCommon.My_EXECUTE(myCon, strSql, WSREC.DBDir, MaxAuto)

                        ' The row is copied to the nursing record through nsAdd only when Setup192
                        ' does not begin with "Y" (any case) and BaseListR.정신과.모니터링간호기록전송 is set.
                        ' The target is "1" when 입력구분 begins with "1", otherwise "2". This test
                        ' looks at the first character only, while RRetc3 above needs the whole
                        ' text "1 간호문제".
                        If UCase(Strings.Left(WSREC.Setup192, 1)) <> "Y" Then
                            If BaseListR.정신과.모니터링간호기록전송 Then
                                RR.RRMAuto = MaxAuto
                                Dim targetRecordTable As String
                                If Strings.Left(.CellX(i, "입력구분").Value, 1) = "1" Then
                                    targetRecordTable = "1"
                                Else
                                    targetRecordTable = "2"
                                End If
                                nsAdd(RR, RR.RRMSayu, RR.RRMwrTime, targetRecordTable)
                            End If
                        End If

                    Next
                    ' With chkSugaBool checked, one billing entry with ysCode "NN100" is built
                    ' from RR after all rows are written. It is saved as new, with Auto 0 and mode
                    ' "0". Etc2 links it to the restraint key.
                    If chkSugaBool.Checked = True Then

                        Dim pResult As New psySingleRecord

                        pResult.Ibymd = RR.Ibymd
                        pResult.bsCode = RR.RRetc1
                        pResult.Ymd = RR.Ymd
                        pResult.Chart = RR.Chart
                        pResult.Weibgu = "1"
                        pResult.Jinchal = RR.Jinchal
                        pResult.Suname = RR.SuName
                        pResult.Sex = RR.Sex
                        ' Saup is "01" when JinchalKwamokSeek returns a value below 80 and "02"
                        ' otherwise. For example, 45 gives "01" and 80 gives "02".
                        pResult.Saup = If(modDataSeek.JinchalKwamokSeek(RR.Jinchal, RR.Ymd) < 80, "01", "02")
                        pResult.Yuhyung = RR.Yuhyung '수진에서 가져오면 됨
                        pResult.ysCode = "NN100"
                        pResult.Auto = 0
                        pResult.Etc1 = Val(RR.RRetc2)
                        pResult.Etc2 = RR.Auto
                        ' GonghyuCheck's result for the write date and EMRSignAuto are passed to
                        ' InjukRead, which fills the rest of pResult before psySingleSave.
                        Dim strGonghyu As String = modPsyTheraphy.GonghyuCheck(pResult.Ymd)
                        modPsyTheraphy.InjukRead(pResult, strGonghyu, mUsrR, PJinchal, False, True, "0", EMRSignAuto, Nothing)
                        psySingleSave(pResult, "0")
                    End If
                End With

            End If
        ElseIf gubun = 1 Then
            ' This is the update path. The write date for the child rows and the certification
            ' request still comes from dtpWrYmd.
            RR.Ymd = Format(dtpWrYmd.Value, "yyyyMMdd")
            RR.Time = Format(dtpWrTime.Value, "HHmmss")
            ' The record key and original write date come from sprHistory's active row, which must
            ' be the record being edited. 작성날짜 with dashes removed turns yyyy-MM-dd into yyyyMMdd.
            ' rr_time takes the new dtpWrTime, while rr_ymd keeps the original date.
            With sprHistory.Sheets(0)
                vUpdateAuto = .Cells(.ActiveRowIndex, .Columns("auto").Index).Value
                vUpdateYmd = Replace(.Cells(.ActiveRowIndex, .Columns("작성날짜").Index).Value, "-", "")
                vUpdateTime = RR.Time
            End With
            ' Fields are filled exactly as in the new-record path. A change to one branch's
            ' mapping must also be made in the other.
            If chkExtension.Checked = True Then
                RR.Extension = 1
            Else
                RR.Extension = 0
            End If
            RR.Yuhyung = txtyuhyung.Text
            RR.Jinchal = txtjinchal.Text
            RR.RRetc1 = txtbscode.Text
            RR.Ibymd = txtibymd.Text
            RR.Chart = txtChart.Text
            RR.SuName = txtSuname.Text
            RR.Sex = txtSex.Text
            RR.Age = txtAge.Text
            RR.Diagnosis = modCommon.SqlString(txtDiagnosis.Text)
            RR.efYmd = Format(dtpEfYmd.Value, "yyyyMMdd")
            RR.efTime = Format(dtpEfTime.Value, "HHmm")
            RR.efindicator = modCommon.SqlString(txtEfindicator.Text)
            RR.efperformer = modCommon.SqlString(txtEfperformer.Text)
            RR.efparticipant1 = modCommon.SqlString(txtEfpp1.Text)
            RR.efparticipant2 = modCommon.SqlString(txtEfpp2.Text)

            If Not pb_efisign.Image Is Nothing Then
                Dim bmp As New Bitmap(pb_efisign.Image)
                RR.efiSignByte = ImageToBytes(bmp, System.Drawing.Imaging.ImageFormat.Png)
                bmp.Dispose()
                RR.efiSign = modCommon.Blob_To_Str(RR.efiSignByte)
            Else
                RR.efiSign = "''"
            End If

            If Not pb_efpSign.Image Is Nothing Then
                Dim bmp As New Bitmap(pb_efpSign.Image)
                RR.efpSignByte = ImageToBytes(bmp, System.Drawing.Imaging.ImageFormat.Png)
                bmp.Dispose()
                RR.efpSign = modCommon.Blob_To_Str(RR.efpSignByte)
            Else
                RR.efpSign = "''"
            End If

            Dim strreleaseymd = dtpRlYmd.Text
            Dim strreleasetime = dtpRlTime.Text
            If IsDate(strreleaseymd) = False Or IsDate(strreleasetime) = False Then
                RR.releaseYmd = ""
                RR.releaseTime = ""
            Else
                RR.releaseYmd = Format(dtpRlYmd.Value, "yyyyMMdd")
                RR.releaseTime = Format(dtpRlTime.Value, "HHmm")
            End If
            RR.rlindicator = modCommon.SqlString(txtRlindicator.Text)
            RR.rlperformer = modCommon.SqlString(txtRlperformer.Text)
            RR.rlparticipant1 = modCommon.SqlString(txtRlpp1.Text)
            RR.rlparticipant2 = modCommon.SqlString(txtRlpp2.Text)

            If Not pb_RliSign.Image Is Nothing Then
                Dim bmp As New Bitmap(pb_RliSign.Image)
                RR.rliSignByte = ImageToBytes(bmp, System.Drawing.Imaging.ImageFormat.Png)
                bmp.Dispose()
                RR.rliSign = modCommon.Blob_To_Str(RR.rliSignByte)
            Else
                RR.rliSign = "''"
            End If
            If Not pb_RlpSign.Image Is Nothing Then
                Dim bmp As New Bitmap(pb_RlpSign.Image)
                RR.rlpSignByte = ImageToBytes(bmp, System.Drawing.Imaging.ImageFormat.Png)
                bmp.Dispose()
                RR.rlpSign = modCommon.Blob_To_Str(RR.rlpSignByte)
            Else
                RR.rlpSign = "''"
            End If
            If chk_kind01.Checked Then
                RR.RRfield1 = "1"
            ElseIf chk_kind02.Checked Then
                RR.RRfield1 = "2"
            ElseIf chk_kind03.Checked Then
                RR.RRfield1 = "3"
            End If

            If chk_kind01_01.Checked Then
                RR.RRfield2 = "1"
            Else
                RR.RRfield2 = "0"
            End If

            If chk_kind02_01.Checked Then
                RR.RRfield3 = "1"
            Else
                RR.RRfield3 = "0"
            End If
            If chk_kind02_01_A.Checked Then
                RR.RRfield4 = "1"
            ElseIf chk_kind02_01_B.Checked Then
                RR.RRfield4 = "2"
            ElseIf chk_kind02_01_C.Checked Then
                RR.RRfield4 = "3"
            ElseIf chk_kind02_01_D.Checked Then
                RR.RRfield4 = "4"
            ElseIf chk_kind02_01_E.Checked Then
                RR.RRfield4 = "5"
            Else
                RR.RRfield4 = ""
            End If
            RR.RRfield5 = modCommon.SqlString(txt_kind02_01_EText.Text)

            If chk_kind02_02.Checked Then
                RR.RRfield6 = "1"
            Else
                RR.RRfield6 = "0"
            End If
            If chk_kind02_03.Checked Then
                RR.RRfield7 = "1"
            Else
                RR.RRfield7 = "0"
            End If
            If chk_kind02_04.Checked Then
                RR.RRfield8 = "1"
            Else
                RR.RRfield8 = "0"
            End If

            If chk_Reason01.Checked Then
                RR.RRfield9 = "1"
            Else
                RR.RRfield9 = "0"
            End If
            If chk_Reason02.Checked Then
                RR.RRfield10 = "1"
            Else
                RR.RRfield10 = "0"
            End If
            If chk_Reason03.Checked Then
                RR.RRfield11 = "1"
            Else
                RR.RRfield11 = "0"
            End If
            If chk_Reason04.Checked Then
                RR.RRfield12 = "1"
            Else
                RR.RRfield12 = "0"
            End If
            If chk_Reason05.Checked Then
                RR.RRfield13 = "1"
            Else
                RR.RRfield13 = "0"
            End If
            If chk_Reason07.Checked Then
                RR.RRfield17 = "1"
            Else
                RR.RRfield17 = "0"
            End If
            If chk_Reason06.Checked Then
                RR.RRfield14 = "1"
            Else
                RR.RRfield14 = "0"
            End If

            RR.RRfield15 = modCommon.SqlString(Rtb_detailReason.Text)
            RR.RRfield16 = modCommon.SqlString(Rtb_ExtReason.Text)

            ' Uses the same column list and order as the insert above. The differences are that
            ' rr_auto is vUpdateAuto, rr_ymd is the original write date and rr_time is the new
            ' time.
            strSql = " REPLACE INTO restraint ("
            strSql = strSql & " rr_auto, rr_chart, rr_suname, rr_sex, rr_age, rr_weibgu, rr_yuhyung, rr_jinchal, rr_ibymd, rr_ymd, rr_time, "
            strSql = strSql & " rr_efYmd, rr_efTime, rr_efindicator, rr_efiSign, rr_efperformer, rr_efpSign, rr_efparticipant1, rr_efppSign1, rr_efparticipant2, rr_efppSign2, "
            strSql = strSql & " rr_releaseYmd, rr_releaseTime, rr_rlindicator, rr_rliSign, rr_rlperformer, rr_rlpSign, rr_rlparticipant1, rr_rlppSign1, rr_rlparticipant2, rr_rlppSign2, "
            strSql = strSql & " rr_Extension, rr_Diagnosis, "
            strSql = strSql & " rr_field1, rr_field2, rr_field3, rr_field4, rr_field5, rr_field6, rr_field7, rr_field8, rr_field9, rr_field10, "
            strSql = strSql & " rr_field11, rr_field12, rr_field13, rr_field14, rr_field15, rr_field16, rr_field17, rr_field18, "
            strSql = strSql & " rr_dc, rr_dcuser, rr_dcdate, "
            strSql = strSql & " rr_etc1, rr_etc2, rr_etc3, rr_etc4, rr_etc5 ) VALUES ( "
            ' Because the existing key is supplied, REPLACE writes over the edited record instead
            ' of adding another one.
            strSql = strSql & " '" & vUpdateAuto & "', '" & modCommon.SqlString(RR.Chart) & "', '" & modCommon.SqlString(RR.SuName) & "', '" & modCommon.SqlString(RR.Sex) & "', '" & modCommon.SqlString(RR.Age) & "', '1', '" & modCommon.SqlString(RR.Yuhyung) & "', '" & modCommon.SqlString(RR.Jinchal) & "', '" & modCommon.SqlString(RR.Ibymd) & "', '" & modCommon.SqlString(vUpdateYmd) & "', '" & vUpdateTime & "', "
            strSql = strSql & " '" & RR.efYmd & "', '" & RR.efTime & "', '" & RR.efindicator & "', " & RR.efiSign & ", '" & RR.efperformer & "', " & RR.efpSign & ", '" & RR.efparticipant1 & "', '', '" & RR.efparticipant2 & "', '', "
            strSql = strSql & " '" & RR.releaseYmd & "', '" & RR.releaseTime & "', '" & RR.rlindicator & "', " & RR.rliSign & ", '" & RR.rlperformer & "', " & RR.rlpSign & ", '" & RR.rlparticipant1 & "', '', '" & RR.rlparticipant2 & "', '', "
            strSql = strSql & " '" & RR.Extension & "', '" & RR.Diagnosis & "', "
            strSql = strSql & " '" & RR.RRfield1 & "', '" & RR.RRfield2 & "', '" & RR.RRfield3 & "', '" & RR.RRfield4 & "', '" & RR.RRfield5 & "', '" & RR.RRfield6 & "', '" & RR.RRfield7 & "', '" & RR.RRfield8 & "', '" & RR.RRfield9 & "', '" & RR.RRfield10 & "', "
            strSql = strSql & " '" & RR.RRfield11 & "', '" & RR.RRfield12 & "', '" & RR.RRfield13 & "', '" & RR.RRfield14 & "', '" & RR.RRfield15 & "', '" & RR.RRfield16 & "', '" & RR.RRfield17 & "', '', "
            strSql = strSql & " '0', '', '', "
            strSql = strSql & " '" & modCommon.SqlString(RR.RRetc1) & "', '', '', '', '' ) "
            modCommon.My_EXECUTE(myCon, strSql, WSREC.DBDir)

            strSql = Nothing

            With sprRecord.Sheets(0)
                ' Before the rewrite, every monitoring row of this record is marked deleted with
                ' rrm_dc '1', the user ID and MySQL's current time as yyyyMMddHHmmss. Visible grid
                ' rows are then inserted again as new rows, so monitoring rows are never updated
                ' in place and the old ones remain in the table marked as deleted.
                strSql = String.Format(" UPDATE restraintmonitoring SET rrm_dc = '1', rrm_dcuser = '{0}', rrm_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s') WHERE rrm_rrAuto = {1} ", mUsrR.ID, vUpdateAuto)
                modCommon.My_EXECUTE(myCon, strSql, WSREC.DBDir)
                ' Rows are walked as in the new-record path, except that blank rows are skipped
                ' first.
                For i As Integer = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                    ' The inner loop moves i forward while row i has both 시간 and 사유 blank, and
                    ' stops once the next row has both filled. Changing i here also moves the
                    ' outer loop past the skipped rows. A row with only one of the two cells blank
                    ' is not skipped, and if its 시간 is blank it ends the outer loop below.
                    For k As Integer = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                        If Trim(.Cells(i, .Columns("시간").Index).Value & "") = "" And
                       Trim(.Cells(i, .Columns("사유").Index).Value & "") = "" Then
                            i = i + 1
                            If Trim(.Cells(i, .Columns("시간").Index).Value & "") <> "" And
                            Trim(.Cells(i, .Columns("사유").Index).Value & "") <> "" Then
                                Exit For
                            End If
                        End If
                    Next k

                    ' Uses the same date carry-over and HHmm padding as the new-record path. For
                    ' example, 9:05 gives "905", then "0905".
                    If Trim(.Cells(i, .Columns("날짜").Index).Value & "") <> "" Then
                        RR.RRMwrYmd = Format(DateTime.Parse(.Cells(i, .Columns("날짜").Index).Value).Date, "yyyyMMdd")
                    End If
                    If Trim(.Cells(i, .Columns("시간").Index).Value & "") = "" Then
                        Exit For
                    End If

                    If DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Minute < 10 Then
                        RR.RRMwrTime = DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Hour & "0" & DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Minute
                    Else
                        RR.RRMwrTime = DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Hour & DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Minute
                    End If

                    If DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Hour >= 10 And Len(RR.RRMwrTime) = 3 Then
                        RR.RRMwrTime = RR.RRMwrTime & "0"
                    ElseIf DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Hour < 10 And Len(RR.RRMwrTime) = 2 Then
                        RR.RRMwrTime = "0" & RR.RRMwrTime & "0"
                    ElseIf DateTime.Parse(.Cells(i, .Columns("시간").Index).Value).Hour < 10 And Len(RR.RRMwrTime) = 3 Then
                        RR.RRMwrTime = "0" & RR.RRMwrTime
                    End If
                    ' On this path RRetc2 takes the row's nsAuto cell and is written into
                    ' rrm_etc2. After the loop, pResult.Etc1 receives the value from the last
                    ' processed row.
                    RR.RRMSayu = modCommon.SqlString(.Cells(i, .Columns("사유").Index).Value)
                    RR.RRMWriter = .Cells(i, .Columns("담당").Index).Value
                    RR.RRetc2 = .CellX(i, "nsAuto").Value

                    '2020-08-04
                    If .CellX(i, "입력구분").Value = "1 간호문제" Then
                        RR.RRetc3 = "1"
                    Else
                        RR.RRetc3 = "2"
                    End If

                    ' Here the signature comes from each row's own 서명 cell when that cell holds an
                    ' Image, not from EMRSignImage, so existing signatures carry over. Cells
                    ' without an image get "''".
                    If WSREC.Setup30 = "N" Or (WSREC.Setup30 = "Y" And WSREC.Setup240 = "Y") Then
                        If TypeOf (.Cells(i, .Columns("서명").Index).Value) Is Image Then ' 솔찍히 Variant로 받아도 됨
                            Dim o As Image = DirectCast(.Cells(i, .Columns("서명").Index).Value, Image)
                            Dim bmp As New Bitmap(o)
                            RR.RRMWriterByte = ImageToBytes(bmp, System.Drawing.Imaging.ImageFormat.Png)
                            bmp.Dispose()
                            strComment = modCommon.Blob_To_Str(RR.RRMWriterByte)
                            RR.RRMWriterSign = strComment
                        Else
                            RR.RRMWriterSign = "''"
                        End If
                    Else
                        RR.RRMWriterSign = "''"
                    End If

                    ' Visible rows are written as new monitoring rows linked to vUpdateAuto and,
                    ' when nursing transfer is on, copied through nsAdd as in the new path. Hidden
                    ' rows are not written. Under the same settings, their nursing record is
                    ' removed with nsDel using the row's nsAuto.
                    If .Rows(i).Visible = True Then
                        strSql = " replace INTO restraintmonitoring ( "
                        strSql = strSql & " rrm_auto, rrm_rrAuto, rrm_chart, rrm_sex, rrm_age, rrm_weibgu, rrm_yuhyung, rrm_jinchal, rrm_ibymd, rrm_ymd, rrm_time, "
                        strSql = strSql & " rrm_wrtime, rrm_sayu, rrm_writer, rrm_writersign, "
                        strSql = strSql & " rrm_dc, rrm_dcuser, rrm_dcdate, "
                        strSql = strSql & " rrm_etc1, rrm_etc2, rrm_etc3, rrm_etc4, rrm_etc5 ) VALUES ( "
                        ' rrm_ymd and rrm_time take RR.Ymd and RR.Time from the pickers. The
                        ' parent row's rr_ymd uses vUpdateYmd instead.
                        strSql = strSql & " '', '" & vUpdateAuto & "', '" & modCommon.SqlString(RR.Chart) & "', '" & modCommon.SqlString(RR.Sex) & "', '" & modCommon.SqlString(RR.Age) & "', '1', '" & modCommon.SqlString(RR.Yuhyung) & "', '" & modCommon.SqlString(RR.Jinchal) & "', '" & modCommon.SqlString(RR.Ibymd) & "', '" & RR.Ymd & "', '" & RR.Time & "', "
                        strSql = strSql & " '" & RR.RRMwrTime & "', '" & RR.RRMSayu & "', '" & modCommon.SqlString(RR.RRMWriter) & "', " & RR.RRMWriterSign & ", "
                        strSql = strSql & " '0', '', '', "
                        strSql = strSql & String.Format(" '{0}', '{1}', '{2}', '', '' ) ", RR.RRMwrYmd, modCommon.SqlString(RR.RRetc2), RR.RRetc3)
                        modCommon.My_EXECUTE(myCon, strSql, WSREC.DBDir, MaxAuto)
                        If UCase(Strings.Left(WSREC.Setup192, 1)) <> "Y" Then
                            If BaseListR.정신과.모니터링간호기록전송 Then
                                RR.RRMAuto = MaxAuto
                                Dim targetRecordTable As String
                                If Strings.Left(.CellX(i, "입력구분").Value, 1) = "1" Then
                                    targetRecordTable = "1"
                                Else
                                    targetRecordTable = "2"
                                End If
                                nsAdd(RR, RR.RRMSayu, RR.RRMwrTime, targetRecordTable)
                            End If
                        End If
                    Else
                        If UCase(Strings.Left(WSREC.Setup192, 1)) <> "Y" Then
                            If BaseListR.정신과.모니터링간호기록전송 Then
                                RR.RRMAuto = Val(.CellX(i, "nsAuto").Value)
                                nsDel(RR.RRMAuto)
                            End If
                        End If
                    End If
                Next

                If chkSugaBool.Checked = True Then

                    Dim pResult As New psySingleRecord
                    With pResult
                        ' psySingleAuto returns text split on "/". "15/7" gives Auto 15 and jyAuto
                        ' 7, and "15" gives Auto 15 and jyAuto 0. An empty result gives one empty
                        ' element, so Auto becomes Val("") = 0.
                        Dim sAuto() As String = Split(psySingleAuto(vUpdateAuto, RR.Ymd), "/")
                        If sAuto.Length > 0 Then
                            .Auto = Val(sAuto(0))
                            .jyAuto = If(sAuto.Length > 1, Val(sAuto(1)), 0)
                        Else
                            .Auto = 0
                            .jyAuto = 0
                        End If
                        .Ibymd = RR.Ibymd
                        .bsCode = RR.RRetc1
                        .Ymd = RR.Ymd
                        .Chart = RR.Chart
                        .Weibgu = "1"
                        .Jinchal = RR.Jinchal
                        .Suname = RR.SuName
                        .Sex = RR.Sex
                        .Saup = If(modDataSeek.JinchalKwamokSeek(RR.Jinchal, RR.Ymd) < 80, "01", "02")
                        .Yuhyung = RR.Yuhyung '수진에서 가져오면 됨
                        .ysCode = "NN100"
                        .Etc1 = Val(RR.RRetc2)
                        .Etc2 = vUpdateAuto
                        Dim strGonghyu As String = modPsyTheraphy.GonghyuCheck(.Ymd)

                        ' A positive Auto means a billing entry already exists, so InjukRead gets
                        ' True and psySingleSave uses mode "1". Otherwise the entry is created as
                        ' on the new path, with False and "0".
                        If .Auto > 0 Then
                            InjukRead(pResult, strGonghyu, mUsrR, PJinchal, True, True, "0", EMRSignAuto, Nothing)
                            psySingleSave(pResult, "1")
                        Else
                            InjukRead(pResult, strGonghyu, mUsrR, PJinchal, False, True, "0", EMRSignAuto, Nothing)
                            psySingleSave(pResult, "0")
                        End If
                    End With
                End If

            End With


        End If

        ' With Setup30 "Y", a certification request is made for this save with RR.Ymd and RR.Time.
        ' On the update path RR.Ymd is the picker date, not vUpdateYmd.
        If WSREC.Setup30 = "Y" Then
            CertRequest(cspModCommon.SaveLogKind.격리강박se, RR.Ymd, RR.Time, Nothing)
        End If

        ' Resets the UI in this order: first tab, Clear, then a history reload for the same
        ' patient, scrolling sprRecord to its first cell, and Init.
        TabC.SelectedTabIndex = 0

        Call Clear()

        ' The reload reads RR's identifiers after Clear, so it depends on RR still holding them at
        ' this point.
        Call HistoryListLoad(RR.Chart, "1", RR.Yuhyung, RR.Jinchal, RR.Ibymd)

        sprRecord.Sheets(0).SetActiveCell(0, 0)
        sprRecord.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)

        Call Init()

        Return True

    End Function

End Class
