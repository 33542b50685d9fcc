' Stand-in for the vendor's DevExpress.XtraBars namespace: bar items (buttons with ItemClick),
' bars and their manager, shown as System.Windows.Forms ToolStrip items, and popup menus.
Namespace DevExpress.XtraBars

    Public Enum BarItemVisibility
        Always = 0
        Never = 1
        OnlyInCustomizing = 2
        OnlyInRuntime = 3
    End Enum

    Public Enum BarDockStyle
        None = 0
        Left = 1
        Top = 2
        Right = 3
        Bottom = 4
        Standalone = 5
    End Enum

    Public Enum BarItemPaintStyle
        Standard = 0
        Caption = 1
        CaptionInMenu = 2
        CaptionGlyph = 3
    End Enum

    Public Class BarShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New()
        End Sub
        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
        Public Shared ReadOnly Property Empty As New BarShortcut()
    End Class

    Public Class BarItemImageOptions
        Private ReadOnly _owner As BarItem
        Private _image, _largeImage As Image
        Friend Sub New(ByVal owner As BarItem)
            _owner = owner
        End Sub
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value : _owner.UpdateItems()
            End Set
        End Property
        Public Property LargeImage As Image
            Get
                Return _largeImage
            End Get
            Set(value As Image)
                _largeImage = value : _owner.UpdateItems()
            End Set
        End Property
        Public Property AllowGlyphSkinning As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        ''' <summary>
        ''' ImageIndex, LargeImageIndex and SvgImage are never read in this stub, so an item whose
        ''' picture comes only from an index into the manager's Images gets no image, unlike
        ''' DevExpress, which takes it from that collection.
        ''' </summary>
        Public Property ImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property SvgImage As Object
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
        Public Sub New(ByVal item As BarItem, ByVal link As BarItemLink)
            Me.Item = item : Me.Link = link
        End Sub
    End Class

    Public Class BarItemLink
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub
    End Class

    Public Class BarItemLinkCollection
        Inherits System.Collections.ObjectModel.Collection(Of BarItemLink)
        Friend Changed As Action
        Public Overloads Function Add(ByVal item As BarItem) As BarItemLink
            Dim l As New BarItemLink(item)
            Add(l)
            Return l
        End Function
        Public Overloads Function Add(ByVal item As BarItem, ByVal beginGroup As Boolean) As BarItemLink
            Dim l = Add(item)
            l.BeginGroup = beginGroup
            Return l
        End Function
        Public Sub AddRange(ByVal items() As BarItem)
            For Each i In items : Add(i) : Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As BarItemLink)
            MyBase.InsertItem(index, item)
            If Changed IsNot Nothing Then Changed()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            If Changed IsNot Nothing Then Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Changed IsNot Nothing Then Changed()
        End Sub
    End Class

    ''' <summary>A command shown on a ribbon, bar, status bar or popup menu; each place gets its own ToolStripItem.</summary>
    Public Class BarItem
        Inherits Component

        Private ReadOnly _shown As New List(Of ToolStripItem)
        Private _caption As String = "", _enabled As Boolean = True
        Private _visibility As BarItemVisibility = BarItemVisibility.Always
        Public ReadOnly Property ImageOptions As BarItemImageOptions
        Public Property Id As Integer
        Public Property Name As String = ""
        Public Property CausesValidation As Boolean
        Public Property ItemShortcut As BarShortcut
        Public Property RibbonStyle As DevExpress.XtraBars.Ribbon.RibbonItemStyles
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Hint As String = ""
        Public Property Tag As Object
        Public Property Manager As BarManager
        Public Property AllowDrawArrow As DevExpress.Utils.DefaultBoolean

        Public Event ItemClick As EventHandler(Of ItemClickEventArgs)

        Public Sub New()
            ImageOptions = New BarItemImageOptions(Me)
        End Sub

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : UpdateItems()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : UpdateItems()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value : UpdateItems()
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
            End Set
        End Property

        Public Property LargeGlyph As Image
            Get
                Return ImageOptions.LargeImage
            End Get
            Set(value As Image)
                ImageOptions.LargeImage = value
            End Set
        End Property

        Public Sub PerformClick()
            OnClick(Nothing)
        End Sub

        Protected Overridable Sub OnClick(ByVal link As BarItemLink)
            If Not _enabled Then Return
            If CausesValidation Then
                Dim f = Form.ActiveForm
                If f IsNot Nothing Then f.Validate()
            End If
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, link))
        End Sub

        ''' <summary>A new ToolStripItem that shows this item in one place.</summary>
        Friend Overridable Function CreateToolStripItem(ByVal link As BarItemLink, ByVal large As Boolean, ByVal inMenu As Boolean) As ToolStripItem
            Dim ti As ToolStripItem = If(inMenu, CType(New ToolStripMenuItem(), ToolStripItem), New ToolStripButton())
            ti.Tag = large
            AddHandler ti.Click, Sub(s, e) OnClick(link)
            AddHandler ti.Disposed, Sub(s, e) _shown.Remove(ti)
            _shown.Add(ti)
            Apply(ti)
            Return ti
        End Function

        Private Sub Apply(ByVal ti As ToolStripItem)
            Dim large = TypeOf ti.Tag Is Boolean AndAlso CBool(ti.Tag)
            ti.Text = _caption
            ti.ToolTipText = If(Hint <> "", Hint, _caption)
            ti.Enabled = _enabled
            ti.Visible = _visibility <> BarItemVisibility.Never AndAlso _visibility <> BarItemVisibility.OnlyInCustomizing
            Dim img = If(large AndAlso ImageOptions.LargeImage IsNot Nothing, ImageOptions.LargeImage, If(ImageOptions.Image, ImageOptions.LargeImage))
            ti.Image = img
            If TypeOf ti Is ToolStripButton Then
                ti.DisplayStyle = If(img Is Nothing, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.ImageAndText)
                ti.TextImageRelation = If(large, TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)
                ti.ImageScaling = If(large, ToolStripItemImageScaling.None, ToolStripItemImageScaling.SizeToFit)
            End If
            ' Shortcuts here reach only menu items, through ToolStripMenuItem.ShortcutKeys, and
            ' any rejected key combination is dropped silently; in DevExpress the manager handles
            ' ItemShortcut on the form for items on toolbars too.
            If ItemShortcut IsNot Nothing AndAlso TypeOf ti Is ToolStripMenuItem Then
                Try
                    DirectCast(ti, ToolStripMenuItem).ShortcutKeys = ItemShortcut.Key
                Catch ex As Exception
                End Try
            End If
        End Sub

        Friend Sub UpdateItems()
            For Each ti In _shown.ToList()
                Apply(ti)
            Next
        End Sub

        Public ReadOnly Property Links As IList(Of ToolStripItem)
            Get
                Return _shown.AsReadOnly()
            End Get
        End Property
    End Class

    Public Class BarButtonItem
        Inherits BarItem
        Public Property ButtonStyle As Integer
        Public Property ActAsDropDown As Boolean
        Public Property DropDownControl As Object
        Public Sub New()
        End Sub
        Public Sub New(ByVal manager As BarManager, ByVal caption As String)
            Me.Manager = manager : Me.Caption = caption
        End Sub
    End Class

    Public Class BarStaticItem
        Inherits BarItem
        Public Property AutoSize As Integer
        Public Property Width As Integer
        Friend Overrides Function CreateToolStripItem(ByVal link As BarItemLink, ByVal large As Boolean, ByVal inMenu As Boolean) As ToolStripItem
            Return MyBase.CreateToolStripItem(link, False, inMenu)
        End Function
    End Class

    Public Class BarSubItem
        Inherits BarItem
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public ReadOnly Property LinksPersistInfo As New LinkPersistInfoCollection()
        Friend Overrides Function CreateToolStripItem(ByVal link As BarItemLink, ByVal large As Boolean, ByVal inMenu As Boolean) As ToolStripItem
            ' The drop-down is built once, from the links present at that moment, and is not added
            ' to _shown, so later Caption, Enabled or Visibility changes and later added links
            ' never reach it; DevExpress updates a sub-item after changes like these.
            Dim dd As New ToolStripDropDownButton(Caption)
            For Each l In ItemLinks
                dd.DropDownItems.Add(l.Item.CreateToolStripItem(l, False, True))
            Next
            For Each p In LinksPersistInfo
                If p.Item IsNot Nothing Then dd.DropDownItems.Add(p.Item.CreateToolStripItem(New BarItemLink(p.Item), False, True))
            Next
            Return dd
        End Function
    End Class

    Public Class BarCheckItem
        Inherits BarItem
        ''' <summary>
        ''' Checked is a plain field in this stub: a click does not toggle it and the ToolStripItem
        ''' shows no check mark, unlike DevExpress, where clicking a BarCheckItem flips Checked.
        ''' </summary>
        Public Property Checked As Boolean
        Public Property GroupIndex As Integer
        Public Property BindableChecked As Boolean
    End Class

    Public Class BarEditItem
        Inherits BarItem
        ''' <summary>
        ''' Edit, EditValue and EditWidth are ignored, and the item appears as an ordinary button or
        ''' menu item with its caption, unlike DevExpress, which hosts an editor in the bar.
        ''' </summary>
        Public Property Edit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property EditValue As Object
        Public Property EditWidth As Integer
    End Class

    Public Class LinkPersistInfo
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
    End Class

    Public Class LinkPersistInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of LinkPersistInfo)
        Public Sub AddRange(ByVal infos() As LinkPersistInfo)
            For Each i In infos : Add(i) : Next
        End Sub
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property UseWholeRow As Boolean
        Public Property MultiLine As Boolean
        Public Property DrawBorder As Boolean = True
        Public Property AllowRename As Boolean
    End Class

    ''' <summary>A toolbar; its manager shows it as a ToolStrip on the form.</summary>
    Public Class Bar
        Inherits Component
        Public Property BarName As String = ""
        Public Property Text As String = ""
        ''' <summary>
        ''' DockCol, DockRow and Offset, like Text and FloatLocation, are never read here: bars on
        ''' the same side are simply added to that side's host in collection order, rather than
        ''' placed by these values as in DevExpress.
        ''' </summary>
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property FloatLocation As Point
        Public Property Offset As Integer
        ''' <summary>
        ''' Visible is copied only once, when BuildStrip runs, so setting it later does not show or
        ''' hide the bar, unlike DevExpress.
        ''' </summary>
        Public Property Visible As Boolean = True
        ''' <summary>
        ''' None of these options affect the ToolStrip this stub builds.
        ''' </summary>
        Public ReadOnly Property OptionsBar As New BarOptions()
        Public ReadOnly Property LinksPersistInfo As New LinkPersistInfoCollection()
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Friend Strip As ToolStrip

        Public Sub AddItem(ByVal item As BarItem)
            ItemLinks.Add(item)
        End Sub

        ''' <summary>
        ''' The strip is built once, and ShowBars skips any bar that already has one, and nothing
        ''' subscribes to ItemLinks.Changed, so links added to a bar after it is shown do not
        ''' appear; DevExpress shows them.
        ''' </summary>
        Friend Function BuildStrip() As ToolStrip
            Dim ts As New ToolStrip() With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = System.Windows.Forms.DockStyle.Fill, .Visible = Visible}
            For Each p In LinksPersistInfo
                If p.Item Is Nothing Then Continue For
                If p.BeginGroup AndAlso ts.Items.Count > 0 Then ts.Items.Add(New ToolStripSeparator())
                ts.Items.Add(p.Item.CreateToolStripItem(New BarItemLink(p.Item) With {.BeginGroup = p.BeginGroup}, False, False))
            Next
            For Each l In ItemLinks
                If l.BeginGroup AndAlso ts.Items.Count > 0 Then ts.Items.Add(New ToolStripSeparator())
                ts.Items.Add(l.Item.CreateToolStripItem(l, False, False))
            Next
            Strip = ts
            Return ts
        End Function
    End Class

    Public Class BarsCollection
        Inherits System.Collections.ObjectModel.Collection(Of Bar)
        Public Sub AddRange(ByVal bars() As Bar)
            For Each b In bars : Add(b) : Next
        End Sub
    End Class

    Public Class BarItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of BarItem)
        Public Sub AddRange(ByVal items() As BarItem)
            For Each i In items
                If i IsNot Nothing AndAlso Not Contains(i) Then Add(i)
            Next
        End Sub
    End Class

    Public Class BarDockControlCollection
        Inherits System.Collections.ObjectModel.Collection(Of BarDockControl)
    End Class

    Public Class RepositoryItemList
        Inherits System.Collections.ObjectModel.Collection(Of DevExpress.XtraEditors.Repository.RepositoryItem)
        Public Sub AddRange(ByVal items() As DevExpress.XtraEditors.Repository.RepositoryItem)
            For Each i In items : Add(i) : Next
        End Sub
    End Class

    ''' <summary>A docking area of the bar manager on the form.</summary>
    Public Class BarDockControl
        Inherits Panel
        Public Property Manager As BarManager
        Public Sub New()
            Height = 0
        End Sub
    End Class

    ''' <summary>Owns the bars and items of a form and shows the bars in the form's dock controls.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Private _form As Control
        Private _init As Integer
        Public ReadOnly Property Bars As New BarsCollection()
        Public ReadOnly Property Items As New BarItemsCollection()
        Public ReadOnly Property DockControls As New BarDockControlCollection()
        Public ReadOnly Property RepositoryItems As New RepositoryItemList()
        Public Property MaxItemId As Integer
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property AllowCustomization As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Property Images As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                _form = value
                If _init = 0 Then ShowBars()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _init > 0 Then _init -= 1
            If _init = 0 Then ShowBars()
        End Sub

        ''' <summary>Puts each bar's ToolStrip in the dock control of its side (or on the form).</summary>
        Private Sub ShowBars()
            If _form Is Nothing Then Return
            For Each b In Bars
                If b.Strip IsNot Nothing Then Continue For
                Dim ts = b.BuildStrip()
                Dim side = If(b.DockStyle = BarDockStyle.Bottom, DockStyle.Bottom, If(b.DockStyle = BarDockStyle.Left, DockStyle.Left, If(b.DockStyle = BarDockStyle.Right, DockStyle.Right, DockStyle.Top)))
                Dim host As Control = DockControls.FirstOrDefault(Function(d) d.Dock = side)
                If host Is Nothing Then
                    ts.Dock = side
                    _form.Controls.Add(ts)
                Else
                    host.Controls.Add(ts)
                    If side = DockStyle.Top OrElse side = DockStyle.Bottom Then host.Height = Math.Max(host.Height, ts.PreferredSize.Height) Else host.Width = Math.Max(host.Width, ts.PreferredSize.Width)
                End If
            Next
        End Sub
    End Class

    ''' <summary>A context menu of bar items.</summary>
    Public Class PopupMenu
        Inherits Component
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public Property Manager As BarManager
        Public Property Ribbon As Object
        Public Property Name As String = ""

        Public Event Popup As EventHandler
        Public Event CloseUp As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub New(ByVal manager As BarManager)
            Me.Manager = manager
        End Sub

        Public Function AddItem(ByVal item As BarItem) As BarItemLink
            Return ItemLinks.Add(item)
        End Function

        Public Sub AddItems(ByVal items() As BarItem)
            ItemLinks.AddRange(items)
        End Sub

        ''' <summary>Shows the menu at a screen point.</summary>
        Public Sub ShowPopup(ByVal screenPoint As Point)
            Dim cms As New ContextMenuStrip()
            For Each l In ItemLinks
                If l.BeginGroup AndAlso cms.Items.Count > 0 Then cms.Items.Add(New ToolStripSeparator())
                cms.Items.Add(l.Item.CreateToolStripItem(l, False, True))
            Next
            ' An empty menu is disposed without showing and raises neither Popup nor CloseUp.
            If cms.Items.Count = 0 Then cms.Dispose() : Return
            AddHandler cms.Closed, Sub(s, e)
                                       RaiseEvent CloseUp(Me, EventArgs.Empty)
                                       cms.BeginInvoke(New MethodInvoker(AddressOf cms.Dispose))
                                   End Sub
            RaiseEvent Popup(Me, EventArgs.Empty)
            cms.Show(screenPoint)
        End Sub

        Public Sub ShowPopup(ByVal manager As BarManager, ByVal screenPoint As Point)
            ShowPopup(screenPoint)
        End Sub
    End Class

End Namespace
