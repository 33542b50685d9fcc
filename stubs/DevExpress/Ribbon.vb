' Stand-in for the vendor's DevExpress.XtraBars.Ribbon namespace: the ribbon (pages, groups
' and item links shown as one System.Windows.Forms ToolStrip), its status bar and ribbon form.
Imports DevExpress.XtraBars

Namespace DevExpress.XtraBars.Ribbon

    <Flags>
    Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        SmallWithoutText = 4
        All = 7
    End Enum

    Public Enum ShowPageHeadersMode
        [Default] = 0
        Show = 1
        Hide = 2
        ShowOnMultiplePages = 3
    End Enum

    Public Enum RibbonControlStyle
        [Default] = 0
        Office2007 = 1
        Office2010 = 2
        Office2013 = 3
        MacOffice = 4
        Office2019 = 5
    End Enum

    Public Class RibbonPageGroup
        Inherits Component
        Private _visible As Boolean = True, _enabled As Boolean = True, _text As String = ""
        Friend Owner As RibbonPage
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public Property Name As String = ""
        Public Property ShowCaptionButton As Boolean = True
        Public Property AllowTextClipping As Boolean = True
        Public Property State As Integer

        Public Sub New()
            ItemLinks.Changed = AddressOf Changed
        End Sub

        Public Sub New(ByVal text As String)
            Me.New()
            _text = text
        End Sub

        Private Sub Changed()
            If Owner IsNot Nothing Then Owner.Changed()
        End Sub

        ''' <summary>
        ''' Only pages get a label on the strip in this stub. A group's Text is never drawn, while
        ''' DevExpress shows it as the group's caption below its items.
        ''' </summary>
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "") : Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Changed()
            End Set
        End Property
    End Class

    Public Class RibbonPageGroupCollection
        Inherits System.Collections.ObjectModel.Collection(Of RibbonPageGroup)
        Private ReadOnly _page As RibbonPage
        Friend Sub New(ByVal page As RibbonPage)
            _page = page
        End Sub
        Public Sub AddRange(ByVal groups() As RibbonPageGroup)
            For Each g In groups : Add(g) : Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As RibbonPageGroup)
            item.Owner = _page
            MyBase.InsertItem(index, item)
            _page.Changed()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            _page.Changed()
        End Sub
    End Class

    Public Class RibbonPage
        Inherits Component
        Private _visible As Boolean = True, _text As String = ""
        Friend Owner As RibbonControl
        Public ReadOnly Property Groups As RibbonPageGroupCollection
        Public Property Name As String = ""

        Public Sub New()
            Groups = New RibbonPageGroupCollection(Me)
        End Sub

        Public Sub New(ByVal text As String)
            Me.New()
            _text = text
        End Sub

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.Rebuild()
        End Sub

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "") : Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Changed()
            End Set
        End Property
    End Class

    Public Class RibbonPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of RibbonPage)
        Private ReadOnly _ribbon As RibbonControl
        Friend Sub New(ByVal ribbon As RibbonControl)
            _ribbon = ribbon
        End Sub
        Public Sub AddRange(ByVal pages() As RibbonPage)
            For Each p In pages : Add(p) : Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As RibbonPage)
            item.Owner = _ribbon
            MyBase.InsertItem(index, item)
            _ribbon.Rebuild()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            _ribbon.Rebuild()
        End Sub
    End Class

    Public Class RibbonQuickAccessToolbar
        Public Property ShowCustomizeItem As Boolean = True
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
    End Class

    ''' <summary>The ribbon: every visible group of every visible page, side by side, on a ToolStrip docked at the top.</summary>
    Public Class RibbonControl
        Inherits ToolStrip
        Implements ISupportInitialize

        Private _init As Integer
        Public ReadOnly Property Pages As RibbonPageCollection
        Public Shadows ReadOnly Property Items As New BarItemsCollection()
        Public ReadOnly Property RepositoryItems As New RepositoryItemList()
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem()
        ''' <summary>
        ''' This is read-only and always Nothing in this stub. In DevExpress the property can be set
        ''' to attach a drop-down control to the application button.
        ''' </summary>
        Public ReadOnly Property ApplicationButtonDropDownControl As Object
        ''' <summary>
        ''' Its item links never reach the strip, because Rebuild reads only Pages. DevExpress shows
        ''' the quick access toolbar next to the ribbon.
        ''' </summary>
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar()
        Public Property StatusBar As RibbonStatusBar
        Public Property AllowMdiChildButtons As Boolean = True
        Public Property AllowMinimizeRibbon As Boolean = True
        Public Property ItemsVertAlign As DevExpress.Utils.VertAlignment
        Public Property MaxItemId As Integer
        Public Property ShowApplicationButton As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property ShowExpandCollapseButton As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        ''' <summary>
        ''' This is only stored, as are RibbonStyle and the other display options below. Nothing in
        ''' the stub reads them, while DevExpress changes the ribbon's look and page headers from
        ''' them.
        ''' </summary>
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
        Public Property ShowQatLocationSelector As Boolean = True
        Public Property ShowToolbarCustomizeItem As Boolean = True
        Public Property ShowDisplayOptionsMenuButton As DevExpress.Utils.DefaultBoolean
        Public Property ShowSearchItem As Boolean
        Public Property RibbonStyle As RibbonControlStyle
        Public Property OptionsPageCategories As Object
        Public Property MdiMergeStyle As Integer
        ''' <summary>
        ''' This is plain storage here: setting it neither switches pages nor raises an event, and
        ''' Rebuild shows every visible page at once. DevExpress shows only the selected page's
        ''' groups.
        ''' </summary>
        Public Property SelectedPage As RibbonPage

        Public Sub New()
            MyBase.New(New ToolStripItem() {})
            Pages = New RibbonPageCollection(Me)
            Dock = DockStyle.Top
            GripStyle = ToolStripGripStyle.Hidden
            ImageScalingSize = New Size(32, 32)
            Padding = New Padding(4, 2, 4, 2)
            Stretch = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _init > 0 Then _init -= 1
            If _init = 0 Then Rebuild()
        End Sub

        ''' <summary>Recreates the buttons from the pages, groups and links.</summary>
        Friend Sub Rebuild()
            If _init > 0 Then Return
            SuspendLayout()
            Dim old = StripItems().ToList()
            MyBase.Items.Clear()
            For Each ti In old : ti.Dispose() : Next
            Dim shownPages = Pages.Where(Function(p) p.Visible).ToList()
            For Each page In shownPages
                If shownPages.Count > 1 AndAlso page.Text <> "" Then
                    If MyBase.Items.Count > 0 Then MyBase.Items.Add(New ToolStripSeparator())
                    MyBase.Items.Add(New ToolStripLabel(page.Text) With {.Font = New Font(Font, FontStyle.Bold)})
                End If
                For Each grp In page.Groups.Where(Function(g) g.Visible)
                    If MyBase.Items.Count > 0 Then MyBase.Items.Add(New ToolStripSeparator())
                    For Each l In grp.ItemLinks
                        If l.Item Is Nothing Then Continue For
                        Dim large = (l.Item.RibbonStyle And (RibbonItemStyles.SmallWithText Or RibbonItemStyles.SmallWithoutText)) = 0
                        Dim ti = l.Item.CreateToolStripItem(l, large, False)
                        If Not grp.Enabled Then ti.Enabled = False
                        MyBase.Items.Add(ti)
                    Next
                Next
            Next
            ResumeLayout()
        End Sub

        Private Function StripItems() As IEnumerable(Of ToolStripItem)
            Return MyBase.Items.Cast(Of ToolStripItem)()
        End Function

        Public Sub ForceInitialize()
            Rebuild()
        End Sub
    End Class

    ''' <summary>Status bar of a ribbon form; its item links become buttons.</summary>
    Public Class RibbonStatusBar
        Inherits StatusStrip
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public Property Ribbon As RibbonControl

        Public Sub New()
            ItemLinks.Changed = AddressOf Rebuild
            Dock = DockStyle.Bottom
        End Sub

        Private Sub Rebuild()
            Dim old = MyBase.Items.Cast(Of ToolStripItem)().ToList()
            MyBase.Items.Clear()
            For Each ti In old : ti.Dispose() : Next
            For Each l In ItemLinks
                If l.Item Is Nothing Then Continue For
                MyBase.Items.Add(l.Item.CreateToolStripItem(l, False, False))
            Next
        End Sub
    End Class

    ''' <summary>A form that hosts a ribbon at the top and a status bar at the bottom.</summary>
    Public Class RibbonForm
        Inherits DevExpress.XtraEditors.XtraForm

        Private _ribbon As RibbonControl
        Private _statusBar As RibbonStatusBar

        Public Property Ribbon As RibbonControl
            Get
                Return _ribbon
            End Get
            Set(value As RibbonControl)
                _ribbon = value
                If value IsNot Nothing AndAlso value.Parent Is Nothing Then Controls.Add(value)
            End Set
        End Property

        Public Property StatusBar As RibbonStatusBar
            Get
                Return _statusBar
            End Get
            Set(value As RibbonStatusBar)
                _statusBar = value
                If value IsNot Nothing AndAlso value.Parent Is Nothing Then Controls.Add(value)
            End Set
        End Property

        Public Property RibbonVisibility As Integer
        Public Property AllowFormGlass As DevExpress.Utils.DefaultBoolean
    End Class

End Namespace
