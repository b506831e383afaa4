Imports cspModCommon
Imports cspModels

''' <summary>
''' The patient of an emergency record: the patient row (Wj) and, for the date set by SetYmd, the
''' admission on that date (It) and its ward/room; an SsPetModel takes its header from here.
''' </summary>
Public Class ChartInfo
    ''' <summary>wj row (wj_ columns).</summary>
    Public Class WjModel
        Public Property Chart As String
        Public Property Suname As String
        Public Property Jumin As String
        Public Property Birthday As String
        Public Property Sex As String
        Public Property Tel As String
        Public Property Juso As String
    End Class

    Public ReadOnly Property Chart As String
    Public ReadOnly Property Yuhyung As String
    Public ReadOnly Property Jinchal As String
    Public ReadOnly Property Wj As WjModel
    Public ReadOnly Property Ymd As String
    Public ReadOnly Property It As Cs2002.It
    Public ReadOnly Property Bs As String

    Public Sub New(chart As String, yuhyung As String, jinchal As String)
        _Chart = chart
        _Yuhyung = yuhyung
        _Jinchal = jinchal
        _Wj = If(DpQueryFirst(Of WjModel)(myCon, $"SELECT wj_chart, wj_suname, {Decryptsql("wj_jumin", "wj_jumin")}, wj_birthday, wj_sex, wj_tel, wj_juso FROM wj WHERE wj_chart = @chart",
                                          New With {chart}, WSREC.DBDir), New WjModel With {.Chart = chart})
    End Sub

    ''' <summary>Finds the admission that covers ymd (none when the patient was not in) and the room on that day.</summary>
    Public Sub SetYmd(ymd As String)
        _Ymd = ymd
        _It = DpQueryFirst(Of Cs2002.It)(myCon, "SELECT * FROM it WHERE it_chart = @Chart AND it_ibymd <= @ymd AND (it_teymd = '' OR it_teymd >= @ymd) ORDER BY it_ibymd DESC LIMIT 1",
                                         New With {Chart, ymd}, WSREC.DBDir)
        _Bs = If(_It Is Nothing, "", bsCodeSeek(myCon, Chart, _It.Ibymd, ymd, ""))
        If _Bs = "" Then _Bs = _It?.Bscode
    End Sub

    Public ReadOnly Property Itauto As Long
        Get
            Return If(_It?.Auto, 0)
        End Get
    End Property

    Public ReadOnly Property Ibymd As String
        Get
            Return _It?.Ibymd
        End Get
    End Property

    ''' <summary>Age in years on Ymd, e.g. "45".</summary>
    Public ReadOnly Property Nai As String
        Get
            Return CStr(Val(Left(AgeCalculate(Ymd, Wj.Birthday), 3)))
        End Get
    End Property
End Class
