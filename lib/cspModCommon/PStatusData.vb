Namespace cspModCommon

    ''' <summary>Patient status checks made before a patient is added to a record.</summary>
    Public NotInheritable Class PStatusData

        ''' <summary>
        ''' "Y" to go on. For an inpatient (weibgu "1") not admitted on ymd, asks first and returns
        ''' "N" when the user says no; "U" when the chart is unknown.
        ''' </summary>
        Public Shared Function ShowCheckMsg(ByVal user As Object, ByVal saup As String, ByVal chart As String, ByVal weibgu As String, ByVal ymd As Object) As String
            If TypeOf ymd Is Date Then ymd = CDate(ymd).ToString("yyyyMMdd")
            Dim known = DpQueryFirst(Of Integer)(myCon, "SELECT COUNT(*) FROM wj WHERE wj_chart = @Chart",
                                                  New With {.Chart = chart}, WSREC.DBDir)
            If known = 0 Then
                Msg("등록되지 않은 환자입니다. [" & chart & "]", MessageBoxButtons.OK, 3, "")
                Return "U"
            End If
            If weibgu <> "1" Then Return "Y"
            Dim admitted = DpQueryFirst(Of Integer)(myCon,
                "SELECT COUNT(*) FROM it WHERE it_chart = @Chart AND (it_saup = @Saup OR (it_saup = '' AND @Saup = '01')) " &
                "AND it_gubun <> '2' AND it_ibymd <= @Ymd AND (it_teymd = '' OR it_teymd >= @Ymd)",
                New With {.Chart = chart, .Saup = saup, .Ymd = CStr(ymd)}, WSREC.DBDir)
            If admitted > 0 Then Return "Y"
            If Msg("해당 일자에 입원 중인 환자가 아닙니다." & vbCrLf & "그래도 진행하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = DialogResult.No Then Return "N"
            Return "Y"
        End Function
    End Class

End Namespace
