' Stands in for the DotNetBar TabControl, TabItem, TabControlPanel and the tab-change event args: the control draws its
' tab strip, shows the TabControlPanel of the selected TabItem, and raises SelectedTabChanging (cancellable) and
' SelectedTabChanged.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    Public Class TabStripTabChangingEventArgs
        Inherits EventArgs

        Public Property Cancel As Boolean
    End Class

    Public Class TabStripTabChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class TabItem
        Inherits BaseItem

        Private panel As TabControlPanel
        Friend Owner As TabControl

        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        Public Property AttachedControl As TabControlPanel
            Get
                Return panel
            End Get
            Set(value As TabControlPanel)
                panel = value
                Owner?.ApplyPanels()
            End Set
        End Property

        Public Shadows Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Owner?.Invalidate()
            End Set
        End Property
    End Class

    Public Class TabControlPanel
        Inherits Panel

        Private item As TabItem

        Public ReadOnly Property Style As New ItemStyle
        Public Property DisabledBackColor As Color

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Property TabItem As TabItem
            Get
                Return item
            End Get
            Set(value As TabItem)
                item = value
                TryCast(Parent, TabControl)?.ApplyPanels()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            Style.Paint(e.Graphics, Me, Nothing)
        End Sub
    End Class

    Public Class TabsCollection
        Inherits Collection(Of TabItem)

        Private ReadOnly owner As TabControl

        Friend Sub New(owner As TabControl)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As TabItem)
            MyBase.InsertItem(index, item)
            item.Owner = owner
            owner.ApplyPanels()
        End Sub
    End Class

    Public Class TabControl
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Fixed strip height at the top; DotNetBar sizes its tab strip from the tab font and
        ''' layout and can place it on other sides.
        ''' </summary>
        Private Const StripHeight As Integer = 25
        Private selIndex As Integer

        Public ReadOnly Property ColorScheme As New TabColorScheme
        ''' <summary>
        ''' Stored only: tabs cannot be dragged to a new order here, whereas DotNetBar lets the user
        ''' reorder them when this is True; TabLayoutType and Style likewise change nothing.
        ''' </summary>
        Public Property CanReorderTabs As Boolean
        Public Property SelectedTabFont As Font
        Public Property TabLayoutType As eTabLayoutType
        Public Property Style As eTabStripStyle
        Public ReadOnly Property Tabs As TabsCollection

        Public Event SelectedTabChanging(sender As Object, e As TabStripTabChangingEventArgs)
        Public Event SelectedTabChanged(sender As Object, e As TabStripTabChangedEventArgs)

        Public Sub New()
            Tabs = New TabsCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Property SelectedTabIndex As Integer
            Get
                Return selIndex
            End Get
            Set(value As Integer)
                If value = selIndex Then Return
                If Tabs.Count > 0 Then
                    Dim e As New TabStripTabChangingEventArgs
                    RaiseEvent SelectedTabChanging(Me, e)
                    If e.Cancel Then Return
                End If
                selIndex = value
                ApplyPanels()
                Invalidate()
                If Tabs.Count > 0 Then RaiseEvent SelectedTabChanged(Me, New TabStripTabChangedEventArgs)
            End Set
        End Property

        Public ReadOnly Property SelectedTab As TabItem
            Get
                Return If(selIndex >= 0 AndAlso selIndex < Tabs.Count, Tabs(selIndex), Nothing)
            End Get
        End Property

        ' The panels fill the area below the tab strip.
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim r = ClientRectangle
                Return New Rectangle(r.X, r.Y + StripHeight, r.Width, Math.Max(0, r.Height - StripHeight))
            End Get
        End Property

        ' Shows only the panel attached to the selected tab.
        Friend Sub ApplyPanels()
            For Each p In Controls.OfType(Of TabControlPanel)()
                Dim item = If(p.TabItem, Tabs.FirstOrDefault(Function(t) t.AttachedControl Is p))
                p.Visible = item IsNot Nothing AndAlso Tabs.IndexOf(item) = selIndex
            Next
        End Sub

        Private Function TabBounds() As List(Of Rectangle)
            Dim list As New List(Of Rectangle), x = 0
            Using g = CreateGraphics()
                For Each t In Tabs
                    Dim w = TextRenderer.MeasureText(g, t.Text, If(SelectedTabFont, Font)).Width + 16
                    list.Add(New Rectangle(x, 2, w, StripHeight - 2))
                    x += w
                Next
            End Using
            Return list
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            Dim i = TabBounds().FindIndex(Function(r) r.Contains(e.Location))
            If i >= 0 Then SelectedTabIndex = i
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics, bounds = TabBounds()
            Dim strip As New Rectangle(0, 0, Width, StripHeight)
            ' TabBackground2 is never read, so the strip is one solid colour rather than a
            ' gradient.
            If Not ColorScheme.TabBackground.IsEmpty AndAlso ColorScheme.TabBackground.A > 0 Then
                Using b As New SolidBrush(ColorScheme.TabBackground)
                    g.FillRectangle(b, strip)
                End Using
            End If
            ' TabItemHotBackgroundColorBlend is never read, so a tab under the mouse gets no hover
            ' highlight as it would in DotNetBar.
            For i = 0 To Tabs.Count - 1
                Dim r = bounds(i), selected = (i = selIndex)
                If selected Then
                    ColorScheme.TabItemSelectedBackgroundColorBlend.Fill(g, r, SystemColors.Window)
                Else
                    ColorScheme.TabItemBackgroundColorBlend.Fill(g, r, SystemColors.ControlLight)
                End If
                g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1)
                TextRenderer.DrawText(g, Tabs(i).Text, If(selected, If(SelectedTabFont, Font), Font), r, ForeColor,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
            g.DrawLine(SystemPens.ControlDark, 0, StripHeight - 1, Width, StripHeight - 1)
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ApplyPanels()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyPanels()
        End Sub
    End Class

End Namespace
