' Moves patients from the list sheet (sprList) into the target sheet (sprTarget), deletes target
' rows, searches the list, and saves the session through psySave. Rows picked in sprList go
' through oneInsert into sprTarget, and a shared StringBuilder carries txtContent text through
' those calls. Each target row keeps a psySingleRecord in its column-0 tag, and TargetDelete reads
' it to cancel stored rows and request a certificate. The save handler packs the form fields into
' SaveArgs and checks them before calling psySave, then psyClear and ListLoad. psyTimeCheck and
' wrResistChkbyAuto are Boolean checks against stored schedule and group data.
Imports FarPoint.Win.Spread.Model
Imports Devcomponents.DotNetBar
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing.Font
Imports DevExpress.Utils
Imports System.Text
Imports cspModels
Imports Devcomponents.DotNetBar.Controls
Imports cspModCommon
Imports cspVarSetup.clsVarSetup

Partial Public Class frmGTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Builds a set of chart numbers already in sprTarget, then inserts list rows that are checked
    ''' in column "C", then rows in the current selection. Rows with an empty chart number and any
    ''' chart already seen are skipped, so a row that is both checked and selected is inserted only
    ''' once.
    ''' </summary>
    Private Sub 선택추가_Click(sender As Object, e As EventArgs) Handles 선택추가.Click
        Dim SR As New StringBuilder
        Dim HashKey As New HashSet(Of String)
        Dim SaveKey As String
        Dim LastRow As Integer
        Dim iMod As Integer

        Dim TarSheet = Me.sprList.ActiveSheet
        ' Existing text is kept with a CrLf after it so new content follows it; an empty box
        ' starts SR empty.
        SR.Append(If(txtContent.Text = "", "", txtContent.Text & ControlChars.CrLf))
        PsyMod.WaitControl.Show("추가 중입니다.")
        ' Seeding with every target chart number keeps a patient already in sprTarget from being
        ' added twice.
        For ix As Integer = 0 To sprTarget.ActiveSheet.RowCount - 1
            SaveKey = cspModComSpread.modComSpread.CellX(Me.sprTarget.ActiveSheet, ix, "차트번호").Value ''제외검색키
            HashKey.Add(SaveKey)
        Next
        LastRow = TarSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
        For Ax = 0 To LastRow
            If TarSheet.Cells(Ax, TarSheet.Columns("C").Index).Value = True Then
                If String.IsNullOrEmpty(cspModComSpread.modComSpread.CellX(TarSheet, Ax, "차트번호").Value) = False AndAlso
                    HashKey.Contains(cspModComSpread.modComSpread.CellX(TarSheet, Ax, "차트번호").Value) = False Then
                    oneInsert(Ax, SR, False, sprTarget)
                End If
                ' The key is recorded whether or not it was inserted, so the selection pass below
                ' will not insert the same chart again.
                HashKey.Add(cspModComSpread.modComSpread.CellX(TarSheet, Ax, "차트번호").Value)
            End If
        Next
        ''선택-범위
        If TarSheet.IsBlockSelected Or TarSheet.SelectionCount > 0 Then
            ' iMod is never assigned, so it is 0 and only the first selection range is walked.
            Dim minCell As FarPoint.Win.Spread.Model.CellRange = TarSheet.GetSelection(iMod)
            ' A selection with Row 3 and RowCount 2 visits rows 3 and 4.
            For Ax As Integer = minCell.Row To minCell.Row + minCell.RowCount - 1
                If String.IsNullOrEmpty(cspModComSpread.modComSpread.CellX(TarSheet, Ax, "차트번호").Value) = False AndAlso
                    HashKey.Contains(cspModComSpread.modComSpread.CellX(TarSheet, Ax, "차트번호").Value) = False Then
                    oneInsert(Ax, SR, False, sprTarget)
                End If
                HashKey.Add(cspModComSpread.modComSpread.CellX(TarSheet, Ax, "차트번호").Value)
            Next
        End If
        PsyMod.WaitControl.Hide()
        ' Trailing CR and LF are trimmed so the box does not end in a blank line.
        txtContent.Text = SR.ToString()?.TrimEnd(ControlChars.Cr, ControlChars.Lf)
        TarSheet = Nothing
    End Sub

    ''' <summary>
    ''' Opens chart history for the active list row only when its column-0 tag is a
    ''' patientGroupRecord; otherwise it does nothing.
    ''' </summary>
    Private Sub 과거력보기_Click(sender As Object, e As EventArgs) Handles 과거력보기.Click
        Dim TarSheet = Me.sprList.ActiveSheet
        Dim pgR As New patientGroupRecord
        If TypeOf TarSheet.Cells(TarSheet.ActiveRowIndex, 0).Tag Is patientGroupRecord Then
            pgR = TarSheet.Cells(TarSheet.ActiveRowIndex, 0).Tag
        Else
            Exit Sub
        End If
        ChartHistoryShow(psyGubun, Get_ProgName(False), Get_ProgName(True), pgR.Chart, pgR.Suname, pgR.Sex, CType(pgR.Age, String), pgR.Ibymd, pgR.bsCode, gUsrR, EMRSignAuto, EMRDocSignAuto)
        TarSheet = Nothing
    End Sub

    ''' <summary>
    ''' Shared by both delete buttons; sender.Name picks the branch.
    ''' </summary>
    Private Sub 전체삭제_Click(sender As Object, e As EventArgs) Handles 전체삭제.Click, 선택삭제.Click
        Dim TarSheet As SheetView

        ' When Setup240 is "Y" a signature is required first. EMRSIGN 1 asks EMRSignRequest using
        ' the form's date, EMRSIGN 2 needs a nonzero EMRSignAuto, and any other value skips the
        ' check.
        If UCase(WSREC.Setup240) = "Y" Then
            Select Case EMRSIGN
                Case 1
                    Dim iYmd As String = Format(dtpYmd.Value, "yyyyMMdd")
                    If Not EMRSignRequest(gUsrR, Nothing, Get_ProgName(False), iYmd, PJINCHAL, EMRSignAuto, EMRDocSignAuto) Then
                        Msg("사인을 하셔야 삭제 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                        Exit Sub
                    End If
                Case 2
                    If Val(EMRSignAuto) = 0 Then
                        Msg("사인을 하셔야 삭제 할 수 있습니다.!!", MessageBoxButtons.OK, 1, "")
                        Exit Sub
                    End If
            End Select
        End If
        TarSheet = sprTarget.Sheets(0)
        Select Case sender.Name
            Case 전체삭제.Name
                If Msg("대상환자 정보를 모두 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Exit Sub
                ' An explicit Row and MsgShow False mean no prompts, and TargetDelete leaves the
                ' row in place; all rows are cleared together afterwards.
                For ix As Integer = 0 To TarSheet.RowCount - 1
                    TargetDelete(ix, False)
                Next
                TarSheet.RowCount = 0
            Case 선택삭제.Name
                Dim RowList As List(Of Integer) = cspModComSpread.modComSpread.GetSelectionRowList(TarSheet)
                For ix As Integer = 0 To RowList.Count - 1
                    TargetDelete(RowList(ix), False)
                Next
                ' Removing from the end of RowList backward keeps earlier indices valid when the
                ' list is ascending: with rows 2 and 5, removing 2 first would shift 5 to 4.
                For ix As Integer = RowList.Count - 1 To 0 Step -1
                    TarSheet.Rows(RowList(ix)).Remove()
                Next
        End Select
    End Sub

    Private Sub sprTarget_KeyDown(sender As Object, e As KeyEventArgs) Handles sprTarget.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                ' Delete on an empty sheet does nothing.
                If sprTarget.Sheets(0).RowCount = 0 Then Exit Select
                ' Default arguments act on the active row, show prompts, and remove the row.
                TargetDelete()
        End Select
    End Sub

    ''' <summary>
    ''' Row -1 means the active row and sets iMod, so the row is removed at the end; with an
    ''' explicit Row the caller removes it. onlyCert True skips the prompts and database updates and
    ''' runs only the certificate step.
    ''' </summary>
    Private Sub TargetDelete(Optional Row As Integer = -1, Optional MsgShow As Boolean = True, Optional onlyCert As Boolean = False)
        Dim sSc As String
        Dim TarSheet = sprTarget.Sheets(0)
        Dim iMod As Boolean = IIf(Row = -1, True, False)
        Dim psySingleR As New psySingleRecord
        If TarSheet.RowCount = 0 Then Exit Sub
        If Row = -1 Then
            Row = TarSheet.ActiveRowIndex
        End If
        If TypeOf TarSheet.Cells(Row, 0).Tag Is psySingleRecord Then
            psySingleR = TarSheet.Cells(Row, 0).Tag
        End If
        If onlyCert = False Then
            ' A row whose column "C" has a cell type and whose column 0 is an ImageCellType is
            ' treated as already saved and needs a Yes to go on.
            If (TarSheet.Cells(Row, TarSheet.Columns("C").Index).CellType IsNot Nothing AndAlso
            TypeOf TarSheet.Cells(Row, 0).CellType Is ImageCellType) AndAlso
            MsgShow = True AndAlso
            Msg("저장된 환자입니다.!!" & ControlChars.CrLf & "그래도 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Exit Sub
            ' A second confirmation is asked when the 내용 column holds text.
            If Trim(TarSheet.Cells(Row, TarSheet.Columns("내용").Index).Value) <> "" AndAlso MsgShow = True AndAlso
                    Msg("기록이 입력되어 있습니다.!!" & ControlChars.CrLf & "그래도 삭제하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Exit Sub

            ' Stored rows are soft-cancelled by setting ps_cancel with time, user and sign; the
            ' row stays in psysingletherapy.
            If psySingleR.Auto > 0 Then
                sSc = " UPDATE psysingletherapy SET "
                sSc &= " ps_cancel = '1', "
                sSc &= " ps_cadate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                sSc &= " ps_canceluser = '" & gUsrR.ID & "', "
                sSc &= " ps_dcsign = '" & EMRSignAuto & "', "
                sSc &= " ps_dccert = '' "
                sSc &= " WHERE ps_auto = " & psySingleR.Auto & " "
                My_EXECUTE(myCon, sSc, WSREC.DBDir)

                ' The linked ns row, whose key comes from Etc1, is marked only when Setup153 is
                ' "Y", Etc1 is nonzero and Setup192 does not start with "Y"; ns_dc <> '1' leaves a
                ' row that is already marked unchanged.
                If UCase(WSREC.Setup153) = "Y" And Not Val(psySingleR.Etc1) = 0 And Not UCase(Strings.Left(WSREC.Setup192, 1)) = "Y" Then
                    sSc = " UPDATE ns SET "
                    sSc &= " ns_dc = '1', "
                    sSc &= " ns_dcuser = '" & gUsrR.ID & "', "
                    sSc &= " ns_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), "
                    sSc &= " ns_dcsign = '" & EMRSignAuto & "', "
                    sSc &= " ns_dccert = '' "
                    sSc &= " WHERE ns_auto = " & Val(psySingleR.Etc1) & " "
                    sSc &= " AND ns_dc <> '1' "
                    My_EXECUTE(myCon, sSc, WSREC.DBDir)
                End If
                If psySingleR.jyAuto > 0 Then jyDelete(psySingleR.Saup, psySingleR.Chart, psySingleR.Ymd, psySingleR.jyAuto, pgR.Gubun, gUsrR, EMRSignAuto)
            End If
        End If
        ' The certificate request runs even when onlyCert is True or Auto is 0, and UpdateCert
        ' follows only on success.
        If clsCert.RequestE(gUsrR, SaveLogKind.PsyTheraphy, ReqKind, New Cert.RequestKey(CLng(psySingleR.Auto)), Nothing, Nothing) Then
            UpdateCert(CLng(psySingleR.Auto))
        End If
        If iMod And onlyCert = False Then TarSheet.Rows(Row).Remove()
        TarSheet = Nothing
    End Sub

    ''' <summary>
    ''' Unlike the list version, history opens even when the tag is not a psySingleRecord, using the
    ''' fields of a new record.
    ''' </summary>
    Private Sub 과거력보기Tar_Click(sender As Object, e As EventArgs) Handles 과거력보기Tar.Click
        Dim TarSheet = sprTarget.Sheets(0)
        Dim psySR As New psySingleRecord
        If TypeOf TarSheet.Cells(TarSheet.ActiveRowIndex, 0).Tag Is psySingleRecord Then
            psySR = TarSheet.Cells(TarSheet.ActiveRowIndex, 0).Tag
        End If
        ChartHistoryShow(psyGubun, Get_ProgName(False), Get_ProgName(True), psySR.Chart, psySR.Suname, psySR.Sex, psySR.Age, psySR.Ibymd, psySR.bsCode, gUsrR, EMRSignAuto, EMRDocSignAuto)
        TarSheet = Nothing
    End Sub

    Private Sub txtSeek_Enter(sender As Object, e As EventArgs) Handles txtSeek.Enter
        ' Switches to Hangul input on focus so name searches can be typed directly.
        txtSeek.ImeMode = ImeMode.Hangul
    End Sub

    Private Sub txtSeek_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSeek.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Dim SeekValue As String = Trim(txtSeek.Text)
                Dim TarSheet = sprList.ActiveSheet
                Dim colidx As Integer
                ' Numeric input is taken as a chart number and padded to eight digits, so "123"
                ' becomes "00000123" in 차트번호; any other input searches 환자성명.
                If IsNumeric(SeekValue) Then
                    SeekValue = Format(Val(SeekValue), "00000000")
                    colidx = TarSheet.Columns("차트번호").Index
                Else
                    colidx = TarSheet.Columns("환자성명").Index
                End If
                SearchProc(sprList, sprList.ActiveSheetIndex, SeekValue, colidx)
                TarSheet = Nothing
                ' The box is cleared after every search, whether or not a row matched.
                txtSeek.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Matches case-insensitively with Like and "*" on both sides, so characters such as ?, # and [
    ''' in the search value act as patterns. The first match from the top becomes the active cell,
    ''' its whole row is selected and scrolled to the top, and the search stops there; with no match
    ''' nothing changes.
    ''' </summary>
    Private Sub SearchProc(Spread As FarPoint.Win.Spread.FpSpread, Sheetidx As Integer, SearchValue As String, Col As Integer)
        Dim TarSheet = Spread.Sheets(Sheetidx)
        For ix As Integer = 0 To TarSheet.RowCount - 1
            If UCase(Trim(TarSheet.Cells(ix, Col).Value)) Like "*" & UCase(Trim(SearchValue)) & "*" Then
                TarSheet.SetActiveCell(ix, TarSheet.ActiveColumnIndex)
                TarSheet.AddSelection(ix, 0, 1, TarSheet.ColumnCount)
                Spread.SetViewportTopRow(0, ix)
                Exit Sub
            End If
        Next
        TarSheet = Nothing
    End Sub

    Private Sub btnsubCode_Click(sender As Object, e As EventArgs) Handles btnsubCode.Click
        ' Loads the class from the named DLL by reflection and calls it late-bound.
        DllReflection("cspDaysOrder.dll", "clsDaysOrder").BatchBase("B", gUsrR, "개인정신치료")
    End Sub

    Private Sub btnSubGroup_Click(sender As Object, e As EventArgs) Handles btnSubGroup.Click
        DllReflection("cspWonmu.dll", "clsWonmu").PatientGroup(gUsrR, psyGubun, Get_ProgName(False))
    End Sub

    Private Sub btnPatientSearch_Click(sender As Object, e As EventArgs) Handles btnPatientSearch.Click
        ' Opens chart history with empty patient fields.
        ChartHistoryShow(psyGubun, Get_ProgName(False), Get_ProgName(True), "", "", "", "", "", "", gUsrR, EMRSignAuto, EMRDocSignAuto)
    End Sub

    Private Sub SetEnableControls(enabled As Boolean)
        btnTempSave.Enabled = enabled
        btnSave.Enabled = enabled
    End Sub

    ''' <summary>
    ''' Serves both save buttons; sender.Tag is passed to psySave as the mode. The buttons stay
    ''' disabled while it runs and are re-enabled on every exit path.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnTempSave.Click, btnSave.Click
        Dim temp As String
        Dim SJIdx As Integer
        Dim SaveArgs As frmGTheraphy.SaveArgs
        Me.SetEnableControls(False)
        With CType(sender, Control)
            ' Jinchal is the first two characters of the combo text; GroupChk is 0 when optGroup1
            ' is checked and 1 otherwise; Host passes through SqlStr.
            SaveArgs = New frmGTheraphy.SaveArgs With {
            .Jinchal = Strings.Left(cmbJinchal.Text, 2),
            .GroupChk = (If(optGroup1.Checked = False, 1, 0)),
            .Group = cmbGroup.Text,
            .Place = txtPlace.Text,
            .Host = SqlStr(Trim(txtHost.Text), 0),
            .Program = txtProgram.Text,
            .Theme = txtTheme.Text,
            .Content = txtContent.Text,
                .chk전문치료여부 = If(chk전문치료여부.Checked = True, 1, 0)}
            If Trim(SaveArgs.Jinchal) = "" Then
                Msg("정신과 전문의를 선택하세요.!!", MessageBoxButtons.OK, 1, "")
                SetEnableControls(True)
                Exit Sub
            End If
            If Trim(SaveArgs.Host) = "" Then
                Msg("진행자를 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                SetEnableControls(True)
                Exit Sub
            End If
            PsyMod.WaitControl.Show("저장 중입니다.")
            temp = sender.Tag
            SJIdx = 0
            ' On success the form is cleared and the list reloaded; on failure the input stays for
            ' another try.
            If psySave(temp, SJIdx, SaveArgs) Then
                psyClear()
                ListLoad()
            End If
            PsyMod.WaitControl.Hide()
            SetEnableControls(True)
        End With
    End Sub

    ''' <summary>
    ''' Splits at the first "/" only, so "A / B/C" gives "A" and "B/C"; without a "/" both outputs
    ''' become empty.
    ''' </summary>
    Private Sub Get_Data(DataValue As String, ByRef Ret1 As String, Optional ByRef Ret2 As String = Nothing)
        Dim DTV() As String
        DTV = Split(DataValue, "/", 2)
        If DTV.Length = 2 Then
            Ret1 = Trim(DTV(0))
            Ret2 = Trim(DTV(1))
        Else
            Ret1 = ""
            Ret2 = ""
        End If
    End Sub

    ''' <summary>
    ''' Checks each target row up to the last data row for overlaps with OverlabExists_Therapy and
    ''' OverlabExists_Muli. It returns False at the first overlap and True when none is found.
    ''' </summary>
    Private Function psyTimeCheck() As Boolean
        Dim TarSheet = sprTarget.Sheets(0)
        Dim saup As String
        Dim chart As String
        Dim suname As String
        Dim Ymd As String
        Dim sTime As String
        Dim eTime As String
        For ix As Integer = 0 To TarSheet.GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            saup = Trim(TarSheet.Cells(ix, TarSheet.Columns("사업").Index).Value)
            chart = Trim(TarSheet.Cells(ix, TarSheet.Columns("차트번호").Index).Value)
            suname = Trim(TarSheet.Cells(ix, TarSheet.Columns("수진자명").Index).Value)
            ' The date and times come from the form pickers, so they are the same for every row.
            Ymd = Format(dtpYmd.Value, "yyyyMMdd")
            sTime = Format(dtpStime.Value, "HHmm")
            eTime = Format(dtpEtime.Value, "HHmm")
            If OverlabExists_Therapy(saup, chart, suname, "1", Ymd, sTime, eTime, 0, False) Then Return False
            If OverlabExists_Muli(saup, chart, suname, "1", Ymd, sTime, eTime) Then Return False
        Next
        TarSheet = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Reads pg_ymd for the given pg_auto with a bound parameter and returns True only when a
    ''' non-empty stored date differs from wrYmd. No row or an empty date gives False.
    ''' </summary>
    Private Function wrResistChkbyAuto([Auto] As Double, wrYmd As String) As Boolean
        Dim sSql As String = " SELECT pg_ymd FROM psygrouptherapy WHERE pg_auto = @Auto"
        Dim prevWrYmd As String = DpQueryFirst(Of String)(myCon, sSql, New With {[Auto]}, "cs2002")
        If Not prevWrYmd = "" Then
            If Not prevWrYmd = wrYmd Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
End Class
