' Sets up a record-sheet form and handles its list and button events. firstSetting runs once after
' construction: it stores the user record, picks the signing mode from setup flags, fills the
' filter combo, makes the patient list read-only and loads it. It can then select a given chart
' and set which panel and column are visible. The filter combo's change event refills the search
' combo through ComboSet_Ward1, and IbwonListLoad reads the code prefix of that search combo's
' text to narrow the patient query. The buttons pass a record key or a mode flag to Save, DeleteRR
' and Clear.
Option Explicit On
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
Imports cspModCommon.modCommon
Imports cspModCommon.Constants
Imports cspModComRecord.modComRecord
Imports cspModComSpread.modComSpread
Partial Public Class frmRestraint
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements cspModCommon.IRestraintListener

    Public Sub New()
        InitializeComponent()
        ' The listener is unregistered when the form is disposed, so a closed form stops receiving
        ' notifications.
        AddHandler Me.Disposed, Sub() UnregisterListener()
    End Sub

    Public Function firstSetting(ByVal tUsrR As cspVarSetup.clsVarSetup.userRecord, Chart As String, EMRSignAuto As String, PJINCHAL As String) As Boolean
        Dim i As Integer
        mUsrR = tUsrR
        Me.PJinchal = PJINCHAL
        SpreadSetCursor(Me, True)

        Me.Text = "격리강박 기록지[" & tUsrR.ID & "-" & tUsrR.Name & "]"

        Me.EMRSignAuto = EMRSignAuto

        ' A trimmed Setup136 of "1" selects sign mode 2, and any other value selects mode 1.
        If Trim(WSREC.Setup136) = "1" Then
            EMRSign = 2
        Else
            EMRSign = 1
        End If

        ' Setting SelectedIndex to 0 fires cmbcondition_SelectedIndexChanged. That fills
        ' cmbListSearch with "00 전체" before IbwonListLoad reads it, so the first load has no
        ' station filter.
        cmbcondition.Items.Add("전체")
        cmbcondition.Items.Add("스테이션")
        cmbcondition.Items.Add("병동")
        cmbcondition.SelectedIndex = 0

        Dim TC1 As New TextCellType
        TC1.ReadOnly = True

        With sprList.Sheets(0)
            ' One read-only text cell type covers every column, so the list can be selected but
            ' not edited.
            .Columns(0, .ColumnCount - 1).CellType = TC1
        End With

        dtpWrYmd.Value = Date.Now
        dtpWrTime.Value = Date.Now

        ' The list date comes from dtpIbdate, not from the write-date picker set just above.
        Dim tIbDate As String = Format(dtpIbdate.Value, "yyyyMMdd")

        IbwonListLoad(tIbDate)

        If Chart <> "" Then
            With sprList.Sheets(0)
                ' The first row whose column 0 equals Chart becomes active and is loaded through
                ' sprListChoice. Later matches are ignored.
                For i = 0 To .RowCount - 1 '기록 리스트
                    If .Cells(i, 0).Value = Chart Then
                        .SetActiveCell(i, 0)
                        Call sprListChoice(False, Nothing)
                        Exit For
                    End If
                Next
            End With
        End If

        If mUsrR.Bu <> "06" Then txtEfperformer.Text = tUsrR.Name

        ' The panel and the 입력구분 column are shown only when Setup192 does not start with "Y" (any
        ' case) and the monitoring-transfer setting is on.
        If UCase(Microsoft.VisualBasic.Left(WSREC.Setup192, 1)) <> "Y" AndAlso BaseListR.정신과.모니터링간호기록전송 = True Then
            pnlNS.Visible = True
            With sprRecord.Sheets(0)
                .Columns(.Columns("입력구분").Index).Visible = True
            End With
        Else
            pnlNS.Visible = False
            With sprRecord.Sheets(0)
                .Columns(.Columns("입력구분").Index).Visible = False
            End With
        End If

        ' The checkbox starts from the saved user setting SugaAdd.
        mySet = New My.MySettings
        chkSugaBool.Checked = mySet.SugaAdd

        firstSetting = True

    End Function

    ''' <summary>
    ''' Fills Cmb with "code name" items from bsbase. gubun 0 reads bsb_index '0' rows with a
    ''' three-digit all-entry, and gubun 1 reads bsb_index '1' rows with a two-digit all-entry. The
    ''' code width matters because IbwonListLoad tells station from ward by prefix length.
    ''' </summary>
    Public Sub ComboSet_Ward1(ByVal Cmb As DevComponents.DotNetBar.Controls.ComboBoxEx, ByVal gubun As Integer, Optional AddAll As Boolean = False)

        Dim pSql As String = ""
        Dim myDt As DataTable
        Dim pStation As String
        Dim pStationName As String

        ' The current text is saved before Clear and put back at the end, so refilling keeps the
        ' user's choice as text.
        Dim tmpTrim As String = Trim(Cmb.Text)

        Cmb.Items.Clear()

        If gubun = 0 Then
            If AddAll Then
                Cmb.Items.Add("000 전체")
            End If
            pSql = " SELECT bsb_station, bsb_stationname FROM bsbase WHERE"
            pSql = pSql & " bsb_index = '0' "
        ElseIf gubun = 1 Then
            If AddAll Then
                Cmb.Items.Add("00 전체")
            End If
            pSql = " SELECT bsb_station, bsb_stationname FROM bsbase WHERE"
            pSql = pSql & " bsb_index = '1' "
        End If

        myDt = My_SELECT(myCon, pSql, WSREC.DBDir)

        If myDt.Rows.Count > 0 Then

            For Each R As DataRow In myDt.Rows
                pStation = Trim(R("bsb_station") & "")
                pStationName = Trim(R("bsb_stationname") & "")
                Cmb.Items.Add(pStation & " " & pStationName)
            Next

        End If

        myDt.Dispose()
        myDt = Nothing

        If tmpTrim <> "" Then
            Cmb.Text = tmpTrim
        End If

    End Sub

    ''' <summary>
    ''' Index 0 means all patients and locks the search combo. Index 1 lists stations and index 2
    ''' lists wards, each with an all-entry first.
    ''' </summary>
    Private Sub cmbcondition_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcondition.SelectedIndexChanged

        If cmbcondition.SelectedIndex = 0 Then
            cmbListSearch.Items.Clear()
            cmbListSearch.Items.Add("00 전체")
            cmbListSearch.SelectedIndex = 0
            cmbListSearch.Enabled = False
        ElseIf cmbcondition.SelectedIndex = 1 Then
            cmbListSearch.Enabled = True
            Call ComboSet_Ward1(cmbListSearch, 1, True)

            ' For a user whose Bu is "11", the search combo is preset to that user's own Jinchal
            ' station, or to the all-entry when Jinchal is "00".
            If Trim(mUsrR.Bu) = "11" Then
                If mUsrR.Jinchal = "00" Then
                    cmbListSearch.Text = "00 전체"
                Else
                    cmbListSearch.Text = mUsrR.Jinchal & " " & bsBaseNameSeek("1", mUsrR.Jinchal)
                End If
                If Val(mUsrR.Jinchal) <> "00" Then
                    cmbListSearch.Enabled = False
                End If

            Else
                If cmbListSearch.Items.Count > 0 Then cmbListSearch.SelectedIndex = 0
            End If

        ElseIf cmbcondition.SelectedIndex = 2 Then
            cmbListSearch.Enabled = True
            Call ComboSet_Ward1(cmbListSearch, 0, True)

            If Trim(mUsrR.Bu) = "11" AndAlso mUsrR.Jinchal = "00" Then
                cmbListSearch.Text = "000 전체"
            Else
                If cmbListSearch.Items.Count > 0 Then cmbListSearch.SelectedIndex = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds sprList with patients whose admission and care period cover the search date. An
    ''' empty SearchDate falls back to the write-date picker.
    ''' </summary>
    Private Sub IbwonListLoad(ByVal SearchDate As String)
        Dim i As Integer
        Dim pSql As String
        Dim pRs As DataTable

        Dim pNowDate As String

        Dim tAuto As String
        Dim tChart As String
        Dim tTeymd As String
        Dim tSex As String
        Dim tBirthDay As String
        Dim tAgeText As String
        Dim tAge As String
        Dim tAgeMonth As String
        Dim tJinchal As String
        Dim tIbymd As String
        Dim tIbtime As String
        Dim tSuName As String
        Dim tBscode As String
        Dim tCh_saup As String
        Dim tCh_yuhyung As String

        ' Today's date, not the search date, picks the bed code in the subquery.
        Dim tIdate As String = Format(Date.Now, "yyyyMMdd")

        If SearchDate = "" Then
            pNowDate = Format(dtpWrYmd.Value, "yyyyMMdd")
        Else
            pNowDate = SearchDate
        End If

        Dim tstation As String = ""
        Dim tstationArray As String = ""

        ' Station codes are two characters and ward codes three. Text "12 name" gives "12", which
        ' stationSeek expands into an IN list. Text "101 name" gives "101", which is used
        ' directly.
        If cmbcondition.SelectedIndex = 1 Then
            tstation = Microsoft.VisualBasic.Left(cmbListSearch.Text, 2)
        ElseIf cmbcondition.SelectedIndex = 2 Then
            tstation = Microsoft.VisualBasic.Left(cmbListSearch.Text, 3)
        End If
        ' The all-entries "00" and "000" give Val 0, so tstationArray stays empty and the HAVING
        ' filter is left out.
        If Val(tstation) < 1 Then
            tstation = "00"
        Else
            If Len(tstation) = 2 Then
                tstationArray = stationSeek(tstation)
            ElseIf Len(tstation) = 3 Then
                tstationArray = tstation
            End If
        End If

        With sprList.Sheets(0)
            .RowCount = 0

            pSql = " SELECT it_auto, it_teymd, it_chart, it_sex, it_birthday, it_jinchal, it_ibymd, it_ibtime, it_suname, it_bscode, ch_saup, ch_yuhyung, "
            ' Takes the latest bsh_bscode dated on or before today for the same chart and
            ' admission date.
            pSql = pSql & " (SELECT bsh_bscode FROM bsh WHERE bsh_chart = it_chart AND bsh_ibymd = it_ibymd AND bsh_ymd <= '" & tIdate & "' ORDER BY bsh_ymd DESC LIMIT 1) bscode "
            pSql = pSql & " FROM it, ich "

            pSql = pSql & " WHERE it_auto = ch_itauto "
            pSql = pSql & " AND it_ibymd <= '" & pNowDate & "' "
            pSql = pSql & " AND ch_startymd <= '" & pNowDate & "' "
            ' An empty end date counts as still open. Otherwise the care period must end on or
            ' after the search date.
            pSql = pSql & " AND ( ch_endymd = '' OR ( ch_endymd <> '' AND ch_endymd >= '" & pNowDate & "' )) "
            pSql = pSql & " AND ch_jabo < '1' "

            pSql = pSql & " GROUP BY it_auto, it_chart, it_ibymd "
            If Trim(tstationArray) <> "" Then
                ' Rows are kept when the first three characters of the bed code match a ward in
                ' the list.
                pSql = pSql & " HAVING LEFT(bscode, 3) IN ( " & tstationArray & " ) "
            End If
            pSql = pSql & " ORDER BY bscode ASC, it_chart ASC"

            pRs = My_SELECT(myCon, pSql, WSREC.DBDir)

            If pRs.Rows.Count = 0 Then

            Else

                For Each R As DataRow In pRs.Rows
                    tAuto = R.Item("it_auto")
                    tChart = Trim(R("it_chart") & "")
                    tTeymd = Trim(R("it_teymd") & "") '접수일자
                    tSex = Trim(R("it_sex") & "") '성
                    tBirthDay = Trim(R("it_birthday") & "") '생년월일
                    tAgeText = AgeCalculate(pNowDate, tBirthDay) '나이계산
                    ' AgeCalculate's text holds years in characters 1-3 and months in characters
                    ' 5-6. Only the years reach the sheet.
                    tAge = Val(Microsoft.VisualBasic.Left(tAgeText, 3))
                    tAgeMonth = Val(Mid(tAgeText, 5, 2))
                    tJinchal = Trim(R("it_jinchal") & "") '진료실
                    tIbymd = Trim(R("it_ibymd") & "") '입원일자
                    tIbtime = Trim(R("it_ibtime") & "") '입원시간
                    tSuName = Trim(R("it_suname") & "") '수진자명
                    tBscode = Trim(R("bscode") & "")
                    tCh_saup = Trim(R("ch_saup") & "")
                    tCh_yuhyung = Trim(R("ch_yuhyung") & "")

                    ' i starts at 0 and rises with each appended row, so it always addresses the
                    ' row just added.
                    .RowCount += 1
                    .Cells(i, .Columns("차트번호").Index).Value = tChart '차트번호
                    .Cells(i, .Columns("수진자").Index).Value = tSuName '수진자
                    .Cells(i, .Columns("성").Index).Value = tSex '성
                    .Cells(i, .Columns("나이").Index).Value = tAge '나이
                    .Cells(i, .Columns("병실").Index).Value = Bstrim(tBscode, 1) '병실
                    ' An eight-digit yyyyMMdd value is turned into a number and gets dashes after
                    ' the fourth and sixth digits.
                    .Cells(i, .Columns("입원일자").Index).Value = Format(Val(tIbymd), "0000-00-00") '입원일자
                    .Cells(i, .Columns("유형").Index).Value = tCh_yuhyung
                    .Cells(i, .Columns("진료실").Index).Value = tJinchal '진료실
                    .Cells(i, .Columns("사업자").Index).Value = tCh_saup '입원사업자
                    i += 1
                Next

            End If

        End With

    End Sub

    ''' <summary>
    ''' Clearing for a new record enables both Save and Modify.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Call Clear()
        btnSave.Enabled = True
        btnModify.Enabled = True
    End Sub

    Private Sub btnModify_Click(sender As Object, e As EventArgs) Handles btnModify.Click
        ' While Save is still enabled, the record has not been stored yet. Modify is then refused
        ' unless chkExtension is checked.
        If btnSave.Enabled = True And chkExtension.Checked = False Then
            Msg("처음 저장은 새로저장을 눌러주세요!!", MessageBoxButtons.OK, 1, "")
        Else
            Call Save(1)
        End If
    End Sub

    Private Sub btnSave_Click_1(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Save(0) stores a new record, and btnModify uses Save(1) for an update.
        Call Save(0)
    End Sub


    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim Auto As String = lblAuto.Text

        ' lblAuto holds the key of the loaded record. Empty means nothing has been selected to
        ' delete.
        If Auto = "" Then
            Msg("삭제할 기록지를 선택해 주세요!!", MessageBoxButtons.OK, 1, "")
        Else
            Call DeleteRR(Auto)
        End If
    End Sub

    ''' <summary>
    ''' The context-menu item runs the same check and deletion as the Delete button.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Dim Auto As String = lblAuto.Text
        If Auto = "" Then
            Msg("삭제할 기록지를 선택해 주세요!!", MessageBoxButtons.OK, 1, "")
        Else
            Call DeleteRR(Auto)
        End If
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
