' Checks the entered start and end times against the allowed duration band for the selected
' individual psychotherapy code and asks whether to continue when the duration falls outside it.
' Declining clears both times so they must be entered again.
Imports cspCalculateStructure.CalculateStructure
Imports cspModCommon.modCommon
Imports FarPoint.Win.Spread

Partial Public Class frmSTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Delegate Sub HistoryDelegate(sDt As Date, eDt As Date, ListKeyword As List(Of String))

    Private Structure psyRecord
        Public Gubun As String
        Public Name As String
        Public EngName As String
    End Structure

#Region " 비즈니스 메소드-임상척도/개인정신치료 저장시간 체크 "

    ''' <summary>
    ''' 입력된 시행시간에 따라 특정 치료에 대한 최소,최대시행시간 체크
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckDuration()
        ' The check runs only when both start and end times are filled in; otherwise nothing is
        ' checked.
        If Not dtiStime.IsEmpty AndAlso Not dtiEtime.IsEmpty Then
            Dim Tminute As Integer
            Dim s As Date = dtiStime.Value
            Dim ts As TimeSpan = dtiEtime.Value - s
            ' CInt rounds to the nearest whole minute, with halves going to the even number, so
            ' 10.5 minutes counts as 10 and 10.6 counts as 11.
            Tminute = CInt(ts.TotalMinutes)

            ' Gubun codes not listed here are never checked.
            Select Case SelectedPsy.Gubun
                Case "NN001"
                    If Tminute > 10 Then
                        ' Answering Yes keeps the entered times; only No clears them.
                        If Msg("개인정신치료Ⅰ은 10분 이내로 시행해야 합니다. 계속하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                            ClearTimes()
                        End If
                    End If
                Case "NN002"
                    ' Each band excludes its lower bound and includes its upper one, so exactly 10
                    ' minutes fails NN002 but passes NN001, and 20 minutes passes NN002.
                    If Tminute <= 10 OrElse Tminute > 20 Then
                        If Msg("개인정신치료Ⅱ는 10분 초과 20분 이내로 시행해야 합니다. 계속하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                            ClearTimes()
                        End If
                    End If

                Case "NN003"
                    If Tminute <= 20 OrElse Tminute > 30 Then
                        If Msg("개인정신치료Ⅲ는 20분 초과 30분 이내로 시행해야 합니다. 계속하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                            ClearTimes()
                        End If
                    End If
                Case "NN004"
                    If Tminute <= 30 OrElse Tminute > 40 Then
                        If Msg("개인정신치료Ⅳ는 30분 초과 40분 이내로 시행해야 합니다. 계속하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                            ClearTimes()
                        End If
                    End If
                Case "NN005"
                    If Tminute <= 40 Then
                        If Msg("개인정신치료Ⅴ는 40분 초과로 시행해야 합니다. 계속하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                            ClearTimes()
                        End If
                    End If
            End Select



        End If

    End Sub
#End Region

#Region " 비즈니스 메소드-입력후 clear "

    ''' <summary>
    ''' Resets both time inputs to Date.MinValue and moves focus to the start time so entry starts
    ''' over.
    ''' </summary>
    Private Sub ClearTimes()
        dtiStime.Value = Date.MinValue
        dtiEtime.Value = Date.MinValue
        dtiStime.Select()

    End Sub
#End Region

End Class
