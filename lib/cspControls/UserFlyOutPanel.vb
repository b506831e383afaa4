Namespace cspControls

    ''' <summary>
    ''' A panel that opens under its TargetControl when that is clicked, and closes on the next
    ''' click of the target or when the focus leaves it.
    ''' </summary>
    Public Class UserFlyOutPanel
        Inherits Panel

        Private _target As Control

        Public Sub New()
            BorderStyle = BorderStyle.FixedSingle
        End Sub

        Public Property TargetControl As Control
            Get
                Return _target
            End Get
            Set(value As Control)
                If _target IsNot Nothing Then RemoveHandler _target.Click, AddressOf Target_Click
                _target = value
                If _target IsNot Nothing Then AddHandler _target.Click, AddressOf Target_Click
            End Set
        End Property

        Private Sub Target_Click(sender As Object, e As EventArgs)
            If Visible Then
                Visible = False
                Exit Sub
            End If
            If Parent IsNot Nothing Then
                Dim below = Parent.PointToClient(_target.Parent.PointToScreen(New Point(_target.Left, _target.Bottom)))
                Dim x = Math.Max(0, Math.Min(below.X + _target.Width - Width, Parent.ClientSize.Width - Width))
                Location = New Point(x, Math.Max(0, below.Y))
            End If
            Visible = True
            BringToFront()
            Focus()
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            ' A click on the target closes the panel itself (Target_Click).
            If _target IsNot Nothing AndAlso _target.RectangleToScreen(_target.ClientRectangle).Contains(Cursor.Position) Then Exit Sub
            Visible = False
        End Sub
    End Class

End Namespace
