' Edits rows in the ss table, each keyed by a two-character category taken from cmbGubun plus a
' code. A row is saved or deleted from the code and content boxes. Enter in the code box loads
' existing content. The lookup button opens a search dialog that fills both boxes. Numeric codes
' are padded to eight digits on Enter, on leaving the box and before saving, so lookups, deletes
' and saves use the same key. Saving also writes CodeUsrR.ID into the row.
Imports cspModCommon.modCommon
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports cspVarSetup.clsVarSetup

''' <summary>
''' 공통_서식코드 등록 Form
''' </summary>
Public Class frmCodeInsert
    Inherits OfficeForm

    ''' <summary>
    ''' User Record 구조체
    ''' </summary>
    Public CodeUsrR As userRecord             'IN : user record

    ''' <summary>
    ''' 버튼 클릭 이벤트 처리
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) _
    Handles btnSave.Click, btnCancel.Click, btnDel.Click
        ' The clicked button's Name is upper-cased and compared with upper-cased literals, so one
        ' handler serves all three buttons.
        Select Case CType(sender, ButtonX).Name.ToUpper
            Case "btnSave".ToUpper
                ' If validation fails, the boxes are left as typed so the user can correct them;
                ' only a successful save clears them.
                If Not Savego() Then Exit Sub

                txtCode.Text = ""
                txtJo.Text = ""

                Call txtCode.Focus()

            Case "btnDel".ToUpper
                ' The boxes are cleared below even when Deletego returns early because the code is
                ' empty or the user answered No.
                Call Deletego()

                txtCode.Text = ""
                txtJo.Text = ""

                Call txtCode.Focus()

            Case "btnCancel".ToUpper
                txtCode.Text = ""
                txtJo.Text = ""

                Call txtCode.Focus()

        End Select

    End Sub

    ''' <summary>
    ''' 종료
    ''' </summary>
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) _
    Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 서식코드조회화면 연결
    ''' </summary>
    Private Sub btnJo_Click(sender As System.Object, e As System.EventArgs) _
    Handles btnJo.Click

        Dim myMessage As String
        Dim myCode As String

        ' The combo text is split into a two-character key and a name starting at position 4, so
        ' "AB XYZ" gives key "AB" and name "XYZ".
        Dim strJoJo As String = Strings.Left(cmbGubun.Text, 2)
        Dim MyMyung As String = Mid(cmbGubun.Text, 4)

        Dim nPos As Integer = Len(MyMyung)
        ' Drops the last two characters of the name. A 10-character combo text gives 7 characters
        ' from position 4, of which 5 are kept. A shorter name leaves nothing.
        nPos = Math.Max(nPos - 2, 0)

        MyMyung = Strings.Left(MyMyung, nPos)

        Using cForm As New cyroTix.frmCodeSearch

            cForm.JoJo = strJoJo
            cForm.lblTitle.Text = MyMyung & " 조회"

            ' Puts the dialog's top-right corner at the pointer, so it opens to the left of where
            ' the user clicked.
            cForm.SetDesktopLocation(Control.MousePosition.X - cForm.Size.Width, Control.MousePosition.Y)
            cForm.ShowDialog()

            ' The dialog's returned code and message replace both boxes whatever they held before.
            myMessage = cForm.retMessage
            myCode = cForm.retCode

            txtCode.Text = myCode
            txtJo.Text = myMessage

        End Using

    End Sub

    ''' <summary>
    ''' 저장
    ''' </summary>
    Private Function Savego() As Boolean
        Dim mySql As String

        Dim mygbn As String = Strings.Left(cmbGubun.Text, 2)
        Dim mycode As String = Trim(txtCode.Text)
        ' The content is escaped here and inserted into the REPLACE below as is, while the other
        ' values are escaped where they are used.
        Dim MyMyung As String = SqlStr(Trim(txtJo.Text), 0)
        ' This keeps the whole name from position 4, unlike btnJo_Click, which drops its last two
        ' characters.
        Dim gumyung As String = Mid(cmbGubun.Text, 4)

        If mygbn = "" Then
            Call Msg("구분을 선택하시고 저장하여 주십시요.", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        If mycode = "" Then
            Call Msg("코드를 입력하고 저장하여 주십시요.", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        If MyMyung = "" Then
            Call Msg("내용을 입력하시고 저장하여 주십시요.", MessageBoxButtons.OK, 1, "")
            Return False
        End If

        ' MyMyung was already read from txtJo, so any change Text_Return makes to the box does not
        ' reach the saved value.
        Call Text_Return(txtJo)

        If IsNumeric(mycode) Then
            ' For example, "123" becomes "00000123". A non-numeric code is saved trimmed but
            ' otherwise as typed.
            mycode = Format(Val(mycode), "00000000")
        End If

        txtCode.Text = mycode

        ' Removing any existing row for this category and code first means the REPLACE below
        ' writes a fresh row.
        mySql = " DELETE FROM ss WHERE ss_gubun = '" & SqlStr(mygbn, 0) & "' AND ss_code = '" & SqlStr(mycode, 0) & "'"

        Call My_EXECUTE(myCon, mySql, "")

        mySql = " REPLACE INTO ss "
        mySql = mySql & vbLf _
                        & " ( ss_gubun, ss_gubunmyung, ss_code, ss_myung, ss_username, ss_etc1, ss_etc2, ss_etc3, ss_etc4, ss_etc5 ) "
        mySql = mySql & vbLf & " VALUES ( "
        mySql = mySql & vbLf _
                        & " '" & SqlStr(mygbn, 0) & "', '" & SqlStr(gumyung, 0) & "', '" & SqlStr(mycode, 0) & "', '" & MyMyung & "' , '" & SqlStr(CodeUsrR.ID, 0) & "', '', '', '', '', '')"

        Call My_EXECUTE(myCon, mySql, "")
        Return True
    End Function

    ''' <summary>
    ''' 삭제
    ''' </summary>
    Private Sub Deletego()
        Dim mySql As String

        Dim mygbn As String = Strings.Left(cmbGubun.Text, 2)
        Dim mycode As String = Trim(txtCode.Text)
        Dim MyMyung As String = Trim(txtJo.Text)

        If mycode = "" Then
            Call Msg("입력된 코드가 없습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Any answer other than No goes on to delete the row.
        If Msg(mycode & " 를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub

        mySql = " DELETE FROM ss WHERE ss_gubun = '" & SqlStr(mygbn, 0) & "' AND ss_code = '" & SqlStr(mycode, 0) & "'"

        Call My_EXECUTE(myCon, mySql, "")

    End Sub

    ''' <summary>
    ''' 서식코드 입력
    ''' </summary>
    Private Sub txtCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
    Handles txtCode.KeyDown
        Dim mySql As String
        Dim DsJo As DataTable

        Dim mygbn As String = Strings.Left(cmbGubun.Text, 2)

        If e.KeyCode = Keys.Enter Then

            If IsNumeric(txtCode.Text) Then

                txtCode.Text = Format(Val(txtCode.Text), "00000000")

            End If

            mySql = " SELECT ss_myung FROM ss "
            mySql = mySql & " WHERE ss_gubun = '" & SqlStr(mygbn, 0) & "'"
            mySql = mySql & " AND ss_code = '" & SqlStr(Trim(txtCode.Text), 0) & "'"

            DsJo = My_SELECT(myCon, mySql, "")

            ' When a row matches, its content is shown and focus stays on the code box; when none
            ' matches, focus moves to the content box so a new entry can be typed.
            If DsJo.Rows.Count > 0 Then

                txtJo.Text = Trim(CStr(DsJo.Rows(0)("ss_myung"))) & ""

            Else
                txtJo.Focus()
            End If

            DsJo = Nothing

        End If

    End Sub

    ''' <summary>
    ''' 코드 포마트
    ''' </summary>
    Private Sub txtCode_Leave(sender As Object, e As System.EventArgs) _
       Handles txtCode.Leave

        ' This uses the same padding as the Enter key and Savego, so a code the user tabs away
        ' from shows in its stored form.
        If IsNumeric(txtCode.Text) Then
            txtCode.Text = Format(Val(txtCode.Text), "00000000")
        End If

    End Sub

End Class
