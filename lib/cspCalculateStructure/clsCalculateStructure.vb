Namespace cspCalculateStructure

    ''' <summary>Record layouts shared by the EMR modules.</summary>
    Public Class clsCalculateStructure

        ''' <summary>
        ''' Dim inside a Structure declares public fields, so any caller can read and write each
        ''' member. Because it is a value type, assigning a record to another variable copies all
        ''' its fields at once.
        ''' </summary>
        Public Structure RestraintRecord
            ''' <summary>
            ''' A new record holds 0 here and Nothing in each String field, not an empty string.
            ''' Code that compares or trims these fields must allow for Nothing.
            ''' </summary>
            Dim Auto As Integer
            Dim Chart As String
            Dim SuName As String
            Dim Yuhyung As String
            Dim Jinchal As String
            Dim Sex As String
            Dim Age As String
            Dim Ibymd As String
            Dim Diagnosis As String
            Dim efYmd As String
            Dim efTime As String
            Dim efindicator As String
            Dim efperformer As String
            Dim efparticipant1 As String
            Dim efparticipant2 As String
            Dim releaseYmd As String
            Dim releaseTime As String
            Dim rlindicator As String
            Dim rlperformer As String
            Dim rlparticipant1 As String
            Dim rlparticipant2 As String
            Dim RRfield1 As String
            Dim RRfield2 As String
            Dim RRfield3 As String
            Dim RRfield4 As String
            Dim RRfield5 As String
            Dim RRfield6 As String
            Dim RRfield7 As String
            Dim RRfield8 As String
            Dim RRfield9 As String
            Dim RRfield10 As String
            Dim RRfield11 As String
            Dim RRfield12 As String
            Dim RRfield13 As String
            Dim RRfield14 As String
            Dim RRfield15 As String
            Dim RRfield16 As String
            Dim RRfield17 As String
            ''' <summary>
            ''' The Byte() fields are references. Copying the structure copies only the reference,
            ''' so both copies share the same array and see each other's changes to it.
            ''' </summary>
            Dim efiB As Byte()
            Dim efpB As Byte()
            Dim RliB As Byte()
            Dim RlpB As Byte()
        End Structure

        ''' <summary>
        ''' RRM_auto is a String, unlike the Integer Auto of RestraintRecord. It starts as Nothing
        ''' rather than 0, and it compares as text, so "10" sorts before "9".
        ''' </summary>
        Public Structure RestraintRecordMonitoring
            Dim RRM_auto As String
            Dim RRM_rrauto As String
            Dim RRM_ymd As String
            Dim RRM_sayu As String
            Dim RRM_wrtime As String
            Dim RRM_writer As String
            ''' <summary>
            ''' This array is Nothing until it is assigned, so code must check it before reading its
            ''' Length or its bytes.
            ''' </summary>
            Dim RRM_writerSign As Byte()
        End Structure

        ''' <summary>A js{yyyyMM} diagnosis row.</summary>
        Public Class jsRecord
            Inherits cspModCommon.JsModel
        End Class

        ''' <summary>
        ''' This structure holds over a hundred fields. Passing it ByVal copies every one of them on
        ''' each call, while ByRef passes a single reference to the caller's variable.
        ''' </summary>
        Public Structure jrRecord
            ''' <summary>
            ''' Auto is a Double here and in jyRecord, but an Integer in RestraintRecord. A Double
            ''' holds whole numbers exactly only up to 2^53. Converting it with CInt rounds and
            ''' throws when the value is outside the Integer range.
            ''' </summary>
            Dim Auto As Double
            ''' <summary>
            ''' Jr12 and Auto are the only numeric fields of jrRecord. Every other field starts as
            ''' Nothing.
            ''' </summary>
            Dim Jr12 As Integer
            ''' <summary>
            ''' Ymd is a String, so it sorts and compares as text. Only a fixed-width digit form
            ''' sorts in calendar order.
            ''' </summary>
            Dim Ymd As String
            Dim Saup As String
            Dim Chart As String
            Dim Jinchal As String
            Dim Yuhyung As String
            Dim birthDay As String
            Dim Weibgu As String
            Dim Etc12 As String
            Dim Etc14 As String
            Dim Etc3 As String
            Dim Etc4 As String
            Dim Gongdong As String
            Dim Age As String
            Dim jrEtc7 As String
            Dim Sex As String
            Dim Suname As String
            Dim bohunGubun As String
            Dim ChkTime As String
            Dim Chojae As String
            Dim Dd As String
            Dim Etc1 As String
            Dim Etc13 As String
            Dim Etc17 As String
            Dim Etc18 As String
            Dim Etc2 As String
            Dim Etc6 As String
            Dim Etc7 As String
            Dim Gongsang As String
            Dim Jongbl As String
            Dim Jr1 As String
            Dim Jr2 As String
            Dim Jr3 As String
            Dim Jr4 As String
            Dim Jumin As String
            Dim Jungno As String
            Dim Kwamok As String
            Dim Np As String
            Dim Piboname As String
            Dim SaupKiho As String
            Dim Simsa As String
            Dim SisulKiho As String
            Dim sjGubun As String
            Dim sjHuhyu As String
            Dim skCode As String
            Dim skKwamok As String
            Dim Stat As String
            Dim Time As String
            Dim Username As String
            Dim Yewe As String
            Dim Bigub As String
            Dim Bon As String
            Dim Caltext As String
            Dim Chong As String
            Dim Chongto As String
            Dim Chung As String
            Dim DC As String
            Dim dcCert As String
            Dim dcDate As String
            Dim dcUser As String
            Dim disNumber As String
            Dim docCert As String
            Dim docDate As String
            Dim docUser As String
            Dim Duty As String
            Dim encType As String
            Dim Etc10 As String
            Dim Etc11 As String
            Dim Etc15 As String
            Dim Etc16 As String
            Dim Etc19 As String
            Dim Etc20 As String
            Dim Etc23 As String
            Dim Etc24 As String
            Dim Etc25 As String
            Dim Etc26 As String
            Dim Etc5 As String
            Dim Etc8 As String
            Dim Etc9 As String
            Dim examIndex As String
            Dim Gigan As String
            Dim Gongje As String
            Dim Gyobu As String
            Dim herbs As String
            Dim inCert As String
            Dim inDate As String
            Dim jojeNotCalculate As String
            Dim Jr11 As String
            Dim Jr18 As String
            Dim Jr19 As String
            Dim Jr20 As String
            Dim Jr5 As String
            Dim Jr6 As String
            Dim jrEtc8 As String
            Dim Jy As String
            Dim NonConfront As String
            Dim notInfectSupervision As String
            Dim otherCount As String
            Dim otherIndexes As String
            Dim Pulv As String
            Dim ReIn As String
            Dim Restrict As String
            Dim sKwamok As String
            Dim teChongto As String
            Dim Toyak As String
            Dim trustJinryo As String
            Dim upCert As String
            Dim upDate As String
            Dim upUser As String
            Dim Vcode As String
        End Structure

        ''' <summary>
        ''' Auto, Dup and mIlTo are numeric and start at 0. The rest are Strings that start as
        ''' Nothing.
        ''' </summary>
        Public Structure jyRecord
            Dim Auto As Double
            Dim Dup As Integer
            ''' <summary>
            ''' mIlTo and ilTo are separate fields, and the structure does nothing to relate them.
            ''' Assigning one never changes the other.
            ''' </summary>
            Dim mIlTo As Integer
            Dim docDate As String
            Dim docUser As String
            Dim Chamgo As String
            Dim docCert As String
            Dim Haesu As String
            Dim hCode As String
            Dim ilTo As String
            Dim Jy10 As String
            Dim Jy11 As String
            Dim mCode As String
            Dim Myung As String
            Dim orderNumber As String
            Dim Yongbup As String
            Dim ysCode As String
        End Structure

    End Class

End Namespace
