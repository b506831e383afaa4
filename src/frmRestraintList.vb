Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

''' <summary>
''' The restraint records written between dtpSYmd and dtpEYmd. A double-clicked record is handed to
''' MainFormRef (or to every listener of RestRaintLink). From the restraint form (gubun 1) the
''' checked records can also be released together.
''' </summary>
Public Class frmRestraintList
    ''' <summary>
    ''' The caller sets gubun before showing the form, since Load reads it. Only the value 1 shows
    ''' the release button.
    ''' </summary>
    Public gubun As Integer
    Public mUsrR As cspVarSetup.clsVarSetup.userRecord
    ''' <summary>
    ''' When this is Nothing, a double-clicked record goes to RestRaintLink.Instance instead.
    ''' </summary>
    Public MainFormRef As IRestraintListener

    Private Sub frmRestraintList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnRelease.Visible = (gubun = 1)
        Call ListLoad()
    End Sub

    Private Sub ListLoad()
        ' Cancelled records (rr_dc = '1') are left out, and the newest appear first. The range
        ' bounds are yyyyMMdd strings, so string comparison follows date order and both end days
        ' are included.
        Dim sql As String = " SELECT rr_auto, rr_ymd, rr_time, rr_chart, rr_suname, rr_sex, rr_age, rr_yuhyung, rr_jinchal, rr_ibymd, rr_etc1, " &
                            " rr_efymd, rr_eftime, rr_releaseymd, rr_releasetime, rr_extension FROM restraint " &
                            " WHERE rr_ymd >= @Symd AND rr_ymd <= @Eymd AND rr_dc <> '1' ORDER BY rr_ymd DESC, rr_time DESC "
        Dim rows = DpQuery(Of Object)(myCon, sql, New With {.Symd = Format(dtpSYmd.Value, "yyyyMMdd"), .Eymd = Format(dtpEYmd.Value, "yyyyMMdd")}, WSREC.DBDir)
        Dim sv = sprList.Sheets(0)
        ' Setting RowCount to the result count replaces any earlier rows, and each row's check box
        ' is reset to False.
        sv.RowCount = rows.Count
        For i As Integer = 0 To rows.Count - 1
            Dim d = CType(rows(i), IDictionary(Of String, Object))
            CellX(sv, i, "C").Value = False
            ' Only the first four characters of rr_time are kept, so "0930" becomes Val 930 and
            ' then "09:30".
            CellX(sv, i, "작성일자").Value = Format(Val(d("rr_ymd") & ""), "0000-00-00") & " " & Format(Val(Strings.Left(d("rr_time") & "", 4)), "00:00")
            CellX(sv, i, "차트번호").Value = d("rr_chart") & ""
            CellX(sv, i, "수진자").Value = d("rr_suname") & ""
            CellX(sv, i, "성").Value = d("rr_sex") & ""
            CellX(sv, i, "나이").Value = d("rr_age") & ""
            CellX(sv, i, "병실").Value = d("rr_etc1") & ""
            CellX(sv, i, "시행일시").Value = Format(Val(d("rr_efymd") & ""), "0000-00-00") & " " & Format(Val(d("rr_eftime") & ""), "00:00")
            ' An empty release day leaves this cell blank, and btnRelease_Click relies on that
            ' blank to find records that are not yet released.
            CellX(sv, i, "해제일시").Value = If(d("rr_releaseymd") & "" = "", "", Format(Val(d("rr_releaseymd") & ""), "0000-00-00") & " " & Format(Val(d("rr_releasetime") & ""), "00:00"))
            CellX(sv, i, "연장").Value = If(d("rr_extension") & "" = "1", "연장", "")
            CellX(sv, i, "유형").Value = d("rr_yuhyung") & ""
            CellX(sv, i, "진료실").Value = d("rr_jinchal") & ""
            CellX(sv, i, "입원일자").Value = d("rr_ibymd") & ""
            ' The key is kept as text. The double-click handler turns it back into a number with
            ' CInt(Val()).
            CellX(sv, i, "auto").Value = CStr(d("rr_auto"))
        Next
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Call ListLoad()
    End Sub

    Private Sub sprList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellClick
        Dim sv = sprList.Sheets(0)
        ' A click on the header of column C checks every row, or unchecks them all when all are checked.
        If e.ColumnHeader AndAlso e.Column = sv.Columns("C").Index Then
            ' An empty sheet starts allOn as False, but both loops are then skipped, so nothing
            ' changes.
            Dim allOn As Boolean = sv.RowCount > 0
            For r As Integer = 0 To sv.RowCount - 1
                ' A cell that is unchecked or has no value counts as not on, so the next loop
                ' checks every row.
                If CellX(sv, r, "C").Value <> True Then allOn = False
            Next
            For r As Integer = 0 To sv.RowCount - 1
                CellX(sv, r, "C").Value = Not allOn
            Next
        End If
    End Sub

    Private Sub sprList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellDoubleClick
        ' Header clicks and negative row indexes are ignored.
        If e.ColumnHeader OrElse e.Row < 0 Then Exit Sub
        Dim sv = sprList.Sheets(0)
        ' Reads the displayed text of a column on the clicked row by its tag, so the listener gets
        ' the formatted strings shown in the sheet.
        Dim v = Function(tag As String) CellX(sv, e.Row, tag).Text
        If MainFormRef IsNot Nothing Then
            MainFormRef.LoadData(v("차트번호"), v("수진자"), v("성"), v("나이"), v("유형"), v("진료실"), v("입원일자"), v("병실"), CInt(Val(v("auto"))))
        Else
            RestRaintLink.Instance.LoadData(v("차트번호"), v("수진자"), v("성"), v("나이"), v("유형"), v("진료실"), v("입원일자"), v("병실"), CInt(Val(v("auto"))))
        End If
    End Sub

    ''' <summary>
    ''' Gives every checked record that is not yet released the date and time asked by
    ''' frmRestRaintASRelease.
    ''' </summary>
    Private Sub btnRelease_Click(sender As Object, e As EventArgs) Handles btnRelease.Click
        Dim sv = sprList.Sheets(0)
        Dim autos As New List(Of String)
        For r As Integer = 0 To sv.RowCount - 1
            ' Checked rows whose 해제일시 is already filled are skipped.
            If CellX(sv, r, "C").Value = True AndAlso CellX(sv, r, "해제일시").Text = "" Then autos.Add(CellX(sv, r, "auto").Text)
        Next
        If autos.Count = 0 Then
            Msg("해제할 기록지를 체크해 주세요!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Using f As New frmRestRaintASRelease
            f.ShowDialog()
            ' An empty RYmd after the dialog closes is taken as no choice, and nothing is updated.
            If f.RYmd = "" Then Exit Sub
            ' The anonymous members take the names RYmd, RTime and autos, which match @RYmd,
            ' @RTime and @autos. The repeated empty-release and rr_dc tests keep a record released
            ' since the list was loaded from being overwritten.
            DpExecute(myCon, " UPDATE restraint SET rr_releaseymd = @RYmd, rr_releasetime = @RTime WHERE rr_auto IN @autos AND rr_releaseymd = '' AND rr_dc <> '1' ",
                      New With {f.RYmd, f.RTime, autos}, WSREC.DBDir)
        End Using
        ' Reloading fills in the new 해제일시 values, so the same records are not offered for release
        ' again.
        Call ListLoad()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
