' Records, deletes and prints group psychotherapy sessions, and keeps the patient nursing notes in
' step with them. nsDataSave builds a note text from the group record, and nsAdd upserts it into
' the ns table. For a new note, nsAdd writes the new ns key back into psysingletherapy.ps_etc1.
' psyDelete follows that ps_etc1 link to discontinue the notes, then cancels the group row and its
' single rows. Printing saves first, loads the shared prtR from the database and works out its
' page count; the PrintPage handler then counts prtR.NowPage up to prtR.MaxPages.
Imports FarPoint.Win.Spread
Imports cspModCommon

Partial Public Class frmGTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Maps the form's psyGubun code to a RequestKind; any code not listed, NN062 included, yields
    ''' RequestKind.null.
    ''' </summary>
    Private ReadOnly Property ReqKind As RequestKind
        Get
            Select Case psyGubun
                Case "NN021"
                    Return RequestKind.심리치료_개인상담전문가
                Case "NN022"
                    Return RequestKind.심리치료_전문가집단상담
                Case "NN023"
                    Return RequestKind.심리치료_작업치료
                Case "NN040"
                    Return RequestKind.심리치료_단체심리치료
                Case "NN090"
                    Return RequestKind.심리치료_문화활동
                Case Else
                    Return RequestKind.null
            End Select
        End Get
    End Property


    ''' <summary>
    ''' Writes a nursing note only when Setup153 is "Y" and Setup192 does not start with "Y", both
    ''' compared case-insensitively; otherwise it does nothing. NN021 notes name the program, NN022
    ''' notes name the theme plus the doctor, and every other code names the theme.
    ''' </summary>
    Private Sub nsDataSave(psR As psySingleRecord, spgR As psyGroupRecord)
        If UCase(WSREC.Setup153) = "Y" And UCase(Strings.Left(WSREC.Setup192, 1)) <> "Y" Then
            If psR.Auto = 0 Then
                ' A psR.Auto of 0 is looked up from the group key first, because nsAdd stores it
                ' in ns_etc2 and uses it as the key of the back-link UPDATE.
                psR.Auto = cyroTix.psAutoSeek(spgR.Auto, spgR.Gubun, psR.Saup, psR.Weibgu, psR.Chart, psR.Jinchal, spgR.Ymd, psR.Dup)
            End If
            Dim nsMessage As String = ""
            Select Case UCase(spgR.Gubun)
                Case "NN021"
                    nsMessage = Get_ProgName(False) & " ( " & spgR.Program & " ) 시행함."
                Case "NN022"
                    nsMessage = Get_ProgName(False) & " ( " & spgR.Theme & " ) 시행함. Dr." & spgR.docName
                Case Else
                    nsMessage = Get_ProgName(False) & " ( " & spgR.Theme & " ) 시행함."
            End Select
            nsAdd(psR, nsMessage, spgR.sTime)
        End If
    End Sub
    ''' <summary>
    ''' Nothing becomes an empty string; any other value is escaped by MySqlHelper so it can sit
    ''' inside a single-quoted SQL literal.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function
    Private Sub nsAdd(psR As psySingleRecord, nsMessage As String, nsTime As String)
        Dim nsR As NursingRecord : nsR = New NursingRecord : NursingRecordClear(nsR)
        With nsR
            ' ps_etc1 holds the key of a note already linked to this single-therapy row, so Val
            ' gives that key for an update. For a blank value, Val("") is 0, which routes nsAdd to
            ' the new-row path below.
            .Auto = Val(psR.Etc1)
            .Saup = psR.Saup
            .Chart = psR.Chart
            .Ibymd = psR.FIbymd
            .Ymd = psR.Ymd
            ' Dup is recomputed on every call from the chart and date, and it is written on both
            ' the insert and the update branch.
            .Dup = cyroTix.nsMaxDupSeek(.Chart, .Ymd)
            .Time = nsTime
            .Teymd = psR.Teymd
            .Yuhyung = psR.Yuhyung
            .bsCode = psR.bsCode
            .Jinchal = psR.Jinchal
            .Suname = psR.Suname
            .Nurse = ""
            .Weymd = ""
            .Neyong1 = nsMessage
            .Neyong2 = ""
            .USERNAME = psR.inUser

            .ntpsAuto = 0
            .Etc1 = ""
            ' Etc2 keeps the single-therapy key so the note can be traced back to its therapy row.
            .Etc2 = psR.Auto
            .Etc3 = "0"
            .Etc4 = psR.inUser
            .Etc5 = ""

            .NeyongRTF1 = ""
            .NeyongRTF2 = ""
            .inDate = ""
            .Update = ""
            .dcDate = ""
            .upUser = ""
            .dcUser = ""
            .inSign = ""
            .upSign = ""
            .dcSign = ""
            .inCert = ""
            .upCert = ""
            .dcCert = ""

            .Etc6 = ""
            .Etc7 = ""
            .Etc8 = ""
            .Etc9 = ""
            .Etc10 = ""
            .Shift = "D"
            .Sex = "" : .Age = ""

        End With

        ' On a key clash only the listed columns change, and ns_dc is reset to '0', so re-saving
        ' revives a discontinued note. ns_indate, ns_etc2 and ns_username keep their first values,
        ' while ns_upuser takes the current USERNAME. Placeholders 20 to 35 repeat the values used
        ' in the insert part.
        Dim sql As String = String.Format("
                INSERT ns SET 
                   ns_auto = {0}
                 , ns_saup = '{1}' 
                 , ns_chart = '{2}'
                 , ns_ibymd = '{3}'
                 , ns_ymd = '{4}'
                 , ns_dup = '{5}'
                 , ns_time = '{6}'
                 , ns_teymd = '{7}'
                 , ns_yuhyung = '{8}'
                 , ns_bscode = '{9}'
                 , ns_jinchal = '{10}'
                 , ns_suname = '{11}'
                 , ns_jumin = ''
                 , ns_nurse = '{12}'
                 , ns_weymd = ''
                 , ns_neyong1 = '{13}'
                 , ns_neyong2 = '{14}'
                 , ns_username = '{15}'
                 , ns_ntpsauto = 0
                 , ns_etc1 = ''
                 , ns_etc2 = '{16}'
                 , ns_etc3 = '{17}'
                 , ns_etc4 = '{18}'
                 , ns_etc5 = ''
                 , ns_dc = '0'
                 , ns_neyong1rtf = ''
                 , ns_neyong2rtf = ''
                 , ns_indate = DATE_FORMAT(Now(), '%Y%m%d%H%i%s')
                 , ns_update = ''
                 , ns_dcdate = ''
                 , ns_upuser = ''
                 , ns_dcuser = ''
                 , ns_insign = NULL
                 , ns_upsign = NULL
                 , ns_dcsign = NULL
                 , ns_incert = ''
                 , ns_upcert = ''
                 , ns_dccert = ''
                 , ns_etc6 = ''
                 , ns_etc7 = ''
                 , ns_etc8 = ''
                 , ns_etc9 = ''
                 , ns_etc10 = ''
                 , ns_shift = '{19}'
                 ON DUPLICATE KEY UPDATE
                   ns_saup = '{20}' 
                 , ns_chart = '{21}'
                 , ns_ibymd = '{22}'
                 , ns_ymd = '{23}'
                 , ns_dup = '{24}'
                 , ns_time = '{25}'
                 , ns_teymd = '{26}'
                 , ns_yuhyung = '{27}'
                 , ns_bscode = '{28}'
                 , ns_jinchal = '{29}'
                 , ns_suname = '{30}'
                 , ns_neyong1 = '{31}'
                 , ns_neyong2 = '{32}'
                 , ns_etc4 = '{33}'
                 , ns_dc = '0'
                 , ns_update = DATE_FORMAT(Now(), '%Y%m%d%H%i%s')
                 , ns_upuser = '{34}'
                 , ns_shift = '{35}' ",
                Val(nsR.Auto),
                SqlText(nsR.Saup),
                SqlText(nsR.Chart),
                SqlText(nsR.Ibymd),
                SqlText(nsR.Ymd),
                nsR.Dup,
                SqlText(nsR.Time),
                SqlText(nsR.Teymd),
                SqlText(nsR.Yuhyung),
                SqlText(nsR.bsCode),
                SqlText(nsR.Jinchal),
                SqlText(nsR.Suname),
                SqlText(nsR.Nurse),
                SqlText(nsR.Neyong1),
                SqlText(nsR.Neyong2),
                SqlText(nsR.USERNAME),
                nsR.Etc2,
                nsR.Etc3,
                SqlText(nsR.Etc4),
                nsR.Shift,
                SqlText(nsR.Saup),
                SqlText(nsR.Chart),
                SqlText(nsR.Ibymd),
                SqlText(nsR.Ymd),
                nsR.Dup,
                SqlText(nsR.Time),
                SqlText(nsR.Teymd),
                SqlText(nsR.Yuhyung),
                SqlText(nsR.bsCode),
                SqlText(nsR.Jinchal),
                SqlText(nsR.Suname),
                SqlText(nsR.Neyong1),
                SqlText(nsR.Neyong2),
                SqlText(nsR.Etc4),
                SqlText(nsR.USERNAME),
                nsR.Shift)
        My_EXECUTE(myCon, sql, WSREC.DBDir)
        ' A note that started with key 0 gets its generated key from LAST_INSERT_ID on the same
        ' myCon connection. That key is stored in ps_etc1, so the next save updates this note
        ' instead of adding a second one, and psyDelete can find it.
        If nsR.Auto = 0 Then
            sql = " SELECT LAST_INSERT_ID() "
            Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
            If dt.Rows.Count > 0 Then
                nsR.Auto = dt.Rows(0)(0)
            End If
            dt.Dispose()
            nsLogsInsertFromAuto(nsR.Auto, "A")

            sql = " UPDATE psysingletherapy SET "
            sql += " ps_etc1 = " & nsR.Auto & " "
            sql += " WHERE ps_auto = " & psR.Auto & " "
            My_EXECUTE(myCon, sql, WSREC.DBDir)

        Else
            ' An existing note is logged with the same "A" code as a new one.
            nsLogsInsertFromAuto(nsR.Auto, "A")
        End If

    End Sub

    ''' <summary>
    ''' The form is cleared and the list reloaded only when the delete actually ran.
    ''' </summary>
    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        If psyDelete() = True Then
            psyClear() : ListLoad()
        End If
    End Sub
    ''' <summary>
    ''' Steps run in this order: permission check, loaded-record check, confirmation and optional
    ''' signature. Then the group row is cancelled, linked notes are discontinued and related jy
    ''' rows removed, all single rows are cancelled and the grid is cleaned. Any early exit returns
    ''' False before anything is written.
    ''' </summary>
    Private Function psyDelete() As Boolean

        If Trim(gUsrR.aDelete) <> "1" Then
            Msg(gUsrR.Name & "님은 `삭제`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        Dim pYmd As String = Format(dtpYmd.Value, "yyyyMMdd")
        ' No loaded group record (key 0) ends the delete silently, with no message.
        If pgR.Auto = 0 Then Return False
        If Msg("자료를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Return False

        ' With signing on, EMRSIGN 1 asks for a signature now and EMRSIGN 2 needs an EMRSignAuto
        ' already set. Any other EMRSIGN value skips the check.
        If UCase(WSREC.Setup240) = "Y" Then    ''사인 사용
            Select Case EMRSIGN
                Case 1
                    If EMRSignRequest(gUsrR, "", Get_ProgName(False), pYmd, PJINCHAL, EMRSignAuto, EMRDocSignAuto) = False Then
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

        ' The delete is soft: the row is flagged with pg_cancel and stamped with the time, the
        ' user and the signature key.
        Dim sql As String = " UPDATE psygrouptherapy SET "
        sql += " pg_cancel = '1', "
        sql += " pg_cadate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
        sql += " pg_canceluser = '" & SqlText(gUsrR.ID) & "', "
        sql += " pg_dcsign = '" & SqlText(EMRSignAuto) & "', "
        sql += " pg_dccert = '' "
        sql += " WHERE pg_auto = " & pgR.Auto & " "
        My_EXECUTE(myCon, sql, WSREC.DBDir)

        ' Active single rows must be read before the bulk cancel below, because that cancel would
        ' leave this query with nothing to return.
        sql = " SELECT * FROM psysingletherapy "
        sql += " WHERE ps_pgauto = " & pgR.Auto & " "
        sql += " AND ps_cancel <> '1' "
        sql += " ORDER BY ps_auto ASC "

        Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
        If dt.Rows.Count > 0 Then
            Dim psR As psySingleRecord
            For Each rows As DataRow In dt.Rows
                psR = New psySingleRecord : psR.Chart = Trim(rows("ps_chart") & "") : psR.Saup = Trim(rows("ps_saup") & "")
                Dim pAuto = rows("ps_jyauto")
                Dim nsAuto As Integer = 0
                ' ps_etc1 is parsed through CDec then CInt, so "57" gives 57. A blank or
                ' non-numeric value stays 0, and that row's note is skipped.
                If IsNumeric(Trim(rows("ps_etc1") & "")) Then nsAuto = CInt(CDec(Trim(rows("ps_etc1") & "")))

                ' Uses the same settings gate as nsDataSave, so notes are discontinued only where
                ' they would have been written.
                If UCase(WSREC.Setup153) = "Y" And nsAuto > 0 And UCase(Strings.Left(WSREC.Setup192, 1)) <> "Y" Then
                    sql = " UPDATE ns SET "
                    sql += " ns_dc = '1', "
                    sql += " ns_dcuser = '" & SqlText(gUsrR.ID) & "', "
                    sql += " ns_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                    sql += " ns_dcsign = '" & SqlText(EMRSignAuto) & "', "
                    sql += " ns_dccert = '' "
                    sql += " WHERE ns_auto = " & nsAuto & " "
                    ' Skips notes that are already discontinued, which keeps their original
                    ' discontinue user and time.
                    sql += " AND ns_dc <> '1' "
                    My_EXECUTE(myCon, sql, WSREC.DBDir)
                End If

                ' Rows linked to a jy record (ps_jyauto above 0) have it removed with the group's
                ' date and gubun.
                If pAuto > 0 Then jyDelete(psR.Saup, psR.Chart, pgR.Ymd, pAuto, pgR.Gubun, gUsrR, EMRSignAuto)
            Next
        End If
        dt.Dispose() : dt = Nothing

        ' No ps_cancel filter applies here: every single row of the group is cancelled with the
        ' same user and signature stamp.
        sql = " UPDATE psysingletherapy SET "
        sql += " ps_cancel = '1', "
        sql += " ps_cadate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
        sql += " ps_canceluser = '" & SqlText(gUsrR.ID) & "', "
        sql += " ps_dcsign = '" & SqlText(EMRSignAuto) & "', "
        sql += " ps_dccert = '' "

        sql += " WHERE ps_pgauto = " & pgR.Auto & " "
        My_EXECUTE(myCon, sql, WSREC.DBDir)

        ' Rows whose cell tag is a psySingleRecord are removed from the target grid only when the
        ' user has certYes or certIndex 3.
        If gUsrR.certYes = True Or (gUsrR.certYes = False And gUsrR.certIndex = 3) Then
            Dim sheet As SheetView = sprTarget.Sheets(0)
            With sheet
                Dim lastRow As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                For tRow As Integer = 0 To lastRow
                    If TypeOf sheet.Cells(tRow, 0).Tag Is psySingleRecord Then TargetDelete(tRow, True, True)
                Next
            End With
        End If

        psyEdit = False
        Return True

    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        psyClear()
    End Sub

    ''' <summary>
    ''' Printing needs the print permission and a confirmation, and it always saves first. The group
    ''' key printed is whatever psySave leaves in pgAuto. Nothing prints if the save fails.
    ''' </summary>
    Private Sub PsyPrint(preview As Boolean)
        If Trim(gUsrR.aPrint) <> "1" Then
            Msg(gUsrR.Name & "님은 `인쇄`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        Dim pgAuto As Integer
        If Msg("출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub

        If psySave(0, pgAuto, Nothing) Then
            PsyPrint(pgAuto, preview) : psyClear()
            ListLoad()
        End If
    End Sub
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        PsyPrint(False)
    End Sub
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        PsyPrint(True)
    End Sub
    ''' <summary>
    ''' Returns False when the group record cannot be read; otherwise it returns psyGroupPrintOne's
    ''' result, which is always True.
    ''' </summary>
    Private Function PsyPrint(pgAuto As Integer, preview As Boolean) As Boolean
        If GetPrintRecord_pgAuto(pgAuto) Then
            Return psyGroupPrintOne(preview)
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Rebuilds the shared prtR from the stored group record rather than from the screen. Times go
    ''' through Val and a mask, so an sTime of "0930" prints as "09시 30분".
    ''' </summary>
    Private Function GetPrintRecord_pgAuto(pgAuto As Double) As Boolean
        prtR = New PrintRecord

        Dim pgR As New psyGroupRecord : pgR = New psyGroupRecord
        If psyGroupReadFromAuto(pgAuto, pgR) Then
            prtR.pDate = Format(Val(pgR.Ymd), "0000년 00월 00일")
            prtR.pTime = Format(Val(pgR.sTime), "00시 00분") & " ~ " & Format(Val(pgR.eTime), "00시 00분")
            prtR.Doctor = doctorNameSeek(pgR.Jinchal, pgR.Ymd)
            prtR.Host = pgR.Host
            prtR.Program = pgR.Program
            prtR.Theme = pgR.Theme
            prtR.Place = pgR.Place

            ' A 450-wide word-wrapping TextBox splits the content into printed lines, and the
            ' number of those lines later drives the page count.
            Dim a As New TextBox With {.Text = pgR.Content, .Width = 450, .Multiline = True, .WordWrap = True}
            Text_Return(a) : prtR.Content = a.Lines
            prtR.insign = pgR.inSign

            prtR.MaxPages = 1

            ' GROUP BY ps_chart keeps one name per patient even if that patient has several single
            ' rows.
            Dim sql As String = " SELECT ps_suname FROM psysingletherapy "
            sql += " WHERE ps_pgauto = " & pgR.Auto & " "
            sql += " AND ps_gubun = '" & SqlText(pgR.Gubun) & "' "
            sql += " AND ps_ymd = '" & SqlText(pgR.Ymd) & "' "
            sql += " AND ps_cancel <> '1' "
            sql += " GROUP BY ps_chart "
            sql += " ORDER BY ps_auto "

            Dim dt As DataTable = My_SELECT(myCon, sql, WSREC.DBDir)
            If dt.Rows.Count > 0 Then
                Dim rIndex As Integer = 0
                For Each rows As DataRow In dt.Rows
                    ' The array grows by one slot per row, so Names stays Nothing when no
                    ' participant is found.
                    ReDim Preserve prtR.Names(rIndex) : Dim pName = Trim(rows("ps_suname") & "")
                    prtR.Names(rIndex) = pName : rIndex += 1
                Next
            End If
            dt.Dispose() : dt = Nothing

            ' Pages are a ceiling division of rows by per-page capacity: 50 names at 49 per page
            ' gives (49 \ 49) + 1 = 2. MaxPages becomes the larger of 1, the name pages and the
            ' content pages. Any other psyGubun keeps a single page.
            Select Case psyGubun
                Case "NN021", "NN023"  ''개인,작업
                    Dim pgPages As Integer

                    If prtR.Names IsNot Nothing Then
                        pgPages = ((prtR.Names.Length - 1) \ 49) + 1 : If prtR.MaxPages < pgPages Then prtR.MaxPages = pgPages
                    End If
                    If prtR.Content IsNot Nothing Then
                        pgPages = ((prtR.Content.Length - 1) \ 23) + 1 : If prtR.MaxPages < pgPages Then prtR.MaxPages = pgPages
                    End If
                ' These layouts fit fewer names (28) but more content lines (26) per page than the
                ' other codes.
                Case "NN022", "NN062"
                    Dim pgPages As Integer
                    If prtR.Names IsNot Nothing Then
                        pgPages = ((prtR.Names.Length - 1) \ 28) + 1 : If prtR.MaxPages < pgPages Then prtR.MaxPages = pgPages
                    End If
                    If prtR.Content IsNot Nothing Then
                        pgPages = ((prtR.Content.Length - 1) \ 26) + 1 : If prtR.MaxPages < pgPages Then prtR.MaxPages = pgPages
                    End If
                Case "NN040", "NN090"
                    Dim pgPages As Integer

                    If prtR.Names IsNot Nothing Then
                        pgPages = ((prtR.Names.Length - 1) \ 49) + 1 : If prtR.MaxPages < pgPages Then prtR.MaxPages = pgPages
                    End If
                    If prtR.Content IsNot Nothing Then
                        pgPages = ((prtR.Content.Length - 1) \ 23) + 1 : If prtR.MaxPages < pgPages Then prtR.MaxPages = pgPages
                    End If
            End Select
        Else
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' A stored PrintSetting replaces the printer settings; without one, the page is set to
    ''' portrait.
    ''' </summary>
    Private Function psyGroupPrintOne(preview As Boolean) As Boolean
        Dim PrintDoc As New System.Drawing.Printing.PrintDocument
        If PrintSetting Is Nothing Then
            PrintDoc.DefaultPageSettings.Landscape = False
        Else
            PrintDoc.PrinterSettings = PrintSetting
        End If

        ' NowPage is reset at the start of each print job, so printing from the preview dialog
        ' starts again at page 1.
        AddHandler PrintDoc.BeginPrint, Sub(sender As Object, e As System.Drawing.Printing.PrintEventArgs) prtR.NowPage = 0

        AddHandler PrintDoc.PrintPage, AddressOf PsyPrint
        If preview = True Then
            Dim a As New System.Windows.Forms.PrintPreviewDialog
            a.Document = PrintDoc : a.ShowDialog() : a.Dispose()
        Else
            PrintDoc.Print() : PrintDoc.Dispose()
        End If

        Return True

    End Function



    ''' <summary>
    ''' Runs once per page. NowPage is raised before drawing, so PrintForm and PrintData see a
    ''' 1-based page number. With MaxPages 2, the first call asks for another page and the second
    ''' stops.
    ''' </summary>
    Private Sub PsyPrint(ByVal Sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim CPD As New cspDrawPrint.clsDrawPrint
        CPD.Set_Position(e, 100, 150, 0, 0)

        prtR.NowPage += 1
        PrintForm(CPD)
        PrintData(CPD)

        If prtR.NowPage >= prtR.MaxPages Then e.HasMorePages = False Else e.HasMorePages = True
        CPD = Nothing

    End Sub
End Class
