' Copies missing signatures into the psysingletherapy table. Rows from a cut-off ps_ymd onward
' that are linked to a jy record (ps_jyauto > 0) are chosen if their ps_insign is empty or does
' not decode to a numeric UTF-8 string. EmptySignSave selects these rows from cs2002 and passes
' each row's keys to newSavePsySingleTherapyInsign. That method reads jy_insign from a monthly jy
' table in the database named by WSREC.JinryoDir plus saup, then writes it back. The nested
' structure and classes carry print, patient, save and signature data for the rest of the form.
Option Explicit On

Imports System.Drawing.Printing
Imports ComPublic.ComPublic
Imports cspCalculateStructure.modStructure
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports cspModels
Imports cspModels.Cs2002
Imports cspModCommon.modCommon

Partial Public Class frmGTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Structure PrintRecord
        Dim pDate As String
        Dim pTime As String
        Dim Doctor As String
        Dim Host As String
        Dim Program As String
        Dim Theme As String
        Dim Place As String
        '--추가
        Dim Content As String()
        Dim Names As String()
        '-- 컨텐츠 최대 페이지 수
        Dim MaxPages As Integer
        '-- 출력시 내용 페이지
        Dim NowPage As Integer

        Dim insign As String
        Dim upsign As String
        Dim dcsign As String
        Dim docsign As String
    End Structure

    Public Class TreatmentInfo
        Public Property BscodeJinchal As String
        Public Property singleexists As Integer
    End Class

    ''' <summary>
    ''' Groups one patient's treatment, checkup and group rows with its TreatmentInfo.
    ''' </summary>
    Public Class PatientBundle
        Public Property Treatment As Cs2002.It
        Public Property Checkup As Cs2002.Ich
        Public Property PatientGroup As Cs2002.Patientgroup
        Public Property Info As TreatmentInfo
    End Class

    Public Class SaveArgs
        Public Jinchal As String
        Public GroupChk As Integer
        Public Group As String
        Public Place As String
        Public Host As String
        Public Program As String
        Public Theme As String
        Public Content As String
        Public chk전문치료여부 As Integer
    End Class

    Public Class SignData
        Public Property jyInsign As Byte()
    End Class


    ''' <summary>
    ''' 빈 사인 대치
    ''' </summary>
    Private Sub EmptySignSave()
        Dim query =
                " SELECT ps_auto, ps_insign, ps_jyauto, ps_ymd, ps_saup " &
                "FROM psysingletherapy " &
                "WHERE ps_ymd >= '20241101' and ps_jyauto > 0 "

        Dim singleList = DpQuery(Of psysingletherapy)(myCon, query, Nothing, "cs2002")

        For Each p In singleList
            Try
                ' A stored signature is kept only if its bytes decode as UTF-8 to a numeric
                ' string, so null, zero-length and non-numeric values are all replaced.
                If p.Insign Is Nothing OrElse p.Insign.Length = 0 Then
                    ' The first six characters of Ymd become the jy table suffix.
                    newSavePsySingleTherapyInsign(p.JyAuto, p.Auto, Strings.Left(p.Ymd, 6), p.Saup)
                Else
                    If Not IsNumeric(System.Text.Encoding.UTF8.GetString(p.Insign)) Then
                        newSavePsySingleTherapyInsign(p.JyAuto, p.Auto, Strings.Left(p.Ymd, 6), p.Saup)
                    End If
                End If
            Catch ex As Exception
                ' Errors on one row, including those rethrown from the update, are shown and the
                ' loop goes on to the next row.
                Msg(ex.Message, MessageBoxButtons.OK, 1, "")
            End Try
        Next

    End Sub

    Private Sub newSavePsySingleTherapyInsign(jyAuto As Double, psAuto As Double, YM As String, saup As String)
        Dim query As String =
                String.Format(" SELECT jy_insign FROM {0}.jy{1}
             WHERE jy_auto = @jyAuto ", WSREC.JinryoDir & saup, YM)
        ' The schema and table name are built into the SQL text from saup and YM, and only the key
        ' is bound as a parameter.
        Dim SignList = DpQuery(Of SignData)(myCon, query, New With {.jyauto = jyAuto}, WSREC.JinryoDir & saup)

        If SignList IsNot Nothing Then
            Dim jyInsign As String = ""

            ' If several rows match, the last row's value wins, and a null column becomes an empty
            ' string.
            For Each j As SignData In SignList
                jyInsign = If(j.jyInsign Is Nothing, "", System.Text.Encoding.UTF8.GetString(j.jyInsign))
            Next

            ' The handler only rethrows, so any update failure is reported by EmptySignSave's
            ' per-row catch.
            Try
                ' An empty source signature skips the update, so ps_insign stays as it was and the
                ' row is selected again on the next run.
                If jyInsign <> "" Then
                    query = " UPDATE psysingletherapy SET ps_insign = @insign WHERE ps_auto = @psAuto"
                    DpExecute(myCon, query, New With {.insign = jyInsign, psAuto}, "cs2002")
                End If
            Catch ex As Exception
                ' psysingletherapy 중 사인이 없는 데이터에 한해 사인 복사 (2024.06.14)
                Throw
            End Try

        End If
    End Sub

End Class
