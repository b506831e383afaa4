''' <summary>
''' Dialog for picking a release date and time, returned as strings in public fields; Input stores
''' the picked values, Cancel blanks both, and either button closes the form.
''' </summary>
Public Class frmRestRaintASRelease

    Public RYmd As String
    Public RTime As String

    Private Sub btnInput_Click(sender As Object, e As EventArgs) Handles btnInput.Click

        RYmd = Me.dtpRlYmd.Value.ToString("yyyyMMdd")
        ' "HH" is the 24-hour clock, so 2:07 PM becomes "1407".
        RTime = Me.dtpRlTime.Value.ToString("HHmm")

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        ' Empty strings let the caller tell a cancel apart from a picked value.
        RYmd = ""
        RTime = ""

        Me.Close()
    End Sub

    Private Sub frmRestRaintASRelease_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Both pickers start at the current moment.
        Me.dtpRlYmd.Value = Date.Now
        Me.dtpRlTime.Value = Date.Now

    End Sub

End Class
