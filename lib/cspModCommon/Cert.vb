Namespace cspModCommon

    ''' <summary>Certification request kinds (the kind of record a request certifies).</summary>
    Public Enum RequestKind
        [Null] = 0
        PsySingle
        PsyMulti
        PsyFamily
        PsyAct
        PsyGroup
        심리치료_개인상담전문가
        심리치료_전문가집단상담
        심리치료_작업치료
        심리치료_단체심리치료
        심리치료_문화활동
    End Enum

    Public NotInheritable Class Cert

        ''' <summary>Identifies the record a certification request is for: a row id, or a chart and date.</summary>
        Public Class RequestKey
            Public ReadOnly Property Auto As Long
            Public ReadOnly Property Chart As String = ""
            Public ReadOnly Property Ymd As String = ""

            Public Sub New(auto As Long)
                Me.Auto = auto
            End Sub

            Public Sub New(chart As String, ymd As String)
                Me.Chart = chart
                Me.Ymd = ymd
            End Sub

            Public Overrides Function ToString() As String
                Return If(Auto > 0, CStr(Auto), Chart & "-" & Ymd)
            End Function
        End Class

    End Class

End Namespace
