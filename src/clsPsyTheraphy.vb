' Opens the psychiatric therapy, restraint and emergency-treatment windows for outside callers,
' and supplies the helpers those windows use. The clsPsyTheraphy loaders first copy caller values
' into shared settings (nWeibgu, PJINCHAL, EMRSIGN). They then call psyTableCreate, and only after
' that do they build and show a form. Restraint data is mapped from DataRow objects into record
' structures and drawn onto a spread sheet by frmPrintRR through formPrint and formPrint2.
' HotkeyManager replaces the token typed before the caret with text looked up in a repository.
' PsyEmerTreatController sits between the emergency-treatment view and SsPetRepository and keeps
' the chart and date that the view shows.
Imports System.Drawing
Imports System.Data
Imports System.Data.OleDb
Imports cspModCommon.modSpread

Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.ComponentModel
Imports DevComponents.DotNetBar
Imports cspModCommon

Imports cspControls.usrControl
Imports cspModels
Imports cspCalculateStructure

Public Class clsKeyword
    ''' <summary>
    ''' Ymd is expected as eight digits and is reshaped to yyyy-MM-dd. Blank or non-numeric input
    ''' gives Val 0, which formats to "0000-00-00" and fails IsDate, so the window then ends on the
    ''' current moment instead.
    ''' </summary>
    Public Shared Sub Search(Ymd As String, popUpCtrl As Control, myDelegate As [Delegate], Optional TitleText As String = Nothing)
        Dim mYmd = Format(Val(Ymd), "0000-00-00")
        Dim mYmd2 = Date.Now

        If IsDate(mYmd) Then
            mYmd2 = CDate(mYmd)
        End If

        ' The search range always starts exactly one calendar month before the end date.
        Dim tYmd = mYmd2.AddMonths(-1)

        Dim child = New frmSTheraphyHistorySearch(tYmd, mYmd2, myDelegate, TitleText)
        Dim Origin = popUpCtrl.PointToScreen(New Point(0, 0)) ' 실제위치

        ' Centres the popup under the control. For a control at screen X 100 that is 200 wide and
        ' a child 300 wide, X = 100 + 100 − 150 = 50. Y is placed 25 pixels below the control's
        ' top edge.
        Dim appX As Integer = CInt(Origin.X + popUpCtrl.Width / 2 - child.Width / 2)
        Dim appY = Origin.Y + 25

        child.Location = New Point(appX, appY)

        child.Show()

    End Sub
End Class
Public Class clsPsyTheraphy
    ''' <summary>
    ''' Holds the single restraint list window that AllConfClick reuses and frmRestraintListClose
    ''' shuts; it is Nothing until first opened.
    ''' </summary>
    Dim frmRestraintList As frmRestraintList

    ''' <summary>
    ''' Stores the shared settings and builds tables before any form exists, then dispatches on the
    ''' upper-cased psyGubun. Codes outside both cases only update the settings and open nothing.
    ''' </summary>
    Sub EMRSocialWorkLoad(psyGubun As String, tUser As cspVarSetup.clsVarSetup.userRecord, Optional tModal As Integer = 0, Optional tLoadingHwnd As Integer = 0, Optional tWeibgu As String = "",
                          Optional tPJinchal As String = "", Optional tEMRSIGN As Integer = 0,
                          Optional tEMRSignAuto As String = "", Optional tEMRDocSignAuto As String = "",
                          Optional Saup As String = "", Optional Chart As String = "", Optional Suname As String = "", Optional Sex As String = "", Optional Age As String = "", Optional Weibgu As String = "",
                          Optional jrYmd As String = "", Optional Ibymd As String = "",
                          Optional BsCode As String = ""
                          )

        nWeibgu = Trim(tWeibgu)
        ' Every Weibgu value other than "2", including empty, is normalised to "1".
        If Trim(nWeibgu) <> "2" Then nWeibgu = "1"
        PJINCHAL = tPJinchal
        EMRSIGN = tEMRSIGN
        LoadingHwnd = tLoadingHwnd

        psyTableCreate()
        vModal = tModal
        Select Case UCase(psyGubun)
            Case "NN000"
                ' The list form is opened only when FormActing returns False for frmPsyList, so a
                ' second call does not create a duplicate.
                If FormActing("frmPsyList", True) Then Exit Sub

                Dim frmPsyList = New frmPsyList(tUser, tEMRSignAuto, tEMRDocSignAuto)
                frmPsyList.SetDesktopLocation(0, 0)
                frmPsyList.Show()

            Case "NN021", "NN022", "NN040", "NN023", "NN062", "NN090"
                ' For each of the listed codes the same form type is used; the code is assigned
                ' before firstSetting so the form is set up for that code.
                Dim tfrm = New frmGTheraphy(tUser, tEMRSignAuto, tEMRDocSignAuto)
                tfrm.psyGubun = psyGubun
                tfrm.firstSetting()
                tfrm.Show()
        End Select
    End Sub

    Sub SingleTheraphyLoad(mUsrR As cspVarSetup.clsVarSetup.userRecord, EMRSignAuto As String, psyGubun As String, PJinchal As String, Ymd As String, Weibgu As String, Optional ByVal Chart As String = Nothing)
        Dim tfrm = New frmSTheraphy(mUsrR, EMRSignAuto, psyGubun, PJinchal, Ymd, Weibgu)
        ' The radio button is set before Weib_Display runs: "2" checks optWe and any other value
        ' checks optIb.
        If Weibgu = "2" Then
            tfrm.optWe.Checked = True
        Else
            tfrm.optIb.Checked = True
        End If
        tfrm.Weib_Display()

        tfrm.Show()
        ' Trim turns a Nothing chart into "", so an omitted chart skips InjukLoad and leaves the
        ' form showing without patient data.
        If Trim(Chart) <> "" Then
            tfrm.InjukLoad(Chart, Ymd, Weibgu)
        End If
        tfrm = Nothing
    End Sub

    ''' <summary>
    ''' Applies the same Weibgu normalisation and shared settings as EMRSocialWorkLoad, then hands
    ''' the patient details to ChartHistoryShow with its first three arguments empty.
    ''' </summary>
    Sub PsyTheraphyHistory(Saup As String, Chart As String, Suname As String, Sex As String, Age As String, Weibgu As String, Ibymd As String, BsCode As String, tUser As cspVarSetup.clsVarSetup.userRecord, Optional tPJinchal As String = "", Optional tEMRSIGN As Integer = 0, Optional tEMRSignAuto As String = "", Optional tEMRDocSignAuto As String = "")
        nWeibgu = Trim(Weibgu)
        If Trim(nWeibgu) <> "2" Then nWeibgu = "1"
        PJINCHAL = tPJinchal
        EMRSIGN = tEMRSIGN

        psyTableCreate()

        ChartHistoryShow("", "", "", Chart, Suname, Sex, Age, Ibymd, BsCode, tUser, tEMRSignAuto, tEMRDocSignAuto)
    End Sub

    Sub RestraintLoad(mUsrR As cspVarSetup.clsVarSetup.userRecord, Optional Chart As String = "", Optional Suname As String = "", Optional Ibymd As String = "", Optional Sex As String = "", Optional Age As String = "", Optional tPJinchal As String = "", Optional tEMRSIGN As Integer = 0, Optional tEMRSignAuto As String = "", Optional tEMRDocSignAuto As String = "", Optional SearchDate As String = "")
        PJINCHAL = tPJinchal
        EMRSIGN = tEMRSIGN

        psyTableCreate()

        Dim tfrm = New frmRestraint

        tfrm.mUsrR = mUsrR

        ' Patient details are copied into the form's record only when a chart is given; otherwise
        ' RR keeps whatever the form starts with.
        If Chart <> "" Then
            tfrm.RR.Chart = Chart
            tfrm.RR.SuName = Suname
            tfrm.RR.Ibymd = Ibymd
            tfrm.RR.Sex = Sex
            tfrm.RR.Age = Age
        End If
        ' Setup240 is compared case-insensitively. "Y" reads the signature image by the EMR sign
        ' key and today's date, and anything else reads it by the user record.
        If UCase$(WSREC.Setup240) = "Y" Then
            tfrm.EMRSignImage = EMRSignRead1(tEMRSignAuto, Format(Date.Now, "yyyyMMdd"))
        Else
            tfrm.EMRSignImage = EMRSignReadID(mUsrR)
        End If

        ' SearchDate is an eight-digit yyyyMMdd string; without one the form opens on today.
        If SearchDate = "" Then SearchDate = Format(Date.Now, "yyyyMMdd")
        ' The date is rebuilt as yyyy-MM-dd from fixed slices. A string that is too short or not
        ' numeric makes Convert.ToDateTime throw a FormatException.
        tfrm.dtpIbdate.Value = Convert.ToDateTime(Left(SearchDate, 4) & "-" & Mid(SearchDate, 5, 2) & "-" & Mid(SearchDate, 7, 2))
        ' The form is shown only when firstSetting returns True; otherwise it is never displayed.
        If tfrm.firstSetting(mUsrR, Chart, tEMRSignAuto, PJINCHAL) Then tfrm.Show()
        tfrm = Nothing

    End Sub
    Sub PsyTheraphyFormLoad(sprObj As FarPoint.Win.Spread.FpSpread, nSheet As Integer, psyR As clsCalculateStructure.RestraintRecord)
        ' With no spread passed in, a new one holding a single sheet is built, so in that case
        ' only sheet index 0 exists for nSheet.
        If sprObj Is Nothing Then
            sprObj = New FarPoint.Win.Spread.FpSpread()
            sprObj.Sheets.Add(New FarPoint.Win.Spread.SheetView())
        End If
        formPrint(sprObj, nSheet, psyR, False)
    End Sub
    Sub PsyTheraphyMonitoringFormLoad(sprObj As FarPoint.Win.Spread.FpSpread, nSheet As Integer, Optional RRM As clsCalculateStructure.RestraintRecordMonitoring = Nothing)
        If sprObj Is Nothing Then
            sprObj = New FarPoint.Win.Spread.FpSpread()
            sprObj.Sheets.Add(New FarPoint.Win.Spread.SheetView())
        End If
        formPrint2(sprObj, nSheet, False, RRM)
    End Sub

    ''' <summary>
    ''' Maps one monitoring row into a record. A column missing from the row's table yields Nothing
    ''' instead of an exception, so queries that select only some columns still map.
    ''' </summary>
    Function psyRMdataReadFromDR(dR As DataRow) As clsCalculateStructure.RestraintRecordMonitoring
        Dim psyRRM = New clsCalculateStructure.RestraintRecordMonitoring
        With psyRRM
            Dim dataTryGet = Function(Str As String) As Object
                                 If dR.Table.Columns.Contains(Str) = True Then
                                     Return dR(Str)
                                 Else
                                     Return Nothing
                                 End If
                             End Function

            .RRM_auto = dataTryGet("rrm_auto")
            .RRM_rrauto = dataTryGet("rrm_rrAuto")
            ' The monitoring date is taken from the rrm_etc1 column.
            .RRM_ymd = dataTryGet("rrm_etc1")
            .RRM_sayu = dataTryGet("rrm_sayu")
            .RRM_wrtime = dataTryGet("rrm_wrtime")
            .RRM_writer = dataTryGet("rrm_writer")
            .RRM_writerSign = dataTryGet("rrm_writersign")
        End With
        Return psyRRM
    End Function

    ''' <summary>
    ''' Uses the same tolerant column lookup as psyRMdataReadFromDR; the last four columns carry the
    ''' signature image bytes that formPrint turns into bitmaps.
    ''' </summary>
    Function psyRDataReadFromDR(dR As DataRow) As clsCalculateStructure.RestraintRecord
        Dim psyR = New clsCalculateStructure.RestraintRecord
        With psyR

            Dim dataTryGet = Function(Str As String) As Object
                                 If dR.Table.Columns.Contains(Str) = True Then
                                     Return dR(Str)
                                 Else
                                     Return Nothing
                                 End If
                             End Function
            .Auto = dataTryGet("rr_auto")
            .Chart = dataTryGet("rr_chart")
            .SuName = dataTryGet("rr_suName")
            .Yuhyung = dataTryGet("rr_yuhyung")
            .Jinchal = dataTryGet("rr_jinchal")
            .Sex = dataTryGet("rr_sex")
            .Age = dataTryGet("rr_age")
            .Diagnosis = dataTryGet("rr_diagnosis")

            .efYmd = dataTryGet("rr_efYmd")
            .efTime = dataTryGet("rr_efTime")
            .efindicator = dataTryGet("rr_efindicator")
            .efperformer = dataTryGet("rr_efperformer")
            .efparticipant1 = dataTryGet("rr_efparticipant1")
            .efparticipant2 = dataTryGet("rr_efparticipant2")
            .releaseYmd = dataTryGet("rr_releaseYmd")
            .releaseTime = dataTryGet("rr_releaseTime")
            .rlindicator = dataTryGet("rr_rlindicator")
            .rlperformer = dataTryGet("rr_rlperformer")
            .rlparticipant1 = dataTryGet("rr_rlparticipant1")
            .rlparticipant2 = dataTryGet("rr_rlparticipant2")
            .RRfield1 = dataTryGet("rr_field1")
            .RRfield2 = dataTryGet("rr_field2")
            .RRfield3 = dataTryGet("rr_field3")
            .RRfield4 = dataTryGet("rr_field4")
            .RRfield5 = dataTryGet("rr_field5")
            .RRfield6 = dataTryGet("rr_field6")
            .RRfield7 = dataTryGet("rr_field7")
            .RRfield8 = dataTryGet("rr_field8")
            .RRfield9 = dataTryGet("rr_field9")
            .RRfield10 = dataTryGet("rr_field10")
            .RRfield11 = dataTryGet("rr_field11")
            .RRfield12 = dataTryGet("rr_field12")
            .RRfield13 = dataTryGet("rr_field13")
            .RRfield14 = dataTryGet("rr_field14")
            ' Each assignment reads its own column, so field17 coming before field15 and field16
            ' changes nothing.
            .RRfield17 = dataTryGet("rr_field17")
            .RRfield15 = dataTryGet("rr_field15")
            .RRfield16 = dataTryGet("rr_field16")
            .efiB = dataTryGet("rr_efisign")
            .efpB = dataTryGet("rr_efpsign")
            .RliB = dataTryGet("rr_rlisign")
            .RlpB = dataTryGet("rr_rlpsign")
        End With
        Return psyR
    End Function
    ''' <summary>
    ''' Each signature is converted to hex and only a non-empty hex string is decoded back into
    ''' bytes, loaded as an image and copied into a Bitmap. An absent signature leaves the matching
    ''' printForm property unset, and the page is then drawn onto sheet nSheet.
    ''' </summary>
    Private Sub formPrint(sprObj As FpSpread, nSheet As Integer, psyR As clsCalculateStructure.RestraintRecord, print As Boolean)
        Dim str_efiBin = Bytes_To_Hex(psyR.efiB)
        Dim str_efpBin = Bytes_To_Hex(psyR.efpB)
        Dim str_rliBin = Bytes_To_Hex(psyR.RliB)
        Dim str_rlpBin = Bytes_To_Hex(psyR.RlpB)
        Dim printForm = New frmPrintRR
        ' Gives the print form a reference back to this instance.
        printForm.public_Main = Me
        If str_efiBin <> "" Then
            Dim efisignBitmap = New Bitmap(ImgLoad(Hex_To_Bytes(str_efiBin)))
            printForm.efisign = efisignBitmap
        End If
        If str_efpBin <> "" Then
            Dim efpSignBitmap = New Bitmap(ImgLoad(Hex_To_Bytes(str_efpBin)))
            printForm.efpSign = efpSignBitmap
        End If
        If str_rliBin <> "" Then
            Dim RliSignBitmap = New Bitmap(ImgLoad(Hex_To_Bytes(str_rliBin)))
            printForm.RliSign = RliSignBitmap
        End If
        If str_rlpBin <> "" Then
            Dim RlpSignBitmap = New Bitmap(ImgLoad(Hex_To_Bytes(str_rlpBin)))
            printForm.RlpSign = RlpSignBitmap
        End If
        printForm.P1Print(sprObj, psyR, False, False, nSheet)

    End Sub
    Private Sub formPrint2(sprObj As FpSpread, nSheet As Integer, print As Boolean, Optional RRM As clsCalculateStructure.RestraintRecordMonitoring = Nothing)
        Dim formPrint = New frmPrintRR
        ' The monitoring record may be Nothing and is passed through as is.
        formPrint.P2Print(sprObj, RRM, False, nSheet)
    End Sub
    Public Sub frmRestraintListClose()
        ' Close is called only on a form that exists and has not been disposed, so calling this
        ' when the list was never opened or is already closed does nothing.
        If frmRestraintList IsNot Nothing AndAlso
            Not frmRestraintList.IsDisposed Then
            frmRestraintList.Close()
        End If

    End Sub
    ''' <summary>
    ''' Keeps one list window. If none is open, a new one is built covering the last month up to
    ''' now; otherwise the existing window is restored from minimised and brought forward. It
    ''' returns True on both paths and False only when an exception is caught, which is swallowed.
    ''' </summary>
    Function AllConfClick(gubun As Integer, mainFormRef As IRestraintListener, Optional tUser As cspVarSetup.clsVarSetup.userRecord = Nothing) As Boolean
        Try
            If frmRestraintList Is Nothing OrElse
                frmRestraintList.IsDisposed = True Then

                frmRestraintList = New frmRestraintList
                With frmRestraintList

                    .gubun = gubun
                    .dtpSYmd.Value = Date.Now.AddMonths(-1)
                    .dtpEYmd.Value = Date.Now
                    .mUsrR = tUser
                    .MainFormRef = mainFormRef
                    .Show()

                End With
                Return True

            Else
                If frmRestraintList.WindowState = FormWindowState.Minimized Then
                    frmRestraintList.WindowState = FormWindowState.Normal
                End If
                frmRestraintList.BringToFront()
                frmRestraintList.Activate()

                Return True

            End If

        Catch ex As Exception
            Return False

        End Try
    End Function

    ''' <summary>
    ''' 정신치료 통계(메뉴에서 호출하는 용도)
    ''' </summary>
    Public Sub PsyTongGye(mUsrR As cspVarSetup.clsVarSetup.userRecord)
        Dim tfrm = New frm정신치료통계
        tfrm.Show()
    End Sub

    ''' <summary>
    ''' 응급치료기록지
    ''' </summary>
    Public Sub ShowPsyEmerTreat(mUsrR As cspVarSetup.clsVarSetup.userRecord, chart As String, ymd As String, yuhyung As String, jinchal As String)
        Dim tfrm = New FrmPsyEmerTreat
        ' The controller is not kept here; its constructor hands itself to the view through
        ' SetController before the form is shown.
        Dim ctl = New PsyEmerTreatController(tfrm, mUsrR, chart, ymd, yuhyung, jinchal)
        tfrm.Show()
    End Sub

    ''' <summary>
    ''' 정신과 일괄 서명
    ''' (메인에서 호출하는 용도)
    ''' </summary>
    Public Sub ShowPsyBatchSign(mUsrR As cspVarSetup.clsVarSetup.userRecord, emrDocSignAuto As String)
        ' This overload forwards with pgAuto 0.
        ShowPsyBatchSign(mUsrR, emrDocSignAuto, 0)
    End Sub

    Public Sub ShowPsyBatchSign(mUsrR As cspVarSetup.clsVarSetup.userRecord, emrDocSignAuto As String, pgAuto As Long)
        Dim tfrm = New FrmPsyBatchSign
        Dim ctl = New PsyBatchSignPresenter(tfrm, mUsrR, emrDocSignAuto, pgAuto)
        tfrm.Show()
    End Sub

    ''' <summary>
    ''' Maps the three known code-group keys to their titles; any other key gives Nothing.
    ''' </summary>
    Private Shared Function GubunToText(gubun As String) As String

        Select Case gubun
            Case "A1" : Return "진단명조회"
            Case "A2" : Return "현증상조회"
            Case "A3" : Return "응급처치사유"
            Case Else : Return Nothing
        End Select
    End Function

    Public Shared Sub ShowCodeSearch(gubun As String, textRet As Action(Of String))
        ' An unknown gubun leaves titleText Nothing, which & treats as empty, so the caption
        ' becomes just the prefix.
        Dim titleText = GubunToText(gubun)

        Using form = New frmCodeSearch
            form.lblTitle.Text = titleText
            form.Text = "정신과응급치료 " & titleText
            form.JoJo = gubun
            ' Places the dialog so its right edge sits at the mouse pointer.
            form.SetDesktopLocation(Cursor.Position.X - form.Size.Width, Cursor.Position.Y)
            form.ShowDialog()

            ' The callback runs only after the modal dialog closes, only for a non-blank result,
            ' and is skipped when textRet is Nothing.
            If Trim(form.retMessage) <> "" Then
                textRet?.Invoke(form.retMessage)
            End If
        End Using

    End Sub

    Public Shared Sub ShowCodeInsert(mUsrR As cspVarSetup.clsVarSetup.userRecord, gubun As String, inText As String)
        Using form = New frmCodeInsert
            Dim titleText = GubunToText(gubun)
            form.Text = "정신과응급치료 " & titleText
            ' The combo text is the key followed by a space and the title, for example "A1" plus
            ' its title; an unknown key leaves only "A9 ".
            form.cmbGubun.Text = $"{gubun} {titleText}"
            form.txtJo.Text = inText
            form.CodeUsrR = mUsrR
            form.ShowDialog()
        End Using
    End Sub

