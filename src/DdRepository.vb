' Builds SQL filter fragments and passes them to shared helpers: GetDiseaseHistorys lists a
' chart's dd_gubun 'C' rows through GetList, and GetSkJsModel reads js_etc4 and js_etc5 of one js
' record through JsData.GetModel.
Imports MySql.Data.MySqlClient
Imports cspModCommon
Imports cspModCommon.DdData
Imports cspModCommon.SetupData
Imports IsCalculate = cspCalculateStructure.clsCalculateStructure.jsRecord

Public Class DdRepository
    ''' <summary>
    '''     initial 에서 사용
    ''' </summary>
    Friend Shared Function GetDiseaseHistorys(ddTbl As String, chart As String, symd As String, eymd As String) As List(Of DdModel)
        Dim extAddWhere = ""
        ' The date range applies only when both bounds are non-empty; otherwise every date is
        ' returned. Both bounds are inclusive text comparisons, e.g. '20200101' to '20201231'.
        If symd <> "" AndAlso eymd <> "" Then
            extAddWhere = $"
AND dd_ymd >= '{SqlText(symd)}'
AND dd_ymd <= '{SqlText(eymd)}'"
        End If

        Dim addWhere = $"
AND dd_chart = '{SqlText(chart)}'
AND dd_gubun = 'C' " & extAddWhere &
"
ORDER BY dd_ymd DESC, dd_saup, dd_weibgu, dd_yuhyung, dd_jinchal, dd_gubun DESC, dd_dup"
        Return GetList(ddTbl, "*", addWhere)
    End Function

    Shared Function GetSkJsModel(dbName As String, jsTbl As String, skCode As String, saup As String, chart As String, yuhyung As String, ymd As String) As IsCalculate
        Dim addWhere = $"
            AND js_saup = '{SqlText(saup)}'
            AND js_chart = '{SqlText(chart)}'
            AND js_yuhyung = '{SqlText(yuhyung)}'
            AND js_ymd = '{SqlText(ymd)}'
            AND js_skcode = '{SqlText(skCode)}'"
        Return JsData.GetModel(dbName, jsTbl, "js_etc4, js_etc5", addWhere)
    End Function

    ''' <summary>
    ''' Turns Nothing into an empty string and escapes any other value so it can sit inside a
    ''' single-quoted SQL literal.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        Return If(value Is Nothing, "", MySqlHelper.EscapeString(value))
    End Function
End Class
