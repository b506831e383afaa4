Namespace cspModels.Cs2002

    ''' <summary>psysingletherapy row (ps_ columns).</summary>
    Public Class psysingletherapy
        Public Property Auto As Integer
        Public Property Pgauto As Integer
        Public Property Dup As Integer
        Public Property Jyauto As Integer
        ''' <summary>
        ''' Therapy code such as "NN021"; the batch-sign list shows Get_psyName of it in the 종류
        ''' column.
        ''' </summary>
        Public Property Gubun As String
        Public Property Cancel As String
        Public Property Saup As String
        Public Property Weibgu As String
        Public Property Chart As String
        ''' <summary>
        ''' Doctor code; the doctor table is searched by this code and a date, and the latest doctor
        ''' row dated on or before that date wins.
        ''' </summary>
        Public Property Jinchal As String
        ''' <summary>
        ''' Date as eight digits (yyyyMMdd); the batch-sign list shows it through the mask
        ''' "0000-00-00", which adds the two dashes.
        ''' </summary>
        Public Property Ymd As String
        ''' <summary>
        ''' Shown together with Etime in one list cell as "Stime ~ Etime", with no check that the
        ''' end comes after the start.
        ''' </summary>
        Public Property Stime As String
        Public Property Etime As String
        ''' <summary>
        ''' Shown in the 환자명 column of the batch-sign list.
        ''' </summary>
        Public Property Suname As String
        ''' <summary>
        ''' Admission date; with Chart it picks out one admission, as in the bsh room look-up, which
        ''' filters on chart and admission date.
        ''' </summary>
        Public Property Ibymd As String
        Public Property Sex As String
        ''' <summary>
        ''' Text here, while Patientgroup.Age is an Integer, so copying between the two needs a
        ''' conversion.
        ''' </summary>
        Public Property Age As String
        Public Property Bscode As String
        Public Property Groupindex As String
        Public Property Group As String
        Public Property Groupname As String
        Public Property Program As String
        Public Property Theme As String
        Public Property Content As String
        Public Property Contentrtf As String
        ''' <summary>
        ''' Fee code; ysNameSeek returns the name from the ys row with the latest date on or before
        ''' today, or "" when there is none.
        ''' </summary>
        Public Property Yscode As String
        Public Property Ysmyung As String
        Public Property Indate As String
        ''' <summary>
        ''' Shown as the writer in the 작성자 column of the batch-sign list.
        ''' </summary>
        Public Property UserName As String
        Public Property Update As String
        Public Property Updateuser As String
        Public Property Cadate As String
        Public Property Canceluser As String
        ''' <summary>
        ''' Doctor-sign time as fourteen digits (yyyyMMddHHmmss); the list shows it through the mask
        ''' "0000-00-00 00:00:00".
        ''' </summary>
        Public Property Docdate As String
        Public Property Docuser As String
        Public Property Incert As String
        Public Property Doccert As String
        Public Property Upcert As String
        Public Property Dccert As String
        Public Property Etc1 As String
        Public Property Etc2 As String
        Public Property Etc3 As String
        Public Property Etc4 As String
        Public Property Etc5 As String
        Public Property Etc6 As String
        Public Property Etc7 As String
        Public Property Etc8 As String
        Public Property Etc9 As String
        Public Property Etc10 As String
        Public Property Insign As Byte()
        ''' <summary>
        ''' The batch-sign list decodes these bytes as UTF-8 text and passes that text to
        ''' GetSignImage; when this is Nothing, the 서명 cell stays empty.
        ''' </summary>
        Public Property Docsign As Byte()
        Public Property Upsign As Byte()
        Public Property Dcsign As Byte()
    End Class

    ''' <summary>psygrouptherapy row (pg_ columns).</summary>
    Public Class Psygrouptherapy
        ''' <summary>
        ''' Same kind of sign and audit columns as psysingletherapy, but with no per-patient fields
        ''' such as Chart, Suname or Ibymd.
        ''' </summary>
        Public Property Auto As Integer
        Public Property Dup As Integer
        Public Property Gubun As String
        Public Property Cancel As String
        Public Property Ymd As String
        Public Property Stime As String
        Public Property Etime As String
        Public Property Jinchal As String
        Public Property Groupindex As String
        Public Property Group As String
        Public Property Groupname As String
        Public Property Place As String
        Public Property Host As String
        Public Property Assistant As String
        Public Property Program As String
        Public Property Theme As String
        Public Property Content As String
        Public Property Contentrtf As String
        Public Property Persons As String
        Public Property Indate As String
        Public Property Update As String
        Public Property Cadate As String
        Public Property Docdate As String
        ''' <summary>
        ''' Spelled Username here and UserName in psysingletherapy; VB names ignore case, so code
        ''' written with either spelling compiles against both classes.
        ''' </summary>
        Public Property Username As String
        Public Property Updateuser As String
        Public Property Canceluser As String
        Public Property Docuser As String
        Public Property Incert As String
        Public Property Doccert As String
        Public Property Upcert As String
        Public Property Dccert As String
        Public Property Etc1 As String
        Public Property Etc2 As String
        Public Property Etc3 As String
        Public Property Etc4 As String
        Public Property Etc5 As String
        Public Property Etc6 As String
        Public Property Etc7 As String
        Public Property Etc8 As String
        Public Property Etc9 As String
        Public Property Etc10 As String
        ''' <summary>
        ''' Signature bytes, like the Insign to Dcsign set of psysingletherapy, with one byte array
        ''' for each of the four cert strings above.
        ''' </summary>
        Public Property Insign As Byte()
        Public Property Docsign As Byte()
        Public Property Upsign As Byte()
        Public Property Dcsign As Byte()
    End Class

    ''' <summary>patientgroup row (pg_ columns): a patient's therapy group from pg_ymd on.</summary>
    Public Class Patientgroup
        Public Property Itauto As Integer
        ''' <summary>
        ''' Integer here, text in psysingletherapy.
        ''' </summary>
        Public Property Age As Integer
        Public Property Chart As String
        Public Property Ibymd As String
        Public Property Psygubun As String
        Public Property Ymd As String
        Public Property Group As String
        Public Property Groupname As String
        Public Property Suname As String
        Public Property Sex As String
        Public Property Bscode As String
        Public Property Dc As String
        Public Property Indate As String
        Public Property Update As String
        Public Property Dcdate As String
        Public Property Inuser As String
        Public Property Upuser As String
        Public Property Dcuser As String
        Public Property Etc1 As String
        Public Property Etc2 As String
        Public Property Etc3 As String
        Public Property Etc4 As String
        Public Property Etc5 As String
    End Class

    ''' <summary>it row: an admission.</summary>
    Public Class It
        ''' <summary>
        ''' ChartInfo.Itauto widens this to Long, and returns 0 when no admission covers the chosen
        ''' date.
        ''' </summary>
        Public Property Auto As Integer
        Public Property Chart As String
        Public Property Suname As String
        ''' <summary>
        ''' ChartInfo.SetYmd picks, among admissions on or before the asked date, the one with the
        ''' latest Ibymd.
        ''' </summary>
        Public Property Ibymd As String
        Public Property Ibtime As String
        ''' <summary>
        ''' Discharge date; empty means still admitted, so ChartInfo.SetYmd treats the admission as
        ''' covering every later date. The range test compares text, which orders correctly only
        ''' while both sides are fixed-width yyyyMMdd strings.
        ''' </summary>
        Public Property Teymd As String
        Public Property Fymd As String
        ''' <summary>
        ''' ChartInfo uses this code as the room when bsCodeSeek returns "" for the day.
        ''' </summary>
        Public Property Bscode As String
        ''' <summary>
        ''' DoctorSaupSeek3 gives a doctor's unit as "01" when Val of the department is below 80 and
        ''' "02" otherwise. For example, 75 gives "01" and 85 gives "02", and an empty department
        ''' reads as 0 and gives "01".
        ''' </summary>
        Public Property Saup As String
        Public Property Birthday As String
        Public Property Sex As String
        Public Property Gubun As String
        Public Property Group As String
        Public Property Jinchal As String
        Public Property Gongsang As String
    End Class

    ''' <summary>ich row (ch_ columns): an insurance/department period of an admission.</summary>
    Public Class Ich
        ''' <summary>
        ''' Integer here, while ChartInfo.Itauto is Long, so storing that value here is a narrowing
        ''' conversion.
        ''' </summary>
        Public Property Itauto As Integer
        Public Property Chart As String
        Public Property Ibymd As String
        Public Property Startymd As String
        Public Property Endymd As String
        Public Property Jabo As String
        ''' <summary>
        ''' Kept as text; callers that need a number use Val, as DoctorSaupSeek3 does, so a
        ''' non-numeric value counts as 0.
        ''' </summary>
        Public Property Kwamok As String
        Public Property Yuhyung As String
        Public Property Saup As String
        Public Property Dc As String
        Public Property Etc3 As String
    End Class

    ''' <summary>groupbase row (gb_ columns): the name of a therapy group.</summary>
    Public Class Groupbase
        Public Property Section As String
        Public Property Gubun As String
        Public Property Index As String
        Public Property Group As String
        Public Property Groupname As String
    End Class