End Class
Public Class HotkeyManager
    Private ReadOnly _rText As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Private ReadOnly _gubun As String
    ''' <summary>
    ''' Caret position captured at the start of SetHotkeyValue; GetCode and SetSelectionCode both
    ''' read it, so they are valid only after that capture.
    ''' </summary>
    Private _selStart As Integer

    Private Function GetCode() As String
        ' Takes the text left of the caret, splits it on line feeds and spaces, and keeps the last
        ' piece. With "ab 12" and the caret at 5 the token is "12"; a caret right after a space
        ' gives "".
        Dim oldTexts = Left(_rText.Text, _selStart).Split({vbLf, " "}, StringSplitOptions.None)

        Return oldTexts(oldTexts.Length - 1)
    End Function

    Private Sub SetSelectionCode(code As String)
        ' Selects the token by stepping back its length from the caret; an empty token gives a
        ' zero-length selection at the caret.
        Dim tmpSelStart = _selStart - code.Length
        _rText.SelectionStart = tmpSelStart
        _rText.SelectionLength = code.Length
    End Sub

    Private Function GetMyung(code As String) As String
        If IsNumeric(code) Then
            ' Numeric codes are zero-padded to eight digits before the lookup, so "12" becomes
            ' "00000012"; non-numeric codes are looked up unchanged.
            code = Format(Val(code), "00000000")
        End If
        Return SsRepository.GetMyung(_gubun, code)
    End Function

    Public Sub New(rText As DevComponents.DotNetBar.Controls.RichTextBoxEx, gubun As String)
        _rText = rText
        _gubun = gubun
    End Sub

    Public Sub SetHotkeyValue()
        _selStart = _rText.SelectionStart
        Dim oldCode = GetCode()

        SetSelectionCode(oldCode)

        Dim newText = GetMyung(oldCode)
        ' A found text overwrites the selected token. Otherwise the selection collapses back to
        ' the original caret and the typed token stays.
        If newText <> "" Then
            _rText.SelectedText = newText
        Else
            _rText.Select(_selStart, 0)
        End If

    End Sub

