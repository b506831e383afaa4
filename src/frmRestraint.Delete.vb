' Soft-deletes restraint records and their monitoring entries, either for every record on the
' current chart or for the one record selected in the history grid. Both paths run the same
' sequence: flag restraint rows as discontinued, call nsDel for each rrm_etc2 value still held by
' active monitoring rows, flag those monitoring rows, then remove any entry linked through
' modPsyTheraphy. Afterwards the user is told, a certificate log request is sent when
' WSREC.Setup30 is "Y", the form is cleared and HistoryListLoad refreshes the grid from RR.
Imports cspCalculateStructure
Imports ComPublic
Imports cspControls
Imports cspModCommon
Imports cspModComRecord
Imports cspModels
Imports cspVarSetup
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient

Partial Public Class frmRestraint
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IRestraintListener

    ''' <summary>
    ''' The auto value "all" selects chart-wide deletion without a confirmation prompt; any other
    ''' value is treated as a single rr_auto key and needs a Yes answer first.
    ''' </summary>
    Private Sub DeleteRR(ByVal auto As String)
        Dim SQL As String
        Dim mydate As String
        Dim mytim As String

        Dim FileList As New List(Of String)
        Dim sp As SheetView = sprHistory.Sheets(0)

        If auto = "all" Then
            SQL = " "
            ' Rows are only flagged with rr_dc = '1', the user and a 14-digit yyyymmddhhmmss
            ' timestamp built by MySQL, so nothing is physically removed.
            SQL = String.Format(" UPDATE restraint SET rr_dc = '1', rr_dcuser = '{0}', rr_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s') WHERE rr_chart = '{1}' ", MySqlHelper.EscapeString(mUsrR.ID & ""), MySqlHelper.EscapeString(RR.Chart & ""))
            Call My_EXECUTE(myCon, SQL, WSREC.DBDir)
            SQL = Nothing

            ' This must run before the monitoring UPDATE below, because it filters on rrm_dc <>
            ' '1' and would find nothing once the rows are flagged.
            SQL = String.Format(" SELECT rrm_etc2 FROM restraintmonitoring WHERE rrm_chart = '{0}' AND rrm_dc <> '1' ", MySqlHelper.EscapeString(RR.Chart & ""))
            For Each R As DataRow In My_SELECT(myCon, SQL, WSREC.DBDir).Rows
                If Not String.IsNullOrEmpty(R("rrm_etc2") & "") Then Call nsDel(R("rrm_etc2"))
            Next

            SQL = String.Format(" UPDATE restraintmonitoring SET rrm_dc = '1', rrm_dcuser = '{0}', rrm_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s') WHERE rrm_chart = '{1}' ", MySqlHelper.EscapeString(mUsrR.ID & ""), MySqlHelper.EscapeString(RR.Chart & ""))
            Call My_EXECUTE(myCon, SQL, WSREC.DBDir)

            ' In this branch the literal "all" is passed as the key, and RR.RRetc2 is overwritten
            ' with the result, which decides whether linked cleanup runs.
            RR.RRetc2 = modPsyTheraphy.RRpsAutoSeek(auto, RR.Chart, RR.Ymd)

            If RR.RRetc2 > 0 Then
                Dim ps_auto As Integer
                Dim isDelete As Integer

                ps_auto = modPsyTheraphy.PsDeleteByRR(RR.RRetc2, mUsrR.ID, EMRSignAuto)

                Dim doctor_chart As String = ""
                doctor_chart = DoctorSaupSeek3(RR.Jinchal, RR.Ymd)

                ' jyDelete is called only when PsDeleteByRR returns a positive key.
                If ps_auto > 0 Then
                    Call modPsyTheraphy.jyDelete(doctor_chart, RR.Chart, RR.Ymd, ps_auto, "NN100", mUsrR, EMRSignAuto)
                End If

            End If

            Call Msg("삭제되었습니다!!", MessageBoxButtons.OK, 1, "")
            ' FileList carries either "all" or the single record key to CertRequest.
            FileList.Add(auto)

            If WSREC.Setup30 = "Y" Then
                Call CertRequest(SaveLogKind.기록지삭제, RR.Ymd, RR.Time, FileList)
            End If

            ' Clear runs before HistoryListLoad, and the reload reads its filters from RR.
            Call Clear()

            Call HistoryListLoad(RR.Chart, "1", RR.Yuhyung, RR.Jinchal, RR.Ibymd)

        Else
            ' Date and time come from the grid's active row and are used only to build the prompt.
            mydate = sp.Cells(sp.ActiveRowIndex, sp.Columns("작성날짜").Index).Value
            mytim = sp.Cells(sp.ActiveRowIndex, sp.Columns("작성시간").Index).Value

            ' The parsing expects a separator at positions 5 and 8 of the date and at position 3
            ' of the time, so a value shaped like yyyy-MM-dd and HH:mm yields the year, month,
            ' day, hour and minute pieces.
            If Msg(Strings.Left(mydate, 4) & "년 " & Mid(mydate, 6, 2) & "월 " & Mid(mydate, 9, 2) & "일 " & Strings.Left(mytim, 2) & "시 " & Mid(mytim, 4, 2) & "분에 작성한" & vbCrLf & "기록지를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 1, "") <> DialogResult.Yes Then Exit Sub

            SQL = String.Format(" UPDATE restraint SET rr_dc = '1', rr_dcuser = '{0}', rr_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s') WHERE rr_auto = '{1}' ", MySqlHelper.EscapeString(mUsrR.ID & ""), MySqlHelper.EscapeString(auto & ""))
            Call My_EXECUTE(myCon, SQL, WSREC.DBDir)
            SQL = Nothing

            SQL = String.Format(" SELECT rrm_etc2 FROM restraintmonitoring WHERE rrm_rrAuto = '{0}' AND rrm_dc <> '1' ", MySqlHelper.EscapeString(auto & ""))

            Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)

            ' A row count of zero converts to False, so the loop is skipped on an empty result.
            If dt.Rows.Count Then
                For Each R As DataRow In dt.Rows
                    If Not String.IsNullOrEmpty(R("rrm_etc2") & "") Then
                        Call nsDel(R("rrm_etc2"))
                    End If
                Next
            End If

            SQL = Nothing

            SQL = String.Format(" UPDATE restraintmonitoring SET rrm_dc = '1', rrm_dcuser = '{0}', rrm_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s') WHERE rrm_rrAuto = '{1}' ", MySqlHelper.EscapeString(mUsrR.ID & ""), MySqlHelper.EscapeString(auto & ""))
            Call My_EXECUTE(myCon, SQL, WSREC.DBDir)

            ' The linked cleanup repeats the chart-wide branch, but it is keyed by the selected
            ' record.
            RR.RRetc2 = modPsyTheraphy.RRpsAutoSeek(auto, RR.Chart, RR.Ymd)

            If RR.RRetc2 > 0 Then
                Dim ps_auto As Integer
                Dim isDelete As Integer

                ps_auto = modPsyTheraphy.PsDeleteByRR(RR.RRetc2, mUsrR.ID, EMRSignAuto)

                Dim doctor_chart As String = ""
                doctor_chart = DoctorSaupSeek3(RR.Jinchal, RR.Ymd)

                If ps_auto > 0 Then
                    Call modPsyTheraphy.jyDelete(doctor_chart, RR.Chart, RR.Ymd, ps_auto, "NN100", mUsrR, EMRSignAuto)
                End If

            End If

            Call Msg("삭제되었습니다!!", MessageBoxButtons.OK, 1, "")
            FileList.Add(auto)

            If WSREC.Setup30 = "Y" Then
                Call CertRequest(SaveLogKind.기록지삭제, RR.Ymd, RR.Time, FileList)
            End If

            Call Clear()

            Call HistoryListLoad(RR.Chart, "1", RR.Yuhyung, RR.Jinchal, RR.Ibymd)
        End If

        sp = Nothing

    End Sub


End Class
