' Lists treatment records in a date range that join to a therapy row, and deletes the rows the
' user ticks. JYSearch runs the query, keeps only pairs whose therapy JyAuto is zero, and stores
' each pair in its row's checkbox cell tag. JYDel reads those tags back, so deletion depends on a
' prior search. Saup, gUsrR and EMRSignAuto are public fields that are read here but never set
' here.
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports cspVarSetup.clsVarSetup
Imports cspModels.Cs2002
Imports cspModels.Jinryo

Public Class frmJyDelWithPS

    ''' <summary>
    ''' Appended to WSREC.JinryoDir to form the schema name used in the search query.
    ''' </summary>
    Public Saup As String
    Public gUsrR As cspVarSetup.clsVarSetup.userRecord
    Public EMRSignAuto As String

    ''' <summary>
    ''' Pairs one treatment record with its joined therapy row; each listed row keeps one in its
    ''' checkbox cell tag.
    ''' </summary>
    Public Class JyPs
        Public Property PST As psysingletherapy
        Public Property JY As TreatmentRecord
    End Class
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Dispose()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        JYSearch()
    End Sub

    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click
        JYDel()
    End Sub
    Private Sub JYSearch()
        Dim SDate As Date = dti_Symd.Value
        ' Despite the names, jyto holds the start date and jyfr the end date. The first six
        ' characters of jyto (yyyyMM) pick the monthly table, so a range that runs into a later
        ' month still reads only the start month's table.
        Dim jyto As String = SDate.ToString("yyyyMMdd")
        Dim EDate As Date = dti_Eymd.Value
        Dim jyfr As String = EDate.ToString("yyyyMMdd")

        Dim tbl As String = WSREC.JinryoDir & Saup
        Dim sqlstr As String = $" SELECT jy_auto, jy_myung, jy_yscode, jy_chart, jy_yuhyung, jy_saup, jy_jinchal, jy_ymd,
             ps_jyauto, ps_suname, ps_sex, ps_age, ps_bscode, ps_ibymd 
             FROM {tbl}.jy{Strings.Left(jyto, 6)} j
             LEFT JOIN psysingletherapy p 
             on (jy_yscode = ps_yscode and jy_chart = ps_chart and jy_ymd = ps_ymd and jy_saup = ps_saup and jy_weibgu = ps_weibgu)
             WHERE j.jy_dc <> '1' AND p.ps_cancel <> '1' and jy_ymd BETWEEN @Symd AND @Eymd "

        ' The jy_ columns come first and the ps_ columns begin at ps_jyauto, the column name
        ' passed last. The lambda pairs each mapped record with its therapy row.
        Dim psjys As IEnumerable(Of JyPs) = DpQuery(Of TreatmentRecord, psysingletherapy, JyPs)(myCon, sqlstr, Function(JY, PST) New JyPs() With {.JY = JY, .PST = PST}, New With {.Symd = jyto, .Eymd = jyfr}, "cs2002", "ps_jyauto")
        Dim shtS As FarPoint.Win.Spread.SheetView = sprList.Sheets(0)
        Dim cRow As Integer
        shtS.RowCount = 0
        For Each psjy In psjys
            Dim pS As psysingletherapy = psjy.PST
            Dim jY As TreatmentRecord = psjy.JY

            ' cRow counts only the listed rows, so the sheet grows one row at a time with no gaps.
            If pS.JyAuto = 0 Then
                shtS.RowCount = cRow + 1
                CellX(shtS, cRow, "C").CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType
                CellX(shtS, cRow, "C").Tag = psjy
                CellX(shtS, cRow, "환자성명").Value = pS.Suname
                CellX(shtS, cRow, "성").Value = pS.Sex
                CellX(shtS, cRow, "나이").Value = pS.Age
                CellX(shtS, cRow, "차트번호").Value = jY.Chart
                CellX(shtS, cRow, "유형").Value = jY.Yuhyung
                CellX(shtS, cRow, "병실").Value = pS.Bscode
                ' Val makes the stored eight-digit value numeric, and the pattern inserts dashes
                ' after the fourth and sixth digits.
                CellX(shtS, cRow, "입원일자").Value = Format$(Val(pS.Ibymd), "0000-00-00")
                CellX(shtS, cRow, "사업").Value = jY.Saup
                CellX(shtS, cRow, "진찰실").Value = jY.Jinchal
                CellX(shtS, cRow, "약수가코드").Value = jY.Yscode
                CellX(shtS, cRow, "명칭").Value = jY.Myung
                cRow += 1
            End If

        Next

    End Sub
    Private Sub JYDel()
        Dim jY As TreatmentRecord
        Dim psj As New JyPs
        Dim sNo As Integer = 0
        Dim shtS As FarPoint.Win.Spread.SheetView = sprList.Sheets(0)

        For R As Integer = 0 To shtS.RowCount - 1
            If CellX(shtS, R, "C").Value = True Then
                psj = CellX(shtS, R, "C").Tag
                If psj IsNot Nothing Then
                    jY = psj.JY
                    ' Records whose Auto is zero or less are skipped rather than passed to
                    ' jyDelete.
                    If jY.Auto > 0 Then
                        jyDelete(jY.Saup, jY.Chart, jY.Ymd, jY.Auto, jY.Yscode, gUsrR, EMRSignAuto)
                    End If
                End If
                ' Counts every ticked row, including those skipped for a missing tag or a
                ' non-positive Auto, so the warning below appears only when nothing is ticked.
                sNo += 1
            End If
        Next R
        shtS = Nothing

        If sNo = 0 Then
            Msg("삭제할 자료를 선택하세요!!", MessageBoxButtons.OK, 1, "")
        End If

    End Sub

End Class
