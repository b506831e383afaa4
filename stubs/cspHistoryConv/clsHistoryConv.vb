' Stand-in for the suite's history converter: rebuilds the diagnosis history (dd rows) of a patient's
' visits from the billing tables. The program loads it by file name through DllReflection.
Imports cspModCommon
Imports cspCalculateStructure.clsCalculateStructure
Imports MySql.Data.MySqlClient

Namespace cspHistoryConv

    Public Class clsHistoryConv

        Public Class VisitRow
            Public Property Auto As Double
            Public Property Saup As String
            Public Property Weibgu As String
            Public Property Chart As String
            Public Property Yuhyung As String
            Public Property Jinchal As String
            Public Property Ymd As String
        End Class

        ''' <summary>Writes the history of every live visit from Symd to Eymd that still has a live order.</summary>
        Public Sub HistoryAdd(Saup As String, Weibgu As String, Symd As String, Eymd As String, Chart As String, Yuhyung As String,
                              Jinchal As String, Hanbang As Boolean)
            Dim ddTbl = HistoryTableNameSeek(Chart, Hanbang)
            TableExist(myCon, "history", WSREC.DBDir, ddTbl, True)
            Dim db = WSREC.JinryoDir & Saup
            Dim month = Date.ParseExact(Left(Symd, 6) & "01", "yyyyMMdd", Nothing)
            Do While Format(month, "yyyyMM") <= Left(Eymd, 6)
                Dim ym = Format(month, "yyyyMM")
                If TableExists(db, "jr" & ym) AndAlso TableExists(db, "jy" & ym) Then
                    Dim sql = $" SELECT jr_auto AS Auto, jr_saup AS Saup, jr_weibgu AS Weibgu, jr_chart AS Chart, jr_yuhyung AS Yuhyung,
                         jr_jinchal AS Jinchal, jr_ymd AS Ymd FROM jr{ym} j
                         WHERE jr_saup = @Saup AND jr_weibgu = @Weibgu AND jr_chart = @Chart AND jr_yuhyung = @Yuhyung
                         AND jr_jinchal = @Jinchal AND jr_ymd BETWEEN @Symd AND @Eymd AND jr_dc <> '1'
                         AND EXISTS ( SELECT 1 FROM jy{ym} WHERE jy_jrauto = j.jr_auto AND jy_dc <> '1' ) "
                    For Each v In DpQuery(Of VisitRow)(myCon, sql, New With {Saup, Weibgu, Chart, Yuhyung, Jinchal, Symd, Eymd}, db)
                        Dim Jr As New jrRecord With {.Auto = v.Auto, .Saup = v.Saup, .Weibgu = v.Weibgu, .Chart = v.Chart,
                                                     .Yuhyung = v.Yuhyung, .Jinchal = v.Jinchal, .Ymd = v.Ymd}
                        HistorySave(Jr, ddTbl)
                    Next
                End If
                month = month.AddMonths(1)
            Loop
        End Sub

    End Class

    Module Program
        ''' <summary>cspHistoryConv connectionString DBDir JinryoDir Saup Weibgu Symd Eymd Chart Yuhyung Jinchal</summary>
        Sub Main(args As String())
            myCon = New MySqlConnection(args(0))
            WSREC.DBDir = args(1)
            WSREC.JinryoDir = args(2)
            Call New clsHistoryConv().HistoryAdd(args(3), args(4), args(5), args(6), args(7), args(8), args(9), False)
        End Sub
    End Module

End Namespace
