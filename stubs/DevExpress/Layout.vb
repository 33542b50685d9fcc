' Stand-in for the vendor's DevExpress.XtraLayout layout control and its items, built on a
' System.Windows.Forms Panel: the controls keep their own bounds, items show or hide them.
Imports DevExpress.Utils
Imports DevExpress.XtraLayout.Utils

Namespace DevExpress.XtraLayout.Utils

    Public Enum LayoutVisibility
        Always = 0
        Never = 1
        OnlyInCustomization = 2
        OnlyInRuntime = 3
    End Enum

    Public Structure Padding
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer

        Public Sub New(ByVal all As Integer)
            Me.New(all, all, all, all)
        End Sub

        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer)
            Me.Left = left : Me.Right = right : Me.Top = top : Me.Bottom = bottom
        End Sub
    End Structure

End Namespace

Namespace DevExpress.XtraLayout

    Public Enum TextAlignModeItem
        [Default] = 0
        UseParentOptions = 1
        AutoSize = 2
        CustomSize = 3
    End Enum

    Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize

        Private _visibility As LayoutVisibility
        Friend ParentGroup As LayoutControlGroup
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Location As Point
        Public Property Size As Size
        Public Property Padding As Padding
        Public Property Spacing As Padding
        Public Property TextVisible As Boolean = True
        Public Property TextSize As Size
        Public Property TextLocation As Locations
        Public Property TextAlignMode As TextAlignModeItem
        Public Property Tag As Object
        Public Property CustomizationFormText As String = ""
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject()

        Public Property Visibility As LayoutVisibility
            Get
                Return _visibility
            End Get
            Set(value As LayoutVisibility)
                _visibility = value
                ApplyVisibility()
            End Set
        End Property

        ''' <summary>Whether this item and every group holding it are shown.</summary>
        Public ReadOnly Property Visible As Boolean
            Get
                If _visibility = LayoutVisibility.Never OrElse _visibility = LayoutVisibility.OnlyInCustomization Then Return False
                Return ParentGroup Is Nothing OrElse ParentGroup.Visible
            End Get
        End Property

        Friend Overridable Sub ApplyVisibility()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyVisibility()
        End Sub
    End Class

    ''' <summary>An item holding one control; ContentVisible and Visibility show or hide it.</summary>
    Public Class LayoutControlItem
        Inherits BaseLayoutItem

        Private _control As Control, _contentVisible As Boolean = True

        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(value As Control)
                _control = value
                ApplyVisibility()
            End Set
        End Property

        Public Property ContentVisible As Boolean
            Get
                Return _contentVisible
            End Get
            Set(value As Boolean)
                _contentVisible = value
                ApplyVisibility()
            End Set
        End Property

        Friend Overrides Sub ApplyVisibility()
            If _control IsNot Nothing Then _control.Visible = _contentVisible AndAlso Visible
        End Sub
    End Class

    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
    End Class

    Public Class SimpleSeparator
        Inherits BaseLayoutItem
    End Class

    Public Class SimpleLabelItem
        Inherits BaseLayoutItem
    End Class

    Public Class LayoutGroupItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseLayoutItem)
        Private ReadOnly _owner As LayoutControlGroup

        Friend Sub New(ByVal owner As LayoutControlGroup)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal items As BaseLayoutItem())
            For Each it In items
                Add(it)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseLayoutItem)
            MyBase.InsertItem(index, item)
            item.ParentGroup = _owner
            item.ApplyVisibility()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).ParentGroup = Nothing
            MyBase.RemoveItem(index)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each it In Me
                it.ParentGroup = Nothing
            Next
            MyBase.ClearItems()
        End Sub
    End Class

    ''' <summary>A group of items; hiding it hides its items' controls.</summary>
    Public Class LayoutControlGroup
        Inherits BaseLayoutItem

        Public ReadOnly Property Items As LayoutGroupItemCollection
        Public Property GroupBordersVisible As Boolean = True
        Public Property EnableIndentsWithoutBorders As DefaultBoolean
        Public Property ExpandButtonVisible As Boolean
        Public Property Expanded As Boolean = True
        Public ReadOnly Property AppearanceGroup As New AppearanceObject()

        Public Sub New()
            Items = New LayoutGroupItemCollection(Me)
        End Sub

        Public Function AddItem(ByVal text As String, ByVal control As Control) As LayoutControlItem
            Dim it As New LayoutControlItem() With {.Text = text, .Control = control}
            Items.Add(it)
            Return it
        End Function

        Public Function AddItem() As LayoutControlItem
            Dim it As New LayoutControlItem()
            Items.Add(it)
            Return it
        End Function

        ''' <summary>Removes every item; their controls leave the layout.</summary>
        Public Sub Clear()
            For Each it In Items.ToArray()
                Dim ci = TryCast(it, LayoutControlItem)
                If ci IsNot Nothing AndAlso ci.Control IsNot Nothing AndAlso ci.Control.Parent IsNot Nothing Then
                    ci.Control.Parent.Controls.Remove(ci.Control)
                End If
                TryCast(it, LayoutControlGroup)?.Clear()
            Next
            Items.Clear()
        End Sub

        Friend Overrides Sub ApplyVisibility()
            For Each it In Items
                it.ApplyVisibility()
            Next
        End Sub
    End Class

    ''' <summary>Tabs of groups: only the selected group's items are shown.</summary>
    Public Class TabbedControlGroup
        Inherits BaseLayoutItem

        Private _selected As LayoutControlGroup
        Public ReadOnly Property TabPages As LayoutGroupItemCollection
        ''' <summary>
        ''' This stub declares the event as a plain EventHandler with EventArgs.Empty, unlike
        ''' DevExpress, whose TabbedControlGroup raises SelectedPageChanged through
        ''' LayoutTabPageChangedEventHandler with LayoutTabPageChangedEventArgs carrying the
        ''' previous and new pages. So handlers written against this stub cannot read which pages
        ''' were involved.
        ''' </summary>
        Public Event SelectedPageChanged As EventHandler

        Public Sub New()
            TabPages = New LayoutGroupItemCollection(New LayoutControlGroup())
        End Sub

        Public Function AddTabPage(ByVal text As String) As LayoutControlGroup
            Dim g As New LayoutControlGroup() With {.Text = text}
            TabPages.Add(g)
            If _selected Is Nothing Then SelectedTabPage = g
            Return g
        End Function

        Public Property SelectedTabPage As LayoutControlGroup
            Get
                Return _selected
            End Get
            Set(value As LayoutControlGroup)
                _selected = value
                If value IsNot Nothing AndAlso Not TabPages.Contains(value) Then TabPages.Add(value)
                ApplyVisibility()
                RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return TabPages.IndexOf(_selected)
            End Get
            Set(value As Integer)
                SelectedTabPage = If(value >= 0 AndAlso value < TabPages.Count, TryCast(TabPages(value), LayoutControlGroup), Nothing)
            End Set
        End Property

        Friend Overrides Sub ApplyVisibility()
            For Each p In TabPages
                Dim shown = Visible AndAlso p Is _selected
                For Each it In DirectCast(p, LayoutControlGroup).Items
                    Dim ci = TryCast(it, LayoutControlItem)
                    If ci IsNot Nothing AndAlso ci.Control IsNot Nothing Then
                        ci.Control.Visible = shown AndAlso ci.ContentVisible AndAlso it.Visibility <> LayoutVisibility.Never
                    Else
                        it.ApplyVisibility()
                    End If
                Next
            Next
        End Sub
    End Class

    Public Class OptionsView
        Public Property UseDefaultDragAndDropRendering As Boolean = True
        Public Property AlwaysScrollActiveControlIntoView As Boolean = True
        Public Property DrawItemBorders As Boolean
        Public Property ShareLookAndFeelWithChildren As Boolean = True
    End Class

    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle?
        Public Property ShowLoadButton As Boolean = True
        Public Property ShowSaveButton As Boolean = True
    End Class

    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize

        Private _root As LayoutControlGroup
        Public ReadOnly Property OptionsView As New OptionsView()
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm()
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public Property AllowCustomization As Boolean = True

        Public Sub New()
            AutoScroll = True
        End Sub

        Public Property Root As LayoutControlGroup
            Get
                If _root Is Nothing Then _root = New LayoutControlGroup() With {.Name = "Root"}
                Return _root
            End Get
            Set(value As LayoutControlGroup)
                _root = value
            End Set
        End Property

        Public Sub BeginUpdate()
            SuspendLayout()
        End Sub

        Public Sub EndUpdate()
            ResumeLayout()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _root IsNot Nothing Then _root.ApplyVisibility()
        End Sub
    End Class

End Namespace
