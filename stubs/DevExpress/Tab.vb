' Stand-in for the vendor's DevExpress.XtraTab tab control and pages, built on the
' System.Windows.Forms TabControl.
Imports DevExpress.Utils

Namespace DevExpress.XtraTab

    Public Class XtraTabPage
        Inherits TabPage

        Private _visible As Boolean = True
        Friend Owner As XtraTabControl
        ''' <summary>
        ''' This is only stored. Neither this Appearance nor the control's AppearancePage is applied
        ''' to any tab, whereas DevExpress paints page headers and bodies from them.
        ''' </summary>
        Public ReadOnly Property Appearance As New AppearanceObject()

        Public Sub New()
            UseVisualStyleBackColor = True
        End Sub

        ''' <summary>Whether the page's tab is shown (a hidden page is taken out of the tab control).</summary>
        Public Property PageVisible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Return
                _visible = value
                If Owner IsNot Nothing Then Owner.SyncPages()
            End Set
        End Property

        Public Property PageEnabled As Boolean
            Get
                Return Enabled
            End Get
            Set(value As Boolean)
                Enabled = value
            End Set
        End Property
    End Class

    Public Class XtraTabPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of XtraTabPage)
        Private ReadOnly _owner As XtraTabControl

        Friend Sub New(ByVal owner As XtraTabControl)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal pages As XtraTabPage())
            For Each p In pages
                Add(p)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As XtraTabPage)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            _owner.SyncPages()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            _owner.SyncPages()
        End Sub
    End Class

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage
        Public Sub New(ByVal prevPage As XtraTabPage, ByVal page As XtraTabPage)
            Me.PrevPage = prevPage : Me.Page = page
        End Sub
    End Class

    ''' <summary>Tab control: TabPages lists every page, the visible ones (PageVisible) are shown;
    ''' ShowTabHeader = False hides the tab strip (pages switched from code).</summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly _pages As XtraTabPageCollection
        Private _showHeader As DefaultBoolean = DefaultBoolean.Default, _syncing As Boolean, _prev As XtraTabPage
        Public ReadOnly Property AppearancePage As New AppearanceObject()
        ''' <summary>
        ''' This is only stored. The tabs keep the standard Windows look whatever is set here,
        ''' unlike DevExpress, which draws the control with the chosen skin.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()
        Public Event SelectedPageChanged As EventHandler(Of TabPageChangedEventArgs)

        Public Sub New()
            _pages = New XtraTabPageCollection(Me)
            AddHandler ControlAdded, AddressOf OnPageControlAdded
        End Sub

        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection
            Get
                Return _pages
            End Get
        End Property

        Private Sub OnPageControlAdded(sender As Object, e As ControlEventArgs)
            Dim p = TryCast(e.Control, XtraTabPage)
            If p IsNot Nothing AndAlso Not _syncing AndAlso Not _pages.Contains(p) Then
                _syncing = True
                _pages.Add(p)
                _syncing = False
            End If
        End Sub

        Friend Sub SyncPages()
            If _syncing Then Return
            _syncing = True
            Try
                Dim sel = SelectedTabPage
                MyBase.TabPages.Clear()
                For Each p In _pages
                    If p.PageVisible Then MyBase.TabPages.Add(p)
                Next
                If sel IsNot Nothing AndAlso sel.PageVisible Then MyBase.SelectedTab = sel
            Finally
                _syncing = False
            End Try
        End Sub

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                If value Is Nothing Then
                    Try
                        SelectedIndex = -1
                    Catch ex As ArgumentException
                    End Try
                ElseIf MyBase.TabPages.Contains(value) Then
                    SelectedTab = value
                End If
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        ''' <summary>False hides the tab headers (the pages fill the control).</summary>
        Public Property ShowTabHeader As DefaultBoolean
            Get
                Return _showHeader
            End Get
            Set(value As DefaultBoolean)
                _showHeader = value
                If value = DefaultBoolean.False Then
                    Appearance = TabAppearance.FlatButtons
                    ItemSize = New Size(0, 1)
                    SizeMode = TabSizeMode.Fixed
                Else
                    Appearance = TabAppearance.Normal
                    SizeMode = TabSizeMode.Normal
                End If
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If _syncing Then Return
            Dim cur = SelectedTabPage
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(_prev, cur))
            _prev = cur
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
