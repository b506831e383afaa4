Namespace DevExpressLib.WaitFormL

    ''' <summary>A small "please wait" window shown over its owner.</summary>
    Public Class WaitControlManager
        Implements IDisposable

        Private frm As Form
        Private lblCaption As Label
        Private lblText As Label

        Public Sub Show(ByVal owner As Object, ByVal caption As String, ByVal description As String)
            ' The form and labels are built once and kept; later calls only change the texts and
            ' position. A form closed elsewhere reports IsDisposed, so it is built again.
            If frm Is Nothing OrElse frm.IsDisposed Then
                frm = New Form With {.FormBorderStyle = FormBorderStyle.FixedSingle, .ControlBox = False, .ShowInTaskbar = False,
                                     .StartPosition = FormStartPosition.Manual, .Size = New Size(260, 80), .TopMost = True, .Text = ""}
                lblCaption = New Label With {.Dock = DockStyle.Top, .Height = 28, .TextAlign = ContentAlignment.MiddleCenter,
                                             .Font = New Font("맑은 고딕", 10, FontStyle.Bold)}
                lblText = New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
                frm.Controls.Add(lblText)
                ' The Fill label is added before the Top label, so the caption docks first along
                ' the top edge and the text fills the space left below it.
                frm.Controls.Add(lblCaption)
            End If
            lblCaption.Text = caption
            lblText.Text = description
            Dim area As Rectangle
            Dim ctl = TryCast(owner, Control)
            If ctl IsNot Nothing AndAlso ctl.IsHandleCreated Then
                area = ctl.RectangleToScreen(ctl.ClientRectangle)
            Else
                area = Screen.PrimaryScreen.WorkingArea
            End If
            ' Centres the form on the area. For example, a 1000×600 area at (0, 0) with the 260×80
            ' form gives the location (370, 260).
            frm.Location = New Point(area.Left + (area.Width - frm.Width) \ 2, area.Top + (area.Height - frm.Height) \ 2)
            frm.Show()
            frm.Refresh()
            ' Handles pending messages so the window paints before the caller's work goes on, on
            ' the same thread.
            Application.DoEvents()
        End Sub

        Public Sub Hide()
            If frm IsNot Nothing AndAlso Not frm.IsDisposed Then frm.Hide()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Disposing the form disposes the labels it contains. Setting frm to Nothing makes a
            ' later Show build a new form.
            If frm IsNot Nothing Then frm.Dispose()
            frm = Nothing
        End Sub
    End Class

End Namespace
