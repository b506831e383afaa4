Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports DevComponents.DotNetBar.Controls
Imports cyroTix.modPsyTheraphy

Partial Public Class frmSTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    Private mUsrR As cspVarSetup.clsVarSetup.userRecord
    Private psyR As psyRecord

    ''' <summary>
    ''' Loads one patient by chart number for date Ymd. If the status check and the same-day session
    ''' check both pass, it loads the history, adds the patient row to the chart sheet and hands the
    ''' chart to open chart forms. Weibgu "2" reads the patient table. Any other value reads an
    ''' admission that is open on Ymd.
    ''' </summary>
    Friend Sub InjukLoad(Chart As String, Ymd As String, Weibgu As String)
        Dim SQL As String
        Dim dt As DataTable
        Dim sPsyR As New psySingleRecord
        ' The chart sheet and history are emptied first, so a lookup replaces the current patient
        ' instead of adding to it.
        Clear(True)
        NewYmd = ""
        If Weibgu = "2" Then
            ' The subquery takes the latest bh_yuhyung dated on or before Ymd, so a later change
            ' does not alter an earlier date.
            SQL = " SELECT wj_chart, wj_suname, wj_sex, wj_birthday, " &
                  "(SELECT bh_yuhyung FROM bh WHERE bh_chart = wj_chart AND bh_chymd <= '" & Ymd & "' ORDER BY bh_chymd DESC LIMIT 1) yuhyung " &
                  "FROM wj "
            SQL = SQL & " WHERE wj_chart = '" & Chart & "'"
            dt = My_SELECT(myCon, SQL, WSREC.DBDir)
            ' When no row matches, sPsyR keeps an empty Chart, and the check after the status call
            ' then adds nothing.
            If dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    sPsyR.Ymd = Ymd
                    sPsyR.Gubun = psyR.Gubun
                    sPsyR.Chart = Trim(.Item("wj_chart") & "")
                    sPsyR.Suname = Trim(.Item("wj_suname") & "")
                    ' The doctor code comes from the first two characters of the cmbJinchal entry,
                    ' not from the database row.
                    sPsyR.Jinchal = Microsoft.VisualBasic.Left(cmbJinchal.Text, 2)
                    sPsyR.Yuhyung = Trim(.Item("yuhyung") & "")
                    ' Saup is not read from the query in this branch. It is passed to
                    ' JinchalCheck3 together with the doctor code and the date.
                    JinchalCheck3(sPsyR.Jinchal, Ymd, sPsyR.Saup)
                    Dim Birthday As String = Trim(.Item("wj_birthday") & "")

                    ' Only the first three characters of the AgeCalculate result are converted.
                    ' Val stops at the first non-numeric character, so a leading "45" followed by
                    ' text gives 45.
                    sPsyR.Age = Val(Microsoft.VisualBasic.Left((AgeCalculate(Ymd, Birthday)), 3))
                    sPsyR.Sex = Trim(.Item("wj_sex") & "")
                    sPsyR.Weibgu = Weibgu

                End With
            End If
        Else
            SQL = " SELECT *, "
            ' The bsh code is right-padded to 9 characters and joined with the doctor code, so the
            ' first 9 characters trimmed give the code alone. For example, "A12" becomes "A12"
            ' plus six spaces plus the doctor code, which yields "A12".
            SQL = SQL & vbLf & " (SELECT CONCAT(RPAD(bsh_bscode, 9, ' '), bsh_jinchal) FROM bsh WHERE bsh_chart = it_chart AND bsh_ibymd = it_ibymd AND bsh_ymd <= '" & Ymd & "' ORDER BY bsh_ymd DESC LIMIT 1) bscodejinchal "
            SQL = SQL & vbLf & " FROM it, ich "
            SQL = SQL & vbLf & " WHERE it_chart = '" & Chart & "' "
            SQL = SQL & vbLf & " AND it_auto = ch_itauto "
            SQL = SQL & vbLf & " AND it_chart = ch_chart "
            SQL = SQL & vbLf & " AND it_ibymd = ch_ibymd "
            SQL = SQL & vbLf & " AND it_ibymd <= '" & Ymd & "' "
            SQL = SQL & vbLf & " AND ch_startymd <= '" & Ymd & "' "
            ' A stay with no end date counts as open only when it_gubun is not '2'. Otherwise the
            ' end date must be on or after Ymd.
            SQL = SQL & vbLf & " AND ((it_gubun <> '2' AND ch_endymd  = '') OR ch_endymd >= '" & Ymd & "' ) "
            SQL = SQL & vbLf & " AND ch_jabo < '1' "
            SQL = SQL & vbLf & " AND ch_kwamok < 80 "


            dt = My_SELECT(myCon, SQL, WSREC.DBDir)
            If dt.Rows.Count > 0 Then
                ' When several stays match, only the first returned row is used.
                With dt.Rows(0)
                    ' Concatenating with "" turns a DBNull subquery result into an empty string,
                    ' so Left and Trim still work when no bsh row exists.
                    Dim bscodejinchal As String = .Item("bscodejinchal") & ""
                    sPsyR.Ymd = Ymd
                    sPsyR.Gubun = psyR.Gubun
                    sPsyR.Saup = Trim(.Item("ch_saup") & "")
                    sPsyR.Chart = Trim(.Item("it_chart") & "")
                    sPsyR.Suname = Trim(.Item("it_suname") & "")
                    sPsyR.Jinchal = Microsoft.VisualBasic.Left(cmbJinchal.Text, 2)
                    sPsyR.Yuhyung = Trim(.Item("ch_yuhyung") & "")
                    Dim Birthday As String = Trim(.Item("it_birthday") & "")
                    sPsyR.Age = Val(Microsoft.VisualBasic.Left(AgeCalculate(Ymd, Birthday), 3))
                    sPsyR.Sex = Trim(.Item("it_sex") & "")
                    sPsyR.Ibymd = Trim(.Item("it_ibymd") & "")
                    sPsyR.bsCode = Microsoft.VisualBasic.Left(bscodejinchal, 9).Trim
                    sPsyR.Weibgu = Weibgu
                End With
            Else
                ' Only the admission branch warns when nothing matches. The patient-table branch
                ' stays silent.
                Msg("해당 환자는 입원 중이 아닙니다.")
            End If
        End If
        dt.Dispose() : dt = Nothing


        Dim IsUse As String

        ' A status of "N" or "U" stops here, the same rule PsySelect applies. An empty Chart also
        ' stops before SingleTherapyCheck can prompt.
        IsUse = PStatusData.ShowCheckMsg(mUsrR, sPsyR.Saup, sPsyR.Chart, sPsyR.Weibgu, sPsyR.Ymd)
        If Not Trim(IsUse) = "N" AndAlso Not Trim(IsUse) = "U" Then
            If Not sPsyR.Chart = "" Then
                If SingleTherapyCheck(sPsyR.Gubun, sPsyR.Saup, sPsyR.Weibgu, sPsyR.Chart, sPsyR.Suname, sPsyR.Ymd) Then
                    ' History is loaded, then the row is added, then chart forms are notified: the
                    ' same order PsySelect uses.
                    HistoryLoad(sPsyR)
                    chartSpreadAdd(sPsyR)
                    ChartLoad_Jinchal(sPsyR.Chart, sPsyR.Ymd, sPsyR.Weibgu, sPsyR.Yuhyung)
                End If
            End If
        End If
    End Sub

    Private Sub lblChart_Click(sender As Object, e As EventArgs) Handles lblChart.Click
        ' The search class is loaded by reflection and called late-bound, and the call fills
        ' getChart through its last argument.
        Dim SS As Object = DllReflection("cspSeek.dll", "clsSeek")
        Dim getChart As String = Nothing

        SS.InjukSearch(Nothing, Nothing, "통합", getChart)

        ' A getChart left as Nothing compares equal to "" in VB, so an empty search result loads
        ' nothing.
        If Not getChart = "" Then
            ' Only the first 8 characters are used as the chart number. The ward type is "1" when
            ' the admission option is checked and "2" otherwise.
            InjukLoad(Microsoft.VisualBasic.Left(getChart, 8), Format(dtiYmd.Value, "yyyyMMdd"), If(optIb.Checked, "1", "2"))
        End If
    End Sub

    Private Sub optWe_CheckedChanged(sender As Object, e As EventArgs) Handles optIb.CheckedChanged, optWe.CheckedChanged
        ' Both options share this handler. Only the option that becomes checked acts, so one
        ' switch runs once, and nothing runs during form load.
        If FormLoadChk AndAlso CType(sender, DevComponents.DotNetBar.Controls.CheckBoxX).Checked = True Then
            Weib_Display()
            ListLoad(False)
        End If
    End Sub
    ''' <summary>
    ''' Shows admission-only columns and controls when the admission option is checked and hides
    ''' them otherwise. This covers the 진료 and 전체 sheets of both list spreads, the chart sheet and
    ''' the ward, room and group filters. It also clears the chart and history first.
    ''' </summary>
    Friend Sub Weib_Display()
        Dim IO As Boolean
        Clear(True)
        IO = optIb.Checked
        For Each st As String In {"진료", "전체"}
            With sprList.Sheets(st)
                .Columns("입원일자").Visible = IO
                .Columns("병실").Visible = IO
                .Columns("그룹").Visible = IO
            End With

            With sprList2.Sheets(st)
                .Columns("입원일자").Visible = IO
                .Columns("병실").Visible = IO
            End With
        Next

        With sprChart.Sheets(0)
            .Columns("입원일자").Visible = IO
            .Columns("병실").Visible = IO
            .Columns("그룹").Visible = IO
        End With
        ' The Consult sheet is shown only for admissions.
        sprList.Sheets("Consult").Visible = IO
        lblSil.Visible = IO
        cmbWard.Visible = IO
        cmbSil.Visible = IO
        lblGroup.Visible = IO
        cmbGroup.Visible = IO
        tabi입원리스트.Text = If(IO, "입원 리스트", "외래 리스트")
    End Sub

    Private Sub sprHistory_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprHistory.CellDoubleClick
        ' Header double-clicks are ignored.
        If e.ColumnHeader = True Then Exit Sub
        With sprHistory.Sheets(0)
            If e.Column = .Columns("내용").Index Then
                Dim contentString As String
                ' Blue rows are session header rows whose 내용 tag holds the whole session content.
                ' Other rows hold one content line, which is converted from RTF to plain text when
                ' it starts with the RTF header.
                If .Rows(e.Row).ForeColor = Color.Blue Then
                    contentString = (.Cells(e.Row, .Columns("내용").Index).Tag).ToString
                Else
                    Dim content As String = .Cells(e.Row, .Columns("내용").Index).Value
                    Dim strRtfpattern As String = "{\rtf1"
                    If content.StartsWith(strRtfpattern) Then
                        contentString = RtfToPlainText(content)
                    Else
                        contentString = content
                    End If
                End If

                ' A line break is added only when the box already holds non-blank text.
                txtContent.Text +=
                    If(Trim(txtContent.Text) = "", "", vbCrLf) & contentString
            End If
        End With
    End Sub
    ''' <summary>
    ''' A temporary RichTextBox parses the RTF, its Text property gives the plain text, and the box
    ''' is disposed before returning.
    ''' </summary>
    Private Function RtfToPlainText(rtfString As String) As String
        Dim rtfBox As New RichTextBox()
        rtfBox.Rtf = rtfString
        Dim plainText As String = rtfBox.Text
        rtfBox.Dispose()
        Return plainText
    End Function
    ''' <summary>
    ''' For rows dated on or after the cutoff whose kind is NN011, NN012 or NN013 and whose
    ''' treatment code is NN001 to NN005, the kind is set to the treatment code. The name is set to
    ''' the individual-therapy name with the matching Roman numeral.
    ''' </summary>
    Friend Sub Conv_SingleTherapyGubun()
        Dim SQL As New Text.StringBuilder
        SQL.AppendLine("UPDATE psysingletherapy SET ")
        SQL.AppendLine("ps_gubun = ps_yscode, ")
        SQL.AppendLine("ps_ysmyung = CASE WHEN ps_yscode = 'NN001' THEN '개인정신치료Ⅰ' ")
        SQL.AppendLine("                  WHEN ps_yscode = 'NN002' THEN '개인정신치료Ⅱ' ")
        SQL.AppendLine("                  WHEN ps_yscode = 'NN003' THEN '개인정신치료Ⅲ' ")
        SQL.AppendLine("                  WHEN ps_yscode = 'NN004' THEN '개인정신치료Ⅳ' ")
        SQL.AppendLine("                  WHEN ps_yscode = 'NN005' THEN '개인정신치료Ⅴ' END ")
        SQL.AppendLine("WHERE ps_gubun IN ('NN011', 'NN012', 'NN013') ")
        SQL.AppendLine("AND ps_yscode IN ('NN001', 'NN002', 'NN003', 'NN004', 'NN005') ")
        SQL.AppendLine("AND ps_ymd >= '20180701' ")
        My_EXECUTE(myCon, SQL.ToString, WSREC.DBDir)
    End Sub
    ''' <summary>
    ''' True when tablechecklog holds the marker row with the fixed version value that
    ''' TableCheckLog_Set writes.
    ''' </summary>
    Private Function TableCheckLog_Exists() As Boolean
        Dim SQL As String
        Dim ReturnValue As Boolean = False

        SQL = " SELECT 1 FROM tablechecklog "
        SQL = SQL & " WHERE kcl_version = 'psysingletherapy20200219' "
        Dim dt As DataTable
        dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        If dt.Rows.Count > 0 Then
            ReturnValue = True
        End If

        dt.Dispose()

        Return ReturnValue
    End Function

    Private Sub TableCheckLog_Set()
        Dim SQL As String
        ' REPLACE rewrites the row instead of duplicating it when kcl_version is the table's key.
        SQL = " REPLACE tablechecklog SET "
        SQL = SQL & " kcl_version = 'psysingletherapy20200219' "
        My_EXECUTE(myCon, SQL, WSREC.DBDir)
    End Sub
    ''' <summary>
    ''' A left click sorts and a right click on a header opens the column search. A right click
    ''' elsewhere opens the context menu. On the admission list tab only bulk add is shown. On the
    ''' other tab the clicked cell of sprList2 becomes active and only bulk delete is shown.
    ''' </summary>
    Private Sub sprList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellClick, sprList2.CellClick
        Dim FS As FarPoint.Win.Spread.FpSpread = sender
        Dim SH As FarPoint.Win.Spread.SheetView

        SH = FS.ActiveSheet
        Select Case e.Button
            Case MouseButtons.Left
                Call SpreadSort(FS, e)
            Case MouseButtons.Right
                If e.ColumnHeader Then
                    SprSearchShow(FS, FS.ActiveSheetIndex, e.Column, SH.ColumnHeader.Cells(0, e.Column).Text)
                Else
                    일괄추가ToolStripMenuItem.Visible = True
                    일괄삭제ToolStripMenuItem.Visible = True
                    If tabList.SelectedTab Is tabi입원리스트 Then
                        일괄삭제ToolStripMenuItem.Visible = False
                    Else
                        SetActiveCell_RClick(sprList2, e)
                        일괄추가ToolStripMenuItem.Visible = False
                    End If
                    ctms.Show(System.Windows.Forms.Cursor.Position)
                End If
        End Select
        SH = Nothing
    End Sub
    Private Sub sprList_TextTipFetch(sender As Object, e As FarPoint.Win.Spread.TextTipFetchEventArgs) Handles sprList.TextTipFetch
        Dim SH As FarPoint.Win.Spread.SheetView
        SH = sprList.ActiveSheet

        ' A non-blank 시행시간 cell shows its full text as a tooltip. Other columns get no tip.
        If e.Column = SH.Columns("시행시간").Index Then
            Dim ss As String
            ss = Trim(SH.Cells(e.Row, SH.Columns("시행시간").Index).Value)
            If Not ss = "" Then
                e.TipText = ss
                e.ShowTip = True
            End If
        End If
        SH = Nothing
    End Sub
    Private Sub SettingLoad()
        ' The bulk-registration option is hidden when the base list has the 일괄등록사용안함 entry. The
        ' chart-load checkbox and control sizes come from the stored settings.
        If clsBaseList.Exists("개인정신치료", "일괄등록사용안함") Then
            optBatch.Visible = False
        End If
        chkChartLoad_Jinchal.Checked = mySet.TherapySettings.UseChartLoad
        mySet.TherapySettings.ctrlSize.Load(Me)
    End Sub
    Private Sub txtContent_KeyDown(sender As Object, e As KeyEventArgs) Handles txtContent.KeyDown
        Try
            ' Ctrl+V puts the clipboard's RTF data back on the clipboard as RTF before the paste
            ' happens. F9 applies the "G2" hotkey values to the box. Any error is swallowed, so a
            ' key press never raises one.
            If (e.Control = True AndAlso e.KeyCode = Keys.V) Then
                Clipboard.SetText(Clipboard.GetText(TextDataFormat.Rtf), TextDataFormat.Rtf)
            ElseIf (e.KeyCode = Keys.F9) Then
                Dim hkm As New HotkeyManager(sender, "G2")
                hkm.SetHotkeyValue()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub 일괄추가ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 일괄추가ToolStripMenuItem.Click
        ' Switches to batch mode, then adds the tagged record of every row selected in the active
        ' column of the active list sheet to the chart sheet.
        optBatch.Checked = True
        With Me.sprList.ActiveSheet
            Dim sList As New List(Of psySingleRecord)
            For i As Integer = 0 To .RowCount - 1
                If .IsSelected(i, .ActiveColumnIndex) Then
                    sList.Add(.Cells(i, 0).Tag)
                End If
            Next
            For intJ As Integer = 0 To sList.Count - 1
                chartSpreadAdd(sList(intJ))
            Next
        End With
    End Sub

    '..진찰의 변경 이벤트
    Private Sub chkLoadJinchal_CheckedChanged(sender As Object, e As EventArgs) Handles chkChartLoad_Jinchal.CheckedChanged
        ' Skipped during form load, so setting the checkbox from stored settings does not write
        ' the value back.
        If FormLoadChk = False Then Exit Sub
        mySet.TherapySettings.UseChartLoad = chkChartLoad_Jinchal.Checked
    End Sub
    Private Sub btn화면저장_Click(sender As Object, e As EventArgs) Handles btn화면저장.Click
        mySet.TherapySettings.ctrlSize.Save(Me)
    End Sub
    Private Sub btn화면초기화_Click(sender As Object, e As EventArgs) Handles btn화면초기화.Click
        mySet.TherapySettings.ctrlSize.Clear()
    End Sub
    Private Sub 일괄삭제ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 일괄삭제ToolStripMenuItem.Click
        ' Only after a confirmed delete are the chart and history cleared and the list reloaded.
        If PsyDeleteFromList() Then
            Clear(True)
            ListLoad(False)
        End If
    End Sub
    Private Sub sprHistory_TopChange(sender As Object, e As FarPoint.Win.Spread.TopChangeEventArgs) Handles sprHistory.TopChange
        If FormLoadChk = False Then Exit Sub
        Dim SS As FarPoint.Win.Spread.SheetView
        SS = sprHistory.ActiveSheet
        ' Scrolling down until the last row is in view calls HistoryLoad with an empty record to
        ' append more history. This is skipped while keyword results are shown.
        If e.NewTop >= e.OldTop AndAlso Not keyWordSBool Then
            Dim ww = sprHistory.GetViewportBottomRow(0)
            If ww = SS.RowCount - 1 Then
                HistoryLoad(New psySingleRecord)
            End If
        End If
        SS = Nothing
    End Sub
    Private Sub sprHistory_KeyDown(sender As Object, e As KeyEventArgs) Handles sprHistory.KeyDown
        ' Ctrl+F opens the keyword search on the history.
        If e.Control = True And e.KeyCode = Keys.F Then
            HistoryKeywordSearch()
        End If
    End Sub
    Private Sub HistoryKeywordSearch()
        ' Passes the current date, the history spread and HistoryLoad_Keyword as the delegate,
        ' which receives a date range and a keyword list.
        clsKeyword.Search(Format(dtiYmd.Value, "yyyyMMdd"), sprHistory, New HistoryDelegate(AddressOf HistoryLoad_Keyword))
    End Sub

    ''' <summary>
    ''' Replaces the history sheet with the chart-sheet patient's sessions in the range that match
    ''' the keywords, newest first.
    ''' </summary>
    Private Sub HistoryLoad_Keyword(sDt As Date, eDt As Date, keywordList As List(Of String))
        sprHistory.Sheets(0).RowCount = 0

        Dim psSingleTherapyList As List(Of cspModels.Cs2002.psysingletherapy) = GetPsySingleTherapyList(sDt, eDt, keywordList)

        If psSingleTherapyList Is Nothing Then Exit Sub

        ' Rows from several sub-range queries are concatenated, each sorted only within itself.
        ' This sort orders them by date descending, then start time descending, then kind
        ' descending.
        psSingleTherapyList.Sort(
            Function(a, b) As Integer
                Dim dateCompare = b.Ymd.CompareTo(a.Ymd)
                If dateCompare <> 0 Then Return dateCompare

                Dim timeCompare = b.Stime.CompareTo(a.Stime)
                If timeCompare <> 0 Then Return timeCompare

                Return b.Gubun.CompareTo(a.Gubun)
            End Function)

        ' An empty result leaves the sheet empty and keyWordSBool unchanged.
        If Not psSingleTherapyList.Count > 0 Then
            Exit Sub
        End If

        History_SpreadDisplay(psSingleTherapyList, keywordList)
        keyWordSBool = True
    End Sub
    ''' <summary>
    ''' Appends sessions after the last filled row. Each session gets a blue header node that shows
    ''' date, time range, kind name and doctor, with the whole content in its 내용 tag. One child row
    ''' per content line follows it.
    ''' </summary>
    Private Sub History_SpreadDisplay(pss As IEnumerable(Of cspModels.Cs2002.psysingletherapy),
                             Optional ListKeyWord As List(Of String) = Nothing)
        Dim SS1 As FarPoint.Win.Spread.SheetView
        SS1 = sprHistory.Sheets(0)

        ' On an empty sheet this is -1, so the first header lands on row 0.
        Dim cRow = SS1.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
        Dim rct As FarPoint.Win.Spread.CellType.RichTextCellType = Nothing

        ' Rows are first grown by the session count. Content lines need more rows, so the loop
        ' adds 100 whenever it runs out, and the last step trims the surplus.
        SS1.RowCount += pss.Count()
        For Each ps In pss
            If StopLoading Then Exit Sub
            cRow += 1
            If SS1.RowCount <= cRow Then SS1.RowCount += 100
            With ps
                Dim ss As New List(Of String)
                Call sNode_Create(sprHistory.Sheets(0),
                           cRow,
                           SS1.Columns("C").Index,
                           CStr(.Auto),
                           "",
                           My.Resources.plus_icon1,
                           My.Resources.minus_icon1,
                           New Size())

                Dim stmie = Get_TimeString(.Stime)
                ' Missing times are shown as "__:__".
                If stmie = Nothing Then stmie = "__:__"
                Dim etmie = Get_TimeString(.Etime)
                If etmie = Nothing Then etmie = "__:__"

                ss.Clear()

                ' Val of an 8-digit yyyyMMdd string formatted as "0000-00-00" gives yyyy-MM-dd.
                ss.Add("『" & Format(Val(.Ymd), "0000-00-00") & " " & stmie & "~" & etmie & "』")
                ss.Add("『" & Get_psyName(.Gubun) & "』")
                ss.Add("『주치의:" & doctorNameSeek(.Jinchal, .Ymd) & "』")
                SS1.Rows(cRow).ForeColor = Color.Blue
                SS1.Rows(cRow).BackColor = Color.FromArgb(190, 210, 255)
                SS1.Cells(cRow, SS1.Columns("내용").Index).Tag = .Content
                SS1.Cells(cRow, SS1.Columns("내용").Index).Value = Join(ss.ToArray, " ")

                ' CR characters are removed before splitting on LF, so CRLF and LF content give
                ' the same lines.
                Dim Data = Split(Replace(.Content, vbCr, ""), vbLf)

                For j As Integer = 0 To UBound(Data)
                    cRow += 1

                    If cRow >= SS1.RowCount Then SS1.RowCount += 100
                    Call sNode_SubCreate(sprHistory.Sheets(0),
                             cRow,
                             SS1.Columns("C").Index,
                             CStr(.Auto),
                             "")
                    ' With keywords, each line becomes a read-only rich-text cell with the
                    ' keywords colored, and the right-trimmed plain line is kept in the tag.
                    If ListKeyWord IsNot Nothing Then
                        rct = New FarPoint.Win.Spread.CellType.RichTextCellType With {.ReadOnly = True}
                        SS1.Cells(cRow, SS1.Columns("내용").Index).CellType = rct
                        SS1.Cells(cRow, SS1.Columns("내용").Index).Value =
                            clsSelectionTextColor.GetRTF_FromText(RTrim(Data(j)), ListKeyWord.ToArray())

                        CellX(SS1, cRow, "내용").Tag = Microsoft.VisualBasic.RTrim(Data(j))
                    Else
                        SS1.Cells(cRow, SS1.Columns("내용").Index).Value = Data(j)

                    End If

                    ' Blank lines get a fixed height of 15. Other lines take their preferred
                    ' height capped at 300, so a preferred 420 becomes 300.
                    If Trim(Data(j)) = "" Then
                        SS1.Rows(cRow).Height = 15
                    Else

                        Dim Height = CInt(SS1.GetPreferredRowHeight(cRow))
                        SS1.Rows(cRow).Height = If(Height > 300, 300, Height)
                    End If
                Next
            End With

        Next

        ' Cuts off the unused rows added in blocks of 100.
        SS1.RowCount = SS1.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1

        SS1 = Nothing
    End Sub
    ''' <summary>
    ''' The target patient is the active row of the chart sheet. Returns Nothing when that sheet is
    ''' empty or the active row's record has no kind.
    ''' </summary>
    Private Function GetPsySingleTherapyList(sDt As Date, eDt As Date, keywordList As List(Of String)) As List(Of cspModels.Cs2002.psysingletherapy)
        Dim KeywordsWhere = Function(columnName As String) CommonUtils.StringUtils.QueryWhereLike(keywordList, "AND", columnName)
        Dim psSingle As New psySingleRecord

        Dim SQL As String

        If psSingle.Gubun = "" Then
            If sprChart.Sheets(0).RowCount < 1 Then Return Nothing
            For j As Integer = 0 To sprChart.Sheets(0).RowCount - 1
                If j = sprChart.Sheets(0).ActiveRowIndex Then
                    psSingle = CellX(sprChart.Sheets(0), j, 0).Tag
                    If psSingle.Gubun = "" Then 'For Data Error Check
                        Return Nothing
                    End If
                End If
            Next
        End If

        Dim PsyList = New List(Of cspModels.Cs2002.psysingletherapy)
        ' DateUtils.LoopDayRange splits sDt to eDt with step 15, and one query runs per sub-range,
        ' bounded by Item1 and Item2.
        For Each dR In DateUtils.LoopDayRange(sDt, eDt, 15)
            ' With all kinds checked, NN001 to NN005 are included. Otherwise only psyR.Gubun, the
            ' form's kind, is used, not the row's kind.
            SQL = " SELECT * FROM psysingletherapy
             WHERE ps_gubun " & If(chkHistoryAll_Gubun.Checked,
                                   "IN ('NN001', 'NN002', 'NN003', 'NN004', 'NN005') ",
                                   $"= '{psyR.Gubun}' ")
            SQL &= $" AND ps_saup = '{psSingle.Saup}'
              AND ps_chart = '{psSingle.Chart}' 
              AND ps_ymd >= '{dR.Item1:yyyyMMdd}'
              AND ps_ymd <= '{dR.Item2:yyyyMMdd}'
              AND ps_weibgu = '{psSingle.Weibgu}'
              AND ps_cancel <> '1'"

            ' An empty keyword list adds no content filter.
            If keywordList.Count > 0 Then
                SQL &= $"AND ({KeywordsWhere("ps_content")})"
            End If

            SQL &= " ORDER BY ps_ymd DESC, ps_stime DESC, ps_gubun "
            Dim t = DpQuery(Of cspModels.Cs2002.psysingletherapy)(myCon, SQL, Nothing, "cs2002")
            PsyList.AddRange(t)
        Next

        Return PsyList
    End Function
    ''' <summary>
    ''' Both time boxes run CheckDuration when focus leaves them.
    ''' </summary>
    Private Sub dtiStime_Leave(sender As Object, e As EventArgs) Handles dtiStime.Leave
        CheckDuration()
    End Sub
    Private Sub dtiEtime_Leave(sender As Object, e As EventArgs) Handles dtiEtime.Leave
        CheckDuration()
    End Sub
End Class
