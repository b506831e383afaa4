' Looks up a name in the ss table by gubun and code.
Imports MySql.Data.MySqlClient
Imports cspModCommon

''' <summary>
''' ss table
''' </summary>
Public Class SsRepository
    Const table As String = "ss"
    Public Shared Function GetMyung(gubun As String, code As String) As Object
        Dim sql = $"
SELECT ss_myung FROM {table}
WHERE ss_gubun = '{SqlText(gubun)}'
AND ss_code = '{SqlText(code)}' "

        Using rd = modCommon.MyReader(modCommon.myCon, sql, modCommon.WSREC.DBDir)
            ' Returns the trimmed name, or Nothing when no row matches, so a missing row can be
            ' told apart from an empty name.
            Return If(rd.Read, Trim(rd("ss_myung") & ""), Nothing)
        End Using
    End Function

    Private Shared Function SqlText(value As String) As String
        Return If(value Is Nothing, "", MySqlHelper.EscapeString(value))
    End Function
End Class
