Namespace cspModCommon

    ''' <summary>A form that shows restraint records and takes the one chosen elsewhere.</summary>
    Public Interface IRestraintListener
        Sub HisToryChoice(auto As String, Optional BanBok As Boolean = False)
        Sub LoadData(Chart As String, SuName As String, Gender As String, Age As String, Yuhyung As String, Jinchal As String, iBymd As String, BsCode As String, auto As Integer)
    End Interface

    ''' <summary>Hands a chosen restraint record to the open restraint forms.</summary>
    Public Class RestRaintLink
        Public Shared ReadOnly Property Instance As New RestRaintLink
        Private ReadOnly listeners As New List(Of IRestraintListener)

        Public Sub AddListener(listener As IRestraintListener)
            If Not listeners.Contains(listener) Then listeners.Add(listener)
        End Sub

        Public Sub RemoveListener(listener As IRestraintListener)
            listeners.Remove(listener)
        End Sub

        Public Sub LoadData(Chart As String, SuName As String, Gender As String, Age As String, Yuhyung As String, Jinchal As String, iBymd As String, BsCode As String, auto As Integer)
            For Each l In listeners.ToList()
                l.LoadData(Chart, SuName, Gender, Age, Yuhyung, Jinchal, iBymd, BsCode, auto)
            Next
        End Sub

        Public Sub HisToryChoice(auto As String, Optional BanBok As Boolean = False)
            For Each l In listeners.ToList()
                l.HisToryChoice(auto, BanBok)
            Next
        End Sub
    End Class

    ''' <summary>Kinds of record written to the save log and the signature request.</summary>
    Public Enum SaveLogKind
        Input
        Update
        InsertLog
        Psy
        PsyTheraphy
        기록지삭제
        격리강박se
        집단심리치료_개별_신규
        집단심리치료_개별_수정
    End Enum

End Namespace
