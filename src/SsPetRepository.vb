' Reads, upserts and deletes rows of the sspet table. Two private builders take a column list,
' which lets GetAuto fetch only pet_auto while the public overloads fetch every column. Both
' builders return the first matching row as an SsPetModel, or Nothing. History returns every row
' for a chart, and Save writes all fields in one statement.
Imports MySql.Data.MySqlClient
Imports cspModCommon

Public Class SsPetRepository
    ''' <summary>
    ''' Only rows with pet_check = '1' match. fromQuery goes in unescaped as the column list, so it
    ''' must only come from inside this class, as '*' or 'pet_auto'.
    ''' </summary>
    Private Shared Function GetModel(chart As String, ymd As String, yuhyung As String, fromQuery As String) As SsPetModel
        Dim sql = "
SELECT {0} FROM sspet 
WHERE pet_chart = '{1}'
AND pet_yuhyung = '{2}'
AND pet_ymd = '{3}'
AND pet_check = '1' "

        Using rd = modCommon.MyReader(modCommon.myCon, String.Format(sql, {fromQuery, SqlText(chart), SqlText(yuhyung), SqlText(ymd)}), modCommon.WSREC.DBDir)
            ' When several rows match, only the first one read is returned. No match yields
            ' Nothing.
            Return If(rd.Read, New SsPetModel(rd), Nothing)
        End Using
    End Function

    Private Shared Function GetModelByAuto(Auto As Double, fromQuery As String) As SsPetModel
        Dim sql = "
SELECT {0} FROM sspet 
WHERE pet_auto = '{1}'
AND pet_check = '1' "

        ' String.Format puts Auto inside the quotes, e.g. 12345 becomes '12345'. As in GetModel,
        ' only checked rows are found.
        Using rd = modCommon.MyReader(modCommon.myCon, String.Format(sql, {fromQuery, Auto}), modCommon.WSREC.DBDir)
            Return If(rd.Read, New SsPetModel(rd), Nothing)
        End Using
    End Function

    Public Shared Function GetModelByAuto(Auto As Double) As SsPetModel
        Return GetModelByAuto(Auto, "*")
    End Function

    Public Shared Function GetModel(chart As String, ymd As String, yuhyung As String) As SsPetModel
        Return GetModel(chart, ymd, yuhyung, "*")
    End Function

    Public Shared Function GetHisModels(chart As String) As List(Of SsPetModel)
        ' Unlike the single-row lookups, history includes rows whatever their pet_check value,
        ' with the newest pet_ymd first.
        Dim sql = $"
SELECT * FROM sspet 
WHERE pet_chart = '{SqlText(chart)}'
ORDER BY pet_ymd DESC "

        Using rd = modCommon.MyReader(modCommon.myCon, sql, modCommon.WSREC.DBDir)
            Dim result As New List(Of SsPetModel)
            Do While rd.Read
                result.Add(New SsPetModel(rd))
            Loop
            Return result
        End Using
    End Function


    Public Shared Function GetAuto(chart As String, ymd As String, yuhyung As String) As Long
        Dim Model = GetModel(chart, ymd, yuhyung, "pet_auto")
        ' A missing row yields 0, so 0 signals that no checked row exists for that chart, date and
        ' type.
        Return If(Model?.Auto, 0)
    End Function

    Public Shared Function Save(pet As SsPetModel) As Boolean
        ' INSERT ... ON DUPLICATE KEY UPDATE makes this an upsert. If a row with the same primary
        ' or unique key exists, every column is overwritten with the new values; otherwise a new
        ' row is inserted. Auto and Itauto go in unquoted as numbers, and every text field is
        ' escaped.
        Dim sql = $"
INSERT sspet SET 
 pet_auto = {pet.Auto}
, pet_itauto = {pet.Itauto}
, pet_ymd = '{SqlText(pet.Ymd)}'
, pet_chart = '{SqlText(pet.Chart)}'
, pet_yuhyung = '{SqlText(pet.Yuhyung)}'
, pet_suname = '{SqlText(pet.Suname)}'
, pet_check = '{SqlText(pet.Check)}'
, pet_nai = '{SqlText(pet.Nai)}'
, pet_sex = '{SqlText(pet.Sex)}'
, pet_jumin = '{SqlText(pet.Jumin)}'
, pet_jinchal = '{SqlText(pet.Jinchal)}'
, pet_tel = '{SqlText(pet.Tel)}'
, pet_bs = '{SqlText(pet.Bs)}'
, pet_juso = '{SqlText(pet.Juso)}'
, pet_ibymd = '{SqlText(pet.Ibymd)}'
, pet_jindan = '{SqlText(pet.Jindan)}'
, pet_Jungsang = '{SqlText(pet.Jungsang)}'
, pet_sayu = '{SqlText(pet.Sayu)}'
, pet_ctime = '{SqlText(pet.Ctime)}'
, pet_jisija = '{SqlText(pet.Jisija)}'
, pet_suhengja = '{SqlText(pet.Suhengja)}'
, pet_username = '{SqlText(pet.Username)}'
, pet_sign = '{SqlText(pet.Sign)}'
, pet_etc1 = '{SqlText(pet.Etc1)}'
, pet_etc2 = '{SqlText(pet.Etc2)}'
, pet_etc3 = '{SqlText(pet.Etc3)}'
, pet_etc4 = '{SqlText(pet.Etc4)}'
, pet_etc5 = '{SqlText(pet.Etc5)}'
ON DUPLICATE KEY UPDATE
pet_auto = VALUES(pet_auto)
,pet_itauto = VALUES(pet_itauto)
,pet_ymd = VALUES(pet_ymd)
,pet_chart = VALUES(pet_chart)
,pet_yuhyung = VALUES(pet_yuhyung)
,pet_suname = VALUES(pet_suname)
,pet_check = VALUES(pet_check)
,pet_nai = VALUES(pet_nai)
,pet_sex = VALUES(pet_sex)
,pet_jumin = VALUES(pet_jumin)
,pet_jinchal = VALUES(pet_jinchal)
,pet_tel = VALUES(pet_tel)
,pet_bs = VALUES(pet_bs)
,pet_juso = VALUES(pet_juso)
,pet_ibymd = VALUES(pet_ibymd)
,pet_jindan = VALUES(pet_jindan)
,pet_Jungsang = VALUES(pet_Jungsang)
,pet_sayu = VALUES(pet_sayu)
,pet_ctime = VALUES(pet_ctime)
,pet_jisija = VALUES(pet_jisija)
,pet_suhengja = VALUES(pet_suhengja)
,pet_username = VALUES(pet_username)
,pet_sign = VALUES(pet_sign)
,pet_etc1 = VALUES(pet_etc1)
,pet_etc2 = VALUES(pet_etc2)
,pet_etc3 = VALUES(pet_etc3)
,pet_etc4 = VALUES(pet_etc4)
,pet_etc5 = VALUES(pet_etc5) "
        modCommon.My_EXECUTE(modCommon.myCon, sql, modCommon.WSREC.DBDir)
        ' True is returned whenever My_EXECUTE returns without throwing.
        Return True
    End Function


    Friend Shared Sub Delete(auto As Long)
        ' Deletes by key alone, including rows whose pet_check is not '1'.
        Dim sql = $"
DELETE FROM sspet
WHERE pet_auto = {auto}"
        modCommon.My_EXECUTE(modCommon.myCon, sql, modCommon.WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Turns Nothing into an empty string and escapes any other value for a single-quoted literal.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        Return If(value Is Nothing, "", MySqlHelper.EscapeString(value))
    End Function
End Class
