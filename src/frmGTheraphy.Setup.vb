Imports cspModCommon
Imports cspVarSetup.clsVarSetup
Imports FarPoint.Win.Spread

Partial Public Class frmGTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    Public Sub New(tUser As userRecord, tEMRSignAuto As String, tEMRDocSignAuto As String)
        InitializeComponent()
        gUsrR = tUser
        EMRSignAuto = tEMRSignAuto
        EMRDocSignAuto = tEMRDocSignAuto
        PsyMod = New PsyModule(Me)
    End Sub

    Friend Sub firstSetting()
        Me.Text = Get_ProgName(False) & " 기록지"
        PnlTitle.Text = Me.Text
        dtpYmd.Value = Now : dtpStime.Value = Now : dtpEtime.Value = Now

        sortComboSet(cmbSort)
        groupComboSet(cmbSGroup, psyGubun)
        wardComboSet(cmbSWard, Format(dtpYmd.Value, "yyyyMMdd"))
        ' 진료실(station) 2-character codes; stationSeek expands the chosen one into its wards.
        csCombo.ItemsAdd(cmbWard, "00 전체", "")
        For Each r As DataRow In My_SELECT(myCon, " SELECT bsb_station, bsb_stationname FROM bsbase WHERE bsb_index = '1' ORDER BY bsb_station ", WSREC.DBDir).Rows
            csCombo.ItemsAdd(cmbWard, Trim(r("bsb_station") & "") & " " & Trim(r("bsb_stationname") & ""), Trim(r("bsb_station") & ""))
        Next
        cmbWard.SelectedIndex = 0
        cmbPList.Items.AddRange(New Object() {"전체", "작성", "미작성"})
        cmbPList.SelectedIndex = 0

        optGroup1.Checked = True
        ComboSet()
        SetColumnSettings()
        psyClear()

        FormLoadChk = True
        ListLoad()
    End Sub

    Private Function Get_ProgName(EngName As Boolean) As String
        Return If(EngName, Get_psyEngName(psyGubun), Get_psyName(psyGubun))
    End Function

    ''' <summary>
    ''' The history tab pages through past sessions; the list tab shows every eligible patient, or
    ''' with 작성구분 only the written (1) or unwritten (2) ones.
    ''' </summary>
    Private Sub ListLoad()
        If tabList.SelectedTabIndex = 1 Then
            DisplayHistory(0)
            Exit Sub
        End If
        Dim sWard As String = Trim(cmbSWard.SelectedValue & "")
        Dim sGroup As String = Trim(cmbSGroup.SelectedValue & "")
        If cmbPList.SelectedIndex > 0 Then
            groupListWrite(cmbPList.SelectedIndex = 1, sWard, sGroup, eColumn)
        Else
            groupList(sWard, sGroup, eColumn)
        End If
    End Sub

    Private Sub psyClear()
        psyGroupRecordClear(pgR)
        SelectedPgAuto = 0
        psyEdit = False
        sprTarget.Sheets(0).RowCount = 0
        txtHost.Text = "" : txtProgram.Text = ""
        txtTheme.Text = "" : txtPlace.Text = "" : txtContent.Text = ""
        chk전문치료여부.Checked = False
        cmbGroup.Text = "전체"
        SingleContentClear()
    End Sub

    ''' <summary>
    ''' Refills the header combos that depend on the session date: the doctors, and the groups or
    ''' wards chosen by the 그룹/병동 check.
    ''' </summary>
    Private Sub ComboSet()
        Dim ymd As String = Format(dtpYmd.Value, "yyyyMMdd")
        jinchalLoad(ymd, cmbJinchal)
        If OptGroup2.Checked Then
            ComboSet_Ward(cmbGroup, ymd)
        Else
            ComboSet_Group(cmbGroup, psyGubun)
        End If
    End Sub

    Private Sub SingleContentClear()
        txtChart.Text = "" : txtSuname.Text = "" : txtSexAge.Text = "" : txtSContent.Text = ""
        pnlChart.Tag = Nothing
    End Sub

    Private Sub optGroup1_CheckedChanged(sender As Object, e As EventArgs) Handles optGroup1.CheckedChanged, OptGroup2.CheckedChanged
        If FormLoadChk = False OrElse sender.Checked = False Then Exit Sub
        ' Both fillers put the old text back, so a group code must not survive a switch to ward.
        cmbGroup.Text = ""
        ComboSet()
    End Sub

    Private Sub cmbSGroup_Enter(sender As Object, e As EventArgs) Handles cmbSGroup.Enter
        If FormLoadChk = False Then Exit Sub
        ' Groups may have been added through 입원환자그룹등록; the refill keeps the chosen one and
        ' does not reload the list.
        Dim sGroup As Object = cmbSGroup.SelectedValue
        FormLoadChk = False
        groupComboSet(cmbSGroup, psyGubun)
        If sGroup IsNot Nothing Then cmbSGroup.SelectedValue = sGroup
        FormLoadChk = True
    End Sub

    Private Sub dtpYmd_Leave(sender As Object, e As EventArgs) Handles dtpYmd.Leave
        ' dtpStime always carries the date the combos and list were last loaded for.
        If FormLoadChk = False OrElse dtpYmd.Value.Date = dtpStime.Value.Date Then Exit Sub
        dtpStime.Value = dtpYmd.Value.Date + dtpStime.Value.TimeOfDay
        dtpEtime.Value = dtpYmd.Value.Date + dtpEtime.Value.TimeOfDay
        FormLoadChk = False
        ComboSet()
        wardComboSet(cmbSWard, Format(dtpYmd.Value, "yyyyMMdd"))
        FormLoadChk = True
        ListLoad()
    End Sub

    Private Sub sprHis_TopChange(sender As Object, e As TopChangeEventArgs) Handles sprHis.TopChange
        Dim sv As SheetView = sprHis.Sheets(0)
        ' A page shorter than 500 rows was the last one.
        If FormLoadChk = False OrElse e.NewTop < e.OldTop OrElse sv.RowCount = 0 OrElse sv.RowCount Mod 500 <> 0 Then Exit Sub
        If sprHis.GetViewportBottomRow(0) >= sv.RowCount - 1 Then DisplayHistory(sv.RowCount)
    End Sub

End Class
