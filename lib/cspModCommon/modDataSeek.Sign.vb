Imports cspVarSetup.clsVarSetup

Namespace cspModCommon

    Partial Public Class modDataSeek

        ''' <summary>Asks the signature service (cspESign) to sign as the user; see EMRSignService.EMRSignRequest.</summary>
        Public Shared Function EMRSignRequest(tUsrR As userRecord, Chart As String, Title As String, Ymd As String, PJinchal As String,
                                              ByRef EMRSignAuto As String, ByRef EMRDocSignAuto As String) As Boolean
            ' Invoke writes ByRef results back into this array and not into the caller's
            ' variables, so slots 5 and 6 are copied out again below.
            Dim args As Object() = {tUsrR, Chart, Title, Ymd, PJinchal, EMRSignAuto, EMRDocSignAuto}
            ' With throwOnError set to True, a type that cannot be loaded raises an exception
            ' instead of making the call return False.
            Dim ok = CBool(Type.GetType("cspModCommon.EMRSignService, cspESign", True).GetMethod("EMRSignRequest").Invoke(Nothing, args))
            EMRSignAuto = CStr(args(5))
            EMRDocSignAuto = CStr(args(6))
            Return ok
        End Function

    End Class

End Namespace
