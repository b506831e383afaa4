' Drives the group-therapy form's session history, candidate patient list and participant grid.
' DisplayHistory fills sprHis in pages. Double-clicking a history row sets SelectedPgAuto, and
' psyDisplay then reloads that session's header and participant rows from the database. Patients
' move from sprList into sprTarget through oneInsert, which runs the checks, and then
' TargetInsert, which tags each new row with a psySingleRecord. Text typed in the single-patient
' panel is written back into target rows by chart number or by selection. The shared flags
' FormLoadChk and psyEdit gate the event handlers and block tab switching while edits are unsaved.
Imports System.Text
Imports cspModCommon
Imports cspModCommon.clsSpread
Imports cspModCommon.PStatusData
Imports cspModCommon.PsyGroupTherapyModel
Imports cspModCommon.StringToShortDateStringExtensions
Imports cspModComSpread
Imports cspModComSpread.modComSpread
Imports cspVarSetup.clsVarSetup
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient
Imports System.Collections.Generic

Partial Public Class frmGTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Holds the pg_auto key of the session being shown, which psyDisplay queries by. Every
    ''' assignment, including 0, runs SetBatchSignVisible, so the batch-sign controls follow the
    ''' current selection.
    ''' </summary>
    Private Property SelectedPgAuto As Long
        Get
            Return _selectedPgAuto
        End Get
        Set(value As Long)
            _selectedPgAuto = value
            SetBatchSignVisible()
        End Set
    End Property


    ''' <summary>
    ''' Loads history in pages of 500. A skipCount of 0 empties the grid first; any other value
    ''' appends after the existing rows. For example, a first call returning 500 rows leaves
    ''' RowCount at 500, and a call with skipCount 500 returning 37 fills rows 500 to 536, giving
    ''' RowCount 537.
    ''' </summary>
    Private Sub DisplayHistory(skipCount As Integer)
        Dim resultList As List(Of cspModCommon.PsyGroupTherapyModel) = New cspModCommon.PsyGroupTherapyRepository(psyGubun).GetHistories(skipCount, 500) '주어진 조건에 맞는 데이터를 조회한다
        Dim sv As SheetView = sprHis.Sheets(0)

        If skipCount = 0 Then sv.RowCount = 0
        Dim nextRowIndex As Integer = sv.RowCount
        ' The grid is grown before the loop so each CellX write lands in a row that already
        ' exists; an empty result adds no rows.
        sv.RowCount += resultList.Count

        If resultList.Count = 0 Then Return

        For Each row As cspModCommon.PsyGroupTherapyModel In resultList
            CellX(sv, nextRowIndex, "날짜").Value = row.Ymd.ToShortDateString
            CellX(sv, nextRowIndex, "주제").Value = row.Theme
            CellX(sv, nextRowIndex, "장소").Value = row.Place
            CellX(sv, nextRowIndex, "진료실").Value = row.Jinchal + " " + row.JinchalMyung
            CellX(sv, nextRowIndex, "진행자").Value = row.Host
            CellX(sv, nextRowIndex, "보조진행자").Value = row.Assistant
            CellX(sv, nextRowIndex, "Auto").Value = row.Auto
            ' An Etc1 of "1" marks a temporary save: the row gets a label and red text. Other rows
            ' get an empty Color, so a reused row does not keep red from an earlier load.
            CellX(sv, nextRowIndex, "저장구분").Value = If(row.Etc1 = "1", "임시저장", "")
            ' The Boolean here mirrors how psyDisplay sets chk전문치료여부: true only when Etc2 is
            ' exactly "1".
            CellX(sv, nextRowIndex, "전문").Value = row.Etc2 = "1"

            sv.Rows(nextRowIndex).ForeColor = If(row.Etc1 = "1", Color.Red, New Color)

            nextRowIndex += 1
        Next

    End Sub

    ''' <summary>
    ''' While the form is loaded and psyEdit is set, for example after any edit in sprTarget, the
    ''' tab change is cancelled so the user must save first.
    ''' </summary>
    Private Sub tabList_SelectedTabChanging(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangingEventArgs) Handles tabList.SelectedTabChanging
        If FormLoadChk = True And psyEdit = True Then
            e.Cancel = True
            MsgBox("정신치료 기록이 존재 합니다" & vbCrLf & "저장 먼저 하세요!")
        End If
    End Sub

    Private Sub tabList_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles tabList.SelectedTabChanged
        If FormLoadChk = False Then Exit Sub


        ' Tab index 1 reloads the list and hides the patient-list combo and its label; every other
        ' tab shows them again.
        If tabList.SelectedTabIndex = 1 Then
            ListLoad()
            cmbPList.Visible = False
            lblPList.Visible = False
        Else
            cmbPList.Visible = True
            lblPList.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Shared by four combos. The sort column is Val of the first character of cmbSort's text, so
    ''' "3 ..." gives 3 and a non-digit first character gives 0. The value is stored in eColumn
    ''' before ListLoad runs.
    ''' </summary>
    Private Sub cmbSGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSWard.SelectedIndexChanged, cmbSGroup.SelectedIndexChanged, cmbWard.SelectedIndexChanged, cmbSort.SelectedIndexChanged
        If FormLoadChk = False Then Exit Sub

        Dim col As Integer = Val(Strings.Left(cmbSort.Text, 1))

        eColumn = col

        sprList.Focus()

        ListLoad()
    End Sub

    Private Sub sprTarget_EditChange(sender As Object, e As EditorNotifyEventArgs) Handles sprTarget.EditChange
        psyEdit = True
    End Sub


    ''' <summary>
    ''' Scans the chart column of every target row and compares trimmed cell values with Chart,
    ''' which is not trimmed itself; oneInsert uses this on double-click so a patient is not added
    ''' twice.
    ''' </summary>
    Private Function Target_ChartExists(Chart As String) As Boolean

        Dim sv As SheetView = sprTarget.Sheets(0)

        For i As Integer = 0 To sv.RowCount - 1
            Dim tmpChart As String = Trim(sv.Cells(i, sv.Columns.Item("차트번호").Index).Value)

            If Chart = tmpChart Then
                Return True
            End If
        Next

        sv = Nothing
        Return False
    End Function

    ''' <summary>
    ''' Gatekeeper for adding one sprList row. The row is skipped when its column-0 tag is not a
    ''' patientGroupRecord, when the chart is blank, or, on double-click only, when the chart is
    ''' already a target. It also stops when ShowCheckMsg answers "N" or "U". The stay-over warning
    ''' takes precedence; the outing warning is checked only when stayOverCheck returns False. Each
    ''' warning lets the user cancel. Both callers pass Me.sprTarget as Spr.
    ''' </summary>
    Private Sub oneInsert(ByVal Row As Integer, Optional ByVal sb As StringBuilder = Nothing, Optional DoubleClickBool As Boolean = False, Optional ByVal Spr As FarPoint.Win.Spread.FpSpread = Nothing)
        Dim sv As SheetView = sprList.ActiveSheet
        If Not TypeOf sv.Cells(Row, 0).Tag Is patientGroupRecord Then
            Return
        End If

        Dim tPatR As patientGroupRecord = DirectCast(sv.Cells(Row, 0).Tag, patientGroupRecord)

        If Trim(tPatR.Chart) = "" Then Exit Sub
        If DoubleClickBool Then
            If Target_ChartExists(tPatR.Chart) Then Exit Sub
        End If

        Dim ActS As String = ""

        ActS = ShowCheckMsg(gUsrR, tPatR.Saup, tPatR.Chart, "1", tPatR.Ymd)
        If Trim(ActS) = "N" Then Exit Sub
        If Trim(ActS) = "U" Then Exit Sub

        Dim StayMyung As String = ""
        Dim mssg As String
        If stayOverCheck(tPatR.Chart, tPatR.Ymd, StayMyung) Then
            mssg = tPatR.Suname & "님은 " & StayMyung & vbCrLf & vbCrLf & "그래도 추가하시겠습니까?"
            If Msg(mssg, MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Exit Sub
        Else
            If StayingOutSeek(tPatR.Saup, tPatR.Chart, tPatR.Ymd) Then

                mssg = tPatR.Suname & "님은 " & Format$(Val(tPatR.Ymd), "0000년 00월 00일") & " 현재 외박중입니다.!!" & vbCrLf & vbCrLf & "그래도 추가하시겠습니까?"
                If Msg(mssg, MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Exit Sub
            End If

        End If


        Dim sTimeS As String = Format$(dtpStime.Value, "HHmm")
        Dim eTimeS As String = Format$(dtpEtime.Value, "HHmm")

        ' The start and end times are fixed four-digit HHmm strings, so a string comparison orders
        ' them, e.g. "0930" < "1100". The overlap lookup runs only when start is before end;
        ' otherwise the patient is added without it.
        If sTimeS < eTimeS AndAlso OverlabExists_Therapy(tPatR.Saup, tPatR.Chart, tPatR.Suname, "1", Format$(dtpYmd.Value, "yyyyMMdd"), sTimeS, eTimeS) Then Exit Sub

        TargetInsert(tPatR, sb, Spr)
        sv = Nothing
    End Sub

    ''' <summary>
    ''' Builds a psySingleRecord with empty content from the list record and appends it as a new
    ''' target row, writing it into the row after the last non-empty data row. For example, three
    ''' filled rows give a last index of 2, so i is 3 and RowCount grows to 4. The record stored in
    ''' the column-0 tag is what sprTarget_CellClick later reads.
    ''' </summary>
    Private Sub TargetInsert(ByVal tPatR As patientGroupRecord, Optional ByVal sb As StringBuilder = Nothing, Optional ByVal Spr As FarPoint.Win.Spread.FpSpread = Nothing)
        Dim YmdS As String = Format$(dtpYmd.Value, "yyyyMMdd")

        Dim tSpacificRec As New psySingleRecord

        Dim sv As SheetView = Spr.Sheets(0)

        Dim i As Integer
        i = sv.GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1

        sv.RowCount += 1

        tSpacificRec.Chart = tPatR.Chart
        tSpacificRec.Suname = tPatR.Suname
        tSpacificRec.Ibymd = tPatR.Ibymd
        tSpacificRec.Sex = tPatR.Sex
        tSpacificRec.Age = tPatR.Age
        tSpacificRec.bsCode = tPatR.bsCode
        tSpacificRec.ysCode = psyGubun
        tSpacificRec.ysMyung = ysNameSeek(psyGubun)
        tSpacificRec.Content = ""
        tSpacificRec.ContentRTF = ""
        tSpacificRec.Saup = tPatR.Saup

        sv.Cells(i, 0).Tag = tSpacificRec

        sv.Cells(i, sv.Columns.Item("수진자명").Index).Value = tSpacificRec.Suname
        sv.Cells(i, sv.Columns.Item("차트번호").Index).Value = tSpacificRec.Chart
        sv.Cells(i, sv.Columns.Item("입원일자").Index).Value = Format$(Val(tSpacificRec.Ibymd), "0000-00-00")
        sv.Cells(i, sv.Columns.Item("성").Index).Value = tSpacificRec.Sex
        sv.Cells(i, sv.Columns.Item("나이").Index).Value = tSpacificRec.Age
        sv.Cells(i, sv.Columns.Item("병실").Index).Value = Bstrim(tSpacificRec.bsCode)
        sv.Cells(i, sv.Columns.Item("코드").Index).Value = psyGubun
        sv.Cells(i, sv.Columns.Item("명칭").Index).Value = tSpacificRec.ysMyung
        sv.Cells(i, sv.Columns.Item("사업").Index).Value = tSpacificRec.Saup
        sv = Nothing
        ' For psyGubun NN022, in any letter case, a name heading is added to the shared session
        ' content. It goes into sb during a bulk add; otherwise it goes straight into txtContent,
        ' preceded by an extra blank line when the box already has text.
        Select Case UCase(psyGubun)
            Case "NN022"
                If sb IsNot Nothing Then
                    sb.AppendLine(vbCrLf & "【" & tPatR.Suname & "】: ")
                Else
                    If Trim(txtContent.Text) = "" Then
                        txtContent.Text = vbCrLf & "【" & tPatR.Suname & "】: "
                    Else
                        txtContent.Text = txtContent.Text & vbCrLf & vbCrLf & "【" & tPatR.Suname & "】: "
                    End If

                End If
        End Select

    End Sub

    Private Sub sprList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprList.CellDoubleClick
        oneInsert(e.Row, Spr:=Me.sprTarget, DoubleClickBool:=True)

    End Sub

    ''' <summary>
    ''' Loading a session requires aSelect to be "1". Rows without a date, such as blank trailing
    ''' rows, are ignored. The form is cleared before the key is read, so an Auto value of 0 leaves
    ''' a cleared form.
    ''' </summary>
    Private Sub sprHis_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprHis.CellDoubleClick
        If Trim(gUsrR.aSelect) <> "1" Then
            Msg(gUsrR.Name & "님은 `조회`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!")
            Exit Sub
        End If

        Dim sv As SheetView = sprHis.Sheets(0)

        If Trim(sv.Cells(e.Row, sv.Columns.Item("날짜").Index).Value) = "" Then Exit Sub


        Dim SaveGbn As String = sv.Cells(e.Row, sv.Columns.Item("저장구분").Index).Value

        psyClear()

        SelectedPgAuto = Val(sv.Cells(e.Row, sv.Columns.Item("Auto").Index).Value)

        If SelectedPgAuto = 0 Then
            sv = Nothing
            Exit Sub
        End If

        psyDisplay()

        sv = Nothing
    End Sub


    ''' <summary>
    ''' Runs two queries. The first reads the session header by SelectedPgAuto; if no row comes
    ''' back, the form stays as the caller cleared it. The second reads participant rows with the
    ''' same pg key, gubun and date, excluding cancelled ones and ordered by ps_auto.
    ''' </summary>
    Private Sub psyDisplay()
        Dim sql As String

        sql = " SELECT * FROM psygrouptherapy "
        sql = sql & " WHERE pg_auto = " & SelectedPgAuto & " "
        Dim mDs As DataTable

        mDs = My_SELECT(myCon, sql, WSREC.DBDir)


        If mDs.Rows.Count = 0 Then
            mDs = Nothing
            Exit Sub
        End If


        pgR = psyGroupReadFromRs(mDs.Rows(0))
        mDs.Dispose()
        mDs = Nothing

        ' Dates and times are stored as digit strings, and Format with a digit mask inserts the
        ' separators. For example, an sTime of "930" becomes Val 930, then "09:30", which is
        ' appended to the formatted date for the picker.
        dtpYmd.Value = Format$(Val(pgR.Ymd), "0000-00-00")
        dtpStime.Value = Format$(Val(pgR.Ymd), "0000-00-00 ") & Format$(Val(pgR.sTime), "00:00")
        dtpEtime.Value = Format$(Val(pgR.Ymd), "0000-00-00 ") & Format$(Val(pgR.eTime), "00:00")
        cmbJinchal.Text = pgR.Jinchal & " " & jinchalMyungSeek(pgR.Jinchal, pgR.Ymd)
        txtHost.Text = pgR.Host
        txtProgram.Text = pgR.Program
        txtTheme.Text = pgR.Theme
        txtPlace.Text = pgR.Place
        txtContent.Text = pgR.Content

        chk전문치료여부.Checked = pgR.Etc2 = "1"

        ' groupIndex "0" or "1" picks one of the two group radio buttons; any other value leaves
        ' both as they are. An empty Group shows "전체" in the combo.
        ComboSet()

        Select Case Trim(pgR.groupIndex)
            Case "0"
                optGroup1.Checked = True
            Case "1"
                OptGroup2.Checked = True
        End Select

        If pgR.Group <> "" Then
            cmbGroup.Text = pgR.Group & " / " & pgR.groupName
        Else
            cmbGroup.Text = "전체"
        End If


        sql = " SELECT * FROM psysingletherapy "
        sql = sql & " WHERE ps_pgauto = " & pgR.Auto & " "
        sql = sql & " AND ps_gubun = '" & MySqlHelper.EscapeString(If(pgR.Gubun, "")) & "' "
        sql = sql & " AND ps_ymd = '" & MySqlHelper.EscapeString(If(pgR.Ymd, "")) & "' "
        sql = sql & " AND ps_cancel <> '1' "
        sql = sql & " ORDER BY ps_auto "

        mDs = My_SELECT(myCon, sql, WSREC.DBDir)


        ' A session with no participant rows leaves the target grid empty.
        If mDs.Rows.Count = 0 Then
            Me.sprTarget.Sheets(0).RowCount = 0
            mDs = Nothing
            Exit Sub
        End If

        Dim sv As SheetView = sprTarget.Sheets(0)

        Dim i As Integer

        ' The grid is sized to the exact row count, and i, which starts at 0, advances once per
        ' DataRow so each record goes into its own row.
        Me.sprTarget.Sheets(0).RowCount = mDs.Rows.Count


        ' A single ImageCellType instance, tiled, is shared by the "C" cell of every loaded row to
        ' show the check image.
        Dim Ct As New ImageCellType
        Ct.Style = FarPoint.Win.RenderStyle.Tile

        For Each r As DataRow In mDs.Rows
            Dim tR As psySingleRecord = psySingleReadFromRs(r)
            sv.Cells(i, 0).Tag = tR

            sv.Cells(i, sv.Columns.Item("C").Index).CellType = Ct
            sv.Cells(i, sv.Columns.Item("C").Index).Value = My.Resources.Check

            sv.Cells(i, sv.Columns.Item("수진자명").Index).Value = tR.Suname
            sv.Cells(i, sv.Columns.Item("내용").Index).Value = tR.Content
            sv.Cells(i, sv.Columns.Item("차트번호").Index).Value = tR.Chart
            sv.Cells(i, sv.Columns.Item("입원일자").Index).Value = Format$(Val(tR.Ibymd), "0000-00-00")
            sv.Cells(i, sv.Columns.Item("성").Index).Value = tR.Sex
            sv.Cells(i, sv.Columns.Item("나이").Index).Value = tR.Age
            sv.Cells(i, sv.Columns.Item("병실").Index).Value = Bstrim(tR.bsCode)
            sv.Cells(i, sv.Columns.Item("코드").Index).Value = tR.ysCode
            sv.Cells(i, sv.Columns.Item("명칭").Index).Value = tR.ysMyung
            sv.Cells(i, sv.Columns.Item("jyauto").Index).Value = tR.jyAuto
            sv.Cells(i, sv.Columns.Item("rtf").Index).Value = tR.ContentRTF
            sv.Cells(i, sv.Columns.Item("Auto").Index).Value = tR.Auto
            sv.Cells(i, sv.Columns.Item("pgAuto").Index).Value = tR.pgAuto
            sv.Cells(i, sv.Columns.Item("사업").Index).Value = tR.Saup
            sv.Cells(i, sv.Columns.Item("dup").Index).Value = tR.Dup
            sv.Cells(i, sv.Columns.Item("nsauto").Index).Value = tR.Etc1
            sv.Cells(i, 0).Tag = tR

            ' Sets the row height to 110% of the preferred height so multi-line content fits, e.g.
            ' a preferred height of 20 becomes 22. InsertContent_sprTarget does the same.
            sv.Rows(i).Height = sv.GetPreferredRowHeight(i) * 1.1
            i += 1
        Next

        mDs.Dispose()
        mDs = Nothing
        sv = Nothing

    End Sub

    ''' <summary>
    ''' A right-click opens the context menu, hiding the history item for NN022. A left click on a
    ''' cell enlarges the row to 60. Except for NN022, it also loads the row's record into the
    ''' single-patient panel, and pnlChart.Tag keeps that record for btnAdd and btnChartHis.
    ''' </summary>
    Private Sub sprTarget_CellClick(sender As Object, e As CellClickEventArgs) Handles sprTarget.CellClick
        If e.ColumnHeader = True Then Exit Sub

        If e.Button = MouseButtons.Right Then
            Dim targetSheet As SheetView = Me.sprTarget.Sheets(0)
            If UCase(psyGubun) = "NN022" Then 과거력보기Tar.Visible = False

            ctmsTarget.Show(Cursor.Position)
            Exit Sub
        End If
        sprTarget.Sheets(0).Rows(e.Row).Height = 60


        If UCase(psyGubun) = "NN022" Then Exit Sub

        ' The panel is cleared first, so clicking a row without a psySingleRecord tag, or with a
        ' blank chart, leaves it empty.
        SingleContentClear()

        Dim sv As SheetView = sprTarget.Sheets(0)

        If TypeOf sv.Cells(e.Row, 0).Tag Is psySingleRecord Then
            Dim tR As psySingleRecord = DirectCast(sv.Cells(e.Row, 0).Tag, psySingleRecord)

            If Trim(tR.Chart) = "" Then Exit Sub

            txtChart.Text = tR.Chart
            txtSuname.Text = tR.Suname
            txtSexAge.Text = tR.Sex & " / " & tR.Age
            txtSContent.Text = tR.Content

            pnlChart.Tag = tR
            sv = Nothing
        End If

    End Sub

    Private Sub btnSContent_Click(sender As Object, e As EventArgs) Handles btnSContent.Click
        CodeSearch("집단치료 환자상태조회", "F4", "환자상태조회", txtSContent)

    End Sub

    Private Sub btnSContentSave_Click(sender As Object, e As EventArgs) Handles btnSContentSave.Click
        CodeInsert("집단치료관련 코드등록", "F4 환자상태등록", txtSContent)

    End Sub

    Private Sub btnChartHis_Click(sender As Object, e As EventArgs) Handles btnChartHis.Click
        If TypeOf pnlChart.Tag Is psySingleRecord Then
            Dim tR As psySingleRecord = DirectCast(pnlChart.Tag, psySingleRecord)
            If Trim(tR.Chart) = "" Then
                MsgBox("환자를 선택하시고 사용하세요.!!", MsgBoxStyle.Information, "예 시 회 사 (주)")
            Else
                ChartHistoryShow(psyGubun, Get_ProgName(False), Get_ProgName(True), tR.Chart, tR.Suname, tR.Sex, tR.Age, tR.Ibymd, tR.bsCode, gUsrR, EMRSignAuto, EMRDocSignAuto)
            End If
        End If

    End Sub


    ''' <summary>
    ''' A Row of -1 means GetChartRow_sprTarget found no match, so nothing is written.
    ''' </summary>
    Private Sub InsertContent_sprTarget(Content As String, Row As Integer)
        If Row = -1 Then Exit Sub

        Dim sv As SheetView = sprTarget.Sheets(0)

        sv.Cells(Row, sv.Columns.Item("내용").Index).Value = Content
        sv.Rows(Row).Height = sv.GetPreferredRowHeight(Row) * 1.1
        sv = Nothing
    End Sub

    ''' <summary>
    ''' Returns the first target row whose trimmed chart cell equals Chart, or -1 when there is
    ''' none.
    ''' </summary>
    Private Function GetChartRow_sprTarget(Chart As String) As Integer

        Dim sv As SheetView = sprTarget.Sheets(0)

        For i As Integer = 0 To sv.RowCount - 1
            If Trim(sv.Cells(i, sv.Columns.Item("차트번호").Index).Value) = Chart Then
                Return i
            End If
        Next

        Return -1
    End Function

    ''' <summary>
    ''' Writes the panel text into the current patient's row, then moves to the next row and
    ''' simulates a left click so the panel loads the next patient, which allows entry one patient
    ''' after another. If the chart is not found, i is -1: nothing is written and the focus moves to
    ''' row 0.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If Not TypeOf pnlChart.Tag Is psySingleRecord Then Exit Sub

        Dim tSingleR As psySingleRecord = DirectCast(pnlChart.Tag, psySingleRecord)
        Dim Content As String = Trim(txtSContent.Text)

        If Trim(Content) = "" Then
            Msg("내용을 입력하시고 적용하세요.!!")
            Exit Sub
        End If

        If Trim(tSingleR.Chart) = "" Then
            Msg("환자를 선택하시고 적용하세요.!!")
            Exit Sub
        End If

        Dim i As Integer = GetChartRow_sprTarget(tSingleR.Chart)
        InsertContent_sprTarget(Content, i)
        SetFocus_sprTargetNextChart(i)
        txtSContent.Focus()

    End Sub
    ''' <summary>
    ''' Moves only when a next row exists; on the last row nothing happens. The cell-click handler
    ''' is called directly so the panel refreshes just as it does for a real click.
    ''' </summary>
    Private Sub SetFocus_sprTargetNextChart(row As Integer)
        With sprTarget.ActiveSheet
            Dim nextRow As Integer = row + 1
            If .RowCount - 1 >= nextRow Then
                .SetActiveCell(nextRow, .ActiveColumnIndex)
                sprTarget_CellClick(sprTarget, New CellClickEventArgs(sprTarget.GetRootWorkbook, nextRow, .ActiveColumnIndex, 0, 0, MouseButtons.Left, False, False))
            End If
        End With
    End Sub


    ''' <summary>
    ''' Applies the same panel text to every row index returned by GetSelection_RowList, then clears
    ''' both the selection and the panel.
    ''' </summary>
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Dim Content As String = Trim(txtSContent.Text)

        If Trim(Content) = "" Then
            Msg("내용을 입력하시고 적용하세요.!!")
            Exit Sub
        End If

        Dim sv As SheetView = sprTarget.Sheets(0)

        Dim selection As List(Of Integer) = GetSelection_RowList(sprTarget.Sheets(0))

        For i As Integer = 0 To selection.Count - 1
            Dim row As Integer = selection(i)
            InsertContent_sprTarget(Content, row)
        Next

        sv.ClearSelection()
        sv = Nothing
        SingleContentClear()
    End Sub

    ''' <summary>
    ''' A right-click on a cell opens the list menu. A left click on a column header stores that
    ''' column in eColumn; the "C" header toggles the check-all state, and every other header sorts.
    ''' </summary>
    Private Sub sprList_CellClick(sender As Object, e As CellClickEventArgs) Handles sprList.CellClick
        If e.Button = MouseButtons.Right Then
            If e.ColumnHeader = True Then Exit Sub

            If UCase(psyGubun) = "NN022" Then 과거력보기.Visible = False

            ctmsList.Show(Cursor.Position)
            Exit Sub

        ElseIf e.Button = MouseButtons.Left Then
            If e.ColumnHeader = True Then
                eColumn = e.Column

                Dim sv As SheetView = sprList.ActiveSheet
                If e.Column = sv.Columns("C").Index Then
                    CheckAll_SpreadHeader(sprList, e)
                Else
                    SpreadSort(sender, e)
                End If


                sv = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Bulk add. sb starts with the existing session text plus CRLF when it is non-empty. Charts
    ''' already in the target grid are collected first so they are skipped, as are rows with no
    ''' chart. Each remaining row up to the last non-empty one goes through the same oneInsert
    ''' checks, with the wait indicator shown during the loop.
    ''' </summary>
    Private Sub 전체추가_Click(sender As Object, e As EventArgs) Handles 전체추가.Click
        Dim sv As SheetView = sprList.ActiveSheet

        Dim sb As StringBuilder = New StringBuilder(If(txtContent.Text = "", "", txtContent.Text & Chr(13) + Chr(10)))
        Dim sb_hash As HashSet(Of String) = New HashSet(Of String)

        PsyMod.WaitControl.Show("추가 중입니다.")

        For index = 0 To sprTarget.ActiveSheet.RowCount - 1
            Dim chart As String = CellX(sprTarget.ActiveSheet, index, "차트번호").Value
            sb_hash.Add(chart)
        Next

        For idx = 0 To sv.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            Dim chart As String = CellX(sv, idx, "차트번호").Value
            If String.IsNullOrEmpty(chart) = True Then
                Continue For
            End If
            If sb_hash.Contains(chart) = True Then
                Continue For
            End If
            oneInsert(idx, sb, Spr:=Me.sprTarget)
        Next
        PsyMod.WaitControl.Hide()
        ' AppendLine leaves a trailing line break, and TrimEnd strips any trailing CR or LF. For
        ' example, existing text "abc" with no patient added becomes "abc\r\n" in sb and returns
        ' to "abc".
        txtContent.Text = sb.ToString?.TrimEnd(Chr(13), Chr(10))
        sv = Nothing

    End Sub


End Class
