' Defines a record layout and the form's side of a listener link. Clicking btnAllConf registers
' the form with the shared RestRaintLink instance and then passes control to a clsPsyTheraphy
' object, which is created on first use. LoadData is the callback: it fills the patient text boxes
' and selects the matching rows in sprList and sprHistory. The cls field is shared by the button
' handler and the close handler. Two menu handlers copy a picker's time into the active record
' row, and a check box saves its setting at once.
Partial Public Class frmRestraint
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements cspModCommon.IRestraintListener

    ''' <summary>
    ''' The ef and release fields run in parallel: each has a date, time, indicator, performer and
    ''' two participants, and every signature is held twice, as a byte array and as a string.
    ''' </summary>
    Public Structure RestraintRecord
        Dim Auto As Integer
        Dim Chart As String
        Dim SuName As String
        Dim Yuhyung As String
        Dim Jinchal As String
        Dim Sex As String
        Dim Age As String
        Dim weibgu As String
        Dim Ibymd As String
        Dim Ymd As String
        Dim Time As String
        Dim efYmd As String
        Dim efTime As String
        Dim efindicator As String
        Dim efiSignByte() As Byte
        Dim efiSign As String
        Dim efperformer As String
        Dim efpSign As String
        Dim efpSignByte() As Byte
        Dim efparticipant1 As String
        Dim efparticipant2 As String
        Dim releaseYmd As String
        Dim releaseTime As String
        Dim rlindicator As String
        Dim rliSignByte() As Byte
        Dim rliSign As String
        Dim rlperformer As String
        Dim rlpSignByte() As Byte
        Dim rlpSign As String
        Dim rlparticipant1 As String
        Dim rlparticipant2 As String
        Dim Extension As Integer
        Dim Diagnosis As String
        Dim RRfield1 As String
        Dim RRfield2 As String
        Dim RRfield3 As String
        Dim RRfield4 As String
        Dim RRfield5 As String
        Dim RRfield6 As String
        Dim RRfield7 As String
        Dim RRfield8 As String
        Dim RRfield9 As String
        Dim RRfield10 As String
        Dim RRfield11 As String
        Dim RRfield12 As String
        Dim RRfield13 As String
        Dim RRfield14 As String
        Dim RRfield15 As String
        Dim RRfield16 As String
        Dim RRfield17 As String
        Dim RRetc1 As String
        Dim RRetc2 As String
        Dim RRetc3 As String
        Dim RRetc4 As String
        Dim RRetc5 As String
        Dim RRMAuto As Integer
        Dim RRMwrYmd As String
        Dim RRMwrTime As String
        Dim RRMSayu As String
        Dim RRMWriter As String
        Dim RRMWriterByte() As Byte
        Dim RRMWriterSign As String
    End Structure

    Private Sub btnAllConf_Click(sender As Object, e As EventArgs) Handles btnAllConf.Click
        ' cls is created once here and reused on later clicks.
        If cls Is Nothing Then
            cls = New clsPsyTheraphy
        End If

        ' Registration comes before AllConfClick, so the form is already a listener when that call
        ' runs; UnregisterListener is the matching removal.
        cspModCommon.RestRaintLink.Instance.AddListener(Me)

        cls.AllConfClick(1, Me, mUsrR)
    End Sub

    Public Sub LoadData(Chart As String, SuName As String, Gender As String, Age As String, Yuhyung As String, Jinchal As String, iBymd As String, BsCode As String, auto As Integer) Implements cspModCommon.IRestraintListener.LoadData
        Dim mr As Integer = 0

        ' The ninth element is auto as text; reading it back below leaves the value unchanged,
        ' e.g. 42 becomes "42" and then 42 again.
        Dim chkStr() As String = {Chart, SuName, Gender, Age, Yuhyung, Jinchal, iBymd, BsCode, CStr(auto)}
        txtChart.Text = Chart
        txtSuname.Text = SuName
        txtSex.Text = Gender
        txtAge.Text = Age
        txtyuhyung.Text = Yuhyung
        txtjinchal.Text = Jinchal
        txtibymd.Text = iBymd
        txtbscode.Text = BsCode
        lblAuto.Text = CStr(auto)

        auto = chkStr(8)
        ' A zero auto skips sprListChoice(True, ...), but the chart lookup and the history load
        ' below still run.
        If auto <> 0 Then
            Call sprListChoice(True, chkStr)
        End If

        Dim swFind As Boolean
        With sprList.Sheets(0)
            For mr = 0 To .RowCount - 1
                ' The first row whose "차트번호" cell equals txtChart.Text becomes active, is loaded
                ' through sprListChoice(False, Nothing) and enables btnModify.
                If .Cells(mr, .Columns("차트번호").Index).Value = txtChart.Text Then
                    .SetActiveCell(mr, 0)
                    sprListChoice(False, Nothing)
                    sprList.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Center, FarPoint.Win.Spread.HorizontalPosition.Center)
                    swFind = True
                    btnModify.Enabled = True
                    Exit For
                End If
            Next mr

            ' With no matching chart, editing is turned off and the active cell returns to the
            ' first cell.
            If Not swFind Then
                btnModify.Enabled = False
                .SetActiveCell(0, 0)
            End If
        End With

        ' History is loaded before the loop, so the loop can find and centre the row whose "auto"
        ' cell equals auto.
        Call HisToryChoice(CStr(auto), False)

        With sprHistory.Sheets(0)
            For mr = 0 To .RowCount - 1
                If .Cells(mr, .Columns("auto").Index).Value = auto Then
                    .SetActiveCell(mr, 0)
                    sprHistory.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Center, FarPoint.Win.Spread.HorizontalPosition.Center)
                    Exit For
                End If
            Next mr
        End With

        lblAuto.Text = CStr(auto)

    End Sub

    Private Sub frmRestraint_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' When cls is still Nothing, closing skips frmRestraintListClose.
        If cls IsNot Nothing Then
            cls.frmRestraintListClose()
        End If
    End Sub

    Private Sub mnuSymdInput_Click(sender As Object, e As EventArgs) Handles mnuSymdInput.Click
        Dim Ymd As String
        Dim SheetX As FarPoint.Win.Spread.SheetView
        Dim R As Integer

        ' Midnight formats as "00:00" and counts as an unset picker, so a time of exactly 00:00 is
        ' never written and the prompt is shown instead.
        Ymd = Format(dtpEfTime.Value, "HH:mm")

        If Ymd <> "00:00" Then
            SheetX = sprRecord.ActiveSheet
            R = SheetX.ActiveRowIndex
            cspModComSpread.modComSpread.CellX(SheetX, R, "시간").Text = Ymd
            Exit Sub
        End If

        Call cspModCommon.modCommon.Msg("격리강박기록지의 입력시간을 넣어주세요!!", MessageBoxButtons.OK, 1, "")
    End Sub

    Private Sub mnuEymdInput_Click(sender As Object, e As EventArgs) Handles mnuEymdInput.Click
        Dim Ymd As String
        Dim SheetX As FarPoint.Win.Spread.SheetView
        Dim R As Integer

        Ymd = Format(dtpRlTime.Value, "HH:mm")

        If Ymd <> "00:00" Then
            SheetX = sprRecord.ActiveSheet
            R = SheetX.ActiveRowIndex
            ' This writes to the same "시간" cell of the active sprRecord row as mnuSymdInput_Click;
            ' only the source picker differs.
            cspModComSpread.modComSpread.CellX(SheetX, R, "시간").Text = Ymd
            Exit Sub
        End If

        Call cspModCommon.modCommon.Msg("격리강박기록지의 해제시간을 넣어주세요!!", MessageBoxButtons.OK, 1, "")
    End Sub

    Private Sub chkSugaBool_CheckedChanged(sender As Object, e As EventArgs) Handles chkSugaBool.CheckedChanged
        mySet.SugaAdd = chkSugaBool.Checked
        ' The setting is saved on every toggle, so it persists without a separate save step.
        mySet.Save()
    End Sub

    Private Sub UnregisterListener()
        cspModCommon.RestRaintLink.Instance.RemoveListener(Me)
    End Sub
End Class
