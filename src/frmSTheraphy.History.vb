' Shows a patient's past therapy sessions on the record-entry screen and keeps the lists, calendar
' and chart pane in step with the selected record. Picking a row in sprList2 fills the editor
' through List2Select and List2DataSetting. List2DataSetting clears the NewYmd paging mark, calls
' HistoryLoad and adds the patient to sprChart. HistoryLoad appends a page of sessions to
' sprHistory, moves NewYmd to the oldest day shown, and then has CalendarHistoryLoad mark the days
' that hold sessions. When the given record has no kind, the history loaders fall back to the
' single record held in sprChart's first cell Tag.
Option Explicit On
Imports FarPoint.Win.Spread
Imports cspCalculateStructure.modMain
Imports cspVarSetup.clsVarSetup
Imports cspModCommon
Imports cspModComSpread
Imports MySql.Data.MySqlClient

Partial Public Class frmSTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub NewHistoryLoad(Optional tpsR As psySingleRecord = Nothing)

        Dim sqlstr As String
        Dim qrys As List(Of String)

        ' An empty kind means no usable record was passed; only a chart pane holding exactly one
        ' patient can supply one, from the record stored in its first cell's Tag.
        If tpsR.Gubun = "" Then
            With sprChart.Sheets(0)
                If .RowCount <> 1 Then Exit Sub
                tpsR = DirectCast(.Cells(0, 0).Tag, psySingleRecord)

                If tpsR.Gubun = "" Then Exit Sub
            End With
        End If

        qrys = New List(Of String)

        ' With chkHistoryAll_Gubun checked, the kind filter widens to all five NN codes and @Gubun
        ' goes unused; the date bound is written into the text as yyyyMMdd rather than bound as a
        ' parameter.
        sqlstr =
            $" SELECT * FROM psysingletherapy  
             WHERE ps_gubun {If(chkHistoryAll_Gubun.Checked, "IN ('NN001', 'NN002', 'NN003', 'NN004', 'NN005')",
                                                                  "= @Gubun")}
             AND ps_saup = @Saup 
             AND ps_chart = @Chart
             AND ps_ymd <= '{Format(dtiYmd.Value, "yyyyMMdd")}'
             AND ps_weibgu = @Weibgu
             AND ps_cancel <> '1' 
             ORDER BY ps_ymd DESC, ps_stime DESC, ps_gubun "


        Dim records = modCommon.DpQuery(Of cspModels.Cs2002.psysingletherapy)(modCommon.myCon, sqlstr, New With {tpsR.Gubun, tpsR.Saup, tpsR.Chart, tpsR.Weibgu}, "cs2002")

        Dim cnt As Integer
        Dim tpReads() As psySingleRecord

        cnt = 0
        ' ReDim to Count - 1 gives an empty array when no rows come back, and the loop fills each
        ' index from 0 to Count - 1 once.
        ReDim tpReads(records.Count - 1)

        For Each vRec In records
            tpReads(cnt) =
                New psySingleRecord With {.Auto = vRec.Auto,
                        .pgAuto = vRec.PgAuto,
                        .Gubun = vRec.Gubun,
                        .Cancel = vRec.Cancel,
                        .Saup = vRec.Saup,
                        .Weibgu = vRec.Weibgu,
                        .Chart = vRec.Chart,
                        .Jinchal = vRec.Jinchal,
                        .Ymd = vRec.Ymd,
                        .Dup = vRec.Dup,
                        .sTime = vRec.Stime,
                        .eTime = vRec.Etime,
                        .Suname = vRec.Suname,
                        .Ibymd = vRec.Ibymd,
                        .Sex = vRec.Sex,
                        .Age = vRec.Age,
                        .bsCode = vRec.Bscode,
                        .groupIndex = vRec.GroupIndex,
                        .Group = vRec.Group,
                        .groupName = vRec.GroupName,
                        .Program = vRec.Program,
                        .Theme = vRec.Theme,
                        .Content = vRec.Content,
                        .ContentRTF = vRec.ContentRtf,
                        .ysCode = vRec.Yscode,
                        .ysMyung = vRec.Ysmyung,
                        .jyAuto = vRec.JyAuto,
                        .inDate = vRec.InDate,
                        .inUser = vRec.UserName,
                        .Update = vRec.Update,
                        .updateUser = vRec.UpdateUser,
                        .caDate = vRec.CaDate,
                        .cancelUser = vRec.CancelUser,
                        .Etc1 = vRec.Etc1,
                        .Etc2 = vRec.Etc2,
                        .Etc3 = vRec.Etc3,
                        .Etc4 = vRec.Etc4,
                        .Etc5 = vRec.Etc5,
                        .inCert = vRec.InCert,
                        .docCert = vRec.DocCert,
                        .upCert = vRec.UpCert,
                        .dcCert = vRec.DcCert,
                        .Etc6 = vRec.Etc6,
                        .Etc7 = vRec.Etc7,
                        .Etc8 = vRec.Etc8,
                        .Etc9 = vRec.Etc9,
                        .Etc10 = vRec.Etc10
                    }
            cnt += 1
        Next


    End Sub
    ''' <summary>
    ''' Appends one page of sessions, newest first, below the rows already in sprHistory, so
    ''' repeated calls page back through time using NewYmd as the boundary and RCnt to widen the
    ''' page.
    ''' </summary>
    Private Sub HistoryLoad(Optional tpsR As psySingleRecord = Nothing)

        Dim sqlstr As String
        Dim Rs As DataTable
        Dim RowCnt As Integer
        Dim tpsR2 As psySingleRecord


        ' The existing row count is kept so new rows go below the old ones and the view can later
        ' be scrolled back to where the old rows ended.
        RowCnt = sprHistory.Sheets(0).RowCount
        If tpsR.Gubun = "" Then
            With sprChart.Sheets(0)
                If .RowCount <> 1 Then Exit Sub
                tpsR = DirectCast(.Cells(0, 0).Tag, psySingleRecord)

                If tpsR.Gubun = "" Then Exit Sub
            End With
        End If
        Dim temFlag As Boolean = False
        ' An empty NewYmd marks a first page, which starts at the form date and includes it; a set
        ' NewYmd is the oldest day already shown, so the next page takes only strictly earlier
        ' days and does not repeat it.
        If NewYmd = "" Then
            NewYmd = Format(dtiYmd.Value, "yyyyMMdd")
        Else
            temFlag = True
        End If
        Dim lastYmd As String = ""
        Dim sB As New List(Of String)

        sqlstr = " SELECT * FROM psysingletherapy "
        ' Each value is escaped and quoted; a Nothing field becomes an empty string before
        ' escaping.
        sqlstr += vbLf & " WHERE ps_gubun " & If(chkHistoryAll_Gubun.Checked, "IN ('NN001', 'NN002', 'NN003', 'NN004', 'NN005') ", "= '" & MySqlHelper.EscapeString(If(tpsR.Gubun, "")) & "' ")
        sqlstr += vbLf & " AND ps_saup = '" & MySqlHelper.EscapeString(If(tpsR.Saup, "")) & "' "
        sqlstr += vbLf & " AND ps_chart = '" & MySqlHelper.EscapeString(If(tpsR.Chart, "")) & "' "
        If NewYmd = "" Then
            sqlstr += vbLf & $" AND ps_ymd <= '{Format(dtiYmd.Value, "yyyyMMdd")}'"
        ElseIf temFlag = False Then
            sqlstr += vbLf & $" AND ps_ymd <= '{NewYmd}'"
        Else
            sqlstr += vbLf & $" AND ps_ymd < '{NewYmd}'"
        End If
        sqlstr += vbLf & " AND ps_weibgu = '" & MySqlHelper.EscapeString(If(tpsR.Weibgu, "")) & "' "
        sqlstr += vbLf & " AND ps_cancel <> '1' "
        sqlstr += vbLf & " ORDER BY ps_ymd DESC, ps_stime DESC, ps_gubun "

        ' The row cap grows with RCnt, so each page is 50 sessions plus that offset. One row more is
        ' read to see whether the page ends partway through a day.
        sqlstr += vbLf & " LIMIT " & (50 + RCnt + 1)

        Rs = My_SELECT(modCommon.myCon, sqlstr, WSREC.DBDir)
        ' A day that goes on past the page is left whole to the next page, which reads the days
        ' before the oldest one shown; a page of one day alone is shown as it is.
        Dim pageRows = Rs.Rows.Cast(Of DataRow).Take(50 + RCnt).ToList()
        ' Example with RCnt 0: up to 51 rows are read and 50 kept. If the 51st row is day D and
        ' the kept rows also hold a later day, every kept row of D is dropped, so D loads in full
        ' on the next page's ps_ymd < NewYmd query; if all 50 kept rows are D, they stay.
        If Rs.Rows.Count > 50 + RCnt Then
            Dim nextYmd = Rs.Rows(50 + RCnt)("ps_ymd")
            If pageRows.Exists(Function(r) r("ps_ymd") <> nextYmd) Then pageRows.RemoveAll(Function(r) r("ps_ymd") = nextYmd)
        End If
        ' When no rows come back nothing is drawn and NewYmd keeps its value, though the calendar
        ' is still refreshed below.
        If Rs.Rows.Count > 0 Then

            pnlHistory.Text = "과거력 『" & tpsR.Suname & "-" & tpsR.Chart & "』"

            sprHistory.SuspendLayout()
            With sprHistory.Sheets(0)
                Dim iRow As Integer = RowCnt

                ' Each session becomes one blue header row followed by one child row per content
                ' line, all tied to the session's Auto so its tree node can fold them.
                For Each Row As DataRow In pageRows
                    tpsR2 = psySingleReadFromRs(Row)

                    iRow += 1
                    ' Rows are added in blocks of 100 as needed, then trimmed to the last row
                    ' holding data once the page is drawn.
                    If iRow >= .RowCount Then .RowCount += 100

                    Dim sTime As String
                    Dim eTime As String


                    sNode_Create(sprHistory.Sheets(0), iRow, .Columns("C").Index,
                                                        tpsR2.Auto, "", My.Resources.plus_icon1, My.Resources.minus_icon1, Nothing)

                    ' A time that Get_TimeString cannot give shows as the __:__ placeholder.
                    sTime = Get_TimeString(tpsR2.sTime)
                    If sTime = Nothing Then sTime = "__:__"

                    eTime = Get_TimeString(tpsR2.eTime)
                    If eTime = Nothing Then eTime = "__:__"

                    sB.Clear()
                    ' Val then the 0000-00-00 mask turns an eight-digit day abcdefgh into
                    ' abcd-ef-gh.
                    sB.Add("『" & Format(Val(tpsR2.Ymd), "0000-00-00") & " " & sTime & "~" & eTime & "』")
                    sB.Add("『" & Get_psyName(tpsR2.Gubun) & "』")
                    sB.Add("『주치의:" & modCommon.doctorNameSeek(tpsR2.Jinchal, tpsR2.Ymd) & "』")

                    .Rows(iRow).ForeColor = Color.Blue
                    .Rows(iRow).BackColor = Color.FromArgb(190, 210, 255)
                    ' The header keeps the full content in its Tag while its text shows only the
                    ' summary.
                    .Cells(iRow, .Columns("내용").Index).Tag = tpsR2.Content
                    .Cells(iRow, .Columns("내용").Index).Value = Join(sB.ToArray, " ")

                    ' Carriage returns are stripped so CRLF and LF text split into the same lines.
                    Dim lineContent() As String = Split(Replace(tpsR2.Content, vbCr, ""), vbLf)
                    For C = 0 To UBound(lineContent)
                        iRow += 1
                        If iRow >= .RowCount Then .RowCount += 100
                        sNode_SubCreate(sprHistory.Sheets(0), iRow, .Columns("C").Index, tpsR2.Auto, "", Nothing)
                        .Cells(iRow, .Columns("내용").Index).Value = lineContent(C)
                        ' Blank lines get a fixed height of 15; other lines take their preferred
                        ' height, capped at 300 so one long line cannot fill the view.
                        If Trim(lineContent(C)) = "" Then
                            .Rows(iRow).Height = 15
                        Else
                            Dim iHeight As Integer = CInt(.GetPreferredRowHeight(iRow))
                            .Rows(iRow).Height = If(iHeight > 300, 300, iHeight)
                        End If
                    Next


                    ' As rows arrive newest first, the last one drawn holds the oldest day of the
                    ' page, which becomes the next NewYmd.
                    lastYmd = tpsR2.Ymd
                Next
                .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

                ' On later pages the view scrolls to six rows above the old end so the join
                ' between pages stays visible.
                If RCnt > 1 Then sprHistory.SetViewportTopRow(0, RowCnt - 6)

            End With
            NewYmd = lastYmd

            sprHistory.ResumeLayout()
        End If


        Rs.Dispose()
        Rs = Nothing

        ' Calendar marks are refreshed with the same record whether or not rows were found.
        CalendarHistoryLoad(tpsR)
    End Sub
    ''' <summary>
    ''' Marks each calendar day that has sessions of any of the five NN kinds for the patient,
    ''' regardless of chkHistoryAll_Gubun.
    ''' </summary>
    Private Sub CalendarHistoryLoad(tpsR As psySingleRecord)

        Dim sqlstr As String
        Dim Rs As DataTable
        Dim lstStr As String()

        ' Only the days the calendar currently lays out are queried, using its DicRowCol keys as
        ' ps_ymd values.
        lstStr = UserCalendar1.DicRowCol.Keys.ToArray()

        ' GROUP_CONCAT yields one row per day with its distinct codes sorted and comma-joined,
        ' e.g. NN001,NN003, which becomes the left marker Ⅰ,Ⅲ.
        sqlstr = " SELECT ps_ymd, GROUP_CONCAT(DISTINCT ps_gubun ORDER BY ps_gubun) psgubuns FROM psysingletherapy "
        sqlstr += vbLf & " WHERE ps_gubun IN ('NN001', 'NN002', 'NN003', 'NN004', 'NN005') "
        sqlstr += vbLf & " AND ps_saup = '" & MySqlHelper.EscapeString(If(tpsR.Saup, "")) & "' "
        sqlstr += vbLf & " AND ps_chart = '" & MySqlHelper.EscapeString(If(tpsR.Chart, "")) & "' "
        sqlstr += vbLf & " AND ps_ymd IN ('" & Join(lstStr, "','") & "') "
        sqlstr += vbLf & " AND ps_weibgu = '" & MySqlHelper.EscapeString(If(tpsR.Weibgu, "")) & "' "
        sqlstr += vbLf & " AND ps_cancel <> '1' "
        sqlstr += vbLf & " GROUP BY ps_ymd "
        sqlstr += vbLf & " ORDER BY ps_ymd DESC, ps_stime DESC "

        Rs = My_SELECT(modCommon.myCon, sqlstr, WSREC.DBDir)
        If Rs.Rows.Count > 0 Then

            For Each Row As DataRow In Rs.Rows
                Dim sWork As String
                Dim sWorks As String()
                Dim XDays As List(Of String)
                Dim Gubuns As List(Of String)
                Dim ckFlag As Boolean

                sWork = Trim(Row("ps_ymd") & "")
                sWorks = Split(Trim(Row("psgubuns") & ""), ",")
                XDays = New List(Of String)
                Gubuns = New List(Of String)
                ckFlag = False
                For Each Work In sWorks
                    Select Case UCase(Work)
                        Case "NN001" : XDays.Add("Ⅰ")
                        Case "NN002" : XDays.Add("Ⅱ")
                        Case "NN003" : XDays.Add("Ⅲ")
                        Case "NN004" : XDays.Add("Ⅳ")
                        Case "NN005" : XDays.Add("Ⅴ")
                    End Select
                    ' Any code of the day that matches the form's kind turns the highlight on.
                    ckFlag = ckFlag OrElse (UCase(Work) = SelectedPsy.Gubun)
                    Gubuns.Add(Get_psyName(Work))
                Next
                ' Nothing as the colour leaves the day without a highlight.
                Dim BackColor As Color = If(ckFlag = False, Nothing, Color.FromArgb(180, 255, 150))

                UserCalendar1.Insert_Day_Left(sWork, Join(XDays.ToArray, ","), Color.Maroon, BackColor, Nothing)

                ' The left marker keeps the highlight on the form's own date, but the main cell of
                ' that day is drawn without it.
                If sWork = Format(dtiYmd.Value, "yyyyMMdd") Then
                    BackColor = Nothing
                End If

                UserCalendar1.Insert_Day(sWork, Nothing, BackColor, Join(Gubuns.ToArray, vbCrLf))

            Next

        End If
        Rs.Dispose()
        Rs = Nothing
    End Sub


    ''' <summary>
    ''' Case-insensitive search of sprChart's chart-number column, skipping blank cells, up to the
    ''' last row holding data.
    ''' </summary>
    Private Function spreadChartExist(Chart As String) As Boolean
        With sprChart.Sheets(0)
            For R = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                If Trim(.Cells(R, .Columns("차트번호").Index).Value) <> "" Then
                    If UCase(.Cells(R, .Columns("차트번호").Index).Value) = UCase(Chart) Then Return True
                End If
            Next
        End With
        Return False
    End Function

    ''' <summary>
    ''' Adds a patient to sprChart once; a chart number already listed is ignored whatever the
    ''' record's other fields hold.
    ''' </summary>
    Friend Sub chartSpreadAdd(psR As psySingleRecord)

        If spreadChartExist(psR.Chart) Then Exit Sub


        Dim iRow As Integer

        With sprChart.Sheets(0)
            .RowCount += 1
            iRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            ' The record in column 0's Tag is what the history loaders read back when they get no
            ' record and the pane has exactly one row.
            .Cells(iRow, 0).Tag = psR
            .Cells(iRow, .Columns("차트번호").Index).Value = psR.Chart
            .Cells(iRow, .Columns("수진자명").Index).Value = psR.Suname
            .Cells(iRow, .Columns("성").Index).Value = psR.Sex
            .Cells(iRow, .Columns("나이").Index).Value = psR.Age
            ' Weibgu 1 shows as 입원; any other value shows as 외래.
            .Cells(iRow, .Columns("외/입").Index).Value = If(psR.Weibgu = "1", "입원", "외래")
            .Cells(iRow, .Columns("입원일자").Index).Value = Format(Val(psR.Ibymd), "0000-00-00")
            .Cells(iRow, .Columns("병실").Index).Value = cspModCommon.modCommon.Bstrim(psR.bsCode, 0)
            .Cells(iRow, .Columns("코드").Index).Value = psR.Gubun
            .Cells(iRow, .Columns("약수가명칭").Index).Value = modDataSeek.ysNameSeek(psR.Gubun, False)
        End With

    End Sub
    Private Sub sprList2_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprList2.CellDoubleClick

        If e.ColumnHeader = True Then Exit Sub

        ' Only users whose aSelect flag is 1 may open a record; others get a message and the form
        ' is left unchanged.
        If Trim(CurrentUser.aSelect) <> "1" Then

            modCommon.Msg(CurrentUser.Name & "님은 `조회`권한이 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Clear(True)
        List2Select(e.Row)
    End Sub

    Private Sub List2Select(Row As Integer)


        Dim psR As psySingleRecord
        psR = DirectCast(sprList2.ActiveSheet.Cells(Row, 0).Tag, psySingleRecord)

        If psR.Chart = "" Then Exit Sub

        ' The Auto key and the row's Tag record go to psySingleReadFromAuto before the form is
        ' filled from the record.
        psySingleReadFromAuto(psR.Auto, psR)

        List2DataSetting(psR)
    End Sub
    Private Sub List2DataSetting(psR As psySingleRecord)

        Dim StrS As String
        Dim StrE As String

        Clear(True)

        StrS = Get_TimeString(psR.sTime)
        StrE = Get_TimeString(psR.eTime)


        ' Only the time of day matters, so start and end times are put on today's date; unreadable
        ' times leave the pickers at Nothing.
        dtiStime.Value = If(IsDate(StrS), CDate(Format(Now, "yyyy-MM-dd") & " " & StrS), Nothing)
        dtiEtime.Value = If(IsDate(StrE), CDate(Format(Now, "yyyy-MM-dd") & " " & StrE), Nothing)

        If psR.Jinchal <> "" Then
            cmbJinchal.Text = psR.Jinchal & " " & jinchalMyungSeek(psR.Jinchal, psR.Ymd, "")
        End If

        Dim sWork As String = Format(Val(psR.Ymd), "0000-00-00")
        ' A stored day that does not parse falls back to now.
        dtiYmd.Value = If(IsDate(sWork), CDate(sWork), Now)

        txtContent.Text = psR.Content

        ' NewYmd is cleared before HistoryLoad so the history starts a fresh first page at this
        ' record's day instead of paging on from the earlier patient.
        NewYmd = ""

        HistoryLoad(psR)

        chartSpreadAdd(psR)
    End Sub


    Private Sub optOne_CheckedChanged(sender As Object, e As EventArgs) Handles optOne.CheckedChanged, optBatch.CheckedChanged

        ' FormLoadChk holds back events fired while the form is still loading, and of the two
        ' handled boxes only the one turning on clears the form.
        If FormLoadChk = False Then Exit Sub

        If DirectCast(sender, DevComponents.DotNetBar.Controls.CheckBoxX).Checked = False Then Exit Sub

        Clear(True)
    End Sub

    Private Sub UserCalendar1_CellDoubleClicked(SelDate As DateTime) Handles UserCalendar1.CellDoubleClicked

        dtiYmd.Value = SelDate

        ListLoad(False)
    End Sub

    Private Sub tabList_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles tabList.SelectedTabChanged

        If FormLoadChk = False Then Exit Sub


        ' The 작성리스트 tab forces single mode, hides batch mode and allows deleting; any other tab
        ' clears the form, offers batch mode and disables deleting. History rows are dropped in
        ' both cases before the list reloads.
        If tabList.SelectedTab.Name = tabi작성리스트.Name Then
            optOne.Checked = True
            optBatch.Visible = False
            btnDelete.Enabled = True
        Else

            Clear(True)
            optBatch.Visible = True
            btnDelete.Enabled = False
        End If
        sprHistory.Sheets(0).RowCount = 0

        ListLoad(False)
    End Sub

    Private Sub sprList2_ActiveSheetChanged(sender As Object, e As EventArgs) Handles sprList2.ActiveSheetChanged, sprList.ActiveSheetChanged

        If FormLoadChk = False Then Exit Sub

        ListLoad(False)
    End Sub

    Private Sub sprChart_KeyDown(sender As Object, e As KeyEventArgs) Handles sprChart.KeyDown

        ' Delete removes the active row of the chart pane, and with it the record held in that
        ' row's Tag.
        If e.KeyCode <> Keys.Delete Then Exit Sub

        With sprChart.Sheets(0)
            If .RowCount = 0 Then Exit Sub

            .RemoveRows(.ActiveRowIndex, 1)
        End With

    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown

        If e.KeyCode <> Keys.Enter Then Exit Sub

        Dim sWork As String

        sWork = Trim(txtSearch.Text)
        ' A numeric entry is taken as a chart number and zero-padded to eight digits, e.g. 123
        ' becomes 00000123.
        If IsNumeric(sWork) Then
            sWork = Format(Val(txtSearch.Text), "00000000")
            txtSearch.Text = sWork
        End If
        With sprList.ActiveSheet
            Dim ckFlag As Boolean = True
            ' The search starts just after the active row and wraps to row 0 when that row is past
            ' the end.
            Dim iRow As Integer = .ActiveRowIndex + 1

            If iRow >= .RowCount Then iRow = 0

            sWork = UCase(sWork)
            ' At most two passes run: one from the start row and, if nothing matched, one from the
            ' top. Matching is a case-insensitive substring test on chart number or name, where
            ' characters such as ? # [ in the text act as Like pattern characters.
            Do
                For iLoop As Integer = iRow To .RowCount - 1
                    Dim sChart As String = UCase(Trim(.Cells(iLoop, .Columns("차트번호").Index).Value))
                    Dim sName As String = UCase(Trim(.Cells(iLoop, .Columns("수진자명").Index).Value))

                    If sChart Like "*" & sWork & "*" Or sName Like "*" & sWork & "*" Then
                        .SetActiveCell(iLoop, 0)
                        sprList.SetViewportTopRow(0, iLoop)
                        ckFlag = False
                        Exit For
                    End If

                Next

                If ckFlag = False Then
                    Exit Do
                Else
                    iRow = 0
                    ckFlag = False
                End If
            Loop

        End With
    End Sub


    Private Sub btnNeyongSave_Click(sender As Object, e As EventArgs) Handles btnNeyongSave.Click
        ' Opens the code entry dialog preset to group G2 with the current content as the text to
        ' register; Using disposes it once the modal dialog closes.
        Using frmD = New frmCodeInsert()
            frmD.Text = "개인치료관련 코드 등록"
            frmD.cmbGubun.Text = "G2 치료내용등록"
            frmD.txtJo.Text = Trim(txtContent.Text)
            frmD.CodeUsrR = CurrentUser

            frmD.ShowDialog()
        End Using
    End Sub

    Private Sub btnNeyongSelect_Click(sender As Object, e As EventArgs) Handles btnNeyongSelect.Click

        Dim frmD As frmCodeSearch

        frmD = New frmCodeSearch

        frmD.Text = "개인치료 치료내용 조회"
        frmD.JoJo = "G2"

        frmD.lblTitle.Text = "치료내용조회"
        ' The dialog opens with its right edge at the mouse pointer.
        frmD.SetDesktopLocation(Windows.Forms.Control.MousePosition.X - frmD.Size.Width, Windows.Forms.Control.MousePosition.Y)

        frmD.ShowDialog()
        ' A chosen text replaces empty content or is appended on a new line.
        If Trim(frmD.retMessage) <> "" Then
            If Trim(txtContent.Text) = "" Then
                txtContent.Text = frmD.retMessage
            Else
                txtContent.Text = txtContent.Text & vbCrLf & frmD.retMessage
            End If
        End If

        frmD.Dispose()
        frmD = Nothing
    End Sub

End Class
