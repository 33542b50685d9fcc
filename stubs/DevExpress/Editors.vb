' Stand-in for the vendor's DevExpress.XtraEditors controls that are not value editors (forms,
' labels, buttons, group and panel containers, split container, message and input boxes) built
' on System.Windows.Forms.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors

    Public Enum ImageLocation
        [Default] = 0
        TopCenter = 1
        TopLeft = 2
        TopRight = 3
        MiddleCenter = 4
        MiddleLeft = 5
        MiddleRight = 6
        BottomCenter = 7
        BottomLeft = 8
        BottomRight = 9
    End Enum

    Public Enum ImageAlignToText
        None = 0
        LeftTop = 1
        LeftCenter = 2
        LeftBottom = 3
        RightTop = 4
        RightCenter = 5
        RightBottom = 6
        TopLeft = 7
        TopCenter = 8
        TopRight = 9
        BottomLeft = 10
        BottomCenter = 11
        BottomRight = 12
    End Enum

    Public Enum LabelAutoSizeMode
        [Default] = 0
        None = 1
        Horizontal = 2
        Vertical = 3
    End Enum

    Public Enum SplitFixedPanel
        None = 0
        Panel1 = 1
        Panel2 = 2
    End Enum

    Public Enum SplitPanelVisibility
        Both = 0
        Panel1 = 1
        Panel2 = 2
    End Enum

    Public Enum FormBorderEffect
        [Default] = 0
        None = 1
        Shadow = 2
        Glow = 3
    End Enum

    Public Enum TileItemContentAlignment
        [Default] = 0
        TopLeft = 1
        TopCenter = 2
        TopRight = 3
        MiddleLeft = 4
        MiddleCenter = 5
        MiddleRight = 6
        BottomLeft = 7
        BottomCenter = 8
        BottomRight = 9
        Manual = 10
    End Enum

    Public Enum TileItemImageScaleMode
        [Default] = 0
        NoScale = 1
        Stretch = 2
        StretchHorizontal = 3
        StretchVertical = 4
        ZoomInside = 5
        ZoomOutside = 6
        Squeeze = 7
    End Enum

    Public Enum TileItemBorderVisibility
        [Auto] = 0
        Always = 1
        Never = 2
    End Enum

    Public Class TileItemAppearances
        Public ReadOnly Property Normal As New AppearanceObject()
        Public ReadOnly Property Hovered As New AppearanceObject()
        Public ReadOnly Property Pressed As New AppearanceObject()
        Public ReadOnly Property Selected As New AppearanceObject()
        Public ReadOnly Property Focused As New AppearanceObject()

        Public Sub Reset()
            Normal.Reset() : Hovered.Reset() : Pressed.Reset() : Selected.Reset() : Focused.Reset()
        End Sub
    End Class

    ''' <summary>Image settings of a button.</summary>
    Public Class SimpleButtonImageOptions
        Private _image As Image, _location As ImageLocation, _align As ImageAlignToText
        Public Property AllowGlyphSkinning As DefaultBoolean
        Public Property ImageToTextIndent As Integer
        Public Property SvgImage As Object
        Public Property SvgImageSize As Size
        Public Property ImageList As Object
        Public Property ImageIndex As Integer = -1
        Public Event Changed As EventHandler

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Location As ImageLocation
            Get
                Return _location
            End Get
            Set(value As ImageLocation)
                _location = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ImageToTextAlignment As ImageAlignToText
            Get
                Return _align
            End Get
            Set(value As ImageAlignToText)
                _align = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class SimpleButton
        Inherits Button

        Private _toolTip As String = ""
        Private Shared _toolTips As ToolTip
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property AppearanceHovered As New AppearanceObject()
        Public ReadOnly Property AppearancePressed As New AppearanceObject()
        Public ReadOnly Property ImageOptions As New SimpleButtonImageOptions()
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()
        Public Property ButtonStyle As BorderStyles
        ''' <summary>
        ''' AllowFocus is stored but the button stays focusable in this stub, whereas in DevExpress
        ''' False keeps the button from taking focus when clicked.
        ''' </summary>
        Public Property AllowFocus As Boolean = True
        Public Property AutoWidthInLayoutControl As Boolean
        Public Property PaintStyle As Integer
        Public Property StyleController As Object

        Public Sub New()
            UseVisualStyleBackColor = True
            AddHandler Appearance.Changed, Sub(s, e) ApplyAppearance()
            AddHandler ImageOptions.Changed, Sub(s, e) ApplyImage()
        End Sub

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = If(value, "")
                If _toolTips Is Nothing Then _toolTips = New ToolTip()
                _toolTips.SetToolTip(Me, _toolTip)
            End Set
        End Property

        Private Sub ApplyAppearance()
            Appearance.ApplyTo(Me, True)
            If Appearance.Options.UseBackColor AndAlso Not Appearance.BackColor.IsEmpty Then UseVisualStyleBackColor = False
            If Appearance.TextOptions.HAlignment <> HorzAlignment.Default OrElse Appearance.TextOptions.VAlignment <> VertAlignment.Default Then
                TextAlign = Appearance.TextOptions.ToContentAlignment(ContentAlignment.MiddleCenter)
            End If
        End Sub

        Private Sub ApplyImage()
            Image = ImageOptions.Image
            Select Case ImageOptions.Location
                Case ImageLocation.TopCenter : ImageAlign = ContentAlignment.TopCenter : TextImageRelation = TextImageRelation.ImageAboveText
                Case ImageLocation.TopLeft : ImageAlign = ContentAlignment.TopLeft
                Case ImageLocation.TopRight : ImageAlign = ContentAlignment.TopRight
                Case ImageLocation.MiddleLeft : ImageAlign = ContentAlignment.MiddleLeft : TextImageRelation = TextImageRelation.ImageBeforeText
                Case ImageLocation.MiddleRight : ImageAlign = ContentAlignment.MiddleRight : TextImageRelation = TextImageRelation.TextBeforeImage
                Case ImageLocation.BottomCenter : ImageAlign = ContentAlignment.BottomCenter : TextImageRelation = TextImageRelation.TextAboveImage
                Case Else : ImageAlign = ContentAlignment.MiddleCenter
            End Select
            Select Case ImageOptions.ImageToTextAlignment
                Case ImageAlignToText.TopCenter, ImageAlignToText.TopLeft, ImageAlignToText.TopRight : TextImageRelation = TextImageRelation.ImageAboveText
                Case ImageAlignToText.RightCenter, ImageAlignToText.RightTop, ImageAlignToText.RightBottom : TextImageRelation = TextImageRelation.TextBeforeImage
                Case ImageAlignToText.LeftCenter, ImageAlignToText.LeftTop, ImageAlignToText.LeftBottom : TextImageRelation = TextImageRelation.ImageBeforeText
                Case ImageAlignToText.BottomCenter, ImageAlignToText.BottomLeft, ImageAlignToText.BottomRight : TextImageRelation = TextImageRelation.TextAboveImage
            End Select
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label

        Private _autoSizeMode As LabelAutoSizeMode, _toolTip As String = "", _border As BorderStyles
        Private Shared _toolTips As ToolTip
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property AppearanceHovered As New AppearanceObject()
        Public ReadOnly Property AppearancePressed As New AppearanceObject()
        ''' <summary>
        ''' LineVisible and AllowHtmlString are never applied here: HTML tags show as written and no
        ''' line is drawn, whereas DevExpress renders the tags as formatting when AllowHtmlString is
        ''' True and draws a line beside the text when LineVisible is set.
        ''' </summary>
        Public Property LineVisible As Boolean
        Public Property StyleController As Object
        Public Property AllowHtmlString As Boolean

        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, Sub(s, e) ApplyAppearance()
        End Sub

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return _border
            End Get
            Set(value As BorderStyles)
                _border = value
                MyBase.BorderStyle = If(value = BorderStyles.Default OrElse value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = If(value, "")
                If _toolTips Is Nothing Then _toolTips = New ToolTip()
                _toolTips.SetToolTip(Me, _toolTip)
            End Set
        End Property

        Public Shadows Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _autoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                _autoSizeMode = value
                AutoSize = value = LabelAutoSizeMode.Default OrElse value = LabelAutoSizeMode.Horizontal
                FitHeight()
            End Set
        End Property

        Private Sub ApplyAppearance()
            Appearance.ApplyTo(Me)
            TextAlign = Appearance.TextOptions.ToContentAlignment(ContentAlignment.TopLeft)
            FitHeight()
        End Sub

        ''' <summary>Vertical auto-size: the width stays, the height follows the wrapped text.</summary>
        Private Sub FitHeight()
            If _autoSizeMode <> LabelAutoSizeMode.Vertical OrElse Width <= 0 Then Return
            Dim sz = TextRenderer.MeasureText(Text, Font, New Size(Width - Padding.Horizontal, Integer.MaxValue), TextFormatFlags.WordBreak)
            Height = sz.Height + Padding.Vertical
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            FitHeight()
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            If _autoSizeMode = LabelAutoSizeMode.Vertical Then
                Dim sz = TextRenderer.MeasureText(Text, Font, New Size(Width - Padding.Horizontal, Integer.MaxValue), TextFormatFlags.WordBreak)
                If Height <> sz.Height + Padding.Vertical Then FitHeight()
            End If
        End Sub
    End Class

    Public Class HyperlinkLabelControl
        Inherits LabelControl

        ''' <summary>
        ''' LinkAppearance is never applied: the link look is a fixed blue underlined font with a
        ''' hand cursor. No HyperlinkClick event is raised, as DevExpress does when the link is
        ''' clicked.
        ''' </summary>
        Public ReadOnly Property LinkAppearance As New AppearanceObject()

        Public Sub New()
            ForeColor = Color.Blue
            Font = New Font(Font, FontStyle.Underline)
            Cursor = Cursors.Hand
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Private _border As BorderStyles
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()

        Public Sub New()
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return _border
            End Get
            Set(value As BorderStyles)
                _border = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Group box whose caption can carry custom header buttons (CustomButtonClick).</summary>
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Private ReadOnly _headerButtons As New List(Of Button)
        Public ReadOnly Property AppearanceCaption As New AppearanceObject()
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()
        Public ReadOnly Property CustomHeaderButtons As New ButtonsPanelControl.BaseButtonCollection()
        ''' <summary>
        ''' ShowCaption and CaptionLocation are stored only, so the caption always sits at the top,
        ''' whereas in DevExpress False hides the caption and CaptionLocation moves it to another
        ''' side.
        ''' </summary>
        Public Property ShowCaption As Boolean = True
        Public Property CaptionLocation As Locations
        Public Property GroupStyle As Integer
        Public Event CustomButtonClick As XtraBars.Docking2010.BaseButtonEventHandler
        ''' <summary>
        ''' CustomButtonChecked and CustomButtonUnchecked are never raised, and header buttons with
        ''' the CheckButton style do not toggle, whereas in DevExpress such buttons switch Checked
        ''' and raise these events.
        ''' </summary>
        Public Event CustomButtonChecked As XtraBars.Docking2010.BaseButtonEventHandler
        Public Event CustomButtonUnchecked As XtraBars.Docking2010.BaseButtonEventHandler

        Public Sub New()
            AddHandler AppearanceCaption.Changed, Sub(s, e) Invalidate()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
            AddHandler CustomHeaderButtons.CollectionChanged, Sub(s, e) RebuildHeaderButtons()
        End Sub

        Private Sub RebuildHeaderButtons()
            For Each b In _headerButtons
                Controls.Remove(b)
                b.Dispose()
            Next
            _headerButtons.Clear()
            Dim x = Width - 4
            For i = CustomHeaderButtons.Count - 1 To 0 Step -1
                Dim hb = CustomHeaderButtons(i)
                If Not hb.Properties.Visible Then Continue For
                ' Properties.ToolTip and Properties.Checked are not carried onto the header button
                ' here, unlike DevExpress, which shows the tooltip and draws checked buttons
                ' pressed.
                Dim btn As New Button() With {.Text = hb.Properties.Caption, .Image = hb.Properties.ImageOptions.Image, .Tag = hb,
                    .AutoSize = True, .Height = 20, .TabStop = False, .Enabled = hb.Properties.Enabled,
                    .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .FlatStyle = FlatStyle.Flat}
                btn.Width = btn.PreferredSize.Width
                x -= btn.Width
                btn.Location = New Point(x, 0)
                x -= 2
                AddHandler btn.Click, Sub(s, e)
                                          Dim args As New XtraBars.Docking2010.BaseButtonEventArgs(DirectCast(DirectCast(s, Button).Tag, ButtonPanel.IBaseButton))
                                          RaiseEvent CustomButtonClick(Me, args)
                                      End Sub
                _headerButtons.Add(btn)
                Controls.Add(btn)
                btn.BringToFront()
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If AppearanceCaption.HasFont AndAlso MyBase.Font IsNot AppearanceCaption.GetFont(Font) Then
                ' caption drawn with the caption font; children keep the group's own font
                Dim f = AppearanceCaption.GetFont(Font)
                Dim sz = TextRenderer.MeasureText(Text, f)
                ControlPaint.DrawBorder(e.Graphics, New Rectangle(0, sz.Height \ 2, Width, Height - sz.Height \ 2), SystemColors.ControlDark, ButtonBorderStyle.Solid)
                e.Graphics.FillRectangle(New SolidBrush(BackColor), 6, 0, sz.Width, sz.Height)
                TextRenderer.DrawText(e.Graphics, Text, f, New Point(6, 0), If(AppearanceCaption.Options.UseForeColor, AppearanceCaption.ForeColor, ForeColor))
                Return
            End If
            MyBase.OnPaint(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>One side of a SplitContainerControl (fills the split container's panel).</summary>
    Public Class SplitGroupPanel
        Inherits Panel

        Private ReadOnly _owner As SplitContainerControl, _first As Boolean
        Public Property ShowCaption As Boolean

        Friend Sub New(ByVal owner As SplitContainerControl, ByVal first As Boolean)
            _owner = owner : _first = first
            Dock = DockStyle.Fill
        End Sub

        ''' <summary>Smallest width (or height) the splitter leaves this side.</summary>
        Public Property MinSize As Integer
            Get
                Return If(_first, _owner.Panel1MinSize, _owner.Panel2MinSize)
            End Get
            Set(value As Integer)
                Try
                    If _first Then _owner.Panel1MinSize = value Else _owner.Panel2MinSize = value
                Catch ex As ArgumentOutOfRangeException
                End Try
            End Set
        End Property
    End Class

    ''' <summary>Split container: Horizontal (default) puts the panels side by side.</summary>
    Public Class SplitContainerControl
        Inherits SplitContainer

        Private _horizontal As Boolean = True, _visibility As SplitPanelVisibility
        Private ReadOnly _panel1 As SplitGroupPanel, _panel2 As SplitGroupPanel

        Public Sub New()
            _panel1 = New SplitGroupPanel(Me, True)
            _panel2 = New SplitGroupPanel(Me, False)
            MyBase.Panel1.Controls.Add(_panel1)
            MyBase.Panel2.Controls.Add(_panel2)
        End Sub

        Public Shadows ReadOnly Property Panel1 As SplitGroupPanel
            Get
                Return _panel1
            End Get
        End Property

        Public Shadows ReadOnly Property Panel2 As SplitGroupPanel
            Get
                Return _panel2
            End Get
        End Property
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()
        Public Property ShowCaption As Boolean

        Public Property Horizontal As Boolean
            Get
                Return _horizontal
            End Get
            Set(value As Boolean)
                _horizontal = value
                Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
            End Set
        End Property

        Public Property SplitterPosition As Integer
            Get
                Return SplitterDistance
            End Get
            Set(value As Integer)
                If value > 0 Then
                    Try
                        SplitterDistance = value
                    Catch ex As InvalidOperationException
                    End Try
                End If
            End Set
        End Property

        Public Property PanelVisibility As SplitPanelVisibility
            Get
                Return _visibility
            End Get
            Set(value As SplitPanelVisibility)
                _visibility = value
                Panel1Collapsed = value = SplitPanelVisibility.Panel2
                Panel2Collapsed = value = SplitPanelVisibility.Panel1
            End Set
        End Property

        Public Shadows Property FixedPanel As SplitFixedPanel
            Get
                Return CType(MyBase.FixedPanel, SplitFixedPanel)
            End Get
            Set(value As SplitFixedPanel)
                MyBase.FixedPanel = CType(value, System.Windows.Forms.FixedPanel)
            End Set
        End Property
    End Class

    Public Class XtraForm
        Inherits Form

        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()
        ''' <summary>
        ''' FormBorderEffect and the glow colors are stored only, whereas in DevExpress Shadow and
        ''' Glow draw an effect around the form's border.
        ''' </summary>
        Public Property FormBorderEffect As FormBorderEffect
        Public Property ActiveGlowColor As Color
        Public Property InactiveGlowColor As Color
        ''' <summary>
        ''' IconOptions is never copied to the form's Icon here, whereas in DevExpress setting
        ''' IconOptions.Icon changes the form's icon.
        ''' </summary>
        Public Property IconOptions As New ImageOptions()

        Public Property BackgroundImageStore As Image
            Get
                Return BackgroundImage
            End Get
            Set(value As Image)
                BackgroundImage = value
            End Set
        End Property

        Public Property BackgroundImageLayoutStore As ImageLayout
            Get
                Return BackgroundImageLayout
            End Get
            Set(value As ImageLayout)
                BackgroundImageLayout = value
            End Set
        End Property

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub
    End Class

    Public Class XtraUserControl
        Inherits UserControl

        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub
    End Class

    ''' <summary>Message box (shown with the WinForms one).</summary>
    Public NotInheritable Class XtraMessageBox
        Private Sub New()
        End Sub

        Public Shared Function Show(ByVal text As String) As DialogResult
            Return MessageBox.Show(text)
        End Function

        Public Shared Function Show(ByVal text As String, ByVal caption As String) As DialogResult
            Return MessageBox.Show(text, caption)
        End Function

        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(text, caption, buttons)
        End Function

        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function

        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon, defaultButton)
        End Function

        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String) As DialogResult
            Return MessageBox.Show(owner, text)
        End Function

        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String, ByVal caption As String) As DialogResult
            Return MessageBox.Show(owner, text, caption)
        End Function

        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons)
        End Function

        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon)
        End Function

        ''' <summary>
        ''' The lookAndFeel argument is ignored and the plain WinForms box is shown, whereas
        ''' DevExpress draws the message box with that skin.
        ''' </summary>
        Public Shared Function Show(ByVal lookAndFeel As LookAndFeel.UserLookAndFeel, ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

    Public Class XtraInputBoxArgs
        Public Property Caption As String = ""
        Public Property Prompt As String = ""
        Public Property DefaultResponse As Object
        Public Property DefaultButtonIndex As Integer
        Public Property Editor As BaseEdit
        Public Property Owner As IWin32Window
        ''' <summary>
        ''' Show never reads LookAndFeel, so the dialog is a plain WinForms form rather than one
        ''' drawn with the given skin as in DevExpress.
        ''' </summary>
        Public Property LookAndFeel As LookAndFeel.UserLookAndFeel
        Public Property Showing As EventHandler
    End Class

    ''' <summary>A small dialog asking for one value; Nothing when cancelled.</summary>
    Public NotInheritable Class XtraInputBox
        Private Sub New()
        End Sub

        Public Shared Function Show(ByVal prompt As String, ByVal title As String, ByVal defaultResponse As String) As String
            Dim r = Show(New XtraInputBoxArgs() With {.Prompt = prompt, .Caption = title, .DefaultResponse = defaultResponse})
            If r Is Nothing Then Return Nothing
            Return Convert.ToString(r)
        End Function

        Public Shared Function Show(ByVal owner As IWin32Window, ByVal prompt As String, ByVal title As String, ByVal defaultResponse As String) As String
            Dim r = Show(New XtraInputBoxArgs() With {.Owner = owner, .Prompt = prompt, .Caption = title, .DefaultResponse = defaultResponse})
            If r Is Nothing Then Return Nothing
            Return Convert.ToString(r)
        End Function

        Public Shared Function Show(ByVal args As XtraInputBoxArgs) As Object
            Dim editor As BaseEdit = If(args.Editor, New TextEdit())
            Dim oldParent = editor.Parent, oldBounds = editor.Bounds, oldDock = editor.Dock, oldAnchor = editor.Anchor
            Using f As New Form() With {.Text = args.Caption, .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False,
                                         .MaximizeBox = False, .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterParent,
                                         .ClientSize = New Size(380, 120)}
                Dim lbl As New Label() With {.Text = args.Prompt, .Location = New Point(12, 10), .Size = New Size(356, 20)}
                Dim ok As New Button() With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(212, 84), .Size = New Size(75, 25)}
                Dim cancel As New Button() With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(293, 84), .Size = New Size(75, 25)}
                editor.Dock = DockStyle.None
                editor.Anchor = AnchorStyles.Left Or AnchorStyles.Top
                editor.Location = New Point(12, 36)
                editor.Width = 356
                f.Controls.AddRange(New Control() {lbl, editor, ok, cancel})
                f.AcceptButton = ok : f.CancelButton = cancel
                If args.DefaultResponse IsNot Nothing Then editor.EditValue = args.DefaultResponse
                Dim buttons = {ok, cancel}
                AddHandler f.Shown, Sub(s, e)
                                        editor.Focus()
                                        If TypeOf editor Is TextEdit Then DirectCast(editor, TextEdit).SelectAll()
                                    End Sub
                If args.DefaultButtonIndex = 1 Then cancel.Select()
                Dim result = If(args.Owner IsNot Nothing, f.ShowDialog(args.Owner), f.ShowDialog())
                Dim value As Object = Nothing
                If result = DialogResult.OK Then
                    If TypeOf editor Is TextEdit AndAlso Not TypeOf editor Is LookUpEditBase Then
                        value = If(DirectCast(editor, TextEdit).EditValue, "")
                    Else
                        value = editor.EditValue
                    End If
                End If
                f.Controls.Remove(editor)
                If oldParent IsNot Nothing Then
                    editor.Bounds = oldBounds : editor.Dock = oldDock : editor.Anchor = oldAnchor
                    oldParent.Controls.Add(editor)
                End If
                Return value
            End Using
        End Function
    End Class

    ''' <summary>Combo box of this library (kept distinct from the WinForms one).</summary>
    Public Class ComboBox
        Inherits System.Windows.Forms.ComboBox
    End Class

End Namespace

Namespace DevExpress.XtraEditors.TableLayout

    Public Class TableDefinitionBase
        Public Property Length As New TableDefinitionLength()
        Public Property PaddingTop As Integer
        Public Property PaddingBottom As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property AutoHeight As Boolean
        Public Property Visible As Boolean = True
    End Class

    Public Class TableDefinitionLength
        Public Property Value As Double
        Public Property Type As TableDefinitionLengthType
    End Class

    Public Enum TableDefinitionLengthType
        [Default] = 0
        Pixel = 1
        Star = 2
    End Enum

    Public Class TableColumnDefinition
        Inherits TableDefinitionBase
    End Class

    Public Class TableRowDefinition
        Inherits TableDefinitionBase
    End Class

    Public Class TableSpan
        Public Property RowIndex As Integer
        Public Property ColumnIndex As Integer
        Public Property RowSpan As Integer = 1
        Public Property ColumnSpan As Integer = 1
    End Class

End Namespace

Namespace DevExpress.XtraEditors.ButtonPanel
    Public Interface IBaseButton
        ReadOnly Property Properties As ButtonsPanelControl.BaseButtonProperties
    End Interface
End Namespace

Namespace DevExpress.XtraEditors.ButtonsPanelControl

    Public Class ButtonImageOptions
        Inherits ImageOptions
    End Class

    Public Class BaseButtonProperties
        Public Property Caption As String = ""
        Public Property Checked As Boolean
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property ToolTip As String = ""
        Public Property Tag As Object
        Public Property Style As XtraBars.Docking2010.ButtonStyle
        Public Property ImageOptions As ImageOptions = New ImageOptions()
    End Class

    ''' <summary>A button in a group's caption.</summary>
    Public Class GroupBoxButton
        Implements ButtonPanel.IBaseButton

        Public ReadOnly Property Properties As New BaseButtonProperties() Implements ButtonPanel.IBaseButton.Properties

        Public Sub New()
        End Sub

        Public Sub New(ByVal caption As String, ByVal useCaption As Boolean, ByVal imageOptions As ButtonImageOptions,
                       ByVal style As XtraBars.Docking2010.ButtonStyle, ByVal toolTip As String, ByVal groupIndex As Integer,
                       ByVal enabled As Boolean, ByVal superTip As Object, ByVal visible As Boolean, ByVal checked As Boolean,
                       ByVal useImage As Boolean, ByVal tag As Object, ByVal visibleIndex As Integer)
            ' groupIndex, superTip and visibleIndex are ignored by this stub, whereas in
            ' DevExpress visibleIndex sets the button's order and superTip gives it a rich
            ' tooltip.
            Properties.Caption = If(useCaption, caption, "")
            Properties.Style = style : Properties.ToolTip = toolTip : Properties.Enabled = enabled
            Properties.Visible = visible : Properties.Checked = checked : Properties.Tag = tag
            If imageOptions IsNot Nothing AndAlso useImage Then Properties.ImageOptions = imageOptions
        End Sub

        Public Property Caption As String
            Get
                Return Properties.Caption
            End Get
            Set(value As String)
                Properties.Caption = value
            End Set
        End Property
    End Class

    Public Class BaseButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of ButtonPanel.IBaseButton)
        Public Event CollectionChanged As EventHandler

        Public Sub AddRange(ByVal buttons As ButtonPanel.IBaseButton())
            For Each b In buttons
                Items.Add(b)
            Next
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As ButtonPanel.IBaseButton)
            MyBase.InsertItem(index, item)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
