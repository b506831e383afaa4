' Shows a chart's diagnosis codes in a spreadsheet grid and hands back the name the user
' double-clicks. Load and the search button both pick a mode from chkAll. When it is checked, the
' grid lists the current master codes that start with F and hides the date column. When it is
' unchecked, the grid lists the chart's history rows between two dates, and those dates are first
' seeded from the chart's earliest and latest history dates. ListLoad sends each request to SkSql
' or HistoryDataQuery, and both of them clear and refill Sv.
Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports MySql.Data.MySqlClient

Public Class frmRestraintSbHistory
    ''' <summary>
    ''' Must be set before the form loads; FirstDtiSetting does nothing when it is blank after
    ''' trimming.
    ''' </summary>
    Friend Chart As String
    Friend Myung As String
    ''' <summary>
    ''' Every read and write of the grid in this form goes through this active sheet.
    ''' </summary>
    Private ReadOnly Property Sv As FarPoint.Win.Spread.SheetView
        Get
            Return sprSB.ActiveSheet
        End Get
    End Property
    Private Sub frmRestraintSbHistory_Load(sender As Object, e As EventArgs) Handles Me.Load
        SpreadSetCursor(Me)
        lblChart.Text = Chart
        FirstDtiSetting(dtiSymd, dtiEymd)
        Dim Gubun As String
        If chkAll.Checked Then
            Gubun = "0"
            Sv.Columns(Sv.Columns("일자").Index).Visible = False
        Else
            Gubun = "1"
            Sv.Columns(Sv.Columns("일자").Index).Visible = True
        End If

        Call ListLoad(Gubun)

    End Sub
    ''' <summary>
    ''' Toggling only clears the grid and does not reload it, so the list stays empty until search
    ''' is pressed. In the all-codes mode the dates are pinned to now and disabled because SkSql
    ''' does not use them.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        Sv.RowCount = 0
        If chkAll.Checked Then
            dtiSymd.Value = DateTime.Now
            dtiEymd.Value = DateTime.Now
            dtiSymd.Enabled = False
            dtiEymd.Enabled = False
            Sv.Columns(Sv.Columns("일자").Index).Visible = False
        Else
            FirstDtiSetting(dtiSymd, dtiEymd)
            dtiSymd.Enabled = True
            dtiEymd.Enabled = True
            Sv.Columns(Sv.Columns("일자").Index).Visible = True
        End If

    End Sub
    ''' <summary>
    ''' A Gubun of "0" means current master codes, and any other value means chart history.
    ''' </summary>
    Private Sub ListLoad(ByVal Gubun As String)
        Dim Symd As String = ""
        Dim Eymd As String = ""

        Call TableCreate(myCon, "", WSREC.DBDir, "sk")
        If Gubun = "0" Then
            Call SkSql()
        Else
            Symd = dtiSymd.Value.ToString("yyyyMMdd")
            Eymd = dtiEymd.Value.ToString("yyyyMMdd")

            ' A start date of today queries the whole history with no bounds, so the end date is
            ' ignored in that case.
            If Symd = Date.Today.ToString("yyyyMMdd") Then
                Call HistoryDataQuery(Chart)
            Else
                Call HistoryDataQuery(Chart, Symd, Eymd)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Fills the grid from the chart's history table. The grid is cleared first, so a missing table
    ''' or an empty result leaves it blank.
    ''' </summary>
    Private Sub HistoryDataQuery(ByVal Chart As String, Optional ByVal Symd As String = "", Optional ByVal Eymd As String = "")
        Sv.RowCount = 0
        Dim ThisDate As String = DateTime.Now.ToString("yyyyMMdd")
        Dim TableName As String = HistoryTableNameSeek(Chart, False)

        If TableExists(WSREC.DBDir, TableName) Then
            Dim DDList As List(Of DdModel) = DdRepository.GetDiseaseHistorys(TableName, Chart, Symd, Eymd)

            If DDList.Count = 0 Then Exit Sub
            Sv.RowCount = DDList.Count
            Dim row As Integer = 0
            For Each DD In DDList
                ' The dotted form is for display and the dotless FindCode is used for lookup:
                ' "F321" shows as "F32.1", and a code of three or fewer characters, such as "F32",
                ' is left as it is.
                Dim FindCode As String = Replace(DD.code, ".", "")
                DD.code = FindCode
                If Len(DD.code) > 3 Then
                    DD.code = Strings.Left(DD.code, 3) & "." & Mid(DD.code, 4)
                End If
                If DD.myung = "" Then
                    ' Only rows with no stored name fall back to the visit-table lookup.
                    DD.myung = GetSkMyung(FindCode, DD)
                End If
                CellX(Sv, row, "상병기호").Value = DD.code
                CellX(Sv, row, "상병명칭").Value = DD.myung
                ' The department is looked up against today's date, not the row's own date.
                CellX(Sv, row, "과목").Value = KwamokSeek(myCon, DD.jinchal, ThisDate)
                ' Splits an eight-character ymd into 4, 2 and 2 characters joined by dots.
                CellX(Sv, row, "일자").Value = $"{Mid(DD.ymd, 1, 4)}.{Mid(DD.ymd, 5, 2)}.{Mid(DD.ymd, 7, 2)}"
                row += 1
            Next

        End If
    End Sub
    ''' <summary>
    ''' Reads the name from a monthly table named js plus the first six characters of ymd, inside
    ''' the database directory JinryoDir plus saup. Any exception returns an empty string, which
    ''' leaves the name cell blank.
    ''' </summary>
    Private Function GetSkMyung(ByVal skCode As String, ByVal dd As DdModel) As String
        Try
            Dim DBNameDir As String = WSREC.JinryoDir & dd.saup
            Dim TableName As String = $"js{Strings.Left(dd.ymd, 6)}"
            Dim Js As JsModel = DdRepository.GetSkJsModel(DBNameDir, TableName, skCode, dd.saup, dd.chart, dd.yuhyung, dd.ymd)

            Return Js.Etc4
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' For each sk_code, keeps the row with the latest sk_ymd on or before Ymd whose sk_etc1 is
    ''' empty or not earlier than Ymd, limited to codes starting with F. ListLoad never passes Ymd,
    ''' so today is always used.
    ''' </summary>
    Private Sub SkSql(Optional Ymd As String = "")
        '년도 월별로 자료집계

        If Ymd = "" Then
            Ymd = Format(DateTime.Now, "yyyyMMdd")
        End If

        Dim ssql As String = $" SELECT A.sk_code,A.sk_ymd, A.sk_kormyung, A.sk_chcode, A.sk_engmyung, A.sk_kwamok, A.sk_mansung, A.sk_username FROM
             (SELECT DISTINCT sk_code, MAX(sk_ymd) M FROM sk WHERE sk_ymd <= '{Ymd}'
             AND (sk_etc1 = '' OR sk_etc1 >= '{Ymd}') GROUP BY sk_code) B INNER JOIN SK A ON B.sk_code = A.sk_code AND b.M = A.sk_ymd 
             WHERE A.sk_ymd <= '{Ymd}' AND (A.sk_etc1 = '' OR A.sk_etc1 >= '{Ymd}' ) 
             AND A.sk_code like 'F%' 
             ORDER BY A.sk_code ASC, A.sk_ymd DESC "

        ' Starts at zero by default and indexes the grid row for each record.
        Dim row As Integer
        Dim RsSet As DataTable = My_SELECT(myCon, ssql, WSREC.DBDir)

        With Sv
            .RowCount = 0
            If RsSet.Rows.Count <> 0 Then
                .RowCount = RsSet.Rows.Count
                For Each DR As DataRow In RsSet.Rows
                    CellX(Sv, row, "상병기호").Value = DR("sk_code")
                    CellX(Sv, row, "상병명칭").Value = DR("sk_kormyung")
                    CellX(Sv, row, "과목").Value = DR("sk_kwamok")
                    row = row + 1
                Next
            End If
        End With

    End Sub
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Dim Gubun As String
        If chkAll.Checked Then
            Gubun = "0"
            Sv.Columns(Sv.Columns("일자").Index).Visible = False
        Else
            Gubun = "1"
            Sv.Columns(Sv.Columns("일자").Index).Visible = True
        End If
        ListLoad(Gubun)

    End Sub

    ''' <summary>
    ''' Sets both pickers to the minimum and maximum dd_ymd among the chart's rows with dd_gubun 'C'
    ''' and a non-empty dd_ymd. Nothing changes when the table does not exist.
    ''' </summary>
    Public Sub FirstDtiSetting(ByVal dtiSymd As DevComponents.Editors.DateTimeAdv.DateTimeInput, ByVal dtiEymd As DevComponents.Editors.DateTimeAdv.DateTimeInput)
        If Trim(Chart) = "" Then Exit Sub

        Dim TableName As String = HistoryTableNameSeek(Chart, False)
        If TableExist(myCon, "", WSREC.DBDir, TableName, False) Then
            ' Doubles backslashes and single quotes so Chart can be embedded in the SQL string
            ' literal.
            Dim SafeChart As String = Replace(Replace(Chart, "\", "\\"), "'", "''")
            Dim ssql As String = $" SELECT MIN(dd_ymd) minymd, MAX(dd_ymd) maxymd FROM {TableName}
             WHERE dd_chart = '{SafeChart}'  
             AND dd_gubun = 'C' 
             AND dd_ymd <> '' "
            Dim RsSet As DataTable = My_SELECT(myCon, ssql, WSREC.DBDir)
            If RsSet.Rows.Count > 0 Then

                Dim fSymd As String = Trim(RsSet.Rows(0).Item(0) & "")
                Dim fEymd As String = Trim(RsSet.Rows(0).Item(1) & "")

                ' Val keeps only the leading digits, which are then formatted as a dashed date. An
                ' empty value becomes "0000-00-00", which is not a valid date, so the picker falls
                ' back to now.
                Dim Sparseymd As Func(Of String, DateTime) =
                  Function(Value As String) If(IsDate(Format(Val(Value), "0000-00-00")), CDate(Format(Val(Value), "0000-00-00")), DateTime.Now)

                dtiSymd.Value = Sparseymd(fSymd)
                dtiEymd.Value = Sparseymd(fEymd)

            End If

        End If


    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking any row stores that row's name and then closes the form.
    ''' </summary>
    Private Sub sprSB_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprSB.CellDoubleClick
        With Sv
            ' Myung must be set before Close so the caller can read it. Closing with Exit leaves
            ' Myung unchanged.
            Myung = CStr(CellX(Sv, e.Row, "상병명칭").Value)
        End With
        Me.Close()
    End Sub
End Class
