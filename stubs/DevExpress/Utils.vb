' Stand-in for the vendor's DevExpress.Utils namespace (appearance, alignment and
' formatting helpers, context buttons, menus, behaviours) built on System.Windows.Forms.
Imports System.Drawing.Drawing2D

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum HorzAlignment
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Enum VertAlignment
        [Default] = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    Public Enum WordWrap
        [Default] = 0
        Wrap = 1
        NoWrap = 2
    End Enum

    Public Enum FormatType
        None = 0
        Numeric = 1
        DateTime = 2
        Custom = 3
    End Enum

    Public Enum AnchorAlignment
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Enum Locations
        [Default] = 0
        Top = 1
        Bottom = 2
        Left = 3
        Right = 4
    End Enum

    Public Enum ToolTipAnchor
        [Default] = 0
        [Object] = 1
        Cursor = 2
    End Enum

    Public Enum ContextItemPanel
        Center = 0
        Top = 1
        Bottom = 2
        Left = 3
        Right = 4
    End Enum

    Public Enum ContextItemPosition
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Enum ContextItemVisibility
        [Auto] = 0
        Visible = 1
        Hidden = 2
    End Enum

    ''' <summary>Which of an appearance's settings are in force.</summary>
    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseImage As Boolean
    End Class

    Public Class TextOptions
        Private _h As HorzAlignment, _v As VertAlignment, _wrap As WordWrap
        Public Event Changed As EventHandler

        Public Property HAlignment As HorzAlignment
            Get
                Return _h
            End Get
            Set(value As HorzAlignment)
                _h = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property VAlignment As VertAlignment
            Get
                Return _v
            End Get
            Set(value As VertAlignment)
                _v = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property WordWrap As WordWrap
            Get
                Return _wrap
            End Get
            Set(value As WordWrap)
                _wrap = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The ContentAlignment the two alignments stand for.</summary>
        Public Function ToContentAlignment(ByVal fallback As ContentAlignment) As ContentAlignment
            Dim h = HAlignment, v = VAlignment
            If h = HorzAlignment.Default AndAlso v = VertAlignment.Default Then Return fallback
            Dim col As Integer = If(h = HorzAlignment.Center, 1, If(h = HorzAlignment.Far, 2, 0))
            Dim row As Integer = If(v = VertAlignment.Top, 0, If(v = VertAlignment.Bottom, 2, 1))
            Return CType(1 << (row * 4 + col), ContentAlignment)
        End Function
    End Class

    ''' <summary>Font and colours of a part of a control. Setting a value turns on its Use option
    ''' (as the designer writes both) and raises Changed so the owner can apply it.</summary>
    Public Class AppearanceObject
        Private _font As Font, _fore As Color = Color.Empty, _back As Color = Color.Empty
        Private _back2 As Color = Color.Empty, _border As Color = Color.Empty
        Private _fontStyleDelta As FontStyle = FontStyle.Regular
        Public ReadOnly Property Options As New AppearanceOptions()
        Public ReadOnly Property TextOptions As New TextOptions()
        Public Property GradientMode As LinearGradientMode
        Public Event Changed As EventHandler

        Public Sub New()
            AddHandler TextOptions.Changed, Sub(s, e) OnChanged()
        End Sub

        Public Property Font As Font
            Get
                If _font Is Nothing Then Return Control.DefaultFont
                Return _font
            End Get
            Set(value As Font)
                _font = value : Options.UseFont = value IsNot Nothing : OnChanged()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value : Options.UseForeColor = Not value.IsEmpty : OnChanged()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value : Options.UseBackColor = Not value.IsEmpty : OnChanged()
            End Set
        End Property

        Public Property BackColor2 As Color
            Get
                Return _back2
            End Get
            Set(value As Color)
                _back2 = value : OnChanged()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return _border
            End Get
            Set(value As Color)
                _border = value : Options.UseBorderColor = Not value.IsEmpty : OnChanged()
            End Set
        End Property

        Public Property FontStyleDelta As FontStyle
            Get
                Return _fontStyleDelta
            End Get
            Set(value As FontStyle)
                _fontStyleDelta = value : OnChanged()
            End Set
        End Property

        ''' <summary>True when the font was set or a style delta asks for a changed one.</summary>
        Public ReadOnly Property HasFont As Boolean
            Get
                Return (_font IsNot Nothing AndAlso Options.UseFont) OrElse _fontStyleDelta <> FontStyle.Regular
            End Get
        End Property

        ''' <summary>The font to show, starting from the owner's own font.</summary>
        Public Function GetFont(ByVal baseFont As Font) As Font
            Dim f As Font = If(_font IsNot Nothing AndAlso Options.UseFont, _font, baseFont)
            If _fontStyleDelta <> FontStyle.Regular AndAlso f IsNot Nothing Then f = New Font(f, f.Style Or _fontStyleDelta)
            Return f
        End Function

        ''' <summary>
        ''' Reset leaves TextOptions.WordWrap, GradientMode and Options.UseImage as they are, unlike
        ''' the library's Reset, which returns all of the appearance's settings to their defaults.
        ''' </summary>
        Public Sub Reset()
            _font = Nothing : _fore = Color.Empty : _back = Color.Empty : _back2 = Color.Empty : _border = Color.Empty
            _fontStyleDelta = FontStyle.Regular
            Options.UseFont = False : Options.UseForeColor = False : Options.UseBackColor = False
            Options.UseBorderColor = False : Options.UseTextOptions = False
            TextOptions.HAlignment = HorzAlignment.Default : TextOptions.VAlignment = VertAlignment.Default
            OnChanged()
        End Sub

        Public Sub Assign(ByVal source As AppearanceObject)
            If source Is Nothing Then Return
            _font = source._font : _fore = source._fore : _back = source._back : _back2 = source._back2
            _border = source._border : _fontStyleDelta = source._fontStyleDelta : GradientMode = source.GradientMode
            Options.UseFont = source.Options.UseFont : Options.UseForeColor = source.Options.UseForeColor
            Options.UseBackColor = source.Options.UseBackColor : Options.UseBorderColor = source.Options.UseBorderColor
            Options.UseTextOptions = source.Options.UseTextOptions
            TextOptions.HAlignment = source.TextOptions.HAlignment : TextOptions.VAlignment = source.TextOptions.VAlignment
            TextOptions.WordWrap = source.TextOptions.WordWrap
            OnChanged()
        End Sub

        ''' <summary>Puts the settings in force on a WinForms control; with reset, the ones not
        ''' set go back to the control's defaults.</summary>
        Public Sub ApplyTo(ByVal c As Control, Optional ByVal reset As Boolean = False)
            If c Is Nothing Then Return
            If HasFont Then
                c.Font = GetFont(If(c.Parent IsNot Nothing, c.Parent.Font, Control.DefaultFont))
            ElseIf reset Then
                c.ResetFont()
            End If
            If Options.UseForeColor AndAlso Not _fore.IsEmpty Then
                c.ForeColor = _fore
            ElseIf reset Then
                c.ResetForeColor()
            End If
            If Options.UseBackColor AndAlso Not _back.IsEmpty Then
                c.BackColor = _back
            ElseIf reset Then
                c.ResetBackColor()
                If TypeOf c Is ButtonBase Then DirectCast(c, ButtonBase).UseVisualStyleBackColor = True
            End If
        End Sub

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    ''' <summary>Display/edit format of a value (FormatType + .NET format string).</summary>
    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""

        Public Function GetDisplayText(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If FormatType = FormatType.None OrElse String.IsNullOrEmpty(FormatString) Then Return Convert.ToString(value)
            Try
                Return String.Format("{0:" & FormatString & "}", value)
            Catch ex As FormatException
                Return Convert.ToString(value)
            End Try
        End Function
    End Class

    Public Class KeyShortcut
        Public ReadOnly Property Key As Keys
        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
    End Class

    Public Class ImageOptions
        Public Property Image As Image
        Public Property SvgImage As Object
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class ContextItemAlignmentOptions
        Public Property Panel As ContextItemPanel
        Public Property Position As ContextItemPosition
    End Class

    Public Class ContextItem
        Public Property Name As String
        Public Property Id As Guid
        Public Property ToolTip As String
        Public Property Visibility As ContextItemVisibility
        Public Property Tag As Object
        Public ReadOnly Property AlignmentOptions As New ContextItemAlignmentOptions()
        Public ReadOnly Property ImageOptions As New ImageOptions()
    End Class

    Public Class ContextButton
        Inherits ContextItem
        Public Property Caption As String
    End Class

    Public Class ContextItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of ContextItem)
    End Class

    Public Class ContextItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As ContextItem
        Public ReadOnly Property DataItem As Object
        Public Sub New(ByVal item As ContextItem, Optional ByVal dataItem As Object = Nothing)
            Me.Item = item : Me.DataItem = dataItem
        End Sub
    End Class

    ''' <summary>
    ''' This stub only holds the target control, and nothing is captured, saved or loaded. The
    ''' library's WorkspaceManager instead captures the layout of the target's controls as
    ''' workspaces and restores them.
    ''' </summary>
    Public Class WorkspaceManager
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Property TargetControl As Control
    End Class

End Namespace

Namespace DevExpress.Utils.Behaviors
    Public Class BehaviorManager
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        ''' <summary>
        ''' Both init calls are empty, and this stub holds no behaviours, so nothing is ever
        ''' attached to a control. The library's BehaviorManager instead attaches the behaviours it
        ''' holds to their controls.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils.Animation
    Public Enum Transitions
        Dissolve = 0
        Fade = 1
        Shape = 2
        Clock = 3
        SlideFade = 4
        Cover = 5
        Comb = 6
        Push = 7
        Slide = 8
    End Enum

    Public Enum WaitingAnimatorType
        [Default] = 0
        Ring = 1
        Line = 2
        Bar = 3
    End Enum
End Namespace

Namespace DevExpress.Utils.Win
    ''' <summary>An editor whose drop-down is open exposes it here.</summary>
    Public Interface IPopupControl
        ReadOnly Property PopupWindow As Control
    End Interface
End Namespace

Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle
        Flat = 0
        UltraFlat = 1
        Style3D = 2
        Office2003 = 3
        Skin = 4
    End Enum

    Public Class UserLookAndFeel
        Public Property SkinName As String = ""
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property UseWindowsXPTheme As Boolean
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel()
        ''' <summary>
        ''' This stub only stores the name, and nothing is redrawn. In the library, the controls
        ''' that use this look and feel change to the named skin.
        ''' </summary>
        Public Sub SetSkinStyle(ByVal skinName As String)
            Me.SkinName = skinName
        End Sub
    End Class

    Public Class DefaultLookAndFeel
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return UserLookAndFeel.Default
            End Get
        End Property
    End Class
End Namespace
