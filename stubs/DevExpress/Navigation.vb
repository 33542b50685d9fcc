' Stand-in for the vendor's DevExpress.XtraBars.Navigation tab pane and its pages, built on
' the System.Windows.Forms TabControl.
Imports DevExpress.Utils

Namespace DevExpress.XtraBars.Navigation

    Public Enum ItemShowMode
        [Default] = 0
        Image = 1
        Text = 2
        ImageAndText = 3
    End Enum

    Public Class NavigationPageProperties
        Public ReadOnly Property AppearanceCaption As New AppearanceObject()
        Public Property ShowMode As ItemShowMode
        Public Property ShowCollapseButton As DefaultBoolean
        Public Property ShowExpandButton As DefaultBoolean
    End Class

    Public Class NavigationPageBase
        Inherits TabPage

        Public ReadOnly Property Properties As New NavigationPageProperties()
        ''' <summary>
        ''' TabPane never puts a page's ImageOptions on its tab, so the Image and ImageAndText show
        ''' modes show no picture here. DevExpress shows the page image in those modes.
        ''' </summary>
        Public ReadOnly Property ImageOptions As New ImageOptions()
        Public Property PageText As String = ""

        Public Sub New()
            UseVisualStyleBackColor = True
        End Sub

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property ItemShowMode As ItemShowMode
            Get
                Return Properties.ShowMode
            End Get
            Set(value As ItemShowMode)
                Properties.ShowMode = value
            End Set
        End Property
    End Class

    Public Class TabNavigationPage
        Inherits NavigationPageBase
    End Class

    Public Class NavigationPage
        Inherits NavigationPageBase
    End Class

    Public Class NavigationPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of NavigationPageBase)
        Private ReadOnly _owner As TabPane

        Friend Sub New(ByVal owner As TabPane)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal pages As NavigationPageBase())
            For Each p In pages
                Add(p)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As NavigationPageBase)
            MyBase.InsertItem(index, item)
            If Not _owner.TabPages.Contains(item) Then _owner.TabPages.Insert(Math.Min(index, _owner.TabPages.Count), item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            _owner.TabPages.Remove(Me(index))
            MyBase.RemoveItem(index)
        End Sub
    End Class

    Public Class SelectedPageChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property OldPage As NavigationPageBase
        Public ReadOnly Property Page As NavigationPageBase
        Public Sub New(ByVal oldPage As NavigationPageBase, ByVal page As NavigationPageBase)
            Me.OldPage = oldPage : Me.Page = page
        End Sub
    End Class

    Public Class SelectedPageChangingEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property OldPage As NavigationPageBase
        Public ReadOnly Property Page As NavigationPageBase
        Public Sub New(ByVal oldPage As NavigationPageBase, ByVal page As NavigationPageBase)
            Me.OldPage = oldPage : Me.Page = page
        End Sub
    End Class

    Public Class TransitionAnimationProperties
        Public Property FrameCount As Integer
        Public Property FrameInterval As Integer
    End Class

    ''' <summary>Tab pane: Pages are tabs; SelectedPage selects one.</summary>
    Public Class TabPane
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly _pages As NavigationPageCollection
        Private _prev As NavigationPageBase, _changing As Boolean
        Public ReadOnly Property PageProperties As New NavigationPageProperties()
        Public ReadOnly Property TransitionAnimationProperties As New TransitionAnimationProperties()
        ''' <summary>
        ''' TabPane itself never reads TransitionType, TransitionAnimationProperties,
        ''' AllowTransitionAnimation, AllowCollapse or RegularSize, so pages switch at once and the
        ''' pane never collapses. The DevExpress pane can animate page changes and collapse.
        ''' </summary>
        Public Property TransitionType As Utils.Animation.Transitions
        Public Property AllowCollapse As DefaultBoolean
        Public Property AllowTransitionAnimation As DefaultBoolean
        Public Property RegularSize As Size
        Public Event SelectedPageChanged As EventHandler(Of SelectedPageChangedEventArgs)
        Public Event SelectedPageChanging As EventHandler(Of SelectedPageChangingEventArgs)

        Public Sub New()
            _pages = New NavigationPageCollection(Me)
            AddHandler PageProperties.AppearanceCaption.Changed, Sub(s, e)
                                                                     If PageProperties.AppearanceCaption.HasFont Then Font = PageProperties.AppearanceCaption.GetFont(Font)
                                                                 End Sub
        End Sub

        Public ReadOnly Property Pages As NavigationPageCollection
            Get
                Return _pages
            End Get
        End Property

        Public Property SelectedPage As NavigationPageBase
            Get
                Return TryCast(SelectedTab, NavigationPageBase)
            End Get
            Set(value As NavigationPageBase)
                If value Is Nothing Then
                    Try
                        SelectedIndex = -1
                    Catch ex As ArgumentException
                    End Try
                ElseIf TabPages.Contains(value) Then
                    SelectedTab = value
                End If
            End Set
        End Property

        Public Property SelectedPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            MyBase.OnSelecting(e)
            If e.Cancel Then Return
            Dim args As New SelectedPageChangingEventArgs(SelectedPage, TryCast(e.TabPage, NavigationPageBase))
            RaiseEvent SelectedPageChanging(Me, args)
            e.Cancel = args.Cancel
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            Dim cur = SelectedPage
            RaiseEvent SelectedPageChanged(Me, New SelectedPageChangedEventArgs(_prev, cur))
            _prev = cur
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _prev = SelectedPage
        End Sub
    End Class

End Namespace
