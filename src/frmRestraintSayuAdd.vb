' Keeps a MySQL table of code and reason pairs, named restraintmsayu, and lists its rows in a
' Spread sheet that has a checkbox column "C". The constructor creates the table if it is missing
' and then loads the list. Save refuses a code that already exists, then inserts the row. Delete
' gathers the codes of the checked rows and removes them one at a time. Both Save and Delete then
' call Init and ListLoad, so the inputs are cleared and the sheet shows the table again.
Imports cspModComSpread.modComSpread
Imports cspModCommon.modCommon
Imports MySql.Data.MySqlClient

Public Class frmRestraintSayuAdd

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        Call SpreadSetCursor(Me)

        ' The table is created before ListLoad runs, because ListLoad selects from it.
        If TableExist(myCon, "", WSREC.DBDir, "restraintmsayu", False) = False Then
            TableCreate(myCon, "", WSREC.DBDir, "restraintmsayu")
        End If

        Call ListLoad()
    End Sub
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        Call Init()
    End Sub

    Private Sub Init()
        txtCode.Text = ""
        rtbSayu.Text = ""

        ' Unchecks every row, so rows selected earlier are not picked up by a later delete.
        With sprSayu.Sheets(0)
            For r = 0 To .RowCount - 1
                If CellX(sprSayu.Sheets(0), r, "C").Value = True Then CellX(sprSayu.Sheets(0), r, "C").Value = False
            Next
        End With
    End Sub

    Private Sub ListLoad()
        Dim SQL As String
        Dim dt As DataTable
        Dim i As Int32

        SQL = " SELECT * FROM restraintmsayu ORDER BY rrms_code ASC "

        dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        With sprSayu.Sheets(0)
            ' Setting the row count to zero clears the old rows first, so an empty result leaves
            ' the sheet empty.
            .RowCount = 0

            If (dt.Rows.Count) <> 0 Then
                .RowCount = dt.Rows.Count

                ' i starts at zero and the rows are filled in ascending code order, as the query
                ' sorts them.
                For Each Rows As DataRow In dt.Rows
                    CellX(sprSayu.Sheets(0), i, "코드").Value = Rows("rrms_code")
                    CellX(sprSayu.Sheets(0), i, "사유").Value = Rows("rrms_sayu")
                    i += 1
                Next

                ' Each row grows to fit its tallest cell: 25 for one line plus 15 for each extra
                ' line feed. For example, a reason with two line feeds has 3 lines and needs 25 +
                ' 2 × 15 = 55. Rows are only made taller here, never shorter.
                For row As Int32 = 0 To .RowCount - 1
                    For col As Int32 = 0 To .ColumnCount - 1
                        Dim txt As String = .GetText(row, col)
                        Dim numOfLines As Int32 = 1

                        For Each s As Char In txt
                            If s = vbLf Then numOfLines += 1
                        Next

                        Dim NeedHeight As Int32 = 25 + (numOfLines - 1) * 15
                        If NeedHeight > .Rows(row).Height Then .Rows(row).Height = NeedHeight
                    Next
                Next
            End If
        End With


    End Sub

    Private Function CodeChk(Code As String) As Boolean
        Dim dt As DataTable
        Dim SQL As String

        ' Returns True when at least one row already has this escaped code.
        SQL = String.Format(" SELECT 1 FROM restraintmsayu WHERE rrms_code = '{0}' ", MySqlHelper.EscapeString(Code))
        dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        If dt.Rows.Count <> 0 Then Return True Else Return False
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim Code, Sayu As String
        Dim SQL As String

        Code = txtCode.Text
        Sayu = rtbSayu.Text

        If CodeChk(Code) = True Then
            Call Msg("코드가 겹칩니다. 다른 코드를 입력해주세요!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Both values are escaped before they go into the statement.
        SQL = String.Format(" INSERT INTO restraintmsayu SET
               rrms_code = '{0}', 
               rrms_sayu = '{1}' ", MySqlHelper.EscapeString(Code), MySqlHelper.EscapeString(Sayu))

        Call My_EXECUTE(myCon, SQL, WSREC.DBDir)

        Call Init()
        Call ListLoad()
    End Sub

    Private Sub sprSayu_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprSayu.CellClick
        Dim cnt As Int32

        With sprSayu.Sheets(0)
            ' A left click on the "C" header counts the unchecked rows in cnt. If some rows are
            ' unchecked, every row becomes checked. If none are unchecked, every row becomes
            ' unchecked. For example, with 5 rows and 2 unchecked, cnt is 2 and all 5 become
            ' checked.
            If e.Button = MouseButtons.Left And e.ColumnHeader = True Then
                If e.Column = .Columns("C").Index Then
                    For r As Int32 = 0 To .RowCount - 1
                        If .Cells(r, .Columns("C").Index).Value = False Then cnt += 1
                    Next

                    If cnt > 0 And cnt <> .RowCount Then
                        For r As Int32 = 0 To .RowCount - 1
                            If .Cells(r, .Columns("C").Index).Value = False Then .Cells(r, .Columns("C").Index).Value = True
                        Next
                    ElseIf cnt = 0 Then
                        For r As Int32 = 0 To .RowCount - 1
                            .Cells(r, .Columns("C").Index).Value = False
                        Next
                    ElseIf cnt = .RowCount Then
                        For r As Int32 = 0 To .RowCount - 1
                            .Cells(r, .Columns("C").Index).Value = True
                        Next
                    End If
                End If

            ElseIf e.Button = MouseButtons.Left And e.ColumnHeader = False Then
                ' A left click on any cell of a row flips that row's checkbox.
                If CellX(sprSayu.Sheets(0), e.Row, "C").Value = False Then
                    CellX(sprSayu.Sheets(0), e.Row, "C").Value = True
                Else
                    CellX(sprSayu.Sheets(0), e.Row, "C").Value = False
                End If
            End If
        End With

    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        Dim CodeList As New List(Of String)

        With sprSayu.Sheets(0)
            ' Collects the "코드" value of each checked row.
            For r = 0 To .RowCount - 1
                If CellX(sprSayu.Sheets(0), r, "C").Value = True Then
                    CodeList.Add(CellX(sprSayu.Sheets(0), r, "코드").Value)
                End If
            Next
        End With

        Call DelSayu(CodeList)
    End Sub

    Private Sub DelSayu(CodeList As List(Of String))
        Dim SQL As String

        For r As Int32 = 0 To CodeList.Count - 1
            ' A Nothing code becomes an empty string before escaping, and each code is removed by
            ' its own statement.
            SQL = String.Format(" DELETE FROM restraintmsayu WHERE rrms_code = '{0}' ", MySqlHelper.EscapeString(If(CodeList(r), "")))
            Call My_EXECUTE(myCon, SQL, WSREC.DBDir)
        Next

        Call Msg("삭제되었습니다.", MessageBoxButtons.OK, 1, "")

        Call Init()
        Call ListLoad()
    End Sub

    Private Sub txtCode_Leave(sender As Object, e As EventArgs) Handles txtCode.Leave
        ' Numeric text is padded to four digits, so "7" becomes "0007". Longer numbers keep all
        ' their digits.
        If IsNumeric(txtCode.Text) Then txtCode.Text = Format(Val(txtCode.Text), "0000")
    End Sub

    Private Sub txtCode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCode.KeyDown
        ' Key code 13 is Enter, which moves the focus to the reason box.
        If e.KeyCode = 13 Then rtbSayu.Select()
    End Sub

    Private Sub txtCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCode.KeyPress
        ' Character codes 48 to 57 are the digits '0' to '9' and 8 is backspace. Any other typed
        ' key is marked handled, so it is dropped.
        If (e.KeyChar > Chr(47) And e.KeyChar < Chr(58)) Or e.KeyChar = Convert.ToChar(8) Then
            'Key Press PASS
        Else
            e.Handled = True
        End If
    End Sub

End Class