End Class

Public Class PsyEmerTreatController
    Private _view As IPsyEmerTreat
    Private _mUsrR As cspVarSetup.clsVarSetup.userRecord
    ''' <summary>
    ''' Holds the chart, Yuhyung, Jinchal and the current Ymd; every load and lookup reads its Ymd,
    ''' so it is changed only through SetYmd.
    ''' </summary>
    Private _info As ChartInfo


    Public Sub New(view As IPsyEmerTreat, mUsrR As cspVarSetup.clsVarSetup.userRecord, chart As String, ymd As String, yuhyung As String, jinchal As String)
        _view = view
        _view.SetController(Me)
        _mUsrR = mUsrR
        _info = New ChartInfo(chart, yuhyung, jinchal)
        _info.SetYmd(ymd)
    End Sub

    Public ReadOnly Property Info As ChartInfo
        Get
            Return _info
        End Get
    End Property

    Friend ReadOnly Property MUsrR As cspVarSetup.clsVarSetup.userRecord
        Get
            Return _mUsrR
        End Get
    End Property

    Friend Sub LoadDataByAuto(Auto As Double)
        Dim formModel = SsPetRepository.GetModelByAuto(Auto)
        ' The date is taken from the loaded record before the chart info is pushed, so the view's
        ' header matches that record. A missing record keeps the old date and clears the form for
        ' the current user.
        If formModel IsNot Nothing AndAlso formModel.Ymd <> _info.Ymd Then _info.SetYmd(formModel.Ymd)
        _view.SetChartInfo(_info)
        If formModel Is Nothing Then
            _view.Clear(_mUsrR.ID)
        Else
            _view.LoadData(formModel)
        End If
    End Sub

    Friend Sub LoadData()
        _view.SetChartInfo(_info)
        _view.Clear(_mUsrR.ID)
    End Sub

    ''' <summary>
    ''' Switches to the given date, then loads the record keyed by chart, date and Yuhyung; if none
    ''' exists, the form is cleared for the current user.
    ''' </summary>
    Friend Sub LoadData(ymd As String)
        If ymd <> _info.Ymd Then _info.SetYmd(ymd)
        _view.SetChartInfo(_info)
        Dim formModel = SsPetRepository.GetModel(_info.Wj.chart, _info.Ymd, _info.Yuhyung)
        If formModel Is Nothing Then
            _view.Clear(_mUsrR.ID)
        Else
            _view.LoadData(formModel)
        End If
    End Sub

    Friend Sub LoadHistory()
        Dim histories = SsPetRepository.GetHisModels(_info.Wj.chart)
        _view.LoadHistory(histories)
    End Sub

    Friend Sub Clear()
        _view.Clear(_mUsrR.ID)
    End Sub

    Friend Function Save(pet As SsPetModel) As Boolean
        ' Asks for confirmation when all three text fields are empty, and again when Auto is above
        ' 0, which marks a record already stored. Answering No at either prompt returns False
        ' without saving.
        If (pet.Sayu = "" AndAlso
            pet.Jindan = "" AndAlso
            pet.Jungsang = "") Then
            If Msg("내용이 없습니다. 그래도 저장하시겠습니까?", MessageBoxButtons.YesNo, 2, "") =
            DialogResult.No Then
                Return False
            End If
        End If

        If pet.Auto > 0 Then
            ' getDate falls back to Date.MinValue, so an unparsable Ymd shows as the minimum date
            ' in the prompt.
            If Msg($"{pet.Suname} 님의 {getDate(pet.Ymd, Date.MinValue):yyyy-MM-dd} 자료가 이미 저장되어있습니다. 수정하시겠습니까?", MessageBoxButtons.YesNo, 1, "") =
            DialogResult.No Then
                Return False
            End If
        End If

        Return SsPetRepository.Save(pet)

    End Function

    Friend Sub Print(pet As SsPetModel)
        Using printer = New SspetPrint(pet)
            printer.Print()
        End Using
    End Sub

    Friend Function Delete(Auto As Double) As Boolean
        ' The record is looked up before the Auto check, and both a zero Auto and a missing record
        ' end with the same message.
        Dim model = SsPetRepository.GetModelByAuto(Auto)
        If Auto = 0 OrElse model Is Nothing Then
            Msg("삭제할 자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        Dim conf = Msg($"{model.Suname}님의 {sFormat(model.Ymd, "0000-00-00")}의 auto : {model.Auto} 자료를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2, "")

        If conf = DialogResult.No Then
            Return False
        End If

        ' Deletion uses the Auto of the loaded model, and True is returned once Delete has been
        ' called.
        SsPetRepository.Delete(model.Auto)
        Return True
    End Function
End Class
