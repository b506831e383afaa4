Imports cspModCommon
Imports cspModels
Imports cspVarSetup.clsVarSetup

''' <summary>
''' 정신과 일괄 서명: lists the therapy records of a period (or of one group session, pgAuto) that
''' the doctor has or has not signed, and writes the doctor's sign into the chosen ones
''' (ps_docdate, ps_docuser, ps_docsign, as the group form signs).
''' </summary>
Public Class PsyBatchSignPresenter
    Private WithEvents _view As IPsyBatchSign
    Private ReadOnly _mUsrR As userRecord
    Private ReadOnly _emrDocSignAuto As String
    Private ReadOnly _pgAuto As Long

    Public Sub New(view As IPsyBatchSign, mUsrR As userRecord, emrDocSignAuto As String, pgAuto As Long)
        _view = view
        _mUsrR = mUsrR
        _emrDocSignAuto = emrDocSignAuto
        _pgAuto = pgAuto
        _view.GetSignImage = AddressOf SignImage
        _view.StartDate = Date.Today.AddMonths(-1)
        _view.EndDate = Date.Today
        _view.SearchPanelVisible = (pgAuto = 0)
    End Sub

    Private Function SignImage(signAuto As String) As Image
        Dim img As Image = Nothing
        EMRSignReadFromNumber(signAuto, img)
        Return img
    End Function

    ''' <summary>Unsigned: records of the doctor's patients with no ps_docdate; signed: those this user signed.</summary>
    Private Sub View_OnSearch() Handles _view.OnSearch
        Dim sql = " SELECT * FROM psysingletherapy WHERE ps_cancel <> '1' "
        If _pgAuto > 0 Then
            sql &= " AND ps_pgauto = @PgAuto "
        Else
            sql &= " AND ps_ymd BETWEEN @SYmd AND @EYmd AND ps_gubun IN @Kinds "
        End If
        sql &= If(_view.IsSigned, " AND ps_docdate <> '' AND ps_docuser = @ID ", " AND ps_docdate = '' AND ps_jinchal = @Jinchal ")
        sql &= " ORDER BY ps_ymd, ps_stime, ps_suname "
        _view.LoadList(DpQuery(Of PsySingleTherapyModel)(myCon, sql, New With {.PgAuto = _pgAuto, .SYmd = Format(_view.StartDate, "yyyyMMdd"),
                       .EYmd = Format(_view.EndDate, "yyyyMMdd"), .Kinds = _view.CheckedItems, _mUsrR.ID, _mUsrR.Jinchal}, WSREC.DBDir))
    End Sub

    Private Sub View_OnSign() Handles _view.OnSign
        Dim sign = If(_emrDocSignAuto Is Nothing, Nothing, System.Text.Encoding.UTF8.GetBytes(_emrDocSignAuto))
        For Each m In _view.SelectedModels
            DpExecute(myCon, " UPDATE psysingletherapy SET ps_docdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s'), ps_docuser = @ID, ps_docsign = @sign WHERE ps_auto = @Auto ",
                      New With {_mUsrR.ID, sign, m.Auto}, WSREC.DBDir)
        Next
        View_OnSearch()
    End Sub
End Class
