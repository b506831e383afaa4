Imports System.IO
Imports System.Text.RegularExpressions
Imports Dapper
Imports MySql.Data.MySqlClient

Namespace cspModCommon

    ''' <summary>Workstation settings: database names and the Setup* switches.</summary>
    Public Class WSRecord
        ''' <summary>
        ''' An empty db argument to UseDb, TableIn or TableCreate falls back to this name.
        ''' </summary>
        Public DBDir As String = ""
        Public JinryoDir As String = ""
        Public Setup30 As String = ""
        Public Setup136 As String = ""
        Public Setup153 As String = ""
        Public Setup192 As String = ""
        Public Setup204 As String = ""
        Public Setup206 As String = ""
        Public Setup240 As String = ""
        Public ChurbangPrt As String = ""
        Public UseSign As Boolean
    End Class

    ''' <summary>The rows of My_SELECT; it can also be taken as a DataSet holding it.</summary>
    Public Class SelectResult
        Inherits DataTable

        ''' <summary>
        ''' Each conversion adds the table to a new DataSet. A DataTable can belong to only one
        ''' DataSet, so a second conversion of the same result throws.
        ''' </summary>
        Public Shared Widening Operator CType(t As SelectResult) As DataSet
            Dim ds As New DataSet
            ds.Tables.Add(t)
            Return ds
        End Operator
    End Class

    Partial Public Module modCommon

        ''' <summary>
        ''' All helpers share this connection and switch its database in place, so its current
        ''' database is whichever one the last call chose.
        ''' </summary>
        Public myCon As MySqlConnection
        Public WSREC As New WSRecord

        ' An empty db name means the main database.
        Private Sub UseDb(con As MySqlConnection, db As String)
            ' The connection is opened on first use and left open afterwards.
            If con.State <> ConnectionState.Open Then con.Open()
            Dim target = If(String.IsNullOrEmpty(db), WSREC.DBDir, db)
            ' ChangeDatabase is skipped when the connection is already on the target, compared
            ' case-insensitively, or when both db and DBDir are empty.
            If target <> "" AndAlso Not String.Equals(con.Database, target, StringComparison.OrdinalIgnoreCase) Then
                con.ChangeDatabase(target)
            End If
        End Sub

        Public Function My_SELECT(con As MySqlConnection, sql As String, Optional db As String = "") As SelectResult
            UseDb(con, db)
            Dim dt As New SelectResult
            Using da As New MySqlDataAdapter(sql, con)
                ' The cast picks the Fill(DataTable) overload. Otherwise SelectResult's widening
                ' conversion to DataSet would make the call ambiguous.
                da.Fill(CType(dt, DataTable))
            End Using
            Return dt
        End Function

        Public Function MyReader(con As MySqlConnection, sql As String, Optional db As String = "") As MySqlDataReader
            UseDb(con, db)
            Dim cmd As New MySqlCommand(sql, con)
            ' The reader stays open on the shared connection. A MySqlConnection allows one open
            ' reader at a time, so the caller must close it before the next command.
            Return cmd.ExecuteReader()
        End Function

        Public Sub My_EXECUTE(con As MySqlConnection, sql As String, db As String, Optional ByRef lastId As Long = 0)
            UseDb(con, db)
            Using cmd As New MySqlCommand(sql, con)
                cmd.ExecuteNonQuery()
                ' lastId receives the auto-increment id of the last inserted row.
                lastId = cmd.LastInsertedId
            End Using
        End Sub

        ' Maps a column such as it_fymd to the property Fymd when no property has the full name.
        Private Class PrefixTypeMap
            Implements SqlMapper.ITypeMap
            ''' <summary>
            ''' The default map does every lookup; this class only adds the retry in GetMember.
            ''' </summary>
            Private ReadOnly inner As DefaultTypeMap

            Sub New(t As Type)
                inner = New DefaultTypeMap(t)
            End Sub

            Public Function FindConstructor(names() As String, types() As Type) As Reflection.ConstructorInfo Implements SqlMapper.ITypeMap.FindConstructor
                Return inner.FindConstructor(names, types)
            End Function

            Public Function FindExplicitConstructor() As Reflection.ConstructorInfo Implements SqlMapper.ITypeMap.FindExplicitConstructor
                Return inner.FindExplicitConstructor()
            End Function

            Public Function GetConstructorParameter(constructor As Reflection.ConstructorInfo, columnName As String) As SqlMapper.IMemberMap Implements SqlMapper.ITypeMap.GetConstructorParameter
                Return inner.GetConstructorParameter(constructor, columnName)
            End Function

            Public Function GetMember(columnName As String) As SqlMapper.IMemberMap Implements SqlMapper.ITypeMap.GetMember
                Dim m = inner.GetMember(columnName)
                ' For it_fymd, the full name finds nothing, so i = 2 and fymd is tried, which the
                ' default map matches case-insensitively to Fymd. Only the first underscore
                ' counts, so pg_group_name retries as group_name.
                Dim i = columnName.IndexOf("_"c)
                If m Is Nothing AndAlso i >= 0 Then m = inner.GetMember(columnName.Substring(i + 1))
                Return m
            End Function
        End Class

        ''' <summary>
        ''' This records which types have been handled, so each type is examined only once per
        ''' process.
        ''' </summary>
        Private ReadOnly mappedTypes As New HashSet(Of Type)

        Private Sub MapType(ParamArray types() As Type)
            For Each t In types
                ' Add runs first, so scalar results such as Integer, Byte() or String are also
                ' remembered. They never get a prefix map because they are read directly, not by
                ' column name.
                If mappedTypes.Add(t) AndAlso Not t.IsValueType AndAlso Not t.IsArray AndAlso t IsNot GetType(String) Then
                    SqlMapper.SetTypeMap(t, New PrefixTypeMap(t))
                End If
            Next
        End Sub

        ' Callers pass "" when they have no parameters.
        Private Function Params(param As Object) As Object
            ' Any String, not only "", becomes Nothing, so a string can never serve as a parameter
            ' object.
            Return If(TypeOf param Is String, Nothing, param)
        End Function

        Public Function DpQuery(Of T)(con As MySqlConnection, sql As String, param As Object, db As String) As List(Of T)
            UseDb(con, db)
            MapType(GetType(T))
            Return con.Query(Of T)(sql, Params(param)).ToList()
        End Function

        Public Function DpQuery(Of T1, T2, TR)(con As MySqlConnection, sql As String, map As Func(Of T1, T2, TR), param As Object, db As String, splitOn As String) As List(Of TR)
            UseDb(con, db)
            MapType(GetType(T1), GetType(T2))
            ' Spaces are removed so "col_a, col_b" works as Dapper's comma-separated splitOn.
            Return con.Query(sql, map, Params(param), splitOn:=splitOn.Replace(" ", "")).ToList()
        End Function

        Public Function DpQuery(Of T1, T2, T3, TR)(con As MySqlConnection, sql As String, map As Func(Of T1, T2, T3, TR), param As Object, db As String, splitOn As String) As List(Of TR)
            UseDb(con, db)
            MapType(GetType(T1), GetType(T2), GetType(T3))
            Return con.Query(sql, map, Params(param), splitOn:=splitOn.Replace(" ", "")).ToList()
        End Function

        Public Function DpQuery(Of T1, T2, T3, T4, TR)(con As MySqlConnection, sql As String, map As Func(Of T1, T2, T3, T4, TR), param As Object, db As String, splitOn As String) As List(Of TR)
            UseDb(con, db)
            MapType(GetType(T1), GetType(T2), GetType(T3), GetType(T4))
            Return con.Query(sql, map, Params(param), splitOn:=splitOn.Replace(" ", "")).ToList()
        End Function

        Public Function DpQueryFirst(Of T)(con As MySqlConnection, sql As String, param As Object, db As String) As T
            UseDb(con, db)
            MapType(GetType(T))
            ' With no row, this returns the type's default: 0 for numbers and Nothing for
            ' reference types and arrays.
            Return con.QueryFirstOrDefault(Of T)(sql, Params(param))
        End Function

        Public Function DpExecute(con As MySqlConnection, sql As String, param As Object, db As String) As Integer
            UseDb(con, db)
            ' The result is the count of affected rows.
            Return con.Execute(sql, Params(param))
        End Function

        Public Function TableExists(db As String, name As String) As Boolean
            Return TableIn(myCon, db, name)
        End Function

        Private Function TableIn(con As MySqlConnection, db As String, name As String) As Boolean
            Dim sql = "SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = @db AND table_name = @name"
            ' The empty db passed to DpQueryFirst makes UseDb switch the shared connection to the
            ' main database as a side effect.
            Return DpQueryFirst(Of Long)(con, sql, New With {.db = If(db = "", WSREC.DBDir, db), name}, "") > 0
        End Function

        ''' <summary>True when the table is there (or was created because create is True).</summary>
        Public Function TableExist(con As MySqlConnection, template As String, db As String, name As String, create As Boolean) As Boolean
            If TableIn(con, db, name) Then Return True
            If Not create Then Return False
            TableCreate(con, template, db, name)
            ' The table is checked again rather than assuming the CREATE succeeded.
            Return TableIn(con, db, name)
        End Function

        ''' <summary>Creates a missing table from its CREATE TABLE block in schema.sql.</summary>
        Public Sub TableCreate(con As MySqlConnection, template As String, db As String, name As String)
            ' Blocks are looked up in this order: the exact name, then the name without trailing
            ' digits (abc123 becomes abc), then template.
            Dim ddl = SchemaBlock(name)
            If ddl Is Nothing Then ddl = SchemaBlock(Regex.Replace(name, "\d+$", ""))
            If ddl Is Nothing AndAlso template <> "" Then ddl = SchemaBlock(template)
            If ddl Is Nothing Then Throw New InvalidOperationException("schema.sql has no table " & name)
            Dim target = If(db = "", WSREC.DBDir, db)
            ' The header is rewritten to the target database and the requested name, so a block
            ' written for a base or template table creates the requested table.
            ddl = Regex.Replace(ddl, "^CREATE TABLE IF NOT EXISTS\s+`[^`]+`", "CREATE TABLE IF NOT EXISTS `" & target & "`.`" & name & "`")
            If con.State <> ConnectionState.Open Then con.Open()
            Using cmd As New MySqlCommand(ddl, con)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>
        ''' The file is read once and cached, so edits to schema.sql take effect only after a
        ''' restart.
        ''' </summary>
        Private schemaText As String

        Private Function SchemaBlock(name As String) As String
            If schemaText Is Nothing Then
                schemaText = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql"))
            End If
            ' The lazy match stops at the first semicolon that ends a line, so a semicolon
            ' elsewhere inside the block does not cut it short.
            Dim m = Regex.Match(schemaText, "CREATE TABLE IF NOT EXISTS\s+`" & Regex.Escape(name) & "`[\s\S]*?;[ \t]*(\r?\n|$)", RegexOptions.IgnoreCase)
            Return If(m.Success, m.Value.Trim(), Nothing)
        End Function

        Public Function ServerTimeSeek() As String
            ' The result is the server's clock as 14 characters, yyyyMMddHHmmss.
            Return My_SELECT(myCon, "SELECT DATE_FORMAT(now(),'%Y%m%d%H%i%s') AS t").Rows(0)("t").ToString()
        End Function

        ''' <summary>MessageBox; icon 1 = information, 2 = question, 3 = warning, 4 = error.</summary>
        Public Function Msg(text As String, Optional buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional icon As Integer = 1, Optional caption As String = "") As DialogResult
            ' Icon numbers outside 1 to 4 show no icon.
            Dim kind As MessageBoxIcon
            Select Case icon
                Case 1 : kind = MessageBoxIcon.Information
                Case 2 : kind = MessageBoxIcon.Question
                Case 3 : kind = MessageBoxIcon.Warning
                Case 4 : kind = MessageBoxIcon.Error
                Case Else : kind = MessageBoxIcon.None
            End Select
            Return MessageBox.Show(text, caption, buttons, kind)
        End Function

        ''' <summary>Text safe inside a quoted SQL literal; maxLen &gt; 0 cuts it to that length.</summary>
        Public Function SqlStr(value As String, maxLen As Integer) As String
            ' The straight apostrophe is replaced by a typographic one rather than escaped, so the
            ' stored text changes. The cut happens after the replacement, which keeps the same
            ' length.
            Dim s = (value & "").Replace("'", "’")
            If maxLen > 0 AndAlso s.Length > maxLen Then s = s.Substring(0, maxLen)
            Return s
        End Function

        Public Function SqlString(value As String) As String
            ' Unlike SqlStr, this keeps the original characters and escapes them.
            Return MySqlHelper.EscapeString(value & "")
        End Function

        ''' <summary>Date from yyyyMMdd[HHmm[ss]] text, or the given default.</summary>
        Public Function getDate(value As String, defaultValue As Date) As Date
            Dim s = Trim(value & "")
            Dim d As Date
            For Each f In {"yyyyMMddHHmmss", "yyyyMMddHHmm", "yyyyMMdd"}
                ' A format is tried only when its length matches, so 12 characters can only be
                ' yyyyMMddHHmm.
                If s.Length = f.Length AndAlso Date.TryParseExact(s, f, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
            Next
            ' The fallback uses the current culture and accepts forms such as yyyy-MM-dd.
            If Date.TryParse(s, d) Then Return d
            Return defaultValue
        End Function

        Public Function sFormat(value As String, fmt As String) As String
            If Trim(value & "") = "" Then Return ""
            ' Val reads the leading number, so non-numeric text formats as 0, while blank text
            ' gives "".
            Return Format(Val(value), fmt)
        End Function

        Public Function myVal(value As Object) As Double
            Return Val(value & "")
        End Function

        ''' <summary>Breaks the box's text into hard lines at the words that would wrap at its width.</summary>
        Public Sub Text_Return(box As TextBoxBase)
            Dim lines As New List(Of String)
            ' CRLF is normalised to LF first, so every existing line stays its own paragraph.
            For Each para In box.Text.Replace(vbCrLf, vbLf).Split(ChrW(10))
                Dim cur = ""
                ' The lookbehind split keeps the trailing space on each word, so rejoined words
                ' keep their spacing.
                For Each word In Regex.Split(para, "(?<= )")
                    ' The cur <> "" check keeps an over-wide single word on its own line instead
                    ' of emitting an empty line first.
                    If cur <> "" AndAlso TextRenderer.MeasureText(cur & word.TrimEnd(), box.Font).Width > box.ClientSize.Width Then
                        lines.Add(cur.TrimEnd())
                        cur = ""
                    End If
                    cur &= word
                Next
                lines.Add(cur.TrimEnd())
            Next
            box.Text = String.Join(vbCrLf, lines)
        End Sub

        ''' <summary>yyyyMMdd as yyyy-MM-dd.</summary>
        Public Function Dtrim(ymd As String) As String
            Dim s = Trim(ymd & "")
            ' Shorter text is returned trimmed. Longer text keeps only the first 8 characters, so
            ' any time part is dropped.
            If s.Length < 8 Then Return s
            Return s.Substring(0, 4) & "-" & s.Substring(4, 2) & "-" & s.Substring(6, 2)
        End Function

        ''' <summary>Room of a bscode (3 ward + 4 room + 2 bed): kind 0 room/bed, 1 room only.</summary>
        Public Function Bstrim(bsCode As String, Optional kind As Integer = 0) As String
            Dim s = Trim(bsCode & "")
            If s.Length < 7 Then Return s
            If kind = 1 OrElse s.Length < 9 Then Return s.Substring(3, 4)
            ' For 123456789 this gives 4567/89. Seven or eight characters give the room alone.
            Return s.Substring(3, 4) & "/" & s.Substring(7, 2)
        End Function

        ''' <summary>Age on ymd of someone born on birthday: the first three characters are the years.</summary>
        Public Function AgeCalculate(ymd As String, birthday As String) As String
            ' A blank or unreadable ymd means today.
            Dim d = getDate(ymd, Date.Today)
            Dim b = getDate(birthday, Date.MinValue)
            If b = Date.MinValue Then Return "000세"
            Dim years = d.Year - b.Year
            ' When the birthday has not yet come in ymd's year, one is subtracted. Max turns a
            ' birthday after ymd into 0.
            If d.Month < b.Month OrElse (d.Month = b.Month AndAlso d.Day < b.Day) Then years -= 1
            Return Format(Math.Max(years, 0), "000") & "세"
        End Function

        ''' <summary>wj_jumin is kept as stored, so the select is the column itself.</summary>
        Public Function Decryptsql(column As String, alias_ As String) As String
            Return column & " AS " & alias_
        End Function

        Public Function DecryptValue(value As String, encType As String) As String
            ' encType is ignored and value is returned unchanged.
            Return value
        End Function

    End Module

End Namespace
