Imports cspVarSetup.clsVarSetup

Namespace cspModCommon

    ' Look-ups of names and codes in the main database (doctor, bsbase, bsh, ys, codebase).
    Partial Public Module modCommon

        Private Function DoctorField(field As String, jinchal As String, ymd As String, Optional con As MySql.Data.MySqlClient.MySqlConnection = Nothing) As String
            Dim sql = $" SELECT {field} FROM doctor WHERE doctor_code = @jinchal AND doctor_ymd <= @ymd ORDER BY doctor_ymd DESC LIMIT 1 "
            Return DpQueryFirst(Of String)(If(con, myCon), sql, New With {jinchal, ymd}, WSREC.DBDir) & ""
        End Function

        Public Function doctorNameSeek(jinchal As String, ymd As String) As String
            Return DoctorField("doctor_myung", jinchal, ymd)
        End Function

        ''' <summary>The doctor's name; the 5-argument form also hands back the name and the department.</summary>
        Public Function jinchalMyungSeek(jinchal As String, ymd As String, Optional gubun As String = "", Optional ByRef myung As String = "", Optional ByRef kwamok As String = "") As String
            myung = doctorNameSeek(jinchal, ymd)
            kwamok = DoctorField("doctor_kwamok", jinchal, ymd)
            Return myung
        End Function

        Public Function KwamokSeek(con As MySql.Data.MySqlClient.MySqlConnection, jinchal As String, ymd As String) As String
            Return DoctorField("doctor_kwamok", jinchal, ymd, con)
        End Function

        ''' <summary>Business unit of a doctor: departments below 80 belong to saup 01, the others to 02.</summary>
        Public Function DoctorSaupSeek3(jinchal As String, ymd As String) As String
            Return If(Val(DoctorField("doctor_kwamok", jinchal, ymd)) < 80, "01", "02")
        End Function

        ''' <summary>Sets saup to the doctor's business unit.</summary>
        Public Sub JinchalCheck3(jinchal As String, ymd As String, ByRef saup As String, Optional ByRef where As String = "", Optional ByRef group As String = "")
            saup = DoctorSaupSeek3(jinchal, ymd)
        End Sub

        ''' <summary>The doctor of the admission's latest room record on or before ymd.</summary>
        Public Function bshJinchalSeek(con As MySql.Data.MySqlClient.MySqlConnection, chart As String, ibymd As String, ymd As String) As String
            Dim sql = " SELECT bsh_jinchal FROM bsh WHERE bsh_chart = @chart AND bsh_ibymd = @ibymd AND bsh_ymd <= @ymd ORDER BY bsh_ymd DESC LIMIT 1 "
            Return DpQueryFirst(Of String)(con, sql, New With {chart, ibymd, ymd}, WSREC.DBDir) & ""
        End Function

        ''' <summary>The ward codes of a station, quoted and comma-separated for an IN (...) list.</summary>
        Public Function stationSeek(station As String) As String
            If Val(station) < 1 Then Return ""
            Dim sql = " SELECT bsb_station FROM bsbase WHERE bsb_index = '0' AND bsb_upstation = @station ORDER BY bsb_station "
            Dim wards = DpQuery(Of String)(myCon, sql, New With {station}, WSREC.DBDir)
            Return String.Join(",", wards.Select(Function(w) "'" & SqlString(w) & "'"))
        End Function

        ''' <summary>Name of a ward (index "0") or station (index "1").</summary>
        Public Function bsBaseNameSeek(index As String, code As String) As String
            Dim sql = " SELECT bsb_stationname FROM bsbase WHERE bsb_index = @index AND bsb_station = @code LIMIT 1 "
            Return DpQueryFirst(Of String)(myCon, sql, New With {index, code}, WSREC.DBDir) & ""
        End Function

        ''' <summary>Name of the fee code valid today.</summary>
        Public Function ysNameSeek(ysCode As String, Optional hanbang As Boolean = False) As String
            Dim sql = " SELECT ys_myung FROM ys WHERE ys_code = @ysCode AND ys_ymd <= @ymd ORDER BY ys_ymd DESC LIMIT 1 "
            Return DpQueryFirst(Of String)(myCon, sql, New With {ysCode, .ymd = Format(Date.Today, "yyyyMMdd")}, WSREC.DBDir) & ""
        End Function

        ''' <summary>Name of a code of the given kind (e.g. "유형"); withCode puts the code in front.</summary>
        Public Function CodeMyungSeek(kind As String, code As String, withCode As Boolean, emptyText As String, hanbang As Boolean) As String
            If Trim(code & "") = "" Then Return emptyText
            Dim sql = " SELECT cb_myung FROM codebase WHERE cb_kind = @kind AND cb_code = @code LIMIT 1 "
            Dim myung = DpQueryFirst(Of String)(myCon, sql, New With {kind, code}, WSREC.DBDir) & ""
            Return If(withCode, code & " " & myung, myung)
        End Function

    End Module

    ''' <summary>Look-ups reached as modDataSeek.X.</summary>
    Partial Public Class modDataSeek

        ''' <summary>The doctor's department as a number (below 80 = saup 01).</summary>
        Public Shared Function JinchalKwamokSeek(jinchal As String, ymd As String) As Double
            Return Val(modCommon.KwamokSeek(myCon, jinchal, ymd))
        End Function

        Public Shared Function ysNameSeek(ysCode As String, Optional hanbang As Boolean = False) As String
            Return modCommon.ysNameSeek(ysCode, hanbang)
        End Function

    End Class

    Partial Public Class DoctorData
        Public Shared Function GetSaup(jinchal As String, ymd As String) As String
            Return DoctorSaupSeek3(jinchal, ymd)
        End Function
    End Class

End Namespace
