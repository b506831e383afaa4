' Fills the active sheet of the sprList spread with the admitted patients for the date in dtpYmd,
' one row per patient. The list can be limited to one psychotherapy group, a ward and the
' workstations of the ward chosen in cmbWard. groupListWrite gets its SQL from GroupListQuery and
' gives every row the same colour according to WriteBool, while groupList builds its SQL inline
' and colours each row by whether that patient has a single-therapy entry on the date. Both hand
' the SQL to DpQuery, which maps each result row into a PatientBundle; each bundle becomes a
' patientGroupRecord that fills the visible cells and is kept in the row's first-cell Tag. Both
' clear the sheet and txtCount first, and txtCount is filled only when at least one row was found.
Imports cspControls
Imports cspModCommon
Imports cspModCommon.csStructures
Imports cspModCommon.modCommon
Imports cspModCommon.PatientGroupRepository
Imports cspModels.Cs2002
Imports cyroTix.modPsyTheraphy
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient

Partial Public Class frmGTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Lists patients for the selected date and paints every row blue when WriteBool is True and
    ''' black otherwise. sGroup chooses between the ungrouped and grouped mapping, and the ward,
    ''' sheet name, user department and examination codes, workstation list and nSort all go to
    ''' GroupListQuery.
    ''' </summary>
    Private Sub groupListWrite(WriteBool As Boolean, sWard As String, sGroup As String, Optional nSort As Integer = 0)
        Dim sQuery As String
        Dim i As Integer
        Dim VSpd As SheetView
        Dim sSpdSheet As String
        Dim recPatientGroup As patientGroupRecord
        Dim sWorkStation As String

        ' Clearing first means an early Exit Sub on an empty result leaves an empty sheet and a
        ' blank count rather than the previous list.
        sprList.ActiveSheet.RowCount = 0
        txtCount.Text = ""

        ' The date is kept as an eight-digit yyyyMMdd string; the same string is passed to the
        ' query builder and stored in every record's ymd.
        Dim ymd = Format(dtpYmd.Value, "yyyyMMdd")

        sSpdSheet = sprList.ActiveSheet.SheetName
        ' The workstation list is derived from the ward combo's selected value, not from sWard, so
        ' the two come from different sources.
        sWorkStation = stationSeek(csCombo.SelectedValue(cmbWard, 0))
        ' 조건이 모두인 경우  
        sQuery = GroupListQuery(WriteBool, sGroup, ymd, psyGubun, UCase(Mid(WSREC.Setup192, 3, 1)), sWard, sSpdSheet, gUsrR.Bu, gUsrR.Jinchal,
                                sWorkStation, nSort)

        Dim records As IEnumerable(Of PatientBundle)
        Dim patientrecord As It
        Dim chartRecord As Ich
        Dim etcRecord As TreatmentInfo
        Dim patientGroup As Patientgroup

        ' A blank group means no patientgroup columns come back, so the three-object mapping is
        ' used and each patient's group is looked up separately.
        If Trim(sGroup) = "" Then
            ' The split column names mark where each mapped object begins: columns before
            ' ch_yuhyung fill It, from ch_yuhyung up to BscodeJinchal fill Ich, and from
            ' BscodeJinchal on fill TreatmentInfo, so the query's column order must follow that
            ' sequence.
            records = DpQuery(myCon, sQuery,
                Function(It As It, ich As Ich, ItEtc As TreatmentInfo) New PatientBundle With {.Treatment = It, .Checkup = ich, .Info = ItEtc},
                "", "cs2002", "ch_yuhyung, BscodeJinchal"
            )
            ' Returning here skips the final txtCount assignment, so an empty result leaves the
            ' count box blank instead of showing 0.
            If records.Count = 0 Then
                sprList.ActiveSheet.RowCount = 0
                Exit Sub
            End If
            For Each rec In records
                patientrecord = rec.Treatment
                chartRecord = rec.Checkup
                etcRecord = rec.Info
                ' RowCount is set to the full result size on every pass, so only the first pass
                ' changes it; i walks the rows from 0 because it starts at its default of zero.
                sprList.ActiveSheet.RowCount = records.Count
                Dim findGroup = New FindGroup
                Dim GroupName = GroupbaseRepository.GetPsyGroupNameLookup()
                With recPatientGroup
                    recPatientGroup = New patientGroupRecord
                    patientGroupRecordClear(recPatientGroup)
                    .ymd = ymd
                    .itAuto = patientrecord.auto
                    .chart = patientrecord.chart
                    .ibymd = patientrecord.ibymd
                    .suname = patientrecord.suname
                    .yuhyung = chartRecord.yuhyung
                    ' BscodeJinchal is the bscode right-padded to nine characters followed by the
                    ' examination code (as built in groupList's SQL), so characters 1 to 9 give
                    ' the bscode and 10 to 11 the examination code; for example "A01      07"
                    ' splits into "A01      " and "07".
                    .bscode = Strings.Left(etcRecord.BscodeJinchal, 9)
                    .jinchal = Mid(etcRecord.BscodeJinchal, 10, 2)
                    .birthDay = patientrecord.birthday
                    .sex = patientrecord.sex
                    ' Val reads only the leading number in the first three characters of
                    ' AgeCalculate's result, so a result starting with 45 followed by any text
                    ' gives 45, and one with no leading digits gives 0.
                    .age = Val(Strings.Left(AgeCalculate(ymd, .birthDay), 3))
                    ' Without joined group rows, the group comes from FindGroup for this
                    ' admission, therapy type and date.
                    .group = findGroup.GetLatestGroup(.itAuto, .chart, .ibymd, psyGubun, ymd)
                    ' The lookup is keyed by therapy type and group code together; when that key
                    ' yields no entry, the null-conditional leaves groupName as Nothing and the
                    ' group cell gets no name.
                    .groupName = GroupName((psyGubun, .group)).FirstOrDefault()?.Groupname
                    .saup = patientrecord.saup
                End With

                VSpd = sprList.ActiveSheet
                With VSpd
                    .Cells(i, VSpd.Columns("환자성명").Index).Value = Trim(recPatientGroup.suname)
                    .Cells(i, VSpd.Columns("성").Index).Value = recPatientGroup.sex
                    .Cells(i, VSpd.Columns("나이").Index).Value = Val(recPatientGroup.age)
                    .Cells(i, VSpd.Columns("차트번호").Index).Value = recPatientGroup.chart
                    .Cells(i, VSpd.Columns("유형").Index).Value = CodeMyungSeek("유형", recPatientGroup.yuhyung, False, "", False)
                    .Cells(i, VSpd.Columns("병실").Index).Value = Bstrim(recPatientGroup.bsCode, 0)
                    .Cells(i, VSpd.Columns("그룹").Index).Value = recPatientGroup.groupName

                    ' The admission date is an eight-digit yyyyMMdd string; Val turns it into a
                    ' number and the 0000-00-00 picture inserts the dashes, giving yyyy-MM-dd.
                    .Cells(i, VSpd.Columns("입원일자").Index).Value = Format(Val(recPatientGroup.ibymd), "0000-00-00")
                    .Cells(i, VSpd.Columns("사업").Index).Value = recPatientGroup.saup
                    .Cells(i, VSpd.Columns("진찰").Index).Value = recPatientGroup.jinchal
                    ' Here the colour depends only on WriteBool, so all rows of one call share it.
                    If WriteBool = True Then
                        .Cells(i, 0, i, .ColumnCount - 1).ForeColor = Color.Blue
                    Else
                        .Cells(i, 0, i, .ColumnCount - 1).ForeColor = Color.Black
                    End If
                    ' The whole record rides on the first cell's Tag, so code reading a selected
                    ' row can get chart, admission and group data without parsing the displayed
                    ' text.
                    .Cells(i, 0).Tag = recPatientGroup
                End With
                i = i + 1
            Next

        Else
            ' With a group, the patientgroup columns sit between ch_yuhyung and BscodeJinchal, so
            ' pg_psygubun is added as the split point where the Patientgroup object starts.
            records = DpQuery(myCon, sQuery,
                Function(It As It, ich As Ich, Pg As Patientgroup, ItEtc As TreatmentInfo) New PatientBundle With {.Treatment = It, .Checkup = ich, .PatientGroup = Pg, .Info = ItEtc},
                "", "cs2002", "ch_yuhyung, pg_psygubun, BscodeJinchal"
            )
            If records.Count = 0 Then
                sprList.ActiveSheet.RowCount = 0
                Exit Sub
            End If
            For Each rec In records
                patientrecord = rec.Treatment
                chartRecord = rec.Checkup
                etcRecord = rec.Info
                patientGroup = rec.PatientGroup

                sprList.ActiveSheet.RowCount = records.Count
                Dim findGroup = New FindGroup
                Dim GroupName = GroupbaseRepository.GetPsyGroupNameLookup()
                With recPatientGroup
                    recPatientGroup = New patientGroupRecord
                    patientGroupRecordClear(recPatientGroup)
                    .ymd = ymd
                    .itAuto = patientrecord.auto
                    .chart = patientrecord.chart
                    .ibymd = patientrecord.ibymd
                    .suname = patientrecord.suname
                    .yuhyung = chartRecord.yuhyung
                    .bscode = Strings.Left(etcRecord.BscodeJinchal, 9)
                    .jinchal = Mid(etcRecord.BscodeJinchal, 10, 2)
                    .birthDay = patientrecord.birthday
                    .sex = patientrecord.sex
                    .age = Val(Strings.Left(AgeCalculate(ymd, .birthDay), 3))
                    .group = patientGroup.Group

                    ' The joined row's group is preferred; only an empty one falls back to
                    ' FindGroup's latest group.
                    If .group = "" Then .group = findGroup.GetLatestGroup(.itAuto, .chart, .ibymd, psyGubun, ymd)

                    .groupName = GroupName((psyGubun, .group)).FirstOrDefault()?.Groupname
                    .saup = patientrecord.saup
                End With
                VSpd = sprList.ActiveSheet
                With VSpd
                    .Cells(i, VSpd.Columns("환자성명").Index).Value = Trim(recPatientGroup.suname)
                    .Cells(i, VSpd.Columns("성").Index).Value = recPatientGroup.sex
                    .Cells(i, VSpd.Columns("나이").Index).Value = Val(recPatientGroup.age)
                    .Cells(i, VSpd.Columns("차트번호").Index).Value = recPatientGroup.chart
                    .Cells(i, VSpd.Columns("유형").Index).Value = CodeMyungSeek("유형", recPatientGroup.yuhyung, False, "", False)
                    .Cells(i, VSpd.Columns("병실").Index).Value = Bstrim(recPatientGroup.bsCode, 0)
                    .Cells(i, VSpd.Columns("그룹").Index).Value = recPatientGroup.groupName

                    .Cells(i, VSpd.Columns("입원일자").Index).Value = Format(Val(recPatientGroup.ibymd), "0000-00-00")
                    .Cells(i, VSpd.Columns("사업").Index).Value = recPatientGroup.saup
                    .Cells(i, VSpd.Columns("진찰").Index).Value = recPatientGroup.jinchal
                    If WriteBool = True Then
                        .Cells(i, 0, i, .ColumnCount - 1).ForeColor = Color.Blue
                    Else
                        .Cells(i, 0, i, .ColumnCount - 1).ForeColor = Color.Black
                    End If
                    .Cells(i, 0).Tag = recPatientGroup
                End With
                i = i + 1
            Next
        End If

        ' Reached only when rows were found, so the count equals the number of records written.
        txtCount.Text = sprList.ActiveSheet.RowCount
    End Sub

    ''' <summary>
    ''' Builds the patient-list SQL inline for the date in dtpYmd, and, unlike groupListWrite,
    ''' colours each row blue or black by whether that patient has a single-therapy record on the
    ''' date.
    ''' </summary>
    Private Sub groupList(sWard As String, sGroup As String, Optional nSort As Integer = 0)
        Dim sQuery As String
        Dim i As Integer
        Dim VSpd As SheetView
        Dim sSpdSheet As String
        Dim recPatientGroup As patientGroupRecord
        Dim sWorkStation As String

        sprList.ActiveSheet.RowCount = 0
        txtCount.Text = ""

        Dim ymd = Format(dtpYmd.Value, "yyyyMMdd")

        sSpdSheet = sprList.ActiveSheet.SheetName
        sWorkStation = stationSeek(csCombo.SelectedValue(cmbWard, 0))
        ' 조건이 모두인 경우  
        sQuery = " SELECT it_auto, it_chart, it_suname, it_ibymd, it_bscode, it_saup, it_birthday, it_sex, ch_yuhyung "

        ' Group columns are selected only when filtering by group, because only then is
        ' patientgroup joined.
        If Trim(sGroup) <> "" Then
            sQuery &= " ,pg_psygubun, pg_ymd, pg_group, pg_groupname "

        End If

        ' BscodeJinchal comes from the latest bsh row on or before the date for this chart and
        ' admission, and RPAD fixes the bscode at nine characters so later code can split it by
        ' position. singleexists is 1 when a psysingletherapy row exists for this therapy type,
        ' business code, chart and date with ps_weibgu '1' and ps_cancel not '1', and 0 otherwise.
        sQuery &= $" ,(SELECT CONCAT(RPAD(bsh_bscode, 9, ' '), bsh_jinchal) FROM bsh WHERE bsh_chart = it_chart AND bsh_ibymd = it_ibymd 
              AND bsh_ymd <= '{ymd}' ORDER BY bsh_ymd DESC LIMIT 1) BscodeJinchal 
              ,EXISTS(SELECT 1 FROM psysingletherapy WHERE ps_gubun = '{psyGubun}' 
              AND ps_saup = ch_saup AND ps_weibgu = '1' AND ps_chart = it_chart AND ps_ymd = '{ymd}' AND ps_cancel <> '1') singleexists FROM it "

        ' For each admission the join keeps only the patientgroup row with the newest pg_ymd on or
        ' before the date among rows whose pg_dc is not '1', and then only if that row's group
        ' equals sGroup. A patient placed in another group since then therefore drops out; the
        ' group code is escaped before it is embedded.
        If Trim(sGroup) <> "" Then
            sQuery &= $" INNER JOIN patientgroup ON it_auto = pg_itauto 
                AND pg_psygubun = '{psyGubun}' AND pg_ymd <= '{ymd}' 
                AND pg_ymd = (SELECT MAX(p2.pg_ymd) FROM patientgroup p2 WHERE p2.pg_itauto = it_auto 
                AND p2.pg_psygubun = '{psyGubun}' AND p2.pg_ymd <= '{ymd}' AND p2.pg_dc <> '1') 
                AND pg_group = '{MySqlHelper.EscapeString(sGroup)}' AND pg_dc <> '1' "
        End If
        ' it and ich are matched on auto number, chart and admission date. A chart row counts when
        ' it started by the date and either has an empty end date with it_gubun other than '2' or
        ' ends on or after the date; ch_jabo must sort below '1' and ch_kwamok below 80.
        sQuery &= $" , ich
             WHERE it_auto = ch_itauto 
             AND it_chart = ch_chart 
             AND it_ibymd = ch_ibymd 
             AND it_ibymd <= '{ymd}' 
             AND ch_startymd <= '{ymd}' 
             AND ((it_gubun <> '2' AND ch_endymd  = '') OR ch_endymd >= '{ymd}' ) 
             AND ch_jabo < '1' 
             AND ch_kwamok < 80 "

        ' For therapy type NN022, unless the third character of Setup192 is Y in either case, rows
        ' with ch_yuhyung '05' together with ch_kwamok '03' are excluded.
        If UCase(psyGubun) = "NN022" And UCase(Mid(WSREC.Setup192, 3, 1)) <> "Y" Then
            sQuery &= " AND NOT( ch_yuhyung = '05' AND ch_kwamok = '03' ) "
        End If

        ' Grouping by it_auto leaves one row per admission. The BscodeJinchal filters go into
        ' HAVING because it is a select-list alias, and HAVING 1=1 lets each optional filter start
        ' with AND.
        sQuery &= " GROUP BY it_auto 
             HAVING 1=1 "
        ' Characters 4 to 7 of the padded bscode must equal the escaped ward.
        If Trim(sWard) <> "" Then
            sQuery = sQuery & " AND MID(BscodeJinchal, 4, 4) = '" & MySqlHelper.EscapeString(sWard) & "' "
        End If
        ' On the sheet named 진료, a user whose department code is 06 sees only patients whose
        ' examination code matches their own.
        If sSpdSheet = "진료" AndAlso Trim(gUsrR.Bu) = "06" Then
            sQuery &= $" AND SUBSTRING(BscodeJinchal, 10, 2) = '{gUsrR.Jinchal}' "
        End If
        ' The workstation string is placed verbatim inside IN (...), so it must already be a valid
        ' SQL value list; characters 1 to 3 of the bscode are matched against it.
        If Trim(sWorkStation) <> "" Then
            sQuery &= $" AND LEFT(BscodeJinchal, 3) IN ({sWorkStation}) "
        End If

        ' nSort values 1 to 5 pick the primary sort column, and any other value, including the
        ' default 0, falls to Case Else. In the grouped query pg_ymd DESC is the last tiebreaker.
        If Trim(sGroup) <> "" Then
            Select Case nSort
                Case 1
                    sQuery &= " ORDER BY it_chart ASC, it_auto, pg_ymd DESC "
                Case 2
                    sQuery &= " ORDER BY it_suname ASC, it_chart, it_auto, pg_ymd DESC "
                Case 3
                    sQuery &= " ORDER BY ch_yuhyung ASC, it_chart, it_auto, pg_ymd DESC "
                Case 4
                    sQuery &= " ORDER BY it_sex ASC, it_chart, it_auto, pg_ymd DESC "
                Case 5
                    sQuery &= " ORDER BY pg_group ASC, it_chart, it_auto, pg_ymd DESC "
                Case Else
                    sQuery &= " ORDER BY it_suname ASC, it_auto, pg_ymd DESC "
            End Select
        Else
            ' Without a group, the default order is by the nine-character bscode and then by name.
            Select Case nSort
                Case 1
                    sQuery &= " ORDER BY it_chart ASC  "
                Case 2
                    sQuery &= " ORDER BY it_suname ASC, it_chart "
                Case 3
                    sQuery &= " ORDER BY ch_yuhyung ASC, it_chart  "
                Case 4
                    sQuery &= " ORDER BY it_sex ASC, it_chart "
                Case 5
                    sQuery &= " ORDER BY it_group ASC, it_chart  "
                Case Else
                    sQuery &= " ORDER BY LEFT(bscodejinchal, 9) ASC, it_suname ASC "
            End Select
        End If

        Dim records As IEnumerable(Of PatientBundle)
        Dim patientrecord As It
        Dim chartRecord As Ich
        Dim etcRecord As TreatmentInfo
        Dim patientGroup As Patientgroup

        If Trim(sGroup) = "" Then
            ' The split columns match the SELECT above: ch_yuhyung is the first column after the
            ' it columns and BscodeJinchal the first after it, with singleexists following
            ' BscodeJinchal into TreatmentInfo.
            records = DpQuery(myCon, sQuery,
                Function(It As It, ich As Ich, ItEtc As TreatmentInfo) New PatientBundle With {.Treatment = It, .Checkup = ich, .Info = ItEtc},
                "", "cs2002", "ch_yuhyung, BscodeJinchal"
            )
            If records.Count = 0 Then
                sprList.ActiveSheet.RowCount = 0
                Exit Sub
            End If
            For Each rec In records
                patientrecord = rec.Treatment
                chartRecord = rec.Checkup
                etcRecord = rec.Info

                sprList.ActiveSheet.RowCount = records.Count
                Dim findGroup = New FindGroup
                Dim GroupName = GroupbaseRepository.GetPsyGroupNameLookup()
                With recPatientGroup
                    recPatientGroup = New patientGroupRecord
                    patientGroupRecordClear(recPatientGroup)
                    .ymd = ymd
                    .itAuto = patientrecord.auto
                    .chart = patientrecord.chart
                    .ibymd = patientrecord.ibymd
                    .suname = patientrecord.suname
                    .yuhyung = chartRecord.yuhyung
                    .bscode = Strings.Left(etcRecord.BscodeJinchal, 9)
                    .jinchal = Mid(etcRecord.BscodeJinchal, 10, 2)
                    .birthDay = patientrecord.birthday
                    .sex = patientrecord.sex
                    .age = Val(Strings.Left(AgeCalculate(ymd, .birthDay), 3))
                    .group = findGroup.GetLatestGroup(.itAuto, .chart, .ibymd, psyGubun, ymd)
                    .groupName = GroupName((psyGubun, .group)).FirstOrDefault()?.Groupname
                    .saup = patientrecord.saup
                End With
                VSpd = sprList.ActiveSheet
                With VSpd
                    .Cells(i, VSpd.Columns("환자성명").Index).Value = Trim(recPatientGroup.suname)
                    .Cells(i, VSpd.Columns("성").Index).Value = recPatientGroup.sex
                    .Cells(i, VSpd.Columns("나이").Index).Value = Val(recPatientGroup.age)
                    .Cells(i, VSpd.Columns("차트번호").Index).Value = recPatientGroup.chart
                    .Cells(i, VSpd.Columns("유형").Index).Value = CodeMyungSeek("유형", recPatientGroup.yuhyung, False, "", False)
                    .Cells(i, VSpd.Columns("병실").Index).Value = Bstrim(recPatientGroup.bsCode, 0)
                    .Cells(i, VSpd.Columns("그룹").Index).Value = recPatientGroup.groupName

                    .Cells(i, VSpd.Columns("입원일자").Index).Value = Format(Val(recPatientGroup.ibymd), "0000-00-00")
                    .Cells(i, VSpd.Columns("사업").Index).Value = recPatientGroup.saup
                    .Cells(i, VSpd.Columns("진찰").Index).Value = recPatientGroup.jinchal
                    ' singleexists comes from the EXISTS subquery, which yields 1 or 0 for each
                    ' patient.
                    If etcRecord.singleexists = 1 Then
                        .Cells(i, 0, i, .ColumnCount - 1).ForeColor = Color.Blue
                    Else
                        .Cells(i, 0, i, .ColumnCount - 1).ForeColor = Color.Black
                    End If
                    .Cells(i, 0).Tag = recPatientGroup
                End With
                i = i + 1
            Next

        Else
            ' pg_psygubun is the first of the four patientgroup columns added after ch_yuhyung, so
            ' it starts the Patientgroup object.
            records = DpQuery(myCon, sQuery,
                Function(It As It, ich As Ich, Pg As Patientgroup, ItEtc As TreatmentInfo) New PatientBundle With {.Treatment = It, .Checkup = ich, .PatientGroup = Pg, .Info = ItEtc},
                "", "cs2002", "ch_yuhyung, pg_psygubun, BscodeJinchal"
            )
            If records.Count = 0 Then
                sprList.ActiveSheet.RowCount = 0
                Exit Sub
            End If
            For Each rec In records
                patientrecord = rec.Treatment
                chartRecord = rec.Checkup
                etcRecord = rec.Info
                patientGroup = rec.PatientGroup

                sprList.ActiveSheet.RowCount = records.Count
                Dim findGroup = New FindGroup
                Dim GroupName = GroupbaseRepository.GetPsyGroupNameLookup()
                With recPatientGroup
                    recPatientGroup = New patientGroupRecord
                    patientGroupRecordClear(recPatientGroup)
                    .ymd = ymd
                    .itAuto = patientrecord.auto
                    .chart = patientrecord.chart
                    .ibymd = patientrecord.ibymd
                    .suname = patientrecord.suname
                    .yuhyung = chartRecord.yuhyung
                    .bscode = Strings.Left(etcRecord.BscodeJinchal, 9)
                    .jinchal = Mid(etcRecord.BscodeJinchal, 10, 2)
                    .birthDay = patientrecord.birthday
                    .sex = patientrecord.sex
                    .age = Val(Strings.Left(AgeCalculate(ymd, .birthDay), 3))
                    .group = patientGroup.Group
                    ' The join already requires pg_group to equal sGroup, so this FindGroup
                    ' fallback matters only if the mapped group comes back empty.
                    If .group = "" Then .group = findGroup.GetLatestGroup(.itAuto, .chart, .ibymd, psyGubun, ymd)
                    .groupName = GroupName((psyGubun, .group)).FirstOrDefault()?.Groupname
                    .saup = patientrecord.saup
                End With
                VSpd = sprList.ActiveSheet
                With VSpd
                    .Cells(i, VSpd.Columns("환자성명").Index).Value = Trim(recPatientGroup.suname)
                    .Cells(i, VSpd.Columns("성").Index).Value = recPatientGroup.sex
                    .Cells(i, VSpd.Columns("나이").Index).Value = Val(recPatientGroup.age)
                    .Cells(i, VSpd.Columns("차트번호").Index).Value = recPatientGroup.chart
                    .Cells(i, VSpd.Columns("유형").Index).Value = CodeMyungSeek("유형", recPatientGroup.yuhyung, False, "", False)
                    .Cells(i, VSpd.Columns("병실").Index).Value = Bstrim(recPatientGroup.bsCode, 0)
                    .Cells(i, VSpd.Columns("그룹").Index).Value = recPatientGroup.groupName

                    .Cells(i, VSpd.Columns("입원일자").Index).Value = Format(Val(recPatientGroup.ibymd), "0000-00-00")
                    .Cells(i, VSpd.Columns("사업").Index).Value = recPatientGroup.saup
                    .Cells(i, VSpd.Columns("진찰").Index).Value = recPatientGroup.jinchal
                    If etcRecord.singleexists = 1 Then
                        .Cells(i, 0, i, .ColumnCount - 1).ForeColor = Color.Blue
                    Else
                        .Cells(i, 0, i, .ColumnCount - 1).ForeColor = Color.Black
                    End If
                    .Cells(i, 0).Tag = recPatientGroup
                End With
                i = i + 1
            Next
        End If

        ' Shows the number of rows written; this line is not reached when the query returned
        ' nothing.
        txtCount.Text = sprList.ActiveSheet.RowCount
    End Sub
End Class
