Imports MySql.Data.MySqlClient
Imports cspModCommon
Imports cspVarSetup.clsVarSetup

' The start of the module. It does the main program's part: read the settings, open the database, sign the user in
' (a plain stand-in for the main program's sign-in: the member row of the ID given first, no password) and call the
' clsPsyTheraphy entry that the next word names.
'   cyroTix USERID restraint [CHART] [YYYYMMDD] | single CODE YYYYMMDD 1|2 [CHART] | group CODE | list
'           | history CHART | emer CHART YYYYMMDD | batchsign | stats | restraintprint AUTO
Module Program

    ''' <summary>
    ''' WinForms dialogs and controls need the single-threaded apartment, so Main is marked
    ''' STAThread.
    ''' </summary>
    <STAThread>
    Sub Main(args As String())
        Application.EnableVisualStyles()
        Dim st = My.Settings
        ' The settings are copied into WSREC before anything else runs, because the library calls
        ' read their directories and setup flags from there.
        WSREC.DBDir = st.DBDir
        WSREC.JinryoDir = st.JinryoDir
        WSREC.Setup30 = st.Setup30
        WSREC.Setup136 = st.Setup136
        WSREC.Setup153 = st.Setup153
        WSREC.Setup192 = st.Setup192
        WSREC.Setup204 = st.Setup204
        WSREC.Setup206 = st.Setup206
        WSREC.Setup240 = st.Setup240
        WSREC.ChurbangPrt = st.ChurbangPrt
        WSREC.UseSign = st.UseSign
        ' The database name is taken from DBDir, the same value handed to WSREC.DBDir. "allow user
        ' variables" lets the SQL use @name variables without MySqlClient treating them as missing
        ' parameters.
        myCon = New MySqlConnection($"server={st.DbServer};port={st.DbPort};user id={st.DbUser};password={st.DbPassword};database={st.DBDir};charset=utf8mb4;allow user variables=true")
        ' The connection is opened before the arguments are checked, because SignIn and Patient
        ' both query through it.
        myCon.Open()

        ' At least a user ID and a menu word are required.
        If args.Length < 2 Then
            MessageBox.Show("cyroTix USERID restraint|single|group|list|history|emer|batchsign|stats|restraintprint ...")
            Exit Sub
        End If
        Dim user = SignIn(args(0))
        If user Is Nothing Then
            MessageBox.Show($"사용자 ID '{args(0)}' 를 찾을 수 없습니다.")
            Exit Sub
        End If

        ' arg(i) returns "" for any missing position, so optional trailing arguments can be tested
        ' with = "".
        Dim arg = Function(i As Integer) If(args.Length > i, args(i), "")
        ' Today's date as yyyyMMdd is the default date for restraint, single and emer, and it is
        ' also the date given to the sign request.
        Dim today = Format(Date.Now, "yyyyMMdd")
        Dim psy As New clsPsyTheraphy
        ' The menu word is matched without regard to case, while the codes for single and group
        ' are upper-cased before use.
        Select Case LCase(args(1))
            Case "restraint"
                Dim p = Patient(arg(2))
                ' Patient returns "" for every field when the chart is unknown, so the form still
                ' opens, just with empty patient fields.
                psy.RestraintLoad(user, arg(2), p("suname"), p("ibymd"), p("sex"), p("age"), user.Jinchal, SearchDate:=If(arg(3) = "", today, arg(3)))
            Case "single"
                ' For single, the date defaults to today, arg(4) defaults to "1", and the chart
                ' may be left empty.
                psy.SingleTheraphyLoad(user, "", UCase(arg(2)), user.Jinchal, If(arg(3) = "", today, arg(3)), If(arg(4) = "", "1", arg(4)), arg(5))
            Case "group"
                psy.EMRSocialWorkLoad(UCase(arg(2)), user, tPJinchal:=user.Jinchal)
            Case "list"
                ' list uses the same loader as group, with the fixed code NN000.
                psy.EMRSocialWorkLoad("NN000", user, tPJinchal:=user.Jinchal)
            Case "history"
                Dim p = Patient(arg(2))
                psy.PsyTheraphyHistory(p("saup"), arg(2), p("suname"), p("sex"), p("age"), "1", p("ibymd"), p("bscode"), user)
            Case "emer"
                Dim p = Patient(arg(2))
                psy.ShowPsyEmerTreat(user, arg(2), If(arg(3) = "", today, arg(3)), p("yuhyung"), p("jinchal"))
            Case "batchsign"
                Dim signNo = "", result = ""
                ' The batch form opens only when the sign request succeeds. Otherwise the returned
                ' text is shown and Main ends before any form appears.
                If Not clsSign.Request(user, today, "정신과 일괄 서명", result, signNo, "", "") Then
                    MessageBox.Show(result)
                    Exit Sub
                End If
                psy.ShowPsyBatchSign(user, signNo)
            Case "stats"
                psy.PsyTongGye(user)
            Case "restraintprint"
                ShowStoredRestraint(psy, arg(2))
            Case Else
                MessageBox.Show($"'{args(1)}' 는 없는 메뉴입니다.")
                Exit Sub
        End Select
        ' Each entry call shows its forms and returns. The message loop then runs until
        ' LastFormContext finds no visible form.
        Application.Run(New LastFormContext)
    End Sub

    Private Function SignIn(id As String) As userRecord
        ' Only members whose user_jungji is empty or NULL can sign in.
        Using cmd As New MySqlCommand("SELECT * FROM member WHERE user_id = @id AND (user_jungji = '' OR user_jungji IS NULL)", myCon)
            cmd.Parameters.AddWithValue("@id", id)
            Using rd = cmd.ExecuteReader()
                If Not rd.Read() Then Return Nothing
                Dim u As New userRecord
                u.ID = rd("user_id").ToString
                u.Name = rd("user_name").ToString
                u.Jinchal = rd("user_jinchal").ToString
                u.Bu = rd("user_bu").ToString
                u.aSelect = rd("user_aselect").ToString
                u.aInsert = rd("user_ainsert").ToString
                u.aDelete = rd("user_adelete").ToString
                u.aPrint = rd("user_aprint").ToString
                ' certYes is true only for the exact text "1".
                u.certYes = rd("user_certyes").ToString = "1"
                ' Val gives 0 for an empty or non-numeric index.
                u.certIndex = Val(rd("user_certindex").ToString)
                Return u
            End Using
        End Using
    End Function

    ' What the main program hands on about the patient: the latest admission of the chart.
    Private Function Patient(chart As String) As Dictionary(Of String, String)
        Dim p As New Dictionary(Of String, String)
        ' Every key is set to "" first, so callers can read any key without a
        ' KeyNotFoundException, even for an empty or unknown chart.
        For Each k In {"suname", "ibymd", "sex", "age", "saup", "bscode", "yuhyung", "jinchal"}
            p(k) = ""
        Next
        If chart = "" Then Return p
        ' Sorting by it_ibymd descending with LIMIT 1 picks the latest admission. The LEFT JOIN
        ' keeps the admission even without an ich row, and the missing ch_ values then become ""
        ' through ToString.
        Using cmd As New MySqlCommand("SELECT it_suname, it_ibymd, it_sex, it_birthday, it_bscode, it_jinchal, ch_saup, ch_yuhyung FROM it LEFT JOIN ich ON ch_chart = it_chart AND ch_ibymd = it_ibymd WHERE it_chart = @c ORDER BY it_ibymd DESC LIMIT 1", myCon)
            cmd.Parameters.AddWithValue("@c", chart)
            Using rd = cmd.ExecuteReader()
                If rd.Read() Then
                    p("suname") = rd("it_suname").ToString : p("ibymd") = rd("it_ibymd").ToString
                    p("sex") = rd("it_sex").ToString : p("bscode") = rd("it_bscode").ToString
                    p("jinchal") = rd("it_jinchal").ToString : p("saup") = rd("ch_saup").ToString
                    p("yuhyung") = rd("ch_yuhyung").ToString
                    ' Only the first three characters of AgeCalculate's text are kept, and Val
                    ' reads the leading number from them. An empty birthday leaves age as "".
                    If rd("it_birthday").ToString <> "" Then p("age") = CStr(Val(Strings.Left(AgeCalculate(Format(Date.Now, "yyyyMMdd"), rd("it_birthday").ToString), 3)))
                End If
            End Using
        End Using
        Return p
    End Function

    ' The main program's view of a stored restraint record: the record page and its monitoring page.
    Private Sub ShowStoredRestraint(psy As clsPsyTheraphy, auto As String)
        Dim rr As New DataTable, rrm As New DataTable
        ' The same adapter serves both queries, and the @a parameter stays bound when CommandText
        ' is replaced.
        Using da As New MySqlDataAdapter("SELECT * FROM restraint WHERE rr_auto = @a", myCon)
            da.SelectCommand.Parameters.AddWithValue("@a", auto)
            da.Fill(rr)
            ' Discontinued monitoring rows are left out, and sorting by rrm_auto makes Rows(0) the
            ' earliest of the remaining rows.
            da.SelectCommand.CommandText = "SELECT * FROM restraintmonitoring WHERE rrm_rrAuto = @a AND rrm_dc <> '1' ORDER BY rrm_auto"
            da.Fill(rrm)
        End Using
        If rr.Rows.Count = 0 Then
            MessageBox.Show($"기록지 {auto} 가 없습니다.")
            Return
        End If
        Dim frm As New Form With {.Text = $"격리강박 기록지 {auto}", .Width = 900, .Height = 800}
        Dim spr As New FarPoint.Win.Spread.FpSpread With {.Dock = DockStyle.Fill}
        ' Two sheets are needed because the record page loads into sheet 0 and the monitoring page
        ' into sheet 1.
        spr.Sheets.Add(New FarPoint.Win.Spread.SheetView)
        spr.Sheets.Add(New FarPoint.Win.Spread.SheetView)
        frm.Controls.Add(spr)
        psy.PsyTheraphyFormLoad(spr, 0, psy.psyRDataReadFromDR(rr.Rows(0)))
        ' Only the first monitoring row is shown, and sheet 1 stays empty when there is none.
        If rrm.Rows.Count > 0 Then psy.PsyTheraphyMonitoringFormLoad(spr, 1, psy.psyRMdataReadFromDR(rrm.Rows(0)))
        frm.Show()
    End Sub

    ' Runs the message loop until no form of the module is shown any more.
    Private Class LastFormContext
        Inherits ApplicationContext
        ''' <summary>
        ''' The timer is enabled as soon as it is constructed and checks every 500 ms.
        ''' </summary>
        Private WithEvents tm As New Timer With {.Interval = 500, .Enabled = True}
        Private Sub tm_Tick(sender As Object, e As EventArgs) Handles tm.Tick
            ' Hidden forms do not keep the program alive. Once none is visible, ExitThread ends
            ' Application.Run.
            If Not Application.OpenForms.Cast(Of Form).Any(Function(f) f.Visible) Then ExitThread()
        End Sub
    End Class
End Module
