' Stand-in for the vendor's DevExpress.XtraEditors editor base classes (BaseEdit, TextEdit,
' MemoEdit, ButtonEdit, PopupBaseEdit) built on System.Windows.Forms: a control hosting a
' TextBox and the editor's buttons, with EditValue kept in step with the text.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Enum PopupWidthMode
        [Default] = 0
        ContentWidth = 1
        UseEditorWidth = 2
    End Enum

    Public Enum PagerOrientation
        Horizontal = 0
        Vertical = 1
    End Enum

    ''' <summary>Base of the editors: holds the Properties item and the EditValue.</summary>
    <DefaultEvent("EditValueChanged")>
    Public Class BaseEdit
        Inherits Control

        Private ReadOnly _item As RepositoryItem
        Private _editValue As Object, _oldEditValue As Object
        Private _toolTip As String = ""
        Private Shared _toolTips As ToolTip
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Property MenuManager As Object
        ''' <summary>
        ''' StyleController is only stored in this stub and never read. In DevExpress, assigning a
        ''' style controller applies that controller's appearance and look-and-feel settings to the
        ''' editor.
        ''' </summary>
        Public Property StyleController As Object
        Public Property IsModified As Boolean
        ''' <summary>
        ''' BorderStyle is only stored here and nothing reads it, so the inner TextBox always keeps
        ''' the FixedSingle border it gets in the TextEdit constructor. DevExpress redraws the
        ''' editor frame to match the chosen border style.
        ''' </summary>
        Public Property BorderStyle As BorderStyles
        Public Property EnterMoveNextControl As Boolean
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel()

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ByVal item As RepositoryItem)
            ' The editors draw their own background, so a transparent appearance is allowed.
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            _item = If(item, CreateRepositoryItem())
            If item Is Nothing Then _item.OwnerEdit = Me
            AddHandler _item.PropertiesChanged, Sub(s, e) If Not IsDisposed Then OnPropertiesChanged()
        End Sub

        Protected Overridable Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItem()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItem
            Get
                Return _item
            End Get
        End Property

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                SetEditValue(value, True)
            End Set
        End Property

        Public ReadOnly Property OldEditValue As Object
            Get
                Return _oldEditValue
            End Get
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

        ''' <summary>Turns a value given from outside into the value the editor keeps.</summary>
        Protected Overridable Function ConvertEditValue(ByVal value As Object) As Object
            Return value
        End Function

        ''' <summary>Sets the value raising EditValueChanging (may cancel or change it) and
        ''' EditValueChanged; the text is rewritten when refresh is True.</summary>
        Protected Function SetEditValue(ByVal value As Object, ByVal refresh As Boolean) As Boolean
            value = ConvertEditValue(value)
            If SameEditValue(_editValue, value) Then
                If refresh Then UpdateDisplay()
                Return True
            End If
            Dim e As New ChangingEventArgs(_editValue, value)
            RaiseEvent EditValueChanging(Me, e)
            _item.RaiseEditValueChanging(Me, e)
            If e.Cancel Then
                UpdateDisplay()
                Return False
            End If
            _oldEditValue = _editValue
            _editValue = e.NewValue
            IsModified = True
            If refresh OrElse e.NewValue IsNot value Then UpdateDisplay()
            OnEditValueChanged()
            Return True
        End Function

        Private Shared Function SameEditValue(ByVal a As Object, ByVal b As Object) As Boolean
            If a Is Nothing OrElse b Is Nothing Then Return a Is b
            Return a.GetType() Is b.GetType() AndAlso a.Equals(b)
        End Function

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            _item.RaiseEditValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Rewrites what the editor shows from the EditValue.</summary>
        Protected Overridable Sub UpdateDisplay()
            Invalidate()
        End Sub

        ''' <summary>Puts the Properties in force after they changed.</summary>
        Protected Overridable Sub OnPropertiesChanged()
            _item.Appearance.ApplyTo(Me)
            UpdateDisplay()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            OnPropertiesChanged()
        End Sub

        ''' <summary>Text shown for the current value.</summary>
        Public Overridable Function GetDisplayText() As String
            Return _item.GetDisplayText(_editValue)
        End Function

        Public Overridable Function CalcBestSize() As Size
            Dim sz = TextRenderer.MeasureText(GetDisplayText(), Font)
            Return New Size(sz.Width + 8, Math.Max(Height, sz.Height + 6))
        End Function

        Public Overridable Sub Reset()
            EditValue = Nothing
        End Sub

        Public Overridable Sub SelectAll()
        End Sub
    End Class

    ''' <summary>Text editor: a TextBox inside, EditValue follows the typed text (through the mask).</summary>
    Public Class TextEdit
        Inherits BaseEdit

        Protected ReadOnly MaskBox As TextBox
        Private _lock As Integer, _nullShown As Boolean, _backSet As Boolean, _foreSet As Boolean

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ByVal item As RepositoryItem)
            MyBase.New(item)
            SetStyle(ControlStyles.Selectable, False)
            MaskBox = New TextBox() With {.Dock = DockStyle.Fill, .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle}
            Controls.Add(MaskBox)
            AddHandler MaskBox.TextChanged, AddressOf MaskBox_TextChanged
            AddHandler MaskBox.KeyDown, AddressOf MaskBox_KeyDown
            AddHandler MaskBox.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler MaskBox.KeyPress, AddressOf MaskBox_KeyPress
            AddHandler MaskBox.Click, Sub(s, e) OnClick(e)
            AddHandler MaskBox.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler MaskBox.MouseClick, Sub(s, e) OnMouseClick(Translate(e))
            AddHandler MaskBox.MouseDoubleClick, Sub(s, e) OnMouseDoubleClick(Translate(e))
            AddHandler MaskBox.MouseDown, Sub(s, e) OnMouseDown(Translate(e))
            AddHandler MaskBox.MouseUp, Sub(s, e) OnMouseUp(Translate(e))
            AddHandler MaskBox.MouseMove, Sub(s, e) OnMouseMove(Translate(e))
            AddHandler MaskBox.GotFocus, AddressOf MaskBox_GotFocus
            AddHandler MaskBox.LostFocus, AddressOf MaskBox_LostFocus
            Size = New Size(100, MaskBox.PreferredHeight)
            EditValue = Nothing
            ApplyTextProperties()
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTextEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTextEdit)
            End Get
        End Property

        Private Function Translate(ByVal e As MouseEventArgs) As MouseEventArgs
            Return New MouseEventArgs(e.Button, e.Clicks, e.X + MaskBox.Left, e.Y + MaskBox.Top, e.Delta)
        End Function

        ' ---- text <-> value ----

        Public Overrides Property Text As String
            Get
                If MaskBox Is Nothing OrElse _nullShown Then Return ""
                Return MaskBox.Text
            End Get
            Set(value As String)
                If MaskBox Is Nothing Then Return
                SetEditValue(ValueFromText(If(value, "")), True)
            End Set
        End Property

        ''' <summary>The value typed text stands for.</summary>
        Protected Overridable Function ValueFromText(ByVal text As String) As Object
            Dim p = TryCast(MyBase.Properties, RepositoryItemTextEdit)
            ' In this stub only a Numeric mask turns typed text into a parsed value. Every other
            ' mask type leaves EditValue as the raw string. In DevExpress, other mask types can
            ' also give a typed value, for example a DateTime mask gives a date.
            If p IsNot Nothing AndAlso p.Mask.MaskType = MaskType.Numeric Then Return p.Mask.ParseValue(text)
            Return text
        End Function

        ''' <summary>Text shown while the editor has the focus.</summary>
        Protected Overridable Function GetEditText() As String
            Dim v = EditValue
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Dim p = TryCast(MyBase.Properties, RepositoryItemTextEdit)
            If p IsNot Nothing AndAlso p.Mask.MaskType = MaskType.Numeric Then Return p.Mask.FormatValue(v, True)
            If TypeOf v Is Date Then Return GetDisplayText()
            Return Convert.ToString(v)
        End Function

        ''' <summary>Whether typing into the box changes the value at once.</summary>
        Protected Overridable ReadOnly Property TypingSetsValue As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Sub UpdateDisplay()
            If MaskBox Is Nothing Then Return
            Dim v = EditValue
            Dim isNull = v Is Nothing OrElse IsDBNull(v)
            Dim focused = MaskBox.Focused
            Dim t As String
            If isNull AndAlso Not focused AndAlso MyBase.Properties.NullText <> "" Then
                t = MyBase.Properties.NullText : _nullShown = True
            Else
                _nullShown = False
                t = If(focused, GetEditText(), GetDisplayText())
                If isNull Then t = ""
            End If
            MaskBox.ForeColor = If(_nullShown, SystemColors.GrayText, If(_foreSet, ForeColor, SystemColors.WindowText))
            If MaskBox.Text <> t Then
                _lock += 1
                Try
                    MaskBox.Text = t
                Finally
                    _lock -= 1
                End Try
            End If
        End Sub

        ''' <summary>Puts the text typed so far into the value (editors that wait for Enter or
        ''' leaving call it then).</summary>
        Protected Sub CommitText()
            If _nullShown Then Return
            If Not SetEditValue(ValueFromText(MaskBox.Text), False) Then UpdateDisplay()
        End Sub

        Private Sub MaskBox_TextChanged(sender As Object, e As EventArgs)
            OnTextChanged(e)
            If _lock > 0 OrElse _nullShown OrElse Not TypingSetsValue Then Return
            If Not SetEditValue(ValueFromText(MaskBox.Text), False) Then UpdateDisplay()
        End Sub

        Private Sub MaskBox_KeyDown(sender As Object, e As KeyEventArgs)
            OnKeyDown(e)
            If Not e.Handled Then MyBase.Properties.RaiseKeyDown(Me, e)
            If Not e.Handled Then OnMaskBoxKeyDown(e)
        End Sub

        Protected Overridable Sub OnMaskBoxKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Enter AndAlso Not TypingSetsValue Then CommitText()
            If e.KeyCode = Keys.Enter AndAlso EnterMoveNextControl Then
                Dim f = FindForm()
                If f IsNot Nothing Then f.SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

        Private Sub MaskBox_KeyPress(sender As Object, e As KeyPressEventArgs)
            OnKeyPress(e)
            If Not e.Handled Then MyBase.Properties.RaiseKeyPress(Me, e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            Dim p = TryCast(MyBase.Properties, RepositoryItemTextEdit)
            If p Is Nothing OrElse p.Mask.MaskType = MaskType.None Then Return
            Dim t = MaskBox.Text
            Dim s = MaskBox.SelectionStart, l = MaskBox.SelectionLength
            If s > t.Length Then s = t.Length
            Dim proposed = t.Substring(0, s) & e.KeyChar & t.Substring(Math.Min(t.Length, s + l))
            If p.Mask.MaskType = MaskType.Numeric AndAlso (e.KeyChar = "."c OrElse e.KeyChar = ","c) Then
                Dim sep = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
                If e.KeyChar.ToString() <> sep AndAlso sep.Length = 1 Then
                    e.Handled = True
                    If p.Mask.Accepts(t.Substring(0, s) & sep & t.Substring(Math.Min(t.Length, s + l))) Then MaskBox.SelectedText = sep
                    Return
                End If
            End If
            If Not p.Mask.Accepts(proposed) Then e.Handled = True
        End Sub

        Private Sub MaskBox_GotFocus(sender As Object, e As EventArgs)
            UpdateDisplay()
            OnGotFocus(e)
        End Sub

        Private Sub MaskBox_LostFocus(sender As Object, e As EventArgs)
            If Not TypingSetsValue Then CommitText()
            UpdateDisplay()
            OnLostFocus(e)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            If MaskBox IsNot Nothing AndAlso Not MaskBox.Focused AndAlso MaskBox.Visible AndAlso MaskBox.CanFocus Then
                MaskBox.Focus()
                Return
            End If
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            MyBase.OnEnter(e)
            MyBase.Properties.RaiseEnter(Me, e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            MyBase.Properties.RaiseLeave(Me, e)
        End Sub

        Public Shadows Function Focus() As Boolean
            If MaskBox.Visible AndAlso MaskBox.CanFocus Then Return MaskBox.Focus()
            Return MyBase.Focus()
        End Function

        Public Shadows ReadOnly Property Focused As Boolean
            Get
                Return MyBase.Focused OrElse MaskBox.Focused
            End Get
        End Property

        Public Overrides Sub SelectAll()
            MaskBox.SelectAll()
        End Sub

        Public Property SelectionStart As Integer
            Get
                Return MaskBox.SelectionStart
            End Get
            Set(value As Integer)
                MaskBox.SelectionStart = value
            End Set
        End Property

        Public Property SelectionLength As Integer
            Get
                Return MaskBox.SelectionLength
            End Get
            Set(value As Integer)
                MaskBox.SelectionLength = value
            End Set
        End Property

        Public Property SelectedText As String
            Get
                Return MaskBox.SelectedText
            End Get
            Set(value As String)
                MaskBox.SelectedText = value
            End Set
        End Property

        Public Overloads Sub [Select](ByVal start As Integer, ByVal length As Integer)
            MaskBox.Select(start, length)
        End Sub

        Public Sub DeselectAll()
            MaskBox.DeselectAll()
        End Sub

        ' ---- colours and properties ----

        Public Overrides Property BackColor As Color
            Get
                If MaskBox Is Nothing Then Return MyBase.BackColor
                Return MaskBox.BackColor
            End Get
            Set(value As Color)
                If MaskBox Is Nothing Then MyBase.BackColor = value : Return
                _backSet = Not value.IsEmpty
                MaskBox.BackColor = If(value.IsEmpty, SystemColors.Window, value)
            End Set
        End Property

        Public Overrides Sub ResetBackColor()
            If MaskBox Is Nothing Then Return
            _backSet = False
            MaskBox.BackColor = If(MyBase.Properties.Appearance.Options.UseBackColor, MyBase.Properties.Appearance.BackColor, SystemColors.Window)
        End Sub

        Public Overrides Property ForeColor As Color
            Get
                Return MyBase.ForeColor
            End Get
            Set(value As Color)
                MyBase.ForeColor = value
                _foreSet = Not value.IsEmpty
                UpdateDisplay()
            End Set
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            ApplyTextProperties()
            MyBase.OnPropertiesChanged()
        End Sub

        Protected Overridable Sub ApplyTextProperties()
            If MaskBox Is Nothing Then Return
            Dim p = TryCast(MyBase.Properties, RepositoryItemTextEdit)
            If p IsNot Nothing Then
                ' A MaxLength of zero or less falls back to the TextBox limit of 32767 characters
                ' here. In DevExpress, a MaxLength of zero means the text length has no limit.
                MaskBox.MaxLength = If(p.MaxLength > 0, p.MaxLength, 32767)
                MaskBox.CharacterCasing = p.CharacterCasing
                If p.PasswordChar <> ChrW(0) Then MaskBox.PasswordChar = p.PasswordChar
                MaskBox.UseSystemPasswordChar = p.UseSystemPasswordChar
            End If
            MaskBox.ReadOnly = MyBase.Properties.ReadOnly OrElse Not TextEditable
            Dim a = MyBase.Properties.Appearance
            If a.Options.UseBackColor AndAlso Not _backSet Then MaskBox.BackColor = a.BackColor
            If a.Options.UseTextOptions OrElse a.TextOptions.HAlignment <> HorzAlignment.Default Then
                MaskBox.TextAlign = If(a.TextOptions.HAlignment = HorzAlignment.Center, HorizontalAlignment.Center,
                                       If(a.TextOptions.HAlignment = HorzAlignment.Far, HorizontalAlignment.Right, HorizontalAlignment.Left))
            End If
        End Sub

        ''' <summary>Whether the user may type into the text box.</summary>
        Protected Overridable ReadOnly Property TextEditable As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            If MaskBox IsNot Nothing AndAlso Not (TypeOf Me Is MemoEdit) Then Height = Math.Max(Height, MaskBox.PreferredHeight)
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ByVal item As RepositoryItem)
            MyBase.New(item)
            MaskBox.Multiline = True
            MaskBox.AcceptsReturn = True
            MaskBox.ScrollBars = ScrollBars.Vertical
            MaskBox.WordWrap = True
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemMemoEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property

        Protected Overrides Sub ApplyTextProperties()
            MyBase.ApplyTextProperties()
            Dim p = TryCast(MyBase.Properties, RepositoryItemMemoEdit)
            If p Is Nothing OrElse MaskBox Is Nothing Then Return
            MaskBox.ScrollBars = p.ScrollBars
            MaskBox.WordWrap = p.WordWrap
            MaskBox.AcceptsTab = p.AcceptsTab
            MaskBox.AcceptsReturn = p.AcceptsReturn
        End Sub
    End Class

    ''' <summary>Text editor with buttons at its right; a button click raises ButtonClick with the
    ''' editor as sender (on the editor and on its Properties).</summary>
    Public Class ButtonEdit
        Inherits TextEdit

        Private ReadOnly _buttonControls As New List(Of Button)
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ByVal item As RepositoryItem)
            MyBase.New(item)
            RebuildButtons()
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemButtonEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            RebuildButtons()
            MyBase.OnPropertiesChanged()
        End Sub

        Protected Overrides ReadOnly Property TextEditable As Boolean
            Get
                Dim p = TryCast(MyBase.Properties, RepositoryItemButtonEdit)
                Return p Is Nothing OrElse p.TextEditStyle = TextEditStyles.Standard
            End Get
        End Property

        ''' <summary>Glyph drawn on a button of a kind.</summary>
        Protected Overridable Function ButtonGlyph(ByVal b As EditorButton) As String
            If b.Caption <> "" Then Return b.Caption
            Select Case b.Kind
                Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down : Return "▼"
                Case ButtonPredefines.Clear, ButtonPredefines.Delete, ButtonPredefines.Close : Return "✕"
                Case ButtonPredefines.Search : Return "🔍"
                Case ButtonPredefines.Redo : Return "↻"
                Case ButtonPredefines.Undo : Return "↺"
                Case ButtonPredefines.Plus, ButtonPredefines.SpinUp : Return "+"
                Case ButtonPredefines.Minus, ButtonPredefines.SpinDown : Return "-"
                Case ButtonPredefines.OK : Return "✓"
                Case ButtonPredefines.Up : Return "▲"
                Case ButtonPredefines.Left, ButtonPredefines.SpinLeft : Return "◄"
                Case ButtonPredefines.Right, ButtonPredefines.SpinRight : Return "►"
                Case Else : Return "…"
            End Select
        End Function

        Private Sub RebuildButtons()
            If MaskBox Is Nothing Then Return
            Dim p = TryCast(MyBase.Properties, RepositoryItemButtonEdit)
            If p Is Nothing Then Return
            SuspendLayout()
            For Each b In _buttonControls
                Controls.Remove(b)
                b.Dispose()
            Next
            _buttonControls.Clear()
            Dim hide = p.TextEditStyle = TextEditStyles.HideTextEditor
            MaskBox.Visible = Not hide
            For i = p.Buttons.Count - 1 To 0 Step -1
                Dim eb = p.Buttons(i)
                If Not eb.Visible Then Continue For
                ' Each editor button is a plain WinForms Button labelled with the text from
                ' ButtonGlyph, or showing the image from its ImageOptions. DevExpress paints the
                ' predefined button kinds itself, using the glyphs of the current skin.
                Dim btn As New Button() With {.Text = ButtonGlyph(eb), .TabStop = False, .Enabled = eb.Enabled AndAlso Enabled,
                    .Width = If(eb.Width > 0, eb.Width, 20), .Dock = If(eb.IsLeft, DockStyle.Left, DockStyle.Right),
                    .Image = eb.ImageOptions.Image, .Tag = eb, .FlatStyle = FlatStyle.Standard, .Padding = Padding.Empty}
                If hide AndAlso _buttonControls.Count = 0 Then btn.Dock = DockStyle.Fill
                AddHandler btn.Click, Sub(s, e) OnEditorButtonClick(DirectCast(DirectCast(s, Button).Tag, EditorButton))
                _buttonControls.Add(btn)
                Controls.Add(btn)
            Next
            ResumeLayout()
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            RebuildButtons()
        End Sub

        Protected Overridable Sub OnEditorButtonClick(ByVal button As EditorButton)
            PerformClick(button)
        End Sub

        ''' <summary>Raises ButtonClick for a button, with this editor as sender.</summary>
        Public Sub PerformClick(ByVal button As EditorButton)
            If Not Enabled Then Return
            Dim e As New ButtonPressedEventArgs(button)
            RaiseEvent ButtonPressed(Me, e)
            RaiseEvent ButtonClick(Me, e)
            Properties.RaiseButtonClick(Me, e)
        End Sub
    End Class

    ''' <summary>Editor with a drop-down window (opened by the action button, F4 or Alt+Down).</summary>
    Public Class PopupBaseEdit
        Inherits ButtonEdit
        Implements Utils.Win.IPopupControl

        Private _popupForm As Form, _popupContent As Control, _closedAt As Date
        Public Event Popup As EventHandler
        Public Event QueryPopUp As CancelEventHandler
        Public Event QueryCloseUp As CancelEventHandler
        Public Event CloseUp As EventHandler(Of CloseUpEventArgs)
        Public Event Closed As EventHandler

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ByVal item As RepositoryItem)
            MyBase.New(item)
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemPopupBase()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemPopupBase
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemPopupBase)
            End Get
        End Property

        Public ReadOnly Property IsPopupOpen As Boolean
            Get
                Return _popupForm IsNot Nothing AndAlso _popupForm.Visible
            End Get
        End Property

        ''' <summary>The control shown in the open drop-down.</summary>
        Public ReadOnly Property PopupWindow As Control Implements Utils.Win.IPopupControl.PopupWindow
            Get
                Return _popupContent
            End Get
        End Property

        Protected Overrides Sub OnEditorButtonClick(ByVal button As EditorButton)
            If button.Index = Properties.ActionButtonIndex Then
                If IsPopupOpen Then
                    CancelPopup()
                ElseIf (Date.Now - _closedAt).TotalMilliseconds > 300 Then
                    ShowPopup()
                End If
            Else
                MyBase.OnEditorButtonClick(button)
            End If
        End Sub

        Protected Overrides Sub OnMaskBoxKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down) Then
                e.Handled = True
                If IsPopupOpen Then CancelPopup() Else ShowPopup()
                Return
            End If
            MyBase.OnMaskBoxKeyDown(e)
        End Sub

        ''' <summary>Builds the control the drop-down shows.</summary>
        Protected Overridable Function CreatePopupControl() As Control
            Return New Panel()
        End Function

        ''' <summary>Called after the drop-down is shown.</summary>
        Protected Overridable Sub OnPopupShown(ByVal content As Control)
            content.Focus()
        End Sub

        Public Overridable Sub ShowPopup()
            If IsPopupOpen OrElse Not Enabled OrElse Properties.ReadOnly Then Return
            Dim q As New CancelEventArgs()
            RaiseEvent QueryPopUp(Me, q)
            Properties.RaiseQueryPopUp(Me, q)
            If q.Cancel Then Return
            _popupContent = CreatePopupControl()
            _popupContent.Dock = DockStyle.Fill
            Dim size = _popupContent.Size
            Dim minSize = Properties.PopupFormMinSize
            size = New Size(Math.Max(Math.Max(size.Width, Width), minSize.Width), Math.Max(size.Height, minSize.Height))
            _popupForm = New Form() With {.FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False,
                .StartPosition = FormStartPosition.Manual, .KeyPreview = True, .ClientSize = size}
            _popupForm.Controls.Add(_popupContent)
            Dim scr = Screen.FromControl(Me).WorkingArea
            Dim pt = PointToScreen(New Point(0, Height))
            If pt.Y + size.Height > scr.Bottom Then pt.Y = PointToScreen(Point.Empty).Y - size.Height
            If pt.X + size.Width > scr.Right Then pt.X = Math.Max(scr.Left, scr.Right - size.Width)
            _popupForm.Location = pt
            Dim f = _popupForm
            AddHandler f.Deactivate, Sub(s, e) If f Is _popupForm Then CancelPopup()
            AddHandler f.KeyDown, Sub(s, e)
                                      If e.KeyCode = Keys.Escape Then e.Handled = True : CancelPopup()
                                  End Sub
            _popupForm.Show(FindForm())
            RaiseEvent Popup(Me, EventArgs.Empty)
            Properties.RaisePopup(Me, EventArgs.Empty)
            If _popupContent IsNot Nothing Then OnPopupShown(_popupContent)
        End Sub

        ''' <summary>Closes the drop-down keeping the value chosen in it.</summary>
        Public Sub ClosePopup()
            If IsPopupOpen Then ClosePopupCore(GetPopupValue(), True)
        End Sub

        ''' <summary>Closes the drop-down without changing the value.</summary>
        Public Sub CancelPopup()
            If IsPopupOpen Then ClosePopupCore(EditValue, False)
        End Sub

        ''' <summary>The value the open drop-down currently offers.</summary>
        Protected Overridable Function GetPopupValue() As Object
            Return EditValue
        End Function

        ''' <summary>Closes the drop-down; accepting puts its value into EditValue.</summary>
        Protected Sub ClosePopupCore(ByVal value As Object, ByVal accept As Boolean)
            If _popupForm Is Nothing Then Return
            Dim f = _popupForm
            _popupForm = Nothing
            _closedAt = Date.Now
            f.Hide()
            Dim e As New CloseUpEventArgs(value) With {.AcceptValue = accept}
            RaiseEvent CloseUp(Me, e)
            Properties.RaiseCloseUp(Me, e)
            If e.AcceptValue Then SetEditValue(e.Value, True)
            _popupContent = Nothing
            f.Dispose()
            If MaskBox.Visible AndAlso MaskBox.CanFocus Then MaskBox.Focus()
            RaiseEvent Closed(Me, EventArgs.Empty)
            Properties.RaiseClosed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _popupForm IsNot Nothing Then _popupForm.Dispose() : _popupForm = Nothing
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
