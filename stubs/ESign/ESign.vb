' Stand-in for the electronic signature and certificate service. It signs as the signed-in user by
' storing that user's signature image (member.user_sign) as a new row of emrsign<yyyy>, and hands
' back the sign number yyyy + MM + es_auto; certification requests are recorded in certrequest
' without a real certificate.
Imports cspVarSetup.clsVarSetup

Namespace cspModCommon

    Public Module EMRSignService

        ' Stores the user's signature image for the record date; "" when the user has none.
        Friend Function SignAs(tUsrR As userRecord, Ymd As String, Title As String) As String
            Dim sign = DpQuery(Of Byte())(myCon, " SELECT user_sign FROM member WHERE user_id = @ID AND (user_jungji = '' OR user_jungji > @Today) ",
                                          New With {tUsrR.ID, .Today = Format(Now, "yyyyMMdd")}, WSREC.DBDir).FirstOrDefault()
            If sign Is Nothing OrElse sign.Length = 0 Then Return ""
            If Len(Ymd) < 8 OrElse Not IsNumeric(Ymd) Then Ymd = Format(Now, "yyyyMMdd")
            Dim esTbl = "emrsign" & Left(Ymd, 4)
            TableExist(myCon, "emrsign", WSREC.DBDir, esTbl, True)
            Dim esAuto = DpQuery(Of Long)(myCon, $" INSERT INTO {esTbl} ( es_sign, es_userid, es_ymd, es_title, es_indate )
                 VALUES ( @sign, @ID, @Ymd, @Title, DATE_FORMAT(now(),'%Y%m%d%H%i%s') ); SELECT LAST_INSERT_ID(); ",
                                          New With {sign, tUsrR.ID, Ymd, .Title = If(Title, "")}, WSREC.DBDir).First()
            Return Left(Ymd, 6) & Format(esAuto, "0000")
        End Function

        ''' <summary>Signs a record; the doctor's sign number is filled too when the order has a prescribing doctor.</summary>
        Public Function EMRSignRequest(tUsrR As userRecord, Chart As String, Title As String, Ymd As String, PJinchal As String,
                                       ByRef EMRSignAuto As String, ByRef EMRDocSignAuto As String) As Boolean
            Dim number = SignAs(tUsrR, Ymd, Title)
            If number = "" Then Return False
            EMRSignAuto = number
            If Trim(PJinchal) <> "" Then EMRDocSignAuto = number
            Return True
        End Function

    End Module

    Public NotInheritable Class clsSign
        ''' <summary>Signs a record; Result tells the outcome and SignNumber receives the sign number.</summary>
        Public Shared Function Request(tUsrR As userRecord, Ymd As String, Title As String, ByRef Result As String, ByRef SignNumber As String,
                                       Chart As String, Gubun As String) As Boolean
            SignNumber = SignAs(tUsrR, Ymd, Title)
            Result = If(SignNumber = "", "no signature image for " & tUsrR.ID, "signed")
            Return SignNumber <> ""
        End Function
    End Class

    Public NotInheritable Class clsCert
        ''' <summary>Records a certification request for the record the key names.</summary>
        Public Shared Function RequestE(tUsrR As userRecord, LogKind As SaveLogKind, Kind As RequestKind, Key As Cert.RequestKey,
                                        Files As List(Of String), Owner As Object) As Boolean
            DpExecute(myCon, " INSERT INTO certrequest ( cr_userid, cr_logkind, cr_reqkind, cr_key, cr_files, cr_indate )
                 VALUES ( @ID, @LogKind, @Kind, @Key, @Files, DATE_FORMAT(now(),'%Y%m%d%H%i%s') ) ",
                      New With {tUsrR.ID, .LogKind = LogKind.ToString(), .Kind = Kind.ToString(), .Key = Key.ToString(),
                                .Files = If(Files Is Nothing, "", String.Join(vbTab, Files))}, WSREC.DBDir)
            Return True
        End Function
    End Class

End Namespace
