' Loads a stored restraint record into the form, and lets the history grid trigger that load. A
' double-click on sprHistory reads the row's auto key and disables the save, modify and delete
' buttons. It then calls HisToryChoice and re-enables modify and delete. HisToryChoice queries the
' restraint table for that key, copies the columns into the shared RR object and from there into
' the controls; when BanBok is False it also fills sprRecord from restraintmonitoring rows. When
' BanBok is True the record serves as a template: dates become now and the signatures and release
' fields are cleared. chkExtension_CheckedChanged re-reads the active history row's record to
' decide whether saving is allowed and which time dtpWrTime shows.
Imports System.Drawing.Image
Imports cspCalculateStructure.FlowChartClass
Imports cspModCommon
Imports cspModels.DXmember
Imports cspModCommon.modCommon
Imports cspModComRecord
Imports cspModels.DXpintset
Imports cspModComSpread
Imports DevComponents.DotNetBar.FormShowDialog
Imports MySql.Data.MySqlClient


Partial Public Class frmRestraint
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IRestraintListener
    ''' <summary>
    ''' 종전 구속 기록부에서의 저장되어있는것 불러오기
    ''' </summary>
    Public Sub HisToryChoice(auto As String, Optional BanBok As Boolean = False) Implements IRestraintListener.HisToryChoice
        Dim SQL As String = ""
        Dim dt As DataTable = Nothing
        Dim DTRRM As DataTable = Nothing
        Dim efiSignHex As String = ""
        Dim efpSignHex As String = ""
        Dim rliSignHex As String = ""
        Dim rlpSignHex As String = ""
        Dim RRMSignHex As String = ""
        ' Row index into sprRecord; it starts at 0 and is advanced once per monitoring row
        ' written.
        Dim i As Integer
        ' Today's date as yyyyMMdd, used only in the repeat branch for doctorNameSeek.
        Dim By_Ymd As String = System.DateTime.Now.ToString("yyyyMMdd")
        ' Read before Clear() and before txtjinchal is overwritten from the record further down,
        ' so doctorNameSeek receives the value the box held when the call began.
        Dim dd As String = txtjinchal.Text
        Clear()

        ' Only a plain load locks btnSave and dtpWrYmd here; a repeat load does not touch them.
        If BanBok = False Then
            btnSave.Enabled = False
            dtpWrYmd.Enabled = False
        End If
        ' Re-enabled on every load because chkExtension_CheckedChanged disables the box when the
        ' selected record is already extended.
        chkExtension.Enabled = True

        ' The key is escaped with MySqlHelper.EscapeString, and a Nothing key is passed as an
        ' empty string; rows whose rr_dc is '1' are excluded.
        SQL = " SELECT * FROM restraint WHERE rr_auto = '" & MySqlHelper.EscapeString(If(auto, "")) & "' AND rr_dc <> '1' "
        dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        ' When no row matches, nothing below runs, and RR keeps whatever it held before.
        If dt.Rows.Count <> 0 Then
            ' RR is not local, so the values copied into it stay available to the rest of the form
            ' after this method returns.
            RR = New RestraintRecord
            ' Every row writes into the same RR properties, so if several rows match, only the
            ' last row's values remain.
            For Each DR As DataRow In dt.Rows
                RR.Chart = DR("rr_chart")
                RR.SuName = DR("rr_suname")
                RR.Sex = DR("rr_sex")
                RR.Age = DR("rr_age")
                RR.weibgu = DR("rr_weibgu")
                RR.Yuhyung = DR("rr_yuhyung")
                RR.Jinchal = DR("rr_jinchal")
                RR.Ibymd = DR("rr_ibymd")
                RR.Ymd = DR("rr_ymd")
                RR.Time = DR("rr_time")
                RR.efYmd = DR("rr_efymd")
                RR.efTime = DR("rr_eftime")
                RR.efindicator = DR("rr_efindicator")
                RR.efiSignByte = DR("rr_efisign")
                ' Each signature's bytes are also kept as hex, and an empty hex string later means
                ' that signature is not drawn.
                efiSignHex = Bytes_To_Hex(RR.efiSignByte)
                RR.efperformer = DR("rr_efperformer")
                RR.efpSignByte = DR("rr_efpsign")
                efpSignHex = Bytes_To_Hex(RR.efpSignByte)
                RR.efparticipant1 = DR("rr_efparticipant1")
                RR.efparticipant2 = DR("rr_efparticipant2")
                RR.releaseYmd = DR("rr_releaseymd")
                RR.releaseTime = DR("rr_releasetime")
                RR.rlindicator = DR("rr_rlindicator")
                RR.rliSignByte = DR("rr_rlisign")
                rliSignHex = Bytes_To_Hex(RR.rliSignByte)
                RR.rlperformer = DR("rr_rlperformer")
                RR.rlpSignByte = DR("rr_rlpsign")
                rlpSignHex = Bytes_To_Hex(RR.rlpSignByte)
                RR.rlparticipant1 = DR("rr_rlparticipant1")
                RR.rlparticipant2 = DR("rr_rlparticipant2")
                RR.Extension = DR("rr_extension")
                RR.Diagnosis = DR("rr_diagnosis")
                RR.RRfield1 = DR("rr_field1")
                RR.RRfield2 = DR("rr_field2")
                RR.RRfield3 = DR("rr_field3")
                RR.RRfield4 = DR("rr_field4")
                RR.RRfield5 = DR("rr_field5")
                RR.RRfield6 = DR("rr_field6")
                RR.RRfield7 = DR("rr_field7")
                RR.RRfield8 = DR("rr_field8")
                RR.RRfield9 = DR("rr_field9")
                RR.RRfield10 = DR("rr_field10")
                RR.RRfield11 = DR("rr_field11")
                RR.RRfield12 = DR("rr_field12")
                RR.RRfield13 = DR("rr_field13")
                RR.RRfield14 = DR("rr_field14")
                RR.RRfield15 = DR("rr_field15")
                RR.RRfield16 = DR("rr_field16")
                RR.RRfield17 = DR("rr_field17")
                RR.RRetc1 = DR("rr_etc1")
                RR.RRetc2 = DR("rr_etc2")
                RR.RRetc3 = DR("rr_etc3")
                RR.RRetc4 = DR("rr_etc4")
                RR.RRetc5 = DR("rr_etc5")

            Next

            ' Repeat mode keeps the record's content but starts a new entry: the write and
            ' effective date/time become now, and the release fields and all four signature boxes
            ' are emptied.
            If BanBok Then
                dtpWrYmd.Value = Date.Now
                dtpWrTime.Value = Date.Now
                dtpEfYmd.Value = Date.Now
                dtpEfTime.Value = Date.Now
                dtpRlYmd.Value = Nothing
                dtpRlTime.Value = Nothing
                pb_efisign.Image = Nothing
                pb_efpSign.Image = Nothing
                pb_RliSign.Image = Nothing
                pb_RlpSign.Image = Nothing
                ' The indicator comes from doctorNameSeek with the jinchal text captured at the
                ' start and today's date; the performer is the current user's name.
                txtEfindicator.Text = doctorNameSeek(dd, By_Ymd)
                txtEfperformer.Text = mUsrR.Name
                txtRlpp1.Text = ""
                txtRlpp2.Text = ""
                txtRlindicator.Text = ""
                txtRlperformer.Text = ""
            Else
                ' The stored digits get dashes inserted by the 0000-00-00 pattern before being
                ' assigned as a date.
                dtpWrYmd.Value = Format(Val(RR.Ymd), "0000-00-00")
                ' For example, a stored time of 93000 gives Val 93000, which the 00:00:00 pattern
                ' formats as 09:30:00, and that is parsed as 09:30 on today's date.
                dtpWrTime.Value = Convert.ToDateTime(Format(Val(RR.Time), "00:00:00"))
                dtpEfYmd.Value = Format(Val(RR.efYmd), "0000-00-00")
                ' The effective time uses a four-digit 00:00 pattern, so a stored 930 becomes
                ' 09:30.
                dtpEfTime.Value = Convert.ToDateTime(Format(Val(RR.efTime), "00:00"))
                txtEfindicator.Text = RR.efindicator
                txtEfperformer.Text = RR.efperformer
                ' A picture box is only assigned when that signature's hex is non-empty;
                ' SignBitmap returns a bitmap independent of the loaded source image.
                If Not efiSignHex = "" Then
                    Dim img = SignBitmap(efiSignHex)
                    pb_efisign.Image = img
                End If

                If Not efpSignHex = "" Then
                    Dim img = SignBitmap(efpSignHex)
                    pb_efpSign.Image = img
                End If

                ' The release date and time are only set when a value was stored, so a record that
                ' was never released leaves these pickers unchanged.
                If Not RR.releaseYmd = "" Then dtpRlYmd.Value = Format(Val(RR.releaseYmd), "0000-00-00")
                If Not RR.releaseTime = "" Then dtpRlTime.Value = Convert.ToDateTime(Format(Val(RR.releaseTime), "00:00"))
                txtRlindicator.Text = RR.rlindicator
                txtRlperformer.Text = RR.rlperformer
                If Not rliSignHex = "" Then
                    Dim img = SignBitmap(rliSignHex)
                    pb_RliSign.Image = img
                End If

                If Not rlpSignHex = "" Then
                    Dim img = SignBitmap(rlpSignHex)
                    pb_RlpSign.Image = img
                End If
                txtRlpp1.Text = RR.rlparticipant1
                txtRlpp2.Text = RR.rlparticipant2
            End If

            ' Changing Checked can fire chkExtension_CheckedChanged, which may change btnSave and
            ' dtpWrTime. Disabling btnSave after it keeps an extended record unsaveable; a repeat keeps it.
            If RR.Extension = "1" Then
                chkExtension.Checked = True
                If Not BanBok Then btnSave.Enabled = False
            Else
                chkExtension.Checked = False
            End If

            txtChart.Text = RR.Chart
            txtSuname.Text = RR.SuName
            txtSex.Text = RR.Sex
            txtAge.Text = RR.Age
            txtyuhyung.Text = RR.Yuhyung
            txtjinchal.Text = RR.Jinchal
            txtibymd.Text = RR.Ibymd
            txtbscode.Text = RR.RRetc1
            txtDiagnosis.Text = RR.Diagnosis
            txtEfpp1.Text = RR.efparticipant1
            txtEfpp2.Text = RR.efparticipant2

            ' RRfield1 selects one of three kind boxes; any other value checks none of them, and
            ' unlike the fields below, none is explicitly unchecked.
            If RR.RRfield1 = "1" Then
                chk_kind01.Checked = True
            ElseIf RR.RRfield1 = "2" Then
                chk_kind02.Checked = True
            ElseIf RR.RRfield1 = "3" Then
                chk_kind03.Checked = True
            End If

            If RR.RRfield2 = "1" Then
                chk_kind01_01.Checked = True
            Else
                chk_kind01_01.Checked = False
            End If

            If RR.RRfield3 = "1" Then
                chk_kind02_01.Checked = True
            Else
                chk_kind02_01.Checked = False
            End If


            ' The string field is compared with numeric case labels, so "1" matches Case 1; values
            ' outside 1 to 5 check none of the five boxes.
            Select Case RR.RRfield4
                Case 1
                    chk_kind02_01_A.Checked = True
                Case 2
                    chk_kind02_01_B.Checked = True
                Case 3
                    chk_kind02_01_C.Checked = True
                Case 4
                    chk_kind02_01_D.Checked = True
                Case 5
                    chk_kind02_01_E.Checked = True
            End Select


            txt_kind02_01_EText.Text = RR.RRfield5

            If RR.RRfield6 = "1" Then
                chk_kind02_02.Checked = True
            Else
                chk_kind02_02.Checked = False
            End If


            If RR.RRfield7 = "1" Then
                chk_kind02_03.Checked = True
            Else
                chk_kind02_03.Checked = False
            End If

            If RR.RRfield8 = "1" Then
                chk_kind02_04.Checked = True
            Else
                chk_kind02_04.Checked = False
            End If

            If RR.RRfield9 = "1" Then
                chk_Reason01.Checked = True
            Else
                chk_Reason01.Checked = False
            End If

            If RR.RRfield10 = "1" Then
                chk_Reason02.Checked = True
            Else
                chk_Reason02.Checked = False
            End If

            If RR.RRfield11 = "1" Then
                chk_Reason03.Checked = True
            Else
                chk_Reason03.Checked = False
            End If

            If RR.RRfield12 = "1" Then
                chk_Reason04.Checked = True
            Else
                chk_Reason04.Checked = False
            End If

            If RR.RRfield13 = "1" Then
                chk_Reason05.Checked = True
            Else
                chk_Reason05.Checked = False
            End If

            ' Field numbers do not follow the checkbox numbering here: RRfield17 drives
            ' chk_Reason07 and RRfield14 drives chk_Reason06.
            If RR.RRfield17 = "1" Then
                chk_Reason07.Checked = True
            Else
                chk_Reason07.Checked = False
            End If

            If RR.RRfield14 = "1" Then
                chk_Reason06.Checked = True
            Else
                chk_Reason06.Checked = False
            End If

            Rtb_detailReason.Text = RR.RRfield15
            Rtb_ExtReason.Text = RR.RRfield16

            ' Monitoring rows are loaded only for a plain load; a repeat load leaves sprRecord as
            ' it is.
            If BanBok = False Then
                ' The sort order (rrm_etc1, then write time, then auto key) fixes the order in
                ' which rows appear in the grid.
                SQL = " SELECT * FROM restraintmonitoring WHERE rrm_rrAuto = '" & MySqlHelper.EscapeString(If(auto, "")) & "' AND rrm_dc <> '1' order by rrm_etc1 asc, rrm_wrtime asc, rrm_auto asc "
                DTRRM = My_SELECT(myCon, SQL, WSREC.DBDir)
                ' When there are no monitoring rows, the sheet's row count is not reset here.
                If DTRRM.Rows.Count <> 0 Then

                    sprRecord.Sheets(0).RowCount = 0

                    For Each DR As DataRow In DTRRM.Rows

                        ' rrm_etc1 is preferred as the row's date, and rrm_ymd is used only when
                        ' rrm_etc1 is empty.
                        If DR("rrm_etc1") <> "" Then
                            RR.RRMwrYmd = DR("rrm_etc1")
                        Else
                            RR.RRMwrYmd = DR("rrm_ymd")
                        End If

                        RR.RRMwrTime = DR("rrm_wrtime")
                        RR.RRMSayu = DR("rrm_sayu")
                        RR.RRMWriter = DR("rrm_writer")
                        RR.RRMWriterByte = DR("rrm_writersign")
                        ' RRetc2 and RRetc3 are reused as per-row scratch values, which overwrites
                        ' the values loaded from the restraint row above.
                        RR.RRetc2 = DR("rrm_etc2")
                        RR.RRetc3 = DR("rrm_etc3")
                        RRMSignHex = Bytes_To_Hex(RR.RRMWriterByte)

                        With sprRecord.Sheets(0)

                            ' The sheet grows by one row so that row i exists before its cells are
                            ' written.
                            .RowCount += 1
                            .Cells(i, .Columns("날짜").Index).Value = Format(myVal(RR.RRMwrYmd), "0000-00-00")
                            .Cells(i, .Columns("시간").Index).Value = Format(myVal(RR.RRMwrTime), "00:00")
                            .Cells(i, .Columns("사유").Index).Value = RR.RRMSayu
                            ' The height is recomputed after the text cell is filled so that
                            ' wrapped text fits.
                            .Rows(i).Height = .GetPreferredRowHeight(i)
                            .Cells(i, .Columns("담당").Index).Value = RR.RRMWriter

                            ' The signature cell is filled only when Setup30 is "N", or when
                            ' Setup30 and Setup240 are both "Y"; in every other case the cell is
                            ' left alone.
                            If WSREC.Setup30 = "N" Or (WSREC.Setup30 = "Y" And WSREC.Setup240 = "Y") Then

                                If Not RRMSignHex = "" Then
                                    Dim img = SignBitmap(RRMSignHex)
                                    Dim celltype As New FarPoint.Win.Spread.CellType.ImageCellType
                                    Dim cimg As Image = img
                                    celltype.Style = FarPoint.Win.RenderStyle.Proportional
                                    .Cells(i, .Columns("서명").Index).CellType = celltype
                                    .Cells(i, .Columns("서명").Index).Value = cimg
                                Else
                                    ' When no signature is stored on the row, the writer's
                                    ' signature is looked up in member by name. The lookup is
                                    ' limited to users whose user_jungji is empty or compares
                                    ' later than today as a yyyyMMdd string.
                                    Dim t_date As String = Format(Date.Now, "yyyyMMdd")
                                    SQL = Nothing
                                    SQL = String.Format(" SELECT user_sign from member WHERE user_name = '{0}' AND (user_jungji = '' or user_jungji > '", MySqlHelper.EscapeString(If(RR.RRMWriter, ""))) _
                                            & t_date & "') "
                                    Dim DTMWriter As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
                                    ' When the member row exists but user_sign is null, the cell
                                    ' is left untouched; when there is no member row at all, the
                                    ' cell gets an empty string.
                                    If DTMWriter.Rows.Count > 0 Then
                                        If Not IsDBNull(DTMWriter.Rows(0)("user_sign")) Then
                                            Dim CellType As New FarPoint.Win.Spread.CellType.ImageCellType
                                            Dim cimg As System.Drawing.Image = ImgLoad(DTMWriter.Rows(0)("user_sign"))
                                            CellType.Style = FarPoint.Win.RenderStyle.Proportional
                                            .Cells(i, .Columns("서명").Index).CellType = CellType
                                            .Cells(i, .Columns("서명").Index).Value = cimg
                                        End If
                                    Else
                                        .Cells(i, .Columns("서명").Index).Value = ""
                                    End If
                                End If

                            End If

                            CellX(sprRecord.Sheets(0), i, "nsAuto").Value = RR.RRetc2

                            ' An rrm_etc3 of "2" gets the second label, and any other value,
                            ' including empty, gets the first.
                            If RR.RRetc3 = "2" Then
                                CellX(sprRecord.Sheets(0), i, "입력구분").Value = "2 간호활동"
                            Else
                                CellX(sprRecord.Sheets(0), i, "입력구분").Value = "1 간호문제"
                            End If

                        End With

                        i += 1
                    Next
                    ' After the loaded rows, 50 empty rows are appended to the sheet.
                    sprRecord.Sheets(0).RowCount += 50
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs on every Checked change, including the ones HisToryChoice makes while loading a record.
    ''' </summary>
    Private Sub chkExtension_CheckedChanged(sender As Object, e As EventArgs) Handles chkExtension.CheckedChanged
        Dim SQL As String = ""
        Dim dt As DataTable
        Dim Auto As String

        ' With no history rows, there is no active row to read a key from.
        If sprHistory.Sheets(0).RowCount = 0 Then Exit Sub

        ' Checking the box enables save and stamps dtpWrTime with now, but only when the stored
        ' record is not already extended; if it is, the checkbox itself is disabled instead.
        If chkExtension.Checked Then
            With sprHistory.Sheets(0)
                ' The key comes from sprHistory's active row, not from lblAuto or the key last
                ' passed to HisToryChoice.
                Auto = .Cells(.ActiveRowIndex, .Columns("auto").Index).Value
                SQL = " SELECT rr_extension FROM restraint WHERE rr_auto = '" & MySqlHelper.EscapeString(If(Auto, "")) & "' and rr_dc <> '1' "
                dt = My_SELECT(myCon, SQL, WSREC.DBDir)
                ' Rows.Count is used as a Boolean here, so any nonzero count counts as true.
                If dt.Rows.Count Then
                    If dt.Rows(0)("rr_extension") <> "1" Then
                        btnSave.Enabled = True
                        dtpWrTime.Value = Date.Now
                    Else
                        chkExtension.Enabled = False
                    End If
                End If
            End With
        Else
            ' Unchecking re-enables the box, disables save, and restores dtpWrTime from the stored
            ' rr_time using the same 00:00:00 pattern as the load.
            chkExtension.Enabled = True
            btnSave.Enabled = False
            With sprHistory.Sheets(0)
                Auto = .Cells(.ActiveRowIndex, .Columns("auto").Index).Value
                SQL = " SELECT rr_time FROM restraint WHERE rr_auto = '" & MySqlHelper.EscapeString(If(Auto, "")) & "' and rr_dc <> '1' "
                dt = My_SELECT(myCon, SQL, WSREC.DBDir)
                If dt.Rows.Count Then
                    dtpWrTime.Value = Convert.ToDateTime(Format(Val(dt.Rows(0)("rr_time")), "00:00:00"))
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' A single click only records the row's key in lblAuto and loads nothing.
    ''' </summary>
    Private Sub sprHistory_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprHistory.CellClick
        Dim vAuto As String
        With sprHistory.Sheets(0)
            If e.ColumnHeader Then Exit Sub
            vAuto = .Cells(e.Row, .Columns("auto").Index).Value
            lblAuto.Text = vAuto
        End With
    End Sub

    Private Sub sprHistory_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprHistory.CellDoubleClick
        Dim vAuto As String = ""
        ' The buttons are disabled before the header check, so a double-click on a column header
        ' leaves them disabled.
        btnSave.Enabled = False
        btnModify.Enabled = False
        btnDelete.Enabled = False

        With sprHistory.Sheets(0)
            If e.ColumnHeader Then Exit Sub
            vAuto = .Cells(e.Row, .Columns("auto").Index).Value
            lblAuto.Text = vAuto
        End With

        ' BanBok keeps its default of False, so this is a full load that includes the monitoring
        ' grid.
        HisToryChoice(vAuto)
        lblAuto.Text = vAuto
        btnModify.Enabled = True
        btnDelete.Enabled = True

        ' After every load from the history grid, chkNSmsg01 ends up checked and chkAlls
        ' unchecked.
        chkNSmsg01.Checked = True
        chkAlls.Checked = False

    End Sub

    ''' <summary>A stored signature (hex) as a bitmap of its own; the image it was copied from is released.</summary>
    Private Shared Function SignBitmap(ByVal signHex As String) As Drawing.Bitmap
        Using source = ImgLoad(Hex_To_Bytes(signHex))
            Return New Drawing.Bitmap(source)
        End Using
    End Function

End Class
