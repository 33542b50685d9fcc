' Stand-in for the vendor's DevExpress.Utils.Menu namespace: menu items a control's popup
' menu is built from, shown as a System.Windows.Forms ContextMenuStrip.
Namespace DevExpress.Utils.Menu

    Public Class DXMenuItem
        Public Property Caption As String = ""
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property BeginGroup As Boolean
        Public Property Tag As Object
        Public Property Shortcut As Shortcut = Shortcut.None
        Public Property Image As Image
        Public Event Click As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal caption As String)
            Me.Caption = caption
        End Sub

        Public Sub New(ByVal caption As String, ByVal click As EventHandler)
            Me.Caption = caption
            If click IsNot Nothing Then AddHandler Me.Click, click
        End Sub

        Public Sub New(ByVal caption As String, ByVal click As EventHandler, ByVal image As Image)
            Me.New(caption, click)
            Me.Image = image
        End Sub

        ''' <summary>Raises Click with this item as sender.</summary>
        Public Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The WinForms item that shows this one.</summary>
        Public Overridable Function CreateToolStripItem() As ToolStripItem
            Dim mi As New ToolStripMenuItem(Caption, Image)
            mi.Enabled = Enabled
            mi.Visible = Visible
            mi.Tag = Me
            If Shortcut <> Shortcut.None Then mi.ShortcutKeys = CType(Shortcut, Keys)
            AddHandler mi.Click, Sub(s, e) PerformClick()
            Return mi
        End Function
    End Class

    Public Class DXMenuItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of DXMenuItem)
    End Class

    Public Class DXSubMenuItem
        Inherits DXMenuItem
        Public ReadOnly Property Items As New DXMenuItemCollection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal caption As String)
            MyBase.New(caption)
        End Sub

        Public Overrides Function CreateToolStripItem() As ToolStripItem
            Dim mi = DirectCast(MyBase.CreateToolStripItem(), ToolStripMenuItem)
            If Items.Count > 0 Then DXPopupMenu.AddItems(mi.DropDownItems, Items)
            Return mi
        End Function
    End Class

    ''' <summary>A caption row at the top of a menu (not clickable).</summary>
    Public Class DXMenuHeaderItem
        Inherits DXSubMenuItem

        Public Overrides Function CreateToolStripItem() As ToolStripItem
            Dim lbl As New ToolStripLabel(Caption)
            lbl.Font = New Font(Control.DefaultFont, FontStyle.Bold)
            lbl.Visible = Visible
            lbl.Tag = Me
            Return lbl
        End Function
    End Class

    Public Class DXPopupMenu
        Inherits DXSubMenuItem

        ''' <summary>Shows the items as a context menu at a point of a control.</summary>
        Public Overridable Sub ShowPopup(ByVal control As Control, ByVal location As Point)
            If Items.Count = 0 Then Return
            ' The menu is a plain WinForms ContextMenuStrip built from each item's
            ' CreateToolStripItem, and it is disposed after it closes. The library's DXPopupMenu
            ' instead shows its own skinned DevExpress menu.
            Dim cms As New ContextMenuStrip()
            AddItems(cms.Items, Items)
            AddHandler cms.Closed, Sub(s, e) cms.BeginInvoke(New MethodInvoker(AddressOf cms.Dispose))
            cms.Show(control, location)
        End Sub

        Friend Shared Sub AddItems(ByVal target As ToolStripItemCollection, ByVal source As DXMenuItemCollection)
            For Each it In source
                If it.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator())
                target.Add(it.CreateToolStripItem())
            Next
        End Sub
    End Class

End Namespace
