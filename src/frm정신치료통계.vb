Imports cspModCommon
Imports cspModCommon.modCommon

''' <summary>
''' Psychotherapy statistics: the psysingletherapy records (individual records and each patient of a
''' group session) between dtpSYmd and dtpEYmd, counted by kind and month, and by doctor when chkJinchal.
''' </summary>
Public Class frm정신치료통계

    Public Sub New()
        InitializeComponent()
        ' The range defaults to the first of the current month through today.
        dtpSYmd.Value = New Date(Today.Year, Today.Month, 1)
        dtpEYmd.Value = Today
    End Sub

    Private Sub frm정신치료통계_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call StatLoad()
    End Sub

    Friend Sub StatLoad()
        Dim sYmd As String = Format(dtpSYmd.Value, "yyyyMMdd")
        Dim eYmd As String = Format(dtpEYmd.Value, "yyyyMMdd")
        ' With @ByDoctor False the doctor is '', so each kind collapses to one row. The ordering
        ' keeps each kind and doctor pair's months consecutive, which the row-building loop
        ' depends on.
        Dim sql As String = " SELECT ps_gubun gubun, IF(@ByDoctor, ps_jinchal, '') jinchal, LEFT(ps_ymd, 6) ym, COUNT(*) cnt FROM psysingletherapy " &
                            " WHERE ps_cancel <> '1' AND ps_ymd BETWEEN @sYmd AND @eYmd GROUP BY gubun, jinchal, ym ORDER BY gubun, jinchal, ym "
        Dim rows = DpQuery(Of Object)(myCon, sql, New With {.ByDoctor = chkJinchal.Checked, sYmd, eYmd}, WSREC.DBDir)

        Dim months As New List(Of String)
        ' The month list runs from the start month through the end month inclusive, so a start in
        ' month 3 and an end in month 5 of the same year give three columns. The fixed-width
        ' yyyyMM strings compare correctly as text.
        Dim m As Date = New Date(dtpSYmd.Value.Year, dtpSYmd.Value.Month, 1)
        Do While Format(m, "yyyyMM") <= Strings.Left(eYmd, 6)
            months.Add(Format(m, "yyyyMM"))
            m = m.AddMonths(1)
        Loop
        ' Column 0 is the kind, 1 the doctor, then the months, then the total; three months give
        ' last = 5 and six columns.
        Dim last As Integer = months.Count + 2

        Dim sv = sprStat.Sheets(0)
        sv.RowCount = 0
        sv.ColumnCount = last + 1
        sv.Columns(0).Label = "치료명" : sv.Columns(0).Width = 200
        sv.Columns(1).Label = "치료자" : sv.Columns(1).Width = 70
        sv.Columns(1).Visible = chkJinchal.Checked
        For i As Integer = 0 To months.Count - 1
            sv.Columns(i + 2).Label = Format(Val(months(i)), "0000-00")
            sv.Columns(i + 2).Width = 64
        Next
        sv.Columns(last).Label = "합계" : sv.Columns(last).Width = 64

        Dim key As String = Nothing
        Dim r As Integer = -1
        For Each o In rows
            Dim d = CType(o, IDictionary(Of String, Object))
            ' A new grid row starts only when the kind and doctor pair changes from the previous
            ' query row.
            If key <> d("gubun") & "|" & d("jinchal") Then
                key = d("gubun") & "|" & d("jinchal")
                r = sv.RowCount
                sv.RowCount = r + 1
                sv.Cells(r, 0).Value = d("gubun") & " " & Get_psyName(d("gubun") & "")
                ' The doctor's name is looked up as of the end date.
                sv.Cells(r, 1).Value = If(d("jinchal") & "" = "", "", doctorNameSeek(d("jinchal") & "", eYmd))
            End If
            ' The query's range matches the month list, so each ym finds its column two places
            ' after its index.
            sv.Cells(r, months.IndexOf(d("ym") & "") + 2).Value = CInt(d("cnt"))
        Next

        ' Row totals, then the total row; an empty period shows only the total row of zeros.
        For i As Integer = 0 To sv.RowCount - 1
            Dim rowSum As Integer = 0
            For c As Integer = 2 To last - 1
                ' Months with no records hold empty cells, which Val reads as 0.
                rowSum += Val(sv.Cells(i, c).Value & "")
            Next
            sv.Cells(i, last).Value = rowSum
        Next
        sv.RowCount += 1
        sv.Cells(sv.RowCount - 1, 0).Value = "합계"
        For c As Integer = 2 To last
            Dim sum As Integer = 0
            ' The loop stops at RowCount - 2 so the total row is not added into itself. Summing
            ' through the last column gives the grand total.
            For i As Integer = 0 To sv.RowCount - 2
                sum += Val(sv.Cells(i, c).Value & "")
            Next
            sv.Cells(sv.RowCount - 1, c).Value = sum
        Next
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Call StatLoad()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
