''' <summary>
''' Keyword popup of the therapy history: a date range and space-separated keywords, handed to
''' the caller's delegate as (sDt As Date, eDt As Date, keywords As List(Of String)).
''' </summary>
Public Class frmSTheraphyHistorySearch
    Private ReadOnly myDelegate As [Delegate]

    Public Sub New(sDt As Date, eDt As Date, myDelegate As [Delegate], Optional TitleText As String = Nothing)
        InitializeComponent()
        dtiSYmd.Value = sDt
        dtiEYmd.Value = eDt
        Me.myDelegate = myDelegate
        If Trim(TitleText) <> "" Then Text = TitleText
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Dim keywords As List(Of String) = txtKeyword.Text.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).ToList()
        myDelegate.DynamicInvoke(dtiSYmd.Value.Date, dtiEYmd.Value.Date, keywords)
    End Sub

    Private Sub frmSTheraphyHistorySearch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Close()
    End Sub
End Class
