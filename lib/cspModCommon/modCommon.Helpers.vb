Imports System.Collections.Specialized
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text

Namespace cspModCommon

    Partial Public Module modCommon

        ''' <summary>Setup flags of the 정신과 section of the baselist table.</summary>
        Public Class BaseListRecord
            ''' <summary>
            ''' Holds the two switches of the 정신과 section; BaseListR fills both from baselist on its
            ''' first read.
            ''' </summary>
            Public Class 정신과Section
                ''' <summary>
                ''' True when a baselist row exists for this switch and its trimmed value is not
                ''' "0", as decided by clsBaseList.Exists.
                ''' </summary>
                Public 모니터링간호기록전송 As Boolean
                ''' <summary>
                ''' The trimmed value of the row, or "" when the row is missing or its value is
                ''' NULL.
                ''' </summary>
                Public 입력구분 As String = ""
            End Class
            Public 정신과 As New 정신과Section
        End Class

        ''' <summary>
        ''' Filled by the first read of BaseListR and kept for the life of the process, so later
        ''' edits to the baselist table are not seen.
        ''' </summary>
        Private baseListCache As BaseListRecord

        ''' <summary>Read once from baselist on first use.</summary>
        Public ReadOnly Property BaseListR As BaseListRecord
            Get
                ' Only the first call queries the database. Every later call returns the same
                ' instance, so a caller that changes its fields changes them for every other
                ' caller too.
                If baseListCache Is Nothing Then
                    Dim r As New BaseListRecord
                    r.정신과.모니터링간호기록전송 = clsBaseList.Exists("정신과", "모니터링간호기록전송")
                    r.정신과.입력구분 = clsBaseList.Value("정신과", "입력구분")
                    baseListCache = r
                End If
                Return baseListCache
            End Get
        End Property

        ''' <summary>SQL literal of a BLOB: 0x… hex, or '' when there are no bytes.</summary>
        Public Function Blob_To_Str(ByVal blob As Object) As String
            ' Example: bytes {&H0A, &HFF} become "0AFF" and then "0x0AFF". Nothing, DBNull, a
            ' value that is not a Byte() and an empty array all give the two-quote literal.
            Dim hex = Bytes_To_Hex(blob)
            Return If(hex = "", "''", "0x" & hex)
        End Function

        ''' <summary>
        ''' Writes each byte as two uppercase hex digits. Anything that is not a Byte(), DBNull
        ''' included, gives "".
        ''' </summary>
        Public Function Bytes_To_Hex(ByVal blob As Object) As String
            Dim bytes = TryCast(blob, Byte())
            If bytes Is Nothing Then Return ""
            Dim sb As New StringBuilder(bytes.Length * 2)
            For Each b In bytes
                sb.Append(b.ToString("X2"))
            Next
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' Reverses Bytes_To_Hex by reading two characters per byte, so "0AFF" gives {10, 255}.
        ''' Nothing or "" gives an empty array, an odd last character is ignored, and a pair that is
        ''' not hex throws FormatException from Convert.ToByte.
        ''' </summary>
        Public Function Hex_To_Bytes(ByVal hex As String) As Byte()
            hex = If(hex, "")
            Dim bytes(hex.Length \ 2 - 1) As Byte
            For i As Integer = 0 To bytes.Length - 1
                bytes(i) = Convert.ToByte(hex.Substring(i * 2, 2), 16)
            Next
            Return bytes
        End Function

        ''' <summary>
        ''' ToArray copies the buffer, so the returned bytes stay valid after the stream is
        ''' disposed.
        ''' </summary>
        Public Function ImageToBytes(ByVal img As Image, ByVal format As ImageFormat) As Byte()
            Using ms As New MemoryStream
                img.Save(ms, format)
                Return ms.ToArray()
            End Using
        End Function

        ''' <summary>An image from BLOB bytes; Nothing when there are none.</summary>
        Public Function ImgLoad(ByVal blob As Object) As Image
            ' Nothing, DBNull and empty arrays return Nothing here and never reach
            ' Image.FromStream.
            Dim bytes = TryCast(blob, Byte())
            If bytes Is Nothing OrElse bytes.Length = 0 Then Return Nothing
            Using ms As New MemoryStream(bytes)
                Using img = Image.FromStream(ms)
                    ' Image.FromStream needs its stream kept open while the image is in use.
                    ' Copying into a new Bitmap lets the stream and the loaded image both be
                    ' disposed here, while the copy is returned.
                    Return New Bitmap(img)
                End Using
            End Using
        End Function

        ''' <summary>Name of the default printer.</summary>
        Public ReadOnly Property DevPrt As String
            Get
                ' A new PrinterSettings starts on the system default printer, so each call reads
                ' the default as it is at that moment.
                Return New PrinterSettings().PrinterName
            End Get
        End Property

        ''' <summary>The installed printer called name (or whose name contains it); else the default printer.</summary>
        Public Function GetPrintName(ByVal name As String, ByVal showMsg As Boolean) As String
            ' Match order is an exact name ignoring case, then the first installed printer whose
            ' name contains the text. An exact match wins even when a substring match comes
            ' earlier in the list. A blank or Nothing name goes straight to the default and shows
            ' no message.
            name = Trim(name)
            If name <> "" Then
                For Each p As String In PrinterSettings.InstalledPrinters
                    If String.Equals(p, name, StringComparison.OrdinalIgnoreCase) Then Return p
                Next
                For Each p As String In PrinterSettings.InstalledPrinters
                    If p.IndexOf(name, StringComparison.OrdinalIgnoreCase) >= 0 Then Return p
                Next
                ' The message appears only when a non-blank name matched no installed printer.
                If showMsg Then Msg("프린터 [" & name & "]를 찾을 수 없어 기본 프린터를 사용합니다.", MessageBoxButtons.OK, 3, "")
            End If
            Return DevPrt
        End Function

        ''' <summary>Lets the message loop run count times.</summary>
        Public Sub DoEvents(ByVal count As Integer)
            ' A count of zero or less pumps no messages.
            For i As Integer = 1 To count
                Application.DoEvents()
            Next
        End Sub

        ''' <summary>True when a form with that name is open; activate brings it to the front.</summary>
        Public Function FormActing(ByVal formName As String, ByVal activate As Boolean) As Boolean
            ' Compares Form.Name, not the caption, and acts on the first open form that matches.
            For Each f As Form In Application.OpenForms
                If f.Name = formName Then
                    If activate Then
                        If f.WindowState = FormWindowState.Minimized Then f.WindowState = FormWindowState.Normal
                        f.Show()
                        f.BringToFront()
                        f.Activate()
                    End If
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' The only message value that SendMessage acts on.
        ''' </summary>
        Private Const EM_FMTLINES As Integer = &HC8

        ''' <summary>
        ''' The messages the callers send, done on the control itself. EM_FMTLINES with wParam
        ''' non-zero puts a CR CR LF at every soft line break of a multiline text box.
        ''' </summary>
        Public Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
            ' Only handles TextBoxBase controls reached through their handle. Any other message, a
            ' zero wParam, or a handle that is not such a control returns 0 and leaves the text
            ' unchanged.
            Dim tb = TryCast(Control.FromHandle(hWnd), TextBoxBase)
            If tb Is Nothing OrElse wMsg <> EM_FMTLINES OrElse wParam = 0 Then Return 0
            ' Lines are wrapped to 4 pixels less than the client width.
            Dim width = tb.ClientSize.Width - 4
            Dim sb As New StringBuilder
            ' Hard breaks are normalised to LF and split. Each line is wrapped on its own and the
            ' lines are joined again with CRLF, so hard breaks stay distinct from the CR CR LF
            ' soft breaks.
            Dim lines = tb.Text.Replace(vbCrLf, vbLf).Split(ChrW(10))
            For i As Integer = 0 To lines.Length - 1
                Dim cur = ""
                ' Each token is one word with its trailing whitespace, or a run of whitespace with
                ' no word, such as leading indentation. "ab cd  ef" gives "ab ", "cd  " and "ef".
                For Each m As RegularExpressions.Match In RegularExpressions.Regex.Matches(lines(i), "\S+\s*|\s+")
                    ' The token's trailing whitespace is left out of the measurement. A break
                    ' happens only when cur is not empty, so a single word wider than the box
                    ' stays whole on its own line.
                    If cur <> "" AndAlso TextRenderer.MeasureText(cur & m.Value.TrimEnd(), tb.Font).Width > width Then
                        sb.Append(cur).Append(vbCr & vbCr & vbLf)
                        cur = ""
                    End If
                    cur &= m.Value
                Next
                sb.Append(cur)
                If i < lines.Length - 1 Then sb.Append(vbCrLf)
            Next
            tb.Text = sb.ToString()
            ' Returns 1 only after the text has been rewritten with soft breaks.
            Return 1
        End Function

        ''' <summary>Restores the sizes stored by ControlsSize_MakeCollection for this form.</summary>
        Public Sub ControlsSize_Load(ByVal parentForm As Form, ByVal store As StringCollection)
            ' A Nothing store changes nothing. Entries for other forms, and entries without
            ' exactly four "|" fields, are skipped.
            If store Is Nothing Then Exit Sub
            For Each entry As String In store
                Dim p = entry.Split("|"c)
                If p.Length <> 4 OrElse p(0) <> parentForm.Name Then Continue For
                ' Searches all nested controls and resizes the first one with that name. A stored
                ' control that no longer exists is ignored, and a non-numeric size makes CInt
                ' throw.
                Dim found = parentForm.Controls.Find(p(1), True)
                If found.Length > 0 Then found(0).Size = New Size(CInt(p(2)), CInt(p(3)))
            Next
        End Sub

        ''' <summary>Replaces this form's entries in store with "form|control|width|height" for each named control.</summary>
        Public Sub ControlsSize_MakeCollection(ByVal parentForm As Form, ByRef store As StringCollection)
            ' The store is ByRef, so a Nothing store is replaced and the caller gets the new
            ' collection.
            If store Is Nothing Then store = New StringCollection
            ' Walks backwards so RemoveAt does not shift items that have not been checked yet. The
            ' "|" after the name stops form "frmA" from removing entries of "frmAB".
            For i As Integer = store.Count - 1 To 0 Step -1
                If store(i).StartsWith(parentForm.Name & "|") Then store.RemoveAt(i)
            Next
            AddControlSizes(parentForm, parentForm, store)
        End Sub

        ''' <summary>
        ''' Depth-first over the control tree. Unnamed controls are not stored, but their children
        ''' still are. A name containing "|" produces an entry that ControlsSize_Load later skips.
        ''' </summary>
        Private Sub AddControlSizes(ByVal parentForm As Form, ByVal parent As Control, ByVal store As StringCollection)
            For Each c As Control In parent.Controls
                If c.Name <> "" Then store.Add(parentForm.Name & "|" & c.Name & "|" & c.Width & "|" & c.Height)
                AddControlSizes(parentForm, c, store)
            Next
        End Sub

        ''' <summary>The hospital's logo for a print header (Nothing when none is stored).</summary>
        Public Sub LogoSearch(ByRef logo As Image)
            ' Whatever SetupData.GetLogoImage returns for key "01" is assigned to logo, Nothing
            ' included.
            logo = SetupData.GetLogoImage("01")
        End Sub

    End Module

    ''' <summary>Setup switches kept in the baselist table (section, name, value).</summary>
    Public NotInheritable Class clsBaseList
        Private Class Row
            Public Property Value As String
        End Class

        ''' <summary>
        ''' Fields are bound as parameters, not concatenated into the SQL. TableExist runs before
        ''' every lookup. When several rows share a section and name, the first one returned is
        ''' used.
        ''' </summary>
        Private Shared Function Read(section As String, name As String) As Row
            TableExist(myCon, "", WSREC.DBDir, "baselist", True)
            Return DpQuery(Of Row)(myCon, "SELECT bl_value AS Value FROM baselist WHERE bl_section = @Section AND bl_name = @Name",
                                   New With {.Section = section, .Name = name}, WSREC.DBDir).FirstOrDefault()
        End Function

        ''' <summary>True when the switch is set (a row whose value is not '0').</summary>
        Public Shared Function Exists(ByVal section As String, ByVal name As String) As Boolean
            Dim r = Read(section, name)
            ' A missing row gives False and a value of "0" after trimming gives False. Any other
            ' value, including empty or NULL, gives True.
            Return r IsNot Nothing AndAlso Trim(r.Value) <> "0"
        End Function

        Public Shared Function Value(ByVal section As String, ByVal name As String) As String
            Dim r = Read(section, name)
            ' Appending "" turns a NULL value into "" before Trim.
            Return If(r Is Nothing, "", Trim(r.Value & ""))
        End Function
    End Class

    ''' <summary>Combo items that carry a value besides their text.</summary>
    Public NotInheritable Class csCombo
        Public Class Item
            Public Text As String
            Public Value As String
            ''' <summary>
            ''' The combo shows Text, while Value stays available through SelectedValue.
            ''' </summary>
            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

        Public Shared Sub ItemsAdd(ByVal cmb As ComboBox, ByVal text As String, ByVal value As String)
            cmb.Items.Add(New Item With {.Text = text, .Value = value})
        End Sub

        ' Index 0 is the value; 1 is the text. A plain string item's value is its first word.
        Private Shared Function ItemValue(ByVal o As Object, ByVal index As Integer) As String
            ' For a plain string item such as "A01 Aspirin", index 0 gives "A01" and index 1 gives
            ' the whole string. A Nothing item gives "".
            Dim it = TryCast(o, Item)
            If it IsNot Nothing Then Return If(index = 0, it.Value, it.Text)
            Dim s = If(o, "").ToString()
            Return If(index = 0, s.Split(" "c)(0), s)
        End Function

        Public Shared Property SelectedValue(ByVal cmb As ComboBox, Optional ByVal index As Integer = 0) As String
            Get
                ' With no selection the getter returns "".
                If cmb.SelectedIndex < 0 Then Return ""
                Return ItemValue(cmb.SelectedItem, index)
            End Get
            Set(value As String)
                ' Selects the first item whose value at index equals value exactly,
                ' case-sensitive. When no item matches, the current selection stays as it is.
                For i As Integer = 0 To cmb.Items.Count - 1
                    If ItemValue(cmb.Items(i), index) = value Then
                        cmb.SelectedIndex = i
                        Exit Property
                    End If
                Next
            End Set
        End Property
    End Class

    Public NotInheritable Class ButtonExtentions
        ''' <summary>Runs work with the button disabled, so a second click cannot start it again.</summary>
        Public Shared Sub AutoLock(ByVal sender As Object, ByVal work As Action)
            ' When the sender is not a Control, work still runs, just without any locking.
            Dim c = TryCast(sender, Control)
            If c Is Nothing Then
                work()
                Exit Sub
            End If
            ' If the control is already disabled, work is skipped entirely. This is what stops a
            ' second run, for example when a click is processed during DoEvents inside work.
            If Not c.Enabled Then Exit Sub
            c.Enabled = False
            Try
                work()
            Finally
                c.Enabled = True
            End Try
        End Sub
    End Class

    Public NotInheritable Class CommonUtils
        Public NotInheritable Class StringUtils
            ''' <summary>"col LIKE '%k1%' AND col LIKE '%k2%'" for every non-blank keyword.</summary>
            Public Shared Function QueryWhereLike(ByVal keywords As IEnumerable(Of String), ByVal joiner As String, ByVal columnName As String) As String
                ' Example: keywords {"a_b", " ", "c"} with joiner "AND" and column "x" give "x
                ' LIKE '%a\_b%' AND x LIKE '%c%'".
                Dim parts As New List(Of String)
                For Each k In keywords
                    If Trim(k) = "" Then Continue For
                    ' EscapeString handles quotes and backslashes. Then % and _ are
                    ' backslash-escaped so they match literally as LIKE wildcards. columnName and
                    ' joiner are inserted as given.
                    Dim s = MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(k)).Replace("%", "\%").Replace("_", "\_")
                    parts.Add(columnName & " LIKE '%" & s & "%'")
                Next
                ' Returns "" when no keyword is non-blank.
                Return String.Join(" " & joiner & " ", parts)
            End Function
        End Class
    End Class

    Public NotInheritable Class DateUtils
        ''' <summary>Splits sDt..eDt into ranges of at most days days, newest range first.</summary>
        Public Shared Iterator Function LoopDayRange(ByVal sDt As Date, ByVal eDt As Date, ByVal days As Integer) As IEnumerable(Of Tuple(Of Date, Date))
            ' Runs lazily, so nothing is computed until the caller enumerates. Times of day are
            ' dropped. Example: from day 1 to day 10 with days 4 gives (7..10), then (3..6), then
            ' (1..2), with the last range cut at sDt. If sDt is after eDt, nothing is yielded.
            Dim hi = eDt.Date
            While hi >= sDt.Date
                ' days must be at least 1, or hi never moves below its current value.
                Dim lo = hi.AddDays(1 - days)
                If lo < sDt.Date Then lo = sDt.Date
                Yield Tuple.Create(lo, hi)
                ' The next range ends the day before this one starts, so ranges neither overlap
                ' nor leave gaps.
                hi = lo.AddDays(-1)
            End While
        End Function
    End Class

    Public NotInheritable Class clsSelectionTextColor
        ''' <summary>RTF of text with every keyword shown bold red on yellow.</summary>
        Public Shared Function GetRTF_FromText(ByVal text As String, ByVal keywords() As String) As String
            text = If(text, "")
            ' One flag per character, so hits that overlap or touch, even from different keywords,
            ' merge into one highlighted run. Empty text gives an empty array.
            Dim marks(text.Length - 1) As Boolean
            For Each k In If(keywords, New String() {})
                If String.IsNullOrEmpty(k) Then Continue For
                ' Matching is ordinal and ignores case. The search resumes after the end of each
                ' hit, so in "aaa" the keyword "aa" matches once and the third "a" stays unmarked.
                Dim i = text.IndexOf(k, StringComparison.OrdinalIgnoreCase)
                While i >= 0
                    For j As Integer = i To i + k.Length - 1
                        marks(j) = True
                    Next
                    i = text.IndexOf(k, i + k.Length, StringComparison.OrdinalIgnoreCase)
                End While
            Next
            ' Colour table entry 1 is red and entry 2 is yellow, used by \cf1 and \highlight2.
            ' \fs18 sets 9-point text, since RTF sizes are in half-points.
            Dim sb As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0 Malgun Gothic;}}{\colortbl ;\red255\green0\blue0;\red255\green255\blue0;}\f0\fs18 ")
            Dim inMark = False
            For i As Integer = 0 To text.Length - 1
                ' A group opens where a marked run starts and closes where it ends, so each run is
                ' exactly one RTF group.
                If marks(i) <> inMark Then
                    sb.Append(If(marks(i), "{\cf1\b\highlight2 ", "}"))
                    inMark = marks(i)
                End If
                Dim ch = text(i)
                Select Case ch
                    ' Backslash and braces are RTF control characters, so they are escaped with a
                    ' backslash.
                    Case "\"c, "{"c, "}"c : sb.Append("\"c).Append(ch)
                    Case ChrW(10) : sb.Append("\par ")
                    ' CR is dropped and LF becomes \par, so a CRLF pair gives one paragraph break.
                    Case ChrW(13)
                    Case Else
                        If AscW(ch) < 128 Then sb.Append(ch) Else sb.Append("\u" & CShort(AscW(ch) - If(AscW(ch) > 32767, 65536, 0)) & "?")
                End Select
            Next
            ' Closes a run that reaches the end of the text, then closes the document group.
            If inMark Then sb.Append("}")
            sb.Append("}")
            Return sb.ToString()
        End Function
    End Class

End Namespace