End Namespace

Namespace cspModels

    ''' <summary>A psysingletherapy row as listed for batch signing.</summary>
    Public Class PsySingleTherapyModel
        Inherits Cs2002.psysingletherapy
    End Class

End Namespace

Namespace cspModels.Jinryo

    ''' <summary>jy{yyyyMM} row: an order (fee line) of a visit.</summary>
    Public Class TreatmentRecord
        Public Property Auto As Integer
        Public Property Dup As Integer
        Public Property Saup As String
        Public Property Weibgu As String
        Public Property Chart As String
        Public Property Yuhyung As String
        Public Property Jinchal As String
        Public Property Ymd As String
        ''' <summary>
        ''' Fee code; ysNameSeek looks up its current name by today's date, not by this record's
        ''' Ymd.
        ''' </summary>
        Public Property Yscode As String
        Public Property Myung As String
        Public Property Dc As String
        Public Property Dcdate As String
        Public Property Dcuser As String
        ''' <summary>
        ''' Stored as raw bytes, the same type as the sign columns of the therapy rows.
        ''' </summary>
        Public Property Insign As Byte()
        Public Property Dcsign As Byte()
    End Class

    ''' <summary>jr{yyyyMM} row: a visit.</summary>
    Public Class Jr
        Public Property Auto As Integer
        Public Property Saup As String
        Public Property Weibgu As String
        Public Property Chart As String
        Public Property Yuhyung As String
        Public Property Jinchal As String
        Public Property Ymd As String
        Public Property Dd As String
        Public Property Chojae As String
        Public Property Yewe As String
        Public Property Time As String
        Public Property Jy As String
        Public Property Gongje As String
        Public Property Gongdong As String
        Public Property Gongsang As String
        Public Property Toyak As String
        Public Property Chong As String
        Public Property Bon As String
        Public Property Chung As String
        Public Property Bigupyeo As String
        Public Property Gyobu As String
        Public Property Chongto As String
        Public Property Gigan As String
        Public Property Chktime As String
        Public Property Username As String
        Public Property Jrjumin As String
        Public Property Enctype As String
        Public Property Suname As String
        Public Property Sex As String
        Public Property Age As String
        Public Property Birthday As String
        Public Property Saupkiho As String
        Public Property Jungno As String
        Public Property Piboname As String
        Public Property Jongbl As String
        ''' <summary>
        ''' Text like the other department fields; JinchalKwamokSeek turns a doctor's department
        ''' into a Double through Val.
        ''' </summary>
        Public Property Kwamok As String
        Public Property Sisulkiho As String
        Public Property Sjhuhyu As String
        Public Property Sjgubun As String
        Public Property Stat As String
        Public Property Simsa As String
        Public Property Caltext As String
        Public Property Etc1 As String
        Public Property Etc2 As String
        Public Property Etc3 As String
        Public Property Etc4 As String
        Public Property Etc5 As String
        Public Property Etc6 As String
        Public Property Etc7 As String
        Public Property Etc8 As String
        Public Property Etc9 As String
        Public Property Etc10 As String
        Public Property Etc11 As String
        Public Property Etc12 As String
        Public Property Etc13 As String
        Public Property Etc14 As String
        Public Property Etc15 As String
        Public Property Etc16 As String
        Public Property Etc17 As String
        Public Property Etc18 As String
        Public Property Etc19 As String
        Public Property Etc20 As String
        Public Property Etc23 As String
        Public Property Etc24 As String
        Public Property Etc25 As String
        Public Property Etc26 As String
        Public Property Skcode As String
        Public Property Skkwamok As String
        Public Property Bohungubun As String
        Public Property Pulv As String
        Public Property Herbs As String
        Public Property Rein As String
        Public Property Dc As String
        Public Property Vcode As String
        Public Property Np As String
        Public Property Disnumber As String
        Public Property Techongto As String
        Public Property Indate As String
        Public Property Docdate As String
        Public Property Update As String
        Public Property Dcdate As String
        Public Property Docuser As String
        Public Property Upuser As String
        Public Property Dcuser As String
        Public Property Incert As String
        Public Property Doccert As String
        Public Property Upcert As String
        Public Property Dccert As String
    End Class

End Namespace
