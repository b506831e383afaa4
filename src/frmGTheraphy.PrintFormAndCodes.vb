' Prints group-therapy record sheets, lets the user look up and register theme, place and content
' codes, and runs batch upkeep on single-therapy rows. PrintForm draws the fixed template (titles,
' labels, grid lines, logo) for the layout chosen by psyGubun. PrintData fills that template with
' values from prtR, one page at a time by NowPage. psyPrintBlankForm prints the template alone
' through GroupTheraphyPrint, using the PrintSetting chosen in btnPrinterSet_Click. JyDCSave,
' JyAutoSave and SingleTUserSave read psysingletherapy rows and delete, link or fill in data from
' the monthly jy tables and psygrouptherapy.
Imports cspModCommon
Imports cspModComSpread
Imports cspControls
Imports cspModels.Cs2002

Partial Public Class frmGTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Writes the values of prtR onto the page for the current psyGubun layout. The numbers match
    ''' the grid drawn by PrintForm: myCelText_ForVB takes the row band (top, bottom) before the
    ''' column band (left, right), while myText and myDrawPic take left, top, right, bottom.
    ''' </summary>
    Private Sub PrintData(ByVal dPrt As cspDrawPrint.clsDrawPrint)
        Dim Sign As Image
        Dim ioSign As Image

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim p As Integer

        dPrt.Font("굴림", 11, FontStyle.Regular, GraphicsUnit.Point, 1, False)
        With prtR
            ' The page number and the date go into the top band and the first value cell of the
            ' 22–26 row. They are printed for every layout, before the Select.
            dPrt.myCelText_ForVB("페이지:" & .NowPage, 15, 26, 17, 95, "R", 0, 0, Nothing, -1, False, 0.45F)
            dPrt.myCelText_ForVB(.pDate, 22, 26, 20, 45, "C", 0, 0, Nothing, -1, False, 0.45F)
            ' Sign comes from insign for the print date. It is the image drawn beside the host's
            ' name in each layout.
            Sign = EMRSignRead1(.insign, .pDate)
            ioSign = EMRSignRead1(.upsign, .pDate)
            ioSign = EMRSignRead1(.dcsign, .pDate)
            ioSign = EMRSignRead1(.docsign, .pDate)

            '여기서 부터 프린트
            Select Case psyGubun
                Case "NN021", "NN023"
                    dPrt.myCelText_ForVB(.Doctor, 22, 26, 60, 95, "L", 0, 0, Nothing, -1, False, 0.45F)
                    dPrt.myCelText_ForVB(.pTime, 26, 30, 20, 45, "C", 0, 0, Nothing, -1, False, 0.45F)
                    dPrt.myCelText_ForVB(.Place, 26, 30, 60, 95, "L", 0, 0, Nothing, -1, False, 0.45F)

                    dPrt.myCelText_ForVB(.Host, 30, 34, 20, 30, "L", 0, 0, Nothing, -1, False, 0.45F)
                    dPrt.myDrawPic(Sign, 35, 30, 45, 34, 0, 0, 0, 0)

                    dPrt.myCelText_ForVB(.Program, 30, 34, 60, 95, "L", 0, 0, Nothing, -1, False, 0.45F)
                    dPrt.myCelText_ForVB(.Theme, 34, 38, 20, 95, "L", 0, 0, Nothing, -1, False, 0.45F)

                    ' Attendee names fill a 7 by 7 grid, 49 per page. Page N starts at index
                    ' (N-1)*49.
                    If .Names IsNot Nothing Then
                        For i = 0 To 6
                            For j = 0 To 6
                                ' Example: on page 2 with i=1 and j=3, k = 3 + 7 + 49 = 59. When k
                                ' passes the last index, Exit For leaves only the inner loop. The
                                ' outer loop still runs, but each later row starts at a larger k
                                ' and exits on its first check.
                                k = j + (i * 7) + ((.NowPage - 1) * 49)
                                If UBound(.Names) < k Then Exit For
                                ' Each name cell is 9 units wide on an 11-unit column pitch
                                ' starting at x=21, and 3 units tall from y=38. The seven rows end
                                ' at y=59, inside the 38–60 attendee band.
                                dPrt.myText(.Names(k), 21 + (j * 11), 38 + (i * 3), 21 + (j * 11) + 9, 38 + (i * 3) + 3, "L", 0, 0, Nothing, 0, False, 0.45F)
                            Next
                        Next
                    End If
                    If .Content IsNot Nothing Then
                        For i = 0 To 22
                            ' There are 23 content lines per page, so page N starts at (N-1)*23.
                            ' The last line spans y 127–130, which meets the bottom of the outer
                            ' box at 130.
                            p = i + ((.NowPage - 1) * 23)
                            If UBound(.Content) < p Then Exit For
                            dPrt.myText(.Content(p), 21, 61 + (i * 3), 95, 61 + (i * 3) + 3, "L", 0, 0, Nothing, 0, False, 0.45F)
                        Next
                    End If

                ' In this layout the host and signature sit in the top row (x 60–95). There is no
                ' doctor or program row, so the attendee grid moves up to y=35.
                Case "NN022", "NN062"
                    dPrt.myCelText_ForVB(.Host, 22, 26, 60, 80, "L", 0, 0, Nothing, -1, False, 0.45F)
                    dPrt.myDrawPic(Sign, 75, 22, 95, 26, 0, 0, 0, 0)
                    dPrt.myCelText_ForVB(.pTime, 26, 30, 20, 45, "C", 0, 0, Nothing, -1, False, 0.45F)
                    dPrt.myCelText_ForVB(.Place, 26, 30, 60, 95, "L", 0, 0, Nothing, -1, False, 0.45F)
                    dPrt.myCelText_ForVB(.Theme, 30, 34, 20, 95, "L", 0, 0, Nothing, -1, False, 0.45F)

                    If .Names IsNot Nothing Then
                        ' Four rows of seven give 28 names per page. For example, page 3 starts at
                        ' index 56.
                        For i = 0 To 3
                            For j = 0 To 6
                                k = j + (i * 7) + ((.NowPage - 1) * 28)
                                If UBound(.Names) < k Then Exit For
                                dPrt.myText(.Names(k), 21 + (j * 11), 35 + (i * 3), 21 + (j * 11) + 9, 35 + (i * 3) + 3, "L", 0, 0, Nothing, 0, False, 0.45F)
                            Next
                        Next
                    End If
                    If .Content IsNot Nothing Then
                        ' Twenty-six content lines start at y=51, so page N starts at index
                        ' (N-1)*26.
                        For i = 0 To 25
                            p = i + ((.NowPage - 1) * 26)
                            If UBound(.Content) < p Then Exit For
                            dPrt.myText(.Content(p), 21, 51 + (i * 3), 95, 51 + (i * 3) + 3, "L", 0, 0, Nothing, 0, False, 0.45F)
                        Next
                    End If

                ' This layout is the same as NN021/NN023 without the Program value. It uses the
                ' same 49-name and 23-line paging.
                Case "NN040", "NN090"
                    dPrt.Font("굴림", 11, FontStyle.Regular, GraphicsUnit.Point, 1, False)
                    dPrt.myCelText_ForVB(.Doctor, 22, 26, 60, 95, "L", 0, 0, Nothing, -1, False, 0.45F)
                    dPrt.myCelText_ForVB(.pTime, 26, 30, 20, 45, "C", 0, 0, Nothing, -1, False, 0.45F)
                    dPrt.myCelText_ForVB(.Place, 26, 30, 60, 95, "L", 0, 0, Nothing, -1, False, 0.45F)

                    dPrt.myCelText_ForVB(.Host, 30, 34, 20, 30, "L", 0, 0, Nothing, -1, False, 0.45F)
                    dPrt.myDrawPic(Sign, 35, 30, 45, 34, 0, 0, 0, 0)

                    dPrt.myCelText_ForVB(.Theme, 34, 38, 20, 95, "L", 0, 0, Nothing, -1, False, 0.45F)

                    If .Names IsNot Nothing Then
                        For i = 0 To 6
                            For j = 0 To 6
                                k = j + (i * 7) + ((.NowPage - 1) * 49)
                                If UBound(.Names) < k Then Exit For
                                dPrt.myText(.Names(k), 21 + (j * 11), 38 + (i * 3), 21 + (j * 11) + 9, 38 + (i * 3) + 3, "L", 0, 0, Nothing, 0, False, 0.45F)
                            Next
                        Next
                    End If
                    If .Content IsNot Nothing Then
                        For i = 0 To 22
                            p = i + ((.NowPage - 1) * 23)
                            If UBound(.Content) < p Then Exit For
                            dPrt.myText(.Content(p), 21, 61 + (i * 3), 95, 61 + (i * 3) + 3, "L", 0, 0, Nothing, 0, False, 0.45F)
                        Next
                    End If
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Prints one template page with no values. The saved PrintSetting is used when present;
    ''' otherwise the default printer prints in portrait. Print runs the PrintPage handler before
    ''' Dispose is reached.
    ''' </summary>
    Private Sub psyPrintBlankForm()
        Dim Pd As New System.Drawing.Printing.PrintDocument

        If PrintSetting Is Nothing Then
            Pd.DefaultPageSettings.Landscape = False
        Else
            Pd.PrinterSettings = PrintSetting
        End If

        ' GroupTheraphyPrint never sets HasMorePages, so exactly one page is printed.
        AddHandler Pd.PrintPage, AddressOf GroupTheraphyPrint
        Pd.Print()
        Pd.Dispose()
    End Sub

    Private Sub GroupTheraphyPrint(ByVal Sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim dPrt As cspDrawPrint.clsDrawPrint = New cspDrawPrint.clsDrawPrint

        ' All coordinates used by PrintForm and PrintData stay within the 100 and 150 passed here:
        ' x up to 95, y up to 139.
        dPrt.Set_Position(e, 100, 150, 0, 0)

        ' Only the template is drawn here. PrintData is not called from this handler.
        PrintForm(dPrt)
        dPrt = Nothing
    End Sub

    ''' <summary>
    ''' Draws the static parts of the sheet: a two-line title, the outer box with the label column,
    ''' and then labels, row lines and logo for the psyGubun layout. Any psyGubun not listed gets
    ''' only the title and the outer box.
    ''' </summary>
    Private Sub PrintForm(ByVal dPrt As cspDrawPrint.clsDrawPrint)
        Dim LogoImage As Image = Nothing
        cspModCommon.modCommon.LogoSearch(LogoImage)
        dPrt.Font("굴림", 26, FontStyle.Bold, GraphicsUnit.Point, 1, False)
        ' Get_ProgName(False) gives the large 26pt title; Get_ProgName(True) gives the 14pt
        ' subtitle below it.
        dPrt.myCelText_ForVB(Get_ProgName(False), 8, 16, 5, 95, "C", 0, 0, Nothing, -1, False, 0.45F)

        dPrt.Font("굴림", 14, FontStyle.Bold, GraphicsUnit.Point, 1, False)
        dPrt.myCelText_ForVB(Get_ProgName(True), 17, 20, 5, 95, "C", 0, 0, Nothing, -1, False, 0.45F)

        dPrt.Pen(Brushes.Black, 1, Drawing2D.DashStyle.Solid, Nothing)
        dPrt.Font("굴림", 11, FontStyle.Regular, GraphicsUnit.Point, 1, False)
        ' The outer box spans x 5–95, y 22–130. A box with equal x values draws the vertical line
        ' at x=20 that separates labels from values.
        dPrt.myDrawBox(5, 22, 95, 130)
        dPrt.myDrawBox(20, 22, 20, 130)

        Select Case psyGubun
            Case "NN021", "NN023"
                dPrt.myCelText_ForVB("시행날짜", 22, 26, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("정신과전문의", 22, 26, 45, 60, "C", 0, 0, Nothing, -1, False, 0.45F)

                dPrt.myCelText_ForVB("시행시간", 26, 30, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("장 소", 26, 30, 45, 60, "C", 0, 0, Nothing, -1, False, 0.45F)

                dPrt.myCelText_ForVB("진행자", 30, 34, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("프로그램", 30, 34, 45, 60, "C", 0, 0, Nothing, -1, False, 0.45F)

                dPrt.myCelText_ForVB("프로그램주제", 34, 38, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("참 석 자", 38, 60, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)

                dPrt.myCelText_ForVB("프로그램", 85, 90, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("세부내용", 90, 95, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)

                ' The vertical lines at x 45 and 60 frame the second label column. Here they cover
                ' three rows (y 22–34), because doctor, place and program labels sit there.
                dPrt.myDrawBox(45, 22, 45, 34)
                dPrt.myDrawBox(60, 22, 60, 34)

                dPrt.myDrawBox(5, 26, 95, 26)
                dPrt.myDrawBox(5, 30, 95, 30)
                dPrt.myDrawBox(5, 34, 95, 34)
                dPrt.myDrawBox(5, 38, 95, 38)
                dPrt.myDrawBox(5, 60, 95, 60)

                dPrt.myDrawPic(LogoImage, 20, 134, 80, 139, 0, 0, 0, 0)

            Case "NN022", "NN062"
                dPrt.myCelText_ForVB("시행날짜", 22, 26, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("진행자", 22, 26, 45, 60, "C", 0, 0, Nothing, -1, False, 0.45F)

                dPrt.myCelText_ForVB("시행시간", 26, 30, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("장 소", 26, 30, 45, 60, "C", 0, 0, Nothing, -1, False, 0.45F)

                dPrt.myCelText_ForVB("프로그램주제", 30, 34, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("참 석 자", 34, 48, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)

                dPrt.myCelText_ForVB("프로그램", 80, 85, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("세부내용", 85, 90, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)

                ' Only two rows (y 22–30) have a second label column in this layout, so the
                ' vertical lines stop at y=30.
                dPrt.myDrawBox(45, 22, 45, 30)
                dPrt.myDrawBox(60, 22, 60, 30)

                dPrt.myDrawBox(5, 26, 95, 26)
                dPrt.myDrawBox(5, 30, 95, 30)
                dPrt.myDrawBox(5, 34, 95, 34)
                dPrt.myDrawBox(5, 50, 95, 50)

                dPrt.myDrawPic(LogoImage, 20, 90, 80, 100, 0, 0, 0, 0)

            Case "NN040", "NN090"
                dPrt.Font("굴림", 11, FontStyle.Regular, GraphicsUnit.Point, 1, False)
                dPrt.myCelText_ForVB("시행날짜", 22, 26, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("정신과전문의", 22, 26, 45, 60, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("시행시간", 26, 30, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("장 소", 26, 30, 45, 60, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("진행자", 30, 34, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("집단활동명", 34, 38, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("참 석 자", 38, 58, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("프로그램", 90, 95, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)
                dPrt.myCelText_ForVB("세부내용", 95, 100, 5, 20, "C", 0, 0, Nothing, -1, False, 0.45F)

                dPrt.myDrawBox(45, 22, 45, 30)
                dPrt.myDrawBox(60, 22, 60, 30)

                dPrt.myDrawBox(5, 26, 95, 26)
                dPrt.myDrawBox(5, 30, 95, 30)
                dPrt.myDrawBox(5, 34, 95, 34)
                dPrt.myDrawBox(5, 38, 95, 38)
                dPrt.myDrawBox(5, 60, 95, 60)

                dPrt.myDrawPic(LogoImage, 20, 90, 80, 100, 0, 0, 0, 0)
        End Select
    End Sub

    ''' <summary>
    ''' Opens the printer dialog. With no saved settings it starts from the trimmed
    ''' WSREC.ChurbangPrt, or from DevPrt when that is blank, resolved through GetPrintName, in
    ''' portrait. Settings are stored in PrintSetting only on OK, so Cancel keeps the previous
    ''' choice.
    ''' </summary>
    Private Sub btnPrinterSet_Click(sender As Object, e As EventArgs) Handles btnPrinterSet.Click
        Dim PD As New PrintDialog

        If PrintSetting Is Nothing Then
            Dim DefaultPrint As String = Trim(WSREC.ChurbangPrt)
            If Trim(WSREC.ChurbangPrt) = "" Then
                DefaultPrint = DevPrt
            End If

            PD.PrinterSettings.DefaultPageSettings.Landscape = False
            PD.PrinterSettings.PrinterName = GetPrintName(DefaultPrint, False)
        Else
            PD.PrinterSettings = PrintSetting
        End If

        If PD.ShowDialog = Windows.Forms.DialogResult.OK Then
            PrintSetting = PD.PrinterSettings
        End If


    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the code search dialog modally for the given JoJo group. A blank retMessage leaves the
    ''' text box unchanged. Otherwise the result replaces a blank box, or is appended on a new line
    ''' after the existing text.
    ''' </summary>
    Private Sub CodeSearch(ByVal Text As String, ByVal JoJo As String, ByVal Title As String, ByVal TextBox As DevComponents.DotNetBar.Controls.RichTextBoxEx)
        Dim SearchForm As New frmCodeSearch

        SearchForm.Text = Text
        SearchForm.JoJo = JoJo
        SearchForm.lblTitle.Text = Title
        SearchForm.ShowDialog()

        If Trim(SearchForm.retMessage) <> "" Then
            If Trim(TextBox.Text) = "" Then
                TextBox.Text = SearchForm.retMessage
            Else
                TextBox.Text = TextBox.Text & vbCrLf & SearchForm.retMessage
            End If
        End If

        SearchForm.Dispose()
        SearchForm = Nothing
    End Sub

    ''' <summary>
    ''' Opens the code registration dialog pre-filled with the category and the trimmed text box
    ''' contents. The dialog is placed so its right edge and top sit at the mouse pointer. Using
    ''' disposes it after ShowDialog returns.
    ''' </summary>
    Private Sub CodeInsert(ByVal Text As String, ByVal Gubun As String, ByVal TextBox As DevComponents.DotNetBar.Controls.RichTextBoxEx)
        Using CodeSave As New frmCodeInsert
            CodeSave.Text = Text
            CodeSave.cmbGubun.Text = Gubun
            CodeSave.txtJo.Text = Trim(TextBox.Text)
            CodeSave.CodeUsrR = gUsrR
            CodeSave.SetDesktopLocation(MousePosition.X - CodeSave.Size.Width, MousePosition.Y)
            CodeSave.ShowDialog()
        End Using
    End Sub

    Private Sub btnTheme_Click(sender As Object, e As EventArgs) Handles btnTheme.Click
        ' The JoJo codes F3, F1 and F2 pair with the Gubun strings of the matching save buttons,
        ' which start with the same code.
        Call CodeSearch("집단치료 주제조회", "F3", "주제조회", txtTheme)
    End Sub

    Private Sub btnThemeSave_Click(sender As Object, e As EventArgs) Handles btnThemeSave.Click
        Call CodeInsert("집단치료관련 코드등록", "F3 주제등록", txtTheme)
    End Sub

    Private Sub btnPlace_Click(sender As Object, e As EventArgs) Handles btnPlace.Click
        Call CodeSearch("집단치료 장소조회", "F1", "장소조회", txtPlace)
    End Sub

    Private Sub btnPlaceSave_Click(sender As Object, e As EventArgs) Handles btnPlaceSave.Click
        Call CodeInsert("집단치료관련 코드등록", "F1 장소등록", txtPlace)
    End Sub

    Private Sub btnContent_Click(sender As Object, e As EventArgs) Handles btnContent.Click
        Call CodeSearch("집단치료 치료내용조회", "F2", "치료내용조회", txtContent)
    End Sub

    Private Sub btnContentSave_Click(sender As Object, e As EventArgs) Handles btnContentSave.Click
        Call CodeInsert("집단치료관련 코드등록", "F2 치료내용등록", txtContent)
    End Sub


    Private Sub sprList_ActiveSheetChanged(sender As Object, e As EventArgs) Handles sprList.ActiveSheetChanged
        ' FormLoadChk holds off ListLoad until the form has finished loading, as it does in
        ' cmbPList_SelectedIndexChanged.
        If FormLoadChk = True Then
            ListLoad()
        End If
    End Sub

    ''' <summary>
    ''' Handles the paste and F9 keys for the four text boxes. Any exception, including one from the
    ''' clipboard calls, is dropped by the empty Catch. Handled is never set, so the key still
    ''' reaches the control.
    ''' </summary>
    Private Sub txtContent_KeyDown(sender As Object, e As KeyEventArgs) Handles txtContent.KeyDown, txtPlace.KeyDown, txtTheme.KeyDown, txtSContent.KeyDown
        Dim HotkeyM As HotkeyManager = Nothing
        Try
            If e.Control AndAlso e.KeyCode = Keys.V Then
                '서식적용 붙여넣을 경우 처리
                Clipboard.SetText(Clipboard.GetText(TextDataFormat.Rtf), TextDataFormat.Rtf)
            ElseIf e.KeyCode = Keys.F9 Then
                ' The name is compared at run time through late binding on sender. For
                ' txtSContent, F9 does nothing. For the other boxes, a HotkeyManager is built from
                ' the box and its Tag.
                If sender.Name = txtSContent.Name Then
                    '접속자사항
                    Exit Sub
                Else
                    HotkeyM = New HotkeyManager(sender, sender.Tag)
                End If
                HotkeyM.SetHotkeyValue()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub sprHis_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprHis.CellClick
        ' The menu opens only on a right click, and only when the history sheet has rows. The
        ' column-position item is shown only when both the ColumnHeader and RowHeader flags are
        ' set.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso sprHis.Sheets(0).RowCount <> 0 Then
            열위치변경.Visible = (e.ColumnHeader AndAlso e.RowHeader)

            ctmsHistory.Show(MousePosition)
        End If
    End Sub


    Private Sub 엑셀저장_Click(sender As Object, e As EventArgs) Handles 엑셀저장.Click
        SaveExcel("과거력리스트", sprHis, True)
    End Sub


    Private Sub 열위치변경_Click(sender As Object, e As EventArgs) Handles 열위치변경.Click
        ' After the column editor runs, SetColumnSettings reloads the saved column layout onto
        ' sprHis.
        cls스프레드칼럼수정.FormLoad(sprHis, Nothing)
        Call SetColumnSettings()
    End Sub
    Private Sub SetColumnSettings()
        cls스프레드칼럼수정.SettingLoad(sprHis, Nothing)
    End Sub

    Private Sub SetBatchSignVisible()
        ' The button is visible only when signing is enabled, the user's Bu is "06", and a group
        ' record is selected (_selectedPgAuto above 0).
        btnBatchSign.Visible = (WSREC.UseSign AndAlso gUsrR.Bu = "06" AndAlso _selectedPgAuto > 0L)
    End Sub

    Private Sub btnBatchSign_Click(sender As Object, e As EventArgs) Handles btnBatchSign.Click
        Dim tr As New clsPsyTheraphy
        Call tr.ShowPsyBatchSign(gUsrR, EMRDocSignAuto, _selectedPgAuto)
    End Sub

    Private Sub cmbPList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPList.SelectedIndexChanged
        If FormLoadChk = False Then Exit Sub
        ListLoad()
    End Sub

    ''' <summary>
    ''' Opens frmJyDelWithPS without blocking. Its Saup is resolved from the user's Jinchal for
    ''' today's date in yyyyMMdd form, for example "20250301".
    ''' </summary>
    Private Sub BtnJyAutoSave_Click(sender As System.Object, e As System.EventArgs) Handles BtnJyAutoSave.Click
        Dim fr As New frmJyDelWithPS
        Dim nalja = DateTime.Now.ToString("yyyyMMdd")

        With fr
            .Saup = DoctorSaupSeek3(gUsrR.Jinchal, nalja)
            .gUsrR = Me.gUsrR
            .EMRSignAuto = EMRSignAuto
            .Show()
        End With
    End Sub


    ''' <summary>
    ''' Deletes the jy entry for each cancelled single-therapy row that belongs to a group
    ''' (ps_pgauto &gt; 0) and has not been linked (ps_jyauto = 0).
    ''' </summary>
    Private Sub JyDCSave()
        Dim sql As String
        Dim result As IEnumerable(Of psysingletherapy)

        '2024년 11월 1일부터는 DC저장본이 오류가 나서 제거
        sql = " SELECT * FROM psysingletherapy WHERE ps_jyauto = 0 AND ps_cancel = '1' AND ps_pgauto > 0 AND ps_ymd >= '20241101' "

        result = DpQuery(Of psysingletherapy)(myCon, sql, Nothing, WSREC.DBDir)

        For Each r As psysingletherapy In result
            ' The jy tables are split by month: Ymd "20241115" gives table jy202411. The query
            ' runs against the database named by JinryoDir plus the row's Saup, and only rows with
            ' jy_dc = '0' match.
            sql = $" SELECT jy_auto FROM jy{Strings.Left(r.Ymd, 6)}
             WHERE jy_chart = @Chart AND jy_saup = @Saup AND jy_weibgu = @Weibgu
             AND jy_ymd = @ymd AND jy_yscode = @ysCode AND jy_dc = '0' "

            Dim jyAuto = DpQueryFirst(Of Integer)(myCon, sql, New With {.Chart = r.Chart, .Saup = r.Saup, .Weibgu = r.Weibgu, .Ymd = r.Ymd, .Yscode = r.Yscode}, WSREC.JinryoDir & r.Saup)

            ' A result of 0 or less is treated as no match, and the row is skipped.
            If jyAuto > 0 Then
                jyDelete(r.Saup, r.Chart, r.Ymd, jyAuto, r.Yscode, gUsrR, EMRSignAuto)
            End If
        Next
        ' The message appears after the loop however many rows were deleted, including none.
        cspModCommon.modCommon.Msg("DC 저장이 완료되었습니다.", MessageBoxButtons.OK, 1, "")
    End Sub

    '치료정보의 자료를 정신과 자동수가 기준으로 변경
    Private Sub JyAutoSave()
        ' Only rows that are not cancelled and still have ps_jyauto = 0 are read. Once a row gets
        ' its jy_auto, later runs skip it.
        Dim sql As String
        Dim result As IEnumerable(Of psysingletherapy)

        sql = " SELECT * FROM psysingletherapy WHERE ps_jyauto = 0 AND ps_cancel <> '1' AND ps_ymd >= '20241101' "

        result = DpQuery(Of psysingletherapy)(myCon, sql, Nothing, WSREC.DBDir)

        For Each r As psysingletherapy In result
            ' The month table and database are chosen as in JyDCSave. The only difference is that
            ' any jy_dc other than '1' matches.
            sql = $" SELECT jy_auto FROM jy{Strings.Left(r.Ymd, 6)}
               WHERE jy_chart = @Chart AND jy_saup = @Saup AND jy_weibgu = @Weibgu
               AND jy_ymd = @ymd AND jy_yscode = @ysCode AND jy_dc <> '1' {vbCrLf}"

            Dim jyAuto = DpQueryFirst(Of Integer)(myCon, sql, New With {.Chart = r.Chart, .Saup = r.Saup, .Weibgu = r.Weibgu, .Ymd = r.Ymd, .Yscode = r.Yscode}, WSREC.JinryoDir & r.Saup)

            If jyAuto > 0 Then
                sql = " UPDATE psysingletherapy SET ps_jyauto = @jyAuto WHERE ps_auto = @Auto"
                DpExecute(myCon, sql, New With {.jyAuto = jyAuto, .Auto = r.Auto}, "cs2002")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills in missing ps_username on non-cancelled rows by copying pg_username from the group
    ''' therapy record whose pg_auto equals the row's ps_pgauto.
    ''' </summary>
    Private Sub SingleTUserSave()
        Dim sql As String

        sql = " SELECT ps_auto, ps_pgauto FROM psysingletherapy WHERE ps_username is null and ps_cancel <> '1'"
        Dim rSet = DpQuery(Of psysingletherapy)(myCon, sql, Nothing, "cs2002")

        For Each r As psysingletherapy In rSet
            sql = " SELECT pg_username FROM psygrouptherapy WHERE pg_auto = @PgAuto "
            Dim pgAuto = DpQueryFirst(Of String)(myCon, sql, New With {.PgAuto = r.PgAuto}, "cs2002")

            ' In VB, Nothing compares equal to "". A missing group record or a null username
            ' therefore skips the update, just as an empty one does.
            If pgAuto <> "" Then
                sql = " UPDATE psysingletherapy SET ps_username = @pgData WHERE ps_auto = @Auto"
                DpExecute(myCon, sql, New With {.pgData = pgAuto, .Auto = r.Auto}, "cs2002")
            End If
        Next
    End Sub


End Class
