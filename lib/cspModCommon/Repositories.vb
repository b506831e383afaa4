Imports System.Runtime.CompilerServices
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModels.Cs2002
Imports MySql.Data.MySqlClient

Namespace cspModCommon

    ''' <summary>A row of a diagnosis history table (dd_ columns).</summary>
    Public Class DdModel
        ''' <summary>
        ''' These properties carry no dd_ prefix. When DpQuery fills this type, a column such as
        ''' dd_saup finds no property with its full name, so PrefixTypeMap retries after the first
        ''' underscore and saup matches.
        ''' </summary>
        Public Property saup As String
        Public Property weibgu As String
        Public Property chart As String
        Public Property yuhyung As String
        Public Property jinchal As String
        Public Property ymd As String
        Public Property gubun As String
        ''' <summary>
        ''' dup is numeric, so the dd_ column chosen for it in GetList's columns must hold a number.
        ''' </summary>
        Public Property dup As Integer
        Public Property code As String
        Public Property myung As String
    End Class

    ''' <summary>A row of a js{yyyyMM} diagnosis table (js_ columns).</summary>
    Public Class JsModel
        ''' <summary>
        ''' The js_ prefix is stripped by PrefixTypeMap. Dapper's default map then falls back to a
        ''' case-insensitive match, so js_skcode reaches Skcode despite the capital letter.
        ''' </summary>
        Public Property Saup As String
        Public Property Chart As String
        Public Property Yuhyung As String
        Public Property Ymd As String
        Public Property Skcode As String
        Public Property Etc4 As String
        Public Property Etc5 As String
    End Class

    ''' <summary>A group therapy session as listed in the history grid.</summary>
    Public Class PsyGroupTherapyModel
        ''' <summary>
        ''' Auto through Etc2 come from pg_ columns by prefix stripping. JinchalMyung comes from the
        ''' column alias of the same name in GetHistories, which matches directly.
        ''' </summary>
        Public Property Auto As Integer
        Public Property Ymd As String
        Public Property Theme As String
        Public Property Place As String
        Public Property Jinchal As String
        Public Property JinchalMyung As String
        Public Property Host As String
        Public Property Assistant As String
        Public Property Etc1 As String
        Public Property Etc2 As String
    End Class

    ''' <summary>A member row (user_ columns).</summary>
    Public Class MemberModel
        ''' <summary>
        ''' Only the columns named in MemberData.GetModel's columns argument are filled. The rest
        ''' stay Nothing, and Sign receives a blob as raw bytes.
        ''' </summary>
        Public Property Id As String
        Public Property Name As String
        Public Property Sign As Byte()
        Public Property Jungji As String
        Public Property Jinchal As String
        Public Property Bu As String
    End Class

    Public Module StringToShortDateStringExtensions
        ''' <summary>yyyyMMdd text as the short date of the current culture.</summary>
        <Extension>
        Public Function ToShortDateString(ymd As String) As String
            ' getDate returns the Date.MinValue default for text it cannot parse, including empty
            ' or Nothing, so that case is returned unchanged. The & "" turns Nothing into an empty
            ' string.
            Dim d = getDate(ymd, Date.MinValue)
            Return If(d = Date.MinValue, ymd & "", d.ToShortDateString())
        End Function
    End Module

    Public NotInheritable Class DdData
        ''' <summary>Rows of a diagnosis history table; addWhere starts with AND and may end in ORDER BY.</summary>
        Public Shared Function GetList(ddTbl As String, columns As String, addWhere As String) As List(Of DdModel)
            ' WHERE 1=1 lets addWhere be empty, which lists every row, or start with AND. columns
            ' must name columns that map onto DdModel.
            Return DpQuery(Of DdModel)(myCon, $"SELECT {columns} FROM {ddTbl} WHERE 1=1 {addWhere}", Nothing, WSREC.DBDir)
        End Function
    End Class

    Public NotInheritable Class JsData
        ''' <summary>The first js row matching addWhere, or Nothing.</summary>
        Public Shared Function GetModel(db As String, jsTbl As String, columns As String, addWhere As String) As jsRecord
            ' This returns jsRecord, not JsModel. LIMIT 1 with FirstOrDefault yields Nothing when
            ' nothing matches, and an empty db means the main database, as UseDb decides.
            Return DpQuery(Of jsRecord)(myCon, $"SELECT {columns} FROM {jsTbl} WHERE 1=1 {addWhere} LIMIT 1", Nothing, db).FirstOrDefault()
        End Function
    End Class

    Public NotInheritable Class MemberData
        ''' <summary>The member with this id, or Nothing; addWhere (may be Nothing) starts with AND.</summary>
        Public Shared Function GetModel(id As String, columns As String, addWhere As String) As MemberModel
            ' New With {id} makes an anonymous object whose property id binds to @id. A Nothing
            ' addWhere interpolates as empty text.
            Return DpQuery(Of MemberModel)(myCon, $"SELECT {columns} FROM member WHERE user_id = @id {addWhere} LIMIT 1", New With {id}, WSREC.DBDir).FirstOrDefault()
        End Function
    End Class

    Public NotInheritable Class SetupData
        ''' <summary>The hospital logo of a business unit (setup.st_logo), or Nothing.</summary>
        Public Shared Function GetLogoImage(saup As String) As Image
            ' DpQueryFirst gives Nothing when no setup row exists. Byte() is an array, so MapType
            ' installs no prefix map for it.
            Dim logo = DpQueryFirst(Of Byte())(myCon, "SELECT st_logo FROM setup WHERE st_saup = @saup", New With {saup}, WSREC.DBDir)
            ' A missing row and an empty blob both yield Nothing, so ImgLoad only ever receives
            ' some bytes.
            Return If(logo Is Nothing OrElse logo.Length = 0, Nothing, ImgLoad(logo))
        End Function
    End Class

    Public NotInheritable Class GroupbaseRepository
        ''' <summary>Group names by (therapy code, group).</summary>
        Public Shared Function GetPsyGroupNameLookup() As ILookup(Of (String, String), Groupbase)
            ' SELECT * relies on the prefix map to drop each column's prefix before it is matched
            ' to a Groupbase property.
            Dim rows = DpQuery(Of Groupbase)(myCon, "SELECT * FROM groupbase WHERE gb_section = '20'", Nothing, WSREC.DBDir)
            ' The key is a (Gubun, Group) tuple. Asking an ILookup for an absent key returns an
            ' empty sequence, not an error, and rows sharing a key stay together under it.
            Return rows.ToLookup(Function(r) (r.Gubun, r.Group))
        End Function
    End Class

    Public Class PsyGroupTherapyRepository
        ''' <summary>
        ''' This is fixed per instance and filters every query by pg_gubun.
        ''' </summary>
        Private ReadOnly psyGubun As String

        Sub New(psyGubun As String)
            Me.psyGubun = psyGubun
        End Sub

        ''' <summary>Sessions of this therapy, newest first, take rows after skip.</summary>
        Public Function GetHistories(skip As Integer, take As Integer) As List(Of PsyGroupTherapyModel)
            ' The subquery takes the doctor name valid on the session date, from the latest doctor
            ' row dated on or before pg_ymd. Rows with pg_cancel '1' are left out. pg_auto breaks
            ' ties so pages stay stable. MySQL's LIMIT offset, count with skip 20 and take 10
            ' returns rows 21 to 30.
            Dim sql = " SELECT pg_auto, pg_ymd, pg_theme, pg_place, pg_jinchal, pg_host, pg_assistant, pg_etc1, pg_etc2, " &
                      " (SELECT doctor_myung FROM doctor WHERE doctor_code = pg_jinchal AND doctor_ymd <= pg_ymd ORDER BY doctor_ymd DESC LIMIT 1) AS JinchalMyung " &
                      " FROM psygrouptherapy WHERE pg_gubun = @psyGubun AND pg_cancel <> '1' " &
                      " ORDER BY pg_ymd DESC, pg_stime DESC, pg_auto DESC LIMIT @skip, @take "
            ' The anonymous object's property names match the @psyGubun, @skip and @take
            ' placeholders.
            Return DpQuery(Of PsyGroupTherapyModel)(myCon, sql, New With {psyGubun, skip, take}, WSREC.DBDir)
        End Function
    End Class

    Public Class FindGroup
        ''' <summary>The group of the admission's latest patientgroup row on or before ymd.</summary>
        Public Function GetLatestGroup(itAuto As Object, chart As String, ibymd As String, psyGubun As String, ymd As String) As String
            ' Rows with pg_dc '1' are ignored. Among the rest, the one with the latest pg_ymd on
            ' or before ymd decides the group.
            Dim sql = " SELECT pg_group FROM patientgroup WHERE pg_itauto = @itAuto AND pg_chart = @chart AND pg_ibymd = @ibymd " &
                      " AND pg_psygubun = @psyGubun AND pg_ymd <= @ymd AND pg_dc <> '1' ORDER BY pg_ymd DESC LIMIT 1 "
            ' When no row matches, DpQueryFirst gives Nothing, and & "" turns it into an empty
            ' string.
            Return DpQueryFirst(Of String)(myCon, sql, New With {itAuto, chart, ibymd, psyGubun, ymd}, WSREC.DBDir) & ""
        End Function
    End Class

    Partial Public Module modCommon

        ''' <summary>
        ''' SQL of the group-therapy patient list on ymd: admissions with it_* columns, then ich from
        ''' ch_yuhyung, patientgroup from pg_psygubun (only with a group), then BscodeJinchal.
        ''' written True keeps the patients with a session record that day, False the others.
        ''' </summary>
        Public Function GroupListQuery(written As Boolean, group As String, ymd As String, psyGubun As String, setup192Third As String,
                                       ward As String, sheetName As String, userBu As String, userJinchal As String,
                                       workStation As String, nSort As Integer) As String
            ' Every value placed inside a quoted literal below goes through e, and the & "" lets
            ' Nothing become empty text.
            Dim e = Function(s As String) MySqlHelper.EscapeString(s & "")
            Dim q = " SELECT it_auto, it_chart, it_suname, it_ibymd, it_bscode, it_saup, it_birthday, it_sex, ch_yuhyung "
            ' The pg_ columns exist only when the patientgroup join below is added, which happens
            ' only for a non-blank group.
            If Trim(group) <> "" Then q &= " ,pg_psygubun, pg_ymd, pg_group, pg_groupname "
            ' bsh_bscode is padded to 9 characters before bsh_jinchal is appended, so jinchal
            ' always starts at character 10. The later MID, SUBSTRING and LEFT filters depend on
            ' those positions. singleexists is 1 when a non-cancelled psysingletherapy row of this
            ' gubun exists on ymd.
            q &= $" ,(SELECT CONCAT(RPAD(bsh_bscode, 9, ' '), bsh_jinchal) FROM bsh WHERE bsh_chart = it_chart AND bsh_ibymd = it_ibymd
                  AND bsh_ymd <= '{e(ymd)}' ORDER BY bsh_ymd DESC LIMIT 1) BscodeJinchal
                  ,EXISTS(SELECT 1 FROM psysingletherapy WHERE ps_gubun = '{e(psyGubun)}'
                  AND ps_saup = ch_saup AND ps_weibgu = '1' AND ps_chart = it_chart AND ps_ymd = '{e(ymd)}' AND ps_cancel <> '1') singleexists FROM it "
            If Trim(group) <> "" Then
                ' The inner join keeps only admissions with a non-dc patientgroup row for this
                ' group started on or before ymd. An admission can have several such rows, which
                ' is why pg_ymd DESC appears in the ordering.
                q &= $" INNER JOIN patientgroup ON it_auto = pg_itauto AND pg_psygubun = '{e(psyGubun)}' AND pg_ymd <= '{e(ymd)}'
                      AND pg_group = '{e(group)}' AND pg_dc <> '1' "
            End If
            ' An ich period must cover ymd. An open-ended period (empty ch_endymd) counts only
            ' when it_gubun is not '2'.
            q &= $" , ich WHERE it_auto = ch_itauto AND it_chart = ch_chart AND it_ibymd = ch_ibymd AND it_ibymd <= '{e(ymd)}'
                  AND ch_startymd <= '{e(ymd)}' AND ((it_gubun <> '2' AND ch_endymd = '') OR ch_endymd >= '{e(ymd)}')
                  AND ch_jabo < '1' AND ch_kwamok < 80 "
            ' For NN022, ch_yuhyung '05' with ch_kwamok '03' is excluded unless setup192Third is
            ' "Y".
            If UCase(psyGubun) = "NN022" AndAlso setup192Third <> "Y" Then q &= " AND NOT (ch_yuhyung = '05' AND ch_kwamok = '03') "
            ' GROUP BY it_auto gives one row per admission. MySQL lets HAVING use select aliases,
            ' so the BscodeJinchal filters below are appended to this HAVING with AND and must
            ' come after it.
            q &= $" GROUP BY it_auto HAVING singleexists = {If(written, 1, 0)} "
            If Trim(ward) <> "" Then q &= $" AND MID(BscodeJinchal, 4, 4) = '{e(ward)}' "
            If sheetName = "진료" AndAlso Trim(userBu) = "06" Then q &= $" AND SUBSTRING(BscodeJinchal, 10, 2) = '{e(userJinchal)}' "
            ' workStation is inserted as given, so it must already be a comma-separated list of
            ' quoted codes.
            If Trim(workStation) <> "" Then q &= $" AND LEFT(BscodeJinchal, 3) IN ({workStation}) "
            Dim pgOrder = If(Trim(group) <> "", ", pg_ymd DESC", "")
            ' nSort 1 to 5 picks a fixed ordering and any other value uses the default. Case 5
            ' sorts by it_group only when no group is joined.
            Select Case nSort
                Case 1 : q &= $" ORDER BY it_chart, it_auto{pgOrder} "
                Case 2 : q &= $" ORDER BY it_suname, it_chart, it_auto{pgOrder} "
                Case 3 : q &= $" ORDER BY ch_yuhyung, it_chart, it_auto{pgOrder} "
                Case 4 : q &= $" ORDER BY it_sex, it_chart, it_auto{pgOrder} "
                Case 5 : q &= If(Trim(group) <> "", " ORDER BY pg_group, it_chart, it_auto, pg_ymd DESC ", " ORDER BY it_group, it_chart ")
                Case Else : q &= If(Trim(group) <> "", " ORDER BY it_suname, it_auto, pg_ymd DESC ", " ORDER BY LEFT(BscodeJinchal, 9), it_suname ")
            End Select
            Return q
        End Function

    End Module

End Namespace
