Imports cspModCommon
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread

Partial Public Class frmSTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' The yyyyMMdd day the list was last loaded for; ListLoad sets it and dtiYmd_Leave compares
    ''' against it, so leaving the date picker on the same day does not reload.
    ''' </summary>
    Private ListYmd As String

    Public Sub New(userRecord As cspVarSetup.clsVarSetup.userRecord, EMRSignAuto As String, psyGubun As String, PJinchal As String, Ymd As String, Weibgu As String)
        InitializeComponent()

        CurrentUser = userRecord
        mUsrR = userRecord
        Me.EMRSignAuto = EMRSignAuto
        Me.PJinchal = PJinchal
        ' The caller passes no sign mode, so the module-wide one set by clsPsyTheraphy is used.
        EMRSign = modPsyTheraphy.EMRSIGN
        EMRDocSignAuto = ""
        SelectedPsy = New psyRecord With {.Gubun = psyGubun, .Name = Get_psyName(psyGubun), .EngName = Get_psyEngName(psyGubun)}
        psyR = SelectedPsy

        ' Ymd is a yyyyMMdd string: "20" followed by six digits is formatted as yyyy-MM-dd. An
        ' empty or non-numeric Ymd gives Val 0, which formats as "0000-00-00"; IsDate rejects
        ' that, so the picker falls back to Now.
        Dim sWork As String = Format(Val(Ymd), "0000-00-00")
        dtiYmd.Value = If(IsDate(sWork), CDate(sWork), Now)
        mySet = New MySetting
    End Sub

    ''' <summary>
    ''' FormLoadChk stays False until every combo is filled, so the combos' SelectedIndexChanged
    ''' handler exits early and the list loads once, at the end.
    ''' </summary>
    Private Sub frmSTheraphy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = SelectedPsy.Name
        lnkTitle.Text = SelectedPsy.Name

        ComboLoad()
        ' The passed doctor can only be selected after ComboLoad has filled cmbJinchal for the
        ' picked date.
        If Trim(PJinchal) <> "" Then csCombo.SelectedValue(cmbJinchal, 0) = PJinchal
        ComboSet_Group(cmbGroup, SelectedPsy.Gubun)
        ' "전체" with an empty value is added first, so index 0 means every ward.
        csCombo.ItemsAdd(cmbWard, "전체", "")
        For Each R As DataRow In My_SELECT(myCon, "SELECT bsb_station, bsb_stationname FROM bsbase WHERE bsb_index = '1' ORDER BY bsb_station", WSREC.DBDir).Rows
            csCombo.ItemsAdd(cmbWard, Trim(R("bsb_station") & "") & " " & Trim(R("bsb_stationname") & ""), Trim(R("bsb_station") & ""))
        Next
        cmbWard.SelectedIndex = 0

        SettingLoad()
        ' The conversion runs only when the check returns False, and TableCheckLog_Set follows it,
        ' so later loads skip it once the log is set.
        If Not TableCheckLog_Exists() Then
            Conv_SingleTherapyGubun()
            TableCheckLog_Set()
        End If

        FormLoadChk = True
        ListLoad(True)
    End Sub

    ''' <summary>
    ''' Fills the date-bound combos (doctors and rooms) for the picked date.
    ''' </summary>
    Private Sub ComboLoad()
        Dim myYmd As String = Format(dtiYmd.Value, "yyyyMMdd")
        jinchalLoad(myYmd, cmbJinchal, True)
        ' If the passed doctor is not in the list, or none was passed, the first doctor is
        ' selected.
        If cmbJinchal.SelectedIndex < 0 AndAlso cmbJinchal.Items.Count > 0 Then cmbJinchal.SelectedIndex = 0
        ComboSet_Ward(cmbSil, myYmd)
    End Sub

    ''' <summary>
    ''' Reloads the list of the active tab: patients to treat, or the notes written that day.
    ''' </summary>
    Private Sub ListLoad(ByVal AllClear As Boolean)
        If AllClear Then Clear(True)
        ListYmd = Format(dtiYmd.Value, "yyyyMMdd")

        If tabList.SelectedTab Is tabi작성리스트 Then
            List2Read()
        Else
            ListRead()
        End If
    End Sub

    ''' <summary>
    ''' The doctor picked in cmbJinchal ("" for 전체).
    ''' </summary>
    Private ReadOnly Property JinchalCode As String
        Get
            ' Appending "" turns a Nothing value into "" before Trim.
            Return Trim(csCombo.SelectedValue(cmbJinchal, 0) & "")
        End Get
    End Property

    ''' <summary>
    ''' PSTimes holds comma-separated entries; underscores are dropped and the first eight
    ''' characters are read as start HHmm and end HHmm, so "0930_1030" becomes the two halves "0930"
    ''' and "1030" joined by "~". Empty entries are skipped. Column 0's Tag keeps the record for
    ''' Get_PsR.
    ''' </summary>
    Private Sub addListView(Row As Integer, psR As psySingleRecord, GName As String, PSTimes As String)
        Dim times As New List(Of String)
        For Each t As String In Split(PSTimes, ",")
            t = Replace(t, "_", "")
            If t <> "" Then times.Add(Get_TimeString(Strings.Left(t, 4)) & "~" & Get_TimeString(Mid(t, 5, 4)))
        Next

        With sprList.ActiveSheet
            .Cells(Row, 0).Tag = psR
            .Cells(Row, .Columns("차트번호").Index).Value = psR.Chart
            .Cells(Row, .Columns("수진자명").Index).Value = psR.Suname
            .Cells(Row, .Columns("성").Index).Value = psR.Sex
            .Cells(Row, .Columns("나이").Index).Value = psR.Age
            .Cells(Row, .Columns("유형").Index).Value = psR.Yuhyung
            .Cells(Row, .Columns("병실").Index).Value = Bstrim(psR.bsCode, 0)
            .Cells(Row, .Columns("그룹").Index).Value = GName
            .Cells(Row, .Columns("시행시간").Index).Value = Join(times.ToArray, ", ")
            .Cells(Row, .Columns("입원일자").Index).Value = Dtrim(psR.Ibymd)
        End With
    End Sub

    ''' <summary>
    ''' The buttons are off during the save. Finally turns them back on even when psySave returns
    ''' False and Exit Sub skips the clear and the reload.
    ''' </summary>
    Private Sub PsySuperSave(reSave As Boolean)
        buttonEnabled(False)
        Try
            If Not psySave() Then Exit Sub
            ' 재저장 keeps the patients in the target grid for another session; 저장 empties it.
            Clear(Not reSave)
            ListLoad(False)
        Finally
            buttonEnabled(True)
            btnDelete.Enabled = tabList.SelectedTab Is tabi작성리스트
        End Try
    End Sub

    Private Function Get_PsR(sp As SheetView, Row As Integer) As psySingleRecord
        Return CType(sp.Cells(Row, 0).Tag, psySingleRecord)
    End Function

    ''' <summary>
    ''' The group combo is refilled on entry with FormLoadChk forced False, so the refill does not
    ''' reload the list. The flag's earlier value is then restored.
    ''' </summary>
    Private Sub cmbGroup_Enter(sender As Object, e As EventArgs) Handles cmbGroup.Enter
        Dim loaded As Boolean = FormLoadChk
        FormLoadChk = False
        ComboSet_Group(cmbGroup, SelectedPsy.Gubun)
        FormLoadChk = loaded
    End Sub

    ''' <summary>
    ''' One handler serves all four filter combos; any change reloads the list without clearing it.
    ''' </summary>
    Private Sub cmbGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbGroup.SelectedIndexChanged, cmbJinchal.SelectedIndexChanged, cmbSil.SelectedIndexChanged, cmbWard.SelectedIndexChanged
        If FormLoadChk = False Then Exit Sub
        ListLoad(False)
    End Sub

    Private Sub dtiYmd_Leave(sender As Object, e As EventArgs) Handles dtiYmd.Leave
        ' The check runs on Leave rather than on every value change, and only a changed day
        ' reloads.
        If FormLoadChk = False OrElse Format(dtiYmd.Value, "yyyyMMdd") = ListYmd Then Exit Sub

        ' The doctor and room combos are refilled for the new day while events are muted. NewYmd
        ' is then cleared and the list fully reloaded.
        FormLoadChk = False
        ComboLoad()
        FormLoadChk = True
        NewYmd = ""
        ListLoad(True)
    End Sub
End Class
