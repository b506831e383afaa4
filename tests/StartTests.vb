Imports Xunit
Imports cyroTix

' The start (Program.Main) as the main program calls the module: each window it opens is closed after a moment.
<Collection("db")>
Public Class StartTests
    ''' <summary>
    ''' The tests pass these two user_id values as Program.Main's first argument.
    ''' </summary>
    Public Sub New()
        TestDb.Reset()
        TestDb.Exec("INSERT INTO member (user_id, user_name, user_jinchal, user_bu, user_aselect, user_ainsert) VALUES ('kdoc', '김의사', '01', '06', '1', '1'), ('nosign', '무서명', '41', '06', '1', '1')")
    End Sub

    Private Shared Sub Start(ParamArray args() As String)
        ' Each second the timer closes every visible form, so Program.Main returns instead of
        ' waiting. Using disposes the timer afterwards.
        Using t As New Timer With {.Interval = 1000, .Enabled = True}
            AddHandler t.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).ToList().ForEach(Sub(f) f.Close())
            Program.Main(args)
        End Using
    End Sub

    <Fact>
    Public Sub BatchSign_ForADoctorWithoutSignature_StopsWithTheReason()
        Start("nosign", "batchsign")
        Assert.Contains("no signature image for nosign", TestDb.Messages)
    End Sub

    <Fact>
    Public Sub Group_HandsOnTheUsersJinchal_ForTheDoctorSign()
        ' Cleared first, so the assertion only sees a value that the start itself set.
        PJINCHAL = ""
        Start("kdoc", "group", "NN021")
        Assert.Equal("01", PJINCHAL)
    End Sub
End Class
