' Handles clicks on the record grid. A left click on a row fills in today's date and, when the
' current time falls inside the effective-to-release window, the current time. It also sets a
' default 입력구분 and, for a row with no 담당 yet, the current user and a signature image. A right
' click on the 날짜, 시간 or 사유 columns attaches the mnuMonitor context menu. Signature images come
' from DocSignImg or UserSignImg, which read stored bytes from the doctor or member table and pass
' them to ImgLoad, returning Nothing when no row or no signature exists.
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports cspVarSetup.clsVarSetup
Imports FarPoint.Win.Spread
Partial Public Class frmRestraint
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub sprRecord_CellClick(sender As Object, e As CellClickEventArgs) Handles sprRecord.CellClick
        ' Header clicks and negative row indexes are ignored, so every cell write below addresses
        ' a real data row.
        If e.ColumnHeader Or e.Row < 0 Then Exit Sub

        With sprRecord.Sheets(0)
            Dim sTime As System.TimeSpan = dtpEfTime.Value.TimeOfDay
            Dim eTime As System.TimeSpan
            ' With no release time set, the window ends at 23:59, so the time can be stamped until
            ' the end of the day.
            If dtpRlTime.IsEmpty OrElse dtpRlTime.Value = Nothing Then eTime = New TimeSpan(23, 59, 0) Else eTime = dtpRlTime.Value.TimeOfDay
            Dim cTime As System.TimeSpan = Now.TimeOfDay

            If e.Button = Windows.Forms.MouseButtons.Left Then
                Select Case e.Column
                    Case 0
                        If .Cells(e.Row, .Columns("날짜").Index).Text = "" Then .Cells(e.Row, .Columns("날짜").Index).Text = Format(Now, "yyyy-MM-dd")
                        If .Cells(e.Row, .Columns("시간").Index).Text = "" Then
                            ' The time is stamped only when the current time lies between sTime
                            ' and eTime. For example, with effective 09:00, release 18:00 and a
                            ' click at 20:15, 시간 stays empty while 날짜 is still filled.
                            If sTime > cTime Or cTime > eTime Then
                                .Cells(e.Row, .Columns("시간").Index).Text = ""
                            Else
                                .Cells(e.Row, .Columns("시간").Index).Text = Format(Now, "HH:mm")
                            End If
                        End If
                    Case 1
                        If .Cells(e.Row, .Columns("날짜").Index).Text = "" Then .Cells(e.Row, .Columns("날짜").Index).Text = Format(Now, "yyyy-MM-dd")
                        If .Cells(e.Row, .Columns("시간").Index).Text = "" Then
                            If sTime > cTime Or cTime > eTime Then
                                .Cells(e.Row, .Columns("시간").Index).Text = ""
                            Else
                                .Cells(e.Row, .Columns("시간").Index).Text = Format(Now, "HH:mm")
                            End If
                        End If

                    Case 2
                        If .Cells(e.Row, .Columns("날짜").Index).Text = "" Then .Cells(e.Row, .Columns("날짜").Index).Text = Format(Now, "yyyy-MM-dd")
                        If .Cells(e.Row, .Columns("시간").Index).Text = "" Then
                            If sTime > cTime Or cTime > eTime Then
                                .Cells(e.Row, .Columns("시간").Index).Text = ""
                            Else
                                .Cells(e.Row, .Columns("시간").Index).Text = Format(Now, "HH:mm")
                            End If
                        End If
                        ' Rows clicked in column 2 are also grown to a height of at least 75. A
                        ' row that is already taller keeps its height.
                        If CInt(.Rows(e.Row).Height) < 75 Then .Rows(e.Row).Height = 75

                    ' This case compares against an index read at run time. Select Case takes the
                    ' first match, so if 입력구분 sits at index 0 to 2, the earlier cases win and
                    ' chkAlls is not cleared.
                    Case .Columns("입력구분").Index
                        chkAlls.Checked = False
                End Select

                ' Unless Setup192 starts with Y (in either case), an empty 입력구분 is defaulted when
                ' monitoring transfer is on. It becomes "2 간호활동" when the configured default is
                ' "2" and "1 간호문제" otherwise.
                If UCase(Strings.Left(WSREC.Setup192, 1)) <> "Y" Then
                    If BaseListR.정신과.모니터링간호기록전송 = True AndAlso CellX(sprRecord.Sheets(0), e.Row, "입력구분").Value = "" Then
                        If BaseListR.정신과.입력구분 = "2" Then
                            CellX(sprRecord.Sheets(0), e.Row, "입력구분").Value = "2 간호활동"
                        Else
                            CellX(sprRecord.Sheets(0), e.Row, "입력구분").Value = "1 간호문제"
                        End If
                    End If
                End If

                ' Only an empty 담당 triggers this block, so later clicks never overwrite the user
                ' or the signature already placed.
                If .Cells(e.Row, .Columns("담당").Index).Text = "" Then
                    .Cells(e.Row, .Columns("담당").Index).Value = mUsrR.Name
                    '담당자가 없을때 최초 입력이라 가정
                    '사인 사용 여부에 따라 현재 담당자 사인을 입력시킨다.

                    If WSREC.Setup30 = "N" Or (WSREC.Setup30 = "Y" And WSREC.Setup240 = "Y") Then
                        If EMRSignImage IsNot Nothing Then
                            Dim bmp As System.Drawing.Bitmap = New System.Drawing.Bitmap(EMRSignImage)
                            Dim ct As New FarPoint.Win.Spread.CellType.ImageCellType()
                            Dim img As System.Drawing.Image = bmp
                            ct.Style = FarPoint.Win.RenderStyle.Tile
                            .Cells(e.Row, .Columns("서명").Index).CellType = ct
                            .Cells(e.Row, .Columns("서명").Index).Value = img
                        End If
                    ElseIf WSREC.Setup30 = "Y" Then
                        Dim bmp As Drawing.Image = Nothing
                        ' Users whose Bu is "06" are looked up in the doctor table by Jinchal.
                        ' Everyone else is looked up in the member table by ID.
                        If mUsrR.Bu = "06" Then
                            bmp = DocSignImg(mUsrR.Jinchal)
                        Else
                            bmp = UserSignImg(mUsrR.ID)
                        End If

                        If bmp IsNot Nothing Then
                            Dim ct As New FarPoint.Win.Spread.CellType.ImageCellType()
                            Dim img As Drawing.Image = bmp
                            ct.Style = FarPoint.Win.RenderStyle.Tile
                            .Cells(e.Row, .Columns("서명").Index).CellType = ct
                            .Cells(e.Row, .Columns("서명").Index).Value = img
                        End If
                    End If
                End If

            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                If Not e.ColumnHeader AndAlso (e.Column = .Columns("날짜").Index Or e.Column = .Columns("시간").Index Or e.Column = .Columns("사유").Index) Then

                    MenuBar.SetContextMenuEx(sprRecord, mnuMonitor)
                    ' The start and end date menu items are shown only for column 1.
                    If e.Column = 1 Then
                        mnuSymdInput.Visible = True
                        mnuEymdInput.Visible = True
                    Else
                        mnuSymdInput.Visible = False
                        mnuEymdInput.Visible = False
                    End If
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' The signature is accepted only if doctor_ymd is on or before the date in dtpWrYmd, and
    ''' doctor_jungji is either empty or on or after that date. All three are compared as yyyyMMdd
    ''' strings, which sort in date order.
    ''' </summary>
    Public Function DocSignImg(ByVal doctorCode As String) As Drawing.Image
        Dim ymd As String = dtpWrYmd.Value.ToString("yyyyMMdd")
        Dim strSQL As String = String.Format(" SELECT doctor_sign FROM doctor WHERE doctor_code = '{0}'
            AND(( doctor_jungji = '' AND doctor_ymd <= '{1}') OR (doctor_jungji <> '' AND doctor_ymd <= '{2}' AND doctor_jungji >= '{3}')) ", MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(doctorCode, "")), ymd, ymd, ymd)
        Dim dt As DataRow() = My_SELECT(myCon, strSQL, WSREC.DBDir).Select()
        ' Only the first matching row is used. A missing row and a null doctor_sign both yield
        ' Nothing.
        If dt.Count > 0 Then
            If Not TypeOf (dt(0)("doctor_sign")) Is DBNull Then
                DocSignImg = ImgLoad(CType(dt(0)("doctor_sign"), Byte()))
            Else
                DocSignImg = Nothing
            End If
        Else
            DocSignImg = Nothing
        End If

    End Function
    ''' <summary>
    ''' A Nothing userID becomes an empty string before escaping, so the query is still built and
    ''' simply matches on an empty id.
    ''' </summary>
    Public Function UserSignImg(ByVal userID As String) As Drawing.Image
        Dim strSQL As String = String.Format(" SELECT user_sign FROM member WHERE user_id = '{0}' ", MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(userID, "")))
        Dim dt As DataRow() = My_SELECT(myCon, strSQL, WSREC.DBDir).Select()
        If dt.Count > 0 Then
            If Not TypeOf (dt(0)("user_sign")) Is DBNull Then
                UserSignImg = ImgLoad(CType(dt(0)("user_sign"), Byte()))
            Else
                UserSignImg = Nothing
            End If
        Else
            UserSignImg = Nothing
        End If

    End Function

End Class
