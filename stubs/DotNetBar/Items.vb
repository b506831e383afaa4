' Stands in for DotNetBar's menu items (BaseItem, ButtonItem, SubItemsCollection) and ContextMenuBar: the sub items of
' an item are shown as a real ContextMenuStrip, and choosing one raises that item's Click.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    Public Class BaseItem
        Inherits Component

        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property BeginGroup As Boolean
        Public ReadOnly Property SubItems As New SubItemsCollection

        Public Event Click As EventHandler

        Friend Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        ' Shows the sub items as a context menu at screen point p.
        Public Sub Popup(p As Point)
            SubItems.CreateMenu().Show(p)
        End Sub
    End Class

    Public Class ButtonItem
        Inherits BaseItem

        Public Property GlobalItem As Boolean = True
        Public Property AutoExpandOnClick As Boolean
    End Class

    Public Class SubItemsCollection
        Inherits List(Of BaseItem)

        Friend Function CreateMenu() As ContextMenuStrip
            Dim m As New ContextMenuStrip
            Fill(m.Items)
            Return m
        End Function

        ' Rebuilds target from the items as they are now (visibility, group separators, nested sub items).
        Friend Sub Fill(target As ToolStripItemCollection)
            target.Clear()
            For Each it In Me
                If Not it.Visible Then Continue For
                If it.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator)
                Dim mi As New ToolStripMenuItem(it.Text) With {.Name = it.Name}
                If it.SubItems.Count > 0 Then it.SubItems.Fill(mi.DropDownItems)
                Dim item = it
                AddHandler mi.Click, Sub(s, e) item.RaiseClick()
                target.Add(mi)
            Next
        End Sub
    End Class

    ' Holds the items that pop up as context menus; it is not shown on the form itself.
    Public Class ContextMenuBar
        Inherits Control
        Implements ISupportInitialize

        Public Property AntiAlias As Boolean
        Public Property IsMaximized As Boolean
        Public Property Stretch As Boolean
        Public Property Style As eDotNetBarStyle
        Public Property DockSide As eDockSide
        Public ReadOnly Property Items As New SubItemsCollection

        Public Sub New()
            Visible = False
        End Sub

        ' Right-clicking c shows item's sub items, as they are at that moment.
        Public Sub SetContextMenuEx(c As Control, item As BaseItem)
            If c.ContextMenuStrip IsNot Nothing AndAlso c.ContextMenuStrip.Tag Is item Then Return
            Dim m As New ContextMenuStrip With {.Tag = item}
            AddHandler m.Opening, Sub(s, e)
                                      item.SubItems.Fill(m.Items)
                                      e.Cancel = m.Items.Count = 0
                                  End Sub
            c.ContextMenuStrip = m
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
