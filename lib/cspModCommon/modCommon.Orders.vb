Imports cspCalculateStructure.clsCalculateStructure
Imports cspVarSetup.clsVarSetup

Namespace cspModCommon

    ' Order and billing rows of a visit: jr (visit), jy (orders), sy (progress notes), ji (per-order
    ' instructions) in the monthly tables of database JinryoDir & saup; md (treatment execution) and
    ' the per-chart diagnosis history table in WSREC.DBDir.
    Partial Public Module modCommon

        ''' <summary>
        ''' Nothing and DBNull become "", and everything else goes through CStr. Used for both
        ''' record fields and query results.
        ''' </summary>
        Friend Function Nz(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return CStr(value)
        End Function

        ''' <summary>Per-chart diagnosis history table: dd0 … dd9 by the chart's last digit (hd… for oriental medicine).</summary>
        Public Function HistoryTableNameSeek(Chart As String, Hanbang As Boolean) As String
            ' Val keeps the leading numeric part, so "1234" becomes "00001234", last digit "4",
            ' giving "dd4" or "hd4". A non-numeric chart gives Val 0, hence "dd0". There are
            ' exactly ten tables per prefix.
            Return If(Hanbang, "hd", "dd") & Right(Format(Val(Chart), "00000000"), 1)
        End Function

        Public Function DDTABLESeek(Chart As String, Hanbang As Boolean) As String
            ' Returns the same name as HistoryTableNameSeek.
            Return HistoryTableNameSeek(Chart, Hanbang)
        End Function

        ''' <summary>The department (kwamok) of a doctor code as of a date.</summary>
        Public Function doctorKwamokSeek(Jinchal As String, Ymd As String) As String
            ' Passes the doctor_kwamok column, the doctor code and the date to DoctorField.
            Return DoctorField("doctor_kwamok", Jinchal, Ymd)
        End Function

        ''' <summary>The admission's room/bed code (bsh) as of a date, for one doctor when Jinchal is given.</summary>
        Public Function bsCodeSeek(con As Object, Chart As String, Ibymd As String, Ymd As String, Jinchal As String) As String
            ' Picks the newest row dated on or before Ymd within the admission (Chart plus Ibymd).
            ' The Jinchal filter is added only when Jinchal is non-blank, and the parameter object
            ' carries Jinchal either way. Returns "" when no row is found or the value is NULL.
            Dim sql = " SELECT bsh_bscode FROM bsh WHERE bsh_chart = @Chart AND bsh_ibymd = @Ibymd AND bsh_ymd <= @Ymd "
            If Trim(Jinchal) <> "" Then sql &= " AND bsh_jinchal = @Jinchal "
            sql &= " ORDER BY bsh_ymd DESC LIMIT 1 "
            Return Nz(DpQuery(Of String)(con, sql, New With {Chart, Ibymd, Ymd, Jinchal}, WSREC.DBDir).FirstOrDefault())
        End Function

        ''' <summary>
        ''' Property names match the column aliases in ysSeek, so rows map by name.
        ''' </summary>
        Friend Class YsRow
            Public Property Code As String
            Public Property Myung As String
            Public Property Hcode As String
            Public Property Mcode As String
            Public Property Ilto As String
            Public Property Haesu As String
            Public Property Yongbup As String
            Public Property Chamgo As String
        End Class

        ''' <summary>Fills the order from the fee code (ys) valid on Ymd. False when the code is unknown.</summary>
        Public Function ysSeek(ysCode As String, Ymd As String, Gonghyu As String, Jr As jrRecord, ByRef Jy As jyRecord, tUsrR As userRecord) As Boolean
            ' Takes the newest version dated on or before Ymd, leaving out rows with ys_dc = '1'.
            Dim sql = " SELECT ys_code AS Code, ys_myung AS Myung, ys_hcode AS Hcode, ys_mcode AS Mcode, ys_ilto AS Ilto, " &
                      " ys_haesu AS Haesu, ys_yongbup AS Yongbup, ys_chamgo AS Chamgo FROM ys " &
                      " WHERE ys_code = @ysCode AND ys_ymd <= @Ymd AND ys_dc <> '1' ORDER BY ys_ymd DESC LIMIT 1 "
            Dim ys = DpQuery(Of YsRow)(myCon, sql, New With {ysCode, Ymd}, WSREC.DBDir).FirstOrDefault()
            ' For an unknown code, or one with no version valid by Ymd, returns False and leaves
            ' Jy untouched.
            If ys Is Nothing Then Return False
            ' Only these eight fields are written, and every other Jy field keeps its value. Code
            ' is copied as it is; the rest go through Nz.
            Jy.ysCode = ys.Code
            Jy.Myung = Nz(ys.Myung)
            Jy.hCode = Nz(ys.Hcode)
            Jy.mCode = Nz(ys.Mcode)
            Jy.ilTo = Nz(ys.Ilto)
            Jy.Haesu = Nz(ys.Haesu)
            Jy.Yongbup = Nz(ys.Yongbup)
            Jy.Chamgo = Nz(ys.Chamgo)
            Return True
        End Function

        ''' <summary>
        ''' Property names must match the @ placeholders in jrTableInsert. Jr1 and Jr2 become Etc1
        ''' and Etc2, and Age goes through Val, so "" becomes 0.
        ''' </summary>
        Private Function JrParams(Jr As jrRecord, EMRSignAuto As String, EMRDocSignAuto As String) As Object
            Return New With {
                .Saup = Nz(Jr.Saup), .Weibgu = Nz(Jr.Weibgu), .Chart = Nz(Jr.Chart), .Yuhyung = Nz(Jr.Yuhyung),
                .Jinchal = Nz(Jr.Jinchal), .Dd = Nz(Jr.Dd), .Ymd = Nz(Jr.Ymd), .Chojae = Nz(Jr.Chojae), .Yewe = Nz(Jr.Yewe),
                .Time = Nz(Jr.Time), .Gongsang = Nz(Jr.Gongsang), .ChkTime = Nz(Jr.ChkTime), .Username = Nz(Jr.Username),
                .Suname = Nz(Jr.Suname), .Jumin = Nz(Jr.Jumin), .Sex = Nz(Jr.Sex), .Age = Val(Nz(Jr.Age)),
                .Birthday = Nz(Jr.birthDay), .SaupKiho = Nz(Jr.SaupKiho), .Jungno = Nz(Jr.Jungno), .Piboname = Nz(Jr.Piboname),
                .Jongbl = Nz(Jr.Jongbl), .Kwamok = Nz(Jr.Kwamok), .SisulKiho = Nz(Jr.SisulKiho), .sjHuhyu = Nz(Jr.sjHuhyu),
                .sjGubun = Nz(Jr.sjGubun), .Stat = Nz(Jr.Stat), .Simsa = Nz(Jr.Simsa), .Gongdong = Nz(Jr.Gongdong),
                .Etc1 = Nz(Jr.Jr1), .Etc2 = Nz(Jr.Jr2), .Np = Nz(Jr.Np), .Insign = Nz(EMRSignAuto), .Docsign = Nz(EMRDocSignAuto)}
        End Function

        ''' <summary>Writes the visit row (jr) of Jr into JinryoDir & Jr.Saup.</summary>
        Public Sub jrTableInsert(JinryoDir As String, Jr As jrRecord, jrTbl As String, EMRSignAuto As String, EMRDocSignAuto As String)
            ' jr_enctype is always '' and jr_dc '0'. jr_indate is the server's current time as
            ' yyyyMMddHHmmss. jrTbl is placed into the SQL text as given.
            Dim sql = $" INSERT INTO {jrTbl} ( jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_dd, jr_ymd, jr_chojae, jr_yewe, jr_time,
                 jr_gongsang, jr_chktime, jr_username, jr_suname, jr_jumin, jr_enctype, jr_sex, jr_age, jr_birthday, jr_saupkiho, jr_jungno,
                 jr_piboname, jr_jongbl, jr_kwamok, jr_sisulkiho, jr_sjhuhyu, jr_sjgubun, jr_stat, jr_simsa, jr_gongdong, jr_etc1, jr_etc2,
                 jr_np, jr_dc, jr_indate, jr_insign, jr_docsign )
                 VALUES ( @Saup, @Weibgu, @Chart, @Yuhyung, @Jinchal, @Dd, @Ymd, @Chojae, @Yewe, @Time,
                 @Gongsang, @ChkTime, @Username, @Suname, @Jumin, '', @Sex, @Age, @Birthday, @SaupKiho, @Jungno,
                 @Piboname, @Jongbl, @Kwamok, @SisulKiho, @sjHuhyu, @sjGubun, @Stat, @Simsa, @Gongdong, @Etc1, @Etc2,
                 @Np, '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), @Insign, @Docsign ) "
            ' Runs against the database named JinryoDir & Jr.Saup, the same one the seek methods
            ' read.
            DpExecute(myCon, sql, JrParams(Jr, EMRSignAuto, EMRDocSignAuto), JinryoDir & Jr.Saup)
        End Sub

        ''' <summary>
        ''' The newest live visit (jr_auto) of the patient, doctor and date; 0 when there is none. The
        ''' optional values narrow the match when given; jrChojae and jrTime return the found row's values.
        ''' </summary>
        Public Function jrAutoSeek(JinryoDir As String, jrTbl As String, Saup As String, Weibgu As String, Chart As String,
                                   Yuhyung As String, Jinchal As String, Ymd As String,
                                   Optional Chojae As String = "", Optional Yewe As String = "", Optional Time As String = "",
                                   Optional Kwamok As String = "", Optional Gongsang As String = "", Optional Stat As String = "",
                                   Optional Simsa As String = "", Optional Np As String = "", Optional Gongdong As String = "",
                                   Optional ByRef jrChojae As String = Nothing, Optional ByRef jrTime As String = Nothing) As Double
            ' Six key columns must match, and visits with jr_dc = '1' are excluded.
            Dim sql = $" SELECT jr_auto AS Auto, jr_chojae AS Chojae, jr_time AS Time FROM {jrTbl}
                 WHERE jr_saup = @Saup AND jr_weibgu = @Weibgu AND jr_chart = @Chart AND jr_yuhyung = @Yuhyung
                 AND jr_jinchal = @Jinchal AND jr_ymd = @Ymd AND jr_dc <> '1' "
            ' Every optional value is bound whether it is used or not, so each placeholder
            ' appended below has a value.
            Dim p = New With {Saup, Weibgu, Chart, Yuhyung, Jinchal, Ymd, Chojae, Yewe, Time, Kwamok, Gongsang, Stat, Simsa, Np, Gongdong}
            For Each f In {("Chojae", Chojae), ("Yewe", Yewe), ("Time", Time), ("Kwamok", Kwamok), ("Gongsang", Gongsang),
                           ("Stat", Stat), ("Simsa", Simsa), ("Np", Np), ("Gongdong", Gongdong)}
                ' The column name comes from the lowercased tuple name, so ("Gongsang", "Y") adds
                ' "AND jr_gongsang = @Gongsang". An empty or Nothing value adds nothing.
                If Nz(f.Item2) <> "" Then sql &= $" AND jr_{f.Item1.ToLower()} = @{f.Item1} "
            Next
            ' When several visits match, the highest jr_auto wins.
            sql &= " ORDER BY jr_auto DESC LIMIT 1 "
            Dim r = DpQuery(Of JrAutoRow)(myCon, sql, p, JinryoDir & Saup).FirstOrDefault()
            ' When nothing is found, jrChojae and jrTime keep the values the caller passed.
            If r Is Nothing Then Return 0
            jrChojae = Nz(r.Chojae)
            jrTime = Nz(r.Time)
            Return r.Auto
        End Function

        Friend Class JrAutoRow
            Public Property Auto As Double
            Public Property Chojae As String
            Public Property Time As String
        End Class

        ''' <summary>The highest order sequence (jy_milto) used in the visit; 0 when it has no orders.</summary>
        Public Function jyMaxSeqSeek(JinryoDir As String, jyTbl As String, Saup As String, jrAuto As Double) As Integer
            ' No jy_dc filter is applied, so discontinued orders count toward the maximum. IFNULL
            ' makes a visit without orders return 0.
            Dim sql = $" SELECT IFNULL(MAX(jy_milto), 0) FROM {jyTbl} WHERE jy_saup = @Saup AND jy_jrauto = @jrAuto "
            Return CInt(DpQuery(Of Long)(myCon, sql, New With {Saup, jrAuto}, JinryoDir & Saup).FirstOrDefault())
        End Function

        ''' <summary>Writes the order row (jy) of the visit and returns its jy_auto; oAuto is the order it derives from (0 = none).</summary>
        Public Function jyTableInsert(JinryoDir As String, Jr As jrRecord, Jy As jyRecord, jyTbl As String, PJinchal As String,
                                      EMRSignAuto As String, EMRDocSignAuto As String, UserID As String, oAuto As Double,
                                      Hanbang As Boolean, Etc As String) As Double
            ' Two statements run in one command. LAST_INSERT_ID() returns the id this insert
            ' generated on the same connection, and that is the value DpQuery reads. If nothing
            ' comes back, FirstOrDefault gives 0.
            Dim sql = $" INSERT INTO {jyTbl} ( jy_saup, jy_weibgu, jy_chart, jy_yuhyung, jy_jinchal, jy_ymd, jy_dup, jy_jrauto, jy_oauto,
                 jy_milto, jy_ordernumber, jy_yscode, jy_myung, jy_hcode, jy_mcode, jy_ilto, jy_haesu, jy_yongbup, jy_chamgo,
                 jy_jy10, jy_jy11, jy_etc1, jy_dc, jy_indate, jy_username, jy_insign, jy_docuser, jy_docdate, jy_doccert, jy_docsign )
                 VALUES ( @Saup, @Weibgu, @Chart, @Yuhyung, @Jinchal, @Ymd, @Dup, @jrAuto, @oAuto,
                 @mIlTo, @orderNumber, @ysCode, @Myung, @hCode, @mCode, @ilTo, @Haesu, @Yongbup, @Chamgo,
                 @Jy10, @Jy11, @Etc, '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), @UserID, @Insign, @docUser, @docDate, @docCert, @Docsign );
                 SELECT LAST_INSERT_ID(); "
            ' jrAuto and mIlTo go through Val(Nz(...)), so empty values become 0. Docsign is
            ' filled only when the order carries a docUser; otherwise it is stored as "".
            Dim p = New With {
                .Saup = Nz(Jr.Saup), .Weibgu = Nz(Jr.Weibgu), .Chart = Nz(Jr.Chart), .Yuhyung = Nz(Jr.Yuhyung), .Jinchal = Nz(Jr.Jinchal),
                .Ymd = Nz(Jr.Ymd), .Dup = Jy.Dup, .jrAuto = Val(Nz(Jr.Auto)), oAuto, .mIlTo = Val(Nz(Jy.mIlTo)), .orderNumber = Nz(Jy.orderNumber),
                .ysCode = Nz(Jy.ysCode), .Myung = Nz(Jy.Myung), .hCode = Nz(Jy.hCode), .mCode = Nz(Jy.mCode), .ilTo = Nz(Jy.ilTo),
                .Haesu = Nz(Jy.Haesu), .Yongbup = Nz(Jy.Yongbup), .Chamgo = Nz(Jy.Chamgo), .Jy10 = Nz(Jy.Jy10), .Jy11 = Nz(Jy.Jy11),
                .Etc = Nz(Etc), .UserID = Nz(UserID), .Insign = Nz(EMRSignAuto), .docUser = Nz(Jy.docUser), .docDate = Nz(Jy.docDate),
                .docCert = Nz(Jy.docCert), .Docsign = If(Nz(Jy.docUser) <> "", Nz(EMRDocSignAuto), "")}
            ' The returned id is what jiTableInsert and syTableInsert expect to find in Jy.Auto.
            Return DpQuery(Of Long)(myCon, sql, p, JinryoDir & Jr.Saup).FirstOrDefault()
        End Function

        ''' <summary>Writes the per-order instruction row (ji) of the order Jy, linked by jy_oauto = Jy.Auto.</summary>
        Public Sub jiTableInsert(JinryoDir As String, Jr As jrRecord, Jy As jyRecord, jiTbl As String, PJinchal As String, Dup As Integer,
                                 EMRSignAuto As String, EMRDocSignAuto As String, UserID As String, Etc As String)
            ' The ji row links to its order only through the jy_oauto column. No saup or chart is
            ' stored with it.
            Dim sql = $" INSERT INTO {jiTbl} ( jy_oauto, jy_dc, ji_myung, ji_username, ji_indate )
                 VALUES ( @oAuto, '0', @Myung, @UserID, DATE_FORMAT(now(),'%Y%m%d%H%i%s') ) "
            ' Jy.Auto must already hold the order's id, since an empty value binds 0. The parts
            ' are joined with single spaces and trimmed only at the ends, so ("X", "", "note")
            ' gives "X  note".
            Dim p = New With {.oAuto = Val(Nz(Jy.Auto)), .Myung = Trim(Nz(Jy.Myung) & " " & Nz(Jy.Yongbup) & " " & Nz(Etc)), .UserID = Nz(UserID)}
            DpExecute(myCon, sql, p, JinryoDir & Jr.Saup)
        End Sub

        ''' <summary>Writes the progress note (sy) that goes with the order Jy.</summary>
        Public Sub syTableInsert(JinryoDir As String, Jr As jrRecord, Jy As jyRecord, syTbl As String, Gubun As String, Title As String,
                                 PJinchal As String, EMRSignAuto As String, EMRDocSignAuto As String, UserID As String,
                                 Hanbang As Boolean, Etc As String)
            ' sy_deletetime and sy_deleteuser start as ''.
            Dim sql = $" INSERT INTO {syTbl} ( sy_saup, sy_chart, sy_ymd, sy_jyauto, sy_gubun, sy_title, sy_neyong, sy_insign,
                 sy_dc, sy_username, sy_indate, sy_deletetime, sy_deleteuser )
                 VALUES ( @Saup, @Chart, @Ymd, @jyAuto, @Gubun, @Title, @Neyong, @Insign,
                 '0', @UserID, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '' ) "
            ' Neyong is built from ysCode, Myung and Etc, the same way as the ji text. Gubun and
            ' Title are stored exactly as passed.
            Dim p = New With {
                .Saup = Nz(Jr.Saup), .Chart = Nz(Jr.Chart), .Ymd = Nz(Jr.Ymd), .jyAuto = Val(Nz(Jy.Auto)), Gubun, Title,
                .Neyong = Trim(Nz(Jy.ysCode) & " " & Nz(Jy.Myung) & " " & Nz(Etc)), .Insign = Nz(EMRSignAuto), .UserID = Nz(UserID)}
            DpExecute(myCon, sql, p, JinryoDir & Jr.Saup)
        End Sub

        ''' <summary>Sets the visit's jr_caltext to the codes of its live orders, in order sequence.</summary>
        Public Sub CalTextUpdate(JinryoDir As String, Hanbang As Boolean, Jr As jrRecord, Ymd As String, jrTbl As String, jyTbl As String)
            ' Discontinued orders are left out. Example: live orders with milto 1, 2 and 3 and
            ' codes "A", "B" and "C" give "A,B,C". A visit with no live orders gets '' from IFNULL
            ' instead of NULL.
            Dim sql = $" UPDATE {jrTbl} SET jr_caltext = IFNULL(( SELECT GROUP_CONCAT(jy_yscode ORDER BY jy_milto SEPARATOR ',')
                 FROM {jyTbl} WHERE jy_jrauto = @Auto AND jy_dc <> '1' ), '')
                 WHERE jr_auto = @Auto AND jr_ymd = @Ymd "
            ' Ymd must equal the visit's jr_ymd, or no row is updated.
            DpExecute(myCon, sql, New With {.Auto = Val(Nz(Jr.Auto)), Ymd}, JinryoDir & Jr.Saup)
        End Sub

        ''' <summary>The live md row written for an order; 0 when there is none.</summary>
        Public Function mdAutoSeek(Saup As String, Chart As String, Ymd As String, jyAuto As Double, Hanbang As Boolean) As Double
            ' Discontinued md rows are excluded. When several match, whichever row the server
            ' returns first is used, and 0 comes back when there are none.
            Dim sql = " SELECT md_auto FROM md WHERE md_saup = @Saup AND md_chart = @Chart AND md_ymd = @Ymd AND md_jyauto = @jyAuto AND md_dc <> '1' LIMIT 1 "
            Return DpQuery(Of Double)(myCon, sql, New With {Saup, Chart, Ymd, jyAuto}, WSREC.DBDir).FirstOrDefault()
        End Function

        ''' <summary>The next md_dup of the patient's day.</summary>
        Public Function mdMaxDupSeek(Saup As String, Chart As String, Ymd As String, Hanbang As Boolean) As Integer
            ' Returns the next value, not the maximum: 1 on a day with no md rows, 4 after dups
            ' 1–3. Discontinued rows still count.
            Dim sql = " SELECT IFNULL(MAX(md_dup), 0) + 1 FROM md WHERE md_saup = @Saup AND md_chart = @Chart AND md_ymd = @Ymd "
            Return CInt(DpQuery(Of Long)(myCon, sql, New With {Saup, Chart, Ymd}, WSREC.DBDir).FirstOrDefault())
        End Function

        ''' <summary>
        ''' Writes the visit's diagnoses (js rows of its month) into the history table as dd_gubun 'C'
        ''' rows, replacing the visit's earlier ones.
        ''' </summary>
        Public Sub HistorySave(Jr As jrRecord, ddTbl As String)
            ' These six values identify the visit's rows in the history table.
            Dim p = New With {.Saup = Nz(Jr.Saup), .Weibgu = Nz(Jr.Weibgu), .Chart = Nz(Jr.Chart), .Yuhyung = Nz(Jr.Yuhyung),
                              .Jinchal = Nz(Jr.Jinchal), .Ymd = Nz(Jr.Ymd)}
            ' Deleting first means calling again replaces the rows instead of duplicating them.
            ' Only dd_gubun 'C' rows are touched.
            DpExecute(myCon, $" DELETE FROM {ddTbl} WHERE dd_saup = @Saup AND dd_weibgu = @Weibgu AND dd_chart = @Chart
                 AND dd_yuhyung = @Yuhyung AND dd_jinchal = @Jinchal AND dd_ymd = @Ymd AND dd_gubun = 'C' ", p, WSREC.DBDir)
            ' The js table is the monthly table named by the first six characters of Ymd, in the
            ' database WSREC.JinryoDir & Saup. ddTbl itself lives in WSREC.DBDir.
            Dim jsTbl = WSREC.JinryoDir & p.Saup & ".js" & Left(p.Ymd, 6)
            ' dd_dup is numbered 1, 2 and so on in js_skcode order, and a NULL js_etc4 is stored
            ' as ''. The js match uses saup, chart, yuhyung and date only, so it does not filter
            ' on weibgu or jinchal.
            DpExecute(myCon, $" INSERT INTO {ddTbl} ( dd_saup, dd_weibgu, dd_chart, dd_yuhyung, dd_jinchal, dd_ymd, dd_gubun, dd_dup, dd_code, dd_myung )
                 SELECT @Saup, @Weibgu, @Chart, @Yuhyung, @Jinchal, @Ymd, 'C', ROW_NUMBER() OVER (ORDER BY js_skcode), js_skcode, IFNULL(js_etc4, '')
                 FROM {jsTbl} WHERE js_saup = @Saup AND js_chart = @Chart AND js_yuhyung = @Yuhyung AND js_ymd = @Ymd ", p, WSREC.DBDir)
        End Sub

    End Module

    ''' <summary>Physician-assistant pickup state of a visit's orders.</summary>
    Public NotInheritable Class clsPA
        ''' <summary>
        ''' Etc3 = "2" when every live order of the visit has been taken into the treatment record (md),
        ''' Etc4 = "2" when all of those have been executed (md_chk1 = '1'); otherwise "1".
        ''' </summary>
        Public Shared Sub jrPickupedSeek(Hanbang As Boolean, DBName As String, jrAuto As Double, Chart As String, Ymd As String,
                                         ByRef Etc3 As String, ByRef Etc4 As String)
            ' Reads the jy table of Ymd's month in DBName, leaving out discontinued orders.
            Dim jyAutos = DpQuery(Of Long)(myCon, $" SELECT jy_auto FROM jy{Left(Ymd, 6)} WHERE jy_jrauto = @jrAuto AND jy_dc <> '1' ",
                                           New With {jrAuto}, DBName).ToList()
            Dim picked As Long = 0, done As Long = 0
            ' The md queries run only when the visit has live orders, so an empty IN list is never
            ' sent.
            If jyAutos.Count > 0 Then
                ' DISTINCT makes an order with several md rows count once. Only live md rows are
                ' counted.
                Dim sql = " SELECT COUNT(DISTINCT md_jyauto) FROM md WHERE md_chart = @Chart AND md_ymd = @Ymd AND md_dc <> '1' AND md_jyauto IN @jyAutos "
                picked = DpQuery(Of Long)(myCon, sql, New With {Chart, Ymd, jyAutos}, WSREC.DBDir).FirstOrDefault()
                ' The same query narrowed to md_chk1 = '1', so done can never exceed picked.
                done = DpQuery(Of Long)(myCon, sql & " AND md_chk1 = '1' ", New With {Chart, Ymd, jyAutos}, WSREC.DBDir).FirstOrDefault()
            End If
            ' Example: 3 live orders, 3 picked and 2 done give Etc3 "2" and Etc4 "1". With no live
            ' orders both counts equal 0, so both flags are "2".
            Etc3 = If(picked = jyAutos.Count, "2", "1")
            Etc4 = If(done = jyAutos.Count, "2", "1")
        End Sub
    End Class

    ''' <summary>Change log: a copy of the rows a statement touched, kept in cslog.</summary>
    Public NotInheritable Class CsLog
        Public Shared Sub Save(DBName As String, Table As String, Kind As SaveLogKind, UserID As String, WhereText As String, ModuleName As String)
            ' WhereText is appended after "WHERE 1 = 1", so it must be empty, which means the
            ' whole table, or start with AND or OR. Table and WhereText go into the SQL text as
            ' given.
            Dim dt = My_SELECT(myCon, $" SELECT * FROM {Table} WHERE 1 = 1 {WhereText} ", DBName)
            Dim data As New System.Text.StringBuilder
            For Each r As DataRow In dt.Rows
                For Each c As DataColumn In dt.Columns
                    Dim v = r(c)
                    ' Each row becomes one line of name=value pairs separated by tabs. Byte-array
                    ' columns are decoded as UTF-8 text, and NULL becomes "".
                    data.Append(c.ColumnName).Append("=").Append(If(TypeOf v Is Byte(), System.Text.Encoding.UTF8.GetString(DirectCast(v, Byte())), Nz(v))).Append(vbTab)
                Next
                data.AppendLine()
            Next
            ' Writes one cslog row per call however many rows matched, with cl_data empty when
            ' none did. Kind is stored by its enum name.
            DpExecute(myCon, " INSERT INTO cslog ( cl_date, cl_table, cl_kind, cl_userid, cl_where, cl_module, cl_data )
                 VALUES ( DATE_FORMAT(now(),'%Y%m%d%H%i%s'), @Table, @Kind, @UserID, @WhereText, @ModuleName, @Data ) ",
                      New With {Table, .Kind = Kind.ToString(), UserID, WhereText, ModuleName, .Data = data.ToString()}, DBName)
        End Sub
    End Class

    ''' <summary>Department lookups of doctors.</summary>
    Partial Public Class DoctorData
        Public Shared Function IsPsyDoctor(Jinchal As String, Ymd As String) As Boolean
            ' True only when the department string is exactly "03"; an empty result gives False.
            Return doctorKwamokSeek(Jinchal, Ymd) = "03"
        End Function
    End Class

    ''' <summary>Consultation requests.</summary>
    Partial Public Class ConsultRepository
        ''' <summary>The psychiatry doctor a patient was referred to on Ymd; Jinchal is left as it is when there is none.</summary>
        Public Shared Function TryGetConsultPsyJinchal(Chart As String, Ymd As String, ByRef Jinchal As String) As Boolean
            ' A referral is active on Ymd when it started on or before that day and its end is ''
            ' or on or after it. The newest start wins, and discontinued rows and other con_kwamok
            ' values are excluded.
            Dim sql = " SELECT con_tojinchal FROM consult WHERE con_chart = @Chart AND con_ymd <= @Ymd
                 AND (con_endymd = '' OR con_endymd >= @Ymd) AND con_kwamok = '03' AND con_dc <> '1' ORDER BY con_ymd DESC LIMIT 1 "
            Dim found = DpQuery(Of String)(myCon, sql, New With {Chart, Ymd}, WSREC.DBDir).FirstOrDefault()
            ' With no referral, or an empty doctor code, returns False and leaves Jinchal
            ' unchanged.
            If Nz(found) = "" Then Return False
            Jinchal = found
            Return True
        End Function
    End Class

End Namespace
