' Stand-in for the vendor's DevExpress.XtraEditors value editors (CalcEdit, DateEdit, TimeEdit,
' CheckEdit, PictureEdit, RadioGroup, ProgressBarControl) built on System.Windows.Forms.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>Numeric editor whose drop-down is a calculator keypad.</summary>
    Public Class CalcEdit
        Inherits PopupBaseEdit

        ' Keypad order (the Controls order of the drop-down): callers hide or disable keys by
        ' position, keeping the digits, back, clear, the decimal key and "=".
        Private Shared ReadOnly Keys_ As String() = {"←", "C", "MC", "MR", "MS", "M+", "7", "8", "9", "4", "5", "6", "1", "√",
            "2", "3", "0", "±", "/", "*", "-", "+", "%", "1/x", "CE", ",", "="}
        Private _entry As String = "", _acc As Decimal?, _op As String = "", _memory As Decimal

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ByVal item As RepositoryItem)
            MyBase.New(item)
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemCalcEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemCalcEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCalcEdit)
            End Get
        End Property

        Public Property Value As Decimal
            Get
                If EditValue Is Nothing OrElse IsDBNull(EditValue) Then Return 0D
                Return Convert.ToDecimal(EditValue)
            End Get
            Set(value As Decimal)
                EditValue = value
            End Set
        End Property

        Protected Overrides Function ValueFromText(ByVal text As String) As Object
            Return Properties.Mask.ParseValue(text)
        End Function

        Protected Overrides Function CreatePopupControl() As Control
            Dim pad As New Panel() With {.Size = New Size(5 * 44 + 4, 6 * 34 + 4)}
            Dim sep = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            Dim v = EditValue
            _entry = If(v Is Nothing OrElse IsDBNull(v), "", Convert.ToDecimal(v).ToString(Globalization.CultureInfo.CurrentCulture))
            _acc = Nothing : _op = ""
            For i = 0 To Keys_.Length - 1
                Dim k = If(Keys_(i) = ",", sep, Keys_(i))
                Dim b As New SimpleButton() With {.Text = k, .TabStop = False, .Size = New Size(42, 32),
                    .Location = New Point(2 + (i Mod 5) * 44, 2 + (i \ 5) * 34)}
                If Properties.AppearanceDropDown.HasFont Then b.Font = Properties.AppearanceDropDown.GetFont(Font)
                AddHandler b.Click, Sub(s, e) PressKey(DirectCast(s, Control).Text)
                pad.Controls.Add(b)
            Next
            AddHandler pad.KeyPress, Sub(s, e) PressKey(e.KeyChar.ToString())
            Return pad
        End Function

        Private Function EntryValue() As Decimal
            Dim d As Decimal
            Decimal.TryParse(_entry, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, d)
            Return d
        End Function

        Private Sub ShowEntry()
            MaskBox.Text = If(_entry = "", "0", _entry)
        End Sub

        Private Sub PressKey(ByVal k As String)
            Dim sep = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            Select Case k
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    _entry = If(_entry = "0", k, _entry & k)
                Case sep, ".", ","
                    If Not _entry.Contains(sep) Then _entry = If(_entry = "", "0", _entry) & sep
                Case "←", ChrW(8).ToString()
                    If _entry.Length > 0 Then _entry = _entry.Substring(0, _entry.Length - 1)
                Case "C"
                    _entry = "" : _acc = Nothing : _op = ""
                Case "CE"
                    _entry = ""
                Case "±"
                    _entry = (-EntryValue()).ToString(Globalization.CultureInfo.CurrentCulture)
                Case "√"
                    _entry = CDec(Math.Sqrt(Math.Abs(CDbl(EntryValue())))).ToString(Globalization.CultureInfo.CurrentCulture)
                Case "1/x"
                    If EntryValue() <> 0 Then _entry = (1D / EntryValue()).ToString(Globalization.CultureInfo.CurrentCulture)
                Case "%"
                    If _acc.HasValue Then _entry = (_acc.Value * EntryValue() / 100D).ToString(Globalization.CultureInfo.CurrentCulture)
                Case "MC" : _memory = 0
                Case "MR" : _entry = _memory.ToString(Globalization.CultureInfo.CurrentCulture)
                Case "MS" : _memory = EntryValue()
                Case "M+" : _memory += EntryValue()
                Case "+", "-", "*", "/"
                    Calculate()
                    _acc = EntryValue() : _op = k : _entry = ""
                    Return
                Case "=", ChrW(13).ToString()
                    Calculate()
                    ClosePopup()
                    Return
                Case Else
                    Return
            End Select
            ShowEntry()
        End Sub

        Private Sub Calculate()
            If Not _acc.HasValue OrElse _op = "" Then Return
            Dim a = _acc.Value, b = EntryValue(), r = b
            Select Case _op
                Case "+" : r = a + b
                Case "-" : r = a - b
                Case "*" : r = a * b
                Case "/" : r = If(b = 0, 0D, a / b)
            End Select
            _entry = r.ToString(Globalization.CultureInfo.CurrentCulture) : _acc = Nothing : _op = ""
            ShowEntry()
        End Sub

        Protected Overrides Function GetPopupValue() As Object
            If _entry = "" Then Return EditValue
            Return EntryValue()
        End Function
    End Class

    ''' <summary>Date editor: EditValue is a Date or Nothing; the drop-down is a month calendar.</summary>
    Public Class DateEdit
        Inherits PopupBaseEdit

        Private _calendar As MonthCalendar

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ByVal item As RepositoryItem)
            MyBase.New(item)
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemDateEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemDateEdit)
            End Get
        End Property

        Public Property DateTime As Date
            Get
                If EditValue Is Nothing OrElse IsDBNull(EditValue) Then Return Date.MinValue
                Return CDate(EditValue)
            End Get
            Set(value As Date)
                EditValue = value
            End Set
        End Property

        Protected Overrides Function ConvertEditValue(ByVal value As Object) As Object
            If TypeOf value Is String Then
                If CStr(value).Trim() = "" Then Return Nothing
                Dim d As Date
                If Date.TryParse(CStr(value), d) Then Return d
                Return Nothing
            End If
            If TypeOf value Is DateTimeOffset Then Return DirectCast(value, DateTimeOffset).DateTime
            Return value
        End Function

        Protected Overrides ReadOnly Property TypingSetsValue As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides Function ValueFromText(ByVal text As String) As Object
            If text.Trim() = "" Then Return Nothing
            Dim d As Date
            If Date.TryParse(text, d) Then Return d
            Return EditValue
        End Function

        Public Overrides Function GetDisplayText() As String
            If TypeOf EditValue Is Date Then
                Dim f = Properties.DisplayFormat.FormatString
                Return CDate(EditValue).ToString(If(String.IsNullOrEmpty(f), "d", f))
            End If
            Return MyBase.GetDisplayText()
        End Function

        Protected Overrides Function CreatePopupControl() As Control
            _calendar = New MonthCalendar() With {.MaxSelectionCount = 1}
            If Properties.MinValue > Date.MinValue Then _calendar.MinDate = Properties.MinValue
            If Properties.MaxValue > Date.MinValue Then _calendar.MaxDate = Properties.MaxValue
            If TypeOf EditValue Is Date Then
                Dim d = CDate(EditValue)
                If d >= _calendar.MinDate AndAlso d <= _calendar.MaxDate Then _calendar.SetDate(d)
            End If
            AddHandler _calendar.DateSelected, Sub(s, e) ClosePopup()
            AddHandler _calendar.KeyDown, Sub(s, e)
                                              If e.KeyCode = Keys.Enter Then ClosePopup()
                                          End Sub
            Dim host As New Panel() With {.Size = _calendar.Size}
            host.Controls.Add(_calendar)
            Return host
        End Function

        Protected Overrides Function GetPopupValue() As Object
            If _calendar Is Nothing Then Return EditValue
            Dim d = _calendar.SelectionStart.Date
            If TypeOf EditValue Is Date Then d = d.Add(CDate(EditValue).TimeOfDay)
            Return d
        End Function
    End Class

    ''' <summary>Time editor: EditValue is a Date whose time of day is typed.</summary>
    Public Class TimeEdit
        Inherits ButtonEdit

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ByVal item As RepositoryItem)
            MyBase.New(item)
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTimeEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemTimeEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTimeEdit)
            End Get
        End Property

        Protected Overrides ReadOnly Property TypingSetsValue As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides Function ValueFromText(ByVal text As String) As Object
            If text.Trim() = "" Then Return Nothing
            Dim d As Date
            If Date.TryParse(text, d) Then Return d
            Return EditValue
        End Function
    End Class

    ''' <summary>Check box editor: Checked and EditValue (ValueChecked/ValueUnchecked) kept in step;
    ''' the caption is Properties.Caption (also Text).</summary>
    <DefaultEvent("CheckedChanged")>
    Public Class CheckEdit
        Inherits BaseEdit

        Private ReadOnly _box As CheckBox
        Private _lock As Integer
        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ByVal item As RepositoryItem)
            MyBase.New(item)
            _box = New CheckBox() With {.Dock = DockStyle.Fill, .Text = Properties.Caption, .AutoSize = False}
            Controls.Add(_box)
            AddHandler _box.CheckedChanged, AddressOf Box_CheckedChanged
            AddHandler _box.Click, Sub(s, e) OnClick(e)
            AddHandler _box.MouseClick, Sub(s, e) OnMouseClick(e)
            AddHandler _box.MouseUp, Sub(s, e) OnMouseUp(e)
            AddHandler _box.MouseDown, Sub(s, e) OnMouseDown(e)
            AddHandler _box.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler _box.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler _box.GotFocus, Sub(s, e) OnGotFocus(e)
            SetStyle(ControlStyles.Selectable, False)
            Size = New Size(75, 19)
            SetEditValue(False, False)
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemCheckEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckEdit)
            End Get
        End Property

        Public Property Checked As Boolean
            Get
                Return _box.Checked
            End Get
            Set(value As Boolean)
                EditValue = If(value, Properties.ValueChecked, Properties.ValueUnchecked)
            End Set
        End Property

        Public Property CheckState As CheckState
            Get
                Return _box.CheckState
            End Get
            Set(value As CheckState)
                ' Indeterminate is treated as checked here, so this stub never keeps a grayed
                ' state. The DevExpress CheckEdit can hold CheckState.Indeterminate when
                ' Properties.AllowGrayed is on.
                Checked = value <> CheckState.Unchecked
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return Properties.Caption
            End Get
            Set(value As String)
                Properties.Caption = value
            End Set
        End Property

        Protected Overrides Sub UpdateDisplay()
            If _box Is Nothing Then Return
            _lock += 1
            Try
                _box.Checked = Properties.IsChecked(EditValue)
            Finally
                _lock -= 1
            End Try
        End Sub

        Protected Overrides Sub OnPropertiesChanged()
            If _box Is Nothing Then Return
            _box.Text = Properties.Caption
            _box.AutoCheck = Not Properties.ReadOnly
            If Properties.GlyphAlignment = HorzAlignment.Far Then
                _box.CheckAlign = ContentAlignment.MiddleRight
                _box.TextAlign = ContentAlignment.MiddleLeft
            Else
                _box.CheckAlign = ContentAlignment.MiddleLeft
            End If
            If Properties.AutoWidth Then Width = _box.PreferredSize.Width
            MyBase.OnPropertiesChanged()
        End Sub

        Private Sub Box_CheckedChanged(sender As Object, e As EventArgs)
            If _lock > 0 Then Return
            If Not SetEditValue(If(_box.Checked, Properties.ValueChecked, Properties.ValueUnchecked), False) Then UpdateDisplay()
        End Sub

        Private _lastChecked As Boolean

        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            If _box Is Nothing Then Return
            Dim now = Properties.IsChecked(EditValue)
            If now <> _lastChecked Then
                _lastChecked = now
                RaiseEvent CheckedChanged(Me, EventArgs.Empty)
                RaiseEvent CheckStateChanged(Me, EventArgs.Empty)
                Properties.RaiseCheckedChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            If _box IsNot Nothing AndAlso Not _box.Focused Then _box.Focus() : Return
            MyBase.OnGotFocus(e)
        End Sub
    End Class

    ''' <summary>Picture editor: EditValue is the Image (byte arrays are read as images).</summary>
    Public Class PictureEdit
        Inherits BaseEdit

        Private _image As Image, _buttonRects As New List(Of KeyValuePair(Of Rectangle, ContextItem))

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ByVal item As RepositoryItem)
            MyBase.New(item)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = SystemColors.Window
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemPictureEdit()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemPictureEdit)
            End Get
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                EditValue = value
            End Set
        End Property

        Protected Overrides Function ConvertEditValue(ByVal value As Object) As Object
            If TypeOf value Is Byte() Then
                Dim bytes = DirectCast(value, Byte())
                If bytes.Length = 0 Then Return Nothing
                Try
                    Using ms As New IO.MemoryStream(bytes)
                        Return New Bitmap(Image.FromStream(ms))
                    End Using
                Catch ex As ArgumentException
                    Return Nothing
                End Try
            End If
            If IsDBNull(value) Then Return Nothing
            Return value
        End Function

        Protected Overrides Sub UpdateDisplay()
            _image = TryCast(EditValue, Image)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPropertiesChanged()
            ' No menu is built in this stub, so right-click shows only
            ' Properties.ContextMenuStrip. The DevExpress PictureEdit shows its own menu when none
            ' is given, with commands such as Cut, Copy, Paste, Load and Save.
            If Properties.ContextMenuStrip IsNot Nothing Then ContextMenuStrip = Properties.ContextMenuStrip
            MyBase.OnPropertiesChanged()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r = ClientRectangle
            If _image IsNot Nothing AndAlso r.Width > 0 AndAlso r.Height > 0 Then
                Select Case Properties.SizeMode
                    Case PictureSizeMode.Clip
                        e.Graphics.DrawImage(_image, New Rectangle(0, 0, _image.Width, _image.Height))
                    Case PictureSizeMode.Stretch
                        e.Graphics.DrawImage(_image, r)
                    Case Else
                        Dim scale = Math.Min(r.Width / _image.Width, r.Height / _image.Height)
                        If Properties.SizeMode = PictureSizeMode.Squeeze Then scale = Math.Min(1.0, scale)
                        Dim w = CInt(_image.Width * scale), h = CInt(_image.Height * scale)
                        e.Graphics.DrawImage(_image, New Rectangle((r.Width - w) \ 2, (r.Height - h) \ 2, w, h))
                End Select
            ElseIf _image Is Nothing AndAlso Properties.NullText <> "" Then
                TextRenderer.DrawText(e.Graphics, Properties.NullText, Font, r, SystemColors.GrayText,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
            End If
            ' context buttons along the top edge, right to left
            _buttonRects.Clear()
            Dim x = r.Right - 2
            For Each it In Properties.ContextButtons
                If it.Visibility = ContextItemVisibility.Hidden Then Continue For
                Dim img = it.ImageOptions.Image
                Dim cap = If(TryCast(it, ContextButton)?.Caption, If(it.ToolTip, it.Name))
                Dim w = If(img IsNot Nothing, img.Width + 6, TextRenderer.MeasureText(cap, Font).Width + 8)
                Dim h = If(img IsNot Nothing, img.Height + 6, Font.Height + 6)
                Dim br As New Rectangle(x - w, 2, w, h)
                x -= w + 2
                e.Graphics.FillRectangle(SystemBrushes.Control, br)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, br)
                If img IsNot Nothing Then
                    e.Graphics.DrawImage(img, br.X + 3, br.Y + 3, img.Width, img.Height)
                Else
                    TextRenderer.DrawText(e.Graphics, cap, Font, br, ForeColor)
                End If
                _buttonRects.Add(New KeyValuePair(Of Rectangle, ContextItem)(br, it))
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left OrElse Not Enabled Then Return
            For Each kv In _buttonRects
                If kv.Key.Contains(e.Location) Then
                    Properties.RaiseContextButtonClick(Me, New ContextItemClickEventArgs(kv.Value))
                    Return
                End If
            Next
        End Sub
    End Class

    ''' <summary>A group of radio buttons, one per Properties.Items entry; EditValue is the
    ''' chosen item's Value.</summary>
    <DefaultEvent("SelectedIndexChanged")>
    Public Class RadioGroup
        Inherits BaseEdit

        Private ReadOnly _panel As FlowLayoutPanel
        Private _lock As Integer
        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            Me.New(Nothing)
        End Sub

        Public Sub New(ByVal item As RepositoryItem)
            MyBase.New(item)
            _panel = New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .AutoScroll = True}
            Controls.Add(_panel)
            Size = New Size(100, 96)
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemRadioGroup()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemRadioGroup)
            End Get
        End Property

        Public Property SelectedIndex As Integer
            Get
                For i = 0 To Properties.Items.Count - 1
                    If RepositoryItemLookUpEditBase.SameValue(Properties.Items(i).Value, EditValue) Then Return i
                Next
                Return -1
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.Items(value).Value, Nothing)
            End Set
        End Property

        Protected Overrides Sub OnPropertiesChanged()
            If _panel Is Nothing Then Return
            _panel.Controls.Clear()
            For i = 0 To Properties.Items.Count - 1
                Dim it = Properties.Items(i)
                Dim rb As New RadioButton() With {.Text = it.Description, .AutoSize = True, .Tag = i, .Enabled = it.Enabled AndAlso Not Properties.ReadOnly}
                AddHandler rb.CheckedChanged, Sub(s, e)
                                                  Dim b = DirectCast(s, RadioButton)
                                                  If _lock = 0 AndAlso b.Checked Then SelectedIndex = CInt(b.Tag)
                                              End Sub
                _panel.Controls.Add(rb)
            Next
            MyBase.OnPropertiesChanged()
        End Sub

        Protected Overrides Sub UpdateDisplay()
            If _panel Is Nothing Then Return
            Dim idx = SelectedIndex
            _lock += 1
            Try
                For Each rb As RadioButton In _panel.Controls
                    rb.Checked = CInt(rb.Tag) = idx
                Next
            Finally
                _lock -= 1
            End Try
        End Sub

        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
