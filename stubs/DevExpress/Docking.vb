' Stand-in for the vendor's DevExpress.XtraBars.Docking2010 button arguments and
' DevExpress.XtraBars.Docking (dock manager and dock panels) built on System.Windows.Forms.
Imports System.Linq
Namespace DevExpress.XtraBars.Docking2010

    Public Enum ButtonStyle
        PushButton = 0
        CheckButton = 1
    End Enum

    Public Delegate Sub BaseButtonEventHandler(ByVal sender As Object, ByVal e As BaseButtonEventArgs)

    Public Class BaseButtonEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As DevExpress.XtraEditors.ButtonPanel.IBaseButton
        Public Sub New(ByVal button As DevExpress.XtraEditors.ButtonPanel.IBaseButton)
            Me.Button = button
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking

    Public Enum DockVisibility
        Visible = 0
        Hidden = 1
        AutoHide = 2
    End Enum

    Public Enum DockingStyle
        Float = 0
        Top = 1
        Bottom = 2
        Left = 3
        Right = 4
        Fill = 5
    End Enum

    Public Class DockPanelOptions
        Public Property AllowDockBottom As Boolean = True
        Public Property AllowDockTop As Boolean = True
        Public Property AllowDockLeft As Boolean = True
        Public Property AllowDockRight As Boolean = True
        Public Property AllowDockFill As Boolean = True
        Public Property AllowFloating As Boolean = True
        ''' <summary>
        ''' The Options flags are stored but never read here, so the close button always shows and
        ''' the panel can sit on any side; in DevExpress, ShowCloseButton = False hides the close
        ''' button and the AllowDock flags limit where the panel may dock.
        ''' </summary>
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowAutoHideButton As Boolean = True
        Public Property ShowMaximizeButton As Boolean = True
    End Class

    ''' <summary>Holds the controls of a dock panel.</summary>
    Public Class ControlContainer
        Inherits Panel
    End Class

    ''' <summary>The strip along a form's edge where auto-hidden panels wait; a tab per panel
    ''' opens it.</summary>
    Public Class AutoHideContainer
        Inherits FlowLayoutPanel

        Public Sub New()
            FlowDirection = FlowDirection.TopDown
            WrapContents = False
            Width = 22
        End Sub

        Protected Overrides Sub OnDockChanged(e As EventArgs)
            MyBase.OnDockChanged(e)
            FlowDirection = If(Dock = DockStyle.Top OrElse Dock = DockStyle.Bottom, FlowDirection.LeftToRight, FlowDirection.TopDown)
        End Sub
    End Class

    ''' <summary>A side panel of a form: Visible shows it docked, AutoHide shows only a tab on the
    ''' form's edge that slides the panel in, Hidden keeps it out of sight.</summary>
    Public Class DockPanel
        Inherits Panel

        Private _visibility As DockVisibility = DockVisibility.Visible, _tab As Button, _title As Label
        Friend Manager As DockManager
        Public Property ID As Guid
        Public ReadOnly Property Options As New DockPanelOptions()
        Public Property OriginalSize As Size
        Public Property SavedDock As DockingStyle
        Public Property SavedIndex As Integer
        Public Property SavedSizeFactor As Double
        Public Property SavedParent As Object
        Public Property FloatLocation As Point
        Public Property FloatSize As Size
        Public Event VisibilityChanged As EventHandler
        Public Event ClosingPanel As CancelEventHandler
        Public Event ClosedPanel As EventHandler

        Public Sub New()
            _title = New Label() With {.Dock = DockStyle.Top, .Height = 20, .TextAlign = ContentAlignment.MiddleLeft,
                .BackColor = SystemColors.ActiveCaption, .ForeColor = SystemColors.ActiveCaptionText}
            Dim btnClose As New Button() With {.Text = "✕", .Dock = DockStyle.Right, .Width = 20, .FlatStyle = FlatStyle.Flat, .TabStop = False}
            AddHandler btnClose.Click, Sub(s, e) Close()
            _title.Controls.Add(btnClose)
            Controls.Add(_title)
            BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                If _title IsNot Nothing Then _title.Text = value
                If _tab IsNot Nothing Then _tab.Text = value
            End Set
        End Property

        Public ReadOnly Property ControlContainer As ControlContainer
            Get
                For Each c As Control In Controls
                    If TypeOf c Is ControlContainer Then Return DirectCast(c, ControlContainer)
                Next
                Return Nothing
            End Get
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is ControlContainer Then
                e.Control.Dock = DockStyle.Fill
                e.Control.BringToFront()
            End If
        End Sub

        Public Property Visibility As DockVisibility
            Get
                Return _visibility
            End Get
            Set(value As DockVisibility)
                _visibility = value
                ApplyVisibility()
                RaiseEvent VisibilityChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Shadows Sub Show()
            Visibility = DockVisibility.Visible
        End Sub

        Public Shadows Sub Hide()
            Visibility = DockVisibility.Hidden
        End Sub

        ''' <summary>
        ''' Close only hides the panel in this stub, whereas in DevExpress a closed panel is also
        ''' moved into the DockManager's HiddenPanels collection.
        ''' </summary>
        Public Sub Close()
            Dim e As New CancelEventArgs()
            RaiseEvent ClosingPanel(Me, e)
            If e.Cancel Then Return
            Visibility = DockVisibility.Hidden
            RaiseEvent ClosedPanel(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Auto-hide: the panel slides over the form from its tab and hides when the mouse
        ''' leaves it.</summary>
        Friend Sub ApplyVisibility()
            Dim host = TryCast(Parent, AutoHideContainer)
            If _visibility = DockVisibility.AutoHide AndAlso host IsNot Nothing Then
                ' the panel's parent is the strip; move it to the form so it can slide over
                Dim f = host.FindForm()
                If f IsNot Nothing Then
                    host.Controls.Remove(Me)
                    f.Controls.Add(Me)
                    MyBase.Visible = False
                End If
            End If
            If _visibility = DockVisibility.AutoHide Then
                EnsureTab()
                MyBase.Visible = False
            Else
                If _tab IsNot Nothing Then _tab.Visible = False
                If _visibility = DockVisibility.Visible Then
                    If Dock = DockStyle.None Then Dock = ToDockStyle(SavedDock)
                    MyBase.Visible = True
                    BringToFront()
                Else
                    MyBase.Visible = False
                End If
            End If
        End Sub

        Private Shared Function ToDockStyle(ByVal s As DockingStyle) As DockStyle
            Select Case s
                Case DockingStyle.Left : Return DockStyle.Left
                Case DockingStyle.Top : Return DockStyle.Top
                Case DockingStyle.Bottom : Return DockStyle.Bottom
                Case DockingStyle.Fill : Return DockStyle.Fill
                Case Else : Return DockStyle.Right
            End Select
        End Function

        Private Sub EnsureTab()
            If Manager Is Nothing Then Return
            Dim strip = Manager.GetAutoHideStrip(SavedDock)
            If strip Is Nothing Then Return
            If _tab Is Nothing Then
                _tab = New Button() With {.Text = Text, .AutoSize = True, .TabStop = False, .FlatStyle = FlatStyle.Flat}
                AddHandler _tab.Click, Sub(s, e) SlideIn()
            End If
            If _tab.Parent IsNot strip Then strip.Controls.Add(_tab)
            _tab.Visible = True
            strip.Visible = True
        End Sub

        Private Sub SlideIn()
            Dim f = FindForm()
            If f Is Nothing OrElse Manager Is Nothing Then Return
            Dim strip = Manager.GetAutoHideStrip(SavedDock)
            Dim sz = If(OriginalSize.IsEmpty, Size, OriginalSize)
            Dim area = f.ClientRectangle
            Dock = DockStyle.None
            Select Case SavedDock
                Case DockingStyle.Left
                    Bounds = New Rectangle(If(strip IsNot Nothing, strip.Right, 0), area.Top, sz.Width, area.Height)
                Case DockingStyle.Top
                    Bounds = New Rectangle(area.Left, If(strip IsNot Nothing, strip.Bottom, 0), area.Width, sz.Height)
                Case DockingStyle.Bottom
                    Bounds = New Rectangle(area.Left, If(strip IsNot Nothing, strip.Top, area.Bottom) - sz.Height, area.Width, sz.Height)
                Case Else
                    Bounds = New Rectangle(If(strip IsNot Nothing, strip.Left, area.Right) - sz.Width, area.Top, sz.Width, area.Height)
            End Select
            Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or If(SavedDock = DockingStyle.Left, AnchorStyles.Left, AnchorStyles.Right)
            MyBase.Visible = True
            BringToFront()
            Focus()
        End Sub

        ''' <summary>
        ''' An auto-hidden panel slides back only when focus leaves it in this stub, whereas
        ''' DevExpress also hides it once the mouse moves away.
        ''' </summary>
        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            If _visibility = DockVisibility.AutoHide Then MyBase.Visible = False
        End Sub
    End Class

    Public Class DockPanelCollection
        Inherits System.Collections.ObjectModel.Collection(Of DockPanel)
        Private ReadOnly _owner As DockManager

        Friend Sub New(ByVal owner As DockManager)
            _owner = owner
        End Sub

        Public Sub AddRange(ByVal panels As DockPanel())
            For Each p In panels
                Add(p)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As DockPanel)
            MyBase.InsertItem(index, item)
            item.Manager = _owner
        End Sub
    End Class

    Public Class AutoHideContainerCollection
        Inherits System.Collections.ObjectModel.Collection(Of AutoHideContainer)
        Public Sub AddRange(ByVal containers As AutoHideContainer())
            For Each c In containers
                Add(c)
            Next
        End Sub
    End Class

    ''' <summary>Keeps a form's dock panels; their Visibility is put in force when the form loads.</summary>
    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize

        Private _form As ContainerControl
        Public ReadOnly Property HiddenPanels As DockPanelCollection
        Public ReadOnly Property RootPanels As DockPanelCollection
        Public ReadOnly Property AutoHideContainers As New AutoHideContainerCollection()
        ''' <summary>
        ''' Names added to TopZIndexControls are never read here, whereas in DevExpress the listed
        ''' controls are kept above the dock panels in the z-order.
        ''' </summary>
        Public ReadOnly Property TopZIndexControls As New List(Of String)
        Public Property MenuManager As Object
        Public Property DockingOptions As New DockPanelOptions()

        Public Sub New()
            HiddenPanels = New DockPanelCollection(Me)
            RootPanels = New DockPanelCollection(Me)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Form As ContainerControl
            Get
                Return _form
            End Get
            Set(value As ContainerControl)
                _form = value
            End Set
        End Property

        ''' <summary>Every dock panel of the form (in auto-hide strips, hidden or docked).</summary>
        Public ReadOnly Property Panels As DockPanel()
            Get
                Dim l As New List(Of DockPanel)
                For Each p In HiddenPanels.Concat(RootPanels)
                    If Not l.Contains(p) Then l.Add(p)
                Next
                If _form IsNot Nothing Then CollectPanels(_form, l)
                Return l.ToArray()
            End Get
        End Property

        Private Shared Sub CollectPanels(ByVal c As Control, ByVal l As List(Of DockPanel))
            For Each ch As Control In c.Controls
                If TypeOf ch Is DockPanel AndAlso Not l.Contains(DirectCast(ch, DockPanel)) Then l.Add(DirectCast(ch, DockPanel))
                If TypeOf ch Is AutoHideContainer Then CollectPanels(ch, l)
            Next
        End Sub

        Friend Function GetAutoHideStrip(ByVal side As DockingStyle) As AutoHideContainer
            Dim want = If(side = DockingStyle.Left, DockStyle.Left, If(side = DockingStyle.Top, DockStyle.Top, If(side = DockingStyle.Bottom, DockStyle.Bottom, DockStyle.Right)))
            For Each c In AutoHideContainers
                If c.Dock = want Then Return c
            Next
            Return If(AutoHideContainers.Count > 0, AutoHideContainers(0), Nothing)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each p In Panels
                p.Manager = Me
            Next
            If _form IsNot Nothing Then
                AddHandler _form.HandleCreated, Sub(s, e) ApplyAll()
                If _form.IsHandleCreated Then ApplyAll()
            End If
        End Sub

        Private Sub ApplyAll()
            For Each p In Panels
                p.Manager = Me
                p.ApplyVisibility()
            Next
        End Sub
    End Class

End Namespace
