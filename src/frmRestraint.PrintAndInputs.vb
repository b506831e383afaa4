' Handles the restraint form's printing and many of its input controls. Printing reads up to five
' stored signature images for the record named in lblAuto. Each image becomes a Bitmap for
' frmPrintRR, the form's RR record is copied into a fresh structure, and both go with the
' sprRecord sheet to PrintLoad between two PrintSetPreferHeight calls. The other handlers keep
' linked checkboxes consistent and stamp date, time, user and signature into sprRecord rows on key
' presses or reason picks. They also open code dialogs that add reasons to the text boxes and load
' the reason list from restraintmsayu. Several handlers write the 입력구분 column of sprRecord using
' the same "1 간호문제" / "2 간호활동" values.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors.DateTimeAdv
Imports DevComponents.DotNetBar
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModComSpread
Imports cspCalculateStructure

Partial Public Class frmRestraint
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IRestraintListener

    ''' <summary>
    ''' The printed data comes from Me.RR, while the signatures are looked up by lblAuto. Both must
    ''' therefore refer to the same record before printing. A blank lblAuto stops here with a
    ''' message, because every signature query is keyed on it.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Dim printForm As New frmPrintRR()
        printForm.public_Main = Me
        Dim iAuto As String = lblAuto.Text
        Dim efiSignImgHex As String
        Dim efpSignImgHex As String
        Dim rliSignImgHex As String
        Dim rlpSignImgHex As String
        Dim rrmWriterSignImgHex As String

        If iAuto = "" Then '작성할려는 서식이 존재하지 않으면...
            Msg("출력할 서식이 없습니다. 서식을 선택 후 출력을 눌러주세요!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Each call runs its own query and returns a hex string, or Nothing when there is no
        ' matching row or the kind is not recognised.
        efiSignImgHex = PrintSign("EfiSign", iAuto)
        '입원 담당의 
        efpSignImgHex = PrintSign("EfpSign", iAuto)
        '전문의
        rliSignImgHex = PrintSign("RliSign", iAuto)
        '입원 담당의 
        rlpSignImgHex = PrintSign("RlpSign", iAuto)
        '전문의
        rrmWriterSignImgHex = PrintSign("rrmWriter", iAuto)

        ' PrintSetPreferHeight is called with 0 here and with 1 after PrintLoad, so building the
        ' print output happens between the two calls.
        PrintSetPreferHeight(0)

        ' VB compares a Nothing string as equal to "", so a Nothing result from PrintSign takes
        ' the Else branch and clears the image. A present signature goes from hex to bytes to an
        ' image, and a new Bitmap copy of it is given to the print form.
        If efiSignImgHex <> "" Then
            Dim bm As New Bitmap(modCommon.ImgLoad(modCommon.Hex_To_Bytes(efiSignImgHex)))
            printForm.efisign = bm
        Else
            printForm.efisign = Nothing
        End If

        If efpSignImgHex <> "" Then
            Dim bm As New Bitmap(modCommon.ImgLoad(modCommon.Hex_To_Bytes(efpSignImgHex)))
            printForm.efpSign = bm
        Else
            printForm.efpSign = Nothing
        End If

        If rliSignImgHex <> "" Then
            Dim bm As New Bitmap(modCommon.ImgLoad(modCommon.Hex_To_Bytes(rliSignImgHex)))
            printForm.RliSign = bm
        Else
            printForm.RliSign = Nothing
        End If

        If rlpSignImgHex <> "" Then
            Dim bm As New Bitmap(modCommon.ImgLoad(modCommon.Hex_To_Bytes(rlpSignImgHex)))
            printForm.RlpSign = bm
        Else
            printForm.RlpSign = Nothing
        End If

        ' The writer signature goes to EMRSignImage on the print form, while the four record
        ' signatures each have their own property.
        If rrmWriterSignImgHex <> "" Then
            Dim bm As New Bitmap(modCommon.ImgLoad(modCommon.Hex_To_Bytes(rrmWriterSignImgHex)))
            printForm.EMRSignImage = bm
        Else
            printForm.EMRSignImage = Nothing
        End If

        ' Only the fields listed here reach the print form. Any other member of Me.RR stays at its
        ' default in this copy, so a new field that must be printed has to be added to this list.
        Dim RR As cspCalculateStructure.clsCalculateStructure.RestraintRecord
        '변수 초기화
        RR = New cspCalculateStructure.clsCalculateStructure.RestraintRecord


        RR.Auto = Me.RR.Auto
        RR.Chart = Me.RR.Chart
        RR.SuName = Me.RR.SuName
        RR.Yuhyung = Me.RR.Yuhyung
        RR.Jinchal = Me.RR.Jinchal
        RR.Sex = Me.RR.Sex
        RR.Age = Me.RR.Age
        RR.Diagnosis = Me.RR.Diagnosis
        RR.efYmd = Me.RR.efYmd
        RR.efTime = Me.RR.efTime
        RR.efindicator = Me.RR.efindicator
        RR.efperformer = Me.RR.efperformer
        RR.efparticipant1 = Me.RR.efparticipant1
        RR.efparticipant2 = Me.RR.efparticipant2
        RR.releaseYmd = Me.RR.releaseYmd
        RR.releaseTime = Me.RR.releaseTime
        RR.rlindicator = Me.RR.rlindicator
        RR.rlperformer = Me.RR.rlperformer
        RR.rlparticipant1 = Me.RR.rlparticipant1
        RR.rlparticipant2 = Me.RR.rlparticipant2

        RR.RRfield1 = Me.RR.RRfield1
        RR.RRfield2 = Me.RR.RRfield2
        RR.RRfield3 = Me.RR.RRfield3
        RR.RRfield4 = Me.RR.RRfield4
        RR.RRfield5 = Me.RR.RRfield5
        RR.RRfield6 = Me.RR.RRfield6
        RR.RRfield7 = Me.RR.RRfield7
        RR.RRfield8 = Me.RR.RRfield8
        RR.RRfield9 = Me.RR.RRfield9
        RR.RRfield10 = Me.RR.RRfield10
        RR.RRfield11 = Me.RR.RRfield11
        RR.RRfield12 = Me.RR.RRfield12
        RR.RRfield13 = Me.RR.RRfield13
        RR.RRfield14 = Me.RR.RRfield14
        RR.RRfield17 = Me.RR.RRfield17
        RR.RRfield15 = Me.RR.RRfield15
        RR.RRfield16 = Me.RR.RRfield16
        RR.Ibymd = Me.RR.Ibymd
        ' chkExtension decides only the last PrintLoad argument; the same sheet and record are
        ' passed either way.
        If chkExtension.Checked = True Then
            printForm.PrintLoad(printForm.sprPrint, sprRecord, RR, True)

        Else
            printForm.PrintLoad(printForm.sprPrint, sprRecord, RR, False)
        End If


        PrintSetPreferHeight(1)

    End Sub

    ''' <summary>
    ''' Builds a one-column query for the signature kind named by gubun and returns the first row's
    ''' value as hex. The four record signatures come from restraint by rr_auto, and the writer
    ''' signature from restraintmonitoring by rrm_rrAuto. Both skip rows whose dc flag is '1'. When
    ''' no row matches or gubun is not recognised, the result stays Nothing.
    ''' </summary>
    Private Function PrintSign(gubun As String, auto As String) As String
        '서명 로드
        Dim getSignImageHex As String

        Dim sql As String = " SELECT "
        Dim dt As DataTable
        ' The key is escaped, and Nothing becomes "", before it is joined into the single-quoted
        ' literal of each WHERE clause below.
        auto = MySqlHelper.EscapeString(If(auto, ""))
        Select Case gubun
            Case "EfiSign"
                '입원 담당의 
                sql &= " rr_efisign FROM restraint WHERE rr_auto = '" & auto & "' and rr_dc <> '1' "
                dt = modCommon.My_SELECT(modCommon.myCon, sql, modCommon.WSREC.DBDir)
                If dt.Rows.Count <> 0 Then
                    ' Only the first returned row is used, and the column value goes to
                    ' Bytes_To_Hex exactly as the DataTable holds it.
                    getSignImageHex = Bytes_To_Hex(dt.Rows(0)("rr_efisign"))
                End If
            Case "EfpSign"
                '전문의
                sql &= " rr_efpsign FROM restraint WHERE rr_auto = '" & auto & "' and rr_dc <> '1' "
                dt = modCommon.My_SELECT(modCommon.myCon, sql, modCommon.WSREC.DBDir)
                If dt.Rows.Count <> 0 Then
                    getSignImageHex = Bytes_To_Hex(dt.Rows(0)("rr_efpsign"))
                End If
            Case "RliSign"
                '입원 담당의 
                sql &= " rr_rlisign FROM restraint WHERE rr_auto = '" & auto & "' and rr_dc <> '1' "
                dt = modCommon.My_SELECT(modCommon.myCon, sql, modCommon.WSREC.DBDir)
                If dt.Rows.Count <> 0 Then
                    getSignImageHex = Bytes_To_Hex(dt.Rows(0)("rr_rlisign"))
                End If
            Case "RlpSign"
                '전문의
                sql &= " rr_rlpsign FROM restraint WHERE rr_auto = '" & auto & "' and rr_dc <> '1' "
                dt = modCommon.My_SELECT(modCommon.myCon, sql, modCommon.WSREC.DBDir)
                If dt.Rows.Count <> 0 Then
                    getSignImageHex = Bytes_To_Hex(dt.Rows(0)("rr_rlpsign"))
                End If
            Case "rrmWriter"
                ' The writer signature comes from the record's first monitoring row.
                sql &= " rrm_writersign FROM restraintmonitoring WHERE rrm_rrAuto = '" & auto & "' and rrm_dc <> '1' "
                dt = modCommon.My_SELECT(modCommon.myCon, sql, modCommon.WSREC.DBDir)
                If dt.Rows.Count <> 0 Then
                    getSignImageHex = Bytes_To_Hex(dt.Rows(0)("rrm_writersign"))
                End If
            ' An unknown kind returns Nothing, which btnPrint_Click treats as no signature.
            Case Else
                getSignImageHex = Nothing
        End Select

        Return getSignImageHex
    End Function

    ''' <summary>
    ''' The free-text box beside option E can be edited only while E is ticked. Its text is kept
    ''' when E is cleared.
    ''' </summary>
    Private Sub chk_kind02_01_E_CheckedChanged(sender As Object, e As EventArgs) Handles chk_kind02_01_E.CheckedChanged
        If chk_kind02_01_E.Checked = True Then
            txt_kind02_01_EText.Enabled = True
        Else
            txt_kind02_01_EText.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Clearing the parent clears all five sub-options A to E. Checking the parent leaves them
    ''' unchanged.
    ''' </summary>
    Private Sub chk_kind02_01_CheckedChanged(sender As Object, e As EventArgs) Handles chk_kind02_01.CheckedChanged
        If chk_kind02_01.Checked = False Then
            chk_kind02_01_A.Checked = False
            chk_kind02_01_B.Checked = False
            chk_kind02_01_C.Checked = False
            chk_kind02_01_D.Checked = False
            chk_kind02_01_E.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all five sub-options. Ticking any of them ticks the parent, but clearing
    ''' them never clears it.
    ''' </summary>
    Private Sub chk_kind02_01_A_CheckedChanged(sender As Object, e As EventArgs) Handles chk_kind02_01_A.CheckedChanged, chk_kind02_01_B.CheckedChanged, chk_kind02_01_C.CheckedChanged, chk_kind02_01_D.CheckedChanged, chk_kind02_01_E.CheckedChanged
        If chk_kind02_01_A.Checked = True Or chk_kind02_01_B.Checked = True Or chk_kind02_01_C.Checked = True Or chk_kind02_01_D.Checked = True Or chk_kind02_01_E.Checked = True Then
            chk_kind02_01.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Enter moves through the row and stamps entries, Delete removes a row for users with delete
    ''' rights, and Insert adds a row. Columns are found by header name, so the 날짜, 시간, 담당 and 서명
    ''' headers must exist on sheet 0.
    ''' </summary>
    Private Sub sprRecord_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprRecord.KeyDown
        Dim arow As Integer = 0
        Dim acol As Integer = 0

        With sprRecord.Sheets(0)
            arow = .ActiveRowIndex
            acol = .ActiveColumnIndex

            Select Case e.KeyCode
                ' In columns 0 and 1, Enter stamps the current date, time and user name on the
                ' active row and moves one column right. In column 2 it moves to column 3 and
                ' resizes the row above. From any later column it starts the next row, stamps it
                ' with date, time, user and signature, and returns to column 0.
                Case Keys.Enter

                    Select Case acol
                        Case 0
                            .Cells(arow, .Columns("날짜").Index).Value = Format(Now, "yyyy-MM-dd")
                            .Cells(arow, .Columns("시간").Index).Value = Format(Now, "HH:mm")
                            .Cells(arow, .Columns("담당").Index).Value = mUsrR.Name
                            spreadEditSetting(arow, acol + 1)
                            .SetActiveCell(arow, acol + 1)
                        Case 1
                            .Cells(arow, .Columns("날짜").Index).Value = Format(Now, "yyyy-MM-dd")
                            .Cells(arow, .Columns("시간").Index).Value = Format(Now, "HH:mm")
                            .Cells(arow, .Columns("담당").Index).Value = mUsrR.Name
                            spreadEditSetting(arow, acol + 1)
                            .SetActiveCell(arow, acol + 1)
                        Case 2
                            .SetActiveCell(arow, acol + 1)
                            spreadEditSetting(arow, acol + 1)
                            ' The row index passed here is one less than the active row, so on row
                            ' 0 SetPreferHeight receives -1.
                            SetPreferHeight(arow - 1, -1)
                        Case Else
                            .Cells(arow + 1, .Columns("날짜").Index).Value = Format(Now, "yyyy-MM-dd")
                            .Cells(arow + 1, .Columns("시간").Index).Value = Format(Now, "HH:mm")
                            .SetActiveCell(arow + 1, 0)
                            spreadEditSetting(arow + 1, acol)
                            SetPreferHeight(arow, -1)
                            .Cells(arow + 1, .Columns("담당").Index).Value = mUsrR.Name

                            ' The signature cell is set only when EMRSignImage is loaded. A new
                            ' Bitmap copy is stored, and the cell type becomes a stretched image
                            ' so the signature fits the row.
                            If Not EMRSignImage Is Nothing Then
                                Dim bms As New Bitmap(EMRSignImage)
                                Dim bi As Image
                                bi = bms

                                Dim bis As New ImageCellType
                                bis.Style = FarPoint.Win.RenderStyle.StretchAndScale


                                .Cells(arow + 1, .Columns("서명").Index).CellType = bis
                                .Cells(arow + 1, .Columns("서명").Index).Value = bi
                            Else
                            End If
                    End Select

                Case Keys.Delete
                    ' Deletion is allowed only when the user's trimmed aDelete flag equals "1".
                    ' Any other user gets a message and the row stays.
                    If Trim(mUsrR.aDelete) <> "1" Then
                        MsgBox(mUsrR.Name & "님은 `삭제`권한이 없습니다.!!" & vbCrLf & vbCrLf & "권한관리자에게 문의하세요.!!", vbInformation, "예시정보 (주)")
                        Exit Sub
                    End If

                    oneDelete(arow)
                Case Keys.Insert
                    ' The new blank row is inserted at the active index, so the old row moves
                    ' down. The new row is stamped, and focus goes to its column 2.
                    .Rows.Add(arow, 1)
                    .Cells(arow, .Columns("날짜").Index).Value = Format(Now, "yyyy-MM-dd")
                    .Cells(arow, .Columns("시간").Index).Text = Format(Now, "HH:mm")
                    .Cells(arow, .Columns("담당").Index).Value = mUsrR.Name
                    .SetActiveCell(arow, 2)

            End Select
        End With
    End Sub

    ''' <summary>
    ''' Shared by chk_kind01 and chk_kind02. When kind02 is ticked, kind01_01 is cleared. Otherwise,
    ''' if kind01 is ticked, the four kind02 options are cleared, and clearing kind02_01 also runs
    ''' its own handler for A to E. When neither top box is ticked, nothing changes.
    ''' </summary>
    Private Sub chk_kind02_CheckedChanged(sender As Object, e As EventArgs) Handles chk_kind01.CheckedChanged, chk_kind02.CheckedChanged
        If chk_kind02.Checked = True Then
            chk_kind01_01.Checked = False
        Else
            If chk_kind01.Checked = True Then
                chk_kind02_01.Checked = False
                chk_kind02_02.Checked = False
                chk_kind02_03.Checked = False
                chk_kind02_04.Checked = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens the code registration dialog filled with the trimmed detail-reason text so it can be
    ''' stored as an R1 code. The Using block disposes the dialog after it closes.
    ''' </summary>
    Private Sub btnR1Save_Click(sender As Object, e As EventArgs) Handles btnR1Save.Click
        Using oSub As New frmCodeInsert
            oSub.Text = "격리강박이 필요한 구체적 상황 코드 등록"
            oSub.cmbGubun.Text = "R1 구체적 상황 코드등록"
            oSub.txtJo.Text = Trim(Rtb_detailReason.Text)
            oSub.CodeUsrR = mUsrR
            oSub.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Shows the R1 code search beside the mouse pointer, shifted left by the dialog's width. A
    ''' blank result changes nothing. Otherwise it replaces an empty reason box or is added on a new
    ''' line; for example, box "A" and result "B" give "A", a newline, then "B".
    ''' </summary>
    Private Sub btnR1Search_Click(sender As Object, e As EventArgs) Handles btnR1Search.Click
        Dim oSub As New frmCodeSearch
        oSub.Text = "격리강박이 필요한 구체적 상황 조회"
        oSub.JoJo = "R1"
        oSub.lblTitle.Text = "구체적 상황 조회"
        oSub.SetDesktopLocation(MousePosition.X - oSub.Size.Width, MousePosition.Y)
        oSub.ShowDialog()
        oSub.Dispose()

        If Trim(oSub.retMessage) = "" Then Exit Sub

        If Trim(Rtb_detailReason.Text) = "" Then
            Rtb_detailReason.Text = oSub.retMessage
        Else
            Rtb_detailReason.Text &= vbNewLine & oSub.retMessage
        End If

        oSub = Nothing
    End Sub

    ''' <summary>
    ''' Same flow as the R1 save, but for R2 codes, filled from the extension reason box.
    ''' </summary>
    Private Sub btnR2Save_Click(sender As Object, e As EventArgs) Handles btnR2Save.Click
        Using oSub As New frmCodeInsert
            oSub.Text = "격리강박을 연장하는 이유 코드 등록"
            oSub.cmbGubun.Text = "R2 연장 이유 코드등록"
            oSub.txtJo.Text = Trim(Rtb_ExtReason.Text)
            oSub.CodeUsrR = mUsrR
            oSub.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Same flow as the R1 search, but for R2 codes and the extension reason box.
    ''' </summary>
    Private Sub btnR2Search_Click(sender As Object, e As EventArgs) Handles btnR2Search.Click
        Dim oSub As New frmCodeSearch
        oSub.Text = "격리강박을 연장하는 이유 조회"
        oSub.JoJo = "R2"
        oSub.lblTitle.Text = "연장 이유 코드조회"
        oSub.SetDesktopLocation(MousePosition.X - oSub.Size.Width, MousePosition.Y)
        oSub.ShowDialog()
        oSub.Dispose()

        If Trim(oSub.retMessage) = "" Then Exit Sub

        If Trim(Rtb_ExtReason.Text) = "" Then
            Rtb_ExtReason.Text = oSub.retMessage
        Else
            Rtb_ExtReason.Text &= vbNewLine & oSub.retMessage
        End If

        oSub = Nothing

    End Sub


    ''' <summary>
    ''' Every date change reloads the admission list, passing the date as an eight-digit yyyyMMdd
    ''' string.
    ''' </summary>
    Private Sub dtpIbdate_ValueChanged(sender As Object, e As EventArgs) Handles dtpIbdate.ValueChanged
        Dim serach As String = Format(dtpIbdate.Value, "yyyyMMdd")

        IbwonListLoad(serach)
    End Sub

    ''' <summary>
    ''' Double-clicking puts a copy of EMRSignImage into this box, but only for users whose Bu is
    ''' "06"; pb_RliSign below follows the same rule. Nothing happens when no image is loaded.
    ''' </summary>
    Private Sub pb_efisign_DoubleClick(sender As Object, e As EventArgs) Handles pb_efisign.DoubleClick
        If mUsrR.Bu = "06" Then
            If Not EMRSignImage Is Nothing Then
                Dim bms As New Bitmap(EMRSignImage)
                pb_efisign.Image = bms
            End If
        End If
    End Sub


    Private Sub pb_RliSign_DoubleClick(sender As Object, e As EventArgs) Handles pb_RliSign.DoubleClick
        If mUsrR.Bu = "06" Then
            If Not EMRSignImage Is Nothing Then
                Dim bms As New Bitmap(EMRSignImage)
                pb_RliSign.Image = bms
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the two boxes above, this box and pb_RlpSign take the signature for any user.
    ''' </summary>
    Private Sub pb_efpSign_DoubleClick(sender As Object, e As EventArgs) Handles pb_efpSign.DoubleClick
        If Not EMRSignImage Is Nothing Then
            Dim bms As New Bitmap(EMRSignImage)
            pb_efpSign.Image = bms
        End If
    End Sub

    Private Sub pb_RlpSign_DoubleClick(sender As Object, e As EventArgs) Handles pb_RlpSign.DoubleClick
        If Not EMRSignImage Is Nothing Then
            Dim bms As New Bitmap(EMRSignImage)
            pb_RlpSign.Image = bms
        End If
    End Sub

    ''' <summary>
    ''' Turning the switch on first creates the restraintmsayu table if it is missing, so ListLoad
    ''' does not query an absent table from here. Turning it off only hides the panel.
    ''' </summary>
    Private Sub swbSayuM_ValueChanged(sender As Object, e As EventArgs) Handles swbSayuM.ValueChanged
        If swbSayuM.Value = True Then
            If Not modCommon.TableExist(myCon, "", WSREC.DBDir, "restraintmsayu", False) Then
                modCommon.TableCreate(myCon, "", WSREC.DBDir, "restraintmsayu")
            End If

            pnlSayuM.Visible = True
            ListLoad()
        Else
            pnlSayuM.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Refills sprSayu from restraintmsayu, sorted by rrms_code, then grows each row to fit its
    ''' text. RowCount is reset to 0 first, so an empty table leaves an empty list instead of old
    ''' rows.
    ''' </summary>
    Private Sub ListLoad()
        Dim sql As String = " SELECT * FROM restraintmsayu ORDER BY rrms_code ASC "
        Dim dt As DataTable = modCommon.My_SELECT(myCon, sql, WSREC.DBDir)
        Dim icnt As Integer

        With sprSayu.Sheets(0)
            .RowCount = 0

            If dt.Rows.Count = 0 Then Exit Sub

            .RowCount = dt.Rows.Count
            For Each dr As DataRow In dt.Rows
                modComSpread.CellX(sprSayu.Sheets(0), icnt, "코드").Value = dr("rrms_code")
                modComSpread.CellX(sprSayu.Sheets(0), icnt, "사유").Value = dr("rrms_sayu")
                icnt += 1
            Next

            ' A cell needs a height of 25 plus 15 for each line feed. For example, text with two
            ' line feeds has 3 lines and needs 25 + 2 × 15 = 55. Rows only grow, so the tallest
            ' cell in a row decides its height and a row that is already taller is left as is.
            For rowIdx = 0 To .RowCount - 1

                For colIdx = 0 To .ColumnCount - 1
                    Dim checker As String = .GetText(rowIdx, colIdx)

                    Dim lineCount As Integer = 1
                    Dim lineHeight As Integer

                    For Each value In checker
                        If value = vbLf Then
                            lineCount += 1
                        End If
                    Next

                    '최초 높이
                    Dim rowBasicSize As Integer = 25
                    '가산 높이
                    Dim addRowSize As Integer = 15

                    lineHeight = rowBasicSize + ((lineCount - 1) * addRowSize)

                    If lineHeight > .Rows(rowIdx).Height Then
                        .Rows(rowIdx).Height = lineHeight
                    End If
                Next
            Next


        End With
    End Sub

    ''' <summary>
    ''' The list is reloaded after the modal add dialog closes, so a newly added reason shows at
    ''' once.
    ''' </summary>
    Private Sub btnSayuAdd_Click(sender As Object, e As EventArgs) Handles btnSayuAdd.Click
        Dim RSA As New frmRestraintSayuAdd
        RSA.ShowDialog()
        ListLoad()
    End Sub

    ''' <summary>
    ''' Writes the double-clicked reason into sprRecord and fills the row's date, time, user,
    ''' signature and 입력구분 as needed. When tab index 0 is selected, tab 1 is selected first.
    ''' </summary>
    Private Sub sprSayu_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprSayu.CellDoubleClick
        If TabC.SelectedTabIndex = 0 Then
            TabC.SelectedTabIndex = 1
        End If
        Dim iarow As Integer
        Dim SayuText As String
        SayuText = CellX(sprSayu.Sheets(0), e.Row, "사유").Value

        With sprRecord.Sheets(0)
            '간호기록 연동
            If UCase(Strings.Left(WSREC.Setup192, 1)) <> "Y" Then
                If BaseListR.정신과.모니터링간호기록전송 Then
                    If CellX(sprRecord.Sheets(0), iarow, "입력구분").Value = "" Then
                        If BaseListR.정신과.입력구분 = "2" Then
                            CellX(sprRecord.Sheets(0), iarow, "입력구분").Value = "2 간호활동"
                        Else
                            CellX(sprRecord.Sheets(0), iarow, "입력구분").Value = "1 간호문제"
                        End If
                    End If
                End If
            End If

            ' When the reason column is active, only that cell is overwritten; no date, time, user
            ' or signature is stamped.
            If .ActiveColumnIndex = .Columns("사유").Index Then
                iarow = .ActiveRowIndex '<-- 사유를 클릭후 직접 더블클릭으로 입력....
                CellX(sprRecord.Sheets(0), iarow, "사유").Value = SayuText
            Else
                ' Otherwise, the first row with an empty reason is used. If none is empty, a row
                ' is added below the others.
                iarow = .RowCount
                For rowIdx = 0 To .RowCount - 1
                    If CellX(sprRecord.Sheets(0), rowIdx, "사유").Value = "" Then '원레는 empty   
                        iarow = rowIdx
                        Exit For
                    End If
                Next
                ' If the loop found no empty reason, iarow still equals RowCount, so one row is
                ' added and iarow points to it.
                If iarow = .RowCount Then .RowCount += 1

                CellX(sprRecord.Sheets(0), iarow, "날짜").Value = Format(Now, "yyyy-MM-dd")

                CellX(sprRecord.Sheets(0), iarow, "시간").Value = Format(Now, "HH:mm")
                CellX(sprRecord.Sheets(0), iarow, "사유").Value = SayuText
                CellX(sprRecord.Sheets(0), iarow, "담당").Value = mUsrR.Name

                ' The signature image is added only when Setup30 is "N", or when Setup30 and
                ' Setup240 are both "Y". Any other combination leaves the cell empty.
                If WSREC.Setup30 = "N" Or (WSREC.Setup30 = "Y" And WSREC.Setup240 = "Y") Then
                    If Not EMRSignImage Is Nothing Then
                        Dim bms As New Bitmap(EMRSignImage)
                        Dim bi As Image
                        bi = bms

                        Dim bis As New ImageCellType
                        bis.Style = FarPoint.Win.RenderStyle.StretchAndScale

                        .Cells(iarow, .Columns("서명").Index).CellType = bis
                        .Cells(iarow, .Columns("서명").Index).Value = bi
                    Else
                    End If
                End If

            End If

            '간호기록 연동
            If chkAlls.Checked = False Then
                ' With chkAlls off, a blank 입력구분 takes its default from BaseListR.정신과.입력구분: "2"
                ' gives "2 간호활동", and anything else gives "1 간호문제". With chkAlls on, chkNSmsg01
                ' chooses "1 간호문제" when ticked and "2 간호활동" otherwise. A value already in the cell
                ' is never replaced.
                If CellX(sprRecord.Sheets(0), iarow, "입력구분").Value = "" Then
                    If BaseListR.정신과.입력구분 = "2" Then
                        CellX(sprRecord.Sheets(0), iarow, "입력구분").Value = "2 간호활동"
                    Else
                        CellX(sprRecord.Sheets(0), iarow, "입력구분").Value = "1 간호문제"
                    End If
                End If
            Else
                If chkNSmsg01.Checked = True Then
                    If CellX(sprRecord.Sheets(0), iarow, "입력구분").Value = "" Then
                        CellX(sprRecord.Sheets(0), iarow, "입력구분").Value = "1 간호문제"

                    End If
                Else
                    If CellX(sprRecord.Sheets(0), iarow, "입력구분").Value = "" Then
                        CellX(sprRecord.Sheets(0), iarow, "입력구분").Value = "2 간호활동"
                    End If

                End If
            End If


            ' The target row is resized with the same line rule as ListLoad, but measured on the
            ' reason cell only.
            Dim checker As String = .GetText(iarow, .Columns("사유").Index)

            Dim lineCount As Integer = 1
            Dim lineHeight As Integer

            For Each value In checker
                If value = vbLf Then
                    lineCount += 1
                End If
            Next

            '최초 높이
            Dim rowBasicSize As Integer = 25
            '가산 높이
            Dim addRowSize As Integer = 15

            lineHeight = rowBasicSize + ((lineCount - 1) * addRowSize)

            If lineHeight > .Rows(iarow).Height Then
                .Rows(iarow).Height = lineHeight
            End If
        End With
    End Sub

    ''' <summary>
    ''' Turning chkAlls off locks both message choices and forces chkNSmsg01 on. If chkNSmsg01 was
    ''' off, its own handler then stamps "1 간호문제" on the dated and timed rows. Turning chkAlls on
    ''' unlocks both choices and restamps every row that has a date and a time with the category
    ''' matching chkNSmsg01.
    ''' </summary>
    Private Sub chkAlls_CheckedChanged(sender As Object, e As EventArgs) Handles chkAlls.CheckedChanged
        If chkAlls.Checked = False Then
            chkNSmsg01.Enabled = False
            chkNSmsg02.Enabled = False
            chkNSmsg01.Checked = True
        Else
            chkNSmsg01.Enabled = True
            chkNSmsg02.Enabled = True
            Dim i As Integer
            If chkNSmsg01.Checked = True Then
                With sprRecord.Sheets(0)
                    For i = 0 To .RowCount - 1
                        ' A row whose date or time is Nothing is skipped; only rows with both get
                        ' a category.
                        If CellX(sprRecord.Sheets(0), i, "날짜").Value Is Nothing Then
                        Else
                            If CellX(sprRecord.Sheets(0), i, "시간").Value Is Nothing Then
                            Else
                                CellX(sprRecord.Sheets(0), i, "입력구분").Value = "1 간호문제"
                            End If
                        End If
                    Next
                End With
            Else
                With sprRecord.Sheets(0)
                    For i = 0 To .RowCount - 1
                        If CellX(sprRecord.Sheets(0), i, "날짜").Value Is Nothing Then
                        Else
                            If CellX(sprRecord.Sheets(0), i, "시간").Value Is Nothing Then
                            Else
                                CellX(sprRecord.Sheets(0), i, "입력구분").Value = "2 간호활동"
                            End If
                        End If
                    Next
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reloads the record in lblAuto through HisToryChoice with True. Save is left enabled and
    ''' Modify disabled, so the loaded data can be saved but not modified.
    ''' </summary>
    Private Sub 기록지반복ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 기록지반복ToolStripMenuItem.Click
        Dim selAuto As String = lblAuto.Text
        btnSave.Enabled = True
        btnModify.Enabled = False
        HisToryChoice(selAuto, True)
    End Sub

    ''' <summary>
    ''' Sets the start time to midnight; the start date is not changed.
    ''' </summary>
    Private Sub lblshx_Click(sender As Object, e As EventArgs) Handles lblshx.Click
        dtpEfTime.Value = #12:00:00 AM#
    End Sub

    ''' <summary>
    ''' Sets the release time to midnight; the release date is not changed.
    ''' </summary>
    Private Sub lblHjx_Click(sender As Object, e As EventArgs) Handles lblHjx.Click
        dtpRlTime.Value = #12:00:00 AM#
    End Sub

    ''' <summary>
    ''' Sets both the start date and the start time to the current moment.
    ''' </summary>
    Private Sub lblShNow_Click(sender As Object, e As EventArgs) Handles lblShNow.Click
        dtpEfYmd.Value = Now
        dtpEfTime.Value = Now
    End Sub

    Private Sub lblHjNow_Click(sender As Object, e As EventArgs) Handles lblHjNow.Click
        dtpRlYmd.Value = Now
        dtpRlTime.Value = Now
    End Sub

    ''' <summary>
    ''' Restamps 입력구분 on every row that has both a date and a time: "1 간호문제" while checked and "2
    ''' 간호활동" otherwise. Existing values are overwritten.
    ''' </summary>
    Private Sub chkNSmsg01_CheckedChanged(sender As Object, e As EventArgs) Handles chkNSmsg01.CheckedChanged
        Dim i As Integer
        If chkNSmsg01.Checked = True Then
            With sprRecord.Sheets(0)
                For i = 0 To .RowCount - 1
                    If CellX(sprRecord.Sheets(0), i, "날짜").Value Is Nothing Then
                    Else
                        If CellX(sprRecord.Sheets(0), i, "시간").Value Is Nothing Then
                        Else
                            CellX(sprRecord.Sheets(0), i, "입력구분").Value = "1 간호문제"
                        End If
                    End If
                Next
            End With
        Else
            With sprRecord.Sheets(0)
                For i = 0 To .RowCount - 1
                    If CellX(sprRecord.Sheets(0), i, "날짜").Value Is Nothing Then
                    Else
                        If CellX(sprRecord.Sheets(0), i, "시간").Value Is Nothing Then
                        Else
                            CellX(sprRecord.Sheets(0), i, "입력구분").Value = "2 간호활동"
                        End If
                    End If
                Next
            End With
        End If
    End Sub
End Class
