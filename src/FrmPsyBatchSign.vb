Imports cspModCommon
Imports cspModComSpread.modComSpread
Imports cspModels

''' <summary>
''' 정신과 일괄 서명: the view of PsyBatchSignPresenter. Lists the records the presenter finds and
''' hands back the ticked ones; the presenter lives on through its handlers of OnSearch/OnSign.
''' </summary>
Public Class FrmPsyBatchSign
    Implements IPsyBatchSign

    ''' <summary>
    ''' Raised both from the Shown handler and from the search button, so one search runs when the
    ''' form opens, without a click.
    ''' </summary>
    Public Event OnSearch() Implements IPsyBatchSign.OnSearch
    Public Event OnSign() Implements IPsyBatchSign.OnSign

    ''' <summary>
    ''' Kept in the same order as the sheet rows; SelectedModels matches the two by index, so only
    ''' LoadList should replace this list.
    ''' </summary>
    Private _models As New List(Of PsySingleTherapyModel)

    ''' <summary>
    ''' May be Nothing; LoadList then leaves every signature cell empty.
    ''' </summary>
    Public Property GetSignImage As SignImageDelegate Implements IPsyBatchSign.GetSignImage

    Public Property StartDate As Date Implements IPsyBatchSign.StartDate
        Get
            Return dtiStart.Value
        End Get
        Set(value As Date)
            dtiStart.Value = value
        End Set
    End Property

    Public Property EndDate As Date Implements IPsyBatchSign.EndDate
        Get
            Return dtiEnd.Value
        End Get
        Set(value As Date)
            dtiEnd.Value = value
        End Set
    End Property

    Public Property SearchPanelVisible As Boolean Implements IPsyBatchSign.SearchPanelVisible
        Get
            Return pnlSearch.Visible
        End Get
        Set(value As Boolean)
            pnlSearch.Visible = value
        End Set
    End Property

    Public ReadOnly Property IsSigned As Boolean Implements IPsyBatchSign.IsSigned
        Get
            Return chkSigned.Checked
        End Get
    End Property

    ''' <summary>The ticked therapy codes (ps_gubun), e.g. "NN021".</summary>
    Public ReadOnly Property CheckedItems As String() Implements IPsyBatchSign.CheckedItems
        Get
            ' Each list item reads "CODE name" and every code has five characters, so Left 5 keeps
            ' just the code, e.g. "NN021".
            Return lstKinds.CheckedItems.Cast(Of String).Select(Function(s) Strings.Left(s, 5)).ToArray
        End Get
    End Property

    Public ReadOnly Property SelectedModels As List(Of PsySingleTherapyModel) Implements IPsyBatchSign.SelectedModels
        Get
            ' Uses the index overload of Where, so row i of the sheet must still match _models(i);
            ' an empty 선택 cell counts as unticked.
            Return _models.Where(Function(m, i) CBool(If(CellX(sprList.Sheets(0), i, "선택").Value, False))).ToList
        End Get
    End Property

    Public Sub LoadList(models As IEnumerable(Of PsySingleTherapyModel)) Implements IPsyBatchSign.LoadList
        _models = models.ToList
        Dim sv = sprList.Sheets(0)
        ' Setting RowCount first gives each index in the loop a row and drops rows left over from
        ' a longer earlier list.
        sv.RowCount = _models.Count
        For i As Integer = 0 To _models.Count - 1
            Dim m = _models(i)
            CellX(sv, i, "선택").Value = False
            CellX(sv, i, "일자").Value = sFormat(m.Ymd, "0000-00-00")
            CellX(sv, i, "시간").Value = $"{m.Stime} ~ {m.Etime}"
            CellX(sv, i, "종류").Value = Get_psyName(m.Gubun)
            CellX(sv, i, "환자명").Value = m.Suname
            CellX(sv, i, "차트").Value = m.Chart
            CellX(sv, i, "작성자").Value = m.UserName
            CellX(sv, i, "서명일시").Value = sFormat(m.Docdate, "0000-00-00 00:00:00")
            ' The ?. call yields Nothing when no GetSignImage is set, so the cell stays empty
            ' rather than throwing.
            CellX(sv, i, "서명").Value = If(m.Docsign Is Nothing, Nothing, GetSignImage?.Invoke(System.Text.Encoding.UTF8.GetString(m.Docsign)))
        Next
    End Sub

    Private Sub FrmPsyBatchSign_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fourteen kinds, each added already ticked, so CheckedItems returns all fourteen codes
        ' until the user unticks some.
        For Each code In {"NN001", "NN002", "NN003", "NN004", "NN005", "NN011", "NN012", "NN013", "NN021", "NN022", "NN023", "NN040", "NN062", "NN090"}
            lstKinds.Items.Add($"{code} {Get_psyName(code)}", True)
        Next
    End Sub

    ''' <summary>
    ''' Shown fires after Load, so the kind list is filled before this first search reads
    ''' CheckedItems.
    ''' </summary>
    Private Sub FrmPsyBatchSign_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        RaiseEvent OnSearch()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        RaiseEvent OnSearch()
    End Sub

    Private Sub btnSign_Click(sender As Object, e As EventArgs) Handles btnSign.Click
        RaiseEvent OnSign()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
