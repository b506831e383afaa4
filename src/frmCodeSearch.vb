Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

''' <summary>
''' Phrase-code picker over table ss: lists the phrases of kind JoJo and hands the chosen one back
''' in retCode / retMessage (both "" when closed without a choice).
''' </summary>
Public Class frmCodeSearch
    ''' <summary>
    ''' JoJo must be set before the form loads, because Load lists the phrases whose ss_gubun equals
    ''' it.
    ''' </summary>
    Public JoJo As String = ""
    Public retCode As String = ""
    Public retMessage As String = ""

    Private Sub frmCodeSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call ListLoad()
        txtSearch.Select()
    End Sub

    Private Sub ListLoad()
        ' The search text is wrapped in % so it matches anywhere in either the code or the phrase.
        ' An empty search lists every phrase of the kind.
        Dim rows = DpQuery(Of Object)(myCon, " SELECT ss_code, ss_myung FROM ss WHERE ss_gubun = @JoJo AND (ss_code LIKE @Find OR ss_myung LIKE @Find) ORDER BY ss_code ",
                                      New With {JoJo, .Find = "%" & Trim(txtSearch.Text) & "%"}, WSREC.DBDir)
        With sprCode.Sheets(0)
            .RowCount = rows.Count
            For i As Integer = 0 To rows.Count - 1
                ' Each row from DpQuery(Of Object) is read as a dictionary of column names, and
                ' appending "" turns a null value into "".
                Dim d = CType(rows(i), IDictionary(Of String, Object))
                CellX(sprCode.Sheets(0), i, "코드").Value = d("ss_code") & ""
                CellX(sprCode.Sheets(0), i, "내용").Value = d("ss_myung") & ""
                ' Rows are at least 22 high and grow to fit a phrase that wraps.
                .Rows(i).Height = Math.Max(22, .GetPreferredRowHeight(i))
            Next
        End With
    End Sub

    Private Sub Choose(ByVal Row As Integer)
        ' Out-of-range rows, such as ActiveRowIndex -1 or any row of an empty list, are ignored,
        ' and the form stays open.
        If Row < 0 OrElse Row >= sprCode.Sheets(0).RowCount Then Exit Sub
        retCode = CellX(sprCode.Sheets(0), Row, "코드").Text
        retMessage = CellX(sprCode.Sheets(0), Row, "내용").Text
        ' The return values are set before Close, so the caller can read them after the dialog
        ' ends.
        Me.Close()
    End Sub

    Private Sub sprCode_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprCode.CellDoubleClick
        ' Double-clicks on the column header choose nothing.
        If e.ColumnHeader Then Exit Sub
        Choose(e.Row)
    End Sub

    Private Sub btnChoice_Click(sender As Object, e As EventArgs) Handles btnChoice.Click
        Choose(sprCode.Sheets(0).ActiveRowIndex)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Call ListLoad()
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then Call ListLoad()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
