Option Strict Off
Option Explicit On

Imports System.Text
Imports cspModCommon
Imports cspVarSetup.clsVarSetup
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModels.Cs2002

Module modPsyTheraphy

    ''' <summary>
    ''' Win32 edit-control message EM_FMTLINES. TextReturn2 sends it with wParam -1 (nonzero), so
    ''' the control's text carries soft line-break marks (CR CR LF) at each word-wrap point, and
    ''' TextReturn2 then turns those marks into real line splits.
    ''' </summary>
    Private Const EM_FMTLINES As Integer = &HC8

    Public USINGNAME As String
    Public vModal As Integer
    Public LoadingHwnd As Integer
    Public nWeibgu As String
    Public EMRSIGN As Integer
    ''' <summary>
    ''' VB names ignore case, so PJINCHAL shares its name with the PJinchal parameters of InjukRead
    ''' and jyAdd. Inside those methods the parameter hides this field, and they use only the value
    ''' passed in.
    ''' </summary>
    Public PJINCHAL As String

    ''' <summary>
    ''' Win32 call that writes the current screen cursor position into lpPoint, which is passed
    ''' ByRef. It returns nonzero on success and zero on failure.
    ''' </summary>
    Public Declare Function GetCursorPos Lib "user32.dll" (ByRef lpPoint As Point) As Integer

    ''' <summary>
    ''' Row shape for the patientgroup table. patientGroupReadFromRsIt fills it from an it/ich join
    ''' and patientGroupInsert writes it. patientGroupRecordClear gives its string members
    ''' empty-string defaults rather than Nothing.
    ''' </summary>
    Structure patientGroupRecord
        Dim itAuto As Double
        Dim Chart As String
        Dim Ibymd As String              '// 입원일자 
        Dim psyGubun As String
        Dim Ymd As String
        Dim Group As String
        Dim groupName As String
        Dim Suname As String
        Dim Sex As String
        Dim Age As Integer
        Dim bsCode As String
        Dim Dc As String
        Dim inDate As String        '// 저장시각
        Dim Update As String         '// 변경시각
        Dim dcDate As String        '// 삭제시각
        Dim inUser As String        '// 저장자
        Dim upUser As String         '// 변경자
        Dim dcUser As String        '// 삭제자
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String
        Dim Saup As String
        Dim Yuhyung As String
        Dim Jumin As String
        Dim birthDay As String
        Dim Jinchal As String
    End Structure
    ''' <summary>
    ''' One psysingletherapy row. A pgAuto (ps_pgauto) of 0 marks a standalone record, and a nonzero
    ''' value joins it to a psygrouptherapy row through pg_auto; psySingleCheck and
    ''' OverlabExists_Therapy use that to tell the two apart. InjukRead refreshes FIbymd, Ibymd and
    ''' Teymd from the it table and stores the created jy id in jyAuto.
    ''' </summary>
    Structure psySingleRecord
        Dim Auto As Double
        Dim pgAuto As Double
        Dim Gubun As String
        Dim Cancel As String
        Dim Saup As String
        Dim Weibgu As String
        Dim Chart As String
        Dim Jinchal As String
        Dim Ymd As String
        Dim Dup As Integer
        Dim sTime As String
        Dim eTime As String
        Dim Suname As String
        Dim Yuhyung As String
        Dim FIbymd As String
        Dim Ibymd As String
        Dim Teymd As String
        Dim Sex As String
        Dim Age As String
        Dim bsCode As String
        Dim groupIndex As String
        Dim Group As String
        Dim groupName As String
        Dim Program As String
        Dim Theme As String
        Dim Content As String
        Dim ContentRTF As String
        Dim ysCode As String
        Dim ysMyung As String
        Dim jyAuto As Double
        Dim inDate As String        '// 저장시각
        Dim inUser As String        '// 저장자
        Dim Update As String         '// 변경시각
        Dim updateUser As String         '// 변경자
        Dim caDate As String        '// 삭제시각
        Dim cancelUser As String
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String
        Dim docDate As String
        Dim docUser As String
        Dim inSign As String
        Dim docSign As String
        Dim upSign As String
        Dim dcSign As String
        Dim inCert As String
        Dim docCert As String
        Dim upCert As String        '// EMR 업데이트자
        Dim dcCert As String
        Dim Etc6 As String
        Dim Etc7 As String
        Dim Etc8 As String
        Dim Etc9 As String
        Dim Etc10 As String
        Dim nsAuto As Integer
    End Structure

    ''' <summary>
    ''' One psygrouptherapy row as mapped by psyGroupReadFromRs. Dup numbers the sessions of the
    ''' same Gubun on one Ymd (see pgDupSeek), and groupIndex is normalised to "0" or "1" when the
    ''' row is read.
    ''' </summary>
    Structure psyGroupRecord
        Dim Auto As Double
        Dim Gubun As String
        Dim Cancel As String
        Dim Ymd As String
        Dim Dup As Integer
        Dim sTime As String
        Dim eTime As String
        Dim Jinchal As String
        Dim groupIndex As String
        Dim Group As String
        Dim groupName As String
        Dim Place As String
        Dim Host As String
        Dim Assistant As String
        Dim Program As String
        Dim Theme As String
        Dim Content As String
        Dim ContentRTF As String
        Dim Persons As String
        Dim inDate As String        '// 저장시각
        Dim inUser As String        '// 저장자
        Dim Update As String         '// 변경시각
        Dim updateUser As String         '// 변경자
        Dim caDate As String        '// 삭제시각
        Dim cancelUser As String
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String
        Dim docDate As String
        Dim docUser As String
        Dim inSign As String
        Dim docSign As String
        Dim upSign As String        '// EMR 업데이트자
        Dim dcSign As String
        Dim inCert As String
        Dim docCert As String
        Dim upCert As String        '// EMR 업데이트자
        Dim dcCert As String
        Dim Etc6 As String
        Dim Etc7 As String
        Dim Etc8 As String
        Dim Etc9 As String
        Dim Etc10 As String

        ''' <summary>
        ''' Neither psyGroupReadFromRs nor psyGroupRecordClear sets docName or SingleRecords. After
        ''' a clear, SingleRecords is Nothing, so a loop over it has to check for that first.
        ''' </summary>
        Dim docName As String
        Dim SingleRecords() As psySingleRecord

    End Structure

    ''' <summary>
    ''' Binds a fixed set of sort choices to a late-bound combo. Option Strict Off lets cmbObj be
    ''' any control that exposes DataSource, DisplayMember and ValueMember. Keys "0" to "5" are the
    ''' numbers sortKeyNameSeek understands, with "0" being its default room order, and the blank
    ''' key stands for no choice.
    ''' </summary>
    Sub sortComboSet(ByVal cmbObj As Object)

        Dim argDics As New Dictionary(Of String, String)

        ' Dictionary.Add throws ArgumentException on a repeated key, so every key here must stay
        ' distinct, including the single-space one.
        argDics.Add(" ", " ")
        argDics.Add("0", "0 병실별")
        argDics.Add("1", "1 차트번호별")
        argDics.Add("2", "2 수진자명별")
        argDics.Add("3", "3 유형별")
        argDics.Add("4", "4 성별")
        argDics.Add("5", "5 그룹별")

        ' A BindingSource over a Dictionary lists KeyValuePair items. The display member is
        ' therefore "Value", the labelled text, and the value member is "Key", the bare code the
        ' caller reads back.
        cmbObj.DataSource = New BindingSource(argDics, Nothing)
        cmbObj.DisplayMember = "Value"
        cmbObj.ValueMember = "Key"

    End Sub
    ''' <summary>
    ''' Returns bsh_jinchal from the most recent bsh row dated on or before Ymd for this itAuto,
    ''' chart and Ibymd, and passes that row's bsh_bscode back through bsCode. With rows dated A
    ''' &lt; B &lt; C and Ymd between B and C, the DESC order puts B first, so B's values are
    ''' returned. With no qualifying row, both results are empty strings.
    ''' </summary>
    Function bshSeek(ByVal itAuto As Double, ByVal Chart As String, ByVal Ibymd As String, ByVal Ymd As String, Optional ByRef bsCode As String = "") As String

        Dim rtn As String
        Dim bshRs As DataTable

        Dim SqlStr As String = " SELECT bsh_jinchal, bsh_bscode FROM bsh "

        SqlStr += " WHERE bsh_itauto = " & itAuto & " "
        SqlStr += " AND bsh_chart = '" & Chart & "' "
        SqlStr += " AND bsh_ibymd = '" & Ibymd & "' "
        ' bsh_ymd is compared as text. For "<=" to follow calendar order, Ymd must use the same
        ' fixed-width digit layout as the column.
        SqlStr += " AND bsh_ymd <= '" & Ymd & "' "
        SqlStr += " ORDER BY bsh_ymd DESC "
        bshRs = My_SELECT(myCon, SqlStr)
        If bshRs.Rows.Count = 0 Then
            rtn = ""
            bsCode = ""
        Else
            ' Appending "" turns a DBNull column value into an empty string before Trim, so a NULL
            ' bsh_jinchal gives "" instead of a cast error. The same idiom is used throughout this
            ' module.
            rtn = Trim(bshRs.Rows(0)("bsh_jinchal") & "")
            bsCode = Trim(bshRs.Rows(0)("bsh_bscode") & "")
        End If
        bshRs = Nothing

        Return rtn

    End Function
    ''' <summary>
    ''' True when at least one non-cancelled psysingletherapy row matches the therapy code, Saup,
    ''' Weibgu, chart and date. Unlike psySingleCheck, it does not restrict ps_pgauto, so rows that
    ''' belong to a group session also count.
    ''' </summary>
    Function psySingleExist(ByVal psyGubun As String, ByVal Saup As String, ByVal Weibgu As String,
                        ByVal Chart As String, ByVal Ymd As String) As Boolean

        Dim psySingleRs As DataTable
        Dim SqlStr As String

        SqlStr = " SELECT * FROM psysingletherapy "
        SqlStr += " WHERE ps_gubun = '" & psyGubun & "' "
        SqlStr += " AND ps_saup = '" & Saup & "' "
        SqlStr += " AND ps_weibgu = '" & Weibgu & "' "
        SqlStr += " AND ps_chart = '" & Chart & "' "
        SqlStr += " AND ps_ymd = '" & Ymd & "' "
        SqlStr += " AND ps_cancel <> '1' "
        ' This query names WSREC.DBDir as its database, while several neighbouring lookups rely on
        ' myCon's default database.
        psySingleRs = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        If psySingleRs.Rows.Count = 0 Then
            psySingleExist = False
        Else
            psySingleExist = True
        End If

    End Function

    ''' <summary>
    ''' Fills a late-bound combo with the group codes for one therapy code (gb_section '20',
    ''' gb_index '0'). A leading blank-key "전체그룹" entry comes first, then each group shown as "code
    ''' name" and keyed by its code. A gb_group value repeated in groupbase would make
    ''' Dictionary.Add throw.
    ''' </summary>
    Sub groupComboSet(ByVal objCombo As Object, ByVal psyGubun As String)

        Dim argDics As New Dictionary(Of String, String)

        Dim groupRs As DataTable
        Dim SqlStr As String

        SqlStr = " SELECT gb_group, gb_groupname FROM groupbase "
        SqlStr += " WHERE gb_section = '20' "
        SqlStr += " AND gb_gubun = '" & psyGubun & "' "
        SqlStr += " AND gb_index = '0' "
        SqlStr += " ORDER BY gb_group ASC "
        groupRs = My_SELECT(myCon, SqlStr)

        argDics.Add(" ", "  " & Space(1) & "전체그룹")

        If groupRs.Rows.Count > 0 Then
            For Each groupRow As DataRow In groupRs.Rows
                ' Under Option Strict Off, the gb_group object is converted to String implicitly
                ' to serve as the key. A NULL gb_group would fail that conversion.
                argDics.Add(groupRow("gb_group"), groupRow("gb_group") & Space(1) & groupRow("gb_groupname"))
            Next
        End If

        objCombo.DataSource = New BindingSource(argDics, Nothing)
        objCombo.DisplayMember = "Value"
        objCombo.ValueMember = "Key"

        groupRs = Nothing

    End Sub

    ''' <summary>
    ''' Lists each distinct bs_sil whose bs_symd..bs_eymd range covers Ymd, keyed and shown as a
    ''' four-digit number. For example, a bs_sil of "12" becomes key "0012" with label "0012 호실". A
    ''' non-numeric value becomes "0000" because Val returns 0.
    ''' </summary>
    Sub wardComboSet(ByVal objCombo As Object, ByVal Ymd As String)

        Dim bsRs As DataTable
        Dim SqlStr As String
        Dim argDics As New Dictionary(Of String, String)

        SqlStr = " SELECT DISTINCT bs_sil FROM bs "
        SqlStr = SqlStr & " WHERE bs_symd <= '" & Ymd & "'"
        SqlStr = SqlStr & " AND bs_eymd >= '" & Ymd & "'     "
        SqlStr = SqlStr & " ORDER BY bs_dong ASC, bs_sil ASC "
        bsRs = My_SELECT(myCon, SqlStr)

        argDics.Add(" ", "전체")

        If bsRs.Rows.Count > 0 Then
            For Each bsRow As DataRow In bsRs.Rows()
                ' Two raw bs_sil values that normalise to the same four digits, such as "12" and
                ' "012", produce the same key, and Dictionary.Add raises an exception on the
                ' second one.
                argDics.Add(Format(Val(Trim(bsRow!bs_sil & "")), "0000"), Format(Val(Trim(bsRow!bs_sil & "")), "0000") & " 호실")
            Next
        End If

        objCombo.DataSource = New BindingSource(argDics, Nothing)
        objCombo.DisplayMember = "Value"
        objCombo.ValueMember = "Key"


        bsRs = Nothing

    End Sub

    ''' <summary>
    ''' Checks the caller's view permission, then opens the single-patient chart dialog for one
    ''' therapy code. The date range runs from the admission date to the discharge date, or to today
    ''' when itTeymdSeek finds none. The call blocks until the dialog closes.
    ''' </summary>
    Sub ChartHistoryShow(ByVal psyGubun As String, ByVal psyName As String, ByVal psyEngName As String, Optional ByVal Chart As String = "", Optional ByVal Suname As String = "", Optional ByVal Sex As String = "",
                    Optional ByVal Age As String = "", Optional ByVal Ibymd As String = "", Optional ByVal bsCode As String = "", Optional ByVal UsrR As userRecord = Nothing,
                    Optional EMRSignAuto As String = "", Optional EMRDocSignAuto As String = "")

        ' Only an aSelect value of "1" grants viewing. Any other value, including blank, shows the
        ' message and returns without opening the form.
        If Trim(UsrR.aSelect) <> "1" Then
            Msg(UsrR.Name & "님은 `조회`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!")
            Exit Sub
        End If

        ' The Using block disposes the form once ShowDialog returns, so its fields cannot be read
        ' after this method ends.
        Using frmChildForm As New frmSingleChart(EMRSignAuto, EMRDocSignAuto)

            frmChildForm.psyGubun = psyGubun
            frmChildForm.psyName = psyName
            frmChildForm.psyEngName = psyEngName
            frmChildForm.sChart = Chart
            frmChildForm.sSuname = Suname
            frmChildForm.sSex = Sex
            frmChildForm.sAge = Age
            frmChildForm.sIbymd = Ibymd
            frmChildForm.sBscode = bsCode
            ' sTeymd is looked up once and reused as the end of the date range, while sSymd starts
            ' at the admission date Ibymd.
            frmChildForm.sTeymd = itTeymdSeek(Chart, Ibymd)
            frmChildForm.sSymd = Ibymd
            frmChildForm.sEymd = frmChildForm.sTeymd
            ' An empty discharge date means the stay is still open, so the range ends at today's
            ' date in yyyyMMdd form.
            If Trim(frmChildForm.sEymd) = "" Then
                frmChildForm.sEymd = Format(Today, "yyyyMMdd")
            End If

            frmChildForm.singleUsR = UsrR

            frmChildForm.SetDesktopLocation(0, 100)
            ' firstSetting runs after every property above is assigned and before ShowDialog, so
            ' it sees the complete context.
            frmChildForm.firstSetting()
            frmChildForm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Returns it_teymd for the chart and admission date, or "" when no it row matches or the
    ''' column is NULL. There is no ORDER BY, so when several rows match, the database decides which
    ''' one comes first.
    ''' </summary>
    Function itTeymdSeek(ByVal Chart As String, ByVal Ibymd As String) As String

        Dim rtn As String    ' 퇴원일자
        Dim itRs As DataTable

        Dim SqlStr As String = " SELECT it_teymd, it_suname FROM it "

        SqlStr += " WHERE it_chart = '" & Chart & "' "
        SqlStr += " AND it_ibymd = '" & Ibymd & "' "
        itRs = My_SELECT(myCon, SqlStr)

        If itRs.Rows.Count = 0 Then
            rtn = ""
        Else
            rtn = Trim(itRs.Rows(0)("it_teymd") & "")
        End If
        itRs = Nothing

        Return rtn

    End Function

    ''' <summary>
    ''' Runs TableCreate against WSREC.DBDir through myCon for seven tables. The last two are the
    ''' restraint tables that OverlabExists_Therapy reads when it checks 격리 and 강박 periods.
    ''' </summary>
    Sub psyTableCreate()

        ' 집단정신치료기록지 테이블 점검
        Call TableCreate(myCon, "", WSREC.DBDir, "psygrouptherapy")
        ' 개인정신치료기록지 테이블 점검
        Call TableCreate(myCon, "", WSREC.DBDir, "psysingletherapy")
        ' 서식지 테이블 점검
        Call TableCreate(myCon, "", WSREC.DBDir, "ss")
        ' 과 구분 테이블 점검
        Call TableCreate(myCon, "", WSREC.DBDir, "groupbase")
        ' 집단치료 환자 테이블 점검
        Call TableCreate(myCon, "", WSREC.DBDir, "patientgroup")
        Call TableCreate(myCon, "", WSREC.DBDir, "restraint")
        Call TableCreate(myCon, "", WSREC.DBDir, "restraintmonitoring")

    End Sub

    ''' <summary>
    ''' Jinchal is not assigned here, so it keeps whatever the variable held before. For a freshly
    ''' declared local, that is Nothing.
    ''' </summary>
    Sub patientGroupRecordClear(ByRef patR As patientGroupRecord)
        '
        '******************************************************************************
        '   참조정보   : {main}
        '   관련table  : {patientGroupRecord}
        '   기    능   : {patientGroupRecord} 정의된 테이블에 대한 레코드 변수 지우기 및 Deafault 값 설정
        '   Argument   : ByRef  patR As patientGroupRecord
        '   Return값   : 없음
        '******************************************************************************


        patR.itAuto = 0
        patR.Chart = ""
        patR.Ibymd = ""
        patR.psyGubun = ""
        patR.Ymd = ""
        patR.Group = ""
        patR.groupName = ""
        patR.Suname = ""
        patR.Sex = ""
        patR.Age = 0
        patR.bsCode = ""
        patR.Dc = ""
        patR.inDate = ""
        patR.Update = ""
        patR.dcDate = ""
        patR.inUser = ""
        patR.upUser = ""
        patR.dcUser = ""
        patR.Etc1 = ""
        patR.Etc2 = ""
        patR.Etc3 = ""
        patR.Etc4 = ""
        patR.Etc5 = ""
        patR.Yuhyung = ""
        patR.Jumin = ""
        patR.Saup = ""
        patR.birthDay = ""
    End Sub

    ''' <summary>
    ''' Writes one patientgroup row with REPLACE INTO, so a row that collides on a primary or unique
    ''' key is deleted and replaced rather than rejected. pg_dc is set to '0' and pg_indate to the
    ''' server time as yyyyMMddHHmmss. The update, delete, user and etc columns are written as empty
    ''' strings, and the record's Saup, Yuhyung, Jumin and birthDay are not stored.
    ''' </summary>
    Private Sub patientGroupInsert(ByVal patR As patientGroupRecord)

        Dim SqlStr As String

        SqlStr = " REPLACE INTO patientgroup "
        SqlStr = SqlStr & " ( pg_itauto, pg_chart, pg_ibymd, pg_psygubun, pg_ymd, pg_group, pg_groupname, pg_suname, pg_sex, pg_age, pg_bscode, pg_dc, pg_indate, pg_update, pg_dcdate, pg_inuser, "
        SqlStr = SqlStr & " pg_upuser, pg_dcuser, pg_etc1, pg_etc2, pg_etc3, pg_etc4, pg_etc5 ) "
        SqlStr = SqlStr & " VALUES ( "
        SqlStr = SqlStr & " @itAuto, @Chart, @Ibymd, @psyGubun, @Ymd, @Group, @groupName, @Suname, @Sex, "
        SqlStr = SqlStr & " @Age, @bsCode, '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '', '', '', '', '', '', '', '' ) "

        ' Values are bound as named parameters from an anonymous object whose property names match
        ' the @ placeholders. Renaming either side breaks the binding.
        DpExecute(myCon, SqlStr, New With {Key .itAuto = patR.itAuto, Key .Chart = patR.Chart, Key .Ibymd = patR.Ibymd, Key .psyGubun = patR.psyGubun,
                                           Key .Ymd = patR.Ymd, Key .Group = patR.Group, Key .groupName = patR.groupName, Key .Suname = patR.Suname,
                                           Key .Sex = patR.Sex, Key .Age = patR.Age, Key .bsCode = patR.bsCode}, WSREC.DBDir)

    End Sub

    ''' <summary>
    ''' psR is cleared before the query, so on a miss the caller gets a reset record (Cancel "0",
    ''' groupIndex "0") along with False. Cancelled rows (ps_cancel '1') are treated as not found.
    ''' </summary>
    Function psySingleReadFromAuto(ByVal psAuto As Double, ByRef psR As psySingleRecord) As Boolean

        Dim psyRs As DataTable
        Dim SqlStr As String

        psySingleRecordClear(psR)

        SqlStr = " SELECT * FROM psysingletherapy "
        SqlStr = SqlStr & " WHERE ps_auto = " & psAuto & " "
        SqlStr = SqlStr & " AND ps_cancel <> '1' "
        psyRs = My_SELECT(myCon, SqlStr)

        If psyRs.Rows.Count = 0 Then
            psySingleReadFromAuto = False
        Else
            psR = psySingleReadFromRs(psyRs.Rows(0))
            psySingleReadFromAuto = True
        End If

    End Function

    ''' <summary>
    ''' Maps a psygrouptherapy row onto a psyGroupRecord. Text columns go through the &amp; ""
    ''' DBNull idiom, but pg_auto and pg_dup are assigned directly, so a NULL in either raises a
    ''' cast error. The inUser member is read from pg_username.
    ''' </summary>
    Function psyGroupReadFromRs(ByVal dR As DataRow) As psyGroupRecord

        Dim pgR As psyGroupRecord

        psyGroupRecordClear(pgR)

        pgR.Auto = dR("pg_auto")
        pgR.Gubun = Trim(dR("pg_gubun") & "")
        pgR.Cancel = Trim(dR("pg_cancel") & "")
        pgR.Ymd = Trim(dR("pg_ymd") & "")
        pgR.Dup = dR("pg_dup")
        pgR.sTime = Trim(dR("pg_stime") & "")
        pgR.eTime = Trim(dR("pg_etime") & "")
        pgR.Jinchal = Trim(dR("pg_jinchal") & "")
        pgR.groupIndex = Trim(dR("pg_groupindex") & "")
        ' Any groupIndex other than "1" is forced to 0, which Option Strict Off stores as "0". A
        ' blank or "2" therefore reads back as "0".
        If Trim(pgR.groupIndex) <> "1" Then
            pgR.groupIndex = 0
        End If
        pgR.Group = Trim(dR("pg_group") & "")
        pgR.groupName = Trim(dR("pg_groupname") & "")
        pgR.Place = Trim(dR("pg_place") & "")
        pgR.Host = Trim(dR("pg_host") & "")
        pgR.Assistant = Trim(dR("pg_assistant") & "")
        pgR.Program = Trim(dR("pg_program") & "")
        pgR.Theme = Trim(dR("pg_theme") & "")
        pgR.Content = Trim(dR("pg_content") & "")
        pgR.ContentRTF = Trim(dR("pg_contentrtf") & "")
        pgR.Persons = Trim(dR("pg_persons") & "")
        pgR.inDate = Trim(dR("pg_indate") & "")
        pgR.inUser = Trim(dR("pg_username") & "")
        pgR.Update = Trim(dR("pg_update") & "")
        pgR.updateUser = Trim(dR("pg_updateuser") & "")
        pgR.caDate = Trim(dR("pg_cadate") & "")
        pgR.cancelUser = Trim(dR("pg_canceluser") & "")
        pgR.Etc1 = Trim(dR("pg_etc1") & "")
        pgR.Etc2 = Trim(dR("pg_etc2") & "")
        pgR.Etc3 = Trim(dR("pg_etc3") & "")
        pgR.Etc4 = Trim(dR("pg_etc4") & "")
        pgR.Etc5 = Trim(dR("pg_etc5") & "")
        pgR.docDate = Trim(dR("pg_docdate") & "")
        pgR.docUser = Trim(dR("pg_docuser") & "")

        ' The four signature columns hold binary data. Each is cast to Byte() only when it is
        ' neither DBNull nor Nothing; otherwise the local stays Nothing.
        Dim bytarr1 As Byte() = If(dR("pg_insign") IsNot DBNull.Value AndAlso dR("pg_insign") IsNot Nothing, CType(dR("pg_insign"), Byte()), Nothing)
        Dim bytarr2 As Byte() = If(dR("pg_upsign") IsNot DBNull.Value AndAlso dR("pg_upsign") IsNot Nothing, CType(dR("pg_upsign"), Byte()), Nothing)
        Dim bytarr3 As Byte() = If(dR("pg_dcsign") IsNot DBNull.Value AndAlso dR("pg_dcsign") IsNot Nothing, CType(dR("pg_dcsign"), Byte()), Nothing)
        Dim bytarr4 As Byte() = If(dR("pg_docsign") IsNot DBNull.Value AndAlso dR("pg_docsign") IsNot Nothing, CType(dR("pg_docsign"), Byte()), Nothing)

        ' The signature bytes are decoded with Encoding.Default, so the resulting strings depend
        ' on the platform's default encoding. A missing blob becomes "".
        pgR.inSign = If(bytarr1 Is Nothing, "", Text.Encoding.Default.GetString(bytarr1))
        pgR.upSign = If(bytarr2 Is Nothing, "", Text.Encoding.Default.GetString(bytarr2))
        pgR.dcSign = If(bytarr3 Is Nothing, "", Text.Encoding.Default.GetString(bytarr3))
        pgR.docSign = If(bytarr4 Is Nothing, "", Text.Encoding.Default.GetString(bytarr4))

        pgR.inCert = Trim(dR("pg_incert") & "")
        pgR.docCert = Trim(dR("pg_doccert") & "")
        pgR.upCert = Trim(dR("pg_upcert") & "")
        pgR.dcCert = Trim(dR("pg_dccert") & "")

        pgR.Etc6 = Trim(dR("pg_etc6") & "")
        pgR.Etc7 = Trim(dR("pg_etc7") & "")
        pgR.Etc8 = Trim(dR("pg_etc8") & "")
        pgR.Etc9 = Trim(dR("pg_etc9") & "")
        pgR.Etc10 = Trim(dR("pg_etc10") & "")
        Return pgR

    End Function

    ''' <summary>
    ''' Assigning Nothing to a structure resets every member to its default: 0 for numbers, Nothing
    ''' for strings. Only Cancel and groupIndex get an explicit "0". VB string comparison treats
    ''' Nothing as equal to "", so checks such as Trim(x) = "" still work on cleared members.
    ''' </summary>
    Sub psySingleRecordClear(ByRef psR As psySingleRecord)

        psR = Nothing
        psR.Cancel = "0"
        psR.groupIndex = "0"
    End Sub

    ''' <summary>
    ''' Maps a DataRow onto psySingleRecord through the dR helper, which returns Nothing for any
    ''' column the row's table lacks, so result sets holding only some ps_ columns can be passed. A
    ''' missing text column becomes "" through &amp; "", and a missing numeric column becomes 0. The
    ''' four sign members, Yuhyung, FIbymd and Teymd are never read here.
    ''' </summary>
    Function psySingleReadFromRs(ByVal dRc As DataRow) As psySingleRecord

        Dim psR As psySingleRecord
        Dim dR As Func(Of String, Object) = Function(Str As String)
                                                Return If(dRc.Table.Columns.Contains(Str), dRc(Str), Nothing)
                                            End Function

        psySingleRecordClear(psR)

        ' Numeric members take the value as it is. A missing column gives Nothing, which converts
        ' to 0, but a DBNull value raises a cast error.
        psR.Auto = dR("ps_auto")
        psR.pgAuto = dR("ps_pgauto")
        psR.Gubun = Trim(dR("ps_gubun") & "")
        psR.Cancel = Trim(dR("ps_cancel") & "")
        psR.Saup = Trim(dR("ps_saup") & "")
        psR.Weibgu = Trim(dR("ps_weibgu") & "")
        psR.Chart = Trim(dR("ps_chart") & "")
        psR.Jinchal = Trim(dR("ps_jinchal") & "")
        psR.Ymd = Trim(dR("ps_ymd") & "")
        psR.Dup = dR("ps_dup")
        psR.sTime = Trim(dR("ps_stime") & "")
        psR.eTime = Trim(dR("ps_etime") & "")
        psR.Suname = Trim(dR("ps_suname") & "")
        psR.Ibymd = Trim(dR("ps_ibymd") & "")
        psR.Sex = Trim(dR("ps_sex") & "")
        psR.Age = Trim(dR("ps_age") & "")
        psR.bsCode = Trim(dR("ps_bscode") & "")
        psR.groupIndex = Trim(dR("ps_groupindex") & "")
        psR.Group = Trim(dR("ps_group") & "")
        psR.groupName = Trim(dR("ps_groupname") & "")
        psR.Program = Trim(dR("ps_program") & "")
        psR.Theme = Trim(dR("ps_theme") & "")
        psR.Content = Trim(dR("ps_content") & "")
        psR.ContentRTF = Trim(dR("ps_contentrtf") & "")
        psR.ysCode = Trim(dR("ps_yscode") & "")
        psR.ysMyung = Trim(dR("ps_ysmyung") & "")
        psR.jyAuto = dR("ps_jyauto")
        psR.inDate = Trim(dR("ps_indate") & "")
        psR.inUser = Trim(dR("ps_username") & "")
        psR.Update = Trim(dR("ps_update") & "")
        psR.updateUser = Trim(dR("ps_updateuser") & "")
        psR.caDate = Trim(dR("ps_cadate") & "")
        psR.cancelUser = Trim(dR("ps_canceluser") & "")
        psR.Etc1 = Trim(dR("ps_etc1") & "")
        psR.Etc2 = Trim(dR("ps_etc2") & "")
        psR.Etc3 = Trim(dR("ps_etc3") & "")
        psR.Etc4 = Trim(dR("ps_etc4") & "")
        psR.Etc5 = Trim(dR("ps_etc5") & "")
        psR.docDate = Trim(dR("ps_docdate") & "")
        psR.docUser = Trim(dR("ps_docuser") & "")
        psR.inCert = Trim(dR("ps_incert") & "")
        psR.docCert = Trim(dR("ps_doccert") & "")
        psR.upCert = Trim(dR("ps_upcert") & "")
        psR.dcCert = Trim(dR("ps_dccert") & "")
        psR.Etc6 = Trim(dR("ps_etc6") & "")
        psR.Etc7 = Trim(dR("ps_etc7") & "")
        psR.Etc8 = Trim(dR("ps_etc8") & "")
        psR.Etc9 = Trim(dR("ps_etc9") & "")
        psR.Etc10 = Trim(dR("ps_etc10") & "")
        Return psR

    End Function

    ''' <summary>
    ''' Translates a grid column index into a sort key for sortKeyNameSeek. Column 0 gives 2
    ''' (수진자명별), 1 gives 4 (성별), 3 gives 1 (차트번호별), 4 gives 3 (유형별) and 6 gives 5 (그룹별). Any other
    ''' column, such as 2 or 5, leaves the function's default of 0, which sortKeyNameSeek reports as
    ''' 병실별.
    ''' </summary>
    Public Function sortKeySeek(ByVal Col As Integer) As Integer

        'psysingletherapyset 에서 SortKey정보 찾기

        Select Case Col
            Case 0
                sortKeySeek = 2
            Case 1
                sortKeySeek = 4
            Case 3
                sortKeySeek = 1
            Case 4
                sortKeySeek = 3
            Case 6
                sortKeySeek = 5
        End Select

    End Function
    ''' <summary>
    ''' Returns the label for a sort key. Keys 1 to 5 have their own labels, and every other value,
    ''' including 0 and negatives, falls through to 병실별. The labels match the sortComboSet texts
    ''' without their leading digit.
    ''' </summary>
    Function sortKeyNameSeek(nSort As Integer) As String

        Select Case nSort
            Case 1      '차트번호별
                sortKeyNameSeek = "차트번호별"
            Case 2      '수진자명별
                sortKeyNameSeek = "수진자명별"
            Case 3      '유형별
                sortKeyNameSeek = "유형별"
            Case 4      '성별
                sortKeyNameSeek = "성별"
            Case 5      '그룹별
                sortKeyNameSeek = "그룹별"
            Case Else '없으면 병실별
                sortKeyNameSeek = "병실별"
        End Select

    End Function
    ''' <summary>
    ''' Looks for standalone (ps_pgauto = 0), non-cancelled records with the same therapy code,
    ''' Saup, Weibgu, chart and date, and returns True when any exist. psyMessage gets one
    ''' back-quoted name per row, and since every row shares spsyGubun, two matches give
    ''' "`name`,`name`". Get_psyName returns Nothing for an unknown code, which shows as "``".
    ''' </summary>
    Function psySingleCheck(ByVal spsyGubun As String, ByVal Saup As String, ByVal Weibgu As String,
                       ByVal Chart As String, ByVal Ymd As String, ByRef psyMessage As String) As Boolean

        Dim psyRs As DataTable
        Dim SqlStr As String
        Dim psyName As String

        ' psyMessage is cleared first, so a False result always comes with an empty message.
        psyMessage = ""

        SqlStr = " SELECT * FROM psysingletherapy "
        SqlStr += " WHERE 1=1 "
        SqlStr += " AND ps_pgauto = 0 "
        SqlStr += " AND ps_gubun = '" & spsyGubun & "' "
        SqlStr += " AND ps_saup = '" & Saup & "' "
        SqlStr += " AND ps_weibgu = '" & Weibgu & "' "
        SqlStr += " AND ps_chart = '" & Chart & "' "
        SqlStr += " AND ps_ymd = '" & Ymd & "' "
        SqlStr += " AND ps_cancel <> '1' "
        psyRs = My_SELECT(myCon, SqlStr)

        If psyRs.Rows.Count = 0 Then
            psySingleCheck = False
            psyRs = Nothing
        Else
            For Each psyRow As DataRow In psyRs.Rows
                psyName = Get_psyName(Trim(psyRow("ps_gubun") & ""))
                If Trim(psyMessage) = "" Then
                    psyMessage = "`" & psyName & "`"
                Else
                    psyMessage = psyMessage & ",`" & psyName & "`"
                End If
            Next
            psyRs = Nothing
            psySingleCheck = True
        End If

    End Function

    ''' <summary>
    ''' Builds the jr and jy records behind a therapy record. It fills a jrRecord from admission
    ''' (it, ich) or outpatient data, makes sure the month's tables exist, then reuses the stored jr
    ''' row or inserts one. When ysSeek accepts psR.ysCode, it may add a jy line through jyAdd,
    ''' updates jr_etc3/jr_etc4, and saves history once a jy id exists. It returns False only when
    ''' no jr row exists and the wj/bh lookup also finds nothing; every other path, including one
    ''' where ysSeek rejects the code, returns True.
    ''' </summary>
    Function InjukRead(ByRef psR As psySingleRecord, ByVal Gonghyu As String, ByVal UsrR As userRecord, ByVal PJinchal As String,
                         Optional ByVal notDuplicate As Boolean = False, Optional groupAdd As Boolean = False, Optional SaveGubun As String = "0",
                        Optional EMRSignAuto As String = "", Optional EMRDocSignAuto As String = "") As Boolean

        Dim SqlStr As String

        Dim Jr As jrRecord
        Dim Jy As jyRecord

        Dim WaRs As DataTable

        Dim jrTbl As String
        Dim jyTbl As String
        Dim jcTbl As String
        Dim jsTbl As String
        Dim jiTbl As String
        Dim syTbl As String


        ' The history table name comes from the chart. TableExist is called with it before any
        ' write, the same way the monthly tables are checked further down.
        Dim DdTable As String = HistoryTableNameSeek(psR.Chart, False)

        Jr = Nothing
        Jy = Nothing

        Call TableExist(myCon, "history", WSREC.DBDir, DdTable, True)

        '// 진료정보 grid에서 환자선택
        Jr.Auto = 0
        Jr.ChkTime = "0"
        Jr.sjHuhyu = "0"
        Jr.sjGubun = "0"
        Jr.Stat = "0"
        Jr.Simsa = "0"
        Jr.Gongdong = "0"
        Jr.Jr1 = "0"
        Jr.Jr2 = "0"
        Jr.Jr3 = "0"
        Jr.Jr4 = "0"
        Jr.Np = "0"
        Jr.Chojae = "1"
        Jr.Yewe = "*"
        ' Weibgu collapses to two values: "2" stays "2", and any other input, blank included,
        ' becomes "1", which also selects the admission branch below.
        Jr.Weibgu = If(psR.Weibgu <> "2", "1", "2")
        Jr.Chart = psR.Chart
        Jr.Jinchal = psR.Jinchal
        ' Dd is the two characters at positions 7 and 8 of Ymd, which are the day digits of a
        ' yyyyMMdd string.
        Jr.Dd = Mid(psR.Ymd, 7, 2)
        Jr.Ymd = psR.Ymd
        Jr.Time = Format(DateAndTime.Now, "HHmm")
        Jr.Username = UsrR.ID

        If psR.Weibgu <> "2" Then

            ' Finds an admission that started on or before Ymd and is either open (blank it_teymd)
            ' or ended on or after Ymd. LIMIT 1 without ORDER BY means at most one row is used. If
            ' none matches, psR keeps the caller's Ibymd, and Jr gets no sex, birthday or age
            ' here.
            SqlStr = " SELECT * FROM it 
                 WHERE it_chart = @Chart
                 AND it_ibymd <= @Ymd 
                 AND ( it_teymd = '' OR ( it_teymd <> '' AND it_teymd >= @Ymd)) limit 1 "
            For Each itr In DpQuery(Of It)(myCon, SqlStr, New With {Key .Chart = psR.Chart, Key .Ymd = psR.Ymd}, "cs2002")
                psR.FIbymd = itr.Fymd
                psR.Ibymd = itr.Ibymd
                psR.Teymd = itr.Teymd
                Jr.Gongsang = itr.Gongsang

                Jr.birthDay = itr.Birthday
                Jr.Sex = itr.Sex
                ' Age takes the first three characters of AgeCalculate's result, and Val reads the
                ' leading number. A result starting "45y" gives 45, and an empty result gives 0.
                Jr.Age = Val(Strings.Left(AgeCalculate(Jr.Ymd, Jr.birthDay), 3))

            Next

            Dim ichChart As String = Jr.Chart
            Dim ichIbymd As String = psR.Ibymd
            Dim ichYmd As String = psR.Ymd

            ' Takes the latest ich entry for this admission that starts on or before Ymd, limited
            ' to ch_jabo below '1' and ch_kwamok below '80', both compared as text. Its Saup,
            ' Yuhyung and Etc3 feed Jr. When no row matches, Jr.Saup stays empty, and the jinryo
            ' database name below is just WSREC.JinryoDir.
            SqlStr = " SELECT * FROM ich 
                 WHERE ch_chart = @ichChart
                 AND ch_ibymd = @ichIbymd
                 AND ch_startymd <= @ichYmd
                 AND ch_jabo < '1' 
                 AND ch_kwamok < '80'
                 ORDER BY ch_startymd DESC limit 1"
            For Each ichR In DpQuery(Of Ich)(myCon, SqlStr, New With {Key .ichChart = ichChart, Key .ichIbymd = ichIbymd, Key .ichYmd = ichYmd}, "cs2002")
                Jr.Saup = ichR.Saup
                Jr.Yuhyung = ichR.Yuhyung
                Jr.Gongdong = ichR.Etc3

                ' A group booking passes the current Jinchal to bsCodeSeek, while a single booking
                ' passes an empty string instead.
                If groupAdd Then
                    psR.bsCode = bsCodeSeek(myCon, psR.Chart, psR.Ibymd, psR.Ymd, Jr.Jinchal)
                Else
                    psR.bsCode = bsCodeSeek(myCon, psR.Chart, psR.Ibymd, psR.Ymd, "")
                End If

            Next

        Else    '// 외래진료

            ' Outpatient path: the site and Yuhyung come straight from the caller's psR instead of
            ' from the admission tables.
            Jr.Saup = psR.Saup
            Jr.Yuhyung = psR.Yuhyung

            Jr.Gongdong = Nothing

        End If

        ' When Jr.Jinchal fails the DoctorData.IsPsyDoctor check for the date, the consult lookup
        ' is tried with the chart and date. All later jr and jy lookups key on Jr.Jinchal.
        If DoctorData.IsPsyDoctor(Jr.Jinchal, psR.Ymd) = False Then
            ConsultRepository.TryGetConsultPsyJinchal(psR.Chart, psR.Ymd, Jr.Jinchal)
        End If

        ' psR.Yuhyung is set to the value actually used, so the caller sees the same Yuhyung as
        ' the stored rows.
        psR.Yuhyung = Jr.Yuhyung

        ' 현재의 날짜를 기준으로 테이블명 구하기
        jrTbl = "jr" & Strings.Left(psR.Ymd, 6)
        jyTbl = "jy" & Strings.Left(psR.Ymd, 6)
        jcTbl = "jc" & Strings.Left(psR.Ymd, 6)
        jsTbl = "js" & Strings.Left(psR.Ymd, 6)
        syTbl = "sy" & Strings.Left(psR.Ymd, 6)
        jiTbl = "ji" & Strings.Left(psR.Ymd, 6)


        ' The jinryo database is per site: WSREC.JinryoDir followed by Jr.Saup. Jr.Saup must
        ' therefore already be set at this point.
        Dim JinryoDBName As String = WSREC.JinryoDir & Jr.Saup

        Call TableExist(myCon, "jinryo", JinryoDBName, jrTbl, True)
        Call TableExist(myCon, "jinryo", JinryoDBName, jyTbl, True)
        Call TableExist(myCon, "jinryo", JinryoDBName, jcTbl, True)
        Call TableExist(myCon, "jinryo", JinryoDBName, jsTbl, True)
        Call TableExist(myCon, "jinryo", JinryoDBName, syTbl, True)
        Call TableExist(myCon, "jinryo", JinryoDBName, jiTbl, True)

        ' If a jr row exists for this site, Weibgu, chart, Yuhyung, Jinchal and date, it replaces
        ' Jr entirely, Auto included. Otherwise the wj/bh data is fetched and a new jr row is
        ' written.
        If jrRead(Jr, jrTbl) = False Then
            ' Joins wj to bh by chart and takes the newest bh entry with the same Yuhyung whose
            ' bh_chymd is on or before Ymd. Decryptsql adds a decrypted copy of wj_jumin under the
            ' alias wjjumin.
            SqlStr = " SELECT *, " & Decryptsql("wj_jumin", "wjjumin") & " FROM wj, bh "
            SqlStr = SqlStr & " WHERE wj_chart = bh_chart "
            SqlStr = SqlStr & " AND wj_chart = '" & Jr.Chart & "' "
            SqlStr = SqlStr & " AND bh_yuhyung = '" & Jr.Yuhyung & "' "
            SqlStr = SqlStr & " AND bh_chymd <= '" & Jr.Ymd & "' "
            SqlStr = SqlStr & " ORDER BY bh_chymd DESC "
            WaRs = My_SELECT(myCon, SqlStr, WSREC.DBDir)
            ' With no wj/bh row, no jr row can be built, so the method stops here with False
            ' before anything is inserted.
            If WaRs.Rows.Count = 0 Then
                WaRs = Nothing
                InjukRead = False
                Exit Function
            Else
                Jr.Suname = Trim(WaRs.Rows(0)("wj_suname") & "")
                Jr.Jumin = DecryptValue(Trim(WaRs.Rows(0)("wjjumin") & ""), "")
                ' Outpatients never went through the it query, so their birthday, sex and age come
                ' from wj here.
                If psR.Weibgu = "2" Then
                    Jr.birthDay = Trim(WaRs.Rows(0)("wj_birthday") & "")
                    Jr.Sex = Trim(WaRs.Rows(0)("wj_sex") & "")
                    Jr.Age = Val(Strings.Left(AgeCalculate(Jr.Ymd, Jr.birthDay), 3))
                End If
                Jr.SaupKiho = Trim(WaRs.Rows(0)("bh_saupkiho") & "")
                Jr.Jungno = Trim(WaRs.Rows(0)("bh_jungno") & "")
                Jr.Piboname = Trim(WaRs.Rows(0)("bh_piboname") & "")
                Jr.Jongbl = Trim(WaRs.Rows(0)("bh_jongbl") & "")

                Jr.Kwamok = doctorKwamokSeek(Jr.Jinchal, Jr.Ymd)
                ' Only Yuhyung "05" copies bh_okymd into SisulKiho; other types leave it unset.
                If Trim(Jr.Yuhyung) = "05" Then
                    Jr.SisulKiho = Trim(WaRs.Rows(0)("bh_okymd") & "")
                End If
                Jr.Jr12 = 0
                Jr.Jr3 = 0
                Jr.Jr4 = 0
                WaRs = Nothing

                Call jinchalMyungSeek(Jr.Jinchal, Jr.Ymd, "", Jr.Jr5, Jr.Jr6) '접수자 seek

                ' jrTableInsert's result is not used as the id. The new Auto is read back by
                ' jrAutoSeek with the same key fields, so those fields must not change between the
                ' two calls.
                Call jrTableInsert(WSREC.JinryoDir, Jr, jrTbl, EMRSignAuto, EMRDocSignAuto)

                Jr.Auto = jrAutoSeek(WSREC.JinryoDir, jrTbl, Jr.Saup, Jr.Weibgu, Jr.Chart, Jr.Yuhyung, Jr.Jinchal, Jr.Ymd, "", "", "", "", "", "", "", "", "", Nothing, Nothing)
            End If
        End If

        ' ysSeek fills Jy for psR.ysCode on the date. When it returns False, nothing below runs
        ' and the method still returns True.
        If ysSeek(psR.ysCode, Jr.Ymd, Gonghyu, Jr, Jy, UsrR) = True Then

            ' With notDuplicate False, the line is always added. With True, jyExistSeek must find
            ' no active jy row with the same keys and ysCode. OrElse skips that lookup entirely in
            ' the first case.
            If notDuplicate = False OrElse jyExistSeek(jyTbl, Jr.Saup, Jr.Weibgu, Jr.Chart, Jr.Yuhyung, Jr.Jinchal, Jr.Ymd, psR.ysCode) = False Then
                ' jyAuto is reset so that a SaveGubun other than "0" leaves it at 0. That skips
                ' HistorySave at the end, while the jr_etc3/jr_etc4 update below still runs.
                psR.jyAuto = 0
                If SaveGubun = "0" Then
                    psR.jyAuto = jyAdd(Jr, Jy, psR, jyTbl, syTbl, jiTbl, UsrR, PJinchal, groupAdd, EMRSignAuto, EMRDocSignAuto)
                End If

                ' With Setup206 "Y", Jr.Etc3 and Jr.Etc4 are passed to clsPA.jrPickupedSeek to
                ' set. Otherwise both are set to "2" before being written back.
                If UCase(WSREC.Setup206) = "Y" Then
                    Call clsPA.jrPickupedSeek(False, JinryoDBName, Jr.Auto, Jr.Chart, Jr.Ymd, Jr.Etc3, Jr.Etc4)
                Else
                    Jr.Etc3 = "2"
                    Jr.Etc4 = "2"
                End If

                SqlStr = " UPDATE " & jrTbl & " SET "
                SqlStr = SqlStr & " jr_etc3 = '" & Jr.Etc3 & "', "
                SqlStr = SqlStr & " jr_etc4 = '" & Jr.Etc4 & "' "
                SqlStr = SqlStr & " WHERE jr_auto = " & Jr.Auto & " "
                Call My_EXECUTE(myCon, SqlStr, JinryoDBName)
                ' Etc12 is only populated when jrRead loaded an existing row. A value of "2" is
                ' rewritten as "1" in a separate update.
                If Trim(Jr.Etc12) = "2" Then
                    Jr.Etc12 = "1"
                    SqlStr = " UPDATE " & jrTbl & " SET "
                    SqlStr = SqlStr & " jr_etc12 = '" & Jr.Etc12 & "' "
                    SqlStr = SqlStr & " WHERE jr_auto = " & Jr.Auto & " "
                    Call My_EXECUTE(myCon, SqlStr, JinryoDBName)
                End If
            End If
        End If

        ' History is saved only when a jy line was actually inserted, which requires SaveGubun "0"
        ' and an accepted, non-duplicate code.
        If psR.jyAuto > 0 Then
            HistorySave(Jr, DdTable)
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns the next jy_dup for the key: the MAX over active rows plus one. IFNULL turns an
    ''' empty set into 0, so the first line gets 1, and existing dups 1 and 2 give 3. The table
    ''' carries the site database prefix, so myCon's default database does not matter here.
    ''' </summary>
    Private Function jyDupSeek(ByVal Jr As jrRecord, ByVal jyTbl As String) As Integer

        Dim SqlStr As String
        Dim jyRs As DataTable

        SqlStr = " SELECT IFNULL(MAX(jy_dup), 0) AS dup FROM " & WSREC.JinryoDir & Jr.Saup & "." & jyTbl & " "
        SqlStr = SqlStr & " WHERE jy_saup = '" & Jr.Saup & "' "
        SqlStr = SqlStr & " AND jy_weibgu = '" & Jr.Weibgu & "' "
        SqlStr = SqlStr & " AND jy_chart = '" & Jr.Chart & "' "
        SqlStr = SqlStr & " AND jy_yuhyung = '" & Jr.Yuhyung & "' "
        SqlStr = SqlStr & " AND jy_jinchal = '" & Jr.Jinchal & "' "
        SqlStr = SqlStr & " AND jy_ymd = '" & Jr.Ymd & "' "
        SqlStr = SqlStr & " AND jy_dc <> '1' "

        jyRs = My_SELECT(myCon, SqlStr)
        If jyRs.Rows.Count = 0 Then
            jyDupSeek = 1
        Else
            If IsDBNull(jyRs.Rows(0)("Dup")) Then
                jyDupSeek = 1
            Else
                jyDupSeek = jyRs.Rows(0)("Dup") + 1
            End If
            jyRs = Nothing
        End If

    End Function

    ''' <summary>
    ''' Inserts one jy line and the rows tied to it. It numbers the line with jyDupSeek and
    ''' jyMaxSeqSeek, stamps user and time, writes jy, and refreshes the jr calculation text. It
    ''' then writes the sy row, plus a ji row when Setup204 is "Y" and an md row when Setup206 is
    ''' "Y". It returns the new jy id, which InjukRead stores in psR.jyAuto.
    ''' </summary>
    Private Function jyAdd(ByVal Jr As jrRecord, ByVal Jy As jyRecord, ByVal psR As psySingleRecord, ByVal jyTbl As String,
                            ByVal syTbl As String, ByVal jiTbl As String, ByVal tUsrR As userRecord, ByVal PJinchal As String,
                              Optional groupAdd As Boolean = False, Optional EMRSignAuto As String = "", Optional EMRDocSignAuto As String = "") As Double

        Dim SqlStr As String
        Dim dup As Integer
        Dim mdDup As Integer
        Dim mdAuto As Double
        Dim ilToMax As Integer

        dup = jyDupSeek(Jr, jyTbl)

        ' jyMaxSeqSeek returns the sequence already used under this jr row. A result of 0 means
        ' none, so the line takes its dup number; otherwise it goes one past the maximum, so a
        ' maximum of 4 gives 5.
        ilToMax = jyMaxSeqSeek(WSREC.JinryoDir, jyTbl, Jr.Saup, Jr.Auto)

        If ilToMax = 0 Then
            ilToMax = dup
        Else
            ilToMax = ilToMax + 1
        End If
        Jy.Dup = dup
        Jy.mIlTo = ilToMax
        ' Jy10 and Jy11 both record the user id, a tab, and yyyyMMddHHmmss from the local clock.
        Jy.Jy10 = tUsrR.ID & vbTab & Format(Now, "yyyyMMddHHmmss")
        Jy.Jy11 = tUsrR.ID & vbTab & Format(Now, "yyyyMMddHHmmss")
        ' orderNumber is the sequence padded to five digits, then Ymd, then the local time as
        ' HHmmssfff. Sequence 7 with an eight-character Ymd gives a 22-character string starting
        ' "00007".
        Jy.orderNumber = Format(Jy.mIlTo, "00000") & Jr.Ymd & Format(DateTime.Now, "HHmmssfff")
        ' For single bookings, the doc fields start empty and get the user and server time only
        ' when PJinchal is not blank. Group bookings leave the doc fields as ysSeek or earlier
        ' code left them.
        If groupAdd = False Then
            Jy.docUser = ""
            Jy.docDate = ""
            Jy.docCert = ""
            If Trim(PJinchal) <> "" Then
                Jy.docUser = Trim(tUsrR.ID)
                Jy.docDate = ServerTimeSeek()
            End If
        End If

        Jy.Auto = jyTableInsert(WSREC.JinryoDir, Jr, Jy, jyTbl, PJinchal, EMRSignAuto, EMRDocSignAuto, tUsrR.ID, 0, False, "")

        ' The jr calculation text is refreshed after the jy insert, so it includes the new line.
        Call CalTextUpdate(WSREC.JinryoDir, False, Jr, Jr.Ymd, "jr" & Strings.Left(Jr.Ymd, 6), jyTbl)

        '경과기록지 insert
        Call syTableInsert(WSREC.JinryoDir, Jr, Jy, syTbl, "A", "집단정신치료기록지", PJinchal, EMRSignAuto, EMRDocSignAuto, tUsrR.ID, False, "")

        ' 개별지시처방 insert
        If UCase(WSREC.Setup204) = "Y" Then
            Call jiTableInsert(WSREC.JinryoDir, Jr, Jy, jiTbl, PJinchal, dup, EMRSignAuto, EMRDocSignAuto, tUsrR.ID, "")
        End If

        If UCase(WSREC.Setup206) = "Y" Then

            ' An md row is written only when mdAutoSeek returns 0 for this jy id.
            mdAuto = mdAutoSeek(Jr.Saup, Jr.Chart, Jr.Ymd, Jy.Auto, False)
            If mdAuto = 0 Then
                ' mdMaxDupSeek's result goes into md_dup unchanged.
                mdDup = mdMaxDupSeek(Jr.Saup, Jr.Chart, Jr.Ymd, False)

                ' md_auto is NULL, so the database assigns the id. The first check slot is
                ' pre-marked '1' with the user's name and time '0000', and the other five stay
                ' blank. md_ilto takes Jy.ilTo, not the mIlTo set above.
                SqlStr = " REPLACE INTO md "
                SqlStr += " ( md_auto, md_saup, md_chart, md_ibymd, md_ymd, md_dup, md_teymd, md_yuhyung, md_bscode, md_jinchal, md_suname, md_jumin, md_nurse, md_weymd, md_ilto, "
                SqlStr += " md_haesu, md_hcode, md_mcode, md_yongbup, md_chamgo, md_yscode, md_chk1, md_user1, md_time1, md_chk2, md_user2, md_time2, md_chk3, md_user3, md_time3, "
                SqlStr += " md_chk4, md_user4, md_time4, md_chk5, md_user5, md_time5, md_chk6, md_user6, md_time6, md_username, md_jyauto, md_etc1, md_etc2, md_etc3, md_etc4, md_etc5, "
                SqlStr += " md_dc, md_sign1, md_sign2, md_sign3, md_sign4, md_sign5, md_sign6, md_cert1, md_cert2, md_cert3, md_cert4, md_cert5, md_cert6, md_etc6, md_etc7, md_etc8, "
                SqlStr += " md_etc9, md_etc10 ) "
                SqlStr += " VALUES ( "
                SqlStr += " NULL, '" & Jr.Saup & "', '" & Jr.Chart & "', '" & psR.Ibymd & "', '" & Jr.Ymd & "', " & mdDup & ", '" & psR.Teymd & "', "
                SqlStr += " '" & Jr.Yuhyung & "', '" & psR.bsCode & "', '" & Jr.Jinchal & "', '" & Jr.Suname & "', '', "
                SqlStr += " '" & tUsrR.Name & "', ' ', '" & Jy.ilTo & "', '" & Jy.Haesu & "', '" & Jy.hCode & "', '" & Jy.mCode & "', '" & Jy.Yongbup & "', "
                SqlStr += " '" & Jy.Chamgo & "', '" & Jy.ysCode & "', '1', '" & tUsrR.Name & "', '0000', ' ', ' ', ' ', ' ', ' ', ' ', ' ', ' ', ' ', ' ', ' ', "
                SqlStr += " ' ', ' ', ' ', ' ', '" & tUsrR.ID & "', " & Jy.Auto & ", '" & Jy.Myung & "', ' ', ' ', ' ', ' ', '0', NULL, NULL, NULL, NULL, NULL, NULL, "
                SqlStr += " '', '', '', '', '', '', '', '', '', '', '' ) "

                ' mdAuto is passed to My_EXECUTE and then used in the log filter, so the log entry
                ' targets whatever id that call leaves in mdAuto.
                Call My_EXECUTE(myCon, SqlStr, WSREC.DBDir, mdAuto)
                Call CsLog.Save(WSREC.DBDir, "md", SaveLogKind.InsertLog, tUsrR.ID, $"AND md_auto = {mdAuto}", "psy")

            End If
        End If

        jyAdd = Jy.Auto

    End Function

    ''' <summary>
    ''' True when an active jy line exists with the same site, Weibgu, chart, Yuhyung, Jinchal, date
    ''' and ysCode. InjukRead uses it to skip duplicates.
    ''' </summary>
    Function jyExistSeek(ByVal jyTbl As String, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String,
                      ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String, ByVal ysCode As String) As Boolean

        Dim SqlStr As String
        Dim jyRs As DataTable

        SqlStr = " SELECT jy_auto FROM " & WSREC.JinryoDir & Saup & "." & jyTbl & " "
        SqlStr = SqlStr & " WHERE jy_saup = '" & Saup & "' "
        SqlStr = SqlStr & " AND jy_weibgu = '" & Weibgu & "' "
        SqlStr = SqlStr & " AND jy_chart = '" & Chart & "' "
        SqlStr = SqlStr & " AND jy_yuhyung = '" & Yuhyung & "' "
        SqlStr = SqlStr & " AND jy_jinchal = '" & Jinchal & "' "
        SqlStr = SqlStr & " AND jy_ymd = '" & Ymd & "' "
        SqlStr = SqlStr & " AND jy_yscode = '" & ysCode & "' "
        SqlStr = SqlStr & " AND jy_dc <> '1' "
        jyRs = My_SELECT(myCon, SqlStr)
        If jyRs.Rows.Count = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Loads the active jr row for Jr's key fields into Jr, or returns False and leaves Jr
    ''' untouched when none exists. Each matching row overwrites Jr in turn, so if there are
    ''' several, the last one returned wins. Several members are copied into alias members as well,
    ''' such as Jr1/Etc1, Duty/Etc6 and Restrict/Etc13.
    ''' </summary>
    Private Function jrRead(ByRef Jr As jrRecord, ByVal jrTbl As String) As Boolean

        Dim bindStr As String

        bindStr = $" SELECT *, {Decryptsql("jr_jumin", "jrjumin")} FROM {WSREC.JinryoDir & Jr.Saup}.{jrTbl}
             WHERE jr_saup = @jrSaup
             AND jr_weibgu = @jrWeibgu
             AND jr_chart = @jrChart
             AND jr_yuhyung = @jrYuhyung
             AND jr_jinchal = @jrJinchal
             AND jr_ymd = @jrYmd
             AND jr_dc <> '1' "

        ' The key values are bound as parameters; only the database and table names are spliced
        ' into the text.
        Dim jr1 = DpQuery(Of cspModels.Jinryo.Jr)(myCon, bindStr, New With {Key .jrSaup = Jr.Saup, Key .jrWeibgu = Jr.Weibgu, Key .jrChart = Jr.Chart, Key .jrYuhyung = Jr.Yuhyung, Key .jrJinchal = Jr.Jinchal, Key .jrYmd = Jr.Ymd}, WSREC.JinryoDir & Jr.Saup)

        If jr1.Count = 0 Then
            jrRead = False
        Else
            For Each jRow In jr1
                Dim jrR As New jrRecord
                jrR.Auto = jRow.Auto
                jrR.Saup = Trim(jRow.Saup)
                jrR.Weibgu = Trim(jRow.Weibgu)
                jrR.Chart = Trim(jRow.Chart)
                jrR.Yuhyung = Trim(jRow.Yuhyung)
                jrR.Jinchal = Trim(jRow.Jinchal)
                jrR.Dd = Trim(jRow.Dd)
                jrR.Ymd = Trim(jRow.Ymd)
                jrR.Chojae = Trim(jRow.Chojae)
                jrR.Yewe = Trim(jRow.Yewe)
                jrR.Time = Trim(jRow.Time)
                jrR.Jy = Trim(jRow.Jy)
                jrR.Gongje = Trim(jRow.Gongje)
                jrR.Gongsang = Trim(jRow.Gongsang)
                jrR.Toyak = Trim(jRow.Toyak & "")
                jrR.Chong = Trim(jRow.Chong & "")
                jrR.Bon = Trim(jRow.Bon & "")
                jrR.Chung = Trim(jRow.Chung & "")
                jrR.Bigub = Trim(jRow.Bigupyeo & "")
                jrR.Gyobu = Trim(jRow.Gyobu & "")
                jrR.Chongto = Trim(jRow.Chongto & "")
                jrR.Gigan = Trim(jRow.Gigan & "")
                jrR.ChkTime = Trim(jRow.Chktime)
                jrR.Username = Trim(jRow.Username)
                jrR.Suname = Trim(jRow.Suname)
                ' The jumin is decrypted with the row's own encryption type taken from jr_enctype.
                jrR.Jumin = DecryptValue(Trim(jRow.Jrjumin), Trim(jRow.Enctype))
                jrR.Sex = Trim(jRow.Sex)
                jrR.Age = Trim(jRow.Age & "")
                jrR.SaupKiho = Trim(jRow.Saupkiho)
                jrR.Jungno = Trim(jRow.Jungno)
                jrR.Piboname = Trim(jRow.Piboname)
                jrR.Jongbl = Trim(jRow.Jongbl)
                jrR.Kwamok = Trim(jRow.Kwamok)
                jrR.SisulKiho = Trim(jRow.Sisulkiho)
                jrR.sjHuhyu = Trim(jRow.Sjhuhyu)
                jrR.sjGubun = Trim(jRow.Sjgubun)
                jrR.Stat = Trim(jRow.Stat)
                jrR.Simsa = Trim(jRow.Simsa)
                jrR.Gongdong = Trim(jRow.Gongdong)
                jrR.Caltext = Trim(jRow.Caltext)
                jrR.Etc1 = Trim(jRow.Etc1)
                jrR.Jr1 = jrR.Etc1
                jrR.Etc2 = Trim(jRow.Etc2)
                jrR.Jr2 = jrR.Etc2
                jrR.Etc3 = Trim(jRow.Etc3)
                jrR.Etc4 = Trim(jRow.Etc4)
                jrR.Etc5 = Trim(jRow.Etc5)
                jrR.DC = Trim(jRow.Dc)
                jrR.Vcode = Trim(jRow.Vcode)
                jrR.Np = Trim(jRow.Np)
                jrR.disNumber = Trim(jRow.Disnumber)
                jrR.teChongto = jRow.Techongto
                jrR.inDate = Trim(jRow.Indate)
                jrR.docDate = Trim(jRow.Docdate)
                jrR.upDate = Trim(jRow.Update)
                jrR.dcDate = Trim(jRow.Dcdate)
                jrR.docUser = Trim(jRow.Docuser)
                jrR.upUser = Trim(jRow.Upuser)
                jrR.dcUser = Trim(jRow.Dcuser)
                jrR.inCert = Trim(jRow.Incert)
                jrR.docCert = Trim(jRow.Doccert)
                jrR.upCert = Trim(jRow.Upcert)
                jrR.dcCert = Trim(jRow.Dccert)
                jrR.Etc6 = Trim(jRow.Etc6)
                jrR.Duty = jrR.Etc6
                jrR.Etc7 = Trim(jRow.Etc7)
                jrR.examIndex = jrR.Etc7
                jrR.Etc8 = Trim(jRow.Etc8)
                jrR.Etc9 = Trim(jRow.Etc9)
                jrR.Etc10 = Trim(jRow.Etc10)
                jrR.Etc11 = Trim(jRow.Etc11)
                jrR.Etc12 = Trim(jRow.Etc12)
                jrR.Etc13 = Trim(jRow.Etc13)
                jrR.Restrict = jrR.Etc13
                ' Etc14 packs a count and a list. Its first character becomes otherCount, forced
                ' to 0 when below "1", and the rest becomes otherIndexes. "3ABC" gives otherCount
                ' "3" and otherIndexes "ABC", and a blank value gives "0" and "".
                jrR.Etc14 = Microsoft.VisualBasic.Left(Trim(jRow.Etc14 & ""), 1)
                If Trim(jrR.Etc14) < "1" Then jrR.Etc14 = 0
                jrR.otherCount = jrR.Etc14
                jrR.otherIndexes = Mid(Trim(jRow.Etc14) & "", 2)

                jrR.Etc15 = Trim(jRow.Etc15 & "")
                jrR.encType = Trim(jRow.Enctype & "")
                jrR.Etc16 = Trim(jRow.Etc16 & "")
                jrR.Etc17 = Trim(jRow.Etc17 & "")
                jrR.jrEtc7 = Trim(jrR.Etc17)
                ' A blank Etc17 shows as "000000" in jrEtc7, while Etc17 itself stays blank.
                If Trim(jrR.jrEtc7) = "" Then
                    jrR.jrEtc7 = "000000"
                End If
                jrR.Etc18 = Trim(jRow.Etc18 & "")
                jrR.jrEtc8 = Trim(jrR.Etc18)
                jrR.Etc19 = Trim(jRow.Etc19 & "")
                jrR.Etc20 = Trim(jRow.Etc20 & "")
                jrR.birthDay = Trim(jRow.Birthday & "")
                jrR.Jr11 = jrR.birthDay
                jrR.skCode = Trim(jRow.Skcode & "")
                jrR.Jr18 = jrR.skCode
                jrR.skKwamok = Trim(jRow.Skkwamok & "")
                jrR.Jr19 = jrR.skKwamok
                jrR.bohunGubun = Trim(jRow.Bohungubun & "")
                jrR.Jr20 = jrR.bohunGubun
                jrR.Pulv = Trim(jRow.Pulv & "")
                jrR.trustJinryo = Trim(jRow.Etc23 & "")
                jrR.jojeNotCalculate = Trim(jRow.Etc24 & "")
                jrR.notInfectSupervision = Trim(jRow.Etc25 & "")
                jrR.herbs = Trim(jRow.Herbs)

                jrR.ReIn = Trim(jRow.Rein & "")
                jrR.NonConfront = Trim(jRow.Etc26 & "")

                Jr = jrR
            Next
            jrRead = True
        End If
    End Function

    ''' <summary>
    ''' Returns the doctor signature text of a group session: "" when the row is missing or the blob
    ''' is empty, otherwise Blob_To_Str of the bytes. When the column is NULL or not a byte array,
    ''' no value is assigned, so the function returns Nothing.
    ''' </summary>
    Function psyGroupSignSeek(ByVal pgAuto As Double) As String

        Dim pgRs As DataTable

        Dim SqlStr As String = " SELECT pg_docsign FROM psygrouptherapy "
        SqlStr += " WHERE pg_auto = " & pgAuto & " "
        pgRs = My_SELECT(myCon, SqlStr)

        If pgRs.Rows.Count < 1 Then
            psyGroupSignSeek = ""
        Else
            If Not IsDBNull(pgRs.Rows(0)("pg_docsign")) Then
                If TypeOf (pgRs.Rows(0)("pg_docsign")) Is Byte() Then
                    If DirectCast(pgRs.Rows(0)("pg_docsign"), Byte()).Length > 0 Then
                        psyGroupSignSeek = Blob_To_Str(pgRs.Rows(0)("pg_docsign"))
                    Else
                        psyGroupSignSeek = ""
                        Exit Function
                    End If
                End If
            End If
            pgRs = Nothing
        End If

    End Function

    ''' <summary>
    ''' Parses a signature number and loads its image into tImage. The number must be numeric and at
    ''' least ten characters long. Its first four characters select the table emrsign####, and
    ''' everything from the seventh character on is the es_auto, so "1234560089" means table
    ''' emrsign1234, id 89. It returns True whenever the query runs, even when no image is found,
    ''' leaving tImage unchanged; any exception gives False.
    ''' </summary>
    Function EMRSignReadFromNumber(ByVal esNumber As String, ByRef tImage As Image) As Boolean

        Dim esDB As String
        Dim esAuto As Double
        Dim Sql As String

        If Len(esNumber) < 10 Then
            EMRSignReadFromNumber = False
            Exit Function
        End If

        If Not IsNumeric(esNumber) Then
            EMRSignReadFromNumber = False
            Exit Function
        End If

        esDB = "emrsign" & Strings.Left(esNumber, 4)
        ' Characters five and six of the number are skipped, and the text from Mid is converted to
        ' Double for esAuto.
        esAuto = Mid(esNumber, 7)

        Try
            Sql = " SELECT es_sign FROM " & esDB & " "
            Sql = Sql & " WHERE es_auto = " & esAuto & " "

            ' An empty database argument is passed here, whereas EMRSignRead uses WSREC.DBDir for
            ' the same kind of lookup.
            Dim dt2 = My_SELECT(myCon, Sql, "")

            If dt2.Rows.Count > 0 Then
                If Not IsDBNull(dt2.Rows(0)("es_sign")) Then
                    tImage = ImgLoad(dt2.Rows(0)("es_sign"))
                End If
            End If

            dt2 = Nothing

            EMRSignReadFromNumber = True
        Catch ex As Exception
            EMRSignReadFromNumber = False
        End Try

    End Function

    ''' <summary>
    ''' Same reset as psySingleRecordClear: every member goes back to its default, then Cancel and
    ''' groupIndex are set to "0".
    ''' </summary>
    Sub psyGroupRecordClear(ByRef pgR As psyGroupRecord)

        pgR = Nothing
        pgR.Cancel = "0"
        pgR.groupIndex = "0"

    End Sub

    ''' <summary>
    ''' Returns gb_groupname for an exact section, code, index and group match, or "" when none
    ''' matches. gIndex is turned into text inside the quotes, so 0 matches gb_index '0'.
    ''' </summary>
    Function groupBaseNameSeek(ByVal gbSection As String, ByVal gbGubun As String,
                          ByVal gIndex As Integer, ByVal nGroup As String) As String

        Dim gbRs As DataTable
        Dim SqlStr As String

        SqlStr = " SELECT * FROM groupbase "
        SqlStr = SqlStr & " WHERE gb_section = '" & gbSection & "' "
        SqlStr = SqlStr & " AND gb_gubun = '" & gbGubun & "' "
        SqlStr = SqlStr & " AND gb_index = '" & gIndex & "' "
        SqlStr = SqlStr & " AND gb_group = '" & nGroup & "' "
        SqlStr = SqlStr & " ORDER BY gb_group ASC "
        gbRs = My_SELECT(myCon, SqlStr)

        If gbRs.Rows.Count = 0 Then
            groupBaseNameSeek = ""
        Else
            groupBaseNameSeek = Trim(gbRs.Rows(0)("gb_groupname") & "")
        End If

        gbRs = Nothing

    End Function

    ''' <summary>
    ''' Builds a patientGroupRecord from a row that carries both it_ columns and ch_yuhyung, i.e. an
    ''' it/ich join. Ymd and psyGubun come from the caller, the age is computed for Ymd, and a blank
    ''' it_saup defaults to "01".
    ''' </summary>
    Function patientGroupReadFromRsIt(ByVal dR As DataRow, ByVal Ymd As String, ByVal psyGubun As String) As patientGroupRecord

        Dim pgR As patientGroupRecord

        patientGroupRecordClear(pgR)

        ' it_auto is assigned directly, and ch_yuhyung below is trimmed without & "", so a NULL in
        ' either raises a cast error.
        pgR.itAuto = dR("it_auto")
        pgR.Chart = Trim(dR("it_chart") & "")
        pgR.Suname = Trim(dR("it_suname") & "")
        pgR.Ibymd = Trim(dR("it_ibymd") & "")
        pgR.bsCode = Trim(dR("it_bscode") & "")
        pgR.Saup = Trim(dR("it_saup") & "")
        If Trim(pgR.Saup) = "" Then
            pgR.Saup = "01"
        End If


        pgR.Ymd = Ymd
        pgR.psyGubun = psyGubun
        pgR.birthDay = Trim(dR("it_birthday") & "")
        pgR.Sex = Trim(dR("it_sex") & "")
        pgR.Age = Val(Strings.Left(AgeCalculate(pgR.Ymd, pgR.birthDay), 3))
        pgR.Yuhyung = Trim(dR("ch_yuhyung"))

        patientGroupReadFromRsIt = pgR

    End Function

    ''' <summary>
    ''' Reads Weibgu, Jinchal and Yuhyung from one jy row identified by id, chart and date; all
    ''' three are "" when nothing matches. It does not filter on jy_dc, so a line already marked
    ''' deleted is still found.
    ''' </summary>
    Private Function jyYuhyungSeek(ByVal DBName As String, ByVal jyTbl As String, ByVal jyAuto As Double, ByVal Chart As String, ByVal Ymd As String,
                                      Optional ByRef Weibgu As String = "", Optional ByRef Jinchal As String = "") As String

        Dim jyRs As DataTable
        Dim SqlStr As String

        ' 진료데이타에서 유형을 가져온다.
        SqlStr = " SELECT jy_weibgu, jy_yuhyung, jy_jinchal FROM " & jyTbl & " "
        SqlStr = SqlStr & " WHERE jy_auto = " & jyAuto & " "
        SqlStr = SqlStr & " AND jy_chart = '" & Chart & "' "
        SqlStr = SqlStr & " AND jy_ymd = '" & Ymd & "' "
        jyRs = My_SELECT(myCon, SqlStr, DBName)

        If jyRs.Rows.Count = 0 Then
            Weibgu = ""
            Jinchal = ""
            jyYuhyungSeek = ""
        Else
            Weibgu = Trim(jyRs.Rows(0)("jy_weibgu") & "")
            Jinchal = Trim(jyRs.Rows(0)("jy_jinchal") & "")
            jyYuhyungSeek = Trim(jyRs.Rows(0)("jy_yuhyung") & "")
        End If
        jyRs.Dispose()
        jyRs = Nothing

    End Function

    ''' <summary>
    ''' Marks a jy line and its related rows as deleted, then rebuilds history for that day. The jy
    ''' row's Weibgu, Yuhyung and Jinchal are read first because historyDelete needs them. sy and jy
    ''' are marked on every call, ji only when Setup204 is "Y" and md only when Setup206 is "Y".
    ''' Rows are flagged '1' rather than removed.
    ''' </summary>
    Sub jyDelete(ByVal Saup As String, ByVal Chart As String, ByVal Ymd As String, ByVal jyAuto As Double,
                 ByVal ysCode As String, ByVal tUsrR As userRecord, ByVal EMRSignAuto As String)

        Dim SqlStr As String
        Dim JrTable As String
        Dim JyTable As String
        Dim JcTable As String
        Dim JsTable As String
        Dim SyTable As String
        Dim JiTable As String

        Dim Weibgu As String
        Dim Yuhyung As String
        Dim Jinchal As String


        ' Val of a blank, "00" or non-numeric Saup is below 1, so the method returns without
        ' touching anything.
        If Val(Saup) < 1 Then Exit Sub

        Dim JinryoDBName As String = WSREC.JinryoDir & Saup
        ' 현재의 날짜를 기준으로 테이블명 구하기
        JrTable = "jr" & Strings.Left(Ymd, 6)
        JyTable = "jy" & Strings.Left(Ymd, 6)
        JcTable = "jc" & Strings.Left(Ymd, 6)
        JsTable = "js" & Strings.Left(Ymd, 6)
        SyTable = "sy" & Strings.Left(Ymd, 6)
        JiTable = "ji" & Strings.Left(Ymd, 6)

        Yuhyung = ""
        Weibgu = ""
        Jinchal = ""

        ' 진료데이타에서 유형을 가져온다.
        Yuhyung = jyYuhyungSeek(JinryoDBName, JyTable, jyAuto, Chart, Ymd, Weibgu, Jinchal)

        ' 경과기록지에서 자료를 삭제한다.

        Dim dcParams = New With {Key .EMRSignAuto = EMRSignAuto, Key .UserID = tUsrR.ID, Key .jyAuto = jyAuto}

        ' The sy update has no already-deleted guard, so a repeat call re-stamps sy_deletetime and
        ' sy_deleteuser. The jy and ji updates skip rows already set to '1'.
        SqlStr = " UPDATE " & SyTable & " SET "
        SqlStr = SqlStr & " sy_dc = '1', "
        SqlStr = SqlStr & " sy_deletetime = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
        SqlStr = SqlStr & " sy_dcsign = @EMRSignAuto, "
        SqlStr = SqlStr & " sy_deleteuser = @UserID "
        SqlStr = SqlStr & " WHERE sy_jyauto = @jyAuto "
        DpExecute(myCon, SqlStr, dcParams, JinryoDBName)

        SqlStr = " UPDATE " & JyTable & " SET "
        SqlStr = SqlStr & " jy_dc = '1', "
        SqlStr = SqlStr & " jy_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
        SqlStr = SqlStr & " jy_dcsign = @EMRSignAuto, "
        SqlStr = SqlStr & " jy_dcuser = @UserID "
        SqlStr = SqlStr & " WHERE jy_auto = @jyAuto "
        SqlStr = SqlStr & " AND jy_dc <> '1' "
        DpExecute(myCon, SqlStr, dcParams, JinryoDBName)

        If UCase(WSREC.Setup204) = "Y" Then
            SqlStr = " UPDATE " & JiTable & " SET "
            ' The ji table reuses the jy_ column names and links back to the line through
            ' jy_oauto.
            SqlStr = SqlStr & " jy_dc = '1', "
            SqlStr = SqlStr & " jy_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
            SqlStr = SqlStr & " jy_dcsign = @EMRSignAuto, "
            SqlStr = SqlStr & " jy_dcuser = @UserID "
            SqlStr = SqlStr & " WHERE jy_oauto = @jyAuto "
            SqlStr = SqlStr & " AND jy_dc <> '1' "
            DpExecute(myCon, SqlStr, dcParams, JinryoDBName)
        End If

        If UCase(WSREC.Setup206) = "Y" Then
            SqlStr = " UPDATE md SET "
            SqlStr = SqlStr & " md_dc = '1' "
            SqlStr = SqlStr & " WHERE md_jyauto = @jyAuto "
            SqlStr = SqlStr & " AND md_chart = @Chart "
            SqlStr = SqlStr & " AND md_ymd = @Ymd "
            SqlStr = SqlStr & " AND md_yscode = @ysCode "
            DpExecute(myCon, SqlStr, New With {Key .jyAuto = jyAuto, Key .Chart = Chart, Key .Ymd = Ymd, Key .ysCode = ysCode}, WSREC.DBDir)
        End If

        Dim DDataTable = DDTABLESeek(Chart, False)

        ' If jyYuhyungSeek found no row, Weibgu, Yuhyung and Jinchal are "", and the history
        ' delete then matches only dd rows with those blank keys.
        Call historyDelete(JinryoDBName, Saup, Weibgu, Chart, Yuhyung, Jinchal, Ymd, DDataTable, JrTable, JyTable, JcTable, JsTable, tUsrR)

    End Sub

    ''' <summary>
    ''' Returns the stored jr_chojae for the key. When no active row exists, it returns "1" for
    ''' Weibgu "1" and "2" for any other Weibgu.
    ''' </summary>
    Private Function jrChojaeSeek(ByVal DBName As String, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String,
                                    ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Ymd As String, ByVal jrTbl As String) As String

        ' 진료기록 지정에서 초진과 재진을 알아옴 

        Dim jrRs As DataTable
        Dim SqlStr As String

        SqlStr = " SELECT jr_chojae FROM " & jrTbl & " "
        SqlStr = SqlStr & " WHERE jr_saup = '" & Saup & "' "
        SqlStr = SqlStr & " AND jr_weibgu = '" & Weibgu & "' "
        SqlStr = SqlStr & " AND jr_chart = '" & Chart & "' "
        SqlStr = SqlStr & " AND jr_yuhyung = '" & Yuhyung & "' "
        SqlStr = SqlStr & " AND jr_jinchal = '" & Jinchal & "' "
        SqlStr = SqlStr & " AND jr_ymd = '" & Ymd & "' "
        SqlStr = SqlStr & " AND jr_dc <> '1' "
        jrRs = My_SELECT(myCon, SqlStr, DBName)
        If jrRs.Rows.Count = 0 Then
            If Trim(Weibgu) = "1" Then
                jrChojaeSeek = "1"
            Else
                jrChojaeSeek = "2"
            End If
        Else
            jrChojaeSeek = Trim(jrRs.Rows(0)("jr_chojae") & "")
        End If
        jrRs = Nothing

    End Function

    ''' <summary>
    ''' Deletes the dd history rows for one site, Weibgu, chart, Yuhyung, Jinchal and date, then
    ''' regenerates them for that single day through HistoryAdd in cspHistoryConv.exe. The class is
    ''' loaded by reflection and called late-bound with named arguments, which relies on Option
    ''' Strict Off.
    ''' </summary>
    Private Sub historyDelete(DBName As String, Saup As String, Weibgu As String, Chart As String, Yuhyung As String, Jinchal As String, Ymd As String, ddTbl As String, jrTbl As String, jyTbl As String, jcTbl As String, jsTbl As String, tUsrR As userRecord)

        Dim bindStr As String
        bindStr = $"
            DELETE FROM {ddTbl} 
            WHERE dd_saup = @Saup 
            AND dd_weibgu = @Weibgu 
            AND dd_chart = @Chart 
            AND dd_yuhyung = @Yuhyung 
            AND dd_jinchal = @Jinchal 
            AND dd_ymd = @Ymd "

        DpExecute(myCon, bindStr, New With {Key .Saup = Saup, Key .Weibgu = Weibgu, Key .Chart = Chart, Key .Yuhyung = Yuhyung, Key .Jinchal = Jinchal, Key .Ymd = Ymd}, WSREC.DBDir)

        '// history생성

        Dim dModule As Object = DllReflection("cspHistoryConv.exe", "clsHistoryConv")

        With dModule
            Call .HistoryAdd(Saup:=Saup, Weibgu:=Weibgu, Symd:=Ymd, Eymd:=Ymd, Chart:=Chart, Yuhyung:=Yuhyung, Jinchal:=Jinchal, Hanbang:=False)
        End With

    End Sub


    ''' <summary>
    ''' Clears pgR, then loads a group session by id into it. Unlike psySingleReadFromAuto, it does
    ''' not exclude cancelled rows.
    ''' </summary>
    Function psyGroupReadFromAuto(ByVal pgAuto As Double, ByRef pgR As psyGroupRecord) As Boolean

        Dim pgRs As DataTable
        Dim SqlStr As String

        psyGroupRecordClear(pgR)
        SqlStr = " SELECT * FROM psygrouptherapy "
        SqlStr = SqlStr & " WHERE pg_auto = " & pgAuto & " "
        pgRs = My_SELECT(myCon, SqlStr)

        If pgRs.Rows.Count = 0 Then
            psyGroupReadFromAuto = False
        Else
            psyGroupReadFromAuto = True
            pgR = psyGroupReadFromRs(pgRs.Rows(0))
        End If

        pgRs = Nothing

    End Function

    ''' <summary>
    ''' Runs the caller's query and treats the first column of its first row as a byte array holding
    ''' a signature number. It resolves that number to an image the same way EMRSignReadFromNumber
    ''' does. It returns Nothing for no row, a NULL value, a number shorter than ten characters, or
    ''' a non-numeric value.
    ''' </summary>
    Function EMRSignRead(ByVal Sql As String) As Image

        Dim img As Image

        Dim esAuto As Double
        Dim esDB As String
        Dim esNumber As String

        Dim esRs = My_SELECT(myCon, Sql)

        If esRs.Rows.Count = 0 OrElse IsDBNull(esRs.Rows(0)(0)) Then
            EMRSignRead = Nothing
            Exit Function
        End If

        ' Under Option Strict Off, the column value is handed to GetString late-bound, and it must
        ' be a byte array for that overload to apply.
        esNumber = System.Text.Encoding.Default.GetString(esRs.Rows(0)(0))

        img = Nothing

        If Len(esNumber) < 10 Then
            EMRSignRead = Nothing
            Exit Function
        End If

        If Not IsNumeric(esNumber) Then
            EMRSignRead = Nothing
            Exit Function
        End If

        esDB = "emrsign" & Strings.Left(esNumber, 4)
        esAuto = Mid(esNumber, 7)

        Sql = " SELECT es_sign FROM " & esDB & " "
        Sql = Sql & " WHERE es_auto = " & esAuto & " "

        Dim dt2 = My_SELECT(myCon, Sql, WSREC.DBDir)

        If dt2.Rows.Count > 0 Then
            img = ImgLoad(dt2.Rows(0)("es_sign"))
        End If

        dt2 = Nothing

        EMRSignRead = img

    End Function

    ''' <summary>
    ''' Loads a signature image whose id is everything from the seventh character of EMRSignAuto on;
    ''' the table year comes from Ymd, not from the signature number. "1234560089" yields id 89. A
    ''' blank or short string yields 0, in which case no query runs and Nothing is returned.
    ''' </summary>
    Friend Function EMRSignRead1(ByVal EMRSignAuto As String, ByVal Ymd As String) As Image

        Dim tImage As Image
        Dim emrAuto As Integer

        Dim Sql As String

        tImage = Nothing
        emrAuto = Val(Mid(EMRSignAuto, 7))

        If emrAuto > 0 Then

            Sql = " SELECT es_sign FROM emrsign" & Left(Ymd, 4)
            Sql = Sql & " WHERE es_auto = " & Val(emrAuto)
            Dim emrRs = My_SELECT(myCon, Sql, WSREC.DBDir)
            If emrRs.Rows.Count > 0 Then
                If Not IsDBNull(emrRs.Rows(0)("es_sign")) Then
                    tImage = ImgLoad(emrRs.Rows(0)("es_sign"))
                End If
            End If

        End If

        EMRSignRead1 = tImage

    End Function

    ''' <summary>
    ''' Loads the user's signature image from the member table, but only while user_jungji is blank
    ''' or later than today's yyyyMMdd. Otherwise, or when the column is NULL, it returns Nothing.
    ''' </summary>
    Friend Function EMRSignReadID(ByVal tUsrR As userRecord) As Image
        Dim idRs As DataTable
        Dim SqlStr As String
        Dim tImage As Image
        Dim ToDay As String

        tImage = Nothing

        ToDay = Format(Date.Now, "yyyyMMdd")

        SqlStr = " SELECT user_sign from member WHERE user_id = '" & tUsrR.ID & "' AND (user_jungji = '' or user_jungji > '" & ToDay & "') "
        idRs = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        If idRs.Rows.Count > 0 Then
            If Not IsDBNull(idRs.Rows(0)("user_sign")) Then
                tImage = ImgLoad(idRs.Rows(0)("user_sign"))
            End If
        End If

        EMRSignReadID = tImage

    End Function

    ''' <summary>
    ''' Next session number for a therapy code and date: MAX(pg_dup) plus one, with IFNULL making
    ''' the first session 1. Cancelled sessions are not excluded, so their numbers are never reused.
    ''' </summary>
    Function pgDupSeek(ByVal Gubun As String, ByVal Ymd As String) As Integer

        Dim pgRs As DataTable
        Dim SqlStr As String

        SqlStr = " SELECT IFNULL(MAX(pg_dup), 0) AS maxdup FROM psygrouptherapy "
        SqlStr = SqlStr & " WHERE pg_gubun = '" & Gubun & "' "
        SqlStr = SqlStr & " AND pg_ymd = '" & Ymd & "' "
        pgRs = My_SELECT(myCon, SqlStr)

        If pgRs.Rows.Count = 0 Then
            pgDupSeek = 1
        Else
            pgDupSeek = pgRs.Rows(0)("maxdup") + 1
        End If
        pgRs = Nothing

    End Function

    ''' <summary>
    ''' Finds the group session id for the code, date and dup. Any result that is not above 0 is
    ''' returned as 0.
    ''' </summary>
    Function pgAutoSeek(ByVal Gubun As String, ByVal Ymd As String, ByVal Dup As Integer) As Integer

        Dim pgAuto As Integer

        Dim strQuery = "SELECT pg_auto FROM psygrouptherapy 
            WHERE pg_gubun = @Gubun 
            AND pg_ymd = @Ymd 
            AND pg_dup = @Dup "

        pgAuto = DpQueryFirst(Of Integer)(myCon, strQuery, New With {Key .Gubun = Gubun, Key .Ymd = Ymd, Key .Dup = Dup}, "cs2002")
        If pgAuto > 0 Then
            pgAutoSeek = pgAuto
        Else
            pgAutoSeek = 0
        End If

    End Function

    ''' <summary>
    ''' Returns "Y" when gh has an entry with gh_saup '00' for the trimmed date, otherwise "N".
    ''' </summary>
    Function GonghyuCheck(ByVal Ymd As String) As String

        Dim ghRs As DataTable
        Dim SqlStr As String

        SqlStr = " SELECT * FROM gh "
        SqlStr = SqlStr & " WHERE gh_ymd = '" & Trim(Ymd) & "' "
        SqlStr = SqlStr & " AND gh_saup = '00' "
        ghRs = My_SELECT(myCon, SqlStr)

        If ghRs.Rows.Count = 0 Then
            GonghyuCheck = "N"
        Else
            GonghyuCheck = "Y"
        End If
        ghRs = Nothing

    End Function

    ''' <summary>
    ''' Returns the highest ps_dup used under a group session for a code and date, or 0 when there
    ''' is none. Unlike pgDupSeek, it does not add one, so numbering a new record needs a further
    ''' +1. Dups 1 and 3 give 3.
    ''' </summary>
    Function psDupSeek(ByVal pgAuto As Double, ByVal Gubun As String, ByVal Ymd As String) As Integer

        Dim psyRs As DataTable
        Dim SqlStr As String

        SqlStr = " SELECT IFNULL(MAX(ps_dup), 0) AS maxdup FROM psysingletherapy "
        SqlStr = SqlStr & " WHERE ps_pgauto = " & pgAuto & " "
        SqlStr = SqlStr & " AND ps_gubun = '" & Gubun & "' "
        SqlStr = SqlStr & " AND ps_ymd = '" & Ymd & "' "
        psyRs = My_SELECT(myCon, SqlStr)

        If psyRs.Rows.Count = 0 Then
            psDupSeek = 0
        Else
            psDupSeek = psyRs.Rows(0)("maxdup")
        End If
        psyRs = Nothing

    End Function

    ''' <summary>
    ''' Returns the id of the active single record that matches all eight keys, or 0 when none does.
    ''' </summary>
    Function psAutoSeek(ByVal pgAuto As Double, ByVal Gubun As String, ByVal Saup As String,
                          ByVal Weibgu As String, ByVal Chart As String, ByVal Jinchal As String,
                          ByVal Ymd As String, ByVal Dup As Integer) As Integer

        Dim psAuto As Integer

        Dim strQuery = "SELECT ps_auto FROM psysingletherapy 
            WHERE ps_pgauto = @pgAuto 
            AND ps_gubun = @Gubun 
            AND ps_saup = @Saup 
            AND ps_weibgu = @Weibgu 
            AND ps_chart = @Chart 
            AND ps_jinchal = @Jinchal 
            AND ps_ymd = @Ymd 
            AND ps_dup = @Dup 
            AND ps_cancel <> '1' "

        psAuto = DpQueryFirst(Of Integer)(myCon, strQuery, New With {Key .pgAuto = pgAuto, Key .Gubun = Gubun, Key .Saup = Saup, Key .Weibgu = Weibgu, Key .Chart = Chart, Key .Jinchal = Jinchal, Key .Ymd = Ymd, Key .Dup = Dup}, "cs2002")

        If psAuto > 0 Then
            psAutoSeek = psAuto
        Else
            psAutoSeek = 0
        End If

    End Function

    ''' <summary>
    ''' Returns the ns_auto of an active ns row at exactly this chart, date and time, or 0. DataRow
    ''' column lookup ignores case, so "ns_Auto" finds ns_auto.
    ''' </summary>
    Function nsAutoSeek(ByVal Chart As String, ByVal Ymd As String, ByVal nsTime As String) As Double

        Dim nsRs As DataTable
        Dim SqlStr As String

        SqlStr = " SELECT ns_auto FROM ns "
        SqlStr = SqlStr & " WHERE ns_chart = '" & Chart & "' "
        SqlStr = SqlStr & " AND ns_ymd = '" & Ymd & "' "
        SqlStr = SqlStr & " AND ns_time = '" & nsTime & "' "
        SqlStr = SqlStr & " AND ns_dc <> '1' "
        nsRs = My_SELECT(myCon, SqlStr)

        If nsRs.Rows.Count = 0 Then
            nsAutoSeek = 0
        Else
            nsAutoSeek = nsRs.Rows(0)("ns_Auto")
        End If

        nsRs = Nothing

    End Function

    ''' <summary>
    ''' Copies one ns row, whatever its ns_dc, into nslogs under the given logIndex. The log copy
    ''' always has ns_dc '0' and empty sign columns, because nsReadFromRs blanks the signs. Nothing
    ''' is written if the id does not exist.
    ''' </summary>
    Sub nsLogsInsertFromAuto(ByVal nsAuto As Double, ByVal logIndex As String)

        Dim nsRs As DataTable
        Dim nsSql As String

        nsSql = " SELECT * FROM ns "
        nsSql = nsSql & " WHERE ns_auto = " & nsAuto & " "
        nsRs = My_SELECT(myCon, nsSql)

        If nsRs.Rows.Count = 0 Then
            nsRs = Nothing
            Exit Sub
        End If

        Dim nsR As NursingRecord

        nsR = nsReadFromRs(nsRs.Rows(0))

        nsRs = Nothing

        Call nsLogsTableInsert(logIndex, nsR.Auto, nsR.Saup, nsR.Chart, nsR.Ibymd, nsR.Ymd, nsR.Dup, nsR.Time,
                                  nsR.Teymd, nsR.Yuhyung, nsR.bsCode, nsR.Jinchal, nsR.Suname, nsR.Jumin, nsR.Nurse, nsR.Weymd,
                                  nsR.Neyong1, nsR.Neyong2, nsR.USERNAME, nsR.ntpsAuto, nsR.Etc1, nsR.Etc2,
                                  nsR.Etc3, nsR.Etc4, nsR.Etc5, "0", nsR.NeyongRTF1, nsR.NeyongRTF2, nsR.inDate, nsR.Update, nsR.dcDate,
                                  nsR.upUser, nsR.dcUser, nsR.inSign, nsR.upSign, nsR.dcSign, nsR.inCert, nsR.upCert, nsR.dcCert, nsR.Etc6,
                                  nsR.Etc7, nsR.Etc8, nsR.Etc9, nsR.Etc10, nsR.Shift)

    End Sub

    ''' <summary>
    ''' The NULL ns_logauto lets the database assign a fresh id for each row written, and ns_logdate
    ''' is the server time as yyyyMMddHHmmss.
    ''' </summary>
    Sub nsLogsTableInsert(ByVal logIndex As String, ByVal nsAuto As Double, ByVal Saup As String, ByVal Chart As String, ByVal Ibymd As String, ByVal Ymd As String,
                        ByVal Dup As Integer, ByVal nsTime As String, ByVal Teymd As String, ByVal Yuhyung As String, ByVal bsCode As String, ByVal Jinchal As String,
                        ByVal Suname As String, ByVal Jumin As String, ByVal Nurse As String, ByVal Weymd As String, ByVal Neyong1 As String, ByVal Neyong2 As String,
                        ByVal nsUser As String, ByVal ntpsAuto As Double, ByVal Etc1 As String, ByVal Etc2 As String, ByVal Etc3 As String, ByVal Etc4 As String,
                        ByVal Etc5 As String, ByVal nsDc As String, ByVal neyong1Rtf As String, ByVal neyong2Rtf As String, ByVal inDate As String, ByVal Update As String,
                        ByVal dcDate As String, ByVal upUser As String, ByVal dcUser As String, ByVal inSign As String, ByVal upSign As String, ByVal dcSign As String,
                        ByVal inCert As String, ByVal upCert As String, ByVal dcCert As String, ByVal Etc6 As String, ByVal Etc7 As String, ByVal Etc8 As String,
                        ByVal Etc9 As String, ByVal Etc10 As String, ByVal nShift As String)

        Dim SqlStr As String

        SqlStr = " REPLACE INTO nslogs "
        SqlStr += " ( ns_logauto, ns_logdate, ns_logindex, ns_auto, ns_saup, ns_chart, ns_ibymd, ns_ymd, ns_dup, ns_time, ns_teymd, ns_yuhyung, ns_bscode, ns_jinchal, ns_suname, ns_jumin, ns_nurse, ns_weymd, "
        SqlStr += " ns_neyong1, ns_neyong2, ns_username, ns_ntpsauto, ns_etc1, ns_etc2, ns_etc3, ns_etc4, ns_etc5, ns_dc, ns_neyong1rtf, ns_neyong2rtf, ns_indate, ns_update, "
        SqlStr += " ns_dcdate, ns_upuser, ns_dcuser, ns_insign, ns_upsign, ns_dcsign, ns_incert, ns_upcert, ns_dccert, ns_etc6, ns_etc7, ns_etc8, ns_etc9, ns_etc10, ns_shift ) "
        SqlStr += " VALUES ( "
        SqlStr += " NULL, DATE_FORMAT(Now(), '%Y%m%d%H%i%s'), @logIndex, @nsAuto, @Saup, @Chart, @Ibymd, @Ymd, @Dup, @nsTime, @Teymd, "
        SqlStr += " @Yuhyung, @bsCode, @Jinchal, @Suname, @Jumin, @Nurse, @Weymd, @Neyong1, @Neyong2, @nsUser, "
        SqlStr += " @ntpsAuto, @Etc1, @Etc2, @Etc3, @Etc4, @Etc5, @nsDc, @neyong1Rtf, @neyong2Rtf, @inDate, @Update, "
        SqlStr += " @dcDate, @upUser, @dcUser, @inSign, @upSign, @dcSign, @inCert, @upCert, @dcCert, @Etc6, @Etc7, "
        SqlStr += " @Etc8, @Etc9, @Etc10, @nShift ) "

        DpExecute(myCon, SqlStr, New With {Key .logIndex = logIndex, Key .nsAuto = nsAuto, Key .Saup = Saup, Key .Chart = Chart, Key .Ibymd = Ibymd,
                                           Key .Ymd = Ymd, Key .Dup = Dup, Key .nsTime = nsTime, Key .Teymd = Teymd, Key .Yuhyung = Yuhyung,
                                           Key .bsCode = bsCode, Key .Jinchal = Jinchal, Key .Suname = Suname, Key .Jumin = Jumin, Key .Nurse = Nurse,
                                           Key .Weymd = Weymd, Key .Neyong1 = Neyong1, Key .Neyong2 = Neyong2, Key .nsUser = nsUser, Key .ntpsAuto = ntpsAuto,
                                           Key .Etc1 = Etc1, Key .Etc2 = Etc2, Key .Etc3 = Etc3, Key .Etc4 = Etc4, Key .Etc5 = Etc5, Key .nsDc = nsDc,
                                           Key .neyong1Rtf = neyong1Rtf, Key .neyong2Rtf = neyong2Rtf, Key .inDate = inDate, Key .Update = Update,
                                           Key .dcDate = dcDate, Key .upUser = upUser, Key .dcUser = dcUser, Key .inSign = inSign, Key .upSign = upSign,
                                           Key .dcSign = dcSign, Key .inCert = inCert, Key .upCert = upCert, Key .dcCert = dcCert, Key .Etc6 = Etc6,
                                           Key .Etc7 = Etc7, Key .Etc8 = Etc8, Key .Etc9 = Etc9, Key .Etc10 = Etc10, Key .nShift = nShift}, WSREC.DBDir)

    End Sub

    ''' <summary>
    ''' Maps an ns row onto NursingRecord. Signs are set to "" rather than read, and Jumin is not
    ''' read. Sex and Age come from wj via wjBirthSeek, with the age computed for the record's date.
    ''' </summary>
    Function nsReadFromRs(ByVal dR As DataRow) As NursingRecord

        Dim nsR As NursingRecord

        NursingRecordClear(nsR)

        nsR.Auto = dR("ns_auto")
        nsR.Saup = Trim(dR("ns_saup") & "")
        nsR.Chart = Trim(dR("ns_chart") & "")
        nsR.Ibymd = Trim(dR("ns_ibymd") & "")
        nsR.Ymd = Trim(dR("ns_ymd") & "")
        nsR.Dup = dR("ns_dup")
        nsR.Time = Trim(dR("ns_time") & "")
        nsR.Teymd = Trim(dR("ns_teymd") & "")
        nsR.Yuhyung = Trim(dR("ns_yuhyung") & "")
        nsR.bsCode = Trim(dR("ns_bscode") & "")
        nsR.Jinchal = Trim(dR("ns_jinchal") & "")
        nsR.Suname = Trim(dR("ns_suname") & "")
        nsR.Nurse = Trim(dR("ns_nurse") & "")
        nsR.Weymd = Trim(dR("ns_weymd") & "")
        nsR.Neyong1 = Trim(dR("ns_neyong1") & "")
        nsR.Neyong2 = Trim(dR("ns_neyong2") & "")
        nsR.USERNAME = Trim(dR("ns_username") & "")
        nsR.ntpsAuto = dR("ns_ntpsauto")
        nsR.Etc1 = Trim(dR("ns_etc1") & "")
        nsR.Etc2 = Trim(dR("ns_etc2") & "")
        nsR.Etc3 = Trim(dR("ns_etc3") & "")
        nsR.Etc4 = Trim(dR("ns_etc4") & "")
        nsR.Etc5 = Trim(dR("ns_etc5") & "")
        nsR.NeyongRTF1 = Trim(dR("ns_neyong1rtf") & "")
        nsR.NeyongRTF2 = Trim(dR("ns_neyong2rtf") & "")
        nsR.inDate = Trim(dR("ns_indate") & "")
        nsR.Update = Trim(dR("ns_update") & "")
        nsR.dcDate = Trim(dR("ns_dcdate") & "")
        nsR.upUser = Trim(dR("ns_upuser") & "")
        nsR.dcUser = Trim(dR("ns_dcuser") & "")

        nsR.inSign = ""
        nsR.upSign = ""
        nsR.dcSign = ""

        nsR.inCert = Trim(dR("ns_incert") & "")
        nsR.upCert = Trim(dR("ns_upcert") & "")
        nsR.dcCert = Trim(dR("ns_dccert") & "")

        nsR.Etc6 = Trim(dR("ns_etc6") & "")
        nsR.Etc7 = Trim(dR("ns_etc7") & "")
        nsR.Etc8 = Trim(dR("ns_etc8") & "")
        nsR.Etc9 = Trim(dR("ns_etc9") & "")
        nsR.Etc10 = Trim(dR("ns_etc10") & "")

        nsR.Shift = Trim(dR("ns_shift") & "")

        ' The local named Jumin actually holds the birthday returned by wjBirthSeek; Sex is filled
        ' through the ByRef argument.
        Dim Jumin As String = wjBirthSeek(nsR.Chart, nsR.Sex)
        nsR.Age = Val(Left(AgeCalculate(nsR.Ymd, Jumin), 3))

        nsReadFromRs = nsR

    End Function
    ''' <summary>
    ''' Record for one ns row as mapped by nsReadFromRs. Sex and Age have no ns_ column and are
    ''' filled from wj.
    ''' </summary>
    Structure NursingRecord
        Dim Auto As Double
        Dim Saup As String
        Dim Chart As String
        Dim Ibymd As String
        Dim Ymd As String
        Dim Dup As Integer
        Dim Time As String
        Dim Teymd As String
        Dim Yuhyung As String
        Dim bsCode As String
        Dim Jinchal As String
        Dim Suname As String
        Dim Jumin As String
        Dim Nurse As String
        Dim Weymd As String
        Dim Neyong1 As String
        Dim Neyong2 As String
        Dim USERNAME As String
        Dim ntpsAuto As Double
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String
        Dim NeyongRTF1 As String
        Dim NeyongRTF2 As String
        Dim inDate As String
        Dim Update As String
        Dim dcDate As String
        Dim upUser As String
        Dim dcUser As String
        Dim inSign As String
        Dim upSign As String
        Dim dcSign As String
        Dim inCert As String
        Dim upCert As String
        Dim dcCert As String
        Dim Etc6 As String
        Dim Etc7 As String
        Dim Etc8 As String
        Dim Etc9 As String
        Dim Etc10 As String
        Dim Shift As String
        Dim Sex As String
        Dim Age As String
    End Structure

    ''' <summary>
    ''' Unlike the Nothing-based clears above, this sets every string to "" and every number to 0
    ''' explicitly.
    ''' </summary>
    Public Sub NursingRecordClear(ByRef nsR As NursingRecord)

        With nsR
            .Auto = 0
            .Saup = ""
            .Chart = ""
            .Ibymd = ""
            .Ymd = ""
            .Dup = 0
            .Time = ""
            .Teymd = ""
            .Yuhyung = ""
            .bsCode = ""
            .Jinchal = ""
            .Suname = ""
            .Jumin = ""
            .Nurse = ""
            .Weymd = ""
            .Neyong1 = ""
            .Neyong2 = ""
            .USERNAME = ""
            .ntpsAuto = 0
            .Etc1 = ""
            .Etc2 = ""
            .Etc3 = ""
            .Etc4 = ""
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
            .Shift = ""
            .Sex = ""
            .Age = ""
        End With

    End Sub

    ''' <summary>
    ''' Returns wj_birthday for the chart and sets Sex from wj_sex; both are "" when the chart has
    ''' no wj row.
    ''' </summary>
    Function wjBirthSeek(ByVal Chart As String, Optional ByRef Sex As String = "") As String

        Dim wjRs As DataTable
        Dim SqlStr As String

        SqlStr = " SELECT wj_birthday, wj_sex FROM wj "
        SqlStr = SqlStr & " WHERE wj_chart = '" & Chart & "' "
        wjRs = My_SELECT(myCon, SqlStr)

        If wjRs.Rows.Count = 0 Then
            Sex = ""
            wjBirthSeek = ""
        Else
            Sex = Trim(wjRs.Rows(0)("wj_sex") & "")
            wjBirthSeek = Trim(wjRs.Rows(0)("wj_birthday") & "")
        End If

        wjRs = Nothing

    End Function

    ''' <summary>
    ''' Returns the next dup for a chart and date among active ns rows: MAX plus one, so no rows
    ''' gives 1 and dups 1 and 2 give 3.
    ''' </summary>
    Function nsMaxDupSeek(ByVal Chart As String, ByVal Ymd As String) As Integer

        Dim nsRs As DataTable
        Dim SqlStr As String

        SqlStr = " SELECT IFNULL(MAX(ns_dup), 0) AS maxdup FROM ns "
        SqlStr = SqlStr & " WHERE ns_chart = '" & Chart & "' "
        SqlStr = SqlStr & " AND ns_ymd = '" & Ymd & "' "
        SqlStr = SqlStr & " AND ns_dc <> '1' "
        nsRs = My_SELECT(myCon, SqlStr)

        If nsRs.Rows.Count = 0 Then
            nsMaxDupSeek = 1
        Else
            If IsDBNull(nsRs.Rows(0)("maxdup")) Then
                nsMaxDupSeek = 1
            Else
                nsMaxDupSeek = nsRs.Rows(0)("maxdup") + 1
            End If
        End If

        nsRs = Nothing

    End Function


    ''' <summary>
    ''' True when the chart has an active stayoverlist row covering Ymd; disMessage then describes
    ''' its span. A row counts when sol_check is '0' and sol_eymd is on or after Ymd, or when
    ''' sol_check is '1' and sol_rymd is on or after Ymd. In the second case the end shown is the
    ''' sol_rymd/sol_rtime pair. Only the first row returned is used.
    ''' </summary>
    Function stayOverCheck(ByVal Chart As String, ByVal Ymd As String, Optional ByRef disMessage As String = "") As Boolean

        Dim solRs As DataTable
        Dim SqlStr As String
        Dim solIndex As String
        Dim solSymd As String
        Dim solStime As String
        Dim solEymd As String
        Dim solEtime As String
        Dim solgubun As String

        disMessage = ""

        SqlStr = " SELECT * FROM stayoverlist "
        SqlStr = SqlStr & " WHERE sol_chart = '" & Chart & "' "
        SqlStr = SqlStr & " AND sol_symd <= '" & Ymd & "' "
        SqlStr = SqlStr & " AND (( sol_check = '0' AND sol_eymd >= '" & Ymd & "' ) OR ( sol_check = '1' AND sol_rymd >= '" & Ymd & "' ))"
        SqlStr = SqlStr & " AND sol_dc <> '1' "
        solRs = My_SELECT(myCon, SqlStr)

        If solRs.Rows.Count = 0 Then
            stayOverCheck = False
        Else
            solIndex = Trim(solRs.Rows(0)("sol_index") & "")
            solSymd = Trim(solRs.Rows(0)("sol_symd") & "")
            solStime = Left(Trim(solRs.Rows(0)("sol_stime") & ""), 4)
            solEymd = Trim(solRs.Rows(0)("sol_eymd") & "")
            solEtime = Left(Trim(solRs.Rows(0)("sol_etime") & ""), 4)

            If Trim(solRs.Rows(0)("sol_check") & "") = "1" Then
                solEymd = Trim(solRs.Rows(0)("sol_rymd") & "")
                solEtime = Left(Trim(solRs.Rows(0)("sol_rtime") & ""), 4)
            End If

            ' sol_index "1" is labelled 외박, and every other value is labelled 외출.
            Select Case Trim(solIndex)
                Case "1"
                    solgubun = "외박"
                Case Else
                    solgubun = "외출"
            End Select

            stayOverCheck = True
            ' The numeric formats insert literal units between digit groups. 12345678 formats as
            ' "1234년 56월 78일", and a time of "0930" (Val 930) as "09시 30분".
            disMessage = Format(Val(solSymd), "0000년 00월 00일") & " " & Format(Val(solStime), "00시 00분") & "부터 " & Format(Val(solEymd), "0000년 00월 00일") & " " & Format(Val(solEtime), "00시 00분") & "까지 " & solgubun & " 중입니다..!!"

        End If

        solRs = Nothing

    End Function

    ''' <summary>
    ''' True when the site's monthly jr table has an inpatient row (jr_weibgu '1') with jr_chojae
    ''' '7' for the chart and date. Any error, such as a missing monthly table, is caught and
    ''' reported as False.
    ''' </summary>
    Function StayingOutSeek(ByVal Saup As String, ByVal Chart As String, ByVal Ymd As String) As Boolean

        Dim jrTable As String
        Dim SqlStr As String


        Dim JinryoDBName As String = WSREC.JinryoDir & Saup
        ' 현재의 날짜를 기준으로 테이블명 구하기
        jrTable = JinryoDBName & ".jr" & Strings.Left(Ymd, 6)
        Try
            SqlStr = " SELECT jr_chojae FROM " & jrTable & " "
            SqlStr = SqlStr & " WHERE jr_saup = '" & Saup & "' "
            SqlStr = SqlStr & " AND jr_weibgu = '1' "
            SqlStr = SqlStr & " AND jr_chart = '" & Chart & "' "
            SqlStr = SqlStr & " AND jr_ymd = '" & Ymd & "' "
            SqlStr = SqlStr & " AND jr_chojae = '7' "
            If My_SELECT(myCon, SqlStr).Rows.Count = 0 Then
                StayingOutSeek = False
                Exit Function
            End If

            Return True
        Catch ex As Exception
            StayingOutSeek = False
        End Try

    End Function

    ''' <summary>
    ''' Reloads a combo with the doctors whose doctor_kwamok is '03' and who are active on Ymd,
    ''' shown as "code name", and keeps the previous selection. Rows come ordered by code, then by
    ''' newest doctor_ymd, and a code is added only when it differs from the previous row's code.
    ''' Each doctor therefore appears once, with the name from the latest entry.
    ''' </summary>
    Sub jinchalLoad(ByVal Ymd As String, ByVal cmbObj As Object, Optional ByVal AllInsert As Boolean = False)

        Dim jinchalRs As DataTable
        Dim SqlStr As String
        Dim jcode As String
        Dim Oldjcode As String
        Dim jName As String
        Dim SelectedjinchaL As String

        Oldjcode = ""

        ' The current selection is read through csCombo before the items are cleared, and written
        ' back at the end only if it was not blank.
        SelectedjinchaL = csCombo.SelectedValue(cmbObj, 0)
        cmbObj.items.Clear()

        If AllInsert Then
            csCombo.ItemsAdd(cmbObj, "00 전체", "")
        End If

        SqlStr = " SELECT doctor_code, doctor_myung, doctor_jungji FROM doctor "
        ' A doctor is active when doctor_ymd is on or before Ymd and doctor_jungji is either blank
        ' or on or after Ymd.
        SqlStr = SqlStr & " WHERE (( doctor_jungji = '' AND doctor_ymd <= '" & Ymd & "' ) "
        SqlStr = SqlStr & " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & Ymd & "' AND doctor_jungji >= '" & Ymd & "' )) "
        SqlStr = SqlStr & " AND doctor_kwamok = '03' "
        SqlStr = SqlStr & " ORDER BY doctor_code ASC, doctor_ymd DESC "
        jinchalRs = My_SELECT(myCon, SqlStr, WSREC.DBDir)

        If jinchalRs.Rows.Count > 0 Then

            For Each jinchalRow As DataRow In jinchalRs.Rows
                jcode = Trim(jinchalRow("doctor_code") & "")
                If Trim(Oldjcode) <> Trim(jcode) Then
                    jName = Trim(jinchalRow("doctor_myung") & "")
                    csCombo.ItemsAdd(cmbObj, jcode & " " & jName, jcode)
                    Oldjcode = Trim(jcode)
                End If
            Next

        End If

        jinchalRs.Dispose()
        jinchalRs = Nothing

        If Trim(SelectedjinchaL) <> "" Then
            csCombo.SelectedValue(cmbObj, 0) = SelectedjinchaL
        End If

    End Sub

    ''' <summary>
    ''' Maps a therapy code to its emrlist el_code. Codes other than the seven listed give "".
    ''' </summary>
    Function EMRListCodeSearch(ByVal psyCode As String) As String

        Select Case psyCode
            Case "NN011"
                EMRListCodeSearch = "01"
            Case "NN012"
                EMRListCodeSearch = "02"
            Case "NN013"
                EMRListCodeSearch = "03"
            Case "NN021"
                EMRListCodeSearch = "11"
            Case "NN022"
                EMRListCodeSearch = "12"
            Case "NN023"
                EMRListCodeSearch = "14"
            Case "NN040"
                EMRListCodeSearch = "13"
            Case Else
                EMRListCodeSearch = ""
        End Select

    End Function

    ''' <summary>
    ''' Marks emrlist rows of index '06' as deleted for a chart, date, Weibgu and source id, but
    ''' only if a row with the el_code derived from Gubun exists. The update itself does not filter
    ''' on el_code, so it marks every '06' row with that source id, chart, date and Weibgu.
    ''' </summary>
    Sub EMRListDelete(ByVal Gubun As String, ByVal Auto As Integer, ByVal Chart As String, ByVal Ymd As String, ByVal Weibgu As String)

        Dim emrCode As String
        Dim elRs As DataTable
        Dim SqlStr As String

        emrCode = EMRListCodeSearch(Gubun)

        SqlStr = " SELECT * FROM emrlist "
        SqlStr = SqlStr & " WHERE el_index = '06' "
        SqlStr = SqlStr & " AND el_code = '" & emrCode & "' "
        SqlStr = SqlStr & " AND el_chart = '" & Chart & "' "
        SqlStr = SqlStr & " AND el_ymd = '" & Ymd & "' "
        SqlStr = SqlStr & " AND el_weibgu = '" & Weibgu & "' "
        SqlStr = SqlStr & " AND el_oauto = " & Auto & " "
        elRs = My_SELECT(myCon, SqlStr)

        If elRs.Rows.Count > 0 Then
            SqlStr = " UPDATE emrlist SET el_dc ='1' "
            SqlStr = SqlStr & " WHERE el_index = '06' "
            SqlStr = SqlStr & " AND el_chart = @Chart "
            SqlStr = SqlStr & " AND el_ymd = @Ymd "
            SqlStr = SqlStr & " AND el_weibgu = @Weibgu "
            SqlStr = SqlStr & " AND el_oauto = @Auto "
            DpExecute(myCon, SqlStr, New With {Key .Chart = Chart, Key .Ymd = Ymd, Key .Weibgu = Weibgu, Key .Auto = Auto}, WSREC.DBDir)
        End If
        elRs = Nothing

    End Sub

    ''' <summary>
    ''' Returns the control's text split into its displayed lines. After EM_FMTLINES the text has CR
    ''' CR LF at each soft wrap; replacing CR CR with CR and splitting on LF gives one element per
    ''' visual line. For example, "abc def" wrapped after "abc " becomes "abc \r\r\ndef", then "abc
    ''' \r\ndef", then the elements "abc \r" and "def", so elements keep a trailing CR.
    ''' </summary>
    Function TextReturn2(ByVal Obj) As String()

        Dim hWnd As IntPtr
        Dim Ary() As String

        hWnd = Obj.handle
        Call SendMessage(hWnd, EM_FMTLINES, -1, 0)

        Ary = Split(Replace(Obj.Text, Chr(13) & Chr(13), Chr(13)), Chr(10))

        Return Ary

    End Function

    ''콤보박스 셋팅(그룹구분)
    Sub ComboSet_Group(ByVal cmb As DevComponents.DotNetBar.Controls.ComboBoxEx, ByVal psyGubun As String)
        ' Fills a combo with plain "code / name" strings for one therapy code after a leading "전체"
        ' item. It then restores the previous text, or selects the first item when the text was
        ' blank. Unlike groupComboSet it stores no separate key, so the code can only be recovered
        ' by parsing the text.
        Dim nTmp As String
        Dim RsTmp As DataTable
        Dim SqlStr As String

        nTmp = cmb.Text
        cmb.Items.Clear()

        cmb.Items.Add("전체")

        SqlStr = " SELECT gb_group, gb_groupname FROM groupbase "
        SqlStr = SqlStr & " WHERE gb_section = '20' "
        SqlStr = SqlStr & " AND gb_gubun = '" & psyGubun & "' "
        SqlStr = SqlStr & " AND gb_index = '0' "
        SqlStr = SqlStr & " ORDER BY gb_group ASC "
        RsTmp = My_SELECT(myCon, SqlStr)
        If RsTmp.Rows.Count > 0 Then

            For Each RowTemp As DataRow In RsTmp.Rows()
                cmb.Items.Add(RowTemp("gb_group") & " / " & RowTemp("gb_groupname"))
            Next

        End If

        If Trim(nTmp) = "" Then
            cmb.SelectedIndex = 0
        Else
            cmb.Text = nTmp
        End If

        RsTmp.Dispose()
        RsTmp = Nothing

    End Sub

    ''콤보박스 셋팅(병실코드)
    Sub ComboSet_Ward(ByVal cmb As DevComponents.DotNetBar.Controls.ComboBoxEx, ByVal Ymd As String)
        ' Fills a combo with "nnnn / 호실" strings for each room active on Ymd after a leading "전체"
        ' item. It then restores the previous text, or selects the first item when the text was
        ' blank.
        Dim nTmp As String
        Dim RsTmp As DataTable
        Dim SqlStr As String

        nTmp = cmb.Text
        cmb.Items.Clear()

        cmb.Items.Add("전체")

        SqlStr = " SELECT DISTINCT bs_sil FROM bs "
        SqlStr = SqlStr & " WHERE bs_symd <= '" & Ymd & "'"
        SqlStr = SqlStr & " AND bs_eymd >= '" & Ymd & "'     "
        SqlStr = SqlStr & " ORDER BY bs_dong ASC, bs_sil ASC "
        RsTmp = My_SELECT(myCon, SqlStr)

        Dim argDics As New Dictionary(Of String, String)

        If RsTmp.Rows.Count > 0 Then

            For Each RowTemp As DataRow In RsTmp.Rows()
                ' bs_sil is normalised with Val and a four-digit format, so "12" becomes "0012 /
                ' 호실".
                cmb.Items.Add(Format(Val(RowTemp("bs_sil") & ""), "0000") & " / 호실")
            Next

        End If

        argDics = Nothing

        If Trim(nTmp) = "" Then
            cmb.SelectedIndex = 0
        Else
            cmb.Text = nTmp
        End If

        RsTmp.Dispose()
        RsTmp = Nothing
    End Sub

    ''' <summary>
    ''' Returns the name of a therapy code, matched without regard to case. The Select has no Case
    ''' Else, so any other code returns Nothing, which shows as an empty string when concatenated.
    ''' </summary>
    Friend Function Get_psyName(ByVal Gubun As String) As String

        ' Gubun        ' 정신사회재활/재활
        ' HP__No_       ' 오락작업1/오락작업2/미술/음악/물리/사회기술훈련/서예교실/공예
        ' HP2_No_       ' 오락작업1~8/미술운동1~3/음악치료1~2/(물리치료)1~ao/사회기술훈련1~6/서예교실1~6/공예교실1~6
        ' Siganindex    ' 오락1~8/미술1~3/음악1~2/물리ao/그룹1~6/서예, 공예1~6
        ' Siganct       ' 서비스코드 / (proname : 이 코드가 사용되는 프로그램 오락,미술,음악,물리,사회,서예,공예)
        '               ' 서비스코드 찾는 represent 사용

        Select Case UCase(Gubun)
            Case "NN001"
                Return "개인정신치료I"
            Case "NN002"
                Return "개인정신치료II"
            Case "NN003"
                Return "개인정신치료III"
            Case "NN004"
                Return "개인정신치료IV"
            Case "NN005"
                Return "개인정신치료V"
            Case "NN011"
                Return "개인정신치료(지지요법)"
            Case "NN012"
                Return "개인정신치료(심층분석요법)"
            Case "NN013"
                Return "개인정신치료(집중요법)"
            Case "NN021"
                Return "일반집단정신치료"
            Case "NN022"
                Return "분석집단정신치료"
            Case "NN023"
                Return "집단정신치료(정신치료극)"
            Case "NN040"
                Return "작업및 오락요법"
            Case "NN062"
                Return "인지행동치료-집단"
            Case "NN090"
                Return "정신의학적재활요법"
        End Select

    End Function

    ''' <summary>
    ''' English counterpart of Get_psyName, covering the same codes and returning Nothing for
    ''' unknown ones.
    ''' </summary>
    Friend Function Get_psyEngName(ByVal Gubun As String) As String

        Select Case UCase(Gubun)
            Case "NN001" : Return "Indivisual PsychotherapyⅠ"
            Case "NN002" : Return "Indivisual PsychotherapyⅡ"
            Case "NN003" : Return "Indivisual PsychotherapyⅢ"
            Case "NN004" : Return "Indivisual PsychotherapyⅣ"
            Case "NN005" : Return "Indivisual PsychotherapyⅤ"
            Case "NN011" : Return "Supportive Indivisual Psychotherapy"
            Case "NN012" : Return "Intensive Analytic Indivisual Psychotherapy"
            Case "NN013" : Return "Intensive Indivisual Psychotherapy"
            Case "NN021" : Return "General Group Psychotherapy"
            Case "NN022" : Return "Analytic Group Psychotherapy"
            Case "NN023" : Return "Psychodrama Gourp Psychotherapy"
            Case "NN040" : Return "Occupational or Recreation Therapy"
            Case "NN062" : Return "Cognitive Behavioral Therapy-Group"
            Case "NN090" : Return "Psychiatric Rehabilitation Therapy"
        End Select

    End Function

    ''' <summary>
    ''' Checks whether the same doctor already has a standalone NN001 to NN005 record on the same
    ''' date and site whose time range overlaps the new one. psAuto is excluded so an existing
    ''' record being edited does not match itself. Returns False when there is no overlap or the
    ''' user chooses to continue, and True when the user declines. Blank start and end times skip
    ''' the check.
    ''' </summary>
    Friend Function OverlabExists_DoctorSingleTherapy(Saup As String, Ymd As String, Jinchal As String, sTime As String, eTime As String, psAuto As Double) As Boolean
        Dim SqlStr As String

        If sTime = "" And eTime = "" Then Return False

        ' A missing end is filled from the other one, which turns the range into one instant.
        ' Start "1000" with no end is checked as 1000 to 1000.
        If sTime = "" And eTime <> "" Then sTime = eTime
        If sTime <> "" And eTime = "" Then eTime = sTime

        Dim psyMessagelist As New List(Of String)

        ' Each overlapping record becomes a line of the form "    - name(chart)
        ' NN001-name[10:00~10:30]".
        Dim Get_Message = Sub(ByVal Chart As String, ByVal Suname As String, ByVal psGubun As String, ByVal sTime_ As String, ByVal eTime_ As String)
                              Dim itemString As String

                              itemString = String.Format("    - {0}({1}) {2}-{3}[{4}~{5}]", Suname, Chart, psGubun, Get_psyName(psGubun), Get_TimeString(sTime_), Get_TimeString(eTime_))

                              psyMessagelist.Add(itemString)

                          End Sub

        ' The three OR conditions cover an existing range that starts inside the new one, one that
        ' contains the new start, and one that lies wholly inside it; ranges that only touch do
        ' not overlap. With a new range of 1000-1030, an existing 0945-1015 matches the second
        ' condition, while 1030-1100 and 0930-1000 match none. The times are compared as
        ' fixed-width text.
        SqlStr = $"
            SELECT * FROM psysingletherapy
            WHERE ps_pgauto = 0 
            AND ps_gubun IN ('NN001', 'NN002', 'NN003', 'NN004' ,'NN005')
            AND ps_saup = '{Saup}'
            AND ps_ymd = '{Ymd}'
            AND ps_jinchal = '{Jinchal}'
            AND ps_stime <> '' 
            AND ps_etime <> ''
            AND ps_cancel <> '1'
            AND (
                    (ps_stime < '{eTime}' AND ps_etime >= '{eTime}') 
                    OR (ps_stime <= '{sTime}' AND ps_etime > '{sTime}') 
                    OR (ps_stime >= '{sTime}' AND ps_etime <= '{eTime}') 
                ) "
        If psAuto > 0 Then
            SqlStr += $" 
            AND ps_auto <> {psAuto} "
        End If

        Dim psRs = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        If psRs.Rows.Count > 0 Then
            For Each psRow As DataRow In psRs.Rows()
                Dim psyR = psySingleReadFromRs(psRow)
                Dim psychart As String = psyR.Chart
                Dim Suname As String = psyR.Suname
                Dim psGubun As String = psyR.Gubun
                Dim sTime_ As String = psyR.sTime
                Dim eTime_ As String = psyR.eTime

                If sTime_ = "" And eTime_ <> "" Then sTime_ = eTime_
                If sTime_ <> "" And eTime_ = "" Then eTime_ = sTime_

                Get_Message(psychart, Suname, psGubun, sTime_, eTime_)
            Next
        End If
        psRs.Dispose()

        If psyMessagelist.Count > 0 Then
            Dim strLoadPDF = $"`{Jinchal} {jinchalMyungSeek(Jinchal, Ymd, "")}` 진료실의 개인정신치료 작성시간이 겹칩니다.{vbCrLf}" &
                "-------------------------------------------------------------" & vbCrLf &
                Join(psyMessagelist.ToArray(), vbCrLf) & vbCrLf & "-------------------------------------------------------------" &
                vbCrLf & " 그래도 계속하시겠습니까?"
            ' Any answer other than Yes counts as declining and returns True.
            Return If(Msg(strLoadPDF, MessageBoxButtons.YesNo, 2, "") = System.Windows.Forms.DialogResult.Yes, False, True)
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Asks MuliRepository for 물리치료 entries of the patient that overlap the range. If there are
    ''' any, it lists them and returns True only when the user answers No. Blank start and end times
    ''' skip the check.
    ''' </summary>
    Friend Function OverlabExists_Muli(Saup As String, Chart As String, Suname As String, Weibgu As String, Ymd As String, sTime As String, eTime As String) As Boolean

        If sTime = "" And eTime = "" Then Return False

        Dim muliOverlabList = MuliRepository.GetMuliOverlabList(Saup, Chart, Weibgu, Ymd, sTime, eTime)
        If muliOverlabList.Count = 0 Then Return False

        ' Each overlap becomes a line "(HH:mm~HH:mm)   Item1 - Item2", with Item3 and Item4 passed
        ' through getDate (Date.MinValue as second argument) for the two times.
        Dim overlabText = String.Join(vbCrLf, muliOverlabList.Select(Function(x) $"({getDate(x.Item3, Date.MinValue):HH:mm}~{getDate(x.Item4, Date.MinValue):HH:mm})   {x.Item1} - {x.Item2} "))

        Return If(Msg("물리치료 시간이 중복됩니다." & vbCrLf &
                      "───────────────────────────────" & vbCrLf &
                      overlabText & vbCrLf &
                      "───────────────────────────────" & vbCrLf & vbCrLf &
                      "계속 진행하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No, True, False)

    End Function

    ''' <summary>
    ''' Runs up to three checks on a planned therapy time, and any of them can stop it. The first
    ''' looks for 격리 or 강박 covering the time, the second (only with StayCheck) for 외출 or 외박, and the
    ''' third for the patient's other therapy records on the same date with overlapping times. Each
    ''' check shows a Yes/No prompt, and a No returns True at once. The method returns False when
    ''' every prompt is accepted or nothing is found.
    ''' </summary>
    Friend Function OverlabExists_Therapy(Saup As String, Chart As String, Suname As String, Weibgu As String, Ymd As String, sTime As String, eTime As String, Optional psAuto As Integer = 0, Optional StayCheck As Boolean = False) As Boolean

        Dim SqlStr As String

        If sTime = "" And eTime = "" Then Return False

        If sTime = "" And eTime <> "" Then sTime = eTime
        If sTime <> "" And eTime = "" Then eTime = sTime

        ' 격리 및 강박시간 체크
        Dim psyMessagelist As New List(Of String)

        Dim Get_Message = Sub(ByVal psGubun As String, ByVal sTime_ As String, ByVal eTime_ As String)
                              ' Overlap test on HHmm text against the normalised sTime and eTime
                              ' of the new record. It matches when the existing range starts
                              ' inside the new one, when the new start falls inside the existing
                              ' one, or when the new range lies wholly inside it. A new 1000-1000
                              ' against an existing 1000-1030 matches the second condition, while
                              ' against 0930-1000 nothing matches.
                              If (sTime <= sTime_ And eTime > sTime_) Or
                                 (sTime >= sTime_ And sTime < eTime_) Or
                                 (sTime >= sTime_ And sTime <= eTime_ And eTime >= sTime_ And eTime <= eTime_) Then

                                  Dim itemString As String

                                  itemString = $"    - {psGubun}-{Get_psyName(psGubun)}[{Get_TimeString(sTime_)}~{Get_TimeString(eTime_)}]"

                                  psyMessagelist.Add(itemString)
                              End If
                          End Sub

        ' Start and end become yyyyMMddHHmmss-style strings by appending "00" seconds, so they
        ' compare as text with the sdate/edate values built in SQL.
        Dim startDateTime As String = Ymd & sTime & "00"
        Dim endDateTime As String = Ymd & eTime & "00"

        ' A blank release date is replaced by 99991231, so an unreleased restraint runs
        ' open-ended. The HAVING clause filters on the computed sdate and edate aliases using the
        ' same three overlap conditions as the therapy times.
        SqlStr = $"
            SELECT rr_field1, CONCAT(rr_efymd, RPAD(rr_eftime, 6, '0')) sdate, 
                   CONCAT(IF(rr_releaseymd = '', '99991231', rr_releaseymd), RPAD(rr_releasetime, 6, '0')) edate
            FROM restraint 
            WHERE rr_chart = '{Chart}' 
            AND rr_efymd <= '{Ymd}' 
            AND ( rr_releaseymd = '' OR rr_releaseymd >= '{Ymd}') 
            AND rr_dc <> '1' 
            HAVING ('{startDateTime}' <= sdate AND '{endDateTime}' > sdate) 
            OR ('{startDateTime}' >= sdate AND '{startDateTime}' < edate) 
            OR ('{startDateTime}' >= sdate AND '{startDateTime}' <= edate AND '{endDateTime}' >= sdate AND '{endDateTime}' <= edate) "
        Dim rrRs = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        If rrRs.Rows.Count > 0 Then
            For Each rrRow As DataRow In rrRs.Rows
                Dim sChkDatetime As String = Left(rrRow("sdate"), 12)
                Dim eChkDatetime As String = Left(rrRow("edate"), 12)

                ' Only rr_field1 "1" (격리) and "2" (강박) are listed and other values are skipped,
                ' yet the prompt still appears whenever the query returned rows.
                Dim field1 As String = rrRow("rr_field1")
                If field1 = "1" Then
                    field1 = "격리"
                ElseIf field1 = "2" Then
                    field1 = "강박"
                Else
                    Continue For
                End If

                ' An end year of 3000 or later is the open-ended 99991231 case, so the end is left
                ' blank in the message.
                Dim tmpMsg As String = " - " &
                                       Format(Val(sChkDatetime), "0000-00-00 00:00") & " ~ " &
                                       If((Val(Left(eChkDatetime, 4)) >= 3000), "", Format(Val(eChkDatetime), "0000-00-00 00:00")) & " ☞ " &
                                       field1
                psyMessagelist.Add(tmpMsg)
            Next
            Dim strLoadPDF = $"♣ 확인하세요! {Suname}님은 현재 격리/강박 상태입니다.{vbCrLf}" &
                "-----------------------------------------------------------" & vbCrLf &
                Join(psyMessagelist.ToArray(), vbCrLf) & vbCrLf & vbCrLf &
                "계속 진행하시겠습니까?"
            If Msg(strLoadPDF, MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then
                rrRs.Dispose()
                Return True
            End If
        End If
        rrRs.Dispose()

        If StayCheck Then
            psyMessagelist.Clear()
            ' Stay rows use sol_eymd/sol_etime as their end and are not limited by sol_check.
            ' stayOverCheck, by contrast, switches to the return date when sol_check is '1'.
            SqlStr = $"
                SELECT sol_index,
                       CONCAT(sol_symd, RPAD(sol_stime, 6, '0')) sdate,
                       CONCAT(sol_eymd, RPAD(sol_etime, 6, '0')) edate
                FROM stayoverlist
                WHERE sol_chart = '{Chart}'
                AND sol_symd <= '{Ymd}'
                AND sol_index IN ('0', '1')
                AND sol_dc <> '1'
                HAVING ('{startDateTime}' <= sdate AND '{endDateTime}' > sdate) 
                OR ('{startDateTime}' >= sdate AND '{startDateTime}' < edate) 
                OR ('{startDateTime}' >= sdate AND '{startDateTime}' <= edate AND '{endDateTime}' >= sdate AND '{endDateTime}' <= edate) "
            rrRs = My_SELECT(myCon, SqlStr, WSREC.DBDir)
            If rrRs.Rows.Count > 0 Then
                For Each rrRow As DataRow In rrRs.Rows
                    Dim sChkDatetime As String = Left(rrRow("sdate"), 12)
                    Dim eChkDatetime As String = Left(rrRow("edate"), 12)

                    Dim field1 As String = rrRow("sol_index")
                    If field1 = "0" Then
                        field1 = "외출"
                    ElseIf field1 = "1" Then
                        field1 = "외박"
                    Else
                        Continue For
                    End If

                    Dim tmpMsg As String = " - " &
                                           Format(Val(sChkDatetime), "0000-00-00 00:00") & " ~ " &
                                           If((Val(Left(eChkDatetime, 4)) >= 3000), "", Format(Val(eChkDatetime), "0000-00-00 00:00")) & " ☞ " &
                                           field1
                    psyMessagelist.Add(tmpMsg)
                Next
                Dim strLoadPDF = $"♣ 확인하세요! {Suname}님은 현재 외출/외박 상태입니다.{vbCrLf}" &
                    "-----------------------------------------------------------" & vbCrLf &
                    Join(psyMessagelist.ToArray(), vbCrLf) & vbCrLf & vbCrLf &
                    "계속 진행하시겠습니까?"
                If Msg(strLoadPDF, MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then
                    rrRs.Dispose()
                    Return True
                End If
            End If
            rrRs.Dispose()
        End If

        ' The third stage collects this patient's standalone single records on the date that have
        ' at least one time, excluding psAuto when editing. Get_Message keeps only the ones that
        ' overlap.
        psyMessagelist.Clear()
        SqlStr = " SELECT * FROM psysingletherapy "
        SqlStr += " WHERE 1=1 "
        SqlStr += " AND ps_pgauto = 0 "
        SqlStr = SqlStr & " AND ps_saup = '" & Saup & "' "
        SqlStr = SqlStr & " AND ps_weibgu = '" & Weibgu & "' "
        SqlStr = SqlStr & " AND ps_chart = '" & Chart & "' "
        SqlStr = SqlStr & " AND ps_ymd = '" & Ymd & "' "
        SqlStr += " AND (ps_stime <> '' OR ps_etime <> '') "
        SqlStr += " AND ps_cancel <> '1' "
        If psAuto > 0 Then
            SqlStr += " AND ps_auto <> " & psAuto
        End If
        SqlStr += " ORDER BY ps_stime "
        rrRs = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        If rrRs.Rows.Count > 0 Then
            For Each rrRow As DataRow In rrRs.Rows()
                Dim psyR = psySingleReadFromRs(rrRow)
                Dim psGubun As String = psyR.Gubun
                Dim sTime_ As String = psyR.sTime
                Dim eTime_ As String = psyR.eTime

                If sTime_ = "" And eTime_ <> "" Then sTime_ = eTime_
                If sTime_ <> "" And eTime_ = "" Then eTime_ = sTime_

                Get_Message(psGubun, sTime_, eTime_)

            Next
        End If
        rrRs.Dispose()

        ' Group sessions the patient belongs to are found through the ps_pgauto link, one row per
        ' session via GROUP BY pg_auto, and each is tested with the session's own times.
        SqlStr = $"
            SELECT pg_gubun, pg_stime, pg_etime FROM psygrouptherapy 
            INNER JOIN psysingletherapy 
            ON pg_auto = ps_pgauto 
            WHERE pg_cancel <> '1' 
            AND pg_ymd = '{Ymd}' 
            AND ps_cancel <> '1' 
            AND ps_saup = '{Saup}' 
            AND ps_weibgu = '{Weibgu}' 
            AND ps_chart = '{Chart}' 
            AND ps_ymd = '{Ymd}' 
            AND (pg_stime <> '' OR pg_etime <> '') 
            GROUP BY pg_auto 
            ORDER BY ps_stime, ps_gubun "

        rrRs = My_SELECT(myCon, SqlStr, WSREC.DBDir)

        If rrRs.Rows.Count > 0 Then
            For Each rrRow As DataRow In rrRs.Rows
                Dim psGubun As String = Trim(rrRow("pg_gubun") & "")
                Dim sTime_ As String = Trim(rrRow("pg_stime") & "")
                Dim eTime_ As String = Trim(rrRow("pg_etime") & "")

                If sTime_ = "" And eTime_ <> "" Then sTime_ = eTime_
                If sTime_ <> "" And eTime_ = "" Then eTime_ = sTime_

                Get_Message(psGubun, sTime_, eTime_)

            Next
        End If
        rrRs.Dispose()
        rrRs = Nothing

        If psyMessagelist.Count = 0 Then
            Return False
        Else
            ' The final prompt lists every overlapping single record and group session in one
            ' message, and a No answer returns True.
            Return If(Msg(MakeMsg_SingleTherapy(Suname, Ymd, Join(psyMessagelist.ToArray(), vbCrLf)), MessageBoxButtons.YesNo, 256, "") = DialogResult.No, True, False)
        End If


    End Function

    ''' <summary>
    ''' Builds the warning that records are already registered: the patient name, the date in the
    ''' "0000년 00월 00일" layout, the record list between two rule lines, and a question whether to
    ''' continue.
    ''' </summary>
    Friend Function MakeMsg_SingleTherapy(ByVal Suname As String, ByVal Ymd As String, ByVal psyMessage As String) As String

        Return Suname + "님은 " + Format(Val(Ymd), "0000년 00월 00일") + vbCrLf + "-------------------------------------------------" + vbCrLf + " ◎ 정신과기록지" + vbCrLf + psyMessage + vbCrLf + "-------------------------------------------------" + vbCrLf + " 가 이미 등록 되어있습니다.!!" + vbCrLf + vbCrLf + " 그래도 계속하시겠습니까?"

    End Function

    ''' <summary>
    ''' Formats HHmm text as HH:mm, so "0930" gives "09:30". A blank value gives Nothing, and a
    ''' three-character "930" gives "93:0", so the input must have four digits.
    ''' </summary>
    Friend Function Get_TimeString(ByVal TimeStr As String) As String
        Dim rtnStr As String

        If Trim(TimeStr) = "" Then
            rtnStr = Nothing
        Else
            rtnStr = Left$(TimeStr, 2) & ":" & Mid$(TimeStr, 3, 2)
        End If

        Get_TimeString = rtnStr

    End Function

    ''' <summary>
    ''' True when the admission has at least one active ich entry with ch_kwamok '03' and ch_jabo
    ''' '1' or '3'. The ORDER BY does not affect the count.
    ''' </summary>
    Public Function ichJaboChk(ByVal Chart As String, ByVal Ibymd As String) As Boolean
        Dim strQuery As String
        Dim res As Integer

        strQuery = " SELECT ch_kwamok, ch_jabo FROM ich" & vbCrLf &
            $"WHERE ch_chart = @Chart{vbCrLf}" &
            $"AND ch_ibymd = @Ibymd{vbCrLf}" &
            $"AND ch_dc <> '1'{vbCrLf}" &
            "AND ch_kwamok = '03'" & vbCrLf &
            "and ch_jabo in ('1', '3')" & vbCrLf &
            "ORDER BY ch_startymd ASC, ch_jabo ASC, ch_saup ASC "

        res = DpQuery(Of Ich)(myCon, strQuery, New With {Key .Chart = Chart, Key .Ibymd = Ibymd}, "cs2002").Count

        If res > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Returns con_tojinchal from the first active consult for the admission and site whose
    ''' con_ymd..con_end span covers Ymd and whose con_gubun is '1' or '9', or "" otherwise. In VB a
    ''' Nothing result compares equal to "", so that case also returns "".
    ''' </summary>
    Public Function ConJinchal(Chart As String, Ibymd As String, Saup As String, Ymd As String) As String
        Dim strQuery As String
        Dim res As String

        strQuery = " SELECT con_tojinchal FROM consult " & vbCrLf &
            "             WHERE con_chart = @Chart" & vbCrLf &
            "             AND con_ibymd = @Ibymd" & vbCrLf &
            "             AND con_saup = @Saup" & vbCrLf &
            "             AND (con_ymd <= @Ymd AND con_end >= @Ymd)" & vbCrLf &
            "             AND con_gubun in ('1', '9')" & vbCrLf &
            "             AND con_dc <> '1' "

        res = DpQueryFirst(Of String)(myCon, strQuery, New With {Key .Chart = Chart, Key .Ibymd = Ibymd, Key .Saup = Saup, Key .Ymd = Ymd}, "cs2002")

        If res <> "" Then
            Return res
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Finds the NN100 single record whose ps_etc2 holds the given id for the chart and date, and
    ''' returns its ps_auto, or 0 when the query yields Nothing. Cancelled rows are not excluded.
    ''' </summary>
    Public Function RRpsAutoSeek(ByVal Auto As Integer, Chart As String, Ymd As String) As Integer
        Dim strQuery As String
        Dim res As Integer?

        strQuery = " SELECT ps_auto FROM psysingletherapy " & vbCrLf &
                    "             WHERE ps_etc2 = @Auto " & vbCrLf &
                    "             AND ps_chart = @Chart " & vbCrLf &
                    "             AND ps_ymd = @Ymd " & vbCrLf &
                    "             AND ps_gubun = 'NN100' "

        res = DpQueryFirst(Of Integer)(myCon, strQuery, New With {Key .Auto = Auto, Key .Chart = Chart, Key .Ymd = Ymd}, WSREC.DBDir)

        If res Is Nothing Then
            Return 0
        Else
            Return res
        End If

    End Function

    ''' <summary>
    ''' Cancels one single record: it stamps the time, user and delete signature and clears
    ''' ps_dccert. It then returns the record's ps_jyauto, or 0 when the row is not found. The read
    ''' comes after the update, which does not touch ps_jyauto, so the value is the jy id linked
    ''' before cancelling.
    ''' </summary>
    Public Function PsDeleteByRR(ByVal psAuto As Integer, ID As String, EMRSignAuto As String) As Integer
        Dim strQuery As String
        Dim res As Integer?

        strQuery = " UPDATE psysingletherapy SET " & vbCrLf &
                    "             ps_cancel = '1'," & vbCrLf &
                    "             ps_cadate = DATE_FORMAT(now(),'%Y%m%d%H%i%s')," & vbCrLf &
                    "             ps_canceluser = @ID, " & vbCrLf &
                    "             ps_dcsign = @EMRSignAuto, " & vbCrLf &
                    "             ps_dccert = '' " & vbCrLf &
                    "             WHERE ps_auto = @psAuto "

        DpExecute(myCon, strQuery, New With {Key .ID = ID, Key .EMRSignAuto = EMRSignAuto, Key .psAuto = psAuto}, WSREC.DBDir)

        strQuery = " SELECT ps_jyauto FROM psysingletherapy WHERE ps_auto = @psAuto"

        res = DpQueryFirst(Of Integer)(myCon, strQuery, New With {Key .psAuto = psAuto}, WSREC.DBDir)

        If res Is Nothing Then
            Return 0
        Else
            Return res
        End If
    End Function
End Module
