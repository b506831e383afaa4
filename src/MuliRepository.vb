' Finds a patient's checked, non-cancelled gubun '04' entries on one day whose scheduled times
' overlap a requested start–end window. Returns the code, the name and the stored start and end
' times of each entry.
Imports Strings = Microsoft.VisualBasic.Strings
Imports MySql.Data.MySqlClient
Imports cspModCommon

Public Class MuliRepository

    ''' <summary>
    ''' &lt;WorkList003&gt; 2020-11-16: 겹치는 교육, 진료, 검사리스트 불러오기
    ''' </summary>
    Friend Shared Function GetMuliOverlabList(Saup As String, Chart As String, Weibgu As String, Ymd As String, sTime As String, eTime As String) As List(Of (yscode As String, ysmyung As String, stime As String, etime As String))
        Dim result = New List(Of (String, String, String, String))

        ' Rows live in a monthly table named from the first six characters of Ymd. For example,
        ' '20201116' gives ch202011, and a missing table returns the empty list.
        Dim chTbl = $"ch{Left(Ymd, 6)}"
        If modCommon.TableExists(modCommon.WSREC.DBDir, chTbl) = False Then Return result

        ' The text comparisons below only order correctly if pl_stime and pl_etime use the same
        ' fixed-width date-plus-time text, e.g. '202011160900'.
        Dim Csymd = Ymd & sTime
        Dim Ceymd = Ymd & eTime

        ' An entry matches if it starts inside the window or the window starts inside it. GROUP BY
        ' pl_auto keeps one row per schedule entry.
        Dim sql = $"
SELECT ch_yscode, ch_myung, pl_stime, pl_etime FROM {chTbl}
INNER JOIN ptlist
ON ch_auto = pl_chauto AND pl_dc <> '1' 
WHERE ch_gubun = '04'
AND ch_saup = '{SqlText(Saup)}'
AND ch_chart = '{SqlText(Chart)}'
AND ch_weibgu = '{SqlText(Weibgu)}'
AND ch_ymd = '{SqlText(Ymd)}'
AND ch_chk = '1'
AND ch_dc <> '1' 
AND pl_stime <> ''
AND pl_etime <> ''
AND 
(
  ('{SqlText(Csymd)}' <= pl_stime AND '{SqlText(Ceymd)}' > pl_stime) 
  OR ('{SqlText(Csymd)}' >= pl_stime AND '{SqlText(Csymd)}' < pl_etime) 
  OR ('{SqlText(Csymd)}' >= pl_stime AND '{SqlText(Csymd)}' <= pl_etime AND '{SqlText(Ceymd)}' >= pl_stime AND '{SqlText(Ceymd)}' <= pl_etime)
) 
GROUP BY pl_auto"

        Using Reader = modCommon.MyReader(modCommon.myCon, sql, modCommon.WSREC.DBDir)
            Do While Reader.Read()
                ' Appending "" turns a null column into an empty string before trimming.
                result.Add((Trim(Reader("ch_yscode") & ""), Trim(Reader("ch_myung") & ""), Trim(Reader("pl_stime") & ""), Trim(Reader("pl_etime") & "")))
            Loop
        End Using

        Return result
    End Function

    Private Shared Function SqlText(value As String) As String
        Return If(value Is Nothing, "", MySqlHelper.EscapeString(value))
    End Function

End Class
